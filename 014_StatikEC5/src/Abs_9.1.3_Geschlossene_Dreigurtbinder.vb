' Analyses a girder made of timber layers joined by flexible fasteners with the gamma method, once
' for each of four stiffness conditions. Statik_EC5_Abs9_1_3 owns the stacked layers
' (Statik_EC5_Abs9_1_3_SubElement) and keeps one Statik_EC5_Abs9_1_3_Annex1 per condition. Each of
' those holds its own Statik_EC5_Abs9_1_3_Annex2 wrapper around every layer, plus the section
' forces added for that condition. The call order is ElementAdd for each layer in stacking order,
' set_SectionForce for the loads, L_ef, then Calculat. Calculat stores the fastener spacings and
' makes every condition compute effective stiffness, layer forces, stresses and fastener forces.
' Layer objects are shared by all four conditions, so positions and spacings written on them are
' seen by each.
Imports StatikElemente
Imports StatikQuerschnittswerte
Imports FiniteElementeMethode
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports StatikStrukturenDefinieren.LastenDefinierenInterface
''' <summary>
''' Nachweise für geschlossene Dreigurtbinder 
''' zur Dimensionierung gehören die Berechnung folgender Werte
'''     - Fugensteifigkeiten
'''     - Deformationen
'''     - Zugspannung
'''     - Druckspannung
'''     - Schubspannung
''' </summary>
Public Class Statik_EC5_Abs9_1_3
    ''' <summary>
    ''' Keys of the four conditions, matching the Select Case labels in the condition and layer
    ''' classes; the index into Conditions equals the key.
    ''' </summary>
    Const TFK_t0 As Integer = 0
    Const TFK_tX As Integer = 1
    Const GTK_t0 As Integer = 2
    Const GTK_tX As Integer = 3
    Public MyNKL As Integer

    Public QuerschnittID As Integer
    Private My_L_ef As Single
    Private nElements As Integer
    ''' <summary>
    ''' Layers in the order added; each layer's MyIndex equals its position here, which the
    ''' condition code relies on for neighbour lookups.
    ''' </summary>
    Private MySubTimberElements As New List(Of Statik_EC5_Abs9_1_3_SubElement)
    ''' <summary>
    ''' Four entries, indices 0 to 3, one per condition key.
    ''' </summary>
    Public Conditions(3) As Statik_EC5_Abs9_1_3_Annex1

    Public max_wq_inst As Single
    Public max_w_fin1 As Single
    Public max_w_fin2 As Single

    Public ReadOnly Property ElementCount As Integer
        Get
            Return nElements
        End Get
    End Property
    ''' <summary>
    ''' Returns specific SubTimberelements
    ''' </summary>
    ''' <param name="Index">Index 0 until NumOfElements - 1</param>
    Default Public ReadOnly Property SubTimberElements(ByVal Index As Integer) As Statik_EC5_Abs9_1_3_SubElement
        Get
            ' An out-of-range index returns Nothing rather than raising an exception.
            If Index < 0 Or Index > MySubTimberElements.Count - 1 Then
                Return Nothing
            Else
                Return MySubTimberElements(Index)
            End If
        End Get
    End Property
    Public Property L_ef As Single
        Get
            Return My_L_ef
        End Get
        Set(ByVal value As Single)
            My_L_ef = value
        End Set
    End Property
    ''' <summary>
    ''' Each condition is created with the timber code and its key; MyTimberCode is assigned before
    ''' the loop because each condition copies it.
    ''' </summary>
    Public Sub New(ByVal NKL As Integer, ByVal TimberCode As String)
        MyNKL = NKL
        MyTimberCode = TimberCode
        For Condition As Integer = 0 To 3
            Dim nCondition As New Statik_EC5_Abs9_1_3_Annex1(MyTimberCode)
            nCondition.MyConditionKey = Condition
            Me.Conditions(Condition) = nCondition
        Next
    End Sub
    ''' <summary>
    ''' Rebuilding the conditions also discards every section force added through set_SectionForce.
    ''' </summary>
    Public Sub Clear()
        MySubTimberElements.Clear()
        nElements = 0
        For Condition As Integer = 0 To 3
            Dim nCondition As New Statik_EC5_Abs9_1_3_Annex1(MyTimberCode)
            nCondition.MyConditionKey = Condition
            Me.Conditions(Condition) = nCondition
        Next
    End Sub
    Public MyTimberCode As String
    Public Sub ElementAdd(ByVal SubTimberElement As TimberElement, ByVal K_ser As Single)
        'Add the SubTimberElements
        Dim nSubTimberElement As New Statik_EC5_Abs9_1_3_SubElement(nElements, SubTimberElement, K_ser)
        MySubTimberElements.Add(nSubTimberElement)
        nElements += 1
        'Calculate the Emidpoint of the complete Girder as the beam position of der complete girder
        '   but exclude the infinete stiffness of the fugens
        Dim HeightOfElement As Single = 0
        ' z0i is each layer's centre measured from the outer edge of the first layer, e.g. heights
        ' 10 and 20 give z0i = 5 and 20.
        For Each CurSubTimberElement In MySubTimberElements
            CurSubTimberElement.z0i = HeightOfElement + (CurSubTimberElement.MyTimberElement.Querschnittswerte.h / 2)
            HeightOfElement += CurSubTimberElement.MyTimberElement.Querschnittswerte.h
        Next
        ' Every condition receives a wrapper around the same layer object.
        For Each Condition In Conditions
            Condition.ElementAdd(MyNKL, nSubTimberElement)
        Next
    End Sub
    Public Sub set_SectionForce(ByVal ConditionKey As Integer, ByVal CurLoads As InternalForce)
        ' ConditionKey must be 0 to 3; the force is stored only for that condition.
        Me.Conditions(ConditionKey).SectionForceAdd(CurLoads)
    End Sub
    ''' <summary>
    ''' This needs one fastener spacing per element. A longer or shorter array is rejected with
    ''' False before any value is changed.
    ''' </summary>
    Public Function Calculat(ByVal Cur_eFasteners() As Single) As Boolean
        'Check the Input
        If UBound(Cur_eFasteners) <> nElements - 1 Then
            Return False
        End If
        For iElement As Integer = 0 To nElements - 1
            ' Spacings are written on the shared layer objects, so all four conditions use them.
            MySubTimberElements(iElement).eFastener = Cur_eFasteners(iElement)
        Next

        'Loop all the conditions

        For Each Condition In Conditions
            ' L_ef is copied at this point, so it must be set before Calculat; a later change has
            ' no effect until the next call.
            Condition.MyL_ef = My_L_ef
            Condition.set_Stiffnesses()
        Next

        Return True
    End Function
End Class
''' <summary>
''' One stiffness condition. It keeps a wrapper per layer and this condition's section forces in
''' Stresses; after set_Stiffnesses it also holds EI_ef and the per-layer results.
''' </summary>
Public Class Statik_EC5_Abs9_1_3_Annex1
    Public MyConditionKey As Integer
    Public MyL_ef As Single
    Public SubElements As New List(Of Statik_EC5_Abs9_1_3_Annex2)
    Public ExS_TAU As Single
    Public TAU_ElementID As Integer
    Public EI_ef As Single
    Public Stresses As New List(Of Statik_EC5_Abs6)
    Public MyTimberCode As String
    Public Sub New(ByVal TimberCode As String)
        MyTimberCode = TimberCode
    End Sub
    Public Sub ElementAdd(ByVal CurNKL As Integer, ByVal SubTimberElement As Statik_EC5_Abs9_1_3_SubElement)
        Dim NewSubElement As New Statik_EC5_Abs9_1_3_Annex2(CurNKL, SubTimberElement)
        SubElements.Add(NewSubElement)
    End Sub
    ''' <summary>
    ''' Each force becomes one Statik_EC5_Abs6; this order is the order of each layer's SubStresses
    ''' and F_Ed_horizontal after set_Stiffnesses.
    ''' </summary>
    Public Sub SectionForceAdd(ByVal CurSectionForce As InternalForce)
        Dim NewStress As New Statik_EC5_Abs6(MyTimberCode)
        NewStress.Loads = CurSectionForce
        Stresses.Add(NewStress)
    End Sub
    ''' <summary>
    ''' The first pass computes the gammas and the weighted centroid z0, and the second computes
    ''' positions, EI_ef and first moments; then each section force is split onto the layers.
    ''' </summary>
    Public Sub set_Stiffnesses()
        Dim SumA As Single
        Dim EI As Single
        Dim EA As Single
        Dim ExS_Sum As Single
        Dim sum As Single
        For Each SubElement In SubElements
            'Stiffness
            SubElement.set_Stiffnesses(MyConditionKey)
            Dim MyIndex As Integer
            ' Chooses the two neighbouring layers whose k_def is averaged: with 3 layers (Count/2
            ' = 1.5), layers 0 and 1 use pair 0–1 and layer 2 uses pair 1–2. Conditions 1 and 3
            ' read MyIndex and MyIndex + 1, so they need at least two layers.
            If SubElement.MyLinkedSubTimberElement.MyIndex + 1 > SubElements.Count / 2 Then
                MyIndex = SubElement.MyLinkedSubTimberElement.MyIndex - 1
            Else
                MyIndex = SubElement.MyLinkedSubTimberElement.MyIndex
            End If
            Select Case MyConditionKey
                Case 0 'TFK_t0
                    SubElement.K_u_mean = SubElement.MyLinkedSubTimberElement.K_ser / SubElement.MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M
                    ' Conditions 0 and 1 take two thirds of the slip modulus, while conditions 2
                    ' and 3 take the full value.
                    SubElement.K = SubElement.K_u_mean * 2 / 3
                Case 1 'TFK_tX
                    Dim k_def_next As Single = (SubElements(MyIndex).MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.k_def(SubElement.MyNKL) + SubElements(MyIndex + 1).MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.k_def(SubElement.MyNKL)) / 2
                    SubElement.K_u_mean = SubElement.MyLinkedSubTimberElement.K_ser / (SubElement.MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M * (1 + k_def_next))
                    SubElement.K = SubElement.K_u_mean * 2 / 3
                Case 2 'GTK_t0
                    SubElement.K_u_mean = SubElement.MyLinkedSubTimberElement.K_ser / SubElement.MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M
                    SubElement.K = SubElement.K_u_mean
                Case 3 'GTK_tX
                    Dim k_def_next As Single = (SubElements(MyIndex).MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.k_def(SubElement.MyNKL) + SubElements(MyIndex + 1).MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.k_def(SubElement.MyNKL)) / 2
                    SubElement.K_u_mean = SubElement.MyLinkedSubTimberElement.K_ser / (SubElement.MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M * (1 + k_def_next))
                    SubElement.K = SubElement.K_u_mean
            End Select

            ' A slip modulus of zero gives gamma 1, the same as a rigid joint, instead of dividing
            ' by zero.
            If SubElement.K = 0 Then
                SubElement.GAMMA = 1
            Else
                ' gamma = 1/(1 + π²·E·A·s/(K·L_ef²)); e.g. when π²EAs/(KL²) equals 1, gamma is
                ' 0.5, and it approaches 1 as K grows or s shrinks.
                SubElement.GAMMA = (1 + ((Math.PI ^ 2) * SubElement.E * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A * SubElement.MyLinkedSubTimberElement.eFastener / (SubElement.K * (MyL_ef ^ 2)))) ^ -1
            End If

            SumA += SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A
            EA += SubElement.GAMMA * SubElement.E * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A
            ' Abstand von Schwerachse zu GamaTheoriemittelachse
            sum += SubElement.GAMMA * SubElement.E * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A * SubElement.MyLinkedSubTimberElement.z0i
        Next
        Dim z0 As Single

        ' z0 is the gamma- and E-weighted centroid measured like z0i, e.g. equal layers with
        ' centres 5 and 15 and gammas 1 and 0.5 give z0 = (5 + 7.5)/1.5 ≈ 8.33.
        z0 = sum / EA
        ExS_TAU = 0
        'Definition of the beams relative y and z location
        For Each SubElement In SubElements
            'Position
            SubElement.zAi = -(SubElement.MyLinkedSubTimberElement.z0i - z0)

            ' Each layer adds its own E·Iy plus the parallel-axis term reduced by gamma.
            EI += SubElement.E * (SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.Iy + SubElement.GAMMA * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A * (SubElement.zAi ^ 2))
            ' ExS_Fastener with 3 layers (Count/2 = 1.5, ceiling 2): layer 0 gets its own term,
            ' layer 1 gets 0, and layer 2 gets the sum of layers 0 and 1; with 2 layers, the first
            ' gets 0 and the second gets layer 0's term.
            If SubElement.MyLinkedSubTimberElement.MyIndex + 1 < SubElements.Count / 2 Then
                SubElement.ExS_Fastener = ExS_Sum + SubElement.GAMMA * SubElement.E * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A * (-SubElement.zAi)
            ElseIf SubElement.MyLinkedSubTimberElement.MyIndex + 1 > Math.Ceiling(SubElements.Count / 2) Then
                SubElement.ExS_Fastener = ExS_Sum
            Else
                SubElement.ExS_Fastener = 0
            End If

            SubElement.ExS_y = ExS_Sum + SubElement.GAMMA * SubElement.E * (0.25 * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.h + SubElement.zAi) * (0.5 * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.h) * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.b
            ' If zAi < h/2 the composite axis cuts the layer, and the strip from its
            ' first-layer-side edge, depth h/2 + zAi, contributes γE·b·(h/2 + zAi)²/2; otherwise
            ' the half facing the first layer contributes γE·b·h/2 at lever zAi + h/4. Both add
            ' ExS_Sum of the earlier layers.
            If (0.5 * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.h > SubElement.zAi) Then
                SubElement.ExS_y = ExS_Sum + SubElement.GAMMA * SubElement.E * 0.5 * ((0.5 * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.h + SubElement.zAi) ^ 2) * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.b
            Else
                SubElement.ExS_y = ExS_Sum + SubElement.GAMMA * SubElement.E * (0.25 * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.h + SubElement.zAi) * (0.5 * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.h) * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.b
            End If

            ' ExS_Sum grows only after the layer's own values are set, so each layer sees only the
            ' layers before it.
            ExS_Sum += SubElement.GAMMA * SubElement.E * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A * (-SubElement.zAi)

            ' Results of a previous call are cleared here, while Stresses keeps every section
            ' force added so far.
            SubElement.SubStresses.Clear()
            SubElement.F_Ed_horizontal.Clear()
        Next
        EI_ef = EI
        For Each Stress In Stresses
            For Each SubElement In SubElements
                Dim SubStress As New Statik_EC5_Abs6(MyTimberCode)
                SubStress.Loads.ID = Stress.Loads.ID
                SubStress.Loads.NKL = Stress.Loads.NKL
                SubStress.Loads.KLED = Stress.Loads.KLED

                Dim A_n As Single
                ' A zero A_n gives a ratio of 1, otherwise A/A_n.
                If SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A_n = 0 Then
                    A_n = 1
                Else
                    A_n = SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A / SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A_n
                End If
                Dim I_n As Single
                If SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.Iy_n = 0 Then
                    I_n = 1
                Else
                    I_n = SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.Iy / SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.Iy_n
                End If
                ' Bending is shared in proportion to E·Iy_n/EI_ef; the normal force adds the
                ' gamma-weighted axial part of the moment to the area share A/SumA of N_x.
                SubStress.Loads.M_y = Stress.Loads.M_y / EI_ef * SubElement.E * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.Iy_n

                SubStress.Loads.N_x = Stress.Loads.M_y / EI_ef * SubElement.E * (SubElement.GAMMA * SubElement.zAi * A_n) * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A + Stress.Loads.N_x * SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.A / SumA

                ' Shear in a layer scales V_z by ExS_y/EI_ef and by Iy/Sy_o.
                SubStress.Loads.V_z = Stress.Loads.V_z * (SubElement.ExS_y / EI_ef) * (SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.Iy / SubElement.MyLinkedSubTimberElement.MyTimberElement.Querschnittswerte.Sy_o)
                'Compute the Stresses
                SubStress.StressAnalysisOkay(Stress.Loads.NKL, Stress.Loads.KLED, SubElement.MyLinkedSubTimberElement.MyTimberElement, 0, 0, 0)
                'Save the Result
                SubElement.SubStresses.Add(SubStress)

                'Forces Q direct from shear force V
                SubElement.F_Ed_horizontal.Add(Math.Abs((Stress.Loads.V_z * SubElement.MyLinkedSubTimberElement.eFastener * SubElement.ExS_Fastener) / EI_ef))
            Next
        Next

    End Sub
End Class
''' <summary>
''' Per-condition view of one layer: E, G and slip values for that condition, plus the position,
''' gamma, first moments and results written by the owning condition.
''' </summary>
Public Class Statik_EC5_Abs9_1_3_Annex2
    Public MyNKL As Integer
    Public MyLinkedSubTimberElement As Statik_EC5_Abs9_1_3_SubElement
    Public E As Single
    Public G As Single
    Public K_u_mean As Single
    Public K As Single
    Public F_Ed_horizontal As New List(Of Single)
    Public zAi As Single
    Public GAMMA As Single
    Public ExS_y As Single
    Public ExS_Fastener As Single
    Public SubStresses As New List(Of Statik_EC5_Abs6)
    Public Sub New(ByVal CurNKL As Integer, ByVal CurSubElement As Statik_EC5_Abs9_1_3_SubElement)
        MyLinkedSubTimberElement = CurSubElement
        MyNKL = CurNKL
    End Sub

    ''' <summary>
    ''' Conditions 0 and 1 divide by GAMMA_M, and conditions 1 and 3 also divide by 1 + k_def for
    ''' the layer's NKL; e.g. E_0mean 11000, GAMMA_M 1.3 and k_def 0.6 give 11000/(1.6·1.3) ≈ 5288
    ''' in condition 1 and 11000/1.6 = 6875 in condition 3.
    ''' </summary>
    Public Sub set_Stiffnesses(ByVal ConditionKey As Integer)
        Select Case ConditionKey
            Case 0 'TFK_t0
                Me.E = MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.E_0mean / MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M
                Me.G = MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.G_mean / MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M
                Me.K_u_mean = MyLinkedSubTimberElement.K_ser / MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M
                Me.K = Me.K_u_mean * 2 / 3
            Case 1 'TFK_tX
                Me.E = MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.E_0mean / ((1 + MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.k_def(Me.MyNKL)) * MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M)
                Me.G = MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.G_mean / ((1 + MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.k_def(Me.MyNKL)) * MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M)
                Me.K_u_mean = MyLinkedSubTimberElement.K_ser / MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.GAMMA_M
                Me.K = Me.K_u_mean * 2 / 3
            Case 2 'GTK_t0
                Me.E = MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.E_0mean
                Me.G = MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.G_mean
            Case 3 'GTK_tX
                Me.E = MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.E_0mean / (1 + MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.k_def(Me.MyNKL))
                Me.G = MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.G_mean / (1 + MyLinkedSubTimberElement.MyTimberElement.MaterialProperties.k_def(Me.MyNKL))
        End Select
    End Sub
End Class
''' <summary>
''' Layer shared by all conditions: its index in the girder, timber element, slip modulus K_ser,
''' centre position z0i from ElementAdd and fastener spacing from Calculat.
''' </summary>
Public Class Statik_EC5_Abs9_1_3_SubElement
    Public MyIndex As Integer

    Public MyTimberElement As TimberElement
    Public z0i As Single
    Public K_ser As Single
    Public eFastener As Single

    Public Sub New(ByVal CurIndex As Integer, ByVal CurTimberElement As TimberElement, ByVal CurK_ser As Single)
        MyIndex = CurIndex
        MyTimberElement = CurTimberElement
        K_ser = CurK_ser
    End Sub
End Class

''' <summary>
''' Stores and computes per-fastener results for connection design. TypeConnectorCapacityList keeps
''' six slots (indices 0 to 5) of axial and lateral capacity objects. set_FastenerCapacity copies a
''' connector's current results into the slot chosen by KLED, so results for several KLED values sit
''' side by side. TypeConnectorEmbeddingStrength derives the embedding strengths f_h0k and f_hALFAk
''' and the factor k_90 for one timber element. It sorts the fastener into a local class from
''' VM_Grp, VM_ID, predrilling, timber code and diameter, applies a formula picked by material
''' index, and scales both strengths by one tenth.
''' </summary>
Public Class TypeConnectorCapacityList
    ''' <summary>
    ''' Each array is declared with upper bound 5, giving indices 0 to 5 that set_FastenerCapacity
    ''' addresses by KLED; a KLED outside 0–5 raises IndexOutOfRangeException.
    ''' </summary>
    Public AxialLoadCapacityHead(5) As TypeClassAxialLoadCapicityFasteners
    Public AxialLoadCapacityBody(5) As TypeClassAxialLoadCapicityFasteners
    Public AxialLoadCapacityPoint(5) As TypeClassAxialLoadCapicityFasteners
    Public AxialLoadCapacity(5) As TypeClassAxialLoadCapicityFasteners

    ''' <summary>
    ''' These slots stay Nothing after construction. They are filled only by set_FastenerCapacity,
    ''' and only when the connector carries per-extension results.
    ''' </summary>
    Public ShearLoadCapacityPerExtension(5) As List(Of TypeClassLateralLoadCapicityFasteners)
    Public ShearLoadCapacity(5) As TypeClassLateralLoadCapicityFasteners

    Public F_Rd_horizontal(5) As Single

    Public Sub New()

        ' Every slot gets its own object so that writes for one KLED never reach another slot;
        ' each lateral object receives its slot index I.
        For I As Integer = 0 To 5
            Dim MyTypeClassAxialLoadCapicityFastenersHead As New TypeClassAxialLoadCapicityFasteners
            AxialLoadCapacityHead(I) = MyTypeClassAxialLoadCapicityFastenersHead
            Dim MyTypeClassAxialLoadCapicityFastenersBody As New TypeClassAxialLoadCapicityFasteners
            AxialLoadCapacityBody(I) = MyTypeClassAxialLoadCapicityFastenersBody
            Dim MyTypeClassAxialLoadCapicityFastenersPoint As New TypeClassAxialLoadCapicityFasteners
            AxialLoadCapacityPoint(I) = MyTypeClassAxialLoadCapicityFastenersPoint
            Dim MyTypeClassAxialLoadCapicityFastenersActive As New TypeClassAxialLoadCapicityFasteners
            AxialLoadCapacity(I) = MyTypeClassAxialLoadCapicityFastenersActive
            Dim MyTypeClassLateralLoadCapicityFastener As New TypeClassLateralLoadCapicityFasteners(I)
            ShearLoadCapacity(I) = MyTypeClassLateralLoadCapicityFastener
        Next I
    End Sub

    Public Sub DimensionShearLoadCapacityPerExtensionArray()
    End Sub
    ''' <summary>
    ''' Writes field by field into the slot objects made by the constructor, seven axial fields each
    ''' for head, body, point and the combined axial capacity.
    ''' </summary>
    Public Sub set_FastenerCapacity(ByVal KLED As Integer, ByVal CurFastener As TypeConnector)

        AxialLoadCapacityHead(KLED).R_ax_td = CurFastener.AxialLoadCapacityHead.R_ax_td
        AxialLoadCapacityHead(KLED).R_ax_cd = CurFastener.AxialLoadCapacityHead.R_ax_cd
        AxialLoadCapacityHead(KLED).R_bucklingd = CurFastener.AxialLoadCapacityHead.R_bucklingd
        AxialLoadCapacityHead(KLED).R_headd = CurFastener.AxialLoadCapacityHead.R_headd
        AxialLoadCapacityHead(KLED).R_tensd = CurFastener.AxialLoadCapacityHead.R_tensd
        AxialLoadCapacityHead(KLED).R_threat_cd = CurFastener.AxialLoadCapacityHead.R_threat_cd
        AxialLoadCapacityHead(KLED).R_threat_td = CurFastener.AxialLoadCapacityHead.R_threat_td

        AxialLoadCapacityBody(KLED).R_ax_td = CurFastener.AxialLoadCapacityBody.R_ax_td
        AxialLoadCapacityBody(KLED).R_ax_cd = CurFastener.AxialLoadCapacityBody.R_ax_cd
        AxialLoadCapacityBody(KLED).R_bucklingd = CurFastener.AxialLoadCapacityBody.R_bucklingd
        AxialLoadCapacityBody(KLED).R_headd = CurFastener.AxialLoadCapacityBody.R_headd
        AxialLoadCapacityBody(KLED).R_tensd = CurFastener.AxialLoadCapacityBody.R_tensd
        AxialLoadCapacityBody(KLED).R_threat_cd = CurFastener.AxialLoadCapacityBody.R_threat_cd
        AxialLoadCapacityBody(KLED).R_threat_td = CurFastener.AxialLoadCapacityBody.R_threat_td

        AxialLoadCapacityPoint(KLED).R_ax_td = CurFastener.AxialLoadCapacityPoint.R_ax_td
        AxialLoadCapacityPoint(KLED).R_ax_cd = CurFastener.AxialLoadCapacityPoint.R_ax_cd
        AxialLoadCapacityPoint(KLED).R_bucklingd = CurFastener.AxialLoadCapacityPoint.R_bucklingd
        AxialLoadCapacityPoint(KLED).R_headd = CurFastener.AxialLoadCapacityPoint.R_headd
        AxialLoadCapacityPoint(KLED).R_tensd = CurFastener.AxialLoadCapacityPoint.R_tensd
        AxialLoadCapacityPoint(KLED).R_threat_cd = CurFastener.AxialLoadCapacityPoint.R_threat_cd
        AxialLoadCapacityPoint(KLED).R_threat_td = CurFastener.AxialLoadCapacityPoint.R_threat_td

        AxialLoadCapacity(KLED).R_ax_td = CurFastener.AxialLoadCapacity.R_ax_td
        AxialLoadCapacity(KLED).R_ax_cd = CurFastener.AxialLoadCapacity.R_ax_cd
        AxialLoadCapacity(KLED).R_bucklingd = CurFastener.AxialLoadCapacity.R_bucklingd
        AxialLoadCapacity(KLED).R_headd = CurFastener.AxialLoadCapacity.R_headd
        AxialLoadCapacity(KLED).R_tensd = CurFastener.AxialLoadCapacity.R_tensd
        AxialLoadCapacity(KLED).R_threat_cd = CurFastener.AxialLoadCapacity.R_threat_cd
        AxialLoadCapacity(KLED).R_threat_td = CurFastener.AxialLoadCapacity.R_threat_td

        Dim MyTypeClassLateralLoadCapicityFastenersList As New List(Of TypeClassLateralLoadCapicityFasteners)
        ' When the connector has no per-extension array, neither
        ' ShearLoadCapacityPerExtension(KLED) nor ShearLoadCapacity(KLED) is touched, so that slot
        ' keeps its earlier lateral values.
        If Not IsNothing(CurFastener.ShearLoadCapacityPerExtension) Then
            ' The loop starts at index 1, so a source array with upper bound 3 yields a list of
            ' three entries and element 0 is not carried over.
            For I As Integer = 1 To CurFastener.ShearLoadCapacityPerExtension.GetUpperBound(0)
                ' Each new entry is built with the slot index KLED, not the loop index.
                Dim MyTypeClassLateralLoadCapicityFasteners As New TypeClassLateralLoadCapicityFasteners(KLED)
                MyTypeClassLateralLoadCapicityFasteners.R_l_0 = CurFastener.ShearLoadCapacityPerExtension(I).R_l_0
                MyTypeClassLateralLoadCapicityFasteners.R_l = CurFastener.ShearLoadCapacityPerExtension(I).R_l
                MyTypeClassLateralLoadCapicityFasteners.R_l_ALFA = CurFastener.ShearLoadCapacityPerExtension(I).R_l_ALFA
                MyTypeClassLateralLoadCapicityFasteners.Equation = CurFastener.ShearLoadCapacityPerExtension(I).Equation
                MyTypeClassLateralLoadCapicityFasteners.Supplement = CurFastener.ShearLoadCapacityPerExtension(I).Supplement
                MyTypeClassLateralLoadCapicityFasteners.dR_R = CurFastener.ShearLoadCapacityPerExtension(I).dR_R
                MyTypeClassLateralLoadCapicityFasteners.dR_EC5 = CurFastener.ShearLoadCapacityPerExtension(I).dR_EC5
                MyTypeClassLateralLoadCapicityFastenersList.Add(MyTypeClassLateralLoadCapicityFasteners)
            Next I
            ' Replaces any list stored earlier in this slot with the freshly built one.
            ShearLoadCapacityPerExtension(KLED) = MyTypeClassLateralLoadCapicityFastenersList
            ShearLoadCapacity(KLED).R_l_0 = CurFastener.ShearLoadCapacity.R_l_0
            ShearLoadCapacity(KLED).R_l = CurFastener.ShearLoadCapacity.R_l
            ShearLoadCapacity(KLED).R_l_ALFA = CurFastener.ShearLoadCapacity.R_l_ALFA
            ShearLoadCapacity(KLED).Equation = CurFastener.ShearLoadCapacity.Equation
            ShearLoadCapacity(KLED).Supplement = CurFastener.ShearLoadCapacity.Supplement
            ShearLoadCapacity(KLED).dR_R = CurFastener.ShearLoadCapacity.dR_R
            ShearLoadCapacity(KLED).dR_EC5 = CurFastener.ShearLoadCapacity.dR_EC5
        End If

    End Sub
End Class
#Region "Compression Load Capacity"

Public Class TypeConnectorCompressionLoadCapacity
    Public Sub get_CompressionLoadCapacity()

    End Sub
End Class
#End Region

''' <summary>
''' The three-argument constructor computes at once. The two-argument one leaves all values at 0
''' until set_Values(element) is called. The parameterless one only zeroes the results.
''' </summary>
Public Class TypeConnectorEmbeddingStrength
    Private MyCurDBControl As MyDBCom.DBManagement
    Private MyCurConnector As TypeConnector
    ''' <summary>
    ''' Must be set before get_f_hk runs: material, load-grain angle and fastener thickness are read
    ''' from this field, while predrilling is read from the argument.
    ''' </summary>
    Private MyTimberElement As StatikElemente.TimberElement

    Private My_k90 As Single
    Private My_f_h0k As Single
    Private My_f_hALFAk As Single

    ''' <summary>
    ''' Reports the strengths after the final division by ten, or zero after set_Values() or the
    ''' parameterless constructor; k_90 is reported unscaled.
    ''' </summary>
    Public ReadOnly Property f_h0k As Single
        Get
            Return My_f_h0k
        End Get
    End Property
    Public ReadOnly Property f_hALFAk As Single
        Get
            Return My_f_hALFAk
        End Get
    End Property
    Public ReadOnly Property k_90 As Single
        Get
            Return My_k90
        End Get
    End Property

    Public Sub New(ByVal MyDBControl As MyDBCom.DBManagement, ByVal CurConnector As TypeConnector, ByRef CurTimberElement As StatikElemente.TimberElement)
        MyCurDBControl = MyDBControl
        MyCurConnector = CurConnector
        MyTimberElement = CurTimberElement
        get_f_hk(CurTimberElement)
    End Sub
    Public Sub New(ByVal MyDBControl As MyDBCom.DBManagement, ByVal CurConnector As TypeConnector)
        MyCurDBControl = MyDBControl
        MyCurConnector = CurConnector
    End Sub
    Public Sub New()
        My_k90 = 0
        My_f_h0k = 0
        My_f_hALFAk = 0
    End Sub
    ''' <summary>
    ''' Resets the three results to zero without touching the stored element, connector or DB
    ''' control.
    ''' </summary>
    Public Sub set_Values()
        My_k90 = 0
        My_f_h0k = 0
        My_f_hALFAk = 0
    End Sub
    ''' <summary>
    ''' Replaces the stored element and recomputes, which needs the connector and DB control from a
    ''' two- or three-argument constructor.
    ''' </summary>
    Public Sub set_Values(ByVal CurTimberElement As StatikElemente.TimberElement)
        MyTimberElement = CurTimberElement
        get_f_hk(CurTimberElement)
    End Sub
#Region "Embedding Strength"
    Private Sub get_f_hk(ByRef CurTimberElement As StatikElemente.TimberElement)
        Dim KLED As Integer
        ' Missing material or a density of zero gives both strengths zero and returns before
        ' classification and before the final scaling.
        If IsNothing(MyTimberElement.MaterialProperties) Then
            My_f_h0k = 0
            My_f_hALFAk = 0
            Exit Sub
        ElseIf MyTimberElement.MaterialProperties.ROH = 0 Then
            My_f_h0k = 0
            My_f_hALFAk = 0
            Exit Sub
        End If
        ' d is d_1 scaled by ten (d_1 = 1.2 gives d = 12); the thresholds 6, 8 and 8.2 and every
        ' formula below use this scaled value.
        Dim d As Single = MyCurConnector.d_1 * 10
        'Abfrage des Verbindungsmitteltyps
        Select Case MyCurConnector.VM_Grp
            Case 1, 2, 3, 4, 0
                KLED = MyCurConnector.VM_Grp
            Case 5
                Select Case MyCurConnector.VM_ID
                    Case 472 'HBS Screw in Steel in SteelSlotted In Plate
                        ' Predrilled under DIN splits at d = 8.2, other codes at 6, and under
                        ' SIA265 KLED stays 0. Non-predrilled gives 4. Example: predrilled d = 8
                        ' gives 4 under DIN and 0 under another code.
                        If CurTimberElement.Predrilled Then
                            If MyCurDBControl.TimberCode = "DIN1052:2008-12" Then
                                If d > 8.2 Then
                                    KLED = 0
                                Else
                                    KLED = 4
                                End If
                            ElseIf MyCurDBControl.TimberCode = "SIA265" Then
                                'Not used in SIA
                            Else
                                If d > 6 Then
                                    KLED = 0
                                Else
                                    KLED = 4
                                End If
                            End If
                        Else
                            KLED = 4
                        End If
                    ' Same pattern as the ID above, with the DIN split at d = 8 instead of 8.2.
                    Case 514, 614, 600, 620, 670, 681, 695, 564, 435, 656, 14592 'Dowel, Screw (except HBS Partial thread), Nail
                        If CurTimberElement.Predrilled Then
                            If MyCurDBControl.TimberCode = "DIN1052:2008-12" Then
                                If d > 8 Then
                                    KLED = 0
                                Else
                                    KLED = 4
                                End If
                            ElseIf MyCurDBControl.TimberCode = "SIA265" Then
                                'Not used in SIA
                            Else
                                If d > 6 Then
                                    KLED = 0
                                Else
                                    KLED = 4
                                End If
                            End If
                        Else
                            KLED = 4
                        End If
                    ' Any other ID ignores predrilling and timber code: d ≤ 8 gives 4, larger
                    ' gives 0.
                    Case Else 'Old Normen
                        If d <= 8 Then
                            KLED = 4
                        Else
                            KLED = 0
                        End If
                End Select
            Case 6
                KLED = 4
        End Select

        Dim CurMaterial As MaterialVerwalten.MaterialManagement
        CurMaterial = MyTimberElement.MaterialProperties
        ' Under DIN, KLED 0–3 give an angle-dependent strength for the first material group. KLED
        ' 4 and the other groups give one value used for both strengths.
        If MyCurDBControl.TimberCode = "DIN1052:2008-12" Then
            Select Case KLED
                Case 0, 1, 2, 3
                    Select Case CurMaterial.MaterialIndex
                        Case 0, 1, 2, 6, 12, 13 'Static
                            ' Worked: d = 12 and ROH = 350 give 0.082 × 0.88 × 350 = 25.256; with
                            ' k90 = 1.53 and a 90° angle, f_hALFAk = 16.51, stored as 2.5256 and
                            ' 1.651 after the final scaling.
                            My_f_h0k = 0.082 * (1 - 0.01 * d) * CurMaterial.ROH
                            If d <= 8 Then
                                My_k90 = 1
                            Else
                                ' For d ≤ 8, k90 = 1, so the grain angle has no effect; d = 12
                                ' gives 1.35 + 0.18 = 1.53.
                                My_k90 = 1.35 + 0.015 * d
                            End If
                            My_f_hALFAk = My_f_h0k / (My_k90 * Math.Sin(MyTimberElement.ALFA_RAD_LoadGrain) ^ 2 + Math.Cos(MyTimberElement.ALFA_RAD_LoadGrain) ^ 2)
                        Case 5, 21 'Static
                            My_f_hALFAk = 0.11 * (1 - 0.01 * d) * CurMaterial.ROH
                            My_f_h0k = My_f_hALFAk
                        Case 7, 11, 20 'Static
                            ' The fastener thickness is scaled by ten like d before the power is
                            ' taken.
                            My_f_hALFAk = 50 * (d ^ (-0.6)) * (MyTimberElement.Querschnittswerte.t_Fastener * 10) ^ 0.2
                            My_f_h0k = My_f_hALFAk
                        Case Else
                            My_f_hALFAk = 0
                            My_f_h0k = 0
                    End Select
                Case 4 'nageln
                    Select Case CurMaterial.MaterialIndex
                        Case 0, 1, 2, 6, 12, 13 'Static
                            ' Predrilled uses the same density form as KLED 0–3 but without angle.
                            ' Otherwise d^-0.3 applies: ROH = 350 and d = 4 give 0.082 × 350 ×
                            ' 0.66 ≈ 18.94, stored as about 1.894.
                            If CurTimberElement.Predrilled Then
                                My_f_hALFAk = 0.082 * (1 - 0.01 * d) * CurMaterial.ROH
                            Else
                                My_f_hALFAk = 0.082 * CurMaterial.ROH * (d ^ (-0.3))
                            End If
                        Case 5, 21 'Static
                            If CurTimberElement.Predrilled Then
                                My_f_hALFAk = 0.11 * (1 - 0.01 * d) * CurMaterial.ROH
                            Else
                                My_f_hALFAk = 0.11 * CurMaterial.ROH * (d ^ (-0.3))
                            End If
                        Case 7, 11, 20 'Static
                            If CurTimberElement.Predrilled Then
                                My_f_hALFAk = 50 * (d ^ (-0.6)) * (MyTimberElement.Querschnittswerte.t_Fastener * 10) ^ 0.2
                            Else
                                My_f_hALFAk = 65 * (d ^ (-0.7)) * (MyTimberElement.Querschnittswerte.t_Fastener * 10) ^ 0.1
                            End If
                        Case 9 'Static
                            My_f_hALFAk = 30 * d ^ (-0.3) * (MyTimberElement.Querschnittswerte.t_Fastener * 10) ^ 0.6
                        Case 14, 22 'Static
                            My_f_hALFAk = 3.9 * (d ^ (-0.6)) * (MyTimberElement.Querschnittswerte.t_Fastener * 10) ^ 0.7
                        Case Else
                            My_f_hALFAk = 0
                    End Select
                    My_f_h0k = My_f_hALFAk
                Case Else

            End Select
        ElseIf MyCurDBControl.TimberCode = "SIA265" Then

        Else
            ' Other codes follow the DIN layout, but k90 is always 1.35 + 0.015d even for small d
            ' (d = 6 gives 1.44). Groups 5 and 21 with KLED 4 ignore predrilling, and material
            ' index 8 has a density-free formula found only here.
            Select Case KLED
                Case 0, 1, 2, 3
                    Select Case CurMaterial.MaterialIndex
                        Case 0, 1, 12, 13 'Static
                            My_f_h0k = 0.082 * (1 - 0.01 * d) * CurMaterial.ROH
                            My_k90 = 1.35 + 0.015 * d
                            My_f_hALFAk = My_f_h0k / (My_k90 * Math.Sin(MyTimberElement.ALFA_RAD_LoadGrain) ^ 2 + Math.Cos(MyTimberElement.ALFA_RAD_LoadGrain) ^ 2)
                        Case 2, 6 'Static
                            My_f_h0k = 0.082 * (1 - 0.01 * d) * CurMaterial.ROH
                            My_k90 = 1.35 + 0.015 * d
                            My_f_hALFAk = My_f_h0k / (My_k90 * Math.Sin(MyTimberElement.ALFA_RAD_LoadGrain) ^ 2 + Math.Cos(MyTimberElement.ALFA_RAD_LoadGrain) ^ 2)
                        Case 5, 21 'Static
                            My_f_hALFAk = 0.11 * (1 - 0.01 * d) * CurMaterial.ROH
                            My_f_h0k = My_f_hALFAk
                        Case 7, 11, 20 'Static
                            My_f_hALFAk = 50 * (d ^ (-0.6)) * (MyTimberElement.Querschnittswerte.t_Fastener * 10) ^ 0.2
                            My_f_h0k = My_f_hALFAk
                        Case Else
                            My_f_hALFAk = 0
                            My_f_h0k = My_f_hALFAk
                    End Select
                Case 4 'nageln
                    Select Case CurMaterial.MaterialIndex
                        Case 0, 1, 2, 6, 12, 13 'Static
                            If CurTimberElement.Predrilled Then
                                My_f_hALFAk = 0.082 * (1 - 0.01 * d) * CurMaterial.ROH
                            Else
                                My_f_hALFAk = 0.082 * CurMaterial.ROH * (d ^ (-0.3))
                            End If
                        Case 5, 21 'Static
                            My_f_hALFAk = 0.11 * CurMaterial.ROH * (d ^ (-0.3))
                        Case 7, 11, 20 'Static
                            My_f_hALFAk = 65 * (d ^ (-0.7)) * (MyTimberElement.Querschnittswerte.t_Fastener * 10) ^ 0.1
                        Case 8 'Static
                            ' Worked: d = 4 gives (75 + 7.6) × 0.5 + 0.4 = 41.7, stored as 4.17.
                            My_f_hALFAk = (75 + 1.9 * d) * (d ^ (-0.5)) + d / 10
                        Case 9 'Static
                            My_f_hALFAk = 30 * d ^ (-0.3) * (MyTimberElement.Querschnittswerte.t_Fastener * 10) ^ 0.6
                        Case 14, 22 'Static
                            My_f_hALFAk = 3.9 * (d ^ (-0.6)) * (MyTimberElement.Querschnittswerte.t_Fastener * 10) ^ 0.7
                        Case Else
                            My_f_hALFAk = 0
                    End Select
                    My_f_h0k = My_f_hALFAk
            End Select
        End If
        ' Both strengths are divided by ten at the end while k_90 stays as computed, so 25.256
        ' becomes 2.5256.
        My_f_h0k /= 10
        My_f_hALFAk /= 10
        ' Clears only the local reference; the material stays attached to the element.
        CurMaterial = Nothing
    End Sub
#End Region
End Class

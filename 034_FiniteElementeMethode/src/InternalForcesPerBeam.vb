''' <summary>
''' Collects the end-node internal forces and deformations of one beam, one InternalForce per load
''' case, in the parallel lists i_Node and k_Node, and reduces them to extremes and shear-force
''' areas. The min/max properties rescan the lists on every read through get_Max and get_Min,
''' optionally dividing the forces by a factor per load case. Auswertung must run after the lists
''' and L_Beam are filled; until then the V_Area results and AlgebraicSign keep their default
''' values. Entry j must describe the same load case in i_Node, k_Node and the factor array.
''' </summary>
<Serializable()>
Public Class InternalForcesPerBeam




    Private debug = True


    'Globale Geometrie der Strabeiner
    Public x_i As Single
    Public x_k As Single
    Public z_i As Single
    Public z_k As Single
    Public ALFA_RAD As Single
    ''' <summary>
    ''' Beam length used as the base of the shear-force areas in Auswertung, so it must be set
    ''' before that call.
    ''' </summary>
    Public L_Beam As Single
    'Verknüpfung zu dieser Geometrie
    Public ID As Integer

    Private My_i_Max_Absolute As FiniteElementeMethode.InternalForce
    Private My_i_Max_PerKLED As FiniteElementeMethode.InternalForce
    Private My_i_Min_Absolute As FiniteElementeMethode.InternalForce
    Private My_i_Min_PerKLED As FiniteElementeMethode.InternalForce
    Private My_k_Max_Absolute As FiniteElementeMethode.InternalForce
    Private My_k_Max_PerKLED As FiniteElementeMethode.InternalForce
    Private My_k_Min_Absolute As FiniteElementeMethode.InternalForce
    Private My_k_Min_PerKLED As FiniteElementeMethode.InternalForce
    Private My_AlgebraicSign As Integer
    ''' <summary>
    ''' Auswertung reads k_Node(j) for every index j of i_Node, so k_Node needs at least as many
    ''' entries, in the same load-case order.
    ''' </summary>
    Public i_Node As List(Of InternalForce)
    Public k_Node As List(Of InternalForce)

    ''' <summary>
    ''' Results of Auswertung: the extremes of the factor-divided shear areas over all load cases,
    ''' the area arrays for each load case, and the sign values derived from the extremes.
    ''' </summary>
    Private My_V_AreaPosMax As Single
    Private My_V_AreaNegMin As Single
    Private My_V_AreaPos() As Single
    Private My_V_AreaNeg() As Single
    Private My_V_AreaSignEqual As Boolean

    Public Sub New()
        i_Node = New List(Of InternalForce)
        k_Node = New List(Of InternalForce)
    End Sub

    Public Sub New(ByVal LoadCaseNumber As Integer)
        i_Node = New List(Of InternalForce)
        k_Node = New List(Of InternalForce)
    End Sub


    Public Sub iNodeAddItem(ByVal CurNode As FiniteElementeMethode.InternalForce)
        i_Node.Add(CurNode)
    End Sub

    ''' <summary>
    ''' Replaces i_Node with the passed list object itself, not a copy, so later changes to that
    ''' list show up here; k_Node must still match it in length and order before Auswertung.
    ''' </summary>
    Public Sub set_INode(ByVal list As List(Of InternalForce), ByRef test As InternalForcesPerBeam)
        i_Node = list
    End Sub

    ''' <summary>
    ''' Recomputed from i_Node on every read and not divided by any factor; throws on an empty list
    ''' because get_Min reads entry 0.
    ''' </summary>
    Public ReadOnly Property i_Min_Absolute() As FiniteElementeMethode.InternalForce 'Speichert die kleinsten Schnittgrößen des Systems pro Einwirkung
        Get
            Return get_Min(i_Node, Nothing)
        End Get
    End Property
    Public ReadOnly Property k_Min_Absolute() As FiniteElementeMethode.InternalForce 'Speichert die kleinsten Schnittgrößen des Systems pro Einwirkung
        Get
            Return get_Min(k_Node, Nothing)
        End Get
    End Property
    Public ReadOnly Property i_Max_Absolute() As FiniteElementeMethode.InternalForce 'Speichert die größten Schnittgrößen des Systems pro Einwirkung
        Get
            Return get_Max(i_Node, Nothing)
        End Get
    End Property
    Public ReadOnly Property k_Max_Absolute() As FiniteElementeMethode.InternalForce 'Speichert die größten Schnittgrößen des Systems pro Einwirkung
        Get
            Return get_Max(k_Node, Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Like the absolute variant, but N_x, V_z and M_y of entry j are divided by KLED_List(j)
    ''' before the comparison, so the array needs at least as many entries as the node list.
    ''' </summary>
    Public ReadOnly Property i_Min_PerKLED(ByVal KLED_List() As Single) As FiniteElementeMethode.InternalForce 'Speichert die kleinsten Schnittgrößen des Systems pro Einwirkung
        Get
            Return get_Min(i_Node, KLED_List)
        End Get
    End Property
    Public ReadOnly Property k_Min_PerKLED(ByVal KLED_List() As Single) As FiniteElementeMethode.InternalForce 'Speichert die kleinsten Schnittgrößen des Systems pro Einwirkung
        Get
            Return get_Min(k_Node, KLED_List)
        End Get
    End Property
    Public ReadOnly Property i_Max_PerKLED(ByVal KLED_List() As Single) As FiniteElementeMethode.InternalForce 'Speichert die größten Schnittgrößen des Systems pro Einwirkung
        Get
            Return get_Max(i_Node, KLED_List)
        End Get
    End Property
    Public ReadOnly Property k_Max_PerKLED(ByVal KLED_List() As Single) As FiniteElementeMethode.InternalForce 'Speichert die größten Schnittgrößen des Systems pro Einwirkung
        Get
            Return get_Max(k_Node, KLED_List)
        End Get
    End Property

    Public ReadOnly Property V_AreaPosMax() As Single
        Get
            Return My_V_AreaPosMax
        End Get
    End Property
    Public ReadOnly Property V_AreaPos() As Single()
        Get
            Return My_V_AreaPos
        End Get
    End Property
    Public ReadOnly Property V_AreaNegMin() As Single
        Get
            Return My_V_AreaNegMin
        End Get
    End Property
    Public ReadOnly Property V_AreaNeg() As Single()
        Get
            Return My_V_AreaNeg
        End Get
    End Property
    Public ReadOnly Property V_AreaSignEqual() As Boolean
        Get
            Return My_V_AreaSignEqual
        End Get
    End Property
    Public ReadOnly Property AlgebraicSign() As Integer
        Get
            Return My_AlgebraicSign
        End Get
    End Property


    ''' <summary>
    ''' Preconditions are a non-empty i_Node (get_Max reads entry 0), k_Node and KLEDs at least as
    ''' long as i_Node, and L_Beam already set.
    ''' </summary>
    Public Sub Auswertung(ByVal KLEDs() As Single)
        'Berechnung MinMax-Werte
        My_i_Max_Absolute = get_Max(i_Node, Nothing)
        My_i_Min_Absolute = get_Min(i_Node, Nothing)
        My_k_Max_Absolute = get_Max(k_Node, Nothing)
        My_k_Min_Absolute = get_Min(k_Node, Nothing)

        My_i_Max_PerKLED = get_Max(i_Node, KLEDs)
        My_i_Min_PerKLED = get_Min(i_Node, KLEDs)
        My_k_Max_PerKLED = get_Max(k_Node, KLEDs)
        My_k_Min_PerKLED = get_Min(k_Node, KLEDs)

        'Berechnung der Fläche
        ReDim My_V_AreaPos(i_Node.Count - 1)
        ReDim My_V_AreaNeg(i_Node.Count - 1)
        For j As Integer = 0 To i_Node.Count - 1
            Dim A_Area_V_Pos As Single
            Dim A_Area_V_Neg As Single
            Dim x_V_Null As Single

            ' The shear force is treated as linear between the end values. With equal signs it
            ' forms one trapezoid, e.g. L=4, V_i=-2, V_k=-4 gives 0.5*4*(-6) = -12. Math.Sign(0)
            ' is 0, so a zero at one end only goes to the split branch, and zeros at both ends
            ' give an area of 0.
            If Math.Sign(i_Node(j).V_z) = Math.Sign(k_Node(j).V_z) Then
                x_V_Null = L_Beam
                A_Area_V_Pos = 1 / 2 * L_Beam * (i_Node(j).V_z + k_Node(j).V_z)
                A_Area_V_Neg = 0
            Else
                ' Finds the zero crossing by linear interpolation; the signs differ, so the
                ' denominator cannot be zero. With L=4, V_i=3, V_k=-1: x = 3/4*4 = 3, positive
                ' part 0.5*3*3 = 4.5, negative part 0.5*1*(-1) = -0.5.
                x_V_Null = i_Node(j).V_z / (i_Node(j).V_z - k_Node(j).V_z) * L_Beam
                A_Area_V_Pos = 1 / 2 * x_V_Null * i_Node(j).V_z
                A_Area_V_Neg = 1 / 2 * (L_Beam - x_V_Null) * k_Node(j).V_z
            End If
            'Zuordnung Vorzeichen
            If A_Area_V_Pos > 0 Then
                My_V_AreaPos(j) = A_Area_V_Pos
                My_V_AreaNeg(j) = A_Area_V_Neg
            Else
                My_V_AreaPos(j) = A_Area_V_Neg
                My_V_AreaNeg(j) = A_Area_V_Pos
            End If
            ' j = 0 seeds the extremes from the first load case, so values from an earlier call
            ' cannot carry over. VB Or evaluates both sides, so the division also runs at j = 0.
            ' Only these extremes are divided by KLEDs(j).
            If j = 0 Or My_V_AreaPos(j) / KLEDs(j) > My_V_AreaPosMax Then My_V_AreaPosMax = My_V_AreaPos(j) / KLEDs(j)
            If j = 0 Or My_V_AreaNeg(j) / KLEDs(j) < My_V_AreaNegMin Then My_V_AreaNegMin = My_V_AreaNeg(j) / KLEDs(j)
        Next

        'Berechung BoolValue V_AreaSignEqual
        If Math.Sign(My_V_AreaPosMax) = 0 Or Math.Sign(My_V_AreaPosMax) = Math.Sign(My_V_AreaNegMin) Or Math.Sign(My_V_AreaNegMin) = 0 Then
            My_V_AreaSignEqual = True
        Else
            My_V_AreaSignEqual = False
        End If
        'Vorzeichen der maximalen Querkraftfläche
        If Math.Abs(My_V_AreaPosMax) > Math.Abs(My_V_AreaNegMin) Then
            My_AlgebraicSign = Math.Sign(My_V_AreaPosMax)
        Else
            My_AlgebraicSign = Math.Sign(My_V_AreaNegMin)
        End If
    End Sub
    ''' <summary>
    ''' Maximises each component on its own, so the result can combine N_x from one load case with
    ''' M_y from another, and its ID comes from entry 0. w_z, w_x and PHI_y are never divided. For
    ''' example, M_y = 10 and 12 with factors 0.8 and 1.0 gives 12.5 against 12, so the factored
    ''' maximum comes from entry 0 while the absolute one comes from entry 1.
    ''' </summary>
    Private Function get_Max(ByVal CurNode As List(Of FiniteElementeMethode.InternalForce), Optional ByVal KLED_List() As Single = Nothing) As FiniteElementeMethode.InternalForce
        Dim ReturnForce As New InternalForce(CurNode(0).ID) With {.N_x = CurNode(0).N_x, .V_z = CurNode(0).V_z, .M_y = CurNode(0).M_y, .w_z = CurNode(0).w_z, .w_x = CurNode(0).w_x, .PHI_y = CurNode(0).PHI_y}
        Dim CurFaktor As Single
        If Not IsNothing(KLED_List) Then
            ReturnForce.N_x = ReturnForce.N_x / KLED_List(0)
            ReturnForce.V_z = ReturnForce.V_z / KLED_List(0)
            ReturnForce.M_y = ReturnForce.M_y / KLED_List(0)
        End If
        For j As Integer = 1 To CurNode.Count - 1
            If IsNothing(KLED_List) Then
                CurFaktor = 1
            Else
                CurFaktor = KLED_List(j)
            End If
            If CurNode(j).N_x / CurFaktor > ReturnForce.N_x Then ReturnForce.N_x = CurNode(j).N_x / CurFaktor
            If CurNode(j).V_z / CurFaktor > ReturnForce.V_z Then ReturnForce.V_z = CurNode(j).V_z / CurFaktor
            If CurNode(j).M_y / CurFaktor > ReturnForce.M_y Then ReturnForce.M_y = CurNode(j).M_y / CurFaktor
            If CurNode(j).w_z > ReturnForce.w_z Then ReturnForce.w_z = CurNode(j).w_z
            If CurNode(j).w_x > ReturnForce.w_x Then ReturnForce.w_x = CurNode(j).w_x
            If CurNode(j).PHI_y > ReturnForce.PHI_y Then ReturnForce.PHI_y = CurNode(j).PHI_y
        Next

        Return ReturnForce
    End Function

    ''' <summary>
    ''' Mirrors get_Max with &lt; in place of &gt;, using the same seeding from entry 0, dividing
    ''' only the forces, and failing the same way on an empty list.
    ''' </summary>
    Private Function get_Min(ByVal CurNode As List(Of FiniteElementeMethode.InternalForce), Optional ByVal KLED_List() As Single = Nothing) As FiniteElementeMethode.InternalForce
        Dim ReturnForce As New InternalForce(CurNode(0).ID) With {.N_x = CurNode(0).N_x, .V_z = CurNode(0).V_z, .M_y = CurNode(0).M_y, .w_z = CurNode(0).w_z, .w_x = CurNode(0).w_x, .PHI_y = CurNode(0).PHI_y}
        Dim CurFaktor As Single
        If Not IsNothing(KLED_List) Then
            ReturnForce.N_x = ReturnForce.N_x / KLED_List(0)
            ReturnForce.V_z = ReturnForce.V_z / KLED_List(0)
            ReturnForce.M_y = ReturnForce.M_y / KLED_List(0)
        End If
        For j As Integer = 1 To CurNode.Count - 1
            If IsNothing(KLED_List) Then
                CurFaktor = 1
            Else
                CurFaktor = KLED_List(j)
            End If
            If CurNode(j).N_x / CurFaktor < ReturnForce.N_x Then ReturnForce.N_x = CurNode(j).N_x / CurFaktor
            If CurNode(j).V_z / CurFaktor < ReturnForce.V_z Then ReturnForce.V_z = CurNode(j).V_z / CurFaktor
            If CurNode(j).M_y / CurFaktor < ReturnForce.M_y Then ReturnForce.M_y = CurNode(j).M_y / CurFaktor
            If CurNode(j).w_z < ReturnForce.w_z Then ReturnForce.w_z = CurNode(j).w_z
            If CurNode(j).w_x < ReturnForce.w_x Then ReturnForce.w_x = CurNode(j).w_x
            If CurNode(j).PHI_y < ReturnForce.PHI_y Then ReturnForce.PHI_y = CurNode(j).PHI_y
        Next

        Return ReturnForce
    End Function



End Class

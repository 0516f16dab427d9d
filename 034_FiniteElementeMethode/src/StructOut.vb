''' <summary>
''' Holds the end geometry of one beam (x0 to y1, length l and angle phi in radians as Math.Cos
''' expects) and, for each load case, the end displacements ui/uk and end forces si/sk as
''' three-component arrays indexed by the load-case counter. The node properties rotate the first
''' two components by phi into axial and transverse values, with the i end using the negated form of
''' the k end, and pass the third component through. Auswertung splits each linear shear diagram at
''' its zero, stores the areas already divided by KLEDs(j), and derives the extremes, the sign flag
''' and the sign; si, sk and KLEDs must line up by index.
''' </summary>
Public Class StructOut

    Public x0 As Single
    Public x1 As Single
    Public y0 As Single
    Public y1 As Single
    Public l As Single
    Public phi As Single

    Public ui As New List(Of Single())
    Public uk As New List(Of Single())
    Public si As New List(Of Single())
    Public sk As New List(Of Single())

    Public ID As Integer


    'Auwertung der Innerengrößen
    Private My_V_AreaPosMax As Single
    Private My_V_AreaNegMin As Single
    Private My_V_AreaPos() As Single
    Private My_V_AreaNeg() As Single
    Private My_V_AreaSignEqual As Boolean
    Private My_AlgebraicSign As Integer

    'Knotengrößen
    Public ReadOnly Property iN_x(ByVal CurLoadCaseCounter As Integer)
        Get
            Return -si(CurLoadCaseCounter)(0) * Math.Cos(phi) - si(CurLoadCaseCounter)(1) * Math.Sin(phi)
        End Get
    End Property

    Public ReadOnly Property iV_z(ByVal CurLoadCaseCounter As Integer)
        Get
            Return -si(CurLoadCaseCounter)(0) * Math.Sin(phi) + si(CurLoadCaseCounter)(1) * Math.Cos(phi)
        End Get
    End Property

    Public ReadOnly Property iM_y(ByVal CurLoadCaseCounter As Integer)
        Get
            Return si(CurLoadCaseCounter)(2)
        End Get
    End Property
    Public ReadOnly Property iw_z(ByVal CurLoadCaseCounter As Integer)
        Get
            Return -ui(CurLoadCaseCounter)(0) * Math.Cos(phi) - ui(CurLoadCaseCounter)(1) * Math.Sin(phi)
        End Get
    End Property
    Public ReadOnly Property iw_x(ByVal CurLoadCaseCounter As Integer)
        Get
            Return -ui(CurLoadCaseCounter)(0) * Math.Sin(phi) + ui(CurLoadCaseCounter)(1) * Math.Cos(phi)
        End Get
    End Property

    Public ReadOnly Property iPHI(ByVal CurLoadCaseCounter As Integer)
        Get
            Return ui(CurLoadCaseCounter)(2)
        End Get
    End Property

    Public ReadOnly Property kN_x(ByVal CurLoadCaseCounter As Integer)
        Get
            Return sk(CurLoadCaseCounter)(0) * Math.Cos(phi) + sk(CurLoadCaseCounter)(1) * Math.Sin(phi)
        End Get
    End Property

    Public ReadOnly Property kV_z(ByVal CurLoadCaseCounter As Integer)
        Get
            Return sk(CurLoadCaseCounter)(0) * Math.Sin(phi) - sk(CurLoadCaseCounter)(1) * Math.Cos(phi)
        End Get
    End Property

    Public ReadOnly Property kM_y(ByVal CurLoadCaseCounter As Integer)
        Get
            Return sk(CurLoadCaseCounter)(2)
        End Get
    End Property

    Public ReadOnly Property kw_z(ByVal CurLoadCaseCounter As Integer)
        Get
            Return uk(CurLoadCaseCounter)(0) * Math.Cos(phi) + uk(CurLoadCaseCounter)(1) * Math.Sin(phi)
        End Get
    End Property
    Public ReadOnly Property kw_x(ByVal CurLoadCaseCounter As Integer)
        Get
            Return uk(CurLoadCaseCounter)(0) * Math.Sin(phi) - uk(CurLoadCaseCounter)(1) * Math.Cos(phi)
        End Get
    End Property

    Public ReadOnly Property kPHI(ByVal CurLoadCaseCounter As Integer)
        Get
            Return uk(CurLoadCaseCounter)(2)
        End Get
    End Property
    Public ReadOnly Property V_AreaPosMax() As Single
        Get
            Return My_V_AreaPosMax
        End Get
    End Property
    Public ReadOnly Property V_AreaNegMin() As Single
        Get
            Return My_V_AreaNegMin
        End Get
    End Property
    Public ReadOnly Property V_AreaPos() As Single()
        Get
            Return My_V_AreaPos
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

    Public Sub New()
    End Sub

    Public Sub Auswertung(ByVal KLEDs As List(Of Single))
        ReDim My_V_AreaPos(si.Count - 1)
        ReDim My_V_AreaNeg(si.Count - 1)
        'Bereich 1 ziwschwn x0 und xl auswerten

        For j As Integer = 0 To si.Count - 1
            Dim A_Area_V_Pos As Single
            Dim A_Area_V_Neg As Single
            Dim x_V_Null As Single

            If Math.Sign(iV_z(j)) = Math.Sign(kV_z(j)) Then
                x_V_Null = l
                A_Area_V_Pos = 1 / 2 * l * (iV_z(j) + kV_z(j))
                A_Area_V_Neg = 0
            Else
                x_V_Null = iV_z(j) / (iV_z(j) - kV_z(j)) * l
                A_Area_V_Pos = 1 / 2 * x_V_Null * iV_z(j)
                A_Area_V_Neg = 1 / 2 * (l - x_V_Null) * kV_z(j)
            End If
            'Zuordnung Vorzeichen
            If A_Area_V_Pos > 0 Then
                My_V_AreaPos(j) = A_Area_V_Pos / KLEDs(j)
                My_V_AreaNeg(j) = A_Area_V_Neg / KLEDs(j)
            Else
                My_V_AreaPos(j) = A_Area_V_Neg / KLEDs(j)
                My_V_AreaNeg(j) = A_Area_V_Pos / KLEDs(j)
            End If
            If j = 0 Or My_V_AreaPos(j) > My_V_AreaPosMax Then My_V_AreaPosMax = My_V_AreaPos(j)
            If j = 0 Or My_V_AreaNeg(j) < My_V_AreaNegMin Then My_V_AreaNegMin = My_V_AreaNeg(j)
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

End Class

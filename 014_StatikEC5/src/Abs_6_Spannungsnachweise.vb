''' <summary>
''' Nachweise der Querschnitte nach EC5 Abschnitt 6 für die Schnittgrößen Loads (kN, cm):
''' Zug und Druck parallel zur Faser (6.1.2, 6.1.4), Biegung mit Zug oder Druck (6.2.3, 6.2.4),
''' Biegeknicken und Kippen (6.3.2, 6.3.3) und Schub (6.1.7). Bemessungsfestigkeit
''' f_d = k_mod * f_k / GAMMA_M. Zugspannungen sind positiv, Druckspannungen negativ.
''' </summary>
Public Class Statik_EC5_Abs6
    Public MyTimberCode As String
    Public Loads As New FiniteElementeMethode.InternalForce

    Public SIGMA_t0 As Single
    Public SIGMA_c0 As Single
    Public SIGMA_Myo As Single
    Public SIGMA_Myu As Single
    Public SIGMA_My_max As Single
    Public SIGMA_My_min As Single
    Public TAU_Vz As Single

    Public ETA_t0 As Single
    Public ETA_c0 As Single
    Public ETA_BiegeZug As Single
    Public ETA_BiegeDruck As Single
    Public ETA_Biegeknicken As Single
    Public ETA_vz As Single

    Public Sub New()
    End Sub

    Public Sub New(ByVal TimberCode As String)
        MyTimberCode = TimberCode
    End Sub

    ''' <summary>
    ''' Nutzungsklasse und KLED aus Loads.
    ''' </summary>
    Public Function StressAnalysisOkay(ByVal CurTimberElement As StatikElemente.TimberElement, ByVal l_ef_y As Single, ByVal l_ef_z As Single, ByVal l_ef_Kipp As Single) As Boolean
        Return StressAnalysisOkay(Loads.NKL, Loads.KLED, CurTimberElement, l_ef_y, l_ef_z, l_ef_Kipp)
    End Function

    ''' <summary>
    ''' l_ef_y, l_ef_z: Knicklängen um die y- und z-Achse, l_ef_Kipp: Kipplänge (0 = kein Knicken
    ''' bzw. Kippen). True, wenn keine Ausnutzung 1 übersteigt.
    ''' </summary>
    Public Function StressAnalysisOkay(ByVal NKL As Integer, ByVal KLED As Integer, ByVal CurTimberElement As StatikElemente.TimberElement, ByVal l_ef_y As Single, ByVal l_ef_z As Single, ByVal l_ef_Kipp As Single) As Boolean
        Loads.NKL = NKL
        Loads.KLED = KLED
        Dim Mat As MaterialVerwalten.MaterialManagement = CurTimberElement.MaterialProperties
        Dim QS As StatikQuerschnittswerte.Standardwerte = CurTimberElement.Querschnittswerte
        Dim k As Single = Mat.k_mod(KLED, NKL - 1) / Mat.GAMMA_M
        Dim f_t0d As Single = k * Mat.f_t0k
        Dim f_c0d As Single = k * Mat.f_c0k
        Dim f_md As Single = k * Mat.k_h_My * Mat.f_mk
        Dim f_vd As Single = k * Mat.f_vk

        'Normalspannungen (Zug auf den Nettoquerschnitt)
        SIGMA_t0 = Math.Max(0, Loads.N_x) / QS.A_n
        SIGMA_c0 = Math.Min(0, Loads.N_x) / QS.A
        ETA_t0 = SIGMA_t0 / f_t0d
        ETA_c0 = -SIGMA_c0 / f_c0d

        'Biegespannungen: positives M_y drückt oben
        SIGMA_Myo = -Loads.M_y / QS.Wy_n_o
        SIGMA_Myu = Loads.M_y / QS.Wy_n_u
        SIGMA_My_max = Math.Max(SIGMA_Myo, SIGMA_Myu)
        SIGMA_My_min = Math.Min(SIGMA_Myo, SIGMA_Myu)
        Dim ETA_m As Single = Math.Max(SIGMA_My_max, -SIGMA_My_min) / f_md

        '(6.17) und (6.19)
        ETA_BiegeZug = ETA_t0 + ETA_m
        ETA_BiegeDruck = ETA_c0 ^ 2 + ETA_m

        '(6.23), (6.24) mit k_m = 0,7 und (6.33) Kippbeiwert k_crit
        Dim k_crit As Single = 1
        If l_ef_Kipp > 0 Then
            Dim lamda_m As Double = Math.Sqrt(Mat.f_mk / (0.78 * QS.b ^ 2 * Mat.E_005 / (QS.h * l_ef_Kipp)))
            If lamda_m > 1.4 Then
                k_crit = CSng(1 / lamda_m ^ 2)
            ElseIf lamda_m > 0.75 Then
                k_crit = CSng(1.56 - 0.75 * lamda_m)
            End If
        End If
        ETA_Biegeknicken = Math.Max(ETA_c0 / get_k_c(l_ef_y, QS.i_y, Mat) + ETA_m / k_crit, ETA_c0 / get_k_c(l_ef_z, QS.i_z, Mat) + 0.7F * ETA_m / k_crit)

        '(6.13) Schub mit der wirksamen Breite b_TAU
        TAU_Vz = Math.Abs(Loads.V_z) * QS.Sy_o / (QS.Iy * QS.b_TAU)
        ETA_vz = TAU_Vz / f_vd

        Return ETA_t0 <= 1 And ETA_c0 <= 1 And ETA_BiegeZug <= 1 And ETA_BiegeDruck <= 1 And ETA_Biegeknicken <= 1 And ETA_vz <= 1
    End Function

    ''' <summary>
    ''' Knickbeiwert k_c nach (6.25) bis (6.29) mit beta_c = 0,2 (Vollholz); 1 bis lamda_rel = 0,3.
    ''' </summary>
    Private Function get_k_c(ByVal l_ef As Single, ByVal i As Single, ByVal Mat As MaterialVerwalten.MaterialManagement) As Single
        Dim lamda_rel As Double = l_ef / i / Math.PI * Math.Sqrt(Mat.f_c0k / Mat.E_005)
        If lamda_rel <= 0.3 Then Return 1
        Dim k As Double = 0.5 * (1 + 0.2 * (lamda_rel - 0.3) + lamda_rel ^ 2)
        Return CSng(1 / (k + Math.Sqrt(k ^ 2 - lamda_rel ^ 2)))
    End Function
End Class

''' <summary>
''' Nachweise an beiden Enden (Knoten i und k) eines Stabes. Die Nachweis-Objekte werden beim ersten
''' Zugriff angelegt, so dass ein mit ReDim angelegtes Feld sofort gefüllt werden kann.
''' </summary>
Public Structure DesignedBeamElement
    Private My_i_Node As Statik_EC5_Abs6
    Private My_k_Node As Statik_EC5_Abs6

    Public ReadOnly Property i_Node As Statik_EC5_Abs6
        Get
            If My_i_Node Is Nothing Then My_i_Node = New Statik_EC5_Abs6
            Return My_i_Node
        End Get
    End Property

    Public ReadOnly Property k_Node As Statik_EC5_Abs6
        Get
            If My_k_Node Is Nothing Then My_k_Node = New Statik_EC5_Abs6
            Return My_k_Node
        End Get
    End Property
End Structure

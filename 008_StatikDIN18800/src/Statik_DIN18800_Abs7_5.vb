''' <summary>
''' Holds the stresses and utilisations of one member check; each utilisation is a stress divided by
''' the design yield stress f_yk / GAMMA_M.
''' </summary>
Public Class Statik_DIN18800_Abs7_5

    Private My_ly_knick As Single = 0
    Private My_lz_knick As Single = 0
    Private MySteelCode As String

    ''' <summary>
    ''' Teilsicherheitsbeiwert für die Belastung
    ''' </summary>
    Public GAMMA_M As Single = 1.3

    Private MySteelELement As StatikElemente.SteelELement

    ''' <summary>
    ''' Schnittgrößen zum nachweissen 
    ''' </summary>
    Public Loads As New FiniteElementeMethode.InternalForce

#Region "Spannungen"

    ''' <summary>
    ''' Biegespancung oben (ideell)
    ''' </summary>
    Private MySIGMA_Myo As Single

    ''' <summary>
    ''' Biegespancung unten (ideell)
    ''' </summary>
    Private MySIGMA_Myu As Single

    ''' <summary>
    ''' Biegespancung um die Y-Achse 
    ''' </summary>
    Private MySIGMA_My As Single
    Public ReadOnly Property SIGMA_My() As Single
        Get
            Return MySIGMA_My
        End Get
    End Property

    ''' <summary>
    ''' Biegespancung links (ideell)
    ''' </summary>
    Private MySIGMA_Mzl As Single

    ''' <summary>
    ''' Biegespancung rechts (ideell)
    ''' </summary>
    Private MySIGMA_Mzr As Single

    ''' <summary>
    ''' Biegespancung um die Z-Achse
    ''' </summary>
    Private MySIGMA_Mz As Single
    Public ReadOnly Property SIGMA_Mz() As Single
        Get
            Return MySIGMA_Mz
        End Get
    End Property

    Private MySIGMA_Mx As Single
    Private MySIGMA_Nt As Single
    Private MySIGMA_Nc As Single

    ''' <summary>
    ''' Gesamtspannung in X-Richtung
    ''' </summary>
    Private MySIGMA_X As Single
    Public ReadOnly Property SIGMA_X() As Single
        Get
            Return MySIGMA_X
        End Get
    End Property

    ''' <summary>
    ''' Gesamtspannung in Y-Richtung
    ''' </summary>
    Private MySIGMA_Y As Single
    Public ReadOnly Property SIGMA_Y() As Single
        Get
            Return MySIGMA_Y
        End Get
    End Property

    ''' <summary>
    ''' Vergleichsspannug
    ''' </summary>
    Private MySIGMA_V As Single
    Public ReadOnly Property SIGMA_V() As Single
        Get
            Return MySIGMA_V
        End Get
    End Property

#Region "Schubspannugen"

    ''' <summary>
    ''' Schubspannugen um die Z-Achse oben 
    ''' </summary>
    Private MyTAU_Vzo As Single

    ''' <summary>
    ''' Schubspannugen um die Z-Achse unten
    ''' </summary>
    Private MyTAU_Vzu As Single

    ''' <summary>
    ''' Schubspannugen um die Z-Achse
    ''' </summary>
    Private MyTAU_Vz As Single
    Public ReadOnly Property TAU_Vz() As Single
        Get
            Return MyTAU_Vz
        End Get
    End Property

    ''' <summary>
    ''' Schubspannugen um die Y-Achse links
    ''' </summary>
    Private MyTAU_Vyl As Single

    ''' <summary>
    ''' Schubspannugen um die Y-Achse rechts
    ''' </summary>
    Private MyTAU_Vyr As Single

    ''' <summary>
    ''' Schubspannugen um die Y-Achse
    ''' </summary>
    Private MyTAU_Vy As Single
    Public ReadOnly Property TAU_Vy() As Single
        Get
            Return MyTAU_Vy
        End Get
    End Property

    ''' <summary>
    ''' Schubspannugen Tosion Timoshenko-Saint-Venantscher Wölbkrafttorsion
    ''' </summary>
    Private MyTAU_tor As Single

#End Region

#End Region

#Region "SP-Nachweise"

    ''' <summary>
    ''' Ausnutzung der SP durch Normalkraft (Zug)
    ''' </summary>
    Private MyETA_Nx_t As Single

    ''' <summary>
    ''' Ausnutzung der SP durch Normalkraft (Druck)
    ''' </summary>
    Private MyETA_Nx_c As Single

    ''' <summary>
    ''' Ausnutzung der SP durch Moment (um die Y-Achse)
    ''' </summary>
    Private MyETA_My As Single
    Public ReadOnly Property ETA_My() As Single
        Get
            Return MyETA_My
        End Get
    End Property

    ''' <summary>
    ''' Ausnutzung der SP durch Moment (um die Z-Achse)
    ''' </summary>
    Private MyETA_Mz As Single
    Public ReadOnly Property ETA_Mz() As Single
        Get
            Return MyETA_Mz
        End Get
    End Property

    ''' <summary>
    ''' Ausnutzung der SP durch Biegung
    ''' </summary>
    Private MyETA_Myz As Single
    Public ReadOnly Property ETA_Biegung() As Single
        Get
            Return MyETA_Myz
        End Get
    End Property

    ''' <summary>
    ''' Bending and axial utilisations are added linearly, so 0.6 + 0.5 reports 1.1.
    ''' </summary>
    Public ReadOnly Property ETA_BiegeZug() As Single
        Get
            Return MyETA_Myz + MyETA_Nx_t
        End Get
    End Property

    Public ReadOnly Property ETA_BiegeDruck() As Single
        Get
            Return MyETA_Myz + MyETA_Nx_c
        End Get
    End Property

    Public ReadOnly Property ETA_BiegeNormal() As Single
        Get
            ' At most one of the two axial utilisations is non-zero, because tension keeps only
            ' positive N_x and compression only negative N_x, so the maximum is whichever applies.
            Return MyETA_Myz + Math.Max(MyETA_Nx_t, MyETA_Nx_c)
        End Get
    End Property

    ''' <summary>
    ''' Ausnutzung der SP durch Schub um die Z-Achse
    ''' </summary>
    Private MyETA_Vz As Single
    Public ReadOnly Property ETA_Vz() As Single
        Get
            Return MyETA_Vz
        End Get
    End Property

    ''' <summary>
    ''' Ausnutzung der SP durch Schub um die Y-Achse
    ''' </summary>
    Private MyETA_Vy As Single
    Public ReadOnly Property ETA_Vy() As Single
        Get
            Return MyETA_Vy
        End Get
    End Property

    ''' <summary>
    ''' Ausnutzung der SP durch Spannug in X-Richtung
    ''' </summary>
    Private MyETA_SigmaX As Single
    Public ReadOnly Property ETA_SigmaX() As Single
        Get
            Return MyETA_SigmaX
        End Get
    End Property

    ''' <summary>
    ''' Ausnutzung der SP durch Spannug in Y-Richtung
    ''' </summary>
    Private MyETA_SigmaY As Single
    Public ReadOnly Property ETA_SigmaY() As Single
        Get
            Return MyETA_SigmaY
        End Get
    End Property

    ''' <summary>
    ''' Ausnutzung der SP durch Vergleichsspannug
    ''' </summary>
    Private MyETA_SigmaV As Single
    Public ReadOnly Property ETA_SigmaV() As Single
        Get
            Return MyETA_SigmaV
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Without an argument the steel code is "EC3".
    ''' </summary>
    Public Sub New()
        MySteelCode = "EC3"
    End Sub

    Public Sub New(ByVal CurSteelCode As String)
        MySteelCode = CurSteelCode
    End Sub

    ''' <summary>
    ''' Stores the element and the two buckling lengths, which default to 0, and computes the
    ''' stresses and utilisations from Loads.
    ''' </summary>
    Public Sub StressAnalysis(ByVal SteelElement As StatikElemente.SteelELement,
                              Optional ByVal ly_knick As Single = 0,
                              Optional ByVal lz_knick As Single = 0)
        MySteelELement = SteelElement
        My_ly_knick = ly_knick
        My_lz_knick = lz_knick
        StartStressAnalysis()
    End Sub

    ''' <summary>
    ''' Needs MySteelELement and Loads set first. Every value is Single, so a zero section value
    ''' gives Infinity or NaN rather than an exception.
    ''' </summary>
    Private Sub StartStressAnalysis()

#Region "Spannungen"

        'Biegung
        MySIGMA_Myo = Loads.M_y / MySteelELement.Querschnittswerte.Wy_n_o
        MySIGMA_Myu = Loads.M_y / MySteelELement.Querschnittswerte.Wy_n_u
        ' The stress of larger magnitude is kept with its sign; utilisation therefore takes Abs.
        MySIGMA_My = If(Math.Abs(MySIGMA_Myo) >= Math.Abs(MySIGMA_Myu), MySIGMA_Myo, MySIGMA_Myu)
        ' For f_yk 24 and GAMMA_M 1.3 the design stress is 18.46, so a stress of 12 gives 0.65.
        MyETA_My = Math.Abs(SIGMA_My) / (MySteelELement.f_yk / GAMMA_M)

        MySIGMA_Mzl = Loads.M_z / MySteelELement.Querschnittswerte.Wz_n_l
        MySIGMA_Mzr = Loads.M_z / MySteelELement.Querschnittswerte.Wz_n_r
        MySIGMA_Mz = If(Math.Abs(MySIGMA_Mzl) >= Math.Abs(MySIGMA_Mzr), MySIGMA_Mzl, MySIGMA_Mzr)
        MyETA_Mz = Math.Abs(MySIGMA_Mz) / (MySteelELement.f_yk / GAMMA_M)

        MyETA_Myz = MyETA_My + MyETA_Mz

        'Normalkräfte

        Dim A_net As Single = 0

        ' The gross area A is used while A/A_n stays within 1.2 for f_yk 24 or 1.1 for f_yk 36.
        ' Any other f_yk always uses A_n. For example, A 10 and A_n 9 give a ratio of 1.11, so A
        ' is used for 24 and A_n for 36.
        Select Case MySteelELement.f_yk

            Case 24
                If (MySteelELement.Querschnittswerte.A / MySteelELement.Querschnittswerte.A_n) <= 1.2 Then
                    A_net = MySteelELement.Querschnittswerte.A
                Else
                    A_net = MySteelELement.Querschnittswerte.A_n
                End If

            Case 36
                If (MySteelELement.Querschnittswerte.A / MySteelELement.Querschnittswerte.A_n) <= 1.1 Then
                    A_net = MySteelELement.Querschnittswerte.A
                Else
                    A_net = MySteelELement.Querschnittswerte.A_n
                End If

            Case Else
                A_net = MySteelELement.Querschnittswerte.A_n

        End Select

        'Zug
        MySIGMA_Nt = Math.Max(0, Loads.N_x) / A_net
        MyETA_Nx_t = MySIGMA_Nt / (MySteelELement.f_yk / GAMMA_M)

        'Druck
        MySIGMA_Nc = Math.Min(0, Loads.N_x) / MySteelELement.Querschnittswerte.A
        MyETA_Nx_c = Math.Abs(MySIGMA_Nc) / (MySteelELement.f_yk / GAMMA_M)

        ' Signs are kept here, so ETA_SigmaX and ETA_SigmaY can be negative, unlike the Abs-based
        ' utilisations.
        MySIGMA_X = MySIGMA_My + MySIGMA_Nt + MySIGMA_Nc
        MyETA_SigmaX = MySIGMA_X / (MySteelELement.f_yk / GAMMA_M)

        MySIGMA_Y = MySIGMA_Mz + MySIGMA_Nt + MySIGMA_Nc
        MyETA_SigmaY = MySIGMA_Y / (MySteelELement.f_yk / GAMMA_M)

#End Region

#Region "Schubspannugen"

        'Schubspannung um die Z-Achse oben
        MyTAU_Vzo = Loads.V_z * MySteelELement.Querschnittswerte.Sy_o_n / (MySteelELement.Querschnittswerte.Iy_n * MySteelELement.Querschnittswerte.b_TAU)

        'Schubspannung um die Z-Achse unten
        MyTAU_Vzu = Loads.V_z * MySteelELement.Querschnittswerte.Sy_u_n / (MySteelELement.Querschnittswerte.Iy_n * MySteelELement.Querschnittswerte.b_TAU)

        'maßgebende SP 
        MyTAU_Vz = If(Math.Abs(MyTAU_Vzo) >= Math.Abs(MyTAU_Vzu), MyTAU_Vzo, MyTAU_Vzu)
        ' Shear is checked against f_yk / (sqrt(3) · GAMMA_M); for f_yk 24 and GAMMA_M 1.3 this is
        ' 10.66.
        MyETA_Vz = Math.Abs(MyTAU_Vz) / (MySteelELement.f_yk / (Math.Sqrt(3) * GAMMA_M))

        'Schubspannung um die Y-Achse links
        MyTAU_Vyl = Loads.V_y * MySteelELement.Querschnittswerte.Sz_l_n / (MySteelELement.Querschnittswerte.Iz_n * MySteelELement.Querschnittswerte.h_TAU)

        'Schubspannung um die Y-Achse rechts
        MyTAU_Vyr = Loads.V_y * MySteelELement.Querschnittswerte.Sz_r_n / (MySteelELement.Querschnittswerte.Iz_n * MySteelELement.Querschnittswerte.h_TAU)

        'maßgebende SP
        MyTAU_Vy = If(Math.Abs(MyTAU_Vyl) >= Math.Abs(MyTAU_Vyr), MyTAU_Vyl, MyTAU_Vyr)
        MyETA_Vy = Math.Abs(MyTAU_Vy) / (MySteelELement.f_yk / (Math.Sqrt(3) * GAMMA_M))

#End Region

#Region "Vergleichsspannug"
        '(7.30)
        MySIGMA_V = Math.Sqrt(
                        Math.Pow(MySIGMA_X, 2) _
                        + Math.Pow(MySIGMA_Y, 2) _
                        - MySIGMA_X * MySIGMA_Y _
                        + 3 * Math.Pow(MyTAU_Vz, 2) _
                        + 3 * Math.Pow(MyTAU_Vy, 2)
                        )
        ' The equivalent stress combines both normal stresses with both shears. For example,
        ' SIGMA_X 10, SIGMA_Y 10 and no shear give sqrt(100 + 100 - 100) = 10.
        MyETA_SigmaV = MySIGMA_V / (MySteelELement.f_yk / GAMMA_M)

#End Region

    End Sub

End Class

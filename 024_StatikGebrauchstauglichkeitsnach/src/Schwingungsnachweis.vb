Imports System.IO.File
Imports System.Math
''' <summary>
''' Set the public inputs, then call one of the two Schwingungsnachweis subs. The read-only
''' properties return the results of the last call and are 0 before any call.
''' </summary>
Public Class Schwingungsnachweis
    ' alle verwendeten Einheiten sind:   "N" und "mm"

    ' BELIEBIGE ANGABEN
    Public EI_1 As Single
    Public EA_1 As Single
    Public EI_2 As Single
    Public EA_2 As Single
    Public L_0 As Single
    Public L_i As Single
    Public L_k As Single
    Public m As Single
    Public K_ser As Single
    Public b_Feld As Single
    Public e_Balken As Single
    Public a As Single
    Public VarDeckenaufbau As Int32

    ' BERECHNETE WERTE
    Dim My_EI_Ax As Single
    Dim My_EI_Ay As Single
    Dim My_EI_Bx As Single
    Dim My_EI_By As Single
    Dim My_EI_Bef As Single
    Dim My_EI_ef As Single
    Dim My_ALFA As Single
    Dim My_b_F As Single
    Dim S_Connector As Single
    Dim My_f0 As Single
    Dim My_f1 As Single
    Dim My_kf As Single
    Dim My_ki As Single
    Dim My_kk As Single
    Dim My_GAMMA As Single
    Dim My_Xi As Single
    Dim My_wF As Single
    Dim My_vImpuls As Single
    Dim My_bImpuls As Single
    Dim My_vFerse As Single
    Dim My_bFerse As Single
    Dim My_aBschleunigung As Single


    ' 1. GRUNDEIGENFREQUENZ
    ' relative Verformung

    Public ReadOnly Property wF() As Single
        Get
            Return My_wF
        End Get
    End Property
    ' Geschwindigkeit des Impuls
    Public ReadOnly Property vImpuls() As Single
        Get
            Return My_vImpuls
        End Get
    End Property
    ' Breite des Impulses
    Public ReadOnly Property bImpuls() As Single
        Get
            Return My_bImpuls
        End Get
    End Property
    ' Geschwindigkeit der Ferse
    Public ReadOnly Property vFerse() As Single
        Get
            Return My_vFerse
        End Get
    End Property
    ' Breite der Ferse
    Public ReadOnly Property bFerse() As Single
        Get
            Return My_bFerse
        End Get
    End Property
    ' Eff. Beschleunigung
    Public ReadOnly Property aBschleunigung() As Single
        Get
            Return My_aBschleunigung
        End Get
    End Property

    ' ------------------------------------------------------------------------------------------------------- '
    ' 1 DARSTELLUNG DER GRUNDEIGENFREQUENZ
    ' ------------------------------------------------------------------------------------------------------- '


    ' Balkendecke ------------------------------------------------------------------------------------------ '
    Public Sub SchwingungsnachweisBalkendecke()

        ' alpha_i und alpha_k Parameter
        My_ki = L_i / L_0
        My_kk = L_k / L_0
        get_My_Parameter()
        ' ^ binds tighter than *, so this is kf·π/(2·L_0²)·√(EI_2/(m·e_Balken)).
        My_f1 = My_kf * PI / (2 * L_0 ^ 2) * Sqrt(EI_2 / (m * e_Balken))
        ' Midspan deflection of a simply supported beam under a 1 N point load, L³/(48·EI), in mm.
        My_wF = L_0 ^ 3 / (48 * EI_2)
        ' ^ -1 takes the reciprocal of the whole bracket.
        My_vImpuls = (m * e_Balken * L_0 / 2 * My_GAMMA + 50) ^ -1
        ' From v ≤ b^(f1·Xi − 1): b = v^(1/(f1·Xi − 1)).
        My_bImpuls = My_vImpuls ^ (1 / (My_f1 * My_Xi - 1))
        My_vFerse = 55 * My_vImpuls
        My_bFerse = (My_vFerse / 6) ^ (1 / (My_f1 * My_Xi - 1))
        ' Same formula as in the slab case. It depends on Xi, GAMMA and the inputs, not on the
        ' frequency.
        My_aBschleunigung = 56 / (m * b_Feld * L_0 * My_GAMMA * My_Xi)
    End Sub
    ''' <summary>
    ''' Only SchwingungsnachweisFlaechendecke assigns My_f0. After the beam-floor sub it keeps its
    ''' previous value.
    ''' </summary>
    Public ReadOnly Property f_0() As Single
        Get
            Return My_f0
        End Get
    End Property
    Public ReadOnly Property f_1() As Single
        Get
            Return My_f1
        End Get
    End Property
    Public ReadOnly Property k_f() As Single
        Get
            Return My_kf
        End Get
    End Property

    ' ------------------------------------------------------------------------------------------------------- '
    ' 2 ZUSÄTZLICHE KRITERIEN FÜR TRITTSCHALLOPTIMIERTE BALKENECKEN IN WOHNSYSTEMEN
    ' ------------------------------------------------------------------------------------------------------- '
    Public ReadOnly Property k_i() As Single
        Get
            Return My_ki
        End Get
    End Property

    ' ------------------------------------------------------------------------------------------------------- '
    ' 3 ZUSÄTZLICHE KRITERIEN FÜR TRITTSCHALLOPTIMIERTE BALKENECKEN IN WOHNSYSTEMEN
    ' ------------------------------------------------------------------------------------------------------- '
    Public ReadOnly Property k_k() As Single
        Get
            Return My_kk
        End Get
    End Property
    Public ReadOnly Property GAMMA() As Single
        Get
            Return My_GAMMA
        End Get
    End Property
    Public ReadOnly Property Xi() As Single
        Get
            Return My_Xi
        End Get
    End Property


    ' Flächendecke ----------------------------------------------------------------------------------------- '
    Public Sub SchwingungsnachweisFlaechendecke()

        ' alpha_i und alpha_k Parameter
        My_ki = L_i / L_0
        My_kk = L_k / L_0
        get_My_Parameter()
        ' Steifigkeiten
        My_EI_Ax = EI_1 + EI_2
        My_EI_Ay = EI_1
        ' With EA_1 = EA_2 = EA this reduces to EA·a²/2.
        My_EI_Bx = EA_1 * EA_2 * a ^ 2 / (EA_1 + EA_2)
        My_EI_By = 0
        ' Ermittlung der Verbindungsmittel
        S_Connector = a ^ 2 * 1.0 * K_ser
        ' 1. Berechnung von EI_ef
        My_EI_Bef = My_EI_Bx / (1 + PI ^ 2 * My_EI_Bx / (S_Connector * L_0 ^ 2))
        My_EI_ef = My_EI_Ax + My_EI_Bef
        ' 2. Berechung von ALPHA
        My_ALFA = b_Feld / L_0 * (My_EI_ef / EI_1) ^ 0.25
        ' 3. Berechung von f_0
        My_f0 = My_kf * PI / (2 * L_0 ^ 2) * Sqrt(My_EI_ef / m)
        ' 4. Berechnung von f_1
        My_f1 = My_f0 * Sqrt(1 + 1 / My_ALFA)
        ' 5. Ermittlung von b_f
        My_b_F = b_Feld / (1.1 * My_ALFA)
        ' 6. Ermittlung von w_f
        My_wF = L_0 ^ 3 / (48 * My_b_F * My_EI_ef)
        My_vImpuls = Sqrt(40 / My_f0) * (2.4 * My_ALFA / (m * b_Feld * L_0 * My_GAMMA))
        My_bImpuls = My_vImpuls ^ (1 / (My_f1 * My_Xi - 1))
        My_vFerse = 950 * My_ALFA / (My_f0 * m * b_Feld * L_0 * My_GAMMA)
        My_bFerse = (My_vFerse / 6) ^ (1 / (My_f1 * My_Xi - 1))
        My_aBschleunigung = 56 / (m * b_Feld * L_0 * My_GAMMA * My_Xi)

    End Sub

    Private Sub get_My_Parameter()
        Dim ki_kk_Kleiner As Single
        ki_kk_Kleiner = Min(My_ki, My_kk)

        ' Entstehen durch Deckenaufbauten (ermittelt nach Tab. 1 SN003a-EN)
        Select Case VarDeckenaufbau
            ' There is no Case Else. Any other value leaves My_Xi unchanged, which is 0 on a new
            ' object, and the acceleration formula then divides by zero.
            Case Is = 0 ' Nassaufbau auf Holzbalkendecke
                My_Xi = 0.01
            Case Is = 1 ' mindestens 35mm Zementestrich auf Holzbalkendecke
                My_Xi = 0.02
            Case Is = 2 ' mindestens 75mm Zementestrich auf Holzbalkendecke
                My_Xi = 0.03
        End Select

        ' Only when both lengths are zero do kf and GAMMA become 1. If just one is zero, the
        ' minimum is 0 and the last band gives kf = 1.56 and GAMMA = 0.912.
        If L_i = 0 And L_k = 0 Then
            My_kf = 1
            My_GAMMA = 1
        Else

            ' The first matching band wins, so the bands must stay in descending order. Case Else
            ' is reached only for a negative ratio. Example: ratio 0.85 gives kf = 1.09 +
            ' 0.05·0.6 = 1.12 and GAMMA = 1.15 + 0.05·2.5 = 1.275.
            Select Case ki_kk_Kleiner
                Case Is >= 1

                    My_kf = 1
                    My_GAMMA = 2
                Case Is >= 0.9F
                    My_kf = 1 + (1 - ki_kk_Kleiner) * 0.9
                    My_GAMMA = 1.4 + (ki_kk_Kleiner - 0.9) * 6
                Case Is >= 0.8F
                    My_kf = 1.09 + (0.9 - ki_kk_Kleiner) * 0.6
                    My_GAMMA = 1.15 + (ki_kk_Kleiner - 0.8) * 2.5
                Case Is >= 0.7F
                    My_kf = 1.15 + (0.8 - ki_kk_Kleiner) * 0.5
                    My_GAMMA = 1.05 + (ki_kk_Kleiner - 0.7) * 1
                Case Is >= 0.6F
                    My_kf = 1.2 + (0.7 - ki_kk_Kleiner) * 0.4
                    My_GAMMA = 1 + (ki_kk_Kleiner - 0.6) * 0.5
                Case Is >= 0.5F
                    My_kf = 1.24 + (0.6 - ki_kk_Kleiner) * 0.3
                    My_GAMMA = 0.969 + (ki_kk_Kleiner - 0.5) * 0.31
                Case Is >= 0.4F
                    My_kf = 1.27 + (0.5 - ki_kk_Kleiner) * 0.3
                    My_GAMMA = 0.951 + (ki_kk_Kleiner - 0.4) * 0.18
                Case Is >= 0.3F
                    My_kf = 1.3 + (0.4 - ki_kk_Kleiner) * 0.3
                    My_GAMMA = 0.934 + (ki_kk_Kleiner - 0.3) * 0.17
                Case Is >= 0.2F
                    My_kf = 1.33 + (0.3 - ki_kk_Kleiner) * 0.5
                    My_GAMMA = 0.927 + (ki_kk_Kleiner - 0.2) * 0.07
                Case Is >= 0.1F
                    My_kf = 1.38 + (0.2 - ki_kk_Kleiner) * 0.4
                    My_GAMMA = 0.918 + (ki_kk_Kleiner - 0.1) * 0.09
                Case Is >= 0
                    My_kf = 1.42 + (0.1 - ki_kk_Kleiner) * 1.4
                    My_GAMMA = 0.912 + ki_kk_Kleiner * 0.06
                Case Else
                    My_kf = 1.56
                    My_GAMMA = 0.912
            End Select
        End If
    End Sub
End Class

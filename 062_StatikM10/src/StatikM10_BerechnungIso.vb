Imports MyDBCom
Imports MaterialVerwalten
Imports StatikVerbindungsmittelAllgemein
Imports Statik_DIN
Imports System.Math
Imports AllgemeineRoutinen.Funktionen
Imports GrafikGrundeinstellungen


Public Class StatikM10_BerechnungIso
    Dim CurDBConnect As DBManagement

#Region "Deklaration der Elementvariablen"
    Public NKL_ID As Integer
    Public KLED_ID As Integer
    Public NKL_Text As String
    Public LED_Text As String
    Public MatKeyTimberElement As String
    Public FKLKeyTimberElement As String
    Public TimberElement As New StatikElemente.TimberElement
    Public TypNrAnschluss As Integer
    Public AnschlussID As Integer
    Public einseitig As Boolean
    Public NameAnschlussTyp As String
    Public Kragarm As Boolean
    Public FromButtom As Boolean = True
    Public n90 As Integer
    Public n As Integer
    Public h_1 As Single 'in [mm]
    Public a_r As Single 'in [mm]
    Public a_1 As Single 'in [mm]
    Public l_g As Single ') ' in [mm] Abstand von der Mitte des geladenen Bereichs zum Auflager oder Trägerende
    Public a2Stange As Single 'in [mm]
    Public dConnectors As Single ') ' Durchmesser des Verbindungsmittels [mm]
    Public tConnectors As Single ') ' Dicke des Verbindungsmittels [mm]
    Public F_90d As Single
    Public sFastener As Single = 0

    Public a_zu_h As Single
    Public a As Single '[mm]
    Public ANGLE As Single
    Public k_s As Single
    Public k_r As Single
    Public k_g As Single
    Public k_g2 As Single
    Public t_ef As Single
    Public F_90Rd As Single
    Public F_t90Ed As Single
    Public ETA_F90 As Single

    Public a_1c As Single
    Public a_2 As Single
    Public a_2c As Single
    Public max_d As Single
    Public n_ef As Single
    Private CurConnector As TypeConnector
    Public MyConnectorList As ConnectorListManagement
    Public OutputObj As StatikM10_AusgabeIso

#End Region

    Sub New(ByVal MyFirm As String, _
            ByVal MyKennungSpracheInput As String, _
            ByVal MyKennungSpracheOutput As String, _
            ByVal MyKennungKatalog As String, _
            ByVal MyKennungTimberCode As String, _
            ByVal MyKennungTimberNA As String, _
            ByVal MyKennungLoadsCode As String, _
            ByVal MyKennungLoadsNA As String)
        '===========================================
        CurDBConnect = New DBManagement(MyFirm, _
                                        MyKennungSpracheInput, _
                                        MyKennungSpracheOutput, _
                                        MyKennungKatalog, _
                                        MyKennungTimberCode, _
                                        MyKennungTimberNA, _
                                        MyKennungLoadsCode, _
                                        MyKennungLoadsNA)

        TimberElement.MaterialProperties = New MaterialManagement(CurDBConnect)

        MyConnectorList = New StatikVerbindungsmittelAllgemein.ConnectorListManagement(CurDBConnect, "Modul10")
        OutputObj = New StatikM10_AusgabeIso(CurDBConnect)
        '============================================
    End Sub


    Sub get_Statik_M10_Einwirkung()
        '======================

        Dim f_t90d As Single
        Dim i As Integer

        ' This is the design strength f_t90,k · k_mod / γ_M. k_mod takes a zero-based column,
        ' hence NKL_ID − 1.
        f_t90d = TimberElement.MaterialProperties.f_t90k _
                        * TimberElement.MaterialProperties.k_mod(KLED_ID, NKL_ID - 1) _
                        / TimberElement.MaterialProperties.GAMMA_M


        ' DIN 1052:2008-12; Abschnitt 8.2.1.2
        a_zu_h = Me.a_1 / TimberElement.Querschnittswerte.h

        ' Berechnung von F_t90Ed
        a = TimberElement.Querschnittswerte.h - h_1
        ANGLE = a / TimberElement.Querschnittswerte.h

        ' This is the share of F_90d acting across the grain. Example: h = 400 and h_1 = 100 give
        ' ANGLE = 0.75 and a factor of 1 − 1.6875 + 0.84375 = 0.156. h_1 = 0 gives 0, and h_1 = h
        ' gives 1.
        F_t90Ed = (1 - 3 * ANGLE ^ 2 + 2 * ANGLE ^ 3) * F_90d

        ' k_s is never below 1. Example: a_r = 100 and h = 400 give 1.05.
        k_s = Max(1, 0.7 + 1.4 * a_r / TimberElement.Querschnittswerte.h)
        k_r = 0

        For i = 1 To n
            k_r = k_r + (h_1 / (h_1 + (i - 1) * a_1)) ^ 2
        Next i
        ' k_r = n / Σ (h_1/(h_1+(i−1)·a_1))², so n must be at least 1 for a finite value. Example:
        ' n = 2 and h_1 = a_1 = 100 give 2/1.25 = 1.6.
        k_r = n / k_r

        ' A type not listed in a branch (threaded rods when one-sided) leaves t_ef at its previous
        ' value.
        If einseitig Then
            Select Case TypNrAnschluss
                Case 0 'Stabdübel, Bolzen, Passbolzen
                    t_ef = Min(TimberElement.Querschnittswerte.b, Min(tConnectors, 12 * dConnectors))
                Case 1 'Nagel
                    t_ef = Min(TimberElement.Querschnittswerte.b, Min(tConnectors, 15 * dConnectors))
                Case 2 'Holzschrauben mit Ø >6mm
                    t_ef = Min(TimberElement.Querschnittswerte.b, Min(tConnectors, 6 * dConnectors))
                Case 3 'Klammern
                    t_ef = Min(TimberElement.Querschnittswerte.b, 5)
            End Select
        Else 'beidseitig
            Select Case TypNrAnschluss
                Case 0 'Stabdübel, Bolzen, Passbolzen
                    t_ef = Min(TimberElement.Querschnittswerte.b, 2 * Min(tConnectors, 24 * dConnectors))
                Case 1 'Nagel
                    t_ef = Min(TimberElement.Querschnittswerte.b, 2 * Min(tConnectors, 30 * dConnectors))
                Case 2 'Holzschrauben mit Ø >6mm
                    t_ef = Min(TimberElement.Querschnittswerte.b, 2 * Min(tConnectors, 12 * dConnectors))
                Case 3 'Klammern
                    t_ef = Min(TimberElement.Querschnittswerte.b, 10)

                Case 4 'Gewindestangen
                    ' Threaded rods take 6·d plus one spacing term per additional rod, limited by
                    ' b. Example: d = 16, n90 = 3 and a2Stange = 80 give 96 + 160 = 256 mm.
                    t_ef = Min(TimberElement.Querschnittswerte.b, 6 * dConnectors + (n90 - 1) * Min(6 * dConnectors, a2Stange))
            End Select
        End If

        If Kragarm Then
            If l_g < TimberElement.Querschnittswerte.h Then
                k_g = 1
                k_g2 = 0.5
            Else
                k_g = 1
                k_g2 = 1
            End If
        Else
            ' An l_g of zero or less is treated like a distant load, with both factors 1.
            If l_g > 0 Then
                If l_g <= (0.5 * TimberElement.Querschnittswerte.h) Then
                    ' a_r is overwritten here. k_s above already used the entered value, while n90
                    ' in the screw check later uses the enlarged one. A repeated call starts from
                    ' the enlarged value.
                    a_r = 2 * a_r + l_g
                    k_g = 1
                    k_g2 = 0.5
                ElseIf l_g < (2 * TimberElement.Querschnittswerte.h) Then
                    ' k_g rises linearly from 0.625 at l_g = 0.5·h to 1.0 at l_g = 2·h. l_g = h
                    ' gives 0.75.
                    k_g = l_g / (4 * TimberElement.Querschnittswerte.h) + 0.5
                    k_g2 = 1
                Else
                    k_g = 1
                    k_g2 = 1
                End If
            Else
                k_g = 1
                k_g2 = 1
            End If
        End If


        'calculation  is given for dtot,N in [mm], t,ef in [m], a in [mm] and h in [cm] :
        F_90Rd = (k_g * k_g2 * k_s * k_r * (6.5 + 18 * a ^ 2 / TimberElement.Querschnittswerte.h ^ 2) * _
                (t_ef * TimberElement.Querschnittswerte.h * 100) ^ 0.8 * f_t90d * 10) / 1000  '... [kN]


    End Sub
    ''' <summary>
    ''' Returns False as soon as the length, spacing or width rules cannot be met. n0, n90 and
    ''' Anzahl of CurConnector are only set on True, but n_ef is overwritten before some of the
    ''' False returns. CurConnector must be assigned before the call.
    ''' </summary>
    Private Function check_Statik_M10SchraubenVerstaerkung() As Boolean
        '==============================================================

        Dim G As Single
        Dim lMax_HE As Single

        Dim a_1N As Single
        Dim n_l As Integer
        Dim max_n_l As Integer
        ' This local n90 hides the field n90, so the field used for threaded rods in t_ef is not
        ' changed here.
        Dim n90 As Integer

        'minimalen und maximalen verfügbaren Einschraubbereich im Holz ermitteln lt. EN 1995-1-1:2004, Gl. (8.24) und (8.25)

        If FromButtom Then
            ' Example: h = 400 and sFastener = 20 give G = 260 and lMax_HE = 380. Loading from
            ' above also needs h_1 − sFastener plus Min_lef.
            G = 0.7 * TimberElement.Querschnittswerte.h - sFastener
            lMax_HE = TimberElement.Querschnittswerte.h - sFastener
        Else
            G = Max(0.7 * TimberElement.Querschnittswerte.h - sFastener, (h_1 - sFastener) + CurConnector.Min_lef)
            lMax_HE = TimberElement.Querschnittswerte.h - sFastener
        End If

        'falls Bedingungen lt. EN 1995-1-1:2004 nicht eingehalten können gar keine Anschlüsse durchgeführt werden
        If CurConnector.l_s < G Or CurConnector.l_s > lMax_HE Then Return (False)
        If (a - sFastener) < CurConnector.Min_lef Then Return (False)

        'Überprüfen der maßgeblichen Absteände parallel und senkrecht zur Faserrichtung:
        If TimberElement.Querschnittswerte.h < CurConnector.HeadElementSpacing.min_t90 Then Return (False)

        ' Below min_t_Axial the plain spacings apply. Otherwise a_1N comes from a_1Gx2G over
        ' a_2G_Min, and the width uses the G spacings.
        If TimberElement.Querschnittswerte.h < CurConnector.HeadElementSpacing.min_t_Axial Then

            a_1N = CurConnector.HeadElementSpacing.a_1c
            ' Example: b = 200, a_2c = 30 and a_2 = 50 give Floor(2.8) + 1 = 3 screws across the
            ' width.
            n_l = Floor((TimberElement.Querschnittswerte.b - 2 * CurConnector.HeadElementSpacing.a_2c) _
                                  / (CurConnector.HeadElementSpacing.a_2)) + 1
        Else

            a_1N = CurConnector.HeadElementSpacing.a_1Gx2G / CurConnector.HeadElementSpacing.a_2G_Min
            n_l = Floor((TimberElement.Querschnittswerte.b - 2 * CurConnector.HeadElementSpacing.a_2cG) _
                                  / (CurConnector.HeadElementSpacing.a_2G_Min)) + 1

        End If


        ' --------------------------------------------
        ' Nachweis axiale Tragfähigkeit Druck und Zug
        ' --------------------------------------------
        '  dtot,N: = d1
        '  dSh    = dt

        'Kopfelement 
        CurConnector.HeadElement = TimberElement
        ' Spitzenelement
        CurConnector.PointElement = TimberElement

        'Berechnung der maximalen Einschraubtiefe im Kopfelement und Spitzenelment in FKL 0
        If FromButtom Then
            ' Einwirkung von Unten
            CurConnector.AxialLoadCapacityHead.l_Fastener = Max(0, Min(a - sFastener, CurConnector.l_s))
            CurConnector.AxialLoadCapacityPoint.l_Fastener = Max(0, Min(CurConnector.l_s - (a - sFastener), CurConnector.b))

        Else
            ' Einwirkung von oben
            CurConnector.AxialLoadCapacityHead.l_Fastener = Max(0, Min(h_1 - sFastener, CurConnector.bKopf))
            CurConnector.AxialLoadCapacityPoint.l_Fastener = Max(0, Min(CurConnector.l_s - (h_1 - sFastener), CurConnector.b))

        End If
        'effektive Eindringtiefe des VM im Holz im Kopfbereich
        CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.bKopf)

        'effektive Eindringtiefe des VM im Holz im Spitzenbereich
        CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.b)

        ' A penetration shorter than 4·d_1 counts as no anchorage on that side.
        If CurConnector.AxialLoadCapacityHead.l_ef_Fastener < 4 * CurConnector.d_1 Then CurConnector.AxialLoadCapacityHead.l_ef_Fastener = 0
        If CurConnector.AxialLoadCapacityPoint.l_ef_Fastener < 4 * CurConnector.d_1 Then CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = 0

        'Materialparameter des aktuell untersuchten Stabes auf den Verbinder übertragen
        CurConnector.MY_KLED_ID = KLED_ID
        CurConnector.MY_NKL_ID = NKL_ID

        'Eintrag des Verbindungstyps geht aus dem Verbinder nicht automatisch hervor. Er wird nur in der Schnittstelle ausgegeben und
        ' trägt daher einen freien String
        CurConnector.ShearConnection.ConnectionTyp = "HH"

        'Was immer der Check zeitlich erfordert, hier die Überprüfung, ob die Bedingung für die maximale Einschraubtiefe erfüllt wird
        CurConnector.Check_MyAnchoringDepth()

        'Die Level auf Kopf und Spitze begründen sich auf die Tatsache, dass ein Verbinder in einer durchgehenden Lage immer von unten auf ebenso viele Lagen stossen kann
        'wie von oben.
        CurConnector.Rax_Head = True
        CurConnector.Rax_Point = True


        'die kleinste Axialtragkraft zwischen Kopf und Spitze wird im AxialLoadCapacity gespeichert, damit kann durch Iteration die nötige Anzahl von Leitern bestimmt werden:
        CurConnector.AxialLoadCapacity.R_ax_tk = Min(CurConnector.AxialLoadCapacityHead.R_ax_tk, CurConnector.AxialLoadCapacityPoint.R_ax_tk)
        ' The weaker of head and point governs the capacity per screw.
        CurConnector.AxialLoadCapacity.R_ax_td = Min(CurConnector.AxialLoadCapacityHead.R_ax_td, CurConnector.AxialLoadCapacityPoint.R_ax_td)


        'Berechnung der erforderlichen Verbinderanzahl, die für die Ausnutzung der Tragfähigkeit erforderlichen Verbinder:
        CurConnector.get_MyFastenerSpacing()

        ' R_ax_td must be positive, or n_ef becomes infinite and the integer rounding below fails.
        n_ef = F_t90Ed / CurConnector.AxialLoadCapacity.R_ax_td

        ' This is an exact string comparison, so any other code value takes the exponent branch.
        If CurDBConnect.TimberCode = "DIN1052:2008-12" Then
            max_n_l = Ceiling(n_ef) 'Lochart B und lochfreie Montage
        Else
            ' Outside DIN 1052 the required number is raised to the power 10/9, the inverse of the
            ' 9/10 applied after the layout. Example: n_ef = 4 gives 4.66, rounded up to 5.
            max_n_l = Ceiling(n_ef ^ (10 / 9))   'vorgebohrte Löcher und selbst bohrende Verbinder

        End If


        'Überprüfung ob Verstärkungswendel nach Breite des Trägers überhaupt angeschlossen werden kann
        'Wenn nicht -> Rückgabewert=false
        If max_n_l > n_l Then Return (False)


        'Nachweis der Einhaltung der maximalen Verbinderanzahl
        If a_r = 0 Then
            n90 = 2
        Else
            ' Example: a_r = 100 and a_1N = 60 give Floor(1.67) + 2 = 3 rows.
            n90 = Floor((a_r) / a_1N) + 2
        End If

        'Überprüfung ob mehr Verbinder in x-Richtung angeschlossen werden müssen als wie in gesamter Trägerbreite vorhanden
        If max_n_l > (n90 * n_l) Then Return (False)

        Dim Nx As Integer

        ' Example: max_n_l = 5 and n_l = 3 give Nx = 2 and NAn0 = Ceiling(2.5) = 3, so Anzahl = 6.
        Nx = Ceiling(max_n_l / n_l)

        ' At least two positions along the grain are used whenever more than one screw is needed
        ' or a_r is zero.
        If Nx = 1 And max_n_l > 1 Then Nx = 2

        If a_r = 0 And Nx = 1 Then Nx = 2

        Dim NAn0 As Integer

        NAn0 = Ceiling(max_n_l / Nx)
        If (max_n_l / Nx) - NAn0 > 0 Then NAn0 = NAn0 + 1

        '====================================
        CurConnector.ShearConnection.n0 = Nx
        CurConnector.ShearConnection.n90 = NAn0
        CurConnector.Anzahl = NAn0 * Nx
        '====================================

        'Kontrolle welche Anzahl lt. vorhandenem Raum möglich, nochmals übergeben, damit für Ausgabe erhalten bleibt
        If CurDBConnect.TimberCode = "DIN1052:2008-12" Then
            n_ef = CurConnector.Anzahl
        Else
            ' For output, 6 screws give 6^0.9 ≈ 5.02 effective.
            n_ef = CurConnector.Anzahl ^ (9 / 10)
        End If

        Return (True)
    End Function


End Class

' Runs the same notch check for a TimberElement whose material and section values come from the
' database, trying every connector of a connector list as reinforcement. The constructor builds
' one DBManagement and hands it to the material management, the Modul08 connector list and the
' output object. Callers set the public inputs (material keys, NKL_ID, KLED_ID, h_e, c, eps, V_d,
' sVM), then call Nachweis_M08_ForAllScrews. That method runs CalculateBeamM08 once, then
' CalculateReInforcementM08 for each connector through the shared CurConnector field.
Imports System.Math

Public Class StatikM08_BerechnungIso
    Private CurDBConnect As MyDBCom.DBManagement
    ''' <summary>
    ''' NKL_ID is used one-based (k_mod takes NKL_ID − 1), while KLED_ID is passed as is; both are
    ''' also copied to each connector.
    ''' </summary>
    Public NKL_ID As Integer
    Public KLED_ID As Integer
    Public NKL_Text As String
    Public LED_Text As String

    Public MatKeyTimberElement As String
    Public FKLKeyTimberElement As String
    'Boden bzw. Dachelement oder usw.
    Public TimberElement As StatikElemente.TimberElement = New StatikElemente.TimberElement

    'Code für Eingabe der Ausklinkung
    Public h_e As Single 'Höhe der Ausklinkung [cm]
    ''' <summary>
    ''' c enters k_90 through 0.8·c/h; c = 0 removes that term.
    ''' </summary>
    Public c As Single
    Public eps As Single 'Neigungswinkel der Ausklinkung [°]
    Public VonUnten As Boolean 'Ausklinkung an der Unterseite des Trägers
    Public V_d As Single 'Bemessungswert der Querkraft in der Ausklinkung [N]

    'Ergebnisse
    'Nachweis am Querschnitt
    Public k_v As Single 'Beiwert für den Einfluss der Schubrissgefahr bei der eingeschnittenen Auflagerung
    Public k_eps As Single 'Beiwert für den Einfluss der allgemeinen Neigung bei der eingeschnittenen Auflagerung
    'k = 1 für eps = 90°
    'k = 1+1.1*(tan(eps)*Sqrt(h*tan(eps))^-1 für eps <> 90°

    Public k_n As Single
    Public k_90 As Single 'Beiwert für den Einfluss einer eingeschnittenen Auflagerung
    Public ALFA_Parameter As Single
    Public ALFA_GRAD As Single

    Public R_d As Single 'Bemessungswert der Tragfähigkeit
    Public max_R_d As Single
    'Schraubenverstärkung
    Public F_t90d As Single 'Bemessungswert der Zugkraft [N]
    Public l_ad As Single
    Public max_l As Single
    Public min_l As Single
    Public erf_lo As Single
    Public a_1c As Single
    Public a_2 As Single
    Public a_2c As Single
    Public max_d As Single
    Public lSr_u As Single
    Public lSr_o As Single
    Public l_ef As Single
    Public l_ef_u As Single
    Public l_ef_o As Single
    Public R_axk As Single
    Public R_axd As Single
    ''' <summary>
    ''' Not computed here and must be set by the caller: it shortens max_l to h − sVM and, when
    ''' positive, rejects every connector whose head is not Zylinderkopf.
    ''' </summary>
    Public sVM As Single
    Public n_ef As Single

    ''' <summary>
    ''' Set only by the For Each loop in Nachweis_M08_ForAllScrews; CalculateReInforcementM08 works
    ''' on it and relies on being called inside that loop.
    ''' </summary>
    Private CurConnector As StatikVerbindungsmittelAllgemein.TypeConnector
    Public MyConnectorList As StatikVerbindungsmittelAllgemein.ConnectorListManagement
    Public OutputObj As StatikM08_AusgabeIso

    Public Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String,
                   ByVal MyKennungKatalog As String, ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String,
                   ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)

        CurDBConnect = New MyDBCom.DBManagement(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        TimberElement.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        MyConnectorList = New StatikVerbindungsmittelAllgemein.ConnectorListManagement(CurDBConnect, "Modul08")

        OutputObj = New StatikM08_AusgabeIso(CurDBConnect)
    End Sub
    Public Sub Nachweis_M08_ForAllScrews()
        TimberElement.set_MaterialProperties(MatKeyTimberElement, FKLKeyTimberElement)
        ' One beam result serves all connectors: if it fails, every connector is marked not okay
        ' with an empty tooltip.
        Dim okay As Boolean = CalculateBeamM08()

        For Each CurConnector In MyConnectorList.ConnectorList
            If okay = True Then
                CurConnector.VM_Okay = CalculateReInforcementM08()
                If CurConnector.VM_Okay = True Then
                    ' Count, type, and d_1 and l_s scaled by 10; for example n90 = 4, d_1 = 0.65
                    ' and l_s = 30 give 4 x type 6.5x300.
                    CurConnector.ToolTipText = CurConnector.ShearConnection.n90 & " x " & CurConnector.VM_Typ & " " & (CurConnector.d_1 * 10).ToString("0.0") & "x" & (CurConnector.l_s * 10).ToString("0")
                Else
                    CurConnector.ToolTipText = ""
                End If
            Else
                CurConnector.VM_Okay = False
                CurConnector.ToolTipText = ""
            End If
        Next

    End Sub
    Private Function CalculateBeamM08() As Boolean
        ' Chosen by MaterialIndex; indexes not listed keep the k_n from the previous call, or 0 on
        ' a new object.
        Select Case TimberElement.MaterialProperties.MaterialIndex
            Case 0, 3 'Nadelholz, Laubholz
                k_n = 5.0
            Case 1, 13 'BS11, Ölfesten-Buche 
                k_n = 6.5
            Case 2, 6 'Furniere (parallel/rechtwinklig zu Faserrichtung)
                k_n = 4.5
        End Select

        If CurDBConnect.TimberCode = "DIN1052:2008-12" Then
            TimberElement.Querschnittswerte.b_TAU = TimberElement.Querschnittswerte.b
        Else
            TimberElement.Querschnittswerte.b_TAU = TimberElement.MaterialProperties.k_cr * TimberElement.Querschnittswerte.b
        End If

        ALFA_Parameter = h_e / TimberElement.Querschnittswerte.h
        k_90 = CSng(k_n / (Math.Sqrt(TimberElement.Querschnittswerte.h * 10) * (Math.Sqrt(ALFA_Parameter * (1 - ALFA_Parameter)) + 0.8 * c / TimberElement.Querschnittswerte.h * Math.Sqrt(1 / ALFA_Parameter - ALFA_Parameter ^ 2))))
        If eps = 90 Then
            k_eps = 1
        Else
            Dim r_eps As Single = eps / 180 * PI
            k_eps = CSng(1 + 1.1 / (Math.Tan(r_eps) * Math.Sqrt(TimberElement.Querschnittswerte.h * 10 * Math.Tan(r_eps))))
        End If
        k_v = Math.Min(1.0F, k_90 * k_eps)
        ' Same as max_R_d in StatikM08_Berechnung, with k_mod indexed by KLED_ID and NKL_ID − 1.
        max_R_d = TimberElement.MaterialProperties.f_vk * TimberElement.MaterialProperties.k_mod(KLED_ID, NKL_ID - 1) / TimberElement.MaterialProperties.GAMMA_M * TimberElement.Querschnittswerte.b_TAU * h_e / 1.5

        R_d = k_v * max_R_d
        F_t90d = CSng(1.3 * V_d * (3 * (1 - ALFA_Parameter) ^ 2 - 2 * (1 - ALFA_Parameter) ^ 3))

        ' max_l is written here and read by CalculateReInforcementM08, so the beam step must run
        ' before any connector check.
        max_l = TimberElement.Querschnittswerte.h - sVM

        ' Only the unreduced capacity decides the return; R_d and F_t90d are still set for later
        ' use.
        If max_R_d < V_d Then Return False


        Return True
    End Function
    Private Function CalculateReInforcementM08() As Boolean
        Dim n As Integer
        Dim lSchraube_Wand As Single
        Dim blnAussenliegend As Boolean

        If sVM > 0 And CurConnector.KopfformID <> "Zylinderkopf" Then
            'Alle Schrauben bei der Ausklinkung sind in der Wand angeschraubt ⇒ keine Verstärkung vorhanden
            Return False
        End If

        ' A connector longer than b + bKopf counts as reaching past the beam; this changes both
        ' the flush-shift rule and the effective lengths below.
        If CurConnector.l_s - (CurConnector.b + CurConnector.bKopf) > 0 Then
            blnAussenliegend = True
        Else
            blnAussenliegend = False
        End If


        '*****************************************************************************
        'Bestimmung des charakteristischen Wertes der Tragfähigkeit
        VonUnten = True
        ALFA_GRAD = 90

        CurConnector.HeadElement = TimberElement
        CurConnector.PointElement = TimberElement

        CurConnector.AxialLoadCapacityHead.s_Fastener = sVM

        'Bestimmung des Überstandes  'Überstand, der bei dem einfachen FE-Modell verwendet werden muss, um die Schraubenlänge
        '                       'als Eingabe zu verwenden. Der Überstand s_VM definiert die Schraubenlänge, die nicht verstärkt werden soll
        If CurConnector.l_s > max_l Then
            Return False
        End If
        ' Besides the case where half the connector exceeds the notch depth, every head form other
        ' than Zylinderkopf starts at the face; otherwise the midpoint is centred on the notch
        ' line.
        If CurConnector.l_s / 2 > TimberElement.Querschnittswerte.h - h_e Or CurConnector.KopfformID <> "Zylinderkopf" Then
            CurConnector.AxialLoadCapacityHead.s_Fastener = 0.0!
        Else
            CurConnector.AxialLoadCapacityHead.s_Fastener = TimberElement.Querschnittswerte.h - h_e - CurConnector.l_s / 2
            ' Overshooting the top means l_s/2 > h_e; a connector reaching past the beam then
            ' fails, and any other connector is moved to end flush at h.
            If CurConnector.AxialLoadCapacityHead.s_Fastener + CurConnector.l_s > TimberElement.Querschnittswerte.h Then
                If blnAussenliegend = True Then
                    GoTo CheckLoadCapacityCareIsNotOkay
                Else
                    CurConnector.AxialLoadCapacityHead.s_Fastener = TimberElement.Querschnittswerte.h - CurConnector.l_s
                End If
                GoTo AxialLoadCapacityCareIsOkay
            End If
        End If
AxialLoadCapacityCareIsOkay:
        If CurConnector.AxialLoadCapacityHead.s_Fastener < 0 Then
            CurConnector.AxialLoadCapacityHead.s_Fastener = 0.0!
        End If

        If blnAussenliegend = False And CurConnector.KopfformID <> "Zylinderkopf" Then
            'Alle Schrauben bei der Ausklinkung sind in der Wand angeschraubt
            '⇒ eine Entfernung (s_VM) des Oberkante der Ausklinkung
            'ergibt sich durch die Anschraubung an der Holzbalken
            CurConnector.AxialLoadCapacityHead.s_Fastener = 0.0!
        End If

        '……………………………………………………………………………………………………
        'Kopfseitiger Eindrehteil (lSr,u) und spitzenseitiger Eindrehteil (lSr,o)
        'der Verstärkungsschraube:

        If VonUnten = True Then
            ' VonUnten is set True above, so this branch runs and the head part is the notch depth
            ' minus the offset.
            CurConnector.AxialLoadCapacityHead.l_Fastener = Math.Max(0, TimberElement.Querschnittswerte.h - h_e - CurConnector.AxialLoadCapacityHead.s_Fastener)
            CurConnector.AxialLoadCapacityPoint.l_Fastener = Math.Min(CurConnector.l_s, TimberElement.Querschnittswerte.h) - CurConnector.AxialLoadCapacityHead.l_Fastener
        Else
            CurConnector.AxialLoadCapacityHead.l_Fastener = Math.Max(0, h_e - CurConnector.AxialLoadCapacityHead.s_Fastener)
            CurConnector.AxialLoadCapacityPoint.l_Fastener = Math.Min(CurConnector.l_s, TimberElement.Querschnittswerte.h) - CurConnector.AxialLoadCapacityHead.l_Fastener
        End If

        If blnAussenliegend Then
            lSchraube_Wand = CurConnector.l_s - (CurConnector.b + CurConnector.bKopf)
            ' With lSchraube_Wand substituted, these reduce to min(head length, b) and min(point
            ' length, bKopf).
            CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.l_s - CurConnector.bKopf - lSchraube_Wand)
            CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.l_s - CurConnector.b - lSchraube_Wand)
        Else
            lSchraube_Wand = 0.0!
            CurConnector.AxialLoadCapacityHead.l_ef_Fastener = CurConnector.AxialLoadCapacityHead.l_Fastener
            CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = CurConnector.AxialLoadCapacityPoint.l_Fastener
        End If


        CurConnector.MY_KLED_ID = KLED_ID
        CurConnector.MY_NKL_ID = NKL_ID
        CurConnector.ShearConnection.ConnectionTyp = "HH"
        CurConnector.Check_MyAnchoringDepth()
        CurConnector.Rax_Head = True
        CurConnector.Rax_Point = True

        ' The weaker of the head and point sides governs; both are read after
        ' Check_MyAnchoringDepth has run with the class, duration and connection type set just
        ' above.
        CurConnector.AxialLoadCapacity.R_ax_tk = Math.Min(CurConnector.AxialLoadCapacityHead.R_ax_tk, CurConnector.AxialLoadCapacityPoint.R_ax_tk)
        CurConnector.AxialLoadCapacity.R_ax_td = Math.Min(CurConnector.AxialLoadCapacityHead.R_ax_td, CurConnector.AxialLoadCapacityPoint.R_ax_td)

        CurConnector.get_MyFastenerSpacing()
        ' Count across b uses the spacings from get_MyFastenerSpacing. Example b = 12, a_2cG =
        ' 2.4, a_2G_Min = 2.0: (12 − 4.8)/2.0 = 3.6, so n = 4.
        If TimberElement.Querschnittswerte.b - 2 * CurConnector.HeadElementSpacing.a_2cG < 0 Then
            n = 0
        Else
            n = CInt(Math.Floor((TimberElement.Querschnittswerte.b - 2 * CurConnector.HeadElementSpacing.a_2cG) / (CurConnector.HeadElementSpacing.a_2G_Min)) + 1)
        End If
        If n <= 0 Then GoTo CheckLoadCapacityCareIsNotOkay
        ' The smallest i with n_ef·R_ax_td ≥ F_t90d is stored as n90, and control falls through to
        ' the success label; still failing at i = n exits as not okay.
        For i As Integer = 1 To n
            If CurDBConnect.TimberCode = "DIN1052:2008-12" Then
                n_ef = i
            Else
                n_ef = i ^ 0.9
            End If
            If F_t90d > n_ef * CurConnector.AxialLoadCapacity.R_ax_td Then
                If n = i Then GoTo CheckLoadCapacityCareIsNotOkay
            Else
                CurConnector.ShearConnection.n90 = i
                Exit For
            End If
        Next

CheckLoadCapacityCareIsOkay:
        Return True

CheckLoadCapacityCareIsNotOkay:
        Return False

    End Function

End Class

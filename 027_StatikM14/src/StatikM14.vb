' Designs a single-span beam made of a main timber member (Holz2) and a timber or steel
' reinforcing member, joined by screws and carrying uniform loads g, q1 and optionally q2. A run
' first loads characteristic strengths, then derives the governing section forces from load-case
' combinations, then sizes the screw arrangement for one screw type, and finally checks member
' stresses and deflections. Nachweis_M14_SelectedScrew runs this chain for one screw.
' Nachweis_M14_ForAllScrews runs it for every entry of SrListe and marks each tree node with image
' 0 or 1 and a tooltip. Every step reads and writes the same StatikM14 passed ByRef, and raw
' deflections pass from SchnittkraefteM14 to SpannungsnachweisM14Okay through the MemVerformungen
' field, so the steps must run in that order.
Imports MyDBCom
Imports System.Math
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports StatikM03
Imports StatikM03.StatikM03_Berechnung
Imports Statik_DIN
Imports StatikVV.Statik_VV
Imports StatikVV.Statik_Einfeldtraeger
Imports LastfallKombination
Imports LastfallKombination.LastfallKombinationClass
Imports StatikDIN1052.Statik_DIN1052_Abs12_5
Imports StatikDIN1052.Statik_DIN1052_Abs12_8
Imports StatikDIN1052.Statik_DIN1052_Abs10_3_3
Imports StandardQuerschnittswerte.Statik_StandardQuerschnittswerte
Imports NormEinstellungen.NormEinstellungenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

''' <summary>
''' Holds the service objects the calculation calls directly: the combination engine, the material
''' tables, the M03 shear calculation and the database commands. Each is dereferenced without a
''' check, so it must be set before a Nachweis method runs.
''' </summary>
Public Class StatikM14_Berechnung
    ''' <summary>
    ''' Raw deflection values from the combination search. SchnittkraefteM14 fills this field and
    ''' SpannungsnachweisM14Okay divides the values by a stiffness, so the latter reads whatever the
    ''' last SchnittkraefteM14 run left here.
    ''' </summary>
    Private MemVerformungen As StatikPropertiesVerformungen
    ''' <summary>
    ''' Used only for 90-degree screws, where the lateral resistance of one screw position comes
    ''' from the M03 shear routine.
    ''' </summary>
    Public Property StatikM03_BerechnungObj() As StatikM03_Berechnung
    ''' <summary>
    ''' Setting the commands also takes over their FIRM value, which is the only way FIRM changes.
    ''' Nachweis_M14_ForAllScrews reads FIRM to decide whether a screw is skipped.
    ''' </summary>
    Public Property DBCom() As DBCommands
        Get
            DBCom = _DBCom
        End Get
        Set(ByVal Value As DBCommands)
            _DBCom = Value
            _FIRM = Value.FIRM
        End Set
    End Property
    Private _DBCom As DBCommands
    Public Property Sprache() As Spracheinstellungen
        Get
            Sprache = _Sprache
        End Get
        Set(ByVal Value As Spracheinstellungen)
            _Sprache = Value
        End Set
    End Property
    Private _Sprache As Spracheinstellungen
    Public ReadOnly Property FIRM() As String
        Get
            FIRM = _FIRM
        End Get
    End Property
    Private _FIRM As String
    ''' <summary>
    ''' Supplies characteristic strengths, k_def and k_mod by material index and service class.
    ''' SchnittkraefteM14 also writes its k_def_mean property.
    ''' </summary>
    Public Property Statik_DIN_AnhangF_Obj() As Statik_DIN_AnhangF
    ''' <summary>
    ''' SchnittkraefteM14 fills EinzelLastfall(1) to (3) with the section forces of g, q1 and q2,
    ''' then asks this object for the extreme combined values.
    ''' </summary>
    Public Property LastfallKombinationObj() As LastfallKombinationClass
    ''' <summary>
    ''' Interval count along the span, shared with Statik_VV. Both the single-load-case section
    ''' forces and the extreme search use it, so the two always work on the same grid.
    ''' </summary>
    Public ReadOnly Property AnzIntervalle() As Integer
        Get
            AnzIntervalle = StatikVV.Statik_VV.AnzIntervalle
        End Get
    End Property
    ''' <summary>
    ''' Input of one calculation, filled by the caller before a Nachweis method runs.
    ''' </summary>
    Structure EingabeM14
        'Laengen und Winkel
        Dim LSys As Single
        'Bauteilmaterialen
        Dim nBauteile As Integer
        'Verstärkung
        Dim VerstaerkungHolz As Boolean
        'Verbindungsmittelwinkel
        Dim ALFA_Sr_GRAD As Single
        ''' <summary>
        ''' Both angle fields are read. The degree value drives the exact comparisons with 90 that
        ''' pick branches, and the radian value feeds every sine and cosine, so the two must
        ''' describe the same angle.
        ''' </summary>
        Dim ALFA_Sr_RAD As Single
        'Verbindungsmittelanzahl
        Dim nVM As Integer
        ''' <summary>
        ''' Number of screw groups along the span. Several formulas divide by n_VM_Grp - 1, so a
        ''' value of 1 makes those divisors zero.
        ''' </summary>
        Dim n_VM_Grp As Integer
        ''' <summary>
        ''' Zero selects screws spaced evenly along the whole span. A positive value selects grouped
        ''' reinforcement, where the reinforced length is LSys - 2 * aVerstaerkung.
        ''' </summary>
        Dim aVerstaerkung As Single
        ''' <summary>
        ''' True puts the screw head in member 1 (Holz1 or the steel part) and the tip in Holz2.
        ''' False reverses the roles.
        ''' </summary>
        Dim RichtungVH As Boolean
        'Nutzungskategorien
        Dim Nutzung As PrivateParameterNutzungsEinstufung
        'Pfosten-Last
        Dim g As Single
        Dim q1 As Single
        ''' <summary>
        ''' Used only when the combination object holds a single load case with index 3.
        ''' </summary>
        Dim q2 As Single
        'Grenzzustände der Nutzung
        Dim check_GTN As Boolean
        ''' <summary>
        ''' When True, the vibration deflection w_schwingen is also limited, to 0.6.
        ''' </summary>
        Dim check_Eigenfrequenz As Boolean
    End Structure

    ''' <summary>
    ''' Results of one calculation. Several members (aVM_1, aVM_2, nVM_vertikal,
    ''' SchraubeDurchgehend) are written by one step and read by the next, so a StatikM14 reused for
    ''' another screw still holds the previous screw's values.
    ''' </summary>
    Structure ErgebnisseM14
        'Lastenabtrag
        Dim f_1 As Single
        Dim f_2 As Single
        Dim Faktor1_q As Single
        Dim Faktor2_q As Single
        ''' <summary>
        ''' Stiffness ratio EI_2 / EI_1, set only in the grouped-reinforcement case.
        ''' </summary>
        Dim k As Single
        Dim q1_d As Single
        Dim q2_d As Single
        ''' <summary>
        ''' Governing uniform design load, taken from whichever member has the larger q_d / k_mod_Q.
        ''' </summary>
        Dim q_d_Beam As Single
        ''' <summary>
        ''' Load per length the screws carry when there are no reinforcement groups: f_1 * q_d_Beam.
        ''' </summary>
        Dim q_d_VM As Single
        'Festigkeiten/Nachweise
        Dim k_mod1_q As Single
        Dim k_mod2_q As Single
        Dim EI_1 As Single
        Dim EI_2 As Single
        Dim EI_ges As Single
        Dim M_y1 As Single
        Dim M_y2 As Single
        Dim Q_z1 As Single
        Dim Q_z2 As Single
        Dim SG_1 As StatikParameterSchnittgroessen
        Dim SG_2 As StatikParameterSchnittgroessen
        Dim SIG_1 As StatikParameterStabSpannungen
        Dim SIG_2 As StatikParameterStabSpannungen
        Dim Verformungen As StatikPropertiesVerformungen
        Dim NachweisQuerschnitt1 As StatikDIN1052Abs10_3_3
        Dim NachweisQuerschnitt2 As StatikDIN1052Abs10_3_3
        'Verstärkungsmittelanordnungen
        Dim l_ef1 As Single
        Dim l_ef2 As Single
        ''' <summary>
        ''' Serves as input and as output. SchraubenBerechnenM14 overwrites it with False when the
        ''' through-screw does not fit.
        ''' </summary>
        Dim SchraubeDurchgehend As Boolean
        ''' <summary>
        ''' Screw spacing along the beam. Without groups it separates single positions; with groups
        ''' it separates neighbouring groups.
        ''' </summary>
        Dim eVM As Single
        ''' <summary>
        ''' Screws per position or group. After the grouping loop it equals nVM_horizontal *
        ''' nVM_vertikal.
        ''' </summary>
        Dim nVM_je_Grp As Integer
        Dim m As Single
        Dim x As Single
        ''' <summary>
        ''' Distance from the support used in the group formulas. It starts at aVerstaerkung + a1c,
        ''' and for 90-degree screws it grows by half the group width, (nVM_horizontal - 1) * a1 /
        ''' 2.
        ''' </summary>
        Dim aVM As Single
        Dim k_VM As Single
        ''' <summary>
        ''' Factor applied to the EI_2-based deflections in the grouped case.
        ''' </summary>
        Dim gamma_VM As Single

        Dim R_kid As Single
        Dim F_90d As Single
        ''' <summary>
        ''' Design resistance of one screw position. For 90-degree screws it comes from the M03
        ''' result; for inclined screws of group 5 it is nVM * R_axd * sin(alpha).
        ''' </summary>
        Dim R_90d As Single
        Dim F_1_90d As Single
        Dim R_1_90d As Single
        Dim F_2_90d As Single
        Dim R_2_90d As Single
        ''' <summary>
        ''' Reinforced length, LSys - 2 * aVerstaerkung.
        ''' </summary>
        Dim L_Verstaerkung As Single
        Dim aVM_1 As PrivateVM_Abstaende
        Dim aVM_2 As PrivateVM_Abstaende
        ''' <summary>
        ''' Screws across the member height in one group. A value of 0 means none fit, and the later
        ''' steps then fail.
        ''' </summary>
        Dim nVM_vertikal As Integer
        Dim nVM_horizontal As Integer
    End Structure
    ''' <summary>
    ''' Bundle passed ByRef through every step: input, results and the connection parameters Para,
    ''' which the screw step changes.
    ''' </summary>
    Structure StatikM14
        Dim Eingabe As EingabeM14
        Dim Ergebnisse As ErgebnisseM14
        Dim Para As StatikParameterScherVerbindung
        Dim nVM_Grp As Integer
    End Structure

    ''' <summary>
    ''' Runs the full chain for one screw and leaves the spacing results in M14. The Boolean results
    ''' of SchraubenBerechnenM14 and SpannungsnachweisM14Okay are not consulted, so every later step
    ''' and the spacing below run even when a check fails.
    ''' </summary>
    Public Sub Nachweis_M14_SelectedScrew(ByVal CurSr As PrivateVM_Parameter, ByRef M14 As StatikM14)
        get_MaterialParameterM14(M14)
        SchnittkraefteM14(M14)
        SchraubenBerechnenM14(M14, CurSr)
        ' Must follow SchraubenBerechnenM14, which sets the aVM_1 and aVM_2 read here. It must
        ' also precede the stress check, whose grouping loop needs nVM_vertikal.
        If M14.Eingabe.aVerstaerkung > 0 Then VM_BILD_BereichsweiseVerstaerkungRechnen(M14, CurSr)
        SpannungsnachweisM14Okay(M14, CurSr)
        Dim ImgIndex As Integer
        ' Without reinforcement groups each position holds one column of nVM screws, and the
        ' positions are spaced evenly along the whole span.
        If M14.Eingabe.aVerstaerkung = 0 Then
            M14.Ergebnisse.nVM_vertikal = M14.Eingabe.nVM
            M14.Ergebnisse.nVM_horizontal = 1
            M14.Ergebnisse.nVM_je_Grp = M14.Ergebnisse.nVM_vertikal * M14.Ergebnisse.nVM_horizontal

            ' Both branches use the same rule. The spacing is the length one position can carry,
            ' floor(R_90d / q_d_VM); the position count is then rounded up to at least 4 and
            ' spread evenly. Example: R_90d = 10 and q_d_VM = 0.3 give 33. With LSys = 500,
            ' Ceiling(15.15) = 16 positions, so eVM = 31.25 and F_90d = 9.375, which is below
            ' R_90d.
            If M14.Eingabe.VerstaerkungHolz Then
                M14.Ergebnisse.eVM = CSng(Floor(M14.Ergebnisse.R_90d / M14.Ergebnisse.q_d_VM))
                ' If R_90d / q_d_VM is below 1, the floored spacing is 0, LSys / 0 is infinite and
                ' CInt throws an overflow. With q_d_VM = 0 the spacing is infinite, the count
                ' falls to the minimum of 4 and eVM = LSys / 4.
                Dim nVM_horizontal As Integer = CInt(Max(4, Ceiling(M14.Eingabe.LSys / M14.Ergebnisse.eVM)))
                M14.Ergebnisse.eVM = M14.Eingabe.LSys / nVM_horizontal
                M14.Ergebnisse.F_90d = M14.Ergebnisse.eVM * M14.Ergebnisse.q_d_VM
            Else
                M14.Ergebnisse.eVM = CSng(Floor(M14.Ergebnisse.R_90d / M14.Ergebnisse.q_d_VM))
                Dim nVM_horizontal As Integer = CInt(Max(4, Ceiling(M14.Eingabe.LSys / M14.Ergebnisse.eVM)))
                M14.Ergebnisse.eVM = M14.Eingabe.LSys / nVM_horizontal
                M14.Ergebnisse.F_90d = M14.Ergebnisse.eVM * M14.Ergebnisse.q_d_VM
            End If
        Else
            Dim ToolTipTextField As String = ""
            ' The image index and tooltip filled here are not used further; only the spacing
            ' values written into M14.Ergebnisse remain.
            BereichsweiseVerstaerkungRechnen(M14, CurSr, ImgIndex, ToolTipTextField)
        End If

    End Sub
    ''' <summary>
    ''' Evaluates every screw in SrListe with the same M14 and marks its tree node: image 0 with a
    ''' tooltip for a workable arrangement, image 1 with an empty tooltip otherwise. Material values
    ''' and section forces take only M14 as input, so they are computed once before the loop.
    ''' </summary>
    Public Sub Nachweis_M14_ForAllScrews(ByRef M14 As StatikM14)
        get_MaterialParameterM14(M14)
        SchnittkraefteM14(M14)
        ' Grp carries over between passes. At the test below it still holds the previous screw's
        ' final outcome.
        Dim Grp As Boolean = False
        Dim Spitze As Integer = 0
        For i As Integer = Spitze To UBound(SrListe)
            ' After a screw that passed, a following screw of group 5 without a cylinder head is
            ' marked unusable without calculation. This happens when FIRM is not SOLLAVO and the
            ' Setztiefe left in M14.Para by the previous screw is nonzero. A skipped screw leaves
            ' Grp False, so the next screw is calculated again.
            If Grp = True And SrListe(i).VM_Grp = 5 And FIRM <> "SOLLAVO" And M14.Para.VM.Setztiefe <> 0 And SrListe(i).KopfformID <> "Zylinderkopf" Then
                Grp = False
            Else
                Grp = True
            End If
            ' Each check runs only if the previous one passed, and its result becomes the new Grp.
            If Grp Then Grp = SchraubenBerechnenM14(M14, SrListe(i))
            If Grp And M14.Eingabe.aVerstaerkung > 0 Then VM_BILD_BereichsweiseVerstaerkungRechnen(M14, SrListe(i))
            If Grp Then Grp = SpannungsnachweisM14Okay(M14, SrListe(i))
            Dim ImgIndex As Integer
            Dim ToolTipText As String
            Dim nVM_vertikal As Integer
            ' And binds tighter than Or. A screw is therefore rejected when it failed a check,
            ' when it is inclined with bKopf = 0, or when it has a cylinder head and the
            ' reinforcement is not timber.
            If Grp = False Or M14.Eingabe.ALFA_Sr_GRAD <> 90 And SrListe(i).bKopf = 0 Or M14.Eingabe.VerstaerkungHolz = False And SrListe(i).KopfformID = "Zylinderkopf" Then
                'Gruppierung nicht möglich
                ImgIndex = 1
                ToolTipText = ""
            ElseIf M14.Eingabe.aVerstaerkung = 0 Then
                M14.Ergebnisse.nVM_vertikal = M14.Eingabe.nVM
                M14.Ergebnisse.nVM_horizontal = 1
                M14.Ergebnisse.nVM_je_Grp = M14.Ergebnisse.nVM_vertikal * M14.Ergebnisse.nVM_horizontal

                If M14.Eingabe.VerstaerkungHolz Then
                    M14.Ergebnisse.eVM = CSng(Floor(M14.Ergebnisse.R_90d / M14.Ergebnisse.q_d_VM))
                    Dim nVM_horizontal As Integer = CInt(Max(4, Ceiling(M14.Eingabe.LSys / M14.Ergebnisse.eVM)))
                    M14.Ergebnisse.eVM = M14.Eingabe.LSys / nVM_horizontal
                    M14.Ergebnisse.F_90d = M14.Ergebnisse.eVM * M14.Ergebnisse.q_d_VM
                Else
                    M14.Ergebnisse.eVM = CSng(Floor(M14.Ergebnisse.R_90d / M14.Ergebnisse.q_d_VM))
                    Dim nVM_horizontal As Integer = CInt(Max(4, Ceiling(M14.Eingabe.LSys / M14.Ergebnisse.eVM)))
                    M14.Ergebnisse.eVM = M14.Eingabe.LSys / nVM_horizontal
                    M14.Ergebnisse.F_90d = M14.Ergebnisse.eVM * M14.Ergebnisse.q_d_VM
                End If
                ' The tooltip shows the spacing with one decimal, labelled in cm.
                If M14.Ergebnisse.eVM < 5 * M14.Para.VM.MainParas.d_1 Then
                    ImgIndex = 1
                    ToolTipText = ""
                Else
                    ImgIndex = 0
                    ToolTipText = "Schraubenabstand = " & M14.Ergebnisse.eVM.ToString("0.0") & "cm"
                End If
            Else
                Dim ToolTipTextField As String = ""
                ' The local named nVM_vertikal receives the image index, 0 or 1, not a screw
                ' count.
                BereichsweiseVerstaerkungRechnen(M14, SrListe(i), nVM_vertikal, ToolTipTextField)
                ImgIndex = nVM_vertikal
                ToolTipText = ToolTipTextField
            End If
            ' Setting both indices keeps the node icon unchanged while the node is selected.
            SrListe(i).VM_Node.ImageIndex = ImgIndex
            SrListe(i).VM_Node.SelectedImageIndex = ImgIndex
            SrListe(i).ToolTipText = ToolTipText
        Next i

    End Sub
    ''' <summary>
    ''' Sets L_Verstaerkung and nVM_vertikal, the number of screws that fit across the member
    ''' height. It reads the spacings aVM_1 and aVM_2, so it must run after SchraubenBerechnenM14.
    ''' Inclined screws simply take nVM.
    ''' </summary>
    Private Sub VM_BILD_BereichsweiseVerstaerkungRechnen(ByRef M14 As StatikM14, ByVal CurVM As PrivateVM_Parameter)
        M14.Ergebnisse.L_Verstaerkung = M14.Eingabe.LSys - 2 * M14.Eingabe.aVerstaerkung
        If M14.Eingabe.ALFA_Sr_GRAD < 90 Then
            M14.Ergebnisse.nVM_vertikal = M14.Eingabe.nVM
        Else
            If M14.Eingabe.VerstaerkungHolz = True Then
                ' Screws across the height must fit in h - 2 * a2t, one per a2 step plus one,
                ' using the larger a2 of both members; the smaller count of the two members
                ' governs. Example: h = 24, a2t = 3 and a2 = 2.5 give floor(18 / 2.5) + 1 = 8. A
                ' negative free height gives 0.
                If M14.Para.Holz1.Querschnittswerte.h - 2 * M14.Ergebnisse.aVM_1.a2t < 0 Or M14.Para.Holz2.Querschnittswerte.h - 2 * M14.Ergebnisse.aVM_2.a2t < 0 Then
                    M14.Ergebnisse.nVM_vertikal = 0
                    Exit Sub
                Else
                    M14.Ergebnisse.nVM_vertikal = CInt(Min(Floor((M14.Para.Holz1.Querschnittswerte.h - 2 * M14.Ergebnisse.aVM_1.a2t) / Max(M14.Ergebnisse.aVM_1.a2, M14.Ergebnisse.aVM_2.a2)) + 1, Floor((M14.Para.Holz2.Querschnittswerte.h - 2 * M14.Ergebnisse.aVM_2.a2t) / Max(M14.Ergebnisse.aVM_1.a2, M14.Ergebnisse.aVM_2.a2)) + 1))
                End If
            Else
                ' With a steel part, its usable height h2c minus the head diameter d_k replaces
                ' the first member's free height.
                If M14.Para.Stahl.Querschnittswerte.h2c - CurVM.d_k < 0 Or M14.Para.Holz2.Querschnittswerte.h - 2 * M14.Ergebnisse.aVM_2.a2t < 0 Then
                    M14.Ergebnisse.nVM_vertikal = 0
                    Exit Sub
                Else
                    M14.Ergebnisse.nVM_vertikal = CInt(Min(Floor((M14.Para.Stahl.Querschnittswerte.h2c - CurVM.d_k) / Max(M14.Ergebnisse.aVM_1.a2, M14.Ergebnisse.aVM_2.a2)) + 1, Floor((M14.Para.Holz2.Querschnittswerte.h - 2 * M14.Ergebnisse.aVM_2.a2t) / Max(M14.Ergebnisse.aVM_1.a2, M14.Ergebnisse.aVM_2.a2)) + 1))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Computes the spacing between groups along L_Verstaerkung and judges it, writing the outcome
    ''' to the ByRef ImgIndex and ToolTipText. It uses the nVM_horizontal and nVM_je_Grp left by
    ''' SpannungsnachweisM14Okay.
    ''' </summary>
    Private Sub BereichsweiseVerstaerkungRechnen(ByRef M14 As StatikM14, ByVal CurVM As PrivateVM_Parameter, ByRef ImgIndex As Integer, ByRef ToolTipText As String)
        If M14.Ergebnisse.nVM_vertikal <> 0 Then
            If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                ' The length left after the end distances a1c at both ends and one group width,
                ' (nVM_horizontal - 1) * a1, is shared by n_VM_Grp - 1 gaps. Example:
                ' L_Verstaerkung = 400, a1c = 5, two screws across with a1 = 4 and five groups
                ' give (400 - 10 - 4) / 4 = 96.5.
                M14.Ergebnisse.eVM = (M14.Ergebnisse.L_Verstaerkung - 2 * M14.Ergebnisse.aVM_1.a1c - (M14.Ergebnisse.nVM_horizontal - 1) * Math.Max(M14.Ergebnisse.aVM_1.a1, M14.Ergebnisse.aVM_2.a1)) / (M14.Eingabe.n_VM_Grp - 1)
            Else
                ' Inclined screws count the group width as (2 * nVM_horizontal - 1) * a1 / 2.
                M14.Ergebnisse.eVM = CSng((M14.Ergebnisse.L_Verstaerkung - 2 * M14.Ergebnisse.aVM_1.a1c - (2 * M14.Ergebnisse.nVM_horizontal - 1) * 0.5 * Math.Max(M14.Ergebnisse.aVM_1.a1, M14.Ergebnisse.aVM_2.a1)) / (M14.Eingabe.n_VM_Grp - 1))
            End If

            ' The spacing must be at least twice the group width. With one screw across, the limit
            ' is 0, so any nonnegative spacing passes. In the example above 96.5 exceeds 8, so the
            ' node gets image 0 and a tooltip of the form groups x screws per group.
            If M14.Ergebnisse.eVM < 2 * (M14.Ergebnisse.nVM_horizontal - 1) * Math.Max(M14.Ergebnisse.aVM_1.a1, M14.Ergebnisse.aVM_2.a1) Then
                ImgIndex = 1
                ToolTipText = ""
            Else
                ImgIndex = 0
                ToolTipText = M14.Eingabe.n_VM_Grp & " x " & M14.Ergebnisse.nVM_je_Grp
            End If

        Else
            ' An nVM_vertikal of 0 means no screw fits across the height.
            ImgIndex = 1
            ToolTipText = ""
        End If
    End Sub
    ''' <summary>
    ''' Reads characteristic strengths for each timber member from its strength-class index and
    ''' thickness t. Holz1 is refreshed only when the reinforcement is timber. Must run before
    ''' SchraubenBerechnenM14, which uses ROH and GAMMA_M, and before SpannungsnachweisM14Okay,
    ''' which uses E_0mean.
    ''' </summary>
    Private Sub get_MaterialParameterM14(ByRef M14 As StatikM14)
        'Materialparameter:
        If M14.Eingabe.VerstaerkungHolz Then
            M14.Para.Holz1.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M14.Para.Holz1.MatProp.FKL.Index, M14.Para.Holz1.t)
        End If
        M14.Para.Holz2.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M14.Para.Holz2.MatProp.FKL.Index, M14.Para.Holz2.t)
    End Sub
    ''' <summary>
    ''' Computes the governing moments and shears of both members from the load-case combinations,
    ''' the raw deflections for MemVerformungen, and the governing uniform design load q_d_Beam with
    ''' its k_mod values.
    ''' </summary>
    Private Sub SchnittkraefteM14(ByRef M14 As StatikM14)
        'Schnittgrößen:
        Dim i As Integer
        Dim k_mod(5) As Single
        ' Starts from the k_def of the main timber. With timber reinforcement it becomes the
        ' geometric mean of both members; for example, 0.6 and 0.8 give sqrt(0.48), about 0.69.
        ' The value is stored in Statik_DIN_AnhangF_Obj, not in M14.
        Statik_DIN_AnhangF_Obj.k_def_mean = CSng(Statik_DIN_AnhangF_Obj.get_kdef(M14.Para.Holz2.MatProp.Material.IndexTabM2, M14.Eingabe.Nutzung.NKL))
        If M14.Eingabe.VerstaerkungHolz Then
            Statik_DIN_AnhangF_Obj.k_def_mean = CSng(Sqrt(Statik_DIN_AnhangF_Obj.k_def_mean * Statik_DIN_AnhangF_Obj.get_kdef(M14.Para.Holz1.MatProp.Material.IndexTabM2, M14.Eingabe.Nutzung.NKL)))
        End If
        ' Single load cases 1 and 2 take g and q1 as uniform loads on the single-span beam. q2
        ' goes to case 3 only when EinzelLastfall has that index.
        Call SchnittgroessenEinfeldbalkenAusGleichstreckenlast(M14.Eingabe.g, M14.Eingabe.LSys, LastfallKombinationObj.EinzelLastfall(1).SG, AnzIntervalle)
        Call SchnittgroessenEinfeldbalkenAusGleichstreckenlast(M14.Eingabe.q1, M14.Eingabe.LSys, LastfallKombinationObj.EinzelLastfall(2).SG, AnzIntervalle)
        If UBound(LastfallKombinationObj.EinzelLastfall) > 2 Then
            Call SchnittgroessenEinfeldbalkenAusGleichstreckenlast(M14.Eingabe.q2, M14.Eingabe.LSys, LastfallKombinationObj.EinzelLastfall(3).SG, AnzIntervalle)
        End If
        ' Must come after all single load cases are filled, because the combinations are built
        ' from them.
        LastfallKombinationObj.get_LastfallKombinationen()

        'Holzmaterial 1
        For i = 1 To 5
            ' k_mod is filled for indices 1 to 5, the same range passed to the extreme search;
            ' index 0 stays 0. With a steel part all values are 1, so member 1 is searched without
            ' material modification.
            If M14.Eingabe.VerstaerkungHolz Then
                k_mod(i) = CSng(Statik_DIN_AnhangF_Obj.get_kMod(M14.Para.Holz1.MatProp.Material.Index, M14.Eingabe.Nutzung.NKL, i))
            Else
                k_mod(i) = 1
            End If
        Next
        With LastfallKombinationObj
            'Momente:

            Dim SigSG As StatikPropertiesBemessungsschnittgroessen = .get_ExtremalSchnittgroessen(0, "M"c, 1, 5, 0, UBound(.LastfallKombination), 1, 1, 0, AnzIntervalle, k_mod)
            ' Member 1's moment and shear extremes are searched with member 1's k_mod table. The
            ' returned k_mod, KLED and combination are kept with them for the later checks.
            M14.Ergebnisse.M_y1 = CSng(SigSG.SG.M_Stab)
            M14.Ergebnisse.SG_1.k_mod_M = SigSG.k_mod
            M14.Ergebnisse.SG_1.KLED_M = SigSG.KLED
            M14.Ergebnisse.SG_1.Kombi_M = SigSG.Kombination

            'Querkraft:

            SigSG = .get_ExtremalSchnittgroessen(0, "Q"c, 1, 5, 0, UBound(.LastfallKombination), 1, 1, 0, AnzIntervalle, k_mod)
            M14.Ergebnisse.Q_z1 = CSng(SigSG.SG.Q_Stab)
            M14.Ergebnisse.SG_1.k_mod_Q = SigSG.k_mod
            M14.Ergebnisse.SG_1.KLED_Q = SigSG.KLED
            M14.Ergebnisse.SG_1.Kombi_V = SigSG.Kombination

            'Holzmaterial 2
            For i = 1 To 5
                ' Repeating the search with member 2's k_mod table can select a different
                ' combination for member 2.
                k_mod(i) = CSng(Statik_DIN_AnhangF_Obj.get_kMod(M14.Para.Holz2.MatProp.Material.Index, M14.Eingabe.Nutzung.NKL, i))
            Next

            'Momente:

            SigSG = .get_ExtremalSchnittgroessen(0, "M"c, 1, 5, 0, UBound(.LastfallKombination), 1, 1, 0, AnzIntervalle, k_mod)
            M14.Ergebnisse.M_y2 = CSng(SigSG.SG.M_Stab)
            M14.Ergebnisse.SG_2.k_mod_M = SigSG.k_mod
            M14.Ergebnisse.SG_2.KLED_M = SigSG.KLED
            M14.Ergebnisse.SG_2.Kombi_M = SigSG.Kombination

            'Querkraft:

            SigSG = .get_ExtremalSchnittgroessen(0, "Q"c, 1, 5, 0, UBound(.LastfallKombination), 1, 1, 0, AnzIntervalle, k_mod)
            M14.Ergebnisse.Q_z2 = CSng(SigSG.SG.Q_Stab)
            M14.Ergebnisse.SG_2.k_mod_Q = SigSG.k_mod
            M14.Ergebnisse.SG_2.KLED_Q = SigSG.KLED
            M14.Ergebnisse.SG_2.Kombi_V = SigSG.Kombination

            'Verformungen:

            For i = 1 To 5
                ' Deflections use k_mod of 1 and one fixed combination index per kind, 10 to 14,
                ' instead of a range.
                k_mod(i) = 1
            Next

            SigSG = .get_ExtremalSchnittgroessen(0, "f"c, 10, 10, 0, UBound(.LastfallKombination), 1, 1, 0, AnzIntervalle, k_mod)
            ' The f values are stored without dividing by a stiffness. SpannungsnachweisM14Okay
            ' divides them by EI_ges or EI_2, and only then do they become deflections.
            MemVerformungen.w_charakt_1 = CSng(SigSG.SG.f_Stab)
            MemVerformungen.LF_Kombi_10 = SigSG.Kombination

            SigSG = .get_ExtremalSchnittgroessen(0, "f"c, 11, 11, 0, UBound(.LastfallKombination), 1, 1, 0, AnzIntervalle, k_mod)
            MemVerformungen.w_charakt_2 = CSng(SigSG.SG.f_Stab)
            MemVerformungen.LF_Kombi_11 = SigSG.Kombination

            SigSG = .get_ExtremalSchnittgroessen(0, "f"c, 12, 12, 0, UBound(.LastfallKombination), 1, 1, 0, AnzIntervalle, k_mod)
            MemVerformungen.w_quasi_staendig = CSng(SigSG.SG.f_Stab)
            MemVerformungen.LF_Kombi_12 = SigSG.Kombination

            SigSG = .get_ExtremalSchnittgroessen(0, "f"c, 13, 13, 0, UBound(.LastfallKombination), 1, 1, 0, AnzIntervalle, k_mod)
            MemVerformungen.w_schwingen = CSng(SigSG.SG.f_Stab)
            MemVerformungen.LF_Kombi_13 = SigSG.Kombination

            SigSG = .get_ExtremalSchnittgroessen(0, "f"c, 14, 14, 0, UBound(.LastfallKombination), 1, 1, 0, AnzIntervalle, k_mod)
            MemVerformungen.w_stahlbau = CSng(SigSG.SG.f_Stab)
            MemVerformungen.LF_Kombi_14 = SigSG.Kombination
        End With

        ' At the support of a single-span beam Q = q * L / 2, so the uniform design load is
        ' recovered as 2 * abs(Q) / L. Example: Q_z1 = 15 and LSys = 500 give q1_d = 0.06.
        M14.Ergebnisse.q1_d = Abs(2 * M14.Ergebnisse.Q_z1 / M14.Eingabe.LSys)
        M14.Ergebnisse.q2_d = Abs(2 * M14.Ergebnisse.Q_z2 / M14.Eingabe.LSys)
        ' The member with the larger load relative to its k_mod governs, and both k_mod values are
        ' then taken for the KLED of that member's shear combination. Example: 0.06 / 0.9 = 0.067
        ' is below 0.05 / 0.6 = 0.083, so q2_d governs.
        If M14.Ergebnisse.q1_d / M14.Ergebnisse.SG_1.k_mod_Q >= M14.Ergebnisse.q2_d / M14.Ergebnisse.SG_2.k_mod_Q Then
            M14.Ergebnisse.q_d_Beam = M14.Ergebnisse.q1_d
            M14.Ergebnisse.k_mod1_q = CSng(Statik_DIN_AnhangF_Obj.get_kMod(M14.Para.Holz1.MatProp.Material.Index, M14.Eingabe.Nutzung.NKL, M14.Ergebnisse.SG_1.KLED_Q))
            M14.Ergebnisse.k_mod2_q = CSng(Statik_DIN_AnhangF_Obj.get_kMod(M14.Para.Holz2.MatProp.Material.Index, M14.Eingabe.Nutzung.NKL, M14.Ergebnisse.SG_1.KLED_Q))
        Else
            M14.Ergebnisse.q_d_Beam = M14.Ergebnisse.q2_d
            M14.Ergebnisse.k_mod1_q = CSng(Statik_DIN_AnhangF_Obj.get_kMod(M14.Para.Holz1.MatProp.Material.Index, M14.Eingabe.Nutzung.NKL, M14.Ergebnisse.SG_2.KLED_Q))
            M14.Ergebnisse.k_mod2_q = CSng(Statik_DIN_AnhangF_Obj.get_kMod(M14.Para.Holz2.MatProp.Material.Index, M14.Eingabe.Nutzung.NKL, M14.Ergebnisse.SG_2.KLED_Q))
        End If
    End Sub
    ''' <summary>
    ''' Splits the section forces between the members by stiffness, sizes the screw groups when
    ''' aVerstaerkung is positive, then checks stresses and deflections. Returns False when grouping
    ''' fails, when utilisation exceeds 1, or, with check_GTN, when a deflection limit is exceeded.
    ''' Needs R_90d and the spacings from SchraubenBerechnenM14, and nVM_vertikal from
    ''' VM_BILD_BereichsweiseVerstaerkungRechnen.
    ''' </summary>
    Private Function SpannungsnachweisM14Okay(ByRef M14 As StatikM14, ByVal CurVM As PrivateVM_Parameter) As Boolean
        'Lastenabtrag:
        'k = Steifigkeit
        'DIN1052 (10.7.2)

        Dim Beiwert As Single
        Dim L_ef1 As Single
        Dim L_ef2 As Single
        Dim dx1 As Single
        Dim dy1 As Single
        Dim dx2 As Single
        Dim dy2 As Single
        ' The screw length in the head member is its width along the screw axis, b / sin(alpha),
        ' minus Setztiefe, or for steel the steel thickness along the axis. The rest of l_s lies
        ' in the other member. Example: b = 8 at 90 degrees, Setztiefe 0 and l_s = 16 give 8 and
        ' 8.
        If M14.Eingabe.RichtungVH Then
            If M14.Eingabe.VerstaerkungHolz Then
                L_ef1 = CSng(M14.Para.Holz1.Querschnittswerte.b / Sin(M14.Eingabe.ALFA_Sr_RAD) - M14.Para.VM.Setztiefe)
            Else
                L_ef1 = CSng(M14.Para.Stahl.t / Sin(M14.Eingabe.ALFA_Sr_RAD))
            End If
            L_ef2 = CurVM.l_s - L_ef1
        Else
            L_ef2 = CSng(M14.Para.Holz2.Querschnittswerte.b / Sin(M14.Eingabe.ALFA_Sr_RAD) - M14.Para.VM.Setztiefe)
            L_ef1 = CurVM.l_s - L_ef2
        End If
        ' Half of each member's screw length, projected onto both axes, is handed to
        ' get_NettoQuerschnittsParameter together with the angle and the length.
        dx1 = CSng(0.5 * L_ef1 * Cos(M14.Eingabe.ALFA_Sr_RAD))
        dy1 = CSng(0.5 * L_ef1 * Sin(M14.Eingabe.ALFA_Sr_RAD))
        dx2 = CSng(0.5 * L_ef2 * Cos(M14.Eingabe.ALFA_Sr_RAD))
        dy2 = CSng(0.5 * L_ef2 * Sin(M14.Eingabe.ALFA_Sr_RAD))


        'Querschnittsparameter:
        If M14.Eingabe.VerstaerkungHolz Then
            With M14.Para.Holz1
                ' Querschnittswerte.b is reset to t only here, after the screw lengths above were
                ' computed from it. Those lengths therefore use the width left by the caller or by
                ' a previous call.
                .Querschnittswerte.b = .t
                .Querschnittswerte.h = .h
                .Querschnittswerte.nBauteile = M14.Eingabe.nBauteile
                get_StandardQuerschnittsParameter(.Querschnittswerte)
                get_NettoQuerschnittsParameter(.Querschnittswerte, CurVM, M14.Eingabe.ALFA_Sr_GRAD, dx1, dy1, L_ef1)

                ' Member 1's bending stiffness counts all nBauteile parts. A steel part uses 21000
                ' in place of E_0mean.
                M14.Ergebnisse.EI_1 = M14.Eingabe.nBauteile * .Querschnittswerte.Iy * .MatProp.charWerte.E_0mean

            End With
        Else
            M14.Ergebnisse.EI_1 = M14.Eingabe.nBauteile * M14.Para.Stahl.Querschnittswerte.Iy * 21000.0F
        End If

        With M14.Para.Holz2
            .Querschnittswerte.b = .t
            .Querschnittswerte.h = .h
            ' Member 2 is always treated as a single part.
            .Querschnittswerte.nBauteile = 1
            get_StandardQuerschnittsParameter(.Querschnittswerte)
            get_NettoQuerschnittsParameter(.Querschnittswerte, CurVM, M14.Eingabe.ALFA_Sr_GRAD, dx2, dy2, L_ef2)

            M14.Ergebnisse.EI_2 = .Querschnittswerte.Iy * .MatProp.charWerte.E_0mean
        End With
        ' Example of the stiffness shares: EI_1 = 2e6 and EI_2 = 6e6 give f_1 = 0.25 and f_2 =
        ' 0.75.
        M14.Ergebnisse.EI_ges = M14.Ergebnisse.EI_1 + M14.Ergebnisse.EI_2
        M14.Ergebnisse.f_1 = M14.Ergebnisse.EI_1 / M14.Ergebnisse.EI_ges
        M14.Ergebnisse.f_2 = M14.Ergebnisse.EI_2 / M14.Ergebnisse.EI_ges


        '******************************************************************************************
        '   ohne Verstärkung:
        '******************************************************************************************
        If M14.Eingabe.aVerstaerkung = 0 Then
            ' Without groups, each member takes its stiffness share of its own governing moment
            ' and shear. The screws carry member 1's share of the load, which the callers divide
            ' into R_90d to get the spacing.
            M14.Ergebnisse.SG_1.My = M14.Ergebnisse.f_1 * M14.Ergebnisse.M_y1
            M14.Ergebnisse.SG_1.Qz = M14.Ergebnisse.f_1 * M14.Ergebnisse.Q_z1

            M14.Ergebnisse.SG_2.My = M14.Ergebnisse.f_2 * M14.Ergebnisse.M_y2
            M14.Ergebnisse.SG_2.Qz = M14.Ergebnisse.f_2 * M14.Ergebnisse.Q_z2

            M14.Ergebnisse.q_d_VM = M14.Ergebnisse.f_1 * M14.Ergebnisse.q_d_Beam

            ' The composite section deflects as one, so the raw values are divided by EI_ges.
            M14.Ergebnisse.Verformungen.w_charakt_1 = MemVerformungen.w_charakt_1 / M14.Ergebnisse.EI_ges
            M14.Ergebnisse.Verformungen.LF_Kombi_10 = MemVerformungen.LF_Kombi_10
            M14.Ergebnisse.Verformungen.w_charakt_2 = MemVerformungen.w_charakt_2 / M14.Ergebnisse.EI_ges
            M14.Ergebnisse.Verformungen.LF_Kombi_11 = MemVerformungen.LF_Kombi_11
            M14.Ergebnisse.Verformungen.w_quasi_staendig = MemVerformungen.w_quasi_staendig / M14.Ergebnisse.EI_ges
            M14.Ergebnisse.Verformungen.LF_Kombi_12 = MemVerformungen.LF_Kombi_12
            M14.Ergebnisse.Verformungen.w_schwingen = MemVerformungen.w_schwingen / M14.Ergebnisse.EI_ges
            M14.Ergebnisse.Verformungen.LF_Kombi_13 = MemVerformungen.LF_Kombi_13
            M14.Ergebnisse.Verformungen.w_stahlbau = MemVerformungen.w_stahlbau / M14.Ergebnisse.EI_ges
            M14.Ergebnisse.Verformungen.LF_Kombi_14 = MemVerformungen.LF_Kombi_14

            '******************************************************************************************
            '   mit Verstärkung:
            '******************************************************************************************
        Else
            ' The group factor m depends only on the group count. Example: n_VM_Grp = 5 gives 4 /
            ' (3 - 4 / 16), about 1.45.
            M14.Ergebnisse.k = M14.Ergebnisse.EI_2 / M14.Ergebnisse.EI_1
            M14.Ergebnisse.m = CSng((M14.Eingabe.n_VM_Grp - 1) / (3 - 4 / (M14.Eingabe.n_VM_Grp - 1) ^ 2))
            ' aVM starts at the first group's end distance, and Beiwert is its upper limit: ((LSys
            ' / 2 - aVerstaerkung) / 2 - 2 * a1c) / 2 + aVM. Example: LSys = 500, aVerstaerkung =
            ' 50 and a1c = 5 give aVM = 55 and Beiwert = 45 + 55 = 100.
            M14.Ergebnisse.aVM = M14.Eingabe.aVerstaerkung + M14.Ergebnisse.aVM_1.a1c
            Beiwert = (M14.Eingabe.LSys / 2 - M14.Eingabe.aVerstaerkung) / 2 - 2 * M14.Ergebnisse.aVM_1.a1c
            Beiwert /= 2
            Beiwert = Beiwert + M14.Ergebnisse.aVM

            Dim aVMn As Single

            ' Fixed-point iteration: the group force depends on aVM, the screw count depends on
            ' that force, and aVM depends on the resulting group width. There is no iteration cap.
            ' The loop ends on an exact repeat of aVM, when aVM exceeds Beiwert, or when
            ' nVM_vertikal is 0.
            Do
                ' Group force computed for each member's load. The larger one relative to its
                ' k_mod governs, as with q_d_Beam.
                M14.Ergebnisse.F_1_90d = CSng((M14.Ergebnisse.m * M14.Ergebnisse.q1_d * M14.Eingabe.LSys ^ 2 * (1.25 + M14.Ergebnisse.aVM / M14.Eingabe.LSys) / (4 * (M14.Eingabe.LSys - 2 * M14.Ergebnisse.aVM) * (1 + M14.Ergebnisse.k))))
                M14.Ergebnisse.F_2_90d = CSng((M14.Ergebnisse.m * M14.Ergebnisse.q2_d * M14.Eingabe.LSys ^ 2 * (1.25 + M14.Ergebnisse.aVM / M14.Eingabe.LSys) / (4 * (M14.Eingabe.LSys - 2 * M14.Ergebnisse.aVM) * (1 + M14.Ergebnisse.k))))
                If M14.Ergebnisse.F_1_90d / M14.Ergebnisse.k_mod1_q < M14.Ergebnisse.F_2_90d / M14.Ergebnisse.k_mod2_q Then
                    M14.Ergebnisse.F_90d = M14.Ergebnisse.F_2_90d
                Else
                    M14.Ergebnisse.F_90d = M14.Ergebnisse.F_1_90d
                End If
                ' Screws per group are nVM times the force over the resistance of one position,
                ' rounded up. Inclined screws are further rounded up to a multiple of nVM.
                ' Example: nVM = 2, F_90d = 30 and R_90d = 8 give Ceiling(7.5) = 8; a count of 7
                ' would become 2 * Ceiling(3.5) = 8.
                M14.Ergebnisse.nVM_je_Grp = CInt(Ceiling(M14.Eingabe.nVM * M14.Ergebnisse.F_90d / M14.Ergebnisse.R_90d))
                If M14.Eingabe.ALFA_Sr_GRAD < 90 Then
                    If M14.Eingabe.nBauteile = 1 Then
                        M14.Ergebnisse.nVM_je_Grp = CInt(M14.Eingabe.nVM * Ceiling(M14.Ergebnisse.nVM_je_Grp / M14.Eingabe.nVM))
                    Else
                        M14.Ergebnisse.nVM_je_Grp = CInt(M14.Eingabe.nVM * Ceiling(M14.Ergebnisse.nVM_je_Grp / M14.Eingabe.nVM))
                    End If
                End If
                If M14.Ergebnisse.nVM_vertikal <> 0 Then
                    ' The screws are spread over columns of nVM_vertikal, and for 90-degree screws
                    ' the rows are then rebalanced. Example: 7 screws with 4 fitting across give 2
                    ' columns, Ceiling(7 / 2) = 4 rows and 8 screws. nVM_vertikal is overwritten,
                    ' so the next pass starts from the rebalanced value.
                    M14.Ergebnisse.nVM_horizontal = CInt(Ceiling(M14.Ergebnisse.nVM_je_Grp / M14.Ergebnisse.nVM_vertikal))
                    If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                        M14.Ergebnisse.nVM_vertikal = CInt(Ceiling(M14.Ergebnisse.nVM_je_Grp / M14.Ergebnisse.nVM_horizontal))
                    End If
                    M14.Ergebnisse.nVM_je_Grp = M14.Ergebnisse.nVM_horizontal * M14.Ergebnisse.nVM_vertikal
                    aVMn = M14.Ergebnisse.aVM
                    ' For 90-degree screws, aVM moves to the middle of the first group:
                    ' aVerstaerkung + a1c + half the group width (nVM_horizontal - 1) * a1.
                    If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                        M14.Ergebnisse.aVM = M14.Eingabe.aVerstaerkung + M14.Ergebnisse.aVM_1.a1c + (M14.Ergebnisse.nVM_horizontal - 1) * Math.Max(M14.Ergebnisse.aVM_1.a1, M14.Ergebnisse.aVM_2.a1) / 2
                    Else
                        M14.Ergebnisse.aVM = CSng(M14.Eingabe.aVerstaerkung + M14.Ergebnisse.aVM_1.a1c + (2 * M14.Ergebnisse.nVM_horizontal - 1) * 0.5 * Math.Max(M14.Ergebnisse.aVM_1.a1, M14.Ergebnisse.aVM_2.a1) / 2)
                    End If
                Else
                    Return False
                End If
                ' aVM is compared with its value before this pass by exact equality. Within the
                ' loop it changes only when nVM_horizontal changes.
                If M14.Ergebnisse.aVM > Beiwert Then
                    Return False
                ElseIf M14.Ergebnisse.aVM = aVMn Then
                    Exit Do
                End If
            Loop
            ' x = LSys / 2 - aVM - F_2_90d / q2_d decides below which moment formula applies to
            ' member 2.
            M14.Ergebnisse.x = M14.Eingabe.LSys / 2 - M14.Ergebnisse.aVM - M14.Ergebnisse.F_2_90d / M14.Ergebnisse.q2_d

            ' Member 1's moment is the group force times (LSys - 2 * aVM) / (n_VM_Grp - 1), the
            ' distance between neighbouring group positions.
            M14.Ergebnisse.SG_1.My = M14.Ergebnisse.F_1_90d * (M14.Eingabe.LSys - 2 * M14.Ergebnisse.aVM) / (M14.Eingabe.n_VM_Grp - 1)
            M14.Ergebnisse.SG_1.k_mod_M = M14.Ergebnisse.k_mod1_q
            M14.Ergebnisse.SG_1.k_mod_Q = M14.Ergebnisse.k_mod1_q

            ' When x is positive, the larger of two expressions governs. Otherwise the moment is
            ' q2_d * aVM * (LSys - aVM) / 2, which is the moment of a uniformly loaded single-span
            ' beam at distance aVM from a support.
            If M14.Ergebnisse.x > 0 Then
                M14.Ergebnisse.SG_2.My = CSng(Max((M14.Ergebnisse.q2_d * M14.Ergebnisse.aVM * (M14.Eingabe.LSys - M14.Ergebnisse.aVM) / 2), ((M14.Ergebnisse.q2_d * M14.Ergebnisse.aVM * (M14.Eingabe.LSys - M14.Ergebnisse.aVM - 2 * M14.Ergebnisse.x + M14.Eingabe.LSys * M14.Ergebnisse.x / M14.Ergebnisse.aVM - (M14.Ergebnisse.x ^ 2 / M14.Ergebnisse.aVM)) / 2) - M14.Ergebnisse.F_2_90d * M14.Ergebnisse.x)))
            Else
                M14.Ergebnisse.SG_2.My = M14.Ergebnisse.q2_d * M14.Ergebnisse.aVM * (M14.Eingabe.LSys - M14.Ergebnisse.aVM) / 2
            End If
            M14.Ergebnisse.SG_2.k_mod_M = M14.Ergebnisse.k_mod2_q
            M14.Ergebnisse.SG_2.k_mod_Q = M14.Ergebnisse.k_mod2_q

            M14.Ergebnisse.SG_1.Qz = M14.Ergebnisse.F_1_90d
            ' Member 2 takes the full support shear of the governing load, while member 1's shear
            ' is the group force.
            M14.Ergebnisse.SG_2.Qz = M14.Ergebnisse.q_d_Beam * M14.Eingabe.LSys / 2

            ' k_VM is fixed at 1, so it leaves the deflections below unchanged.
            M14.Ergebnisse.k_VM = 1
            ' gamma_VM scales the stiffness of member 2 alone. As aVM / LSys tends to 0 it becomes
            ' k / (1 + k) = EI_2 / EI_ges, and the deflection reduces to the ungrouped Mem /
            ' EI_ges. Example: aVM / LSys = 0.1 and k = 3 give (0.2 * 0.1 * 2.8 + 3) / 4, about
            ' 0.764.
            M14.Ergebnisse.gamma_VM = CSng(((0.2 * M14.Ergebnisse.aVM / M14.Eingabe.LSys * (18 * M14.Ergebnisse.aVM / M14.Eingabe.LSys + 1)) + M14.Ergebnisse.k) / (1 + M14.Ergebnisse.k))

            'Verformungen:

            M14.Ergebnisse.Verformungen.w_charakt_1 = MemVerformungen.w_charakt_1 / M14.Ergebnisse.EI_2 * M14.Ergebnisse.gamma_VM * M14.Ergebnisse.k_VM
            M14.Ergebnisse.Verformungen.LF_Kombi_10 = MemVerformungen.LF_Kombi_10
            M14.Ergebnisse.Verformungen.w_charakt_2 = MemVerformungen.w_charakt_2 / M14.Ergebnisse.EI_2 * M14.Ergebnisse.gamma_VM * M14.Ergebnisse.k_VM
            M14.Ergebnisse.Verformungen.LF_Kombi_11 = MemVerformungen.LF_Kombi_11
            M14.Ergebnisse.Verformungen.w_quasi_staendig = MemVerformungen.w_quasi_staendig / M14.Ergebnisse.EI_2 * M14.Ergebnisse.gamma_VM * M14.Ergebnisse.k_VM
            M14.Ergebnisse.Verformungen.LF_Kombi_12 = MemVerformungen.LF_Kombi_12
            M14.Ergebnisse.Verformungen.w_schwingen = MemVerformungen.w_schwingen / M14.Ergebnisse.EI_2 * M14.Ergebnisse.gamma_VM * M14.Ergebnisse.k_VM
            M14.Ergebnisse.Verformungen.LF_Kombi_13 = MemVerformungen.LF_Kombi_13
            M14.Ergebnisse.Verformungen.w_stahlbau = MemVerformungen.w_stahlbau / M14.Ergebnisse.EI_2 * M14.Ergebnisse.gamma_VM * M14.Ergebnisse.k_VM
            M14.Ergebnisse.Verformungen.LF_Kombi_14 = MemVerformungen.LF_Kombi_14
        End If

        Dim AusnutzungDIN1052_3_3 As Single

        ' The utilisation is the larger value of the two members, truncated to two decimals before
        ' the comparison with 1. So 1.004 becomes 1.00 and passes, while 1.019 becomes 1.01 and
        ' fails.
        If M14.Eingabe.VerstaerkungHolz Then
            AusnutzungDIN1052_3_3 = CSng(Floor(100 * Max(StatikNachweis_DIN1052_BiegeKnicken(M14.Ergebnisse.SG_1, M14.Para.Holz1.Querschnittswerte, M14.Para.Holz1.MatProp.charWerte, M14.Para.Holz1.MatProp.charWerte.GAMMA_M, M14.Ergebnisse.SIG_1, M14.Ergebnisse.NachweisQuerschnitt1, DBCom), StatikNachweis_DIN1052_BiegeKnicken(M14.Ergebnisse.SG_2, M14.Para.Holz2.Querschnittswerte, M14.Para.Holz2.MatProp.charWerte, M14.Para.Holz2.MatProp.charWerte.GAMMA_M, M14.Ergebnisse.SIG_2, M14.Ergebnisse.NachweisQuerschnitt2, DBCom))) / 100)
        Else
            ' A steel part is checked directly. Bending stress uses the net section modulus of all
            ' parts; shear stress uses Q * S / (n * t * I) of the net section.
            M14.Ergebnisse.SIG_1.SigBy = M14.Ergebnisse.SG_1.My / (M14.Eingabe.nBauteile * M14.Para.Stahl.Querschnittswerte.minWy_n)
            M14.Ergebnisse.SIG_1.TauZ = (M14.Ergebnisse.SG_1.Qz * M14.Para.Stahl.Querschnittswerte.Sy_o) / (M14.Eingabe.nBauteile * M14.Para.Stahl.t * M14.Para.Stahl.Querschnittswerte.Iy_n)

            ' Bending utilisation is measured against f_yk / GAMMA_Steel and shear against f_yk /
            ' (sqrt(3) * GAMMA_Steel). The larger one is then compared with member 2's timber
            ' result, and the largest governs.
            M14.Ergebnisse.NachweisQuerschnitt1.nueMy = M14.Ergebnisse.SIG_1.SigBy / ((M14.Para.Stahl.f_yk) / GAMMA_Steel)
            M14.Ergebnisse.NachweisQuerschnitt1.nueVz = CSng(M14.Ergebnisse.SIG_1.TauZ / ((M14.Para.Stahl.f_yk) / (Sqrt(3) * GAMMA_Steel)))

            'DIN1045 ohne weitere Bedingung. k_mod=1
            AusnutzungDIN1052_3_3 = CSng(Floor(100 * Max(Max(M14.Ergebnisse.NachweisQuerschnitt1.nueMy, M14.Ergebnisse.NachweisQuerschnitt1.nueVz), StatikNachweis_DIN1052_BiegeKnicken(M14.Ergebnisse.SG_2, M14.Para.Holz2.Querschnittswerte, M14.Para.Holz2.MatProp.charWerte, M14.Para.Holz2.MatProp.charWerte.GAMMA_M, M14.Ergebnisse.SIG_2, M14.Ergebnisse.NachweisQuerschnitt2, DBCom))) / 100)
        End If


        '****************************************************************************
        'Verformungsnachweis
        '****************************************************************************

        Dim Erfuellt As Boolean = True

        'w_ISO/ w_vorh <1
        'Verformung unter Verkehrslasten

        If M14.Ergebnisse.Verformungen.w_charakt_1 > M14.Eingabe.LSys / 300 Then
            ' Limits are relative to the span: LSys / 300 for w_charakt_1, and LSys / 200 for
            ' w_charakt_2 and w_quasi_staendig. LSys = 500 gives 1.67 and 2.5.
            Erfuellt = False
        End If

        If M14.Ergebnisse.Verformungen.w_charakt_2 > M14.Eingabe.LSys / 200 Then
            Erfuellt = False
        End If

        If M14.Ergebnisse.Verformungen.w_quasi_staendig > M14.Eingabe.LSys / 200 Then
            Erfuellt = False
        End If

        ' The 0.6 limit on w_schwingen does not scale with the span.
        If M14.Eingabe.check_Eigenfrequenz Then
            If M14.Ergebnisse.Verformungen.w_schwingen > 0.6 Then
                Erfuellt = False
            End If
        End If
        ' The w_stahlbau limit applies only with a steel part.
        If M14.Eingabe.VerstaerkungHolz = False Then
            'Stahlbauverformung
            If M14.Ergebnisse.Verformungen.w_stahlbau > M14.Eingabe.LSys / 300 Then
                Erfuellt = False
            End If
        End If

        ' Deflection failures count only when check_GTN is set; the stress utilisation always
        ' counts.
        If AusnutzungDIN1052_3_3 > 1 Or (M14.Eingabe.check_GTN And Not Erfuellt) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Sets the spacing rules, the embedment depth Setztiefe, the screw length in each member with
    ''' that member's material data, and finally R_90d. Returns False when the members are too thin
    ''' or low for the screw, when l_s falls outside L_erf to b, or when the resistance is 0.
    ''' </summary>
    Private Function SchraubenBerechnenM14(ByRef M14 As StatikM14, ByVal CurVM As PrivateVM_Parameter) As Boolean
        Dim L_erf As Single

        'Verbindungsmittelanordnung:
        Dim b As Single

        ' ALFA_Sr_RAD_Ang is the complement of the screw angle, so its cosine equals sin(alpha).
        ' At 90 degrees the divisions by its cosine leave lengths unchanged, and terms divided by
        ' its sine become infinite and drop out of each Min.
        Dim ALFA_Sr_RAD_Ang As Single = CSng(PI / 2) - M14.Eingabe.ALFA_Sr_RAD
        ' Only groups 4, 5 and 6 are handled. For any other group L_erf and b stay 0, so the
        ' length check rejects every screw with positive l_s.
        Select Case M14.Para.VM.VM_Grp
            Case 4, 5, 6 'Schrauben

                '########             technische Daten             ########
                Dim bvorgebohrt As Boolean = False

                ' VM_ID 614 always counts as predrilled for the spacing rules.
                If CurVM.VM_ID = 614 Or M14.Para.VM.Vorgebohrt Then
                    bvorgebohrt = True
                End If

                If M14.Eingabe.VerstaerkungHolz Then
                    ' Timber members get their spacings from get_NagelAbstaendeDIN1052. A steel
                    ' part gets fixed multiples of d_1: 3.5 * d_1 for a1, a1c, a1t and a2, and 1.5
                    ' * d_1 for a2c and a2t. For example, d_1 = 0.8 gives 2.8 and 1.2.
                    M14.Ergebnisse.aVM_1 = get_NagelAbstaendeDIN1052(CSng(PI / 2), M14.Para.Holz1.MatProp.charWerte.ROH, M14.Para.Holz1.MatProp.Material.Index, CurVM.VM_ID, CurVM.d_1, 0, bvorgebohrt, Not M14.Eingabe.VerstaerkungHolz)
                Else
                    M14.Ergebnisse.aVM_1.a1 = CSng(3.5 * CurVM.d_1)
                    M14.Ergebnisse.aVM_1.a1c = CSng(3.5 * CurVM.d_1)
                    M14.Ergebnisse.aVM_1.a1t = CSng(3.5 * CurVM.d_1)
                    M14.Ergebnisse.aVM_1.a2 = CSng(3.5 * CurVM.d_1)
                    M14.Ergebnisse.aVM_1.a2c = CSng(1.5 * CurVM.d_1)
                    M14.Ergebnisse.aVM_1.a2t = CSng(1.5 * CurVM.d_1)
                End If
                M14.Ergebnisse.aVM_2 = get_NagelAbstaendeDIN1052(CSng(PI / 2), M14.Para.Holz2.MatProp.charWerte.ROH, M14.Para.Holz2.MatProp.Material.Index, CurVM.VM_ID, CurVM.d_1, 0, bvorgebohrt, False)

                Dim Setztiefe_mgl As Single
                Dim Holz_ROH As Single
                ' For each product, the minimum embedment Setztiefe_mgl comes from a table by d_1
                ' and is then raised by multiples of d_1. The members must be at least that thick
                ' and high enough for the screw. A d_1 missing from the table leaves 0 before
                ' those raises.
                Select Case CurVM.VM_ID
                    Case 472 'SPAX
                        If CurVM.d_1 = 6.5F Then
                            Setztiefe_mgl = 3
                        ElseIf CurVM.d_1 = 8.2F Then
                            Setztiefe_mgl = 4
                        End If
                        If M14.Eingabe.ALFA_Sr_GRAD < 90 Then Setztiefe_mgl = Max(Setztiefe_mgl, 6 * CurVM.d_1)

                        ' The embedment is at least half the screw length measured across the
                        ' member; l_s = 16 at 90 degrees requires 8.
                        If Setztiefe_mgl < CurVM.l_s / 2 * Sin(M14.Eingabe.ALFA_Sr_RAD) Then
                            Setztiefe_mgl = CSng(CurVM.l_s / 2 * Sin(M14.Eingabe.ALFA_Sr_RAD))
                        End If
                        'Bauteildicke
                        If M14.Para.Holz1.t < Setztiefe_mgl Or (M14.Eingabe.VerstaerkungHolz And M14.Para.Holz2.t < Setztiefe_mgl) Then Return False

                        If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                            'Bauteilhöhe
                            If M14.Para.Holz1.h < 20 * CurVM.d_1 Or M14.Para.Holz2.h < 20 * CurVM.d_1 Then Return False
                        Else
                            'Bauteilhöhe
                            If M14.Para.Holz1.h < 12 * CurVM.d_1 Or M14.Para.Holz2.h < 12 * CurVM.d_1 Then Return False
                            'Bauteilhöhe(konstruktiv)
                            If M14.Para.Holz1.h < CurVM.l_s * Cos(M14.Eingabe.ALFA_Sr_RAD) Or M14.Para.Holz2.h < CurVM.l_s * Cos(M14.Eingabe.ALFA_Sr_RAD) Then Return False
                        End If
                        ' Only this product assigns Setztiefe here; the others keep the value
                        ' already in M14.Para.VM. The head is sunk so that half of l_s lies in the
                        ' head member. Example at 90 degrees: t = 10 and l_s = 16 give Setztiefe =
                        ' 2.
                        If M14.Eingabe.RichtungVH Then
                            If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                M14.Para.VM.Setztiefe = M14.Para.Holz1.t - CurVM.l_s / 2
                            Else
                                M14.Para.VM.Setztiefe = CSng(Min(M14.Para.Holz1.t / Sin(M14.Eingabe.ALFA_Sr_RAD), 0.5 * M14.Para.Holz1.h / Cos(M14.Eingabe.ALFA_Sr_RAD)) - CurVM.l_s / 2)
                            End If
                        Else
                            If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                M14.Para.VM.Setztiefe = M14.Para.Holz2.t - CurVM.l_s / 2
                            Else
                                M14.Para.VM.Setztiefe = CSng(Min(M14.Para.Holz2.t / Sin(M14.Eingabe.ALFA_Sr_RAD), 0.5 * M14.Para.Holz2.h / Cos(M14.Eingabe.ALFA_Sr_RAD)) - CurVM.l_s / 2)
                            End If
                        End If

                    Case 514 'TOX
                        Dim d1 As Single = CurVM.d_1
                        Select Case d1
                            Case Is = 0.6F
                                Setztiefe_mgl = 2.4
                            Case Is = 0.7F
                                Setztiefe_mgl = 3
                            Case Is = 0.8F
                                Setztiefe_mgl = 3
                            Case Is = 1
                                Setztiefe_mgl = 4
                            Case Is = 1.2F
                                Setztiefe_mgl = 8
                        End Select

                        ' Example with d_1 = 0.8: an inclined screw needs max(3, 6.4) = 6.4, and a
                        ' 90-degree screw needs max(3, 3.2) = 3.2.
                        If M14.Eingabe.ALFA_Sr_GRAD < 90 Then
                            Setztiefe_mgl = Max(Setztiefe_mgl, 8 * CurVM.d_1)
                        Else
                            Setztiefe_mgl = Max(Setztiefe_mgl, 4 * CurVM.d_1)
                        End If
                        'Bauteildicke
                        If M14.Para.Holz1.t < Setztiefe_mgl Or (M14.Eingabe.VerstaerkungHolz And M14.Para.Holz2.t < Setztiefe_mgl) Then Return False

                        Holz_ROH = Max(M14.Para.Holz1.MatProp.charWerte.ROH, M14.Para.Holz2.MatProp.charWerte.ROH)
                        ' If either member's density ROH is above 420, the height requirement
                        ' rises from 20 * d_1 to 24 * d_1, for example from 16 to 19.2 for d_1 =
                        ' 0.8.
                        If Holz_ROH <= 420 Then
                            'Bauteilhöhe(konstruktiv)
                            If (M14.Eingabe.VerstaerkungHolz And M14.Para.Holz1.h < 20 * CurVM.d_1) Or (M14.Para.Holz2.h < 20 * CurVM.d_1) Then Return False
                        Else
                            'Bauteilhöhe(konstruktiv)
                            If (M14.Eingabe.VerstaerkungHolz And M14.Para.Holz1.h < 24 * CurVM.d_1) Or (M14.Para.Holz2.h < 24 * CurVM.d_1) Then Return False
                        End If

                    Case 614 'SOLLAVO
                        Dim d1 As Single = CurVM.d_1
                        Select Case d1
                            Case Is = 0.6F
                                Setztiefe_mgl = 2.4
                            Case Is = 0.8F
                                Setztiefe_mgl = 3
                            Case Is = 1
                                Setztiefe_mgl = 4
                        End Select
                        If M14.Eingabe.ALFA_Sr_GRAD < 90 Then Setztiefe_mgl = Max(Setztiefe_mgl, 6 * CurVM.d_1)
                        'Bauteildicke
                        If M14.Para.Holz1.t < Setztiefe_mgl Or (M14.Eingabe.VerstaerkungHolz And M14.Para.Holz2.t < Setztiefe_mgl) Then Return False

                        ' At 90 degrees the heights must reach 14 * d_1. Inclined screws need 12 *
                        ' d_1; with more than one screw and timber reinforcement, Holz2.t must
                        ' also be at least 10 * d_1 * sin(alpha).
                        If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                            If (M14.Eingabe.VerstaerkungHolz And M14.Para.Holz1.h < 14 * CurVM.d_1) Or M14.Para.Holz2.h < 14 * CurVM.d_1 Then Return False
                        Else
                            If M14.Eingabe.nVM = 1 Then
                                If (M14.Eingabe.VerstaerkungHolz And M14.Para.Holz1.h < 12 * CurVM.d_1) Or M14.Para.Holz2.h < 12 * CurVM.d_1 Then Return False
                                'Bauteilhöhe(konstruktiv)
                            ElseIf (M14.Eingabe.VerstaerkungHolz And (M14.Para.Holz2.t < 10 * CurVM.d_1 * Sin(M14.Eingabe.ALFA_Sr_RAD) Or M14.Para.Holz1.h < 12 * CurVM.d_1)) Or M14.Para.Holz2.h < 12 * CurVM.d_1 Then
                                Return False
                            End If
                        End If
                    Case 681, 695 '681 TEKS, 695 GRAPHIK-TEK-SKS
                        Dim d1 As Single = CurVM.d_1
                        Select Case d1
                            Case Is = 0.8F
                                Setztiefe_mgl = 3
                            Case Is = 1
                                Setztiefe_mgl = 4
                        End Select
                        If M14.Eingabe.ALFA_Sr_GRAD < 90 Then Setztiefe_mgl = Max(Setztiefe_mgl, 8 * CurVM.d_1)
                        'Bauteildicke
                        If M14.Para.Holz1.t < Setztiefe_mgl Or (M14.Eingabe.VerstaerkungHolz And M14.Para.Holz2.t < Setztiefe_mgl) Then Return False

                        ' Heights must reach 20 * d_1 at 90 degrees and 16 * d_1 for inclined
                        ' screws, whatever nVM is.
                        If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                            'Bauteilhöhe(konstruktiv)
                            If M14.Eingabe.VerstaerkungHolz And M14.Para.Holz1.h < 20 * CurVM.d_1 Then Return False
                            If M14.Para.Holz2.h < 20 * CurVM.d_1 Then Return False
                        Else
                            If M14.Eingabe.nVM = 1 Then
                                'Bauteilhöhe(konstruktiv)

                                If M14.Eingabe.VerstaerkungHolz And M14.Para.Holz1.h < 16 * CurVM.d_1 Then Return False
                                If M14.Para.Holz2.h < 16 * CurVM.d_1 Then Return False
                            Else
                                'Bauteilhöhe(konstruktiv)
                                If M14.Eingabe.VerstaerkungHolz And M14.Para.Holz1.h < 16 * CurVM.d_1 Then Return False
                                If M14.Para.Holz2.h < 16 * CurVM.d_1 Then Return False
                            End If
                        End If
                End Select
                ' With one part per member, the screw has only a head part and a tip part, so the
                ' middle part VMSchaft is zeroed.
                If M14.Eingabe.nBauteile = 1 Then
                    M14.Para.VM.VMSchaft.s = 0
                    M14.Para.VM.VMSchaft.ROH_Mat = 0
                    M14.Para.VM.VMSchaft.k_mod = 0
                    ' L_erf is the smallest accepted l_s, reaching at least 4 * d_1 into each
                    ' member (inclined: 6 or 8 * d_1 along the axis). b is the largest, staying
                    ' inside both members. Example at 90 degrees: d_1 = 0.8, Holz1.t = 10 and
                    ' Setztiefe = 2 give L_erf = max(3.2, 8) + 3.2 = 11.2.
                    If M14.Eingabe.RichtungVH Then
                        If M14.Eingabe.VerstaerkungHolz = True Then
                            'Bauteilüberstaende:
                            Select Case CurVM.VM_ID
                                Case 472 'SPAX
                                    If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                        L_erf = Max(4 * CurVM.d_1, M14.Para.Holz1.t - M14.Para.VM.Setztiefe) + 4 * CurVM.d_1
                                    Else
                                        L_erf = CSng(Max(Max(4 * CurVM.d_1, (6 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)), Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe) + Max(4 * CurVM.d_1, (6 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)))
                                    End If
                                Case 514 'TOX_ BTF
                                    L_erf = Max(4 * CurVM.d_1, M14.Para.Holz1.t - M14.Para.VM.Setztiefe) + 4 * CurVM.d_1
                                Case 614 'SOLLAVO
                                    If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                        L_erf = Max(4 * CurVM.d_1, M14.Para.Holz1.t - M14.Para.VM.Setztiefe) + 4 * CurVM.d_1
                                    Else
                                        L_erf = CSng(Max(Max(4 * CurVM.d_1, (6 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)), Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe) + Max(4 * CurVM.d_1, (6 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)))
                                    End If
                                Case 681, 695 '681 TEKS, 695 GRAPHIK-TEK-SKS
                                    If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                        L_erf = Max(4 * CurVM.d_1, M14.Para.Holz1.t - M14.Para.VM.Setztiefe) + 4 * CurVM.d_1
                                    Else
                                        L_erf = CSng(Max(Max(4 * CurVM.d_1, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)), Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe) + Max(4 * CurVM.d_1, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)))
                                    End If
                            End Select
                            ' VMKopf.s is the screw length in the head member after the sunk
                            ' depth, and VMSpitze.s is the rest of l_s. Density, k_mod, GAMMA_M
                            ' and MatID follow the member that holds each part.
                            If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                b = M14.Para.Holz1.t + M14.Para.Holz2.t - M14.Para.VM.Setztiefe
                                M14.Para.VM.VMKopf.s = M14.Para.Holz1.t - M14.Para.VM.Setztiefe
                            Else
                                b = CSng(Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) + Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz2.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe)
                                M14.Para.VM.VMKopf.s = CSng(Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), M14.Para.Holz1.h / 2 / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe)
                            End If
                            M14.Para.VM.VMSpitze.s = CurVM.l_s - M14.Para.VM.VMKopf.s
                            'Holzkennwerte:
                            M14.Para.VM.VMKopf.ROH_Mat = M14.Para.Holz1.MatProp.charWerte.ROH
                            M14.Para.VM.VMSpitze.ROH_Mat = M14.Para.Holz2.MatProp.charWerte.ROH
                            M14.Para.VM.VMKopf.k_mod = M14.Ergebnisse.k_mod1_q
                            M14.Para.VM.VMSpitze.k_mod = M14.Ergebnisse.k_mod2_q
                            M14.Para.VM.VMKopf.GAMMA_M_Mat = M14.Para.Holz1.MatProp.charWerte.GAMMA_M
                            M14.Para.VM.VMSpitze.GAMMA_M_Mat = M14.Para.Holz2.MatProp.charWerte.GAMMA_M
                            'MatID
                            M14.Para.VM.VMKopf.MatID = M14.Para.Holz1.MatProp.charWerte.MatIndex
                            M14.Para.VM.VMSpitze.MatID = M14.Para.Holz2.MatProp.charWerte.MatIndex
                        Else
                            'Bauteilüberstaende:
                            If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                ' With steel under the head, the head part lies in steel, so
                                ' VMKopf.s is 0 and the tip length is l_s minus the steel
                                ' thickness along the axis. Inclined screws other than IDs 514 and
                                ' 614 leave L_erf and b at 0, so the length check rejects them.
                                L_erf = M14.Para.Stahl.t + 4 * CurVM.d_1
                                b = M14.Para.Stahl.t + M14.Para.Holz2.t
                            Else
                                Select Case CurVM.VM_ID
                                    Case 514 'TOX_ BTF
                                        L_erf = CSng(Min(M14.Para.Stahl.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Stahl.h / Sin(ALFA_Sr_RAD_Ang)) + Max(4 * CurVM.d_1, IIf(M14.Eingabe.ALFA_Sr_GRAD = 90, 0, (10 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang))))
                                        b = CSng(Min(M14.Para.Stahl.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Stahl.h / Sin(ALFA_Sr_RAD_Ang)) + Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz2.h / Sin(ALFA_Sr_RAD_Ang)))
                                    Case 614 'SOLLAVO
                                        L_erf = CSng(Min(M14.Para.Stahl.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Stahl.h / Sin(ALFA_Sr_RAD_Ang)) + Max(4 * CurVM.d_1, IIf(M14.Eingabe.ALFA_Sr_GRAD = 90, 0, (6 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang))))
                                        b = CSng(Min(M14.Para.Stahl.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Stahl.h / Sin(ALFA_Sr_RAD_Ang)) + Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz2.h / Sin(ALFA_Sr_RAD_Ang)))
                                End Select
                            End If
                            M14.Para.VM.VMKopf.s = 0
                            M14.Para.VM.VMSpitze.s = CSng(CurVM.l_s - M14.Para.Stahl.t / Cos(ALFA_Sr_RAD_Ang))
                            'Holzkennwerte:
                            M14.Para.VM.VMKopf.ROH_Mat = 0
                            M14.Para.VM.VMSpitze.ROH_Mat = M14.Para.Holz2.MatProp.charWerte.ROH
                            M14.Para.VM.VMKopf.k_mod = 0
                            M14.Para.VM.VMSpitze.k_mod = M14.Ergebnisse.k_mod2_q
                            M14.Para.VM.VMKopf.GAMMA_M_Mat = GAMMA_Steel
                            M14.Para.VM.VMSpitze.GAMMA_M_Mat = M14.Para.Holz2.MatProp.charWerte.GAMMA_M
                            'MatID
                            M14.Para.VM.VMKopf.MatID = 1000
                            M14.Para.VM.VMSpitze.MatID = M14.Para.Holz2.MatProp.charWerte.MatIndex
                        End If
                    Else
                        ' Screw driven from member 2: the same rules apply with the members
                        ' swapped, head in Holz2 and tip in Holz1.
                        Select Case CurVM.VM_ID
                            Case 472 'SPAX
                                If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                    L_erf = Max(4 * CurVM.d_1, M14.Para.Holz2.t - M14.Para.VM.Setztiefe) + 4 * CurVM.d_1
                                Else
                                    L_erf = CSng(Max(Max(4 * CurVM.d_1, (6 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)), Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz2.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe) + Max(4 * CurVM.d_1, (6 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)))
                                End If

                            Case 514 'TOX
                                'Bauteilüberstaende:
                                L_erf = Max(4 * CurVM.d_1, M14.Para.Holz2.t - M14.Para.VM.Setztiefe) + 4 * CurVM.d_1
                            Case 614 'SOLLAVO
                                If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                    L_erf = Max(4 * CurVM.d_1, M14.Para.Holz2.t - M14.Para.VM.Setztiefe) + 4 * CurVM.d_1
                                Else
                                    L_erf = CSng(Max(Max(4 * CurVM.d_1, (6 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)), Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz2.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe) + Max(4 * CurVM.d_1, (6 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)))
                                End If
                            Case 681, 695 '681 TEKS, 695 GRAPHIK-TEK-SKS
                                If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                                    L_erf = Max(4 * CurVM.d_1, M14.Para.Holz2.t - M14.Para.VM.Setztiefe) + 4 * CurVM.d_1
                                Else
                                    L_erf = CSng(Max(Max(4 * CurVM.d_1, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)), Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz2.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe) + Max(4 * CurVM.d_1, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang)))
                                End If
                        End Select

                        If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                            b = M14.Para.Holz1.t + M14.Para.Holz2.t - M14.Para.VM.Setztiefe
                            M14.Para.VM.VMKopf.s = M14.Para.Holz2.t - M14.Para.VM.Setztiefe
                        Else
                            b = CSng(Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) + Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz2.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe)
                            M14.Para.VM.VMKopf.s = CSng(Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang), M14.Para.Holz2.h / 2 / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe)
                        End If
                        M14.Para.VM.VMSpitze.s = CurVM.l_s - M14.Para.VM.VMKopf.s

                        'Holzkennwerte:
                        M14.Para.VM.VMKopf.ROH_Mat = M14.Para.Holz2.MatProp.charWerte.ROH
                        M14.Para.VM.VMSpitze.ROH_Mat = M14.Para.Holz1.MatProp.charWerte.ROH
                        M14.Para.VM.VMKopf.k_mod = M14.Ergebnisse.k_mod2_q
                        M14.Para.VM.VMSpitze.k_mod = M14.Ergebnisse.k_mod1_q
                        M14.Para.VM.VMKopf.GAMMA_M_Mat = M14.Para.Holz2.MatProp.charWerte.GAMMA_M
                        M14.Para.VM.VMSpitze.GAMMA_M_Mat = M14.Para.Holz1.MatProp.charWerte.GAMMA_M
                        'MatID
                        M14.Para.VM.VMKopf.MatID = M14.Para.Holz2.MatProp.charWerte.MatIndex
                        M14.Para.VM.VMSpitze.MatID = M14.Para.Holz1.MatProp.charWerte.MatIndex
                    End If
                Else
                    ' With more than one part per member, a through screw passes member 2
                    ' completely into a further Holz1 part, so it has head, middle (VMSchaft) and
                    ' tip parts.
                    If M14.Eingabe.VerstaerkungHolz Then
                        If M14.Ergebnisse.SchraubeDurchgehend Then
                            'erster Aussenüberstand:
                            If M14.Para.Holz2.h < M14.Para.Holz2.t * Sin(ALFA_Sr_RAD_Ang) Then Return False
                            ' The through screw is refused outright when Holz2.h is below Holz2.t
                            ' times the sine of the complement angle. Its L_erf includes the full
                            ' path through member 2.
                            L_erf = CSng(Max(Max(4 * CurVM.d_1, IIf(M14.Eingabe.ALFA_Sr_GRAD = 90, 0, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang))), Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe) + M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang) + Max(4 * CurVM.d_1, IIf(M14.Eingabe.ALFA_Sr_GRAD = 90, 0, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang))))

                            'Bauteilhöhe(konstruktiv)
                            b = CSng(Min((2 * M14.Para.Holz1.t + M14.Para.Holz2.t) / Cos(ALFA_Sr_RAD_Ang), M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe)

                            ' If l_s does not fit the through arrangement, the screw is recomputed
                            ' as ending in member 2, with at least 4 * d_1 left beyond the tip.
                            ' SchraubeDurchgehend is set to False in M14, so later calls with the
                            ' same M14 take the non-through branch.
                            If CurVM.l_s < L_erf Or CurVM.l_s > b Then
                                'Zwischenkalkulation
                                L_erf = CSng(Max(Max(4 * CurVM.d_1, IIf(M14.Eingabe.ALFA_Sr_GRAD = 90, 0, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang))), Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe) + Max(4 * CurVM.d_1, IIf(M14.Eingabe.ALFA_Sr_GRAD = 90, 0, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang))))
                                b = CSng(Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) + Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang) - 4 * CurVM.d_1, 0.5 * M14.Para.Holz2.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe)
                                M14.Para.VM.VMKopf.s = CSng(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang) - M14.Para.VM.Setztiefe)
                                M14.Para.VM.VMSpitze.s = CurVM.l_s - M14.Para.VM.VMKopf.s
                                M14.Para.VM.VMSchaft.s = 0
                                M14.Ergebnisse.SchraubeDurchgehend = False

                                'Holzkennwerte:
                                M14.Para.VM.VMKopf.ROH_Mat = M14.Para.Holz1.MatProp.charWerte.ROH
                                M14.Para.VM.VMSchaft.ROH_Mat = 0
                                M14.Para.VM.VMSpitze.ROH_Mat = M14.Para.Holz2.MatProp.charWerte.ROH
                                M14.Para.VM.VMKopf.k_mod = M14.Para.Holz1.MatProp.k_mod
                                M14.Para.VM.VMSchaft.k_mod = 0
                                M14.Para.VM.VMSpitze.k_mod = M14.Ergebnisse.k_mod2_q
                                M14.Para.VM.VMKopf.GAMMA_M_Mat = M14.Para.Holz1.MatProp.charWerte.GAMMA_M
                                M14.Para.VM.VMSchaft.GAMMA_M_Mat = 1
                                M14.Para.VM.VMSpitze.GAMMA_M_Mat = M14.Para.Holz2.MatProp.charWerte.GAMMA_M
                                'MatID
                                M14.Para.VM.VMKopf.MatID = M14.Para.Holz1.MatProp.charWerte.MatIndex
                                M14.Para.VM.VMSchaft.MatID = 9999
                                M14.Para.VM.VMSpitze.MatID = M14.Para.Holz2.MatProp.charWerte.MatIndex
                            Else
                                'Durchgehend
                                M14.Para.VM.VMKopf.s = CSng(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang) - M14.Para.VM.Setztiefe)
                                ' Through screw: the head part lies in Holz1, the whole path
                                ' through Holz2 is the middle part, and the remainder is the tip
                                ' in the far Holz1 part.
                                M14.Para.VM.VMSchaft.s = CSng(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang))
                                M14.Para.VM.VMSpitze.s = CurVM.l_s - M14.Para.VM.VMKopf.s - M14.Para.VM.VMSchaft.s
                                'Holzkennwerte:
                                M14.Para.VM.VMKopf.ROH_Mat = M14.Para.Holz1.MatProp.charWerte.ROH
                                M14.Para.VM.VMSchaft.ROH_Mat = M14.Para.Holz2.MatProp.charWerte.ROH
                                M14.Para.VM.VMSpitze.ROH_Mat = M14.Para.Holz1.MatProp.charWerte.ROH
                                M14.Para.VM.VMKopf.k_mod = M14.Para.Holz1.MatProp.k_mod
                                M14.Para.VM.VMSchaft.k_mod = M14.Ergebnisse.k_mod2_q
                                M14.Para.VM.VMSpitze.k_mod = M14.Ergebnisse.k_mod1_q
                                M14.Para.VM.VMKopf.GAMMA_M_Mat = M14.Para.Holz1.MatProp.charWerte.GAMMA_M
                                M14.Para.VM.VMSchaft.GAMMA_M_Mat = M14.Para.Holz2.MatProp.charWerte.GAMMA_M
                                M14.Para.VM.VMSpitze.GAMMA_M_Mat = M14.Para.Holz1.MatProp.charWerte.GAMMA_M
                                'MatID
                                M14.Para.VM.VMKopf.MatID = M14.Para.Holz1.MatProp.charWerte.MatIndex
                                M14.Para.VM.VMSchaft.MatID = M14.Para.Holz2.MatProp.charWerte.MatIndex
                                M14.Para.VM.VMSpitze.MatID = M14.Para.Holz1.MatProp.charWerte.MatIndex
                            End If
                        Else
                            'erster Aussenüberstand:

                            L_erf = CSng(Max(Max(4 * CurVM.d_1, IIf(M14.Eingabe.ALFA_Sr_GRAD = 90, 0, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang))), Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe) + Max(4 * CurVM.d_1, IIf(M14.Eingabe.ALFA_Sr_GRAD = 90, 0, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang))))
                            ' Non-through screw: same lengths and material data as the fallback
                            ' above.
                            b = CSng(Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)) + Min(M14.Para.Holz2.t / Cos(ALFA_Sr_RAD_Ang) - 4 * CurVM.d_1, 0.5 * M14.Para.Holz2.h / Sin(ALFA_Sr_RAD_Ang)) - M14.Para.VM.Setztiefe)

                            M14.Para.VM.VMKopf.s = CSng(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang) - M14.Para.VM.Setztiefe)
                            M14.Para.VM.VMSpitze.s = CurVM.l_s - M14.Para.VM.VMKopf.s
                            M14.Para.VM.VMSchaft.s = 0

                            'Holzkennwerte:
                            M14.Para.VM.VMKopf.ROH_Mat = M14.Para.Holz1.MatProp.charWerte.ROH
                            M14.Para.VM.VMSchaft.ROH_Mat = 0
                            M14.Para.VM.VMSpitze.ROH_Mat = M14.Para.Holz2.MatProp.charWerte.ROH
                            M14.Para.VM.VMKopf.k_mod = M14.Ergebnisse.k_mod1_q
                            M14.Para.VM.VMSchaft.k_mod = 0
                            M14.Para.VM.VMSpitze.k_mod = M14.Ergebnisse.k_mod2_q
                            M14.Para.VM.VMKopf.GAMMA_M_Mat = M14.Para.Holz1.MatProp.charWerte.GAMMA_M
                            M14.Para.VM.VMSchaft.GAMMA_M_Mat = 1
                            M14.Para.VM.VMSpitze.GAMMA_M_Mat = M14.Para.Holz2.MatProp.charWerte.GAMMA_M
                            'MatID
                            M14.Para.VM.VMKopf.MatID = M14.Para.Holz1.MatProp.charWerte.MatIndex
                            M14.Para.VM.VMSchaft.MatID = 9999
                            M14.Para.VM.VMSpitze.MatID = M14.Para.Holz2.MatProp.charWerte.MatIndex
                        End If
                    Else
                        'erster Aussenüberstand:
                        L_erf = CSng(Min(M14.Para.Stahl.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Stahl.h / Sin(ALFA_Sr_RAD_Ang)) + Max(4 * CurVM.d_1, IIf(M14.Eingabe.ALFA_Sr_GRAD = 90, 0, (8 * CurVM.d_1) / Cos(ALFA_Sr_RAD_Ang))))
                        'Bauteilhöhe(konstruktiv)
                        b = CSng(Min(M14.Para.Stahl.t / Cos(ALFA_Sr_RAD_Ang), 0.5 * M14.Para.Stahl.h / Sin(ALFA_Sr_RAD_Ang)) + Min(M14.Para.Holz1.t / Cos(ALFA_Sr_RAD_Ang) - 4 * CurVM.d_1, 0.5 * M14.Para.Holz1.h / Sin(ALFA_Sr_RAD_Ang)))

                        'Bauteilüberstaende:
                        M14.Para.VM.VMKopf.s = 0
                        ' Steel part with more than one timber part: head and middle parts lie in
                        ' steel and the tip in Holz1, and b keeps 4 * d_1 of Holz1 beyond the tip.
                        M14.Para.VM.VMSchaft.s = 0
                        M14.Para.VM.VMSpitze.s = CSng(CurVM.l_s - M14.Para.Stahl.t / Cos(ALFA_Sr_RAD_Ang))
                        'Holzkennwerte:
                        M14.Para.VM.VMKopf.ROH_Mat = 0
                        M14.Para.VM.VMSchaft.ROH_Mat = 0
                        M14.Para.VM.VMSpitze.ROH_Mat = M14.Para.Holz1.MatProp.charWerte.ROH
                        M14.Para.VM.VMKopf.k_mod = 0
                        M14.Para.VM.VMSchaft.k_mod = 0
                        M14.Para.VM.VMSpitze.k_mod = M14.Ergebnisse.k_mod1_q
                        M14.Para.VM.VMKopf.GAMMA_M_Mat = GAMMA_Steel
                        M14.Para.VM.VMSchaft.GAMMA_M_Mat = GAMMA_Steel
                        M14.Para.VM.VMSpitze.GAMMA_M_Mat = M14.Para.Holz1.MatProp.charWerte.GAMMA_M
                        M14.Para.VM.VMKopf.MatID = 1000
                        M14.Para.VM.VMSchaft.MatID = 1000
                        M14.Para.VM.VMSpitze.MatID = M14.Para.Holz1.MatProp.charWerte.MatIndex
                    End If
                End If
        End Select


        ' Final fit check for every branch: l_s must lie between L_erf and b.
        If CurVM.l_s < L_erf Or CurVM.l_s > b Then
            Return False
        End If
        ' 90-degree screws act in shear. The connection goes to the M03 routine with the member
        ' k_mod values set from the governing KLED, and M03's design resistance becomes R_90d.
        If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
            Dim M03 As StatikM03_Berechnung.Statik_M03
            M03.Connection = M14.Para
            ' With timber under the head, M03's Holz1 is the member under the head. With steel
            ' under the head, only Holz2 is handed over, as M03's Holz1. For multi-part members,
            ' Holz3 is the far part and gets member 1's k_mod.
            If M14.Eingabe.nBauteile = 1 Then
                If M14.Eingabe.RichtungVH Then
                    If M14.Eingabe.VerstaerkungHolz Then
                        If M14.Ergebnisse.SchraubeDurchgehend Then
                            M03.Connection.Holz1.MatProp.k_mod = M14.Ergebnisse.k_mod1_q
                            M03.Connection.Holz2.MatProp.k_mod = M14.Ergebnisse.k_mod2_q
                            M03.Connection.Holz3.MatProp.k_mod = M14.Ergebnisse.k_mod1_q
                        Else
                            M03.Connection.Holz1 = M14.Para.Holz1
                            M03.Connection.Holz2 = M14.Para.Holz2
                            M03.Connection.Holz1.MatProp.k_mod = M14.Ergebnisse.k_mod1_q
                            M03.Connection.Holz2.MatProp.k_mod = M14.Ergebnisse.k_mod2_q
                        End If
                    Else
                        M03.Connection.Holz1 = M14.Para.Holz2
                        M03.Connection.Holz1.MatProp.k_mod = M14.Ergebnisse.k_mod2_q
                    End If
                Else
                    M03.Connection.Holz1 = M14.Para.Holz2
                    M03.Connection.Holz2 = M14.Para.Holz1
                    M03.Connection.Holz1.MatProp.k_mod = M14.Ergebnisse.k_mod2_q
                    M03.Connection.Holz2.MatProp.k_mod = M14.Ergebnisse.k_mod1_q
                End If
            Else
                M03.Connection.Holz1.MatProp.k_mod = M14.Ergebnisse.k_mod1_q
                M03.Connection.Holz2.MatProp.k_mod = M14.Ergebnisse.k_mod2_q
                M03.Connection.Holz3.MatProp.k_mod = M14.Ergebnisse.k_mod1_q
            End If

            M03.Connection.VM.ALFA_VM_GRAD = 90
            Call StatikM03_BerechnungObj.ScherkraftBerechnungM03_ForSelectedScrew(M03, CurVM)
            ' After the call M14.Para takes the M03 connection, so it holds the member assignments
            ' made above for M03 as well as M03's results such as R_ges. A zero R_d rejects the
            ' screw.
            M14.Para = M03.Connection
            If M14.Para.R_ges.R_d = 0 Then Return False
            M14.Ergebnisse.R_90d = M14.Para.R_ges.R_d
        Else
            ' Inclined screws act axially: R_90d comes from the withdrawal resistance R_axd, which
            ' the routines below compute into MainParas, so MainParas is set to this screw first.
            ' Only group 5 is handled here; for groups 4 and 6, R_90d keeps its earlier value.
            M14.Para.VM.MainParas = CurVM

            Select Case M14.Para.VM.VM_Grp
                Case 5

                    ' Each part's effective length is capped by CurVM.bKopf for the head and by
                    ' CurVM.b for the middle and tip parts.
                    M14.Para.VM.VMKopf.L_ef = Min(M14.Para.VM.VMKopf.s, CurVM.bKopf)
                    M14.Para.VM.VMSpitze.L_ef = Min(M14.Para.VM.VMSpitze.s, CurVM.b)
                    M14.Para.VM.VMSchaft.L_ef = Min(M14.Para.VM.VMSchaft.s, CurVM.b)

                    ' SPAX parts get ALFA 90 and BETA 45, and the other listed IDs only BETA 90.
                    ' Unlisted IDs keep the angles already in Para.
                    Select Case CurVM.VM_ID
                        Case 472 'SPAX
                            'Schraubenwinkel
                            M14.Para.VM.VMKopf.ParaWT.ALFA_Grad = 90
                            M14.Para.VM.VMKopf.ParaWT.BETA_Grad = 45
                            M14.Para.VM.VMSchaft.ParaWT.ALFA_Grad = 90
                            M14.Para.VM.VMSchaft.ParaWT.BETA_Grad = 45
                            M14.Para.VM.VMSpitze.ParaWT.ALFA_Grad = 90
                            M14.Para.VM.VMSpitze.ParaWT.BETA_Grad = 45
                        Case 514, 600, 614, 620, 681, 695
                            'Schraubenwinkel
                            M14.Para.VM.VMKopf.ParaWT.BETA_Grad = 90
                            M14.Para.VM.VMSchaft.ParaWT.BETA_Grad = 90
                            M14.Para.VM.VMSpitze.ParaWT.BETA_Grad = 90
                    End Select

                    'Ausknickungmöglichkeit?
                    If M14.Eingabe.nVM > 1 Then
                        ' With more than one screw per position, every part is flagged with Druck
                        ' for the R_ax routines.
                        M14.Para.VM.VMKopf.Druck = True
                        M14.Para.VM.VMSchaft.Druck = True
                        M14.Para.VM.VMSpitze.Druck = True
                    Else
                        M14.Para.VM.VMKopf.Druck = False
                        M14.Para.VM.VMSchaft.Druck = False
                        M14.Para.VM.VMSpitze.Druck = False
                    End If
                    ' Under DIN1052:2008-12 the general routine computes R_axd. Under any other
                    ' norm, only IDs 514 and 614 call an approval routine, and other IDs call none
                    ' here.
                    If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                        ' get_R_ax_Schraube reads the thickness of the member under the head.
                        M14.Para.VM.VMKopf.bBauteil = IIf(M14.Eingabe.RichtungVH, M14.Para.Holz1.t, M14.Para.Holz2.t)
                        Call get_R_ax_Schraube(M14.Para.VM)
                    Else
                        Select Case CurVM.VM_ID
                            Case 514 'TOX
                                Call StatikTechnicalApprovals.GTA514.GTA514_get_Rax(M14.Para.VM)
                            Case 614 'SOLLAVO
                                Call StatikTechnicalApprovals.GTA614.GTA614_get_Rax(M14.Para.VM)
                        End Select
                    End If
                    'Auszugsfestigkeit (2 Abscherfugen)
                    If M14.Eingabe.nBauteile = 1 Or (M14.Eingabe.nBauteile = 2 And M14.Ergebnisse.SchraubeDurchgehend) Then
                        ' Both branches give nVM times the sin(alpha) component of R_axd. Example:
                        ' nVM = 2, R_axd = 5 and alpha = 45 degrees give about 7.07.
                        M14.Ergebnisse.R_90d = CSng(M14.Eingabe.nVM * M14.Para.VM.MainParas.R_axd * Sin(M14.Eingabe.ALFA_Sr_RAD))
                    Else
                        M14.Ergebnisse.R_90d = CSng(M14.Eingabe.nVM * M14.Para.VM.MainParas.R_axd * Sin(M14.Eingabe.ALFA_Sr_RAD))
                    End If
                    ' A zero resistance rejects the screw, so later spacing divisions by R_90d are
                    ' only reached after a nonzero value from this path.
                    If M14.Ergebnisse.R_90d = 0 Then Return False
            End Select
        End If

        Return True
    End Function

End Class

' Modules 08 (notch reinforcement), 12 (bearing reinforcement) and 13 (screwed composite beam),
' Calculation as the forms call it, the report variables of the output classes and the screw panel check of Modul13.
Imports VMTreeVerwalten
Imports Ausgabe

Public Class ModulM08M12M13Tests

    ''' <summary>
    ''' As frm_Modul08.get_EingabeParameter fills it: GL24h 12 cm wide, notch to h_e = 0.75 h with
    ''' c = 5 cm and a vertical edge, NKL 1, LED 3, V_d = 20 kN.
    ''' </summary>
    Private Shared Function EingabeM08(ByVal h As Single) As StatikM08.StatikM08_Berechnung.Statik_Ausklinkung
        Dim AK As StatikM08.StatikM08_Berechnung.Statik_Ausklinkung
        With AK.Eingabe
            .b = 12 : .h = h : .h_e = 0.75 * h : .c = 5 : .eps = 90
            .MatIndex = 4 : .MatGrpIndex = 3 : .MatName = "Brettschichtholz GL 24h" : .MatFKL = "GL24h"
            .NKL = 1 : .LED = 3 : .NKL_Text = "1" : .LED_Text = "mittel"
            .V_d = 20
        End With
        Return AK
    End Function

    Private Shared Function BerechnungM08() As StatikM08.StatikM08_Berechnung
        Return New StatikM08.StatikM08_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF}
    End Function

    ''' <summary>TORDETRO, whose screws the notch check rates (frm_Modul08 serves it too).</summary>
    <Fact>
    Public Sub M08_Ausklinkung_HandwertUndAusgabe()
        Initialisieren("Modul08")
        DBCom.FIRM = "TORDETRO"
        Dim Ber = BerechnungM08()
        Dim AK = EingabeM08(30)
        Ber.Nachweis_Ausklinkung_ForAllScrews(AK)
        Dim Sr = Schraube("ASSY VG", 0.8, 24)
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(Sr).VM_Node.ImageIndex)

        Dim Aus As New StatikM08.StatikM08_Ausgabe With {.FIRM = "TORDETRO", .CurSachbearbeiter = Sachbearbeiter()}
        Aus.set_OutputVariablesM08(AK, Sr)
        ' By hand: k_90 = 6.5 / (√300 · (√(0.75·0.25) + 0.8·5/30·√(1/0.75 - 0.75²))) = 0.682,
        ' max_R_d = 0.8/1.3 · 0.25 · 12 · 22.5 / 1.5 = 27.69 kN >= V_d, R_d = 0.682 · 27.69 = 18.89 kN;
        ' F_t90d = 1.3 · 20 · (3·0.25² - 2·0.25³) = 4.06 kN. The screw reaches l_ef = 30 - 22.5 = 7.5 cm
        ' above the notch: R_axd = 0.8/1.3 · 1.0 · 0.8 · 7.5 = 3.69 kN, so 2 screws.
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("0.68", V("k_v"))
        Assert.Equal("27.69", V("max_R_d"))
        Assert.Equal("18.89", V("R_d"))
        Assert.Equal("4.06", V("F_t90d"))
        Assert.Equal("75", V("l_ef"))
        Assert.Equal("3.69", V("R_axd"))
        Assert.Equal("2", V("n_Sr"))
        Assert.Equal("2 x ASSY VG Senkkopf 8.0x240 (Art.-Nr. AVG08240)", V("Schraube"))
        Assert.Equal(", Tel 123", V("TelSB"))

        ' A notch face at 60° (h in mm): k_eps = 1 + 1.1 / (tan 60° · √(300 · tan 60°)) = 1.028.
        AK = EingabeM08(30)
        AK.Eingabe.eps = 60
        Ber.Nachweis_Ausklinkung_ForAllScrews(AK)
        Assert.Equal(1.028, AK.NW_Querschnitt.k_eps, 3)
    End Sub

    <Fact>
    Public Sub M08_QuerschnittVersagt_KeineSchraubeHilft()
        Initialisieren("Modul08")
        Dim AK = EingabeM08(20)
        BerechnungM08().Nachweis_Ausklinkung_ForAllScrews(AK)
        ' max_R_d = 0.8/1.3 · 0.25 · 12 · 15 / 1.5 = 18.46 kN < V_d = 20.
        Assert.Equal(18.46, AK.NW_Querschnitt.max_R_d, 2)
        Assert.All(VM_TreeVerwaltenClass.SrListe, Sub(s) Assert.Equal(1, s.VM_Node.ImageIndex))
    End Sub

    ''' <summary>
    ''' k_n by the kind of timber, for the classes the tables hold: solid softwood (Nadelholz, Kiefer,
    ''' Konstruktionsvollholz) 5.0, glulam 6.5. KVH C24 12/24 cm notched to h_e = 16 cm, c = 6 cm, NKL 2, LED 2.
    ''' </summary>
    <Fact>
    Public Sub M08_k_n_NachHolzart()
        Initialisieren("Modul08")
        For Each Fall In {(1, 0, 5.0), (3, 1, 5.0), (7, 12, 5.0), (4, 3, 6.5), (5, 4, 6.5), (6, 15, 6.5)}
            Dim AK = EingabeM08(24)
            AK.Eingabe.h_e = 16 : AK.Eingabe.c = 6 : AK.Eingabe.NKL = 2 : AK.Eingabe.LED = 2
            AK.Eingabe.MatIndex = Fall.Item1 : AK.Eingabe.MatGrpIndex = Fall.Item2
            BerechnungM08().Nachweis_Ausklinkung_ForAllScrews(AK)
            Assert.Equal(Fall.Item3, AK.NW_Querschnitt.k_n)
            ' By hand for KVH: k_90 = 5 / (√240 · (√(2/3·1/3) + 0.8·6/24·√(3/2 - 4/9))) = 0.477,
            ' R_d = 0.477 · 0.7/1.3 · 0.20 · 12 · 16 / 1.5 = 6.57 kN.
            If Fall.Item2 = 12 Then Assert.Equal(6.57, AK.NW_Querschnitt.R_d, 2)
        Next
    End Sub

    ''' <summary>
    ''' MELLENIA, whose notch check rates no screw: the calculation panel on the tree frm_Modul08 builds
    ''' for every firm but TORDETRO (VM_TreeInitialisieren, the catalogue's older layout). C24 12/24 cm
    ''' notched to h_e = 18 cm, c = 5 cm, V_d = 20 kN, permanent load.
    ''' </summary>
    <Fact>
    Public Sub M08_MELLENIA_BaumDesFormulars_KeineSchraubeBemessen()
        Initialisieren("")
        Call New VM_TreeVerwaltenClass(DBCom, Sprache).VM_TreeInitialisieren(New Windows.Forms.TreeView, "Modul08", "")
        Dim Sr = Schraube("ASSY VG", 0.8, 24)
        Assert.Equal("ASSY VG\Senkkopf\d=8mm\L=240mm", VM_TreeVerwaltenClass.SrListe(Sr).VM_Node.FullPath)
        Dim AK = EingabeM08(24)
        AK.Eingabe.MatIndex = 1 : AK.Eingabe.MatGrpIndex = 0 : AK.Eingabe.MatName = "Nadelholz" : AK.Eingabe.MatFKL = "C24"
        AK.Eingabe.LED = 1 : AK.Eingabe.LED_Text = "ständig"
        BerechnungM08().Nachweis_Ausklinkung_ForAllScrews(AK)
        ' By hand: k_90 = 5 / (√240 · (√(0.75·0.25) + 0.8·5/24·√(1/0.75 - 0.75²))) = 0.557,
        ' R_d = 0.557 · 0.6/1.3 · 0.20 · 12 · 18 / 1.5 = 7.41 kN; F_t90d = 1.3 · 20 · 0.156 = 4.06 kN.
        Assert.Equal(7.41, AK.NW_Querschnitt.R_d, 2)
        Assert.Equal(4.06, AK.SchraubenVerstaerkung.F_t90d, 2)
        Assert.All(VM_TreeVerwaltenClass.SrListe, Sub(s) Assert.Equal(1, s.VM_Node.ImageIndex))
    End Sub

    ''' <summary>
    ''' The same tree with the input language English and the output language German: the nodes name the
    ''' head form in English, the screw list (read by the report) in German.
    ''' </summary>
    <Fact>
    Public Sub M08_MELLENIA_Baum_EingabeEnglischAusgabeDeutsch()
        Initialisieren("")
        Call New VM_TreeVerwaltenClass(DBCom, New MyDBCom.Spracheinstellungen(DBCom, "GB", "D", "D")).VM_TreeInitialisieren(New Windows.Forms.TreeView, "Modul08", "")
        Dim Sr = Schraube("ASSY VG", 0.8, 24)
        Assert.Equal("ASSY VG\Countersunk head\d=8mm\L=240mm", VM_TreeVerwaltenClass.SrListe(Sr).VM_Node.FullPath)
        Assert.Equal("Senkkopf", VM_TreeVerwaltenClass.SrListe(Sr).Kopfform)
    End Sub

    ''' <summary>
    ''' As frm_Modul12.get_EingabeParameter fills it: GL24h 12/40 cm on a 12 x 10 cm intermediate
    ''' bearing (LagerTyp 2) with l_1 = 10 cm, NKL 1, LED 3.
    ''' </summary>
    Private Shared Function EingabeM12(ByVal V_d As Single) As StatikM12.StatikM12_Berechnung.Statik_M12
        Dim M12 As StatikM12.StatikM12_Berechnung.Statik_M12
        With M12.Input
            .bT = 12 : .hT = 40 : .bLager = 12 : .lLager = 10 : .dl_Lager = 0 : .L1 = 10
            .LagerTyp = 2 : .LagerText = "Zwischenauflager"
            .MatFKLIndex = 4 : .MatGrpIndex = 3 : .MatName = "Brettschichtholz GL 24h" : .MatFKL = "GL24h"
            .NKL = 1 : .LED = 3 : .NKL_Text = "1" : .LED_Text = "mittel"
            .V_d = V_d
        End With
        Return M12
    End Function

    <Fact>
    Public Sub M12_Auflagerverstaerkung_HandwertUndAusgabe()
        Initialisieren("Modul12")
        Dim Ber As New StatikM12.StatikM12_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "MELLENIA", .Statik_DIN_AnhangF_Obj = AnhangF}
        Dim M12 = EingabeM12(55)
        Ber.Nachweis_M12_ForAllScrews(M12)
        Dim Sr = Schraube("DoTec/MZS plus", 1, 20)
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(Sr).VM_Node.ImageIndex)

        Dim Aus As New StatikM12.StatikM12_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter()}
        Aus.set_OutputVariablesM12(M12, Sr)
        ' By hand: f_c90d = 0.8/1.3 · 0.27 = 0.1662, timber 1 · 12 · (10 + 3 + 3) · 0.1662 = 31.90;
        ' one screw R_axd = min(25/1.25; 0.8/1.3 · 1.05·(380/350)² · 19 · 1.0) = 14.47 (R_ki,d 15.3).
        ' One column fits the 12 cm width; two rows give 31.90 + 2 · 14.47 = 60.85 kN > 55.
        Assert.Equal(60.85, M12.Calcul.R_190d, 2)
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("2", V("n_Sr"))
        Assert.Equal("1", V("n_90"))
        Assert.Equal("60.85", V("R_90d"))
        Assert.Equal("89.72", V("R_290d")) ' 12 · (2 · 20 + 5) · 0.1662
        Assert.Equal("14.47", V("R_axd"))
        Assert.Equal("450", V("l_ef2"))
        Assert.Equal("TRUE", V("Einzellast"))
        Assert.Equal("2xDoTec/MZS plus Senkkopf 10.0x200 gem.  (Art.-Nr. DMZ10200)", V("Schraube"))
        ' 10x300: R_axd = min(25/1.25; 0.8/1.3 · 1.238 · 29 · 1.0) = 20 kN, so R_ki,d = 15.3 kN governs per screw.
        Aus.set_OutputVariablesM12(M12, Schraube("DoTec/MZS plus", 1, 30))
        Assert.Equal("20.00", V("R_axd"))
        Assert.Equal("15.30", V("R_Srd"))
    End Sub

    <Fact>
    Public Sub M12_LastUeberZweiReihen_SchraubeUngeeignet()
        Initialisieren("Modul12")
        Dim M12 = EingabeM12(70)
        Dim Ber As New StatikM12.StatikM12_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "MELLENIA", .Statik_DIN_AnhangF_Obj = AnhangF}
        Ber.Nachweis_M12_SelectedScrew(VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 1, 20)), M12)
        ' Only two rows fit the 10 cm bearing: 60.85 kN stays below 70.
        Assert.Equal(0, M12.Calcul.n)
        Ber.Nachweis_M12_ForAllScrews(M12)
        Assert.All(VM_TreeVerwaltenClass.SrListe, Sub(s) Assert.Equal(1, s.VM_Node.ImageIndex))
    End Sub

    ''' <summary>
    ''' End bearing (LagerTyp 1) far from the beam end, l_1 = 150 cm >= l_A + 2·h: GL24h 14/60 cm on a
    ''' 12 x 20 cm bearing 5 cm from the end, V_d = 80 kN, screw DoTec/MZS plus 10x200. The form keeps its
    ''' record between runs, so the same input must give the same result on a fresh record as after a run
    ''' of softwood C24, whose group gets another raised k_c90.
    ''' </summary>
    <Fact>
    Public Sub M12_Endauflager_GL24h_ErgebnisUnabhaengigVomVorigenLauf()
        Initialisieren("Modul12")
        Dim Ber As New StatikM12.StatikM12_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "MELLENIA", .Statik_DIN_AnhangF_Obj = AnhangF}
        Dim Sr = VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 1, 20))
        Dim GL24h = EingabeM12(80).Input
        With GL24h
            .bT = 14 : .hT = 60 : .bLager = 12 : .lLager = 20 : .dl_Lager = 5 : .L1 = 150
            .LagerTyp = 1 : .LagerText = "Endauflager"
        End With
        Dim Frisch As StatikM12.StatikM12_Berechnung.Statik_M12
        Frisch.Input = GL24h
        Ber.Nachweis_M12_SelectedScrew(Sr, Frisch)
        ' By hand: glulam gets k_c90 = 1.75 on the full bearing length 20; f_c90d = 0.8/1.3 · 0.27 =
        ' 0.1662, timber 1.75 · 12 · (20 + 3 + 3) · 0.1662 = 90.72 kN, one screw R_axd = 0.8/1.3 ·
        ' 1.05·(380/350)² · 19 · 1.0 = 14.47 kN; the tip plane governs: one row 14 · (20 + 7.5) · 0.1662
        ' = 63.98 kN, two rows a_1 = 15 cm apart 14 · (20 + 15 + 7.5) · 0.1662 = 98.86 kN > 80.
        Assert.Equal(1.75, Frisch.Calcul.k_c90)
        Assert.Equal(20, Frisch.Calcul.cal_lLager)
        Assert.Equal(2, Frisch.Calcul.n)
        Assert.Equal(98.86, Frisch.Calcul.R_90d, 2)

        ' The same record after a run of softwood C24 (raised to k_c90 = 1.5), then the GL24h input again.
        Dim Nachher As StatikM12.StatikM12_Berechnung.Statik_M12
        Nachher.Input = GL24h
        Nachher.Input.MatFKLIndex = 1 : Nachher.Input.MatGrpIndex = 0 : Nachher.Input.MatName = "Nadelholz" : Nachher.Input.MatFKL = "C24"
        Ber.Nachweis_M12_SelectedScrew(Sr, Nachher)
        Assert.Equal(1.5, Nachher.Calcul.k_c90)
        Nachher.Input = GL24h
        Ber.Nachweis_M12_SelectedScrew(Sr, Nachher)
        Assert.Equal({Frisch.Calcul.k_c90, Frisch.Calcul.cal_lLager, Frisch.Calcul.R_90d}, {Nachher.Calcul.k_c90, Nachher.Calcul.cal_lLager, Nachher.Calcul.R_90d})
        Assert.Equal(Frisch.Calcul.n, Nachher.Calcul.n)
    End Sub

    ''' <summary>
    ''' k_c90 by the kind of timber at the end bearing of the test above, for the classes the tables hold:
    ''' solid softwood (Nadelholz, Kiefer, Konstruktionsvollholz) 1.5, glulam 1.75.
    ''' </summary>
    <Fact>
    Public Sub M12_Endauflager_kc90_NachHolzart()
        Initialisieren("Modul12")
        Dim Ber As New StatikM12.StatikM12_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "MELLENIA", .Statik_DIN_AnhangF_Obj = AnhangF}
        For Each Fall In {(1, 0, 1.5F), (3, 1, 1.5F), (7, 12, 1.5F), (4, 3, 1.75F), (5, 4, 1.75F), (6, 15, 1.75F)}
            Dim M12 = EingabeM12(80)
            With M12.Input
                .bT = 14 : .hT = 60 : .bLager = 12 : .lLager = 20 : .dl_Lager = 5 : .L1 = 150 : .LagerTyp = 1
                .MatFKLIndex = Fall.Item1 : .MatGrpIndex = Fall.Item2
            End With
            Ber.Nachweis_M12_SelectedScrew(VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 1, 20)), M12)
            Assert.Equal(Fall.Item3, M12.Calcul.k_c90)
            ' By hand for KVH: 1.5 · 12 · (20 + 3 + 3) · 0.8/1.3 · 0.25 = 72.00 kN and two screws
            ' 2 · 0.8/1.3 · 1.05 · 19 · 1.0 = 24.55 kN.
            If Fall.Item2 = 12 Then Assert.Equal(96.55, M12.Calcul.R_190d, 2)
        Next
    End Sub

    ''' <summary>
    ''' As frm_Modul13.get_EingabeParameter fills it: GL24h 12/12 cm (part 0, screw heads) on GL24h
    ''' 12/24 cm (part 1), screws at 90°, span 4 m, g = 1 and q kN/m (Var_Bem 0), NKL 1, LED 3.
    ''' </summary>
    Private Shared Function EingabeM13(ByVal LK As LastfallKombination.LastfallKombinationClass, ByVal q As Single) As StatikM13.StatikM13_Berechnung.StatikM13
        Dim M13 As StatikM13.StatikM13_Berechnung.StatikM13
        ReDim M13.QuerschnittsWerte_t0.TQS(1)
        ReDim M13.Spannungen_t0(1)
        M13.ScherVerbindung.Connection.V_Typ = "HH"
        For qs As Integer = 0 To 1
            With M13.QuerschnittsWerte_t0.TQS(qs)
                .QGeo.b = 12
                .QGeo.h = If(qs = 0, 12, 24)
                .QGeo.QuerschnittsID = 1
                .z0i = If(qs = 0, 24 + .QGeo.h / 2, .QGeo.h / 2)
                .SelMat.Mat.Index = 3 : .SelMat.Mat.IndexTabM1 = 1 : .SelMat.Mat.IndexTabM2 = 1 : .SelMat.Mat.Name = "Brettschichtholz GL 24h"
                .SelMat.FKL_ID = 4 : .SelMat.NameFKL = "GL24h"
                .VM.VM_ParaM03.ALFA_VM_GRAD = 90
                .VM.VM_ParaM03.ALFA_VM_RAD = CSng(Math.PI / 2)
                .VM.VM_ParaM03.VM_Grp = 5
                .VM.VM_ParaM03.MainParas.VM_ID = 614
                .VM.VM_ParaM03.von1zu2 = True
            End With
        Next
        With M13.Eingabe
            .Var_AlfaVM = 90 : .TopToBottom = True
            .L_Sys = 400 : .g = 0.01 : .q1 = q / 100
            .IndexNKL = 1 : .NKL_Text = "1" : .IndexLED = 3 : .LED_Text = "mittel"
        End With
        M13.QuerschnittsWerte_t0.QuerschnittID = 103
        ReDim LK.EinzelLastfall(2)
        For i As Integer = 1 To 2
            LK.EinzelLastfall(i).ID_LF = i - 1
            LK.EinzelLastfall(i).KLED = If(i = 1, 1, M13.Eingabe.IndexLED)
            ReDim LK.EinzelLastfall(i).SG(1, StatikVV.Statik_VV.AnzIntervalle)
        Next
        ReDim StatikVV.Statik_SystemDefinition.StatischesSystem.Staebe(1)
        M13.QuerschnittsWerte_t0.L_ef = M13.Eingabe.L_Sys
        Return M13
    End Function

    ''' <summary>As ModulInitialisierenClass.getNewFrmMod13 joins them, with its own module 03 calculation.</summary>
    Private Shared Function BerechnungM13() As StatikM13.StatikM13_Berechnung
        Dim M03 As New StatikM03.StatikM03_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "MELLENIA", .MBox = AnhangF.MBox, .Statik_DIN_AnhangF_Obj = AnhangF}
        Return New StatikM13.StatikM13_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF, .StatikM03_BerechnungObj = M03,
            .LastfallKombinationObj = New LastfallKombination.LastfallKombinationClass With {.Statik_DIN_AnhangF_Obj = AnhangF}}
    End Function

    <Fact>
    Public Sub M13_Verbundtraeger_HandwertUndAusgabe()
        Initialisieren("Modul13")
        Dim Ber = BerechnungM13()
        Dim M13 = EingabeM13(Ber.LastfallKombinationObj, 2)
        Ber.Nachweis_M13_ForAllScrews(M13, "Modul13")
        Dim Sr = Schraube("DoTec/MZS plus", 1, 20)
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(Sr).VM_Node.ImageIndex)

        Dim Aus As New StatikM13.StatikM13_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter()}
        Aus.set_OutputVariablesM13(M13, Sr, "Modul13")
        ' By hand: M_d = 1.35 · 1 · 4²/8 + 1.5 · 2 · 4²/8 = 8.70 kNm (k_mod 0.8).
        ' Per screw (DIN 1052, not predrilled, glulam embedded as solid timber): f_hk = 0.082 · 380 ·
        ' 10^-0.3 = 15.62 N/mm², R_d = √(2 · 3.6/1.1 · 0.8 · 1.562/1.3 · 1.0) + 0.25 · R_axd = 2.51 +
        ' 0.25 · 6.86 = 4.22 kN, with f_1k = 1.05 · (380/350)² = 1.24 kN/cm² and the head side
        ' R_axk = 1.24 · 1.0 · 9 cm = 11.14 kN (the tip's 10 cm give 12.38), R_axd = 0.8/1.3 · 11.14
        ' = 6.86 kN: the screw sits sVM = 12 - 20/2 = 2 cm deep, and the shear calculation gets that
        ' setting depth (8 cm in the lower part without it). A full thread has no head pull-through.
        Assert.Equal(870, M13.Spannungen_t0(0).Md, 0)
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("4.22", V("R_hord1_t0"))
        Assert.Equal({"1.24", "0.00", "11.14", "6.86"}, {V("f_1k"), V("f_2k"), V("R_axk"), V("R_axd")})
        Assert.Equal("0.80", V("k_mod_M1_t0"))
        Assert.Equal("1", V("n90"))
        Assert.Equal("100.0", V("eVM1")) ' start spacing L/4, enough here
        Assert.Equal("1.33", V("zul_w1"))
        Assert.Equal("DoTec/MZS plus Senkkopf 10.0x200 gem.  (Art.-Nr. DMZ10200), e[TIEF]Sr[/TIEF] = 100.0cm", V("Schrauben"))
        Assert.Equal("Muster", V("NameSB"))
    End Sub

    ''' <summary>
    ''' As frm_Modul13_SOLLAVO.get_EingabeParameter fills it: GL24h 12/12 cm on GL24h 12/24 cm, screws at
    ''' 90°, span 4 m, g = 1 and q = 2 kN/m, NKL 1 (the SOLLAVO databases are not shipped, so the
    ''' calculation opens the MELLENIA ones).
    ''' </summary>
    <Fact>
    Public Sub M13Iso_Verbundtraeger_NettoquerschnittInDerAusgabe()
        Initialisieren("Modul13")
        Dim M13 As StatikM13.StatikM13_BerechnungIso
        With NormEinstellungen.NormEinstellungenClass.CurrentNorm
            M13 = New StatikM13.StatikM13_BerechnungIso("MELLENIA", "D", "D", "D", .NormKennung_TIMBER, .KennungNAD_EC5, .NormKennung_LOADS, .KennungNAD_EC1)
        End With
        With M13
            .TimberElementSub.Querschnittswerte.b = 12 : .TimberElementSub.Querschnittswerte.h = 24 : .TimberElementSub.Querschnittswerte.t_Fastener = 24
            .TimberElementTop.Querschnittswerte.b = 12 : .TimberElementTop.Querschnittswerte.h = 12 : .TimberElementTop.Querschnittswerte.t_Fastener = 12
            .MatKeyTimberElementSub = "3" : .FKLKeyTimberElementSub = "4"
            .MatKeyTimberElementTop = "3" : .FKLKeyTimberElementTop = "4"
            .MatKeyTimberElementLayer = "0" : .FKLKeyTimberElementLayer = "5"
            .NKL_ID = 1 : .NKL_Text = "NKL 1"
            .ExternalLoads(0) = 0.01 : .ExternalLoads(1) = 0.02
            .StandardLoadEffectsIndexList(0) = 201 : .StandardLoadEffectsIndexList(1) = 305 : .StandardLoadEffectsIndexList(2) = 305
            .TopToBottom = True : .AngleGRAD_Fasterner = 90 : .FastenerPosition = 2 : .L_Sys = 400
        End With
        ' The screws are rated as the full-thread type 614, as in M13_Verbundtraeger_HandwertUndAusgabe.
        For Each C In M13.MyConnectorList.ConnectorList
            C.VM_ID = 614
        Next
        M13.Nachweis_M13_ForAllScrews()
        Dim Sr = M13.MyConnectorList.ConnectorList.FindIndex(Function(c) c.KopfformID = "Zylinderkopf")
        Assert.True(M13.MyConnectorList.ConnectorList(Sr).VM_Okay)
        Dim V = M13.OutputObj.OutputVariablesM13(M13, Sr)
        ' By hand, 8x200 through the upper 12 cm into the lower part, 8 cm deep: A_n = 288 - 8 · 0.8
        ' = 281.6 cm², Iy_n = 13824 - (0.8 · 8³/12 + 8² · 6.4) = 13380.3 cm⁴ (hole centre 8 cm off the
        ' axis); the upper part loses 12 · 0.8 = 9.6 cm² and 0.8 · 12³/12 = 115.2 cm⁴.
        Assert.Equal({"288.0", "281.6", "13380.3"}, {V("A1"), V("An1"), V("Iyn1")})
        Assert.Equal({"134.4", "1612.8"}, {V("An2"), V("Iyn2")})
    End Sub

    <Fact>
    Public Sub M13_BiegespannungZuHoch_SchraubeUngeeignet()
        Initialisieren("Modul13")
        Dim Ber = BerechnungM13()
        ' q = 20 kN/m: even the rigid section 12/36 (W = 2592 cm³) is stressed to 6.27 kNm / 2592 cm³
        ' = 2.42 kN/cm² > f_md = 0.8 · 2.4/1.3 = 1.48, so no screw spacing helps.
        Dim M13 = EingabeM13(Ber.LastfallKombinationObj, 20)
        Ber.Nachweis_M13_ForAllScrews(M13, "Modul13")
        Assert.All(VM_TreeVerwaltenClass.SrListe, Sub(s) Assert.Equal(1, s.VM_Node.ImageIndex))
    End Sub

    ''' <summary>
    ''' The screw boxes of frm_Modul13 as SteuerelementeInitialisierenClass sets them up from Tab_M13_Controls:
    ''' the result panel (continueCheck of panel 4) stays disabled until a screw node fills all four.
    ''' </summary>
    <Fact>
    Public Sub M13_Schraubenfelder_GebenErgebnisErstMitSchraubeFrei()
        Initialisieren("")
        Dim Vorher = MainForms.ModulInitialisierenClass.CurModul
        Dim F As New System.Windows.Forms.Form
        Dim Felder = {"txt_SrTyp", "txt_Kopfform", "txt_dSr", "txt_lSr"}
        For Each Name In Felder
            F.Controls.Add(New MyControls.MyTextBox With {.Name = Name})
        Next
        Try
            MainForms.ModulInitialisierenClass.CurModul.CurForm = F
            MainForms.ModulInitialisierenClass.CurModul.TabName_Labels = ""
            MainForms.ModulInitialisierenClass.CurModul.TabName_Controls = "Tab_M13_Controls"
            Dim Init As New MainForms.SteuerelementeInitialisierenClass With {.DBCom = DBCom, .Sprache = Sprache}
            Init.SteuerelementeInitialisieren(Nothing)
            Dim Pruefung As SteuerelementeVerwalten.TextBoxVerwaltung = NeueTextBoxVerwaltung()
            Dim Frei = Function(Texte As String()) As Boolean
                           For i As Integer = 0 To 3
                               Dim Feld As MyControls.MyTextBox = F.Controls(Felder(i))
                               Feld.Text = Texte(i)
                               Pruefung.Check_InputTextBox(Feld)
                           Next
                           Return Pruefung.check_IfIndexGrpIsOK(4, Init.ColOfmyTextBoxes)
                       End Function
            Assert.Equal(4, Init.ColOfmyTextBoxes.Count)
            Assert.False(Frei({"", "", "", ""}))
            ' A type node fills the type alone.
            Assert.False(Frei({"DoTec/MZS plus", "", "", ""}))
            Assert.True(Frei({"DoTec/MZS plus", "Senkkopf", "d=10.0mm", "L=200mm"}))
        Finally
            MainForms.ModulInitialisierenClass.CurModul = Vorher
        End Try
    End Sub

    ''' <summary>
    ''' frm_Modul13 from the program's start: "Setztiefe vorgegeben" (opt21C) opens the depth box, and the
    ''' screw panel's calculation takes the depth typed. Set 3 cm deep (12/12 over 12/12 cm, q = 0.5 kN/m),
    ''' no countersunk screw is allowed and the cylinder head 8x200 is rated.
    ''' </summary>
    <Fact>
    Public Sub M13_Formular_SetztiefeVorgegeben()
        Dim Haupt = ModulFormularTests.Starten()
        Try
            Dim F = ModulFormularTests.Oeffnen(Haupt, "Modul13")
            Dim Feld = Function(Name As String) F.Controls.Find(Name, True).Single()
            CType(Feld("opt21C"), Windows.Forms.RadioButton).Checked = True
            Assert.True(Feld("txt_sSr").Enabled)
            Feld("txt_sSr").Text = "3"
            Feld("txt_hT2").Text = "12" : Feld("txt_q").Text = "0.5"
            CType(Feld("btn_P04"), Windows.Forms.RadioButton).PerformClick()
            Dim Nachweis As StatikM13.StatikM13_Berechnung.StatikM13 = F.GetType().GetField("NachweisM13", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F)
            Assert.Equal(3, Nachweis.Eingabe.sVM)
            Assert.Equal({1, 1, 0}, VM_TreeVerwaltenClass.SrListe.Select(Function(s) s.VM_Node.ImageIndex))
        Finally
            ModulFormularTests.Beenden(Haupt)
        End Try
    End Sub

End Class

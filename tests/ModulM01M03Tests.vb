' Modules 01 (insulation over rafters), 03 (timber shear joint) and 0303 (frame corner),
' Calculation as the forms call it, and the report variables of the output classes; the Modul01
' form as the program opens it.
Imports System.Windows.Forms
Imports MainForms
Imports VMTreeVerwalten
Imports Ausgabe
Imports StatikM0303
Imports StatikM03
Imports StatikM01

Public Class ModulM01M03Tests

    ''' <summary>
    ''' As frm_Modul0303.DatenSatzZuweisen fills it: GL24h beam 16/40 cm and column 16/h cm, all
    ''' angles 0, NKL 1, one load case with a moment difference of 30 kNm in LED 3.
    ''' </summary>
    Private Shared Function EingabeM0303(ByVal hStuetze As Single) As StatikM0303_Berechnung.StatikM0303
        Dim M As StatikM0303_Berechnung.StatikM0303
        ReDim M.LF(0)
        ReDim M.Binder.Nachweise(0)
        M.Binder.MatProp.Material.Index = 3
        M.Binder.MatProp.FKL.Index = 4
        M.Stuetze.MatProp = M.Binder.MatProp
        M.Binder.GeoProp.b = 16
        M.Binder.GeoProp.h_Rand = 40
        M.Stuetze.GeoProp.b = 16
        M.Stuetze.GeoProp.h_Rand = hStuetze
        M.NKL = 1
        M.LF(0).M_Links = 3000
        M.LF(0).KLED = 3
        M.LF(0).k_mod_Binder = AnhangF.get_kMod(3, 1, 3)
        M.LF(0).k_mod_Stuetze = M.LF(0).k_mod_Binder
        M.d1_Binder = 1
        Return M
    End Function

    Private Shared Function BerechnungM0303() As StatikM0303_Berechnung
        Return New StatikM0303_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .MBox = MBox, .Statik_DIN_AnhangF_Obj = AnhangF,
            .VM_IntitialisierenObj = New StatikVerbindungsmittelAllgemein.VerbindungsmittelInitialisieren(DBCom, Sprache)}
    End Function

    <Fact>
    Public Sub M0303_RahmenEcke_HebelarmUndSchraubenanzahl()
        Initialisieren("")
        Dim M = EingabeM0303(30)
        ' The result message box is closed if it shows.
        MitMeldung(Sub() BerechnungM0303().RahmenEckeDimensionieren(M))
        ' By hand: x_i = 30, start 30 - 5·d1 = 25; tau = 1.5·(3000/h)/(16·40) must stay below
        ' f_vd = 0.8·0.25/1.3 = 0.1538, so h >= 45.7 -> 46 cm.
        Assert.Equal(46.0F, M.ParaM0303.erf_xM_eff)
        ' DoTec/MZS plus 8x240 governs: R_axd = 0.8/1.3·1.15·(380/350)²·0.8·21.4/1.25 = 11.43 kN;
        ' F = 3000/46 = 65.2 kN, n = ceil(65.2 / (3·11.43)) = 2 on each plate.
        Assert.Equal(11.43, M.LF(0).ZD_PlatteInnen.F_axRd, 2)
        Assert.Equal(2, M.nZD_Innen)
        Assert.Equal(2, M.nZD_Aussen)
        ' A shear difference of 400 kN alone overloads the edge at every lever arm,
        ' 1.5·200/(16·40) = 0.47 > 0.1538: a message ends the search.
        M = EingabeM0303(30) : M.LF(0).V_Links = 200 : M.LF(0).V_Rechts = -200
        Assert.Contains("Hebelarm", MitMeldung(Sub() BerechnungM0303().RahmenEckeDimensionieren(M)))
    End Sub

    <Fact>
    Public Sub M0303_StuetzeZuSchmal_KeineSchraubePasst()
        Initialisieren("")
        ' (16 - 2.6)·sin 30° = 6.7 cm: no screw fits a 6 cm column, R_axd stays 0; a message ends
        ' the sizing.
        Dim M = EingabeM0303(6)
        Assert.Contains("Stütze", MitMeldung(Sub() BerechnungM0303().RahmenEckeDimensionieren(M)))
    End Sub

    ''' <summary>
    ''' As frm_Modul03.get_EingabeParameter fills it: timber-to-timber (HH), C24 6 cm
    ''' on C24 12 cm, screw at right angles to the joint, predrilled, NKL 1, LED 3.
    ''' </summary>
    Private Shared Function EingabeM03(ByVal V_d As Single) As StatikM03_Berechnung.Statik_M03
        Dim M03 As StatikM03_Berechnung.Statik_M03
        M03.Connection.VM.von1zu2 = True
        M03.Connection.VM.ALFA_VM_GRAD = 90
        M03.Connection.VM.Vorgebohrt = True
        M03.Connection.ScherflaechenMultiplikator = 1
        M03.Connection.V_Typ = "HH"
        M03.V_d = V_d
        M03.LED = 3
        M03.NKL = 1
        M03.Connection.Holz1.MatProp.Material.Index = 0
        M03.Connection.Holz1.MatProp.FKL.Index = 1
        M03.Connection.Holz1.MatProp.FKL.Name = "C24"
        M03.Connection.Holz2 = M03.Connection.Holz1
        M03.Connection.Holz1.t = 6
        M03.Connection.Holz2.t = 12
        M03.Connection.Holz2.VM_Schaft = True
        M03.Connection.VM.VM_Grp = 5
        Return M03
    End Function

    Private Shared Function BerechnungM03() As StatikM03_Berechnung
        Return New StatikM03_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = DBCom.FIRM, .MBox = MBox, .Statik_DIN_AnhangF_Obj = AnhangF}
    End Function

    <Fact>
    Public Sub M03_HolzHolz_HandwertUndAusgabe()
        Initialisieren("Modul03")
        Dim Ber = BerechnungM03()
        Dim M03 = EingabeM03(2)
        Ber.Nachweis_M03_ForAllScrews(M03)
        Dim Sr = Schraube("DoTec/MZS plus", 0.8, 16)
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(Sr).VM_Node.ImageIndex)
        ' By hand: f_hk = 0.082·(1 - 0.08)·350 = 26.4 N/mm², f_hd = 0.8·2.64/1.3 = 1.625 kN/cm²,
        ' M_yd = 2.0/1.1 kNcm: R_d = sqrt(2·1.818·1.625·0.8) = 2.17 kN. Rope effect (DIN 1052 12.8,
        ' VM_ID 681): the head side holds l_ef = 5 cm, R_axd = 0.8/1.3·1.15·0.8·5 = 2.83 kN, so
        ' R_d = 2.17 + 0.25·2.83 = 2.88 kN and 2/2.88 = 0.69.
        Assert.Equal(2.88, VM_TreeVerwaltenClass.SrListe(Sr).R_d, 2)
        ' A reinforcement of C24 is predrilled as the members are (VM_ID 620, a type without rules
        ' of its own): a1 = (3 + 2·cos 0)·d = 4 cm, not (5 + 7·cos 0)·d = 9.6 cm.
        Dim MV = EingabeM03(2) : MV.Connection.VerstaerkungVorh = True : MV.Connection.Verstaerkung = MV.Connection.Holz1
        Dim VG = VM_TreeVerwaltenClass.SrListe(Sr) : VG.VM_ID = 620
        Ber.Nachweis_M03_ForSelectedScrew(MV, VG)
        Assert.Equal(4.0, MV.aVM_V.a1, 3)

        Dim Aus As New StatikM03_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter()}
        M03 = EingabeM03(2)
        Aus.set_OutputVariablesM03(M03, Sr)
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("1 x DoTec/MZS plus Senkkopf 8.0x160 gem.  (Art.-Nr. DMZ08160)", V("Schraube"))
        Assert.Equal("2.64", V("f_h1k"))
        Assert.Equal("1.62", V("f_h1d"))
        Assert.Equal("2.17", V("R_6d"))
        Assert.Equal("0.71", V("dR_d"))
        Assert.Equal("2.88", V("R_d"))
        Assert.Equal("0.69", V("FlaD_zu_RlaD"))
        Assert.Equal("6.0", V("t1"))
        Assert.Equal("Muster", V("NameSB"))
        Assert.Equal("DIN1052:2008-12", V("CodeTimber"))
        ' A firm that names fasteners by their tree path prints the plain name of a nail without a node.
        Ber.FIRM = "PRIROTO" : Aus.StatikM_Berechnung_Obj = Ber
        VM_TreeVerwaltenClass.SrListe(Sr).VM_Grp = 4 : VM_TreeVerwaltenClass.SrListe(Sr).VM_Node = Nothing
        Aus.set_OutputVariablesM03(EingabeM03(2), Sr)
        Assert.Equal(VM_TreeVerwaltenClass.SrListe(Sr).VM_Name, AusgabeKonstruktor.OutputVariables("Schraube"))
    End Sub

    <Fact>
    Public Sub M03_LastUeberTragfaehigkeit_SchraubeUngeeignet()
        Initialisieren("Modul03")
        Dim M03 = EingabeM03(3)
        BerechnungM03().Nachweis_M03_ForAllScrews(M03)
        Assert.Equal(1, VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 0.8, 16)).VM_Node.ImageIndex)
        ' Under its minimum thickness of 3 cm, t1 = 2.5 cm refuses the 8 mm screw at a load it holds.
        M03 = EingabeM03(1)
        M03.Connection.Holz1.t = 2.5 : M03.Connection.Holz2.t = 20
        BerechnungM03().Nachweis_M03_ForAllScrews(M03)
        Assert.Equal(1, VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 0.8, 16)).VM_Node.ImageIndex)
        ' Set 2 cm deep (C24 8 on 16 cm, 0.5 kN), only the cylinder head 8x200 may be rated.
        M03 = EingabeM03(0.5) : M03.Connection.VM.Setztiefe = 2 : M03.Connection.Holz1.t = 8 : M03.Connection.Holz2.t = 16
        BerechnungM03().Nachweis_M03_ForAllScrews(M03)
        Assert.Equal({1, 1, 1, 1, 0}, VM_TreeVerwaltenClass.SrListe.Select(Function(s) s.VM_Node.ImageIndex))
    End Sub

    ''' <summary>
    ''' As frm_Modul03_SOLLAVO.get_EingabeParameter fills it (the SOLLAVO databases are not shipped,
    ''' so the MELLENIA ones are opened): GL24h 6 cm on GL24h 12 cm, a 0.5 cm plate of S235,
    ''' V_Ed = 1 kN, NKL 1, LED 3, first timber-timber, then with the plate on the same object.
    ''' </summary>
    <Fact>
    Public Sub M03Iso_Stahlblech_AxialwerteJeVerbindungstyp()
        Initialisieren("Modul03")
        Dim M03 As StatikM03_BerechnungIso
        With NormEinstellungen.NormEinstellungenClass.CurrentNorm
            M03 = New StatikM03_BerechnungIso("MELLENIA", "D", "D", "D", .NormKennung_TIMBER, .KennungNAD_EC5, .NormKennung_LOADS, .KennungNAD_EC1)
        End With
        With M03
            .MatKeyTimberElement1 = "3" : .FKLKeyTimberElement1 = "4" : .MatKeyTimberElement2 = "3" : .FKLKeyTimberElement2 = "4"
            .TimberElement1.Querschnittswerte.b = 6 : .TimberElement1.Querschnittswerte.t_Fastener = 6
            .TimberElement2.Querschnittswerte.b = 12 : .TimberElement2.Querschnittswerte.t_Fastener = 12
            .SteelPlate.Querschnittswerte.t_Fastener = 0.5 : .SteelPlate.f_yk = 23.5
            .ShearConnection.von1zu2 = True : .ShearConnection.ShearPlaneMultiplicator = 1
            .V_Ed = 1 : .My_NKL_ID = 1 : .My_KLED_ID = 3
        End With
        ' The screws are rated as the SOLLAVO type 472.
        For Each C In M03.MyConnectorList.ConnectorList
            C.VM_ID = 472
        Next
        Dim Sr = M03.MyConnectorList.ConnectorList(0)
        ' Timber-timber gives axial values. With the plate between the parts the first screw fails
        ' its length check, and with plates on both sides no axial value is counted: neither keeps
        ' a value of the run before.
        For Each Typ In {"HSH", "SHS"}
            M03.ShearConnection.ConnectionTyp = "HH"
            M03.Nachweis_M03_ForAllScrews()
            Assert.NotEqual(0.0F, Sr.AxialLoadCapacity.R_ax_cd)
            M03.ShearConnection.ConnectionTyp = Typ
            M03.Nachweis_M03_ForAllScrews()
            Assert.Equal({0.0F, 0.0F}, {Sr.AxialLoadCapacity.R_ax_td, Sr.AxialLoadCapacity.R_ax_cd})
        Next
    End Sub

    ''' <summary>The minimum thickness check takes glulam GL 24c and GL 28h as it takes GL 24h: 6 cm hold the 8 mm screw.</summary>
    <Fact>
    Public Sub M03_GL24cUndGL28h_SchraubeGeeignet()
        Initialisieren("Modul03")
        For Each Fall In {(4, 5), (15, 6)}
            Dim M03 = EingabeM03(1)
            M03.Connection.Holz1.MatProp.Material.Index = Fall.Item1 : M03.Connection.Holz1.MatProp.FKL.Index = Fall.Item2
            M03.Connection.Holz2.MatProp = M03.Connection.Holz1.MatProp
            BerechnungM03().Nachweis_M03_ForAllScrews(M03)
            Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 0.8, 16)).VM_Node.ImageIndex)
        Next
    End Sub

    ''' <summary>
    ''' As frm_Modul01_DIN.get_EingabeParameter fills it: gable roof 30°, 100 m², rafters 6 m at
    ''' 80 cm, ridge 8 m, wind zone 2 inland, snow zone 2 at 300 m, roofing 550 N/m²,
    ''' insulation d_Dae not pressure-resistant, counter battens 60/40 (strength class 5), screws at 60°.
    ''' </summary>
    Private Shared Function EingabeM01(ByVal d_Dae As Single) As StatikM01_Berechnung.StatikM01
        Dim M01 As StatikM01_Berechnung.StatikM01
        With M01.Eingabe
            .hFirst = 8
            .hID = 1
            .HuNN1000 = True
            .WLZ = 2
            .StandortID = 1
            .DN_Grad = 30
            .e_Sp = 80
            .L_Sp = 600
            .A_Dach = 100 * 10000
            .SattelDach = True
            .g = 0.55
            .d_Dae = d_Dae
            .tUK1 = 2.4
            .EinSchraubWinkel_GRAD = 60
            .MatGLisNH = True
            .bGL = 6
            .hGL = 4
            .MatIndexGL = 5
            .MatIndexSp = 5
        End With
        M01.Berechnung.Schnee.DF_1.ALFA_Grad = 30
        M01.Berechnung.Schnee.A = 300
        M01.Berechnung.Schnee.Zone = "2"
        StatikDIN1055.Statik_DIN1055_T5.get_Schneelast_DIN1055T5_2005(M01.Berechnung.Schnee)
        Return M01
    End Function

    Private Shared Function BerechnungM01() As StatikM01_Berechnung
        Return New StatikM01_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .MBox = MBox, .Statik_DIN_AnhangF_Obj = AnhangF}
    End Function

    <Fact>
    Public Sub M01_Aufsparrendaemmung_HandwertUndAusgabe()
        Initialisieren("Modul01")
        Dim Ber = BerechnungM01()
        Dim M01 = EingabeM01(12)
        Ber.Nachweis_M01_ForAllScrews(M01, 0, 0, "")
        Dim Sr = Schraube("DoTec MZS Duo", 0.8, 30)
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(Sr).VM_Node.ImageIndex)
        ' By hand, crossed pair at 60°: tension R_axd = 0.9/1.3·1.225/1.083·0.8·4.62 = 2.89 kN
        ' (k_mod 0.9, head thread in the 4 cm batten). Combination 0.9 g + 1.5 wind suction
        ' (q.p = 0.00209, q.s = -0.0073 kN/cm) loads the batten 60/40 (f_mk 24 N/mm²) with
        ' M = q.s·55²/8 + Q·55/2 = 21.8 kNcm at a spacing of 110 (Q = 0.895 kN):
        ' 21.8/13.87/2.4·1.3/0.9 = 0.95; at 115 it is 1.04. Two screws per 110 cm over
        ' 100 m²/0.8 m + 2·6 m = 137 m of batten: 2·ceil(13700/110) = 250; shown per screw 55 cm.
        Assert.Equal("Anordnung 1: e_Sr=55cm, n_Sr=250", VM_TreeVerwaltenClass.SrListe(Sr).ToolTipText)

        Dim Aus As New StatikM01_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter()}
        Aus.set_OutputVariablesM01(M01, Sr, "Haus")
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("55", V("eSr"))
        Assert.Equal("250", V("nSr60"))
        Assert.Equal("250", V("nSr"))
        Assert.Equal("1", V("VarID"))
        Assert.Equal("60", V("SrWinkel"))
        Assert.Equal("137", V("lfdmGL"))
        Assert.Equal("120", V("dDae"))
        Assert.Equal("550", V("g"))
        Assert.Equal("FALSE", V("Druckfest"))
        Assert.Equal("(MZSD08300)", V("ArtNr"))
        ' Pressure-resistant (E 5, sigma_10 1 N/mm²): the screw at 90° holds the edge zone's suction
        ' q.s = -0.01198 kN/cm, R_axd = 0.9/1.3·1.225·0.8·4 = 2.71 kN: e = 226 -> 225 cm.
        M01 = EingabeM01(12)
        M01.Eingabe.DaeDruckfest = True : M01.Eingabe.E_Dae = 0.5 : M01.Eingabe.Sima10 = 0.1
        Assert.True(Ber.NachweisBefestigungAufsparrenDaemmungOK(M01, VM_TreeVerwaltenClass.SrListe(Sr), 0))
        Assert.Equal(225.0F, M01.Berechnung.e2Sr)
    End Sub

    <Fact>
    Public Sub M01_DaemmungZuDick_KeineSchraubeReicht()
        Initialisieren("Modul01")
        ' 4 + 20 + 2.4 = 26.4 cm at 30° need 30.5 + 4 cm: longer than every screw.
        Dim M01 = EingabeM01(20)
        Dim Ber = BerechnungM01()
        ' Message 10101 follows ("no solution"); it is closed if it shows.
        MitMeldung(Sub() Ber.Nachweis_M01_ForAllScrews(M01, 0, 0, ""))
        Dim Sr = Schraube("DoTec MZS Duo", 0.8, 30)
        Assert.Equal(1, VM_TreeVerwaltenClass.SrListe(Sr).VM_Node.ImageIndex)
        Assert.Equal("Schraubengeometrie", M01.Berechnung.VersagensUrsache)
        ' Neither the chosen nor the other arrangement holds: the report says so and stays empty.
        Dim Aus As New StatikM01_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter()}
        For Each VarId In {1, 3}
            M01.VarId = VarId
            Assert.Contains("keine Lösung", MitMeldung(Sub() Aus.set_OutputVariablesM01(M01, Sr, "Haus")))
            Assert.Equal(0, AusgabeKonstruktor.OutputVariables.Count)
        Next
    End Sub

    ''' <summary>
    ''' frm_Modul01_DIN from the program's start, as a new position opens it: a ridge of 150 m
    ''' (range 0..100) keeps the design panel shut; the results panel waits for a screw (a type node
    ''' is none); the insulation name typed reaches the results, with the sketch, in a results
    ''' panel that shows all its rows.
    ''' </summary>
    <Fact>
    Public Sub M01_Formular_PanelsSperrenUndDaemmstoffName()
        Dim Haupt = ModulFormularTests.Starten()
        Try
            Dim F As Form = ModulFormularTests.Oeffnen(Haupt, "Modul01")
            Dim Feld = Function(Name As String) F.Controls.Find(Name, True).Single()
            Dim Knopf = Function(Nr As Integer) CType(Feld("btn_P0" & Nr), RadioButton)
            Assert.Equal("Firsthöhe", Feld("lab_t25head").Text)

            Feld("txt_optHoehe").Text = "150"
            Assert.False(Knopf(5).Enabled)
            Feld("txt_optHoehe").Text = "10"
            Assert.True(Knopf(5).Enabled)
            ' Up to 10 m the first height band of DIN 1055-4 holds: zone 1 inland gives 0.50.
            CType(Feld("opt_WLZ2"), RadioButton).Checked = True
            CType(Feld("opt_WLZ1"), RadioButton).Checked = True
            Assert.Equal("0.50", Feld("txt_qWind").Text)
            Feld("txt_DaeName").Text = "Steinwolle 140"
            Knopf(5).PerformClick()
            ' The design panel's calculation takes its input with the texts.
            Dim Nachweis As StatikM01_Berechnung.StatikM01 = F.GetType().GetField("NachweisM01", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F)
            Assert.Equal("Steinwolle 140", Nachweis.Eingabe.NameDae)
            Dim Baum = CType(Feld("Tree_VM"), TreeView)
            Assert.False(Knopf(6).Enabled)
            Baum.SelectedNode = Baum.Nodes(0)
            Assert.False(Knopf(6).Enabled)
            ' DoTec MZS Duo 8x300 passes for the defaults (roof 30°, insulation 120 mm).
            Baum.SelectedNode = Baum.Nodes(0).Nodes(0).Nodes(0).Nodes(0)
            Assert.True(Knopf(6).Enabled)
            MitMeldung(Sub() Knopf(6).PerformClick())
            Dim V = AusgabeKonstruktor.OutputVariables
            Assert.Equal("Steinwolle 140", V("NameDae"))
            Assert.Equal("Satteldach", V("DachForm"))
            Dim Skizze As Drawing.Bitmap = frm_MainMDI.BMPCollection(5)
            Assert.True(Enumerable.Range(0, 600).Any(Function(y) Skizze.GetPixel(300, y).R < 100), "Skizze leer")
            ' The results panel shows every row, that of a pressure-resistant insulation too.
            V("Druckfest") = "TRUE"
            ModulFormularTests.PanelZeigtAlleZeilen(Haupt, "M01-D-DIN1052-08")
        Finally
            ModulFormularTests.Beenden(Haupt)
        End Try
    End Sub

End Class

' Modules 06 (secondary beam to main beam, inclined screws) and 07 (axially loaded screw joint),
' Calculation as the forms call it, and the report variables of the output classes.
Imports VMTreeVerwalten
Imports Ausgabe
Imports StatikM06
Imports StatikM07

Public Class ModulM06M07Tests

    ''' <summary>As ModulInitialisierenClass.getNewFrmMod06 joins them.</summary>
    Private Shared Function BerechnungM06() As StatikM06_Berechnung
        Return New StatikM06_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF,
            .StatikM10_BerechnungObj = New StatikM10.StatikM10_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF}}
    End Function

    ''' <summary>
    ''' As frm_Modul06.get_EingabeParameter fills it: GL24h main beam b/h = 16/32 cm cut through,
    ''' GL24h secondary beam 12/24 cm at right angles, single screws, at most 2 groups, NKL 1, LED 3.
    ''' </summary>
    Private Shared Function EingabeM06(ByVal V_d As Single) As StatikM06_Berechnung.Statik_M06
        Dim M06 As StatikM06_Berechnung.Statik_M06
        M06.Geo.Alfa_H_GRAD = 90
        M06.Eingabe.nSrGrp = 2
        M06.Eingabe.SrVar = 1
        M06.Eingabe.HtRiegel = True
        M06.Eingabe.V_d = V_d
        M06.Eingabe.NKL = 1
        M06.Eingabe.LED = 3
        M06.Eingabe.MatHt.MatProp.Material.Index = 3
        M06.Eingabe.MatHt.MatProp.FKL.Index = 4
        M06.Eingabe.MatHt.MatProp.FKL.Name = "GL24h"
        M06.Eingabe.MatNt = M06.Eingabe.MatHt
        M06.Eingabe.MatHt.t = 16
        M06.Eingabe.MatHt.h = 32
        M06.Eingabe.MatNt.t = 12
        M06.Eingabe.MatNt.h = 24
        Return M06
    End Function

    <Fact>
    Public Sub M06_NebentraegerAnHaupttraeger_HandwertUndAusgabe()
        Initialisieren("Modul06")
        Dim Ber = BerechnungM06()
        Dim M06 = EingabeM06(10)
        Ber.Nachweis_M06_ForAllScrews(M06)
        Dim Sr240 = Schraube("DoTec/MZS plus", 0.8, 24)
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(Sr240).VM_Node.ImageIndex)
        Assert.Equal(1, VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 0.8, 16)).VM_Node.ImageIndex)

        Dim Aus As New StatikM06_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter()}
        M06 = EingabeM06(10)
        Aus.set_OutputVariablesM06(M06, Sr240)
        ' By hand: one screw takes 10 / (sin 45° + 0.25 cos 45°) = 11.3 kN, so 2 groups (5.66 kN).
        ' It enters the HT top l_s/2·cos 45° = 8.49 -> 8.5 cm from the joint and is fully
        ' embedded there (8.5·√2 = 12.02 cm), leaving 24 - 12.02 = 11.98 cm in NT at 45° to the
        ' grain: R_axd = 0.8/1.3 · 1.15·(380/350)² · 1/(0.5 + 2/3) · 11.98 · 0.8 = 6.85 kN.
        Assert.Equal(2, M06.nGrp)
        Assert.Equal(6.85, VM_TreeVerwaltenClass.SrListe(Sr240).R_axd, 2)
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("2 x DoTec/MZS plus Senkkopf 8.0x240 gem.  (Art.-Nr. DMZ08240)", V("Schraube"))
        Assert.Equal("2", V("n_Sr"))
        Assert.Equal("8.5", V("m_HT"))
        Assert.Equal("45.0", V("ALFA_Sr_HT"))
        Assert.Equal("2.0", V("a2"))
        ' The two single screws sit centred in the NT width: a2c = (12 - 2.0) / 2 = 5.0.
        Assert.Equal("5.0", V("a2c"))
        Assert.Equal("8.34", V("f_1HTd1"))
        ' The report reckons the capacity per screw the same way, with the effective lengths of its type.
        Assert.Equal("120", V("l_efNT1"))
        Assert.Equal("6.85", V("R_axd"))
        Assert.Equal("0.86", V("k_axNT1"))
        Assert.Equal("16.00", V("maxR_td"))
        ' Tension perpendicular to grain in NT: h_1 = (21.92 - 11.98)·sin 45° = 7.0, a/h = 0.71.
        Assert.Equal("7.0", V("h_1_NT"))
        Assert.Equal("False", V("QUERZUG_NT"))
        Assert.Equal("Hauptträger", V("HT_Text"))
        Assert.Equal(", Tel 123", V("TelSB"))
        Assert.Equal("DIN1052:2008-12", V("CodeTimber"))
    End Sub

    <Fact>
    Public Sub M06_QuerzugImNebentraeger_VersagtDieSchraube()
        Initialisieren("Modul06")
        Dim M06 = EingabeM06(10)
        ' The cylinder-head screw 8x200 sits low in NT (a/h < 0.7) and R_90d stays below V_d.
        Assert.False(BerechnungM06().Nachweis_M06_SelectedScrew(VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 0.8, 20)), M06))
        Assert.True(M06.QuerZugNW)
        Assert.InRange(M06.QuerZugNT.Eingabe.a_zu_h, 0, 0.7)
        Assert.InRange(M06.QuerZugNT.Einwirkung.R_90d, 0, 10)

        ' With English input the tree names it "Cylinder head"; the screw is reckoned as in German.
        Dim R_axd = VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 0.8, 20)).R_axd
        Sprache = New MyDBCom.Spracheinstellungen(DBCom, "GB", "GB", "D")
        Call New VM_TreeVerwaltenClass(DBCom, Sprache).VM_TreeInitialisierenNEW(New Windows.Forms.TreeView, "Modul06")
        Assert.Equal("Cylinder head", VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 0.8, 20)).VM_Node.Parent.Parent.Text)
        M06 = EingabeM06(10)
        Assert.False(BerechnungM06().Nachweis_M06_SelectedScrew(VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 0.8, 20)), M06))
        Assert.Equal(R_axd, VM_TreeVerwaltenClass.SrListe(Schraube("DoTec/MZS plus", 0.8, 20)).R_axd)
    End Sub

    <Fact>
    Public Sub M06_SchraubenpaareNachEC5_AusgabeMitGammaM()
        Initialisieren("Modul06")
        ' The UK annex to EC 5 sets γM = 1.25 for glulam.
        NormenLesen(DBCom, "GB")
        Dim M06 = EingabeM06(10)
        M06.Eingabe.SrPaare = True
        Dim Sr240 = Schraube("DoTec/MZS plus", 0.8, 24)
        Dim Aus As New StatikM06_Ausgabe With {.StatikM_Berechnung_Obj = BerechnungM06(), .CurSachbearbeiter = Sachbearbeiter()}
        Aus.set_OutputVariablesM06(M06, Sr240)
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("1.25", V("GAMMA_M_HT"))
        ' The second screw of each pair is rated with the same γM as the first: f_1,d = 0.8/1.25 ·
        ' 1.39 = 0.891 kN/cm² in the main beam (printed times 10), and the report's R_axd is the
        ' calculation's.
        Assert.Equal("8.91", V("f_1HTd2"))
        Assert.Equal("7.63", V("f_1NTd2"))
        Assert.Equal(VM_TreeVerwaltenClass.SrListe(Sr240).R_axd.ToString("0.00"), V("R_axd"))
    End Sub

    ''' <summary>As frm_Modul07.get_EingabeParameter fills it: steel plate 10 mm on GL24h 24 cm, screws crossed at 45°.</summary>
    Private Shared Function EingabeM07(ByVal N_d As Single) As StatikM07_Berechnung.StatikM07
        Dim M07 As StatikM07_Berechnung.StatikM07
        M07.V_Typ = "SH"
        M07.ScherflaechenMultiplikator = 1
        M07.nFaktor = 2
        M07.Sr.ALFA_VM_GRAD = 45
        M07.Sr.ALFA_VM_RAD = CSng(Math.PI / 4)
        M07.N_d = N_d
        M07.Nutzung.NKL = 1
        M07.Nutzung.LED = 3
        M07.Holz1.MatProp.Material.Index = 3
        M07.Holz1.MatProp.FKL.Index = 4
        M07.Holz1.t = 24
        M07.Holz2 = M07.Holz1
        M07.Stahl.t = 1
        Return M07
    End Function

    <Fact>
    Public Sub M07_StahlblechAufHolz_HandwertUndAusgabe()
        Initialisieren("Modul07")
        Dim Ber As New StatikM07_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF}
        Dim M07 = EingabeM07(20)
        Ber.Nachweis_M07_ForAllScrews(M07)
        Dim VG = Schraube("VG", 1, 30)
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(VG).VM_Node.ImageIndex)

        Dim Aus As New StatikM07_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter()}
        M07 = EingabeM07(20)
        Aus.set_OutputVariablesM07(M07, VG)
        ' By hand: l_ef = 30 - 1/sin 45° = 28.59 cm at 45° to the grain,
        ' f_1k = 1.05·(380/350)² / (0.5 + 2/3) = 1.061, R_axd = 1.061·1.0·28.59·0.8/1.3 = 18.66
        ' -> steel 23/1.25 = 18.40 kN; R_d = 2 · 18.40 · cos 45° = 26.02 kN >= N_d = 20.
        Assert.Equal(26.02, M07.R_d, 2)
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("286", V("l_efSpitze"))
        Assert.Equal("45.0", V("Beta_Spitze"))
        Assert.Equal("18.40", V("R_axd"))
        Assert.Equal("26.02", V("R_d"))
        Assert.Equal("0.77", V("Eta"))
        Assert.Equal("2 x VG Senkkopf 10.0x300 gem.  (Art.-Nr. VG10300SK)", V("Schraube"))
        Assert.Equal("Muster", V("NameSB"))
    End Sub

    <Fact>
    Public Sub M07_LastUeberTragfaehigkeit_SchraubeUngeeignet()
        Initialisieren("Modul07")
        Dim M07 = EingabeM07(30)
        Call New StatikM07_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF}.Nachweis_M07_ForAllScrews(M07)
        Assert.Equal(1, VM_TreeVerwaltenClass.SrListe(Schraube("VG", 1, 30)).VM_Node.ImageIndex)
    End Sub

End Class

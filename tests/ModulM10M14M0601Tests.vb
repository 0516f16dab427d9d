' Modules 10 (tension perpendicular to grain) and 14 (beam reinforcement): calculation
' as the forms call it, and the report variables of the output classes.
Imports VMTreeVerwalten
Imports Ausgabe
Imports StatikM10
Imports StatikM14

Public Class ModulM10M14M0601Tests

    ''' <summary>
    ''' As frm_Modul10.EingabeParameter fills it: GL24h beam b/h = 12/30 cm, two dowel rows
    ''' (d = 12 mm, a_1 = 10 cm) on both sides at h_1 = 15 cm, F_90d = 20 kN, NKL 1, LED 3.
    ''' </summary>
    <Fact>
    Public Sub M10_Querzug_HandwertUndAusgabe()
        Initialisieren("Modul10")
        Dim Ber As New StatikM10_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "MELLENIA", .Statik_DIN_AnhangF_Obj = AnhangF}
        Dim M10 As StatikM10_Berechnung.Statik_M10
        With M10.Eingabe
            .b = 12 : .h = 30 : .n = 2 : .h_1 = 15 : .a_1 = 10 : .d_VM = 1.2F : .t_VM = 12
            .MatGrpIndex = 3 : .MatIndex = 4 : .MatName = "Brettschichtholz GL 24h" : .MatFKL = "GL24h"
            .NKL = 1 : .LED = 3 : .F_90d = 20
        End With
        Dim Eingabe = M10.Eingabe
        Ber.Nachweis_M10_ForAllScrews(M10)
        ' By hand: a/h = 0.5 gives F_t90d = (1 - 3/4 + 2/8) · 20 = 10; k_r = 2 / (1 + (15/25)²) = 1.47,
        ' t_ef = min(12, 24, 28.8) = 12, f_t90d = 0.05 · 0.8/1.3, so
        ' R_90d = 1.47 · (6.5 + 18/4) · (12 · 30 · 100)^0.8 · 0.0308 · 10/1000 = 21.98 kN.
        Assert.Equal(21.98, M10.Einwirkung.R_90d, 2)
        ' ASSY VG 8x240 (unit strength 1 kN/cm², DIN branch of approval 514): 15 cm of thread on each
        ' side of the joint, R_axd = 1 · 0.8 · 15 · 0.8/1.3 = 7.38 kN, so ceil(10/7.38) = 2 screws,
        ' one per row in the required two rows.
        Dim ASSY = Schraube("ASSY VG", 0.8, 24)
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(ASSY).VM_Node.ImageIndex)

        Dim Aus As New StatikM10_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter()}
        M10.Eingabe = Eingabe ' as the form's sketch reloads it on every paint before the results show
        Aus.set_OutputVariablesM10(M10, ASSY)
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("0.33", V("a_ZU_h"))
        Assert.Equal("1.47", V("k_r"))
        Assert.Equal("12.00", V("t_ef"))
        Assert.Equal("21.98", V("R_90d"))
        Assert.Equal("10.00", V("F_t90d"))
        Assert.Equal("0.45", V("Eta_90"))
        Assert.Equal("7.38", V("R_axd"))
        Assert.Equal("2", V("n_Sr"))
        Assert.Equal("0.68", V("Eta_Sr"))
        Assert.Equal("ASSY VG Senkkopf 8.0x240 gem. Z-9.1-514 (Art.-Nr. AVG08240)", V("Schraube"))
        Assert.Equal(", Tel 123", V("TelSB"))
        ' A connection l_g = 12 cm <= h/2 long halves the capacity with k_g2 = 0.5 (k_g stays 1); the
        ' report prints both factors of R_90d = 1 · 0.5 · 21.98 = 10.99 kN.
        M10.Eingabe.l_g = 12
        Ber.get_Statik_M10_Einwirkung(M10)
        ' The results page runs it again for the chosen screw: the same input gives the same k_s.
        Ber.get_Statik_M10_Einwirkung(M10)
        Aus.set_OutputVariablesM10(M10, ASSY)
        Assert.Equal({"1.00", "0.50", "10.99"}, {V("k_g"), V("k_g2"), V("R_90d")})
    End Sub

    <Fact>
    Public Sub M10_EC5_SchraubenanzahlDecktN_ef()
        Initialisieren("Modul10")
        NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "EC5"
        Dim Ber As New StatikM10_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "MELLENIA", .Statik_DIN_AnhangF_Obj = AnhangF}
        Dim M10 As StatikM10_Berechnung.Statik_M10
        With M10.Eingabe
            .b = 12 : .h = 30 : .n = 2 : .h_1 = 15 : .a_1 = 10 : .d_VM = 1.2F : .t_VM = 12
            .MatGrpIndex = 3 : .MatIndex = 4 : .NKL = 1 : .LED = 3 : .F_90d = 6.6F
        End With
        Ber.Nachweis_M10_ForAllScrews(M10)
        NormenLesen(DBCom)
        ' ASSY VG 8x240 under approval 514: F_t90d = 3.3 kN over R_axd = 1.71 kN is 1.93, n_ef = 2;
        ' 2^(1/0.9) = 2.16 is rounded up to 3 screws, two rows of two: 4^0.9 = 3.48. Two screws
        ' would count only 2^0.9 = 1.87 < 1.93.
        Dim Sr = VM_TreeVerwaltenClass.SrListe(Schraube("ASSY VG", 0.8, 24))
        Assert.Equal(0, Sr.VM_Node.ImageIndex)
        Assert.Equal(4, Sr.Anzahl)
    End Sub

    ''' <summary>As ModulInitialisierenClass.StatikM14Initialisieren joins them; the form fills two load cases.</summary>
    Private Shared Function BerechnungM14() As StatikM14_Berechnung
        Dim LK As New LastfallKombination.LastfallKombinationClass With {.Statik_DIN_AnhangF_Obj = AnhangF}
        ReDim LK.EinzelLastfall(2)
        Return New StatikM14_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF, .LastfallKombinationObj = LK,
            .StatikM03_BerechnungObj = New StatikM03.StatikM03_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "MELLENIA", .Statik_DIN_AnhangF_Obj = AnhangF}}
    End Function

    ''' <summary>
    ''' As frm_Modul14.get_EingabeParameter fills it: softwood C24 beam 16/24 cm reinforced by a C24
    ''' 16/24 beside it, one row of predrilled screws at 90°, span 5 m, g = 2 and q kN/m (LED 3), NKL 1.
    ''' </summary>
    Private Shared Function EingabeM14(ByVal Ber As StatikM14_Berechnung, ByVal q As Single) As StatikM14_Berechnung.StatikM14
        Dim M14 As StatikM14_Berechnung.StatikM14
        With M14.Para.Holz2
            .MatProp.Material.Name = "Nadelholz (Fichte, Tanne)"
            .MatProp.Material.IndexTabM1 = 1
            .MatProp.Material.IndexTabM2 = 1
            .MatProp.FKL.Index = 1
            .MatProp.FKL.Name = "C24"
            .KF_Winkel = CSng(Math.PI / 2)
            .t = 16
            .h = 24
        End With
        M14.Para.Holz1 = M14.Para.Holz2
        M14.Para.Holz2.VM_Schaft = True
        M14.Para.V_Typ = "HH"
        M14.Para.ScherflaechenMultiplikator = 1
        M14.Para.VM.ALFA_VM_GRAD = 90
        M14.Para.VM.VM_Grp = 5
        M14.Para.VM.Vorgebohrt = True
        M14.Para.VM.von1zu2 = True
        With M14.Eingabe
            .nBauteile = 1
            .VerstaerkungHolz = True
            .RichtungVH = True
            .LSys = 500
            .nVM = 1
            .ALFA_Sr_GRAD = 90
            .ALFA_Sr_RAD = CSng(Math.PI / 2)
            .n_VM_Grp = 4
            .Nutzung.NKL = 1
            .Nutzung.LED = 3
            .Nutzung.NKL_Text = "1"
            .Nutzung.LED_Text = "mittel"
            .g = 0.02
            .q1 = q
        End With
        With Ber.LastfallKombinationObj
            .EinzelLastfall(1).KLED = 1
            ReDim .EinzelLastfall(1).SG(1, Ber.AnzIntervalle)
            .EinzelLastfall(2).ID_LF = 1
            .EinzelLastfall(2).KLED = 3
            ReDim .EinzelLastfall(2).SG(1, Ber.AnzIntervalle)
        End With
        ReDim StatikVV.Statik_SystemDefinition.StatischesSystem.Staebe(1)
        Return M14
    End Function

    <Fact>
    Public Sub M14_Balkenverstaerkung_HandwertUndAusgabe()
        Initialisieren("Modul14")
        Dim Ber = BerechnungM14()
        Dim M14 = EingabeM14(Ber, 0.03)
        Ber.Nachweis_M14_ForAllScrews(M14)
        Dim VG = Schraube("VG", 1, 30)
        ' By hand: q_d = 1.35 · 0.02 + 1.5 · 0.03 = 0.072 kN/cm, half of it in the reinforcement
        ' (equal stiffness): 0.036 kN/cm. The screw carries R_90d = 4.90 kN, so at least
        ' 4.90/0.036 = 135 cm apart, which gives 4 fields of 125 cm and F_90d = 4.50 kN.
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(VG).VM_Node.ImageIndex)
        Assert.Equal("Schraubenabstand = 125.0cm", VM_TreeVerwaltenClass.SrListe(VG).ToolTipText)

        Dim Aus As New StatikM14_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter()}
        Aus.set_OutputVariablesM14(EingabeM14(Ber, 0.03), VG)
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("0.50", V("f_q1"))
        Assert.Equal("0.04", V("q_d_VM"))
        Assert.Equal("125.0", V("eVM"))
        Assert.Equal("4.50", V("F_90d"))
        ' M_d = 0.5 · 0.072 · 500²/8 = 1125 kNcm; 1125 / (16 · 24²/6) / (0.8 · 2.4/1.3) = 0.50.
        Assert.Equal("1125", V("M_d1"))
        Assert.Equal("9.00", V("V_d1"))
        Assert.Equal("0.50", V("Eta_M1"))
        Assert.Equal("VG Senkkopf 10.0x300 gem.  (Art.-Nr. VG10300SK)", V("Schraube"))
        ' The report prints the loads as entered (kN/m), the service class and the load duration.
        Assert.Equal("2.00", V("g"))
        Assert.Equal("3.00", V("q1"))
        Assert.Equal("1", V("NKL"))
        Assert.Equal("mittel", V("LED"))
        Assert.Equal("DIN1052:2008-12", V("CodeTimber"))

        ' A steel flat 1/24 cm in place of the timber reinforcement (EI_1 = 1152 · 21000) and a
        ' 0.8x16 screw: the beam's bending check keeps its own k_mod 0.8 (LED mittel), M_d2 = 287
        ' kNcm, 287 / 1536 / (0.8 · 2.4/1.3) = 0.13, not 0.10 as with k_mod 1.
        Dim St = EingabeM14(Ber, 0.03)
        St.Eingabe.VerstaerkungHolz = False
        St.Para.V_Typ = "SH"
        With St.Para.Stahl
            .t = 1
            .h = 24
            .f_yk = 23.5
            .Flachstahl = True
            .Querschnittswerte.b = 1
            .Querschnittswerte.h = 24
            .Querschnittswerte.QuerschnittsID = 1
        End With
        StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_StandardQuerschnittsParameter(St.Para.Stahl.Querschnittswerte)
        Aus.set_OutputVariablesM14(St, Schraube("DoTec/MZS plus", 0.8, 16))
        V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("24192000", V("EI_1"))
        Assert.Equal("287", V("M_d2"))
        Assert.Equal("0.13", V("Eta_M2"))
    End Sub

    <Fact>
    Public Sub M14_BiegungUeberschritten_VersagtDieSchraube()
        Initialisieren("Modul14")
        Dim Ber = BerechnungM14()
        ' q = 10 kN/m: M_d = 0.5 · 0.177 · 500²/8 = 2766 kNcm, eta = 2766/1536/1.477 = 1.22 > 1.
        Ber.Nachweis_M14_ForAllScrews(EingabeM14(Ber, 0.1))
        Assert.Equal(1, VM_TreeVerwaltenClass.SrListe(Schraube("VG", 1, 30)).VM_Node.ImageIndex)
    End Sub

    <Fact>
    Public Sub M14_SchraegeSchraube_TraegtAufHerausziehen()
        Initialisieren("Modul14")
        Dim Ber = BerechnungM14()
        Dim M14 = EingabeM14(Ber, 0.03)
        M14.Eingabe.ALFA_Sr_GRAD = 45
        M14.Eingabe.ALFA_Sr_RAD = CSng(Math.PI / 4)
        Ber.Nachweis_M14_ForAllScrews(M14)
        ' At 45° the screw carries by withdrawal, rated with the 16 cm member under the head.
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(Schraube("VG", 1, 30)).VM_Node.ImageIndex)
    End Sub

    ''' <summary>
    ''' The SOLLAVO sketch of the beam between two IPE 200 (b = 10, h = 20, web 0.56, flanges 0.85 cm):
    ''' each profile is drawn open, its web against the 16/24 cm beam and its flanges pointing away.
    ''' </summary>
    <Fact>
    Public Sub M14Iso_Skizze_ProfilstahlMitSteg()
        Initialisieren("")
        Dim M14 As StatikM14_BerechnungIso
        With NormEinstellungen.NormEinstellungenClass.CurrentNorm
            M14 = New StatikM14_BerechnungIso("MELLENIA", "D", "D", "D", .NormKennung_TIMBER, .KennungNAD_EC5, .NormKennung_LOADS, .KennungNAD_EC1)
        End With
        M14.TimberElementOld.Querschnittswerte.b = 16 : M14.TimberElementOld.Querschnittswerte.h = 24
        With M14.SteelElement.Querschnittswerte
            .b = 10 : .h = 20 : .t_Steg = 0.56 : .t_Gurt = 0.85
        End With
        M14.nBauteile = 2 : M14.AngleFastenerGRAD = 90 : M14.LSys = 500
        Using Bild As New Drawing.Bitmap(1200, 600), g As Drawing.Graphics = Drawing.Graphics.FromImage(Bild)
            g.Clear(Drawing.Color.White)
            AusgabeTabulator.InitialisiereBITMAP(Bild)
            Call New StatikM14_GrafikIso("SOLLAVO").PaintGraphikM14(g, M14, "", False, False, 0, True)
            ' Chains txt_h2 and txt_b2 run along the left profile's outer edges to the beam's left
            ' face, txt_bv along the right profile from the beam's right face. A quarter down, half a
            ' web from the beam is steel and the middle of each profile is open.
            Dim K = GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.BemKetten
            Dim Steg As Single = 0.28F * (K(3).BasePnt2.X - K(2).BasePnt2.X) / 10
            Dim y As Integer = CInt(K(2).BasePnt2.Y + 0.25 * (K(2).BasePnt1.Y - K(2).BasePnt2.Y))
            Dim Stahl As Integer = MyColorEinstellungen.ColorEinstellungen.MyColorSteel.ToArgb()
            Assert.Equal(Stahl, Bild.GetPixel(CInt(K(3).BasePnt2.X - Steg), y).ToArgb())
            Assert.Equal(Stahl, Bild.GetPixel(CInt(K(5).BasePnt1.X + Steg), y).ToArgb())
            Assert.NotEqual(Stahl, Bild.GetPixel(CInt((K(2).BasePnt2.X + K(3).BasePnt2.X) / 2), y).ToArgb())
            Assert.NotEqual(Stahl, Bild.GetPixel(CInt((K(5).BasePnt1.X + K(5).BasePnt2.X) / 2), y).ToArgb())
        End Using
    End Sub

    ''' <summary>
    ''' The load block of the M13 and M14 sketches: 160 long, Size 12, grey fill, black border.
    ''' </summary>
    <Fact>
    Public Sub Streckenlast_BlockInFuellfarbe()
        Using Bild As New Drawing.Bitmap(200, 100), g As Drawing.Graphics = Drawing.Graphics.FromImage(Bild)
            g.Clear(Drawing.Color.White)
            GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4.draw_Streckenlast(g, New Drawing.PointF(20, 80), New Drawing.PointF(180, 80), "Q"c, 12, Drawing.Color.Gray, Drawing.Color.Black)
            ' Between the first two arrows (x = 20 and 42.9), inside the block from y = 56 to 80.
            Assert.Equal(Drawing.Color.Gray.ToArgb(), Bild.GetPixel(31, 68).ToArgb())
        End Using
    End Sub

End Class

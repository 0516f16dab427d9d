' Modules of the other editions: 05 (inclined screws rafter on purlin), 09 (beam hole
' reinforced with screws), 14a (overlapped rafter joint with its dowel circle) and 15 (composite
' beam through module 13): calculation as the forms call it and the output class variables.
' Units as in the program: cm, kN, kN/cm².
Imports NormEinstellungen
Imports VMTreeVerwalten
Imports Ausgabe

Public Class ModulM05M09M14aM15Tests

    ''' <summary>
    ''' As frm_Modul09 fills it (TORDETRO): GL24h 12/40 cm with a round hole h_d = a = 12 cm in
    ''' the middle (h_ro = h_ru = 14 cm), V_d = 20 kN, M_d = 10 kNm, NKL 1, LED 3.
    ''' </summary>
    <Fact>
    Public Sub M09_Durchbruch_QuerzugkraftUndSchraubenanzahl_HandwertUndAusgabe()
        Initialisieren("Modul09")
        Dim Ber As New StatikM09.StatikM09_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "TORDETRO", .Statik_DIN_AnhangF_Obj = AnhangF}
        Dim M09 As StatikM09.StatikM09_Berechnung.Statik_M09
        With M09.Eingabe
            .b = 12 : .h = 40 : .h_ro = 14 : .h_ru = 14 : .h_d = 12 : .a = 12 : .RechteckForm = False
            .MatIndex = 4 : .MatGrpIndex = 3 : .MatName = "Brettschichtholz GL 24h" : .MatFKL = "GL24h"
            .NKL = 1 : .LED = 3 : .NKL_Text = "NKL 1" : .LED_Text = "mittel"
            .V_d = 20 : .M_d = 10
        End With
        Ber.Nachweis_M09_ForAllScrews(M09)
        ' By hand: a_1 = 0.7 · 12 = 8.4, h_r = 14 + 0.15 · 12 = 15.8;
        ' F_t,V,d = 20 · 8.4/160 · (3 - 0.21²) = 3.104, F_t,M,d = 0.008 · 1000/15.8 = 0.506 → 3.610 kN;
        ' κ = 1.84 · 1.3 · 0.21^0.2 = 1.7507, τ = 1.7507 · 1.5 · 20/(12 · 31.6) = 0.1385 ≤ 0.8/1.3 · 0.25.
        Assert.Equal(3.61, M09.Einwirkung.F_t90d, 2)
        Assert.Equal(0.9003, M09.Einwirkung.TauZUfd, 3)
        Dim Sr = VM_TreeVerwaltenClass.SrListe(0)
        ' ASSY VG 8x240 (approval 514, unit strength 1 kN/cm²): tip in the lower chord
        ' l_ef = 24 - 15.8 = 8.2 cm, R_ax,d = 0.8 · 8.2 · 0.8/1.3 = 4.04 kN ≥ 3.61: one screw.
        Assert.Equal(4.037, Sr.R_axd, 3)
        Assert.Equal(1, Sr.Anzahl)
        Assert.Equal(0, Sr.VM_Node.ImageIndex)

        Dim Aus As New StatikM09.StatikM09_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter(Tel:="", Fax:="456")}
        Aus.set_OutputVariablesM09(M09, 0)
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("3.61", V("F_t90d"))
        Assert.Equal("15.8", V("h_r"))
        Assert.Equal("1.75", V("KAPPA"))
        Assert.Equal("4.04", V("R_axd"))
        Assert.Equal("1xASSY VG 8.0x240 (Z-9.1-514)", V("Schraube"))
        Assert.Equal(", Fax 456", V("FaxSB"))
    End Sub

    ''' <summary>
    ''' As frm_Modul14_a fills it (TORDETRO, timber on timber): two GL24h rafters t = 12 cm,
    ''' h = 24/20 cm, span 5 m, joint 20 cm from the support, overlap 60 cm, bearing 10 cm, screws at
    ''' 45° on both sides, g = q = 1 kN/m, NKL 1, LED 3.
    ''' </summary>
    <Fact>
    Public Sub M14a_Ueberblattung_Duebelkreis_HandwertUndAusgabe()
        Initialisieren("Modul14a")
        Dim Ber As New StatikM14_a.StatikM14a_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF,
                                                                .Statik_Duebelkreis_Obj = New Statik_Anschluesse.Duebelkreis}
        Dim M14a As StatikM14_a.StatikM14a_Berechnung.StatikM14a
        With M14a.Eingabe
            .SchnittkraefteBerechnen = True : .VerstaerkungHolz = True : .SchraubeDurchgehend = False
            .LSys = 500 : .dL = 20 : .L_Kopplung = 60 : .L_Lager = 10 : .dy_UK = 0
            .ALFA_Sr_GRAD = 45 : .ALFA_Sr_RAD = CSng(Math.PI / 4) : .nVM = 2
            .Nutzung.NKL = 1 : .Nutzung.LED = 3 : .Nutzung.NKL_Text = "NKL 1" : .Nutzung.LED_Text = "mittel"
            .g = 0.01 : .q1 = 0.01
        End With
        M14a.Ergebnisse.EinwirkungenM14 = New StatikM14_a.StatikM14a_Berechnung.ErgebnisseLastfallkombinationienM14a(1) {}
        M14a.Ergebnisse.EinwirkungenM14(0).q_d = 0.0135 : M14a.Ergebnisse.EinwirkungenM14(0).KLED = 1
        M14a.Ergebnisse.EinwirkungenM14(1).q_d = 0.0285 : M14a.Ergebnisse.EinwirkungenM14(1).KLED = 3
        With M14a.Para
            .V_Typ = "HH" : .ScherflaechenMultiplikator = 1 : .VM.VM_Grp = 5 : .VM.ALFA_VM_GRAD = 90
            .Holz1.t = 12 : .Holz1.h = 24 : .Holz1.Querschnittswerte.nBauteile = 2 : .Holz1.Querschnittswerte.QuerschnittsID = 1
            .Holz1.MatProp.FKL.Index = 4 : .Holz1.MatProp.Material.Index = 3 : .Holz1.MatProp.FKL.Name = "GL24h" : .Holz1.MatProp.Material.Name = "Brettschichtholz GL 24h"
            .Holz2 = .Holz1
            .Holz2.h = 20 : .Holz2.VM_Schaft = True
        End With
        Ber.Nachweis_M14a_ForAllScrews(M14a)
        ' ASSY VG 8x240 is shorter than the 26.0 cm both rafters need at 45°; 8x280 passes.
        Assert.Equal({1, 0}, VM_TreeVerwaltenClass.SrListe.Select(Function(s) s.VM_Node.ImageIndex))
        Dim Sr = Array.FindIndex(VM_TreeVerwaltenClass.SrListe, Function(s) s.l_s = 28)

        Dim Aus As New StatikM14_a.StatikM14a_Ausgabe With {.StatikM_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter(Tel:="", Fax:="456")}
        Aus.set_OutputVariablesM14a(M14a, Sr)
        ' By hand (LK 2, q_d = 0.0285 kN/cm): V = 0.0285 · 250 - 50 · 0.0285 = 5.70 kN,
        ' M = 7.125 · 55 - 50² · 0.0285/2 = 356.25 kNcm. Tip l_ef = 28 - 12/cos45° = 11.03 cm,
        ' R_90d = 0.8 · 11.03 · 0.8/1.3 · sin45° = 3.84 kN. Spacings a1 = 4, a1c = 8: b1 = 60 - 16 = 44,
        ' one screw per row side, rows at x = ±22 and ±20 (shifted a1/2): Ip = 2·22² + 2·20² = 1768,
        ' F = 5.7/4 + 356.25 · 22/1768 = 5.86 kN ≤ 2 · 3.84.
        With M14a.Ergebnisse
            Assert.Equal(356.25, .EinwirkungenM14(1).M_d_Anschluss, 2)
            Assert.Equal(3.84, .EinwirkungenM14(1).R_90d, 2)
            Assert.Equal(1768, .VM.Ip, 1)
            Assert.Equal(5.858, .VM.Lasten(1).F_VM_MaxLateral, 3)
            Assert.Equal(2, .nVM_vertikal)
            Assert.Equal(1, .nVM_horizontal)
        End With
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("5.70", V("V_d2"))
        Assert.Equal("5.86", V("F_VM2"))
        Assert.Equal("42.0", V("x_eff"))
        Assert.Equal("4 x (2x1) ASSY VG 8.0x280 (Z-9.1-514)", V("Schraube"))
    End Sub

    ''' <summary>
    ''' Dowel circle rule with all three forces on a 2 x 2 group (10 cm grid): N and V share
    ''' equally, M acts about the centroid (5, 5) with Ip = 4 · (5² + 5²) = 200 cm².
    ''' </summary>
    <Fact>
    Public Sub Duebelkreis_NVM_KraftJeVerbindungsmittel()
        Dim VM As Statik_Anschluesse.Duebelkreis.DuebelkreisEigenschaften
        VM.Lasten = New Statik_Anschluesse.Duebelkreis.LastenDuebelkreis(0) {}
        VM.Lasten(0).N = 4 : VM.Lasten(0).V = 8 : VM.Lasten(0).M = 100
        VM.Verbindunsmittel = New Statik_Anschluesse.Duebelkreis.VerbindungsmittelDuebelkreis(1, 1) {}
        For j = 0 To 1
            For k = 0 To 1
                VM.Verbindunsmittel(j, k).Koord_VM = New Drawing.PointF(10 * j, 10 * k)
                VM.Verbindunsmittel(j, k).Einwirkungen = New Statik_Anschluesse.Duebelkreis.KraftVM(0) {}
            Next
        Next
        Call New Statik_Anschluesse.Duebelkreis().DuebelkreisBerechnen(VM)
        Assert.Equal(200, VM.Ip, 3)
        ' At (10, 0): F_x = 4/4 + 100 · 5/200 = 3.5, F_y = 8/4 + 100 · 5/200 = 4.5, F = √32.5.
        Assert.Equal(3.5, VM.Verbindunsmittel(1, 0).Einwirkungen(0).F_x, 4)
        Assert.Equal(4.5, VM.Verbindunsmittel(1, 0).Einwirkungen(0).F_y, 4)
        Assert.Equal(Math.Sqrt(32.5), VM.Lasten(0).F_VM_MaxLateral, 4)
        ' At (0, 10) the moment works against both: F_x = 1 - 2.5, F_y = 2 - 2.5.
        Assert.Equal(Math.Sqrt(2.5), VM.Verbindunsmittel(0, 1).Einwirkungen(0).F_res, 4)
    End Sub

    ''' <summary>
    ''' As frm_Modul05_SOLLAVO fills it: GL24h rafter 12/20 cm on a GL24h purlin 12/20 cm, roof
    ''' pitch 30°, V_d = 5 kN, N_d = 10 kN, NKL 1, LED 3 (the SOLLAVO databases are not shipped, so
    ''' the calculation opens the MELLENIA ones).
    ''' </summary>
    <Fact>
    Public Sub M05_Schraegverschraubung_HandwertUndAusgabe()
        Initialisieren("Modul05")
        Dim M05 As StatikM05.StatikM05_BerechnungIso
        With NormEinstellungenClass.CurrentNorm
            M05 = New StatikM05.StatikM05_BerechnungIso("MELLENIA", "D", "D", "D", .NormKennung_TIMBER, .KennungNAD_EC5, .NormKennung_LOADS, .KennungNAD_EC1)
        End With
        With M05
            .TimberElementSp.Querschnittswerte.b = 12 : .TimberElementSp.Querschnittswerte.h = 20
            .TimberElementKb.Querschnittswerte.b = 12 : .TimberElementKb.Querschnittswerte.h = 20
            .DN_GRAD = 30
            .MatKeyTimberElementSp = "3" : .FKLKeyTimberElementSp = "4"
            .MatKeyTimberElementKb = "3" : .FKLKeyTimberElementKb = "4"
            .KLED_ID = 3 : .NKL_ID = 1 : .LED_Text = "mittel" : .NKL_Text = "NKL 1"
            .V_d = 5 : .N_d = 10
        End With
        M05.Nachweis_M05_ForAllScrews()
        ' The tension screw's thread centre in the purlin needs a_1c = 5 · 0.82 along the grain:
        ' l ≥ 4 · 4.1/sin30° = 32.8 cm, so the 22 cm screw is too short and a 34 cm one fits.
        Assert.False(M05.ConnectorListV.ConnectorList(0).VM_Okay)
        M05.ConnectorListV.ConnectorList(0).l_s = 34 : M05.ConnectorListN.ConnectorList(0).l_s = 34
        M05.Nachweis_M05_ForAllScrews()
        ' By hand: axial force from N F = 10/sin30° = 20 kN; WT-T 8.2 head thread in the rafter
        ' (l_ef 10 cm): R_ax,d = 1.15 · (380/350)² · 0.82 · 10 · 0.8/1.3 = 6.84 kN → 3 screws.
        Dim N = M05.ConnectorListN.ConnectorList(0)
        Assert.Equal(20, M05.F_axEd_N, 3)
        Assert.Equal(6.841, N.AxialLoadCapacityHead.R_ax_td, 3)
        Assert.Equal(3, M05.erf_n_N)
        Assert.True(M05.ConnectorListV.ConnectorList(0).VM_Okay)

        Dim V = M05.OutputObj.OutputVariablesM05(M05, 0)
        Assert.Equal("20.00", V("F_N_ax_d"))
        Assert.Equal("17.32", V("F_V_axc_d"))  ' N_d / tan30°
        Assert.Equal("6.84", V("R_N_ax_d_Sp"))
        ' Pure shear: no tension screw is needed and the check must not fail on 0/0.
        M05.N_d = 0
        M05.Nachweis_M05_ForAllScrews()
        Assert.Equal(0, M05.erf_n_N)
        Assert.True(M05.ConnectorListV.ConnectorList(0).VM_Okay)
    End Sub

    ''' <summary>
    ''' As frm_Modul15.get_EingabeParameter fills it (TORDETRO): concrete slab 60/10 cm on a boarding
    ''' of 2.4 cm on a GL24h beam 12/24 cm, screws at 45°, span 5 m, g = 2 and q = 3 kN/m², NKL 1, LED 3.
    ''' </summary>
    <Fact>
    Public Sub M15_HolzBetonVerbund_UeberM13_HandwertUndAusgabe()
        Initialisieren("Modul15")
        Dim M03 As New StatikM03.StatikM03_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .FIRM = "TORDETRO", .MBox = AnhangF.MBox, .Statik_DIN_AnhangF_Obj = AnhangF}
        Dim LK As New LastfallKombination.LastfallKombinationClass With {.Statik_DIN_AnhangF_Obj = AnhangF}
        Dim Ber As New StatikM13.StatikM13_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF, .StatikM03_BerechnungObj = M03, .LastfallKombinationObj = LK}
        Dim M15 As StatikM13.StatikM13_Berechnung.StatikM13
        M15.QuerschnittsWerte_t0.TQS = New StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateParameterVerbundTeilquerschnitt2(1) {}
        M15.QuerschnittsWerte_tX.TQS = New StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateParameterVerbundTeilquerschnitt2(1) {}
        M15.Spannungen_t0 = New StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikSpannungenVerbundQuerschnitt(1) {}
        M15.Spannungen_tX = New StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikSpannungenVerbundQuerschnitt(1) {}
        M15.ScherVerbindung.Connection.V_Typ = "HH"
        M15.Eingabe.t_Schalung = 2.4
        M15.MatSchalung.Material.Index = 3 : M15.MatSchalung.FKL.Index = 4 : M15.MatSchalung.FKL.Name = "GL24h"
        For Each Q In {M15.QuerschnittsWerte_t0, M15.QuerschnittsWerte_tX}
            With Q.TQS(1)
                .QGeo.b = 12 : .QGeo.h = 24 : .QGeo.QuerschnittsID = 1 : .z0i = 12
                .SelMat.Mat.Index = 3 : .SelMat.Mat.IndexTabM1 = 1 : .SelMat.Mat.IndexTabM2 = 1 : .SelMat.Mat.Name = "Brettschichtholz GL 24h"
                .SelMat.FKL_ID = 4 : .SelMat.NameFKL = "GL24h"
            End With
            With Q.TQS(0)
                .QGeo.b = 60 : .QGeo.h = 10 : .QGeo.QuerschnittsID = 1 : .z0i = 24 + 2.4 + 5
            End With
            For i = 0 To 1
                With Q.TQS(i).VM.VM_ParaM03
                    .ALFA_VM_GRAD = 45 : .VM_Grp = 5 : .MainParas.VM_ID = 648 : .von1zu2 = True
                End With
            Next
        Next
        With M15.Eingabe
            .Var_sVM = 2 : .Var_AlfaVM = 45 : .Var_Bem = 0 : .TopToBottom = True
            .sVM = CSng(10 / Math.Sin(Math.PI / 4) - 5)
            .L_Sys = 500 : .g = 2 / 10000.0F * 60 : .q1 = 3 / 10000.0F * 60
            .IndexNKL = 1 : .NKL_Text = "1" : .IndexLED = 3 : .LED_Text = "mittel"
        End With
        M15.QuerschnittsWerte_t0.QuerschnittID = 103
        LK.EinzelLastfall = New StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikPropertiesLastfall(2) {}
        For i = 1 To 2
            LK.EinzelLastfall(i).ID_LF = i - 1
            LK.EinzelLastfall(i).KLED = If(i = 1, 1, 3)
            LK.EinzelLastfall(i).SG = New StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikVVStabSchnittgroessen(1, Ber.AnzIntervalle) {}
        Next
        LK.EinzelLastfall(2).PSI_0 = 0.7 : LK.EinzelLastfall(2).PSI_1 = 0.5 : LK.EinzelLastfall(2).PSI_2 = 0.3
        StatikVV.Statik_SystemDefinition.StatischesSystem.Staebe = New StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikVVStabParameter(1) {}
        M15.QuerschnittsWerte_t0.L_ef = 500 : M15.QuerschnittsWerte_tX.L_ef = 500

        Ber.Nachweis_M13_ForAllScrews(M15, "Modul15")
        Assert.Equal(0, VM_TreeVerwaltenClass.SrListe(0).VM_Node.ImageIndex)
        ' By hand: Componelle 8x280 at 45°, l_ef = 28 - 5 - 2.4/sin45° = 19.61 cm, K_ser = 10 · l_ef
        ' = 196.1 kN/cm, T_d = 56 · 19.61/100 · 0.8/1.3 = 6.76 kN. Final spacing one row at 17.5 cm:
        ' γ1 = 1/(1 + π² · 3200 · 600 · 17.5/(196.1 · 500²)) = 0.1288; concrete 60/10 and GL24h 12/24
        ' 19.4 cm apart: a2 = 8.25, a1 = 11.15,
        ' EI_ef = 3200 · 5000 + 1160 · 13824 + 0.1288 · 3200 · 600 · 11.15² + 1160 · 288 · 8.25² = 8.551e7 kNcm².
        With M15.QuerschnittsWerte_t0
            Assert.Equal(17.5, .TQS(0).VM.eVM, 3)
            Assert.Equal(196.06, .TQS(0).VM.K_ser, 2)
            Assert.Equal(6.756, .TQS(0).VM.R_horVMd, 3)
            Assert.InRange(.EI_ef_GTK, 85500000.0F, 85520000.0F)
        End With
        ' At t∞ (concrete 900, GL24h 2/3 · 1160, K_ser 2/3): γ1 = 0.2595, EI_ef = 4.756e7 kNcm²;
        ' w_fin - w_G,inst = 5/384 · 500⁴ · (0.012/EI_tX + 0.018/EI_t0
        ' + 0.3 · 0.018 · (1/EI_tX - 1/EI_t0) - 0.012/EI_t0) = 0.303 cm.
        Assert.Equal(0.303, M15.Verformungen.w_charakt_2, 3)

        Dim Aus As New StatikM15.StatikM15_Ausgabe With {.StatikM13_Berechnung_Obj = Ber, .CurSachbearbeiter = Sachbearbeiter(Tel:="", Fax:="456"), .LastfallKombinationObj = LK}
        Aus.set_OutputVariablesM15(M15, 0, "Modul15")
        Dim V = AusgabeKonstruktor.OutputVariables
        Assert.Equal("6.76", V("T_d"))
        Assert.Equal("19.6", V("l_effSpitze"))
        Assert.Equal("5.00", V("LSys"))
        Assert.Equal("Muster", V("NameSB"))
        ' Screws from a1c = 7 cm to mid-span: zone 2 (spacing 20) holds 125 - 77 = 48 cm, ceil(2.4)
        ' = 3; zone 4 (spacing 40) holds 250 - 197 - 19.61 · cos45° = 39.1 cm, floor(0.98) = 0. At
        ' constant spacing 1 + floor((250 - 7 - 28 · cos45°) / 17.5) = 13 per half span. The check
        ' sets the screw force against the resistance T_d.
        Assert.Equal("3", V("nVM_Stk2"))
        Assert.Equal("0", V("nVM_Stk4"))
        Assert.Equal("26", V("nVM_StkConst"))
        Assert.Equal(6.756, CSng(V("R_hord")), 3)

        ' A slab 200 cm wide counts b_eff = 12 + 2 · min(0.2 · 94 + 0.1 · 500, 0.2 · 500, 94)
        ' = 149.6 cm at every spacing tried and keeps its own width.
        M15.QuerschnittsWerte_t0.TQS(0).QGeo.b = 200 : M15.QuerschnittsWerte_tX.TQS(0).QGeo.b = 200
        Ber.Nachweis_M13_ForAllScrews(M15, "Modul15")
        Assert.Equal(149.6, M15.b_eff, 3)
        Assert.Equal(200, M15.QuerschnittsWerte_t0.TQS(0).QGeo.b)
    End Sub

End Class

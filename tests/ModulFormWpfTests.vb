' Modules 06 and 0303 (MELLENIA) without WPF: the forms load under Mono/Xvfb and use the 2D view.
Imports System.Windows.Forms
Imports MainForms

Public Class ModulFormWpfTests

    ''' <summary>
    ''' Both forms are created as ModulInitialisierenClass creates them (New, then the objects it
    ''' hands over, with the graphics object derived from the WPF 3D classes). Without 3D the 3D host
    ''' stays a plain control; 0303 then loads its six panels and, on its
    ''' result panel, dimensions the frame corner from the inputs (sizes in cm, moments in kNm):
    ''' a GL24h beam on a column left at softwood C24, corner variant B.
    ''' </summary>
    <Fact>
    Public Sub Modul06Und0303_LadenOhneWpf_0303Rechnet()
        Initialisieren("")
        Dim F06 As New frm_Modul06
        Assert.Equal(GetType(Control), F06.Controls.Find("PicSystemImage3D", False).Single().GetType())

        Dim Mat As New MaterialVerwalten.MaterialVerwaltenClass With {.DBCom = DBCom, .Sprache = Sprache}
        Mat.GlobaleMateriallisteEinlesen()
        Dim B As New StatikM0303.StatikM0303_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF,
            .VM_IntitialisierenObj = New StatikVerbindungsmittelAllgemein.VerbindungsmittelInitialisieren(DBCom, Sprache)}
        Dim TBox As SteuerelementeVerwalten.TextBoxVerwaltung = NeueTextBoxVerwaltung()
        TBox.DBCom = DBCom : TBox.Sprache = Sprache : TBox.DecimalChar = "."c
        Dim F As New frm_Modul0303 With {.StatikM_Berechnung_Obj = B, .MaterialVerwObj = Mat, .frmMainMDI = New frm_MainMDI With {.TextBoxVerwaltung_Obj = TBox},
            .TextBoxVerwaltungObj = TBox, .StatikM_Grafik_Obj = New StatikM0303.StatikM0303_Grafik With {.StatikM_BerechnungObj = B},
            .StatikM_Ausgabe_Obj = New StatikM0303.StatikM0303_Ausgabe With {.StatikM_Berechnung_Obj = B, .CurSachbearbeiter = Sachbearbeiter(),
                .AusgabeFormelObj = New Ausgabe.AusgabeFormel With {.AusgabeKonstruktorObj = New Ausgabe.AusgabeKonstruktor With {.DBCom = DBCom, .Sprache = Sprache}}}}
        F.Show()
        Dim Feld = Function(Name As String) F.Controls.Find(Name, True).Single()
        Assert.Equal(GetType(Control), Feld("PicSystemImage3D").GetType())
        Assert.Equal(12, Feld("MainPanelM0303").Controls.Count)
        ' Beam glulam GL24h (fourth material of the list), column at the first (softwood C24); beam 12/40 cm
        ' at 15°, column 12/40 cm, corner B, NKL 1.
        CType(Feld("dd_MatBauteil1"), ComboBox).SelectedIndex = 3
        For Each Wert In {"txt_bBinder=12", "txt_hBinder=40", "txt_bStuetze=12", "txt_hStuetze=40", "txt_AlfaFaserBinder=15", "txt_AlfaInnenBinder=0",
                          "txt_AlfaAussenBinder=0", "txt_AlfaFaserStuetze=0", "txt_AlfaInnenStuetze=0", "txt_AlfaAussenStuetze=0"}
            Feld(Wert.Split("="c)(0)).Text = Wert.Split("="c)(1)
        Next
        CType(Feld("opt_NKL1"), RadioButton).Checked = True
        CType(Feld("opt11B"), RadioButton).Checked = True
        ' Load case 1 (permanent, the first list entry): N/V/M -50/30/120 left, -40/-30/-60 right (kN, kNm); cases 2-9 empty.
        Dim LF1 = {"-50", "30", "120", "-40", "-30", "-60"}
        For Each Zelle In Feld("grp51").Controls.OfType(Of TabCell.TabCell)()
            Zelle.MyText = If(Zelle.Name.EndsWith("1"), LF1(CInt(Zelle.Name.Substring(9, 1)) - 1), "")
        Next
        ' The result panel shows the finished calculation: lever arm, screw and screws of the inner and
        ' outer plate, and the load case. By hand: x_i = 40/cos 15° = 41.41, start 41.41 - 5 = 36.41;
        ' the beam's f_vd = 0.6 · 0.25/1.3 = 0.1154 needs 1.5 · (18000/h - 60/2)/(12 · 40) <= f_vd, so
        ' h >= 268.97 -> 36.41 + 233 = 269.41 cm. DoTec/MZS plus 8x240 in the column (k_mod 0.6) with the
        ' column's density 350: F_ax,Rd = 0.6/1.3 · 1.15 · (350/350)² · 0.8 · 21.4/1.25 = 7.27 kN;
        ' F = 18000/269.41 -/+ 30 = 36.81 / 96.81 kN, n = ceil(F/(3 · 7.27)) = 2 / 5.
        CType(Feld("btn_P06"), RadioButton).PerformClick()
        Dim V = Ausgabe.AusgabeKonstruktor.OutputVariables
        Assert.Equal({"B", "GL24h", "C24"}, {V("Variante"), V("FKL1"), V("FKL2")})
        Assert.Equal({"269", "2", "5"}, {V("xM_eff"), V("nZD_Innen"), V("nZD_Aussen")})
        Assert.Equal("DoTec/MZS plus Senkkopf 8.0x240 (DMZ08240)", V("Schraube"))
        Assert.Equal({"TRUE", "120.00", "-60.00", "7.27", "36.81", "96.81", "2", "5", "FALSE"},
                     {V("LF1"), V("M_l1"), V("M_r1"), V("F_axRd1"), V("F_lEd_i1"), V("F_lEd_a1"), V("n_i1"), V("n_a1"), V("LF2")})
        ' All nine load cases filled (each as case 1): the result panel shows the rows of every one.
        For Each Zelle In Feld("grp51").Controls.OfType(Of TabCell.TabCell)()
            Zelle.MyText = LF1(CInt(Zelle.Name.Substring(9, 1)) - 1)
        Next
        CType(Feld("btn_P06"), RadioButton).PerformClick()
        Assert.Equal({"TRUE", "96.81", "5"}, {V("LF9"), V("F_lEd_a9"), V("n_a9")})
        ModulFormularTests.PanelZeigtAlleZeilen(Feld("PicErgebnis"), F.AusgabeFormelObj, DBCom, "M0303-D-DIN1052-08")
        F.Close()
    End Sub

    ''' <summary>
    ''' Module 06 without WPF draws its 2D sketch through the graphics object the factory creates, as
    ''' PicSystemImage_Paint does, here for the case of ModulM06M07Tests: GL24h main beam 16/32 cm cut
    ''' through, secondary beam 12/24 cm at right angles, V_d = 10 kN, screws DoTec/MZS plus 8x240.
    ''' </summary>
    <Fact>
    Public Sub Modul06_SkizzeOhneWpf()
        Initialisieren("Modul06")
        Dim B As New StatikM06.StatikM06_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF,
            .StatikM10_BerechnungObj = New StatikM10.StatikM10_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF}}
        Dim M06 As StatikM06.StatikM06_Berechnung.Statik_M06
        M06.Geo.Alfa_H_GRAD = 90
        With M06.Eingabe
            .nSrGrp = 2 : .SrVar = 1 : .HtRiegel = True : .V_d = 10 : .NKL = 1 : .LED = 3
            .MatHt.MatProp.Material.Index = 3 : .MatHt.MatProp.FKL.Index = 4 : .MatHt.MatProp.FKL.Name = "GL24h"
            .MatNt = .MatHt
            .MatHt.t = 16 : .MatHt.h = 32 : .MatNt.t = 12 : .MatNt.h = 24
        End With
        Dim Sr = Schraube("DoTec/MZS plus", 0.8, 24)
        B.Nachweis_M06_SelectedScrew(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(Sr), M06)
        B.M06GeometrieRechnen(45, M06)
        Dim Bild As New Drawing.Bitmap(800, 600)
        Ausgabe.AusgabeTabulator.InitialisiereDisplay(Bild)
        Using G = Drawing.Graphics.FromImage(Bild)
            Call New StatikM06.StatikM06_Grafik With {.StatikM_BerechnungObj = B}.PaintGraphikM06(G, M06, "", True, True, Sr, True)
        End Using
        ' Beams, screw and dimension chains drawn on the empty bitmap.
        Dim Gezeichnet = Enumerable.Range(0, 800 * 600).Count(Function(i) Bild.GetPixel(i Mod 800, i \ 800).A > 0)
        Assert.True(Gezeichnet > 2000, Gezeichnet & " Punkte gezeichnet")
    End Sub

End Class

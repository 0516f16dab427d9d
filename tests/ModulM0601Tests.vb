' Module 0601, timber-concrete composite beam: StatikM0601_Berechnung as frm_Modul0601
' fills and starts it, its output class, and a position run from the program's start.
Imports System.Windows.Forms
Imports MainForms
Imports NormEinstellungen

Public Class ModulM0601Tests

    ''' <summary>051_HBV writes its model files to the Desktop folder, which a fresh machine may lack.</summary>
    Public Sub New()
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
    End Sub

    ''' <summary>
    ''' As frm_Modul0601.get_EingabeParameter fills it: single span 5 m on 10 cm supports (record
    ''' "A##0.0##0.0##A##A": a wall on both, dxWall before the first row at each end), C24 12/24 cm at
    ''' e = 62.5 cm, 2.5 cm boarding, 10 cm concrete, screws at 45° (opt22B); dead load g and imposed
    ''' load q in kN/m².
    ''' </summary>
    Private Function Berechnung(ByVal g As String, ByVal q As String) As StatikM0601.StatikM0601_Berechnung
        Initialisieren("")
        Dim N = NormEinstellungenClass.CurrentNorm
        Dim Ber As New StatikM0601.StatikM0601_Berechnung("MELLENIA", "D", "D", "D", N.NormKennung_TIMBER, N.KennungNAD_EC5, N.NormKennung_LOADS, N.KennungNAD_EC1)
        With Ber
            .LBeam(1) = 500 : .LSup(0) = 10 : .LSup(1) = 10
            .SupDirekt(0) = True : .dX_Con_le(1) = .dxWall : .dX_Con_ri(1) = .dxWall
            .TimberElement.Querschnittswerte.b = 12 : .TimberElement.Querschnittswerte.h = 24
            .TimberElement.Querschnittswerte.b_Fastener = 12 : .TimberElement.Querschnittswerte.t_Fastener = 24
            .MatKeyBeam = "0" : .FKLKeyBeam = "1" : .MatKeyBoarding = "0" : .FKLKeyBoarding = "1"
            .e_Beam = 62.5
            .ConcreteElement.Querschnittswerte.h = 10 : .ConcreteElement.E_cm = 2880
            .InterlayerElement.Querschnittswerte.Set_RechteckQuerschnitt(.e_Beam, 2.5)
            .TextLastTyp11 = "1##0##201##0##0##Eigengewicht##0##" & g & "##0##0##0##0##1§§1##0##301##1##0##Nutzlast##0##" & q & "##0##0##0##0##1"
            .VerbundVar = 1
        End With
        Ber.StartCalculation()
        Return Ber
    End Function

    <Fact>
    Public Sub M0601_Verbundbalken_Handwert()
        Dim Ber = Berechnung("1", "0.5")
        ' The fifth connector of Modul0601_FT, ASSY VG 10x240: R_l_0 = (cos 45° + π/4 · sin 45°) ·
        ' 0.8/1.3 · k_ax 0.857 · 1.05 · 18 cm of thread in the beam = 12.59 kN. The shear to carry on
        ' each half, M_d · S/I = 408 kNcm · 12187.5 / 366200.6 = 13.6 kN, needs ceil(1.08) = 2 screws.
        ' The first row lies at LSup/2 + dxWall + l_s · cos 45° = 5 + 30 + 16.97 cm from each end. The
        ' first screw is owed once the shear summed from the support reaches half of the half's (at
        ' the element from 76.6 cm): it goes into the first row, and the row position moves on to 77;
        ' the second, owed at midspan, is left over for that position.
        Assert.Equal(2, Ber.nSchrauben)
        Assert.Equal(51.97, Ber.iSchraubenListe(0)(0), 2)
        Assert.Equal({1.0F, 45.0F}, Ber.iSchraubenListe(0).Skip(1))
        Assert.Equal({77.0F, 1.0F, 45.0F}, Ber.iSchraubenListe(1))
        Assert.Equal(2, Ber.iSchraubenListe.Count)
        Assert.Equal(448.03, Ber.kSchraubenListe(0)(0), 2)
        Assert.Equal({1.0F, -45.0F}, Ber.kSchraubenListe(0).Skip(1))
        ' Both checks pass, so the vibration data is filled: concrete flange 12 + 2 · min(0.2 · 25.25
        ' + 50, 100, 25.25) = 62.5 cm wide, EA = 2880 · 62.5 · 10.
        Assert.Equal(1800000.0F, Ber.SchwingungsNachweis.EA_1)

        ' The report: loads per beam 1 · 0.625 and 0.5 · 0.625 kN/m with their load-duration class
        ' (action 201 permanent, 301 medium-term) and group.
        Call New StatikM0601.StatikM0601_Ausgabe With {.CurSachbearbeiter = Sachbearbeiter()}.set_OutputVariablesM0601(Ber)
        Dim V = Ausgabe.AusgabeKonstruktor.OutputVariables
        Assert.Equal("0.63 kN/m (ständig, 00); 0.31 kN/m (mittel, 01)", V("Lasten"))
        Assert.Equal("12.59", V("R_l_0"))
        Assert.Equal("x = 52.0 cm: 1; x = 77.0 cm: 1", V("Reihen"))
        Assert.Equal("x = 448.0 cm: 1; x = 421.0 cm: 1", V("ReihenRechts"))
        Assert.Equal("ASSY VG Senkkopf 10.0x240 gem. Z-9.1-514", V("Schraube"))
        Assert.Equal("62.5", V("b_c"))
        Assert.Equal("erfüllt", V("Nachweis"))
    End Sub

    <Fact>
    Public Sub M0601_SchraubeUeberlastet_KeinSchwingungsnachweis()
        ' A floor of g = 2 + 1 kN/m², q = 2 kN/m² (category A, medium-term): q_d = 1.35 · 1.875 + 1.5
        ' · 1.25 = 4.41 kN/m a beam, M_d = 1371 kNcm, M_d · S/I = 45.6 kN a half: ceil(45.6 / 12.59) =
        ' ceil(3.62) = 4 screws. A row holds at most 1 + floor((12 - 2 · 2.5) / 2.5) - 1 = 2. At the
        ' first row the shear summed up to x = 51.6 cm owes 4 · 37 % = 1.5 screws: 2 there; the third,
        ' owed from 75 % on (the element from 126.6 cm), goes into the next row position 51.97 + 8 and
        ' moves it on to 127; the fourth, owed at midspan, is left over for 127. The truss gives the first row 25.2 kN, 12.6 kN a screw above
        ' R_ax,d = 9.97 kN: the check fails and ends the run.
        Dim Ber = Berechnung("3", "2")
        Assert.Equal(4, Ber.nSchrauben)
        Assert.Equal(3, Ber.iSchraubenListe.Count)
        Assert.Equal({2.0F, 45.0F}, Ber.iSchraubenListe(0).Skip(1))
        Assert.Equal(59.97, Ber.iSchraubenListe(1)(0), 2)
        Assert.Equal({127.0F, 1.0F, 45.0F}, Ber.iSchraubenListe(2))
        Assert.Equal(448.03, Ber.kSchraubenListe(0)(0), 2)
        Assert.Equal({2.0F, -45.0F}, Ber.kSchraubenListe(0).Skip(1))
        Assert.False(Ber.allesOkay)
        Assert.Equal(0.0F, Ber.SchwingungsNachweis.EA_1)
        ' The next run starts on new models and lists. g = 2, q = 1: 3 screws, rows of 2 and 1; the
        ' first row's 17.2 kN are shared by its two screws, 8.6 kN each, within 9.97 kN: it passes.
        Ber.TextLastTyp11 = "1##0##201##0##0##Eigengewicht##0##2##0##0##0##0##1§§1##0##301##1##0##Nutzlast##0##1##0##0##0##0##1"
        Ber.StartCalculation()
        Assert.Equal(3, Ber.nSchrauben)
        Assert.Equal({2.0F, 45.0F}, Ber.iSchraubenListe(0).Skip(1))
        Assert.True(Ber.allesOkay)
        Assert.Equal(1800000.0F, Ber.SchwingungsNachweis.EA_1)
    End Sub

    <Fact>
    Public Sub Schwingungsnachweis_Flaechendecke_Handwert()
        ' A slab per mm of width (N, mm): concrete EI 2.5e9, EA 3e6 on a board stack EI 7.5e9, EA 3e6,
        ' centroids a = 150 apart, K_ser 2, span 5 m, m 2.5e-7, field 4 m wide, wet screed (Xi 0.01).
        ' EI_A = 1e10, EI_B = 3e6 · 3e6 / 6e6 · 150² = 3.375e10, S = 150² · 2 = 45000, EI_ef = 1e10 +
        ' 3.375e10 / (1 + π² · 3.375e10 / (45000 · 5000²)) = 3.604e10; f_0 = π / (2 · 5000²) ·
        ' √(3.604e10 / 2.5e-7) = 23.86 Hz, alpha = 0.8 · (3.604e10 / 2.5e9)^0.25 = 1.5588, f_1 = f_0 ·
        ' √(1 + 1 / alpha) = 30.56 Hz; v = √(40 / f_0) · 2.4 · alpha / (m · b · L) = 0.9689, b = v^(1 /
        ' (f_1 · 0.01 - 1)) = 1.047.
        Dim S As New StatikGebrauchstauglichkeitsnachweise.Schwingungsnachweis With {.EI_1 = 2500000000.0F, .EA_1 = 3000000, .EI_2 = 7500000000.0F, .EA_2 = 3000000, .a = 150, .K_ser = 2, .L_0 = 5000, .m = 0.00000025F, .b_Feld = 4000}
        S.SchwingungsnachweisFlaechendecke()
        Assert.Equal(23.86, S.f_0, 2)
        Assert.Equal(30.56, S.f_1, 2)
        Assert.Equal(1.047, S.bImpuls, 3)
        ' A beam floor, C24 about 12/24 at e = 625: f_1 = π / (2 · 5000²) · √(1.5e12 / (2.5e-7 · 625))
        ' = 6.156 Hz, v = 1 / (2.5e-7 · 625 · 2500 + 50) = 0.019845, b = v^(1 / (f_1 · 0.01 - 1)) = 65.17.
        S = New StatikGebrauchstauglichkeitsnachweise.Schwingungsnachweis With {.EI_2 = 1.5E+12F, .e_Balken = 625, .L_0 = 5000, .m = 0.00000025F, .b_Feld = 4000}
        S.SchwingungsnachweisBalkendecke()
        Assert.Equal(6.156, S.f_1, 3)
        Assert.Equal(65.17, S.bImpuls, 2)
    End Sub

    Private Shared Function Feld(ByVal Obj As Object, ByVal Name As String) As Object
        Return Obj.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(Obj)
    End Function

    ''' <summary>
    ''' From the program's start in a folder of its own, with a Desktop folder that does not exist
    ''' yet: a project, a new position "Decke 1" of Modul0601 with the form's defaults (saved into
    ''' the project at once), a row added to the load table with its load duration and group picked
    ''' from the row's menus and a value typed in, the calculation (panel 5) and the results (panel
    ''' 6); a beam width of 0, a row added and removed again; the trapezoid loads without rows, and
    ''' an overhang typed in.
    ''' </summary>
    <Fact>
    Public Sub M0601_NeuePositionMitVorgabenUndLastRechnen()
        Dim Ordner As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        For Each D In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(f) {".pbdb", ".ico", ".docx"}.Contains(IO.Path.GetExtension(f).ToLower()))
            IO.File.Copy(D, IO.Path.Combine(Ordner, IO.Path.GetFileName(D)))
        Next
        Dim Haupt As frm_MainMDI = Nothing
        ' Modal dialogs: the project's file dialog gets its file, frm_Dialog03 the position, message
        ' boxes their first button (OK, Yes); others close.
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick,
            Sub()
                For Each F As Form In Application.OpenForms
                    If Not F.Modal Then Continue For
                    If F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) IsNot Nothing Then
                        F.Controls.OfType(Of Button)().First().PerformClick()
                    ElseIf Haupt IsNot Nothing AndAlso GetType(FileDialog).GetField("form", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Haupt.SaveFileDialog) Is F Then
                        CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Haupt.SaveFileDialog), ComboBox).Text = IO.Path.Combine(Ordner, "Decke.pp")
                        CType(GetType(FileDialog).GetField("openSaveButton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Haupt.SaveFileDialog), Button).PerformClick()
                    ElseIf TypeOf F Is frm_Dialog03 Then
                        CType(Feld(F, "txt_PositionBezeichnung"), TextBox).Text = "Decke 1"
                        CType(Feld(F, "dd_ModulName"), ComboBox).SelectedItem = "Holz-Beton-Verbunddecke"
                        F.BeginInvoke(New Action(AddressOf CType(Feld(F, "btn_OK"), Button).PerformClick))
                    Else
                        F.Close()
                    End If
                    Exit For
                Next
            End Sub
        ' A home without a Desktop folder: the start makes the folder that the calculation writes to.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", IO.Path.Combine(Ordner, "Desktop"))
        MitMeldung(Sub()
                       Uhr.Start()
                       Dim Arbeitsordner As String = Environment.CurrentDirectory
                       Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(Ordner, "Start")).FullName
                       Call New Initialisierung.FormInitialisierungClass().InitialisiereProject(IO.Path.Combine(Ordner, "Initialisierung.exe"))
                       Environment.CurrentDirectory = Arbeitsordner
                   End Sub)
        Haupt = Application.OpenForms.OfType(Of frm_MainMDI)().Single()
        Try
            CType(Feld(Haupt, "MenuItem_0101"), MenuItem).PerformClick()
            CType(Feld(Haupt, "MenuItem_0201"), MenuItem).PerformClick()
            Application.DoEvents()
            Dim F As frm_Modul0601 = ModulInitialisierenClass.CurCalModul.CurForm
            ' The position is saved with the form's defaults, the load table in its memo column.
            Dim Spalte As String = MyDBCom.DBCommands.getDataTableFromDB("SELECT Linked FROM Tab_M0601_Controls WHERE ControlName='txt_LastTyp11'", Haupt.DBCom.ConProgrDB).Rows(0)(0)
            Assert.Equal(ModulFormularTests.Finde(F, "txt_LastTyp11").Text, MyDBCom.DBCommands.getDataTableFromDB("SELECT """ & Spalte & """ FROM Tab_PosDaten WHERE PositionName='Decke 1'", Haupt.DBCom.ConProjectDB).Rows(0)(0).ToString())

            ' One row per load table: the floor's self-weight, 3 kN/m² permanent. A second row; the
            ' table's rows are 25 px apart, so its load-duration button is the one clicked there.
            Dim Lasten As LoadConfig.LoadConfigControl = ModulFormularTests.Finde(F, "TabPage1").Controls.OfType(Of LoadConfig.LoadConfigControl)().Single()
            Assert.Equal(1, Lasten.MyRowsCounter)
            ' The trapezoid loads start without rows, and a text that holds no row leaves none.
            Dim Trapez As LoadConfig.LoadConfigControl = ModulFormularTests.Finde(F, "TabPage2").Controls.OfType(Of LoadConfig.LoadConfigControl)().Single()
            Assert.Equal(0, Trapez.MyRowsCounter)
            Trapez.MyValueString = "0"
            Assert.Equal(0, Trapez.MyRowsCounter)
            ' A trapezoid row, as a position keeps it, comes back with all its values.
            Trapez.MyValueString = "21##0##201##1##1##Trapez##1.00##2.00##2.00##3.00##0.00####1.00"
            Assert.Equal("21##0##201##1##1##Trapez##1.00##2.00##2.00##3.00##0.00####1.00", Trapez.MyValueString)
            CType(ModulFormularTests.Finde(F, "btn_P04"), RadioButton).PerformClick()
            CType(ModulFormularTests.Finde(Lasten, "btn_LineAddAfter"), Button).PerformClick()
            Dim Zeile = Lasten.getMyTabLoadRows(2)
            Dim KLED As Button = ModulFormularTests.Finde(Zeile, "btn_KLED")
            Assert.Same(Zeile, Zeile.Parent.GetChildAtPoint(Zeile.Location + KLED.Location + New Drawing.Size(KLED.Width \ 2, KLED.Height \ 2)))
            ' The menus the row's buttons open: imposed load cat. A (medium-term), group 2.
            Dim MenueKLED As ContextMenu = CType(Feld(Lasten, "MyContextMenu_KLED"), Control).ContextMenu
            MenueKLED.MenuItems.Cast(Of MenuItem)().Single(Function(m) m.Text = "mittel").MenuItems(0).PerformClick()
            CType(Feld(Lasten, "MyContextMenuGrp"), Control).ContextMenu.MenuItems(2).PerformClick()
            Zeile.T(2) = "2"
            Assert.Equal("mittel", KLED.Text)

            CType(ModulFormularTests.Finde(F, "btn_P05"), RadioButton).PerformClick()
            CType(ModulFormularTests.Finde(F, "btn_P06"), RadioButton).PerformClick()
            Dim V = Ausgabe.AusgabeKonstruktor.OutputVariables
            ' Per beam at e = 62.5 cm: 3 · 0.625 and 2 · 0.625 kN/m. The medium-term load governs
            ' the screw's capacity (k_mod 0.8): 12.59 kN as in the hand value above. The floor of
            ' M0601_SchraubeUeberlastet_KeinSchwingungsnachweis: 4 screws a half in its rows, not
            ' fulfilled; the walls of both supports keep the first rows 51.97 cm from each end.
            Assert.Equal("1.88 kN/m (ständig, 01); 1.25 kN/m (mittel, 02)", V("Lasten"))
            Assert.Equal("12.59", V("R_l_0"))
            Assert.Equal("4", V("n_Sr"))
            Assert.Equal("x = 52.0 cm: 2; x = 60.0 cm: 1; x = 127.0 cm: 1", V("Reihen"))
            Assert.Equal("nicht erfüllt", V("Nachweis"))
            Dim Ber As StatikM0601.StatikM0601_Berechnung = GetType(frm_Modul0601).GetField("MyStatikM0601_Berechnung_Obj", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F)
            Assert.Equal(448.03, Ber.kSchraubenListe(0)(0), 2)
            Assert.True(IO.File.Exists(IO.Path.Combine(Ordner, "Desktop", "stab2d.ssy")))
            Assert.Equal("5.00", V("L"))
            Assert.Equal("C24", V("FKL"))
            Assert.Equal("ASSY VG", ModulFormularTests.Finde(F, "txt_SrTyp").Text)
            Assert.True(Haupt.MenuItem_0402.Enabled)

            ' A beam width of 0 and an empty or zero span are marked and keep the calculation and the
            ' results closed.
            For Each Box In {({"txt_bT1", "0", "12"}), ({"TBox_L2", "", "5"}), ({"TBox_L2", "0", "5"})}
                Dim Eingabe As MyControls.MyTextBox = ModulFormularTests.Finde(F, Box(0))
                Eingabe.Text = Box(1)
                Assert.NotEqual(0, Eingabe.ErrorNr)
                Assert.False(ModulFormularTests.Finde(F, "btn_P05").Enabled)
                Assert.False(ModulFormularTests.Finde(F, "btn_P06").Enabled)
                Eingabe.Text = Box(2)
                Assert.True(ModulFormularTests.Finde(F, "btn_P06").Enabled)
            Next

            ' A row added with a value and removed again: gone from the load text, the results and the
            ' saved position.
            Dim Lasttext As String = ModulFormularTests.Finde(F, "txt_LastTyp11").Text
            CType(ModulFormularTests.Finde(F, "btn_P04"), RadioButton).PerformClick()
            CType(ModulFormularTests.Finde(Lasten, "btn_LineAddAfter"), Button).PerformClick()
            Lasten.getMyTabLoadRows(3).T(2) = "1"
            Assert.Equal(3, Split(ModulFormularTests.Finde(F, "txt_LastTyp11").Text, "§§").Length)
            ' As a click does, the button takes the focus from the row before it removes the row.
            Dim Entfernen As Button = ModulFormularTests.Finde(Lasten, "btn_LineRemove")
            Entfernen.Select()
            Entfernen.PerformClick()
            Assert.Equal(Lasttext, ModulFormularTests.Finde(F, "txt_LastTyp11").Text)
            CType(ModulFormularTests.Finde(F, "btn_P05"), RadioButton).PerformClick()
            CType(ModulFormularTests.Finde(F, "btn_P06"), RadioButton).PerformClick()
            Assert.Equal("1.88 kN/m (ständig, 01); 1.25 kN/m (mittel, 02)", Ausgabe.AusgabeKonstruktor.OutputVariables("Lasten"))
            CType(Feld(Haupt, "MenuItem_0203"), MenuItem).PerformClick()
            Application.DoEvents()
            Assert.Equal(Lasttext, MyDBCom.DBCommands.getDataTableFromDB("SELECT """ & Spalte & """ FROM Tab_PosDaten WHERE PositionName='Decke 1'", Haupt.DBCom.ConProjectDB).Rows(0)(0).ToString())

            ' An overhang typed into the box of the support entered before goes into its record.
            CType(ModulFormularTests.Finde(F, "btn_P01"), RadioButton).PerformClick()
            ModulFormularTests.Finde(F, "TBox_LLager1").Select()
            Dim Ueberstand As Control = ModulFormularTests.Finde(F, "TBox_e_cR")
            Ueberstand.Select()
            Ueberstand.Text = "60"
            Assert.Equal("A##0.0##60##A##A##", ModulFormularTests.Finde(F, "TBox_Lager1").Text)
        Finally
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Nothing)
            Haupt.ModulInitialisierenObj.AktuellesBerechnungsModulSchliessen()
            Haupt.BeginInvoke(New Action(AddressOf Haupt.Close))
            Application.Run()
            Uhr.Stop()
        End Try
    End Sub

End Class

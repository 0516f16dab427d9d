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
    ''' "A##0.0##0.0##A##A"), C24 12/24 cm at e = 62.5 cm, 2.5 cm boarding, 10 cm concrete, screws
    ''' at 45° (opt22B); dead load g and imposed load q in kN/m².
    ''' </summary>
    Private Function Berechnung(ByVal g As String, ByVal q As String) As StatikM0601.StatikM0601_Berechnung
        Initialisieren("")
        Dim N = NormEinstellungenClass.CurrentNorm
        Dim Ber As New StatikM0601.StatikM0601_Berechnung("MELLENIA", "D", "D", "D", N.NormKennung_TIMBER, N.KennungNAD_EC5, N.NormKennung_LOADS, N.KennungNAD_EC1)
        With Ber
            .LBeam(1) = 500 : .LSup(0) = 10 : .LSup(1) = 10
            .SupDirekt(0) = True : .dX_Con_le(0) = .dxWall : .dX_Con_le(1) = .dxWall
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
        ' 0.8/1.3 · k_ax 0.857 · 1.05 · 18 cm of thread in the beam = 12.59 kN, one screw per side.
        ' Its first row lies at LSup/2 + dxWall + l_s · cos 45° = 5 + 30 + 16.97 cm.
        Assert.Equal(1, Ber.nSchrauben)
        Assert.Equal(51.97, Ber.iSchraubenListe(0)(0), 2)
        Assert.Equal({1.0F, 45.0F}, Ber.iSchraubenListe(0).Skip(1))
        ' Both checks pass, so the vibration data is filled: concrete flange 12 + 2 · min(0.2 · 25.25
        ' + 50, 100, 25.25) = 62.5 cm wide, EA = 2880 · 62.5 · 10.
        Assert.Equal(1800000.0F, Ber.SchwingungsNachweis.EA_1)

        ' The report: loads per beam 1 · 0.625 and 0.5 · 0.625 kN/m with their load-duration class
        ' (action 201 permanent, 301 medium-term) and group.
        Call New StatikM0601.StatikM0601_Ausgabe With {.CurSachbearbeiter = Sachbearbeiter()}.set_OutputVariablesM0601(Ber)
        Dim V = Ausgabe.AusgabeKonstruktor.OutputVariables
        Assert.Equal("0.63 kN/m (ständig, 00); 0.31 kN/m (mittel, 01)", V("Lasten"))
        Assert.Equal("12.59", V("R_l_0"))
        Assert.Equal("x = 52.0 cm: 1", V("Reihen"))
        Assert.Equal("ASSY VG Senkkopf 10.0x240 gem. Z-9.1-514", V("Schraube"))
        Assert.Equal("62.5", V("b_c"))
        Assert.Equal("erfüllt", V("Nachweis"))
    End Sub

    <Fact>
    Public Sub M0601_SchraubeUeberlastet_KeinSchwingungsnachweis()
        ' g = 3, q = 2 kN/m²: three screws are needed, but a row holds at most 1 + floor((12 - 2 · 2.5)
        ' / 2.5) - 1 = 2, and its 15.9 kN exceed R_ax,d = 9.97 kN: the check fails and ends the run.
        Dim Ber = Berechnung("3", "2")
        Assert.Equal(3, Ber.nSchrauben)
        Assert.False(Ber.allesOkay)
        Assert.Equal(0.0F, Ber.SchwingungsNachweis.EA_1)
        ' The next run starts on new models and lists: the light loads pass again.
        Ber.TextLastTyp11 = "1##0##201##0##0##Eigengewicht##0##1##0##0##0##0##1§§1##0##301##1##0##Nutzlast##0##0.5##0##0##0##0##1"
        Ber.StartCalculation()
        Assert.Equal(1, Ber.nSchrauben)
        Assert.Equal(1800000.0F, Ber.SchwingungsNachweis.EA_1)
    End Sub

    Private Shared Function Feld(ByVal Obj As Object, ByVal Name As String) As Object
        Return Obj.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(Obj)
    End Function

    ''' <summary>
    ''' From the program's start in a folder of its own: a project, a new position "Decke 1" of
    ''' Modul0601 with the form's defaults (saved into the project at once), a row added to the load
    ''' table with its load duration and group picked from the row's menus and a value typed in,
    ''' the calculation (panel 5) and the results (panel 6).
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
            ' the screw's capacity (k_mod 0.8): 12.59 kN as in the hand value above.
            Assert.Equal("1.88 kN/m (ständig, 01); 1.25 kN/m (mittel, 02)", V("Lasten"))
            Assert.Equal("12.59", V("R_l_0"))
            Assert.Equal("5.00", V("L"))
            Assert.Equal("C24", V("FKL"))
            Assert.Equal("ASSY VG", ModulFormularTests.Finde(F, "txt_SrTyp").Text)
            Assert.True(Haupt.MenuItem_0402.Enabled)
        Finally
            Haupt.ModulInitialisierenObj.AktuellesBerechnungsModulSchliessen()
            Haupt.BeginInvoke(New Action(AddressOf Haupt.Close))
            Application.Run()
            Uhr.Stop()
        End Try
    End Sub

End Class

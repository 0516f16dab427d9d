' Projects and positions as a user runs them from the main program's start
' (004 FormInitialisierungClass, MELLENIA: projects are databases), under Xvfb.
Imports System.Windows.Forms
Imports MainForms

Public Class ProjektPositionTests

    ''' <summary>Program folder of its own (databases, icons), so the project list starts empty.</summary>
    Private ReadOnly Ordner As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    ''' <summary>How the test answers the next modal dialog; the message boxes' texts.</summary>
    Private Antwort As Action(Of Form)
    Private ReadOnly Meldungen As New List(Of String)
    ''' <summary>How many of the next questions are answered No.</summary>
    Private Nein As Integer
    Private Haupt As frm_MainMDI

    Private Shared Function Element(ByVal Obj As Object, ByVal Name As String) As Object
        Return Obj.GetType().GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(Obj)
    End Function

    ''' <summary>Runs a menu item as a click does; its dialogs are answered by Antwort, its message boxes with OK.</summary>
    Private Sub Menue(ByVal Nr As String, Optional ByVal Dialog As Action(Of Form) = Nothing)
        Antwort = Dialog
        CType(Element(Haupt, "MenuItem_" & Nr), MenuItem).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Answers the program's file dialog with the file Datei.</summary>
    Private Function Datei(ByVal Name As String) As Action(Of Form)
        Return Sub(F)
                   For Each D As FileDialog In {Haupt.SaveFileDialog, Haupt.OpenFileDialog}
                       If GetType(FileDialog).GetField("form", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(D) Is F Then
                           CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(D), ComboBox).Text = IO.Path.Combine(Ordner, Name)
                           CType(GetType(FileDialog).GetField("openSaveButton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(D), Button).PerformClick()
                       End If
                   Next
               End Sub
    End Function

    ''' <summary>Answers frm_Dialog03 (new position, Save As) with name, description and module text.</summary>
    Private Shared Function Position(ByVal Name As String, Optional ByVal Modul As String = "Axial beanspruchte Verbindung") As Action(Of Form)
        Return Sub(F)
                   CType(Element(F, "txt_PositionBezeichnung"), TextBox).Text = Name
                   CType(Element(F, "txt_PositionBeschreibung"), TextBox).Text = "Beschreibung " & Name
                   CType(Element(F, "dd_ModulName"), ComboBox).SelectedItem = Modul
                   F.BeginInvoke(New Action(AddressOf CType(Element(F, "btn_OK"), Button).PerformClick))
               End Sub
    End Function

    ''' <summary>
    ''' Answers the first start's new-project dialog (frm_Dialog02): name and description, the file
    ''' chosen with "..." (its folder browser cancelled, then the save dialog), then OK.
    ''' </summary>
    Private Function NeuesProjekt(ByVal Name As String, ByVal Beschreibung As String) As Action(Of Form)
        Dim Schritt As Integer = 0
        Return Sub(F)
                   ' Asked while the start-up shows the dialog, before Starten has the main window.
                   Haupt = Application.OpenForms.OfType(Of frm_MainMDI)().Single()
                   ' The dialog on top: "..." opens its dialogs over frm_Dialog02.
                   F = Application.OpenForms.Cast(Of Form)().Last(Function(o) o.Modal)
                   If TypeOf F Is frm_Dialog02 AndAlso Schritt = 0 Then
                       CType(Element(F, "txt_ProjektBezeichnung"), TextBox).Text = Name
                       CType(Element(F, "txt_ProjektBeschreibung"), TextBox).Text = Beschreibung
                       F.BeginInvoke(New Action(AddressOf CType(Element(F, "btn_Directory"), Button).PerformClick))
                       Schritt = 1
                   ElseIf TypeOf F Is frm_Dialog02 AndAlso CType(Element(F, "txt_SelectedDirectory"), TextBox).Text <> "" Then
                       F.BeginInvoke(New Action(AddressOf CType(Element(F, "btn_OK"), Button).PerformClick))
                   ElseIf GetType(CommonDialog).GetField("form", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Haupt.FolderBrowserDialog) Is F Then
                       F.Close()
                   ElseIf TypeOf F IsNot frm_Dialog02 Then
                       Datei(Name & ".pp")(F)
                   End If
               End Sub
    End Function

    ''' <summary>Program folder, the answering timer, and the quit messages of an earlier test taken.</summary>
    Private Sub Einrichten()
        For Each D In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(f) {".pbdb", ".ico", ".docx"}.Contains(IO.Path.GetExtension(f).ToLower()))
            IO.File.Copy(D, IO.Path.Combine(Ordner, IO.Path.GetFileName(D)))
        Next
        Uhr = New Timer With {.Interval = 100}
        AddHandler Uhr.Tick,
            Sub()
                ' The last opened first: a message box over an open dialog is answered before it.
                For Each F As Form In Application.OpenForms.Cast(Of Form)().Reverse()
                    Dim Text = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If Text IsNot Nothing Then
                        Meldungen.Add(Text.GetValue(F))
                        ' Mono's message box: the first button is OK or Yes.
                        Dim Knoepfe = F.Controls.OfType(Of Button)()
                        If Nein > 0 Then Nein -= 1 : Knoepfe.Single(Function(b) b.Text.Replace("&", "") = "No").PerformClick() Else Knoepfe.First().PerformClick()
                        Exit For
                    ElseIf F.Modal Then
                        If Antwort Is Nothing Then F.Close() Else Antwort(F)
                        Exit For
                    End If
                Next
            End Sub
        MitMeldung(Sub()
                   End Sub)
        Uhr.Start()
    End Sub

    Private Uhr As Timer

    Private Sub Starten(Optional ByVal Dialog As Action(Of Form) = Nothing)
        Dim Arbeitsordner As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(Ordner, IO.Path.GetRandomFileName())).FullName
        Antwort = Dialog
        Call New Initialisierung.FormInitialisierungClass().InitialisiereProject(IO.Path.Combine(Ordner, "Initialisierung.exe"))
        Environment.CurrentDirectory = Arbeitsordner
        Haupt = Application.OpenForms.OfType(Of frm_MainMDI)().Single()
    End Sub

    Private Sub Beenden()
        Haupt.BeginInvoke(New Action(AddressOf Haupt.Close))
        Application.Run()
        ' Mono: quit messages left by Application.Exit are taken by dialogs that close themselves.
        MitMeldung(Sub()
                   End Sub)
    End Sub

    ''' <summary>The control of that name on the open module form.</summary>
    Private Shared Function Feld(ByVal Name As String) As Control
        Return SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(ModulInitialisierenClass.CurCalModul.CurForm, Name)
    End Function

    Private Function Eingabe() As TextBox
        Return CType(Feld("txt_N_d"), TextBox)
    End Function

    Private Function PosDaten(ByVal Spalte As String) As String()
        Dim Werte As New List(Of String)
        For Each Zeile As System.Data.DataRow In MyDBCom.DBCommands.getDataTableFromDB("SELECT * FROM Tab_PosDaten ORDER BY PositionName", Haupt.DBCom.ConProjectDB).Rows
            Werte.Add(Zeile("PositionName").ToString() & "=" & Zeile(Spalte).ToString())
        Next
        Return Werte.ToArray()
    End Function

    Private Function Baum() As String()
        Return Haupt.frmSTRUCTURE.tree_Module.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>
    ''' The first start's project (new-project dialog) made with its name and description, shown in
    ''' the title, made again under its name after the question, and reopened at the next start; a
    ''' new project (file dialog, copy of file_temp), two Modul07 positions with their loads saved
    ''' (the module form placed beside the tree), the name check, the project saved as a copy; the
    ''' first opened, then reopened at the next start with both positions, whose inputs come back
    ''' into the module form.
    ''' </summary>
    <Fact>
    Public Sub ProjektMitZweiPositionenAnlegenUndWiederOeffnen()
        Einrichten()
        Starten(NeuesProjekt("Halle Nord", "Lagerhalle"))
        Assert.Equal("MELLENIA DoTec-Rechner (V2.00 - 14.09.2011) - Halle Nord.pp [---]", Haupt.Text)
        Assert.Equal("", Haupt.frmPosVerwaltung.txt_CurPosName.Text)
        Beenden()
        ' Its file gone, the next start asks for a project again, and the name is in the list: No
        ' keeps the dialog open, and its OK asks again.
        IO.File.Delete(IO.Path.Combine(Ordner, "Halle Nord.pp"))
        Nein = 1
        Starten(NeuesProjekt("Halle Nord", "Lagerhalle"))
        Assert.Equal("Das Projekt existiert bereits. Soll es überschrieben werden?", Meldungen.Last())
        Assert.Equal(2, Meldungen.FindAll(Function(m) m = Meldungen.Last()).Count)
        Beenden()
        Starten()
        Assert.Equal("MELLENIA DoTec-Rechner (V2.00 - 14.09.2011) - Halle Nord(Halle Nord.pp)", Haupt.Text)
        Assert.Equal("Lagerhalle", ProjekteVerwaltenOberklasse.CurProject.Description)

        Menue("0101", Datei("Hallendach.pp"))
        Assert.True(IO.File.Exists(IO.Path.Combine(Ordner, "Hallendach.pp")))
        Assert.Equal("Hallendach", MyDBCom.DBCommands.getDataTableFromDB("SELECT Wert FROM Tab_ProjektEigenschaften WHERE ProjektEigenschaft='ProjektName'", Haupt.DBCom.ConProjectDB).Rows(0)(0))
        Assert.False(Haupt.MenuItem_0402.Enabled)

        Menue("0201", Position("Pos 1"))
        Assert.Equal(New Drawing.Point(Haupt.frmSTRUCTURE.Width, 0), ModulInitialisierenClass.CurCalModul.CurForm.Location)
        Eingabe().Text = "12"
        Menue("0203")
        Menue("0201", Position("Pos 2"))
        Eingabe().Text = "15"
        Menue("0203")
        Menue("0201", Position("Pos 1"))
        Assert.Equal("Dieser Positionsname ist bereits vergeben.", Meldungen.Last())
        Dim Spalte As String = MyDBCom.DBCommands.getDataTableFromDB("SELECT Linked FROM Tab_M07_Controls WHERE ControlName='txt_N_d'", Haupt.DBCom.ConProgrDB).Rows(0)(0)
        Assert.Equal({"Pos 1=12", "Pos 2=15"}, PosDaten(Spalte))
        Menue("0104", Datei("Hallendach2.pp"))
        Assert.Equal(IO.Path.Combine(Ordner, "Hallendach2.pp"), Haupt.DBCom.ConProjectDB.DataSource)
        Assert.Equal({"Pos 1=12", "Pos 2=15"}, PosDaten(Spalte))

        Menue("0102", Datei("Hallendach.pp"))
        Assert.Equal({"Pos 1", "Pos 2"}, Baum())
        ' The report header and the export name read the opened project, not the saved copy.
        Assert.Equal("Hallendach", Haupt.DBCom.CurProject.ProjectName)
        Beenden()

        Starten()
        Assert.Equal({"Pos 1", "Pos 2"}, Baum())
        Haupt.frmSTRUCTURE.tree_Module.SelectedNode = Haupt.frmSTRUCTURE.tree_Module.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).First()
        Menue("0202")
        Assert.Equal("12", Eingabe().Text)
        Menue("0207")
        Assert.Null(ModulInitialisierenClass.CurCalModul.CurForm)
        Beenden()
        Uhr.Stop()
    End Sub

    ''' <summary>
    ''' A position saved under another name (Dialog05, another module in the hidden combo: the
    ''' module form keeps its inputs), renamed on the position panel, the empty name refused,
    ''' and a position deleted after the question; Speichern, Speichern unter and Schließen of the
    ''' Position menu disabled at the start as after closing; the project from Neu reopened at the
    ''' next start.
    ''' </summary>
    <Fact>
    Public Sub PositionSpeichernUnterUmbenennenUndLoeschen()
        Einrichten()
        Starten()
        Dim Positionsmenue = Function() {Haupt.MenuItem_0203, Haupt.MenuItem_0204, Haupt.MenuItem_0205, Haupt.MenuItem_0206, Haupt.MenuItem_0207}.Select(Function(m) m.Enabled)
        Assert.Equal({False, False, True, True, False}, Positionsmenue())
        Menue("0101", Datei("Stall.pp"))
        Menue("0201", Position("Pos 1"))
        Eingabe().Text = "12"
        Menue("0204", Position("Pos 2", "Holz-Holz-Verbindung auf Abscheren"))
        Dim Spalte As String = MyDBCom.DBCommands.getDataTableFromDB("SELECT Linked FROM Tab_M07_Controls WHERE ControlName='txt_N_d'", Haupt.DBCom.ConProgrDB).Rows(0)(0)
        Assert.Equal({"Pos 1", "Pos 2=12"}, PosDaten(Spalte).Select(Function(p) If(p.StartsWith("Pos 1="), "Pos 1", p)))

        ' Renamed on the position panel (its check box as a click sets it), then the empty name.
        Dim Panel As frm_PositionVerwaltung = Haupt.frmPosVerwaltung
        Panel.check_PosUmbenennen.CheckState = CheckState.Checked
        Panel.txt_CurPosName.Text = "Pos 2a"
        Panel.check_PosUmbenennen.CheckState = CheckState.Unchecked
        Assert.Equal("Pos 2a=12", PosDaten(Spalte)(1))
        Assert.Equal({"Pos 1", "Pos 2a"}, Baum())
        Panel.check_PosUmbenennen.CheckState = CheckState.Checked
        Panel.txt_CurPosName.Text = ""
        Panel.check_PosUmbenennen.CheckState = CheckState.Unchecked
        Assert.Equal("Bitte geben Sie einen Positionsnamen ein.", Meldungen.Last())
        Assert.DoesNotContain(PosDaten(Spalte), Function(p) p.StartsWith("="))

        Haupt.frmSTRUCTURE.tree_Module.SelectedNode = Haupt.frmSTRUCTURE.tree_Module.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).First()
        Menue("0205")
        Assert.Equal("Soll die Position Pos 1 gelöscht werden?", Meldungen.Last())
        ' The deleted position's module is selected, and the panel no longer shows the position.
        Assert.Equal({"Axial beanspruchte Verbindung", ""}, {Haupt.frmSTRUCTURE.tree_Module.SelectedNode?.Text, Panel.txt_CurPosName.Text})
        Assert.Equal(1, PosDaten(Spalte).Length)
        Assert.Equal(1, Baum().Length)
        Menue("0207")
        Assert.Null(ModulInitialisierenClass.CurCalModul.CurForm)
        Assert.Equal({False, False, True, True, False}, Positionsmenue())
        Dim Positionen = Baum()
        Beenden()
        Starten()
        Assert.Equal(Positionen, Baum())
        Beenden()
        Uhr.Stop()
    End Sub

    ''' <summary>
    ''' Saves and closes the open position, then opens the project's first position again (without
    ''' Schliessen, into the open module form).
    ''' </summary>
    Private Sub SpeichernSchliessenUndWiederOeffnen(Optional ByVal Schliessen As Boolean = True)
        Menue("0203")
        If Schliessen Then Menue("0207")
        Haupt.frmSTRUCTURE.tree_Module.SelectedNode = Haupt.frmSTRUCTURE.tree_Module.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).First()
        Menue("0202")
    End Sub

    ''' <summary>
    ''' A Modul06 position (its control table): the load typed into its box passes the input
    ''' check within its range, a negative one does not; saved, the position reopens with it and
    ''' with the screw groups at most chosen in their list.
    ''' </summary>
    <Fact>
    Public Sub Modul06EingabePruefenSpeichernUndWiederOeffnen()
        Einrichten()
        Starten()
        Menue("0101", Datei("Anschluss.pp"))
        Menue("0201", Position("Pos 1", "Nebenträger-Hauptträger-Anschluss"))
        Dim V_d = CType(Feld("txt_V_d"), MyControls.MyTextBox)
        V_d.Text = "-5"
        Assert.Equal(2, V_d.ErrorNr)
        V_d.Text = "25"
        Assert.Equal(0, V_d.ErrorNr)
        CType(Feld("dd_nVMGrp"), ComboBox).SelectedIndex = 1
        SpeichernSchliessenUndWiederOeffnen()
        Assert.Equal("25", Feld("txt_V_d").Text)
        Assert.Equal("1", CType(Feld("dd_nVMGrp"), ComboBox).SelectedItem)
        Menue("0207")
        Beenden()
        Uhr.Stop()
    End Sub

    ''' <summary>
    ''' A Modul01 position: roof form, wind and snow zone, roofing (its name a text), insulation type,
    ''' batten and the insulation's name and values are saved with it and come back when it is
    ''' reopened; so do the screw arrangement, which the insulation of the first kind lets choose,
    ''' and a roofing of free input with its name. A new position takes the first roofing's name.
    ''' </summary>
    <Fact>
    Public Sub Modul01OptionenSpeichernUndWiederOeffnen()
        Einrichten()
        Starten()
        Menue("0101", Datei("Dach.pp"))
        Menue("0201", Position("Pos 1", "Befestigung der Aufsparrendämmung"))
        Assert.Equal("Leichte Eindeckung", Feld("txt_gText").Text)
        Dim Optionen = {"opt25", "opt_WLZ3", "opt_g2", "opt_s4", "opt42", "opt_GL13"}
        For Each Name In Optionen
            CType(Feld(Name), RadioButton).Checked = True
        Next
        Assert.Equal(0, CType(Feld("txt_gText"), MyControls.MyTextBox).ErrorNr)
        Feld("txt_E_Dae").Text = "2.5"
        Feld("txt_DaeName").Text = "Holzfaser 160"
        SpeichernSchliessenUndWiederOeffnen()
        Assert.Equal(Optionen, Optionen.Where(Function(o) CType(Feld(o), RadioButton).Checked))
        Assert.Equal("Dachsteine, Dachziegel", Feld("txt_gText").Text)
        Assert.Equal("2.5", Feld("txt_E_Dae").Text)
        Assert.Equal("Holzfaser 160", Feld("txt_DaeName").Text)
        CType(Feld("opt41"), RadioButton).Checked = True
        CType(Feld("opt51B"), RadioButton).Checked = True
        CType(Feld("opt_g4"), RadioButton).Checked = True
        Feld("txt_gText").Text = "Schiefer auf Schalung"
        SpeichernSchliessenUndWiederOeffnen()
        Assert.True(CType(Feld("opt51B"), RadioButton).Checked)
        Assert.Equal("Schiefer auf Schalung", Feld("txt_gText").Text)
        Menue("0207")
        Beenden()
        Uhr.Stop()
    End Sub

    ''' <summary>
    ''' A Modul0303 position: the girder of glulam, the column of C30 and two load cases (the first one's
    ''' load duration chosen after its forces) come back, opened into the module form another
    ''' position has left with a glulam column, and opened anew.
    ''' </summary>
    <Fact>
    Public Sub Modul0303MaterialUndLastfaelleSpeichernUndWiederOeffnen()
        Einrichten()
        Starten()
        Menue("0101", Datei("Rahmen.pp"))
        Menue("0201", Position("Pos 1", "Rahmenecke"))
        Dim Liste = Function(Name As String) CType(Feld(Name), ComboBox)
        Dim Zelle = Function(Spalte As Integer, Nr As Integer) CType(Feld("CELL_BEAM" & Spalte & Nr), TabCell.TabCell)
        Dim Zeile = Function(Nr As Integer) Enumerable.Range(1, 6).Select(Function(j) Zelle(j, Nr).MyText).Concat({CStr(Liste("dd_51_" & Nr).SelectedIndex)})
        Liste("dd_MatBauteil1").SelectedIndex = 3
        Liste("dd_FKLBauteil2").SelectedIndex = 2
        Dim Lastfaelle = {({"20", "15", "30", "15", "20", "30", "2"}), ({"10", "8", "12", "8", "10", "12", "0"})}
        For i = 0 To 1
            For j = 1 To 6
                Zelle(j, i + 1).MyText = Lastfaelle(i)(j - 1)
            Next
            Liste("dd_51_" & i + 1).SelectedIndex = CInt(Lastfaelle(i)(6))
        Next
        Menue("0203")
        Menue("0201", Position("Pos 2", "Rahmenecke"))
        Liste("dd_MatBauteil2").SelectedIndex = 3
        For Each Schliessen In {False, True}
            SpeichernSchliessenUndWiederOeffnen(Schliessen)
            Assert.Equal({"Brettschichtholz GL 24h", "GL24h", "Nadelholz (Fichte, Tanne)", "C30"}, {"dd_MatBauteil1", "dd_FKLBauteil1", "dd_MatBauteil2", "dd_FKLBauteil2"}.Select(Function(n) CStr(Liste(n).SelectedItem)))
            Assert.Equal(Lastfaelle(0), Zeile(1))
            Assert.Equal(Lastfaelle(1), Zeile(2))
            Assert.Equal({"", "", "", "", "", "", "0"}, Zeile(3))
        Next
        Menue("0207")
        Beenden()
        Uhr.Stop()
    End Sub

    ''' <summary>
    ''' A Modul0601 position: the right support entered and set without a wall (its record box takes
    ''' text) moves the right screw row; reopened, the support shows the setting and the row is kept.
    ''' </summary>
    <Fact>
    Public Sub Modul0601LagerungSpeichernUndWiederOeffnen()
        Einrichten()
        Starten()
        Menue("0101", Datei("Decke.pp"))
        Menue("0201", Position("Pos 1", "Holz-Beton-Verbunddecke"))
        Feld("TBox_LLager2").Select()
        CType(Feld("opt103b"), RadioButton).Checked = True
        Assert.Equal(0, CType(Feld("TBox_Lager2"), MyControls.MyTextBox).ErrorNr)
        SpeichernSchliessenUndWiederOeffnen()
        Feld("TBox_LLager2").Select()
        Assert.True(CType(Feld("opt103b"), RadioButton).Checked)
        CType(Feld("btn_P05"), RadioButton).PerformClick()
        Assert.Equal(478.03, CType(ModulInitialisierenClass.CurCalModul.CurForm, frm_Modul0601).StatikM0601_Berechnung_Obj.kSchraubenListe(0)(0), 2)
        Menue("0207")
        Beenden()
        Uhr.Stop()
    End Sub

    ''' <summary>A Modul13 position with the embedment lengths by density reopens with them.</summary>
    <Fact>
    Public Sub Modul13EinbindelaengeSpeichernUndWiederOeffnen()
        Einrichten()
        Starten()
        Menue("0101", Datei("Decke.pp"))
        Menue("0201", Position("Pos 1", "Verbundquerschnitt"))
        Dim Rohdichte = Function() CType(Feld("opt21B"), RadioButton)
        Rohdichte().Checked = True
        SpeichernSchliessenUndWiederOeffnen()
        Assert.True(Rohdichte().Checked)
        Menue("0207")
        Beenden()
        Uhr.Stop()
    End Sub

End Class

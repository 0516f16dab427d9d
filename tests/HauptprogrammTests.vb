' The main program's start as Sub Main runs it (004 FormInitialisierungClass), under Xvfb.
Imports System.Windows.Forms

Public Class HauptprogrammTests

    ''' <summary>
    ''' Without a current project the start-up opens the new-project dialog (cancelled here, its OK
    ''' disabled while a name is typed and no file chosen); then
    ''' the main window shows the MELLENIA title, the captioned menus and the module tree with the
    ''' MELLENIA modules, and closing it ends the message loop.
    ''' </summary>
    <Fact>
    Public Sub StartZeigtHauptfensterUndSchliesst()
        ' Dialogs are closed as a user cancels them; the message loop ends after 20 s at the latest.
        Dim Uhr As New Timer With {.Interval = 200}
        Dim Ticks As Integer
        Dim OkOhneDatei As Boolean = True
        AddHandler Uhr.Tick,
            Sub()
                Ticks += 1
                If Ticks > 100 Then Application.ExitThread()
                For Each F As Form In Application.OpenForms
                    If TypeOf F Is MainForms.frm_Dialog02 Then
                        F.Controls.Find("txt_ProjektBezeichnung", True)(0).Text = "Halle Nord"
                        OkOhneDatei = F.Controls.Find("btn_OK", True)(0).Enabled
                    End If
                    If F.Modal Then F.Close() : Exit For
                Next
            End Sub
        ' Under Mono a quit message left by an earlier Application.Exit ends the next modal loop at
        ' once: MitMeldung's empty dialogs take them first.
        MitMeldung(Sub()
                   End Sub)
        Uhr.Start()
        ' The start-up's TextBoxVerwaltung keeps its trace file CheckInput.txt open in the working
        ' directory, which is therefore a folder of its own.
        Dim Arbeitsordner As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Call New Initialisierung.FormInitialisierungClass().InitialisiereProject(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Initialisierung.exe"))
        Environment.CurrentDirectory = Arbeitsordner

        Dim Haupt As MainForms.frm_MainMDI = Application.OpenForms.OfType(Of MainForms.frm_MainMDI)().Single()
        Assert.Equal("Dialog02", MainForms.ModulInitialisierenClass.CurModul.Key)
        Assert.False(OkOhneDatei)
        ' Closed, the dialog is disposed: a message box it owned is not finalized after its fonts.
        Assert.True(MainForms.ModulInitialisierenClass.CurModul.CurForm.IsDisposed)
        Assert.True(Haupt.Visible)
        Assert.Equal("MELLENIA DoTec-Rechner (V2.00 - 14.09.2011)", Haupt.Text)
        Dim Menues = Haupt.MDIMenu.MenuItems.Cast(Of MenuItem)().Where(Function(m) m.Visible).Select(Function(m) m.Text.Replace("&", ""))
        Assert.Equal({"Projekt", "Position", "Extras", "Drucken", "Einstellungen", "Hilfe", "Grafik..."}, Menues)
        Dim Baum As TreeView = Haupt.frmSTRUCTURE.tree_Module
        Assert.Equal({"Verbindungen", "Verstärkungen", "Bauteile"}, Baum.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        Assert.Equal(11, Baum.Nodes.Cast(Of TreeNode)().Sum(Function(n) n.Nodes.Count))

        ' Einstellungen > Schraubenparameter... opens the screw editor on the catalogue's types. With
        ' English output, a head diameter changed and saved (Yes to the question) lands in the screw's
        ' row, whose head form is stored by its German name, and in its entry of the screw list. The
        ' length then changed to that of another screw and saved updates that screw, in its row and
        ' its entry, and leaves the selected screw's entry as it was. A new screw, selected, deleted
        ' and saved again, goes back under its diameter.
        Dim Typen As String() = Nothing
        Dim Schrauben As Integer
        Dim Eintraege As String() = Nothing
        Dim Unter As Boolean
        Dim Offen As Form = Nothing
        Dim Editor As New Timer With {.Interval = 200}
        AddHandler Editor.Tick,
            Sub()
                For Each F As Form In Application.OpenForms
                    Dim Ja = F.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                    If Ja IsNot Nothing Then Ja.PerformClick() : Exit Sub
                Next
                For Each F As MainForms.frm_EditVM_DB In Application.OpenForms.OfType(Of MainForms.frm_EditVM_DB)().ToList()
                    If Typen IsNot Nothing Then Exit Sub
                    Offen = F
                    Dim VM = F.Controls.Find("Tree_VM", True).Cast(Of TreeView)().Single()
                    Dim Knoten = VM.Nodes.Cast(Of TreeNode)()
                    Typen = Knoten.Select(Function(n) n.Text).ToArray()
                    ' Type \ head form \ diameter \ length: one leaf per screw of the type in the catalogue.
                    Dim Blaetter = Knoten.Single(Function(t) t.Text = "DoTec/MZS plus").Nodes.Cast(Of TreeNode)().SelectMany(Function(k) k.Nodes.Cast(Of TreeNode)()).SelectMany(Function(d) d.Nodes.Cast(Of TreeNode)()).ToList()
                    Schrauben = Blaetter.Count
                    VM.SelectedNode = Blaetter.Single(Function(l) VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(CInt(l.Tag)).ArtNr = "DMZ08160")
                    F.Controls.Find("txt_dk", True).Single().Text = "16"
                    Dim Liste = Function() VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe
                    Dim Eintrag = Function(Nr As Integer) Liste()(Nr).ArtNr & " " & Liste()(Nr).l_s * 10 & " " & Liste()(Nr).d_k * 10
                    Dim Nr160 = CInt(VM.SelectedNode.Tag)
                    Dim Nr240 = Array.FindIndex(Liste(), Function(s) s.ArtNr = "DMZ08240")
                    ' Saved from the editor's message loop: a timer doesn't tick while its own handler runs.
                    Dim Speichern = CType(F.Controls.Find("btn_11", True).Single(), Button)
                    F.BeginInvoke(Sub()
                                      Speichern.PerformClick()
                                      Dim Erster = Eintrag(Nr160)
                                      F.Controls.Find("txt_ls", True).Single().Text = "240"
                                      F.Controls.Find("txt_ArtNr", True).Single().Text = "DMZ08240"
                                      F.Controls.Find("txt_dk", True).Single().Text = "17"
                                      Speichern.PerformClick()
                                      Eintraege = {Erster, Eintrag(Nr160), Eintrag(Nr240)}
                                      F.Controls.Find("txt_ls", True).Single().Text = "280"
                                      F.Controls.Find("txt_ArtNr", True).Single().Text = "DMZ08280"
                                      Speichern.PerformClick()
                                      VM.SelectedNode = Liste()(UBound(Liste())).VM_Node
                                      CType(F.Controls.Find("btn_12", True).Single(), Button).PerformClick()
                                      Speichern.PerformClick()
                                      Unter = Liste()(UBound(Liste())).VM_Node.Parent Is Liste()(Nr160).VM_Node.Parent
                                      F.Close()
                                  End Sub)
                Next
            End Sub
        Uhr.Stop()
        Haupt.MenuItem_05010202.PerformClick()
        Editor.Start()
        Haupt.MDIMenu.MenuItems.Cast(Of MenuItem)().SelectMany(Function(m) m.MenuItems.Cast(Of MenuItem)()).Single(Function(m) m.Text = "&Schraubenparameter...").PerformClick()
        Editor.Stop()
        ' Closed, the editor is disposed, not left to the finalizer at exit.
        Assert.True(Offen.IsDisposed)
        Haupt.MenuItem_05010201.PerformClick()
        Dim Zeilen = MyDBCom.DBCommands.getDataTableFromDB("SELECT Kopfform, d_k FROM Tab_Schrauben WHERE ArtNr='DMZ08160';", Haupt.DBCom.ConVM_DB).Rows.Cast(Of Data.DataRow)().Select(Function(r) r("Kopfform") & " " & r("d_k")).ToArray()
        ' The catalogue as built, for the tests after this one.
        Dim Befehl As New OleDb.OleDbCommand("DELETE FROM Tab_Schrauben WHERE ArtNr='DMZ08160' AND Kopfform<>'Senkkopf'", Haupt.DBCom.ConVM_DB)
        Haupt.DBCom.ConVM_DB.Open()
        Befehl.ExecuteNonQuery()
        Befehl.CommandText = "UPDATE Tab_Schrauben SET d_k=15 WHERE ArtNr IN ('DMZ08160', 'DMZ08240')"
        Befehl.ExecuteNonQuery()
        Befehl.CommandText = "DELETE FROM Tab_Schrauben WHERE ArtNr='DMZ08280'"
        Befehl.ExecuteNonQuery()
        Haupt.DBCom.ConVM_DB.Close()
        Uhr.Start()
        Assert.Equal({"ASSY VG", "Componelle", "DoTec MZS Duo", "DoTec/MZS plus", "VG", "WT-T"}, Typen)
        Assert.Equal(5, Schrauben)
        Assert.Equal({"Senkkopf 16"}, Zeilen)
        Assert.Equal({"DMZ08160 160 16", "DMZ08160 160 16", "DMZ08240 240 17"}, Eintraege)
        Assert.True(Unter)

        ' Closed from the message loop, which ends as the program's does.
        Haupt.BeginInvoke(New Action(AddressOf Haupt.Close))
        Application.Run()
        Uhr.Stop()
        Assert.True(Haupt.IsDisposed)
        Assert.Empty(Application.OpenForms.OfType(Of MainForms.frm_MainMDI)())
    End Sub

End Class

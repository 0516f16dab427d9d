' Lays out the main MDI window and the forms it hosts for the branding chosen by FIRM, handles the
' project and position menu commands, guards program exit, and prints the current module's output
' template page by page. RefreshMainForm sizes the panels first and then places the structure
' form, the position form and the module's current form inside them, so later steps read sizes set
' by earlier ones. Each position menu handler sets the manager's FilePath from the current project
' before calling it. Closing and the exit menu both reach schliesseProgramm only once
' ControledProgramExit agrees. PrintDoc_PrintPage keeps the template text and read position in
' form fields between page events, so one print job spans several calls.
Partial Public Class frm_MainMDI
    Inherits System.Windows.Forms.Form


#Region " Variablendeklaration für Druck "
    ''' <summary>
    ''' Output template text for the running print job; empty means no job is loaded, so the next
    ''' PrintPage call fetches it again from Tab_TextCodeForOutput.
    ''' </summary>
    Private Seite As String
    Private AnzahlSeiten As Integer
    ''' <summary>
    ''' Page number printed in the footer; set to 1 when a template is loaded and raised by one on
    ''' each page break.
    ''' </summary>
    Private CurrentSeite As Integer
    ''' <summary>
    ''' Index of the last template character already consumed; the next page resumes at CurrentPos +
    ''' 1, and it is set back to 0 when the job ends.
    ''' </summary>
    Private CurrentPos As Integer
#End Region

#Region " Steuerelemente "

    ''' <summary>
    ''' Header label for the ELBETIAMERK branding; RefreshMainForm starts Panel1 just below it and
    ''' stretches it to the full client width.
    ''' </summary>
    Public WithEvents lab_ElbetiaGalrelia As System.Windows.Forms.Label

#End Region


    ''' <summary>
    ''' Recomputes the layout from DisplayRectangle: panels first, then the branding labels, then
    ''' the forms hosted in the panels, whose sizes depend on the panel sizes just set. The
    ''' structure form, the position form and the current module form are each handled only when
    ''' they exist.
    ''' </summary>
    Private Sub RefreshMainForm()

        ' Tools von MDI - Fenster Anpassen
        lab_CurCode.Left = MainToolBar.Width - (lab_CurCode.Width + 5)

        '
        ' Fenster - Bereiche anpassen
        '
        Dim MDIPan As Panel
        MDIPan = MainMDI_Panel1
        With MDIPan
            ' Anpassung H und W
            Select Case FIRM
                Case "GALDETRA"
                    .Top = 29
                    .Width = DisplayRectangle.Width
                    .Height = DisplayRectangle.Height - .Top
                Case "MELLENIA", "VELRETIX"
                    .Top = lab_MELLENIA_Logo.Top + lab_MELLENIA_Logo.Height
                    .Left = 0
                    .Width = DisplayRectangle.Width
                    ' Panel1 sits between the logo above and the footer label below; Math.Max
                    ' keeps the height at 0 when the window is smaller than both, e.g. height 600,
                    ' Top 80 and footer 30 give 490.
                    .Height = Math.Max(0, DisplayRectangle.Height - .Top - lab_MELLENIA_foot1.Height)
                Case "ELBETIA"
                    .Top = lab_Elbetia.Top
                    .Left = 0
                    .Width = DisplayRectangle.Width
                    .Height = Math.Max(0, DisplayRectangle.Height - .Top)
                Case "ELBETIAMERK"
                    .Top = lab_ElbetiaGalrelia.Top + lab_ElbetiaGalrelia.Height
                    .Left = 0
                    .Width = DisplayRectangle.Width
                    .Height = Math.Max(0, DisplayRectangle.Height - .Top)
                Case "PRIROTO"
                    .Top = 29
                    .Left = 0
                    .Width = DisplayRectangle.Width
                    .Height = Math.Max(0, DisplayRectangle.Height - .Top)
                    ' This layout shows one of two logo labels depending on CYNEZA_Intern; the one
                    ' in use is stretched from its Left to the right edge.
                    If CYNEZA_Intern = "CYNEZA" Then
                        lab_CYNEZA_Logo.Width = DisplayRectangle.Width - lab_CYNEZA_Logo.Left
                    Else
                        lab_FENLARIX_Logo.Width = DisplayRectangle.Width - lab_FENLARIX_Logo.Left
                    End If
                Case Else
                    .Top = 29
                    .Left = 0
                    .Width = DisplayRectangle.Width
                    .Height = Math.Max(0, DisplayRectangle.Height - .Top)
            End Select


        End With
        MDIPan = MainMDI_Panel3

        With MDIPan
            ' Panel3 always starts at 29; only the GALDETRA layout leaves room beside it for
            ' Panel2.
            .Top = 29

            ' Anpassung H und W
            If FIRM = "GALDETRA" Then
                ' E.g. client width 1200 and Panel2 width 300 give Panel3 a width of 900.
                .Width = Math.Max(0, DisplayRectangle.Width - MainMDI_Panel2.Width)
                .Height = Math.Max(0, DisplayRectangle.Height - .Top)
            Else
                .Left = 0
                .Width = DisplayRectangle.Width
                .Height = Math.Max(0, DisplayRectangle.Height - .Top)
            End If
        End With

        Select Case FIRM
            Case "GALDETRA"
                ' Panel2 runs from its own Top down to the bottom of the client area.
                MainMDI_Panel2.Height = DisplayRectangle.Height - MainMDI_Panel2.Top
            Case "MELLENIA"
                lab_MELLENIA_Logo.Width = DisplayRectangle.Width
                ' The two footer labels share the bottom row: foot2 is pinned to the right corner
                ' and foot1 fills the rest, e.g. width 1000 and foot2 200 gives foot1 800.
                lab_MELLENIA_foot2.Top = DisplayRectangle.Height - lab_MELLENIA_foot2.Height
                lab_MELLENIA_foot2.Left = DisplayRectangle.Width - lab_MELLENIA_foot2.Width
                lab_MELLENIA_foot1.Top = DisplayRectangle.Height - lab_MELLENIA_foot1.Height
                lab_MELLENIA_foot1.Width = DisplayRectangle.Width - lab_MELLENIA_foot2.Width
            Case "VELRETIX"
                lab_VELRETIX_Logo.Width = DisplayRectangle.Width
                ' VELRETIX reuses the MELLENIA logo position and footer labels, which is why
                ' Panel1's top comes from lab_MELLENIA_Logo for both firms.
                lab_VELRETIX_Logo.Top = lab_MELLENIA_Logo.Top
                lab_MELLENIA_foot2.Top = DisplayRectangle.Height - lab_MELLENIA_foot2.Height
                lab_MELLENIA_foot2.Left = DisplayRectangle.Width - lab_MELLENIA_foot2.Width
                lab_MELLENIA_foot1.Top = DisplayRectangle.Height - lab_MELLENIA_foot1.Height
                lab_MELLENIA_foot1.Width = DisplayRectangle.Width - lab_MELLENIA_foot2.Width
            Case "ELBETIA"
                ' The label width leaves out the structure column and adds 5 back, e.g. 1200 - 250
                ' + 5 = 955.
                lab_Elbetia.Width = DisplayRectangle.Width - StructureWidth + 5
            Case "ELBETIAMERK"
                lab_ElbetiaGalrelia.Width = DisplayRectangle.Width
        End Select

        ' The structure form becomes an MDI child of this form and is then added to the panel
        ' named in its branch; a FIRM value not listed below adds it to no panel.
        If Not IsNothing(frmSTRUCTURE) Then

            With frmSTRUCTURE
                ' Fenster - Form-Anordnen im STRUCTURE - Panel
                .MdiParent = Me
                Select Case FIRM
                    Case "RENSAVIK"
                        ' Steuerelemente hinzufügen
                        MainMDI_Panel1.Controls.Add(frmSTRUCTURE)
                        ' Leaves 170 pixels free below the form and 50 below the tree, then stacks
                        ' chk12 and chk13 directly under the tree.
                        .Height = (MainMDI_Panel1.Height) - .Top - 170
                        .tree_Module.Height = (.ClientSize.Height - .tree_Module.Top) - 50
                        .chk12.Top = .tree_Module.Top + .tree_Module.Height
                        .chk13.Top = .chk12.Top + .chk12.Height
                    Case "SOLLAVO"
                        ' Steuerelemente hinzufügen
                        MainMDI_Panel1.Controls.Add(frmSTRUCTURE)
                    Case "TORDETRO", "ALDENIA"
                        ' Steuerelemente hinzufügen
                        MainMDI_Panel1.Controls.Add(frmSTRUCTURE)
                        ' The structure form is handed Panel1's client height before its own
                        ' Height and the tree height are set.
                        .frmMainMDI_MainMDI_Panel1_ClientSize_Height = MainMDI_Panel1.ClientSize.Height
                        .Height = MainMDI_Panel1.Height - .Top
                        .tree_Module.Height = .ClientSize.Height - .tree_Module.Top - 8
                    Case "PRIROTO"
                        MainMDI_Panel1.Controls.Add(frmSTRUCTURE)
                        .frmMainMDI_MainMDI_Panel1_ClientSize_Height = MainMDI_Panel1.ClientSize.Height
                        .Height = MainMDI_Panel1.Height - .Top
                        .tree_Module.Height = (.ClientSize.Height - .tree_Module.Top)

                        If CYNEZA_Intern = "CYNEZA" Then
                            ' The logo label starts where the structure form ends, so the form's
                            ' Width must be final before this line.
                            lab_CYNEZA_Logo.Left = frmSTRUCTURE.Width
                            lab_CYNEZA_Logo.Width = DisplayRectangle.Width - lab_CYNEZA_Logo.Left
                        Else
                            lab_FENLARIX_Logo.Left = frmSTRUCTURE.Width
                            lab_FENLARIX_Logo.Width = DisplayRectangle.Width - lab_FENLARIX_Logo.Left
                        End If

                    Case "MELLENIA", "VELRETIX", "ELBETIA", "ELBETIAMERK"
                        MainMDI_Panel1.Controls.Add(frmSTRUCTURE)
                        .Height = MainMDI_Panel1.Height - .Top
                        .tree_Module.Height = (.ClientSize.Height - .tree_Module.Top)

                    Case "GALDETRA"
                        ' Steuerelemente hinzufügen
                        .Height = (MainMDI_Panel3.Height - .Top) - 175
                        .Width = MainMDI_Panel3.Width
                        .tree_Module.Height = .Height - 10
                        .tree_Module.Width = .Width - 10
                        ' Damit kann auch im MDI_Panel 3 beim Press gezeichnet werden
                        MainMDI_Panel3.Controls.Add(frmSTRUCTURE)

                End Select

                ' A zero width hides the column; the current module form further down then starts
                ' at the left edge because it is placed at frmSTRUCTURE.Width.
                If Not StructureVisible Then
                    .Width = 0
                End If

            End With

        End If


        ' if not Nothing==> also kein Formular beim Start then
        '
        If Not IsNothing(frmPosVerwaltung) Then
            With frmPosVerwaltung
                .MdiParent = Me
                .Top = 0


                ' Both branches widen the form to the free panel width only when that is not
                ' narrower than its current width, e.g. panel 800 and form 600 gives 800, while
                ' panel 500 keeps 600; outside GALDETRA the free width is Panel1 minus
                ' frmSTRUCTURE.Width, so the structure form must exist.
                If FIRM = "GALDETRA" Then
                    ' Steuerelemente hinzufügen
                    .Left = 0
                    ' set width this way that the doc win isnt higher then the panel otherwise the 
                    ' vertieal scrollbar will appear
                    If MainMDI_Panel3.Width >= .Width Then .Width = MainMDI_Panel3.Width
                    ' posDoc am unteren Rand plazieren
                    ' Steuerelemente hinzufügen
                    .Top = MainMDI_Panel3.Height - frmPosVerwaltung.Height
                    ' Before this add, Top was set so the form's bottom edge lies on Panel3's
                    ' bottom edge.
                    MainMDI_Panel3.Controls.Add(frmPosVerwaltung)

                Else
                    ' Steuerelemente hinzufügen
                    .Left = StructureWidth
                    ' set width this way that the doc win isnt higher then the panel otherwise the 
                    ' vertieal scrollbar will appear
                    If MainMDI_Panel1.Width - frmSTRUCTURE.Width >= .Width Then .Width = MainMDI_Panel1.Width - frmSTRUCTURE.Width
                    ' posDoc am unteren Rand plazieren
                    .Height = MainMDI_Panel1.Height - .Top
                    ' Steuerelemente hinzufügen
                    MainMDI_Panel1.Controls.Add(frmPosVerwaltung)
                    ' In the ELBETIA layout the form is moved down by the header label's height
                    ' after its Height was computed from Top 0.
                    If FIRM = "ELBETIA" Then
                        .Top = lab_Elbetia.Height
                    End If

                End If

            End With

        End If


        ''''Update Rahmen
        If Not IsNothing(ModulInitialisierenClass.CurCalModul.CurForm) Then

            ' Fenster - Form-Anordnen im ANFORDERUNGEN - Panel
            ' Höhe und Breite einheitlich aufziehen
            With ModulInitialisierenClass.CurCalModul.CurForm
                ' Steuerelemente hinzufügen
                If FIRM = "GALDETRA" Then
                    ' In the GALDETRA layout the module form fills Panel1 from its current Top.
                    .Height = (MainMDI_Panel1.Height - .Top)
                    .Width = MainMDI_Panel1.Width
                Else
                    ' Other layouts put it at Top 0 to the right of the structure column, e.g.
                    ' Panel1 1200 and structure 250 give Left 250 and Width 950.
                    .Left = frmSTRUCTURE.Width
                    .Top = 0
                    .Height = (MainMDI_Panel1.Height - .Top)
                    .Width = MainMDI_Panel1.Width - frmSTRUCTURE.Width
                End If
            End With

        End If



    End Sub


    ''' <summary>
    ''' Outside the update branch that registers SchliesseProgramm, the window stays open through
    ''' e.Cancel unless ControledProgramExit returns True.
    ''' </summary>
    Private Sub frm_MainMDI_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Event tritt ein, wenn man auf das "X" zum Beenden klickt,
        ' oder wenn ALT+F4 gedrückt wird oder wenn man über die Taskleiste beenden will.

        If FIRM.Equals("XXXX") Then ' neue Leute, die geänderten Code kriegen sollen

            ' Only for FIRM "XXXX" is the update state checked first, in this order: an aborted
            ' save, then a failed download, then a ready download.
            If UpdateVerw.SaveAbgebrochen Then
                ' Es wurden mehrere Dateien zum Speichern angeboten.
                ' Speichern wurde abgebrochen. Ist das gewollt?
                If ProjekteUndPositionenVerwaltenManagerObj.ControledProgramExit Then
                    schliesseProgramm()
                Else
                    e.Cancel = True
                End If


            ElseIf Not UpdateVerw.DownloadErfolgreich Then
                ' Die gewünschten Updates konnten nicht geholt werden.
                Dim answer As DialogResult = MBox.DiaResult(1027)
                ' Only a Yes answer to message 1027 goes on to the controlled exit; any other
                ' answer cancels the close.
                If answer = Windows.Forms.DialogResult.Yes Then

                    If ProjekteUndPositionenVerwaltenManagerObj.ControledProgramExit Then
                        schliesseProgramm()
                    Else
                        e.Cancel = True
                    End If

                Else
                    e.Cancel = True
                End If

            Else
                ' Die neueste Version kann installiert werden
                AddHandler UpdateVerw.SchliesseProgramm, AddressOf Me.schliesseProgramm
                ' UpdateVerw can then end the program through schliesseProgramm; AddHandler runs
                ' on each pass through this branch, so each pass adds one more subscription, and
                ' e.Cancel is not set here.
                UpdateVerw.DownloadsVorliegen(True)

            End If
        ElseIf ProjekteUndPositionenVerwaltenManagerObj.ControledProgramExit Then
            schliesseProgramm()
        Else
            e.Cancel = True
        End If

    End Sub


    ''' <summary>
    ''' Static keeps ExitLaeuft across calls, so a call nested inside Application.Exit returns at
    ''' once; the flag is cleared once Exit returns.
    ''' </summary>
    Private Sub schliesseProgramm()
        ' Application.Exit raises Closing again, which calls this again: .NET ignores an Exit
        ' nested in a running one, Mono would recurse without end.
        Static ExitLaeuft As Boolean
        If ExitLaeuft Then Exit Sub
        ExitLaeuft = True
        Application.Exit()
        ExitLaeuft = False
    End Sub

#Region " Menu / Projekt "

    Private Sub PROJEKTSTRUKTUR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Only GALDETRA switches panels. Panel1 comes back only while a position is open, that
        ' is, while its name is not empty, read from the XML or the classic position store.
        If FIRM = "GALDETRA" Then
            If MainMDI_Panel1.Visible Then
                MainMDI_Panel1.Visible = False
                MainMDI_Panel2.Visible = True
                MainMDI_Panel3.Visible = True
            Else
                ' FilePath is assigned from the current project before IsFileXml is read, the same
                ' order used before every manager call in this file.
                ProjekteUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName
                If ProjekteUndPositionenVerwaltenManagerObj.IsFileXml And XMLDatenhaltung Then
                    If PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName <> "" Then
                        MainMDI_Panel1.Visible = True
                        MainMDI_Panel2.Visible = False
                        MainMDI_Panel3.Visible = False
                    End If
                Else
                    If PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName <> "" Then
                        MainMDI_Panel1.Visible = True
                        MainMDI_Panel2.Visible = False
                        MainMDI_Panel3.Visible = False
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' After the new project is set up the legend window is hidden, if one exists.
    ''' </summary>
    Private Sub PROJEKT_NEU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProjekteUndPositionenVerwaltenManagerObj.ProjektNeu()
        If Not IsNothing(MainLegendForm) Then
            MainLegendForm.Visible = False
        End If
    End Sub

    Private Sub PROJEKT_OEFFNEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProjekteUndPositionenVerwaltenManagerObj.ProjektOeffnen()
        If Not IsNothing(MainLegendForm) Then
            MainLegendForm.Visible = False
        End If
    End Sub

    Private Sub PROJEKT_SPEICHERN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' An unnamed project goes through Save As first; a name still empty afterwards means none
        ' was given, and nothing is saved.
        If ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Then

            ProjekteUndPositionenVerwaltenManagerObj.ProjektSpeichernUnter(False)
            If ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Then
                Exit Sub
            Else
                ' The position is saved only once the project has a name.
                ProjekteUndPositionenVerwaltenManagerObj.SavePosition()
            End If

            Exit Sub

        End If

        ProjekteUndPositionenVerwaltenManagerObj.SavePosition()

    End Sub

    Private Sub PROJEKT_SPEICHERNUNTER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ProjekteUndPositionenVerwaltenManagerObj.ProjektSpeichernUnter(False)
        ' An XML project file with XML storage switched on takes the position from
        ' PositionenVerwaltenMitXmlClass, otherwise from PositionenVerwaltenClass; And evaluates
        ' both operands.
        If ProjekteUndPositionenVerwaltenManagerObj.IsFileXml And XMLDatenhaltung Then
            ' The position is saved only when it has a name; VB compares Nothing as equal to "",
            ' and Or evaluates both tests.
            If Not (IsNothing(PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName) Or (PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName = "")) Then
                ProjekteUndPositionenVerwaltenManagerObj.SavePosition()
            End If
        Else
            If Not (IsNothing(PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName) Or (PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName = "")) Then
                ProjekteUndPositionenVerwaltenManagerObj.SavePosition()
            End If
        End If

    End Sub

    Private Sub PROJEKT_PROJEKTLISTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PROJEKT_PROGRAMMBEENDEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The menu exit takes the same controlled path as closing the window.
        If ProjekteUndPositionenVerwaltenManagerObj.ControledProgramExit Then schliesseProgramm()
    End Sub

#End Region

#Region " Menu / Position "

    Private Sub POSITION_NEU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProjekteUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName
        ProjekteUndPositionenVerwaltenManagerObj.PositionNeu(Me, frmSTRUCTURE, frmPosVerwaltung)
    End Sub

    Private Sub POSITION_OEFFNEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Without a selected tree node there is no position to open.
        If Me.frmSTRUCTURE.tree_Module.SelectedNode Is Nothing Then
            Exit Sub
        End If

        ' The position is looked up by the node's text, so node text and position name must match;
        ' an empty ModulIndex shows message 1003 and stops.
        Dim CurPosPo As PrivateClassPositionenVerwalten = PositionenVerwaltenOberklasse.get_PositionByName(frmSTRUCTURE.tree_Module.SelectedNode.Text)

        If CurPosPo.ModulIndex = "" Then
            MBox.ShowMyMessage(1003)
            Exit Sub
        End If

        ProjekteUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName
        ProjekteUndPositionenVerwaltenManagerObj.PositionOeffnen(CurPosPo, Me, frmSTRUCTURE, frmPosVerwaltung, True)

    End Sub

    Private Sub POSITION_SPEICHERN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProjekteUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName
        ProjekteUndPositionenVerwaltenManagerObj.PositionSpeichern()
    End Sub

    Private Sub POSITION_SPEICHERNUNETR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProjekteUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName
        ProjekteUndPositionenVerwaltenManagerObj.PositionSpeichernUnter(Me, frmPosVerwaltung)
    End Sub

    Private Sub POSITION_LOESCHEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me.frmSTRUCTURE.tree_Module.SelectedNode Is Nothing Then
            Exit Sub
        End If


        ' Same lookup as for opening: the selected node's text names the position, and an empty
        ' ModulIndex shows message 1003 instead of deleting.
        Dim CurPosPo As PrivateClassPositionenVerwalten = PositionenVerwaltenOberklasse.get_PositionByName(frmSTRUCTURE.tree_Module.SelectedNode.Text)
        If CurPosPo.ModulIndex = "" Then
            MBox.ShowMyMessage(1003)
            Exit Sub
        End If
        ProjekteUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName
        ProjekteUndPositionenVerwaltenManagerObj.PositionLoeschen(CurPosPo, frmSTRUCTURE)
    End Sub

    Private Sub POSITION_UMBENENNEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub POSITION_SCHLIESSEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProjekteUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName
        ' After the position is closed the legend window is hidden, as after a new or opened
        ' project.
        ProjekteUndPositionenVerwaltenManagerObj.PositionSchliessen(Me, frmSTRUCTURE, frmPosVerwaltung, True)
        If Not IsNothing(MainLegendForm) Then
            MainLegendForm.Visible = False
        End If

    End Sub

#End Region

#Region " MDI_Form Drucken "

    ''' <summary>
    ''' Each call draws one page: the template is loaded on the first page of a job, header and
    ''' footer are drawn, and characters from CurrentPos + 1 are scanned for [PARA], [NEWPAGE] and
    ''' [IF] tags. A page break stores the resume index in CurrentPos and sets HasMorePages;
    ''' reaching the end or any exception clears Seite and CurrentPos so the next job starts fresh.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage

        Dim myGraph As Graphics = e.Graphics
        myGraph.PageUnit = GraphicsUnit.Point             ' 1 unit = 0.3 mm


        Dim PointerVorher As Point
        Dim PointerNachher As Point

        Dim SuchString As String
        Dim EndHelp As Integer
        Dim EndHelpForCheckIf As Integer
        Dim ZeichenZaehler As Integer


        '------------- PARAGRAPH---------------
        Dim Beispiel As Integer

        '-------------Checkif[if ][is][then]------------------

        Dim IFVar, ISVar As String
        Dim PosNewLine, NewLine As Integer

        Dim VarValue As String


        '++++++++++ PRINT +++++++++++++++++
        If ModulInitialisierenClass.CurCalModul.PrintKey = "" Then
            MBox.ShowMyMessage(1008)
            Exit Sub
        End If

        Try

            ' Seite is empty only at the start of a job, so the template query and printer setup
            ' run once per job, not once per page.
            If Seite = "" Then


                ' Quotes in the key are doubled for the SQL literal; if no row matches, Rows(0)
                ' throws and the Catch ends the job.
                Dim sql As String = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='" + ModulInitialisierenClass.CurCalModul.PrintKey.Replace("'", "''") + "';"
                Dim dt As DataTable = MyDBCom.DBCommands.getDataTableFromDB(sql, DBCom.ConProgrDB)
                Dim dr As DataRow = dt.Rows(0)
                Seite = dr("TextCode")

                GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PrinterInitialisieren(PrintDoc)
                AnzahlSeiten = 1
                CurrentSeite = 1

            End If

            Beispiel = 1

            ' Kopf und Fußzeile
            If ProjekteUndPositionenVerwaltenManagerObj.IsFileXml And XMLDatenhaltung Then
                ' The footer text is the page number between dashes, e.g. page 3 prints "- 3 -".
                KopfFussZeilenObj.KopfFussZeile(myGraph, BMPCollection, PositionenVerwaltenMitXmlClass.CurPosition, LogoBMP, "- " & CurrentSeite.ToString("0") & " -")
            Else
                KopfFussZeilenObj.KopfFussZeile(myGraph, BMPCollection, PositionenVerwaltenClass.CurPosition, LogoBMP, "- " & CurrentSeite.ToString("0") & " -")
            End If

            ' Pointer
            PointerNachher.X = Ausgabe.AusgabeTabulator.PageProperties.BorderLeft
            ' Drawing starts at the left border, 12 units below the top border.
            PointerNachher.Y = Ausgabe.AusgabeTabulator.PageProperties.BorderTop + 12

            ' Only tag starts are acted on and other characters are passed over; each branch sets
            ' ZeichenZaehler to one before the next character to read because Next adds 1.
            For ZeichenZaehler = CurrentPos + 1 To Len(Seite) 'Alle Zeichen auswerten, die noch nicht gedruckt sind.

                '--------------------PARAGRAPH-------------------------------------------

                If Mid(Seite, ZeichenZaehler, 6) = "[PARA]" Then

                    ' The body runs from after "[PARA]" to before the first "[/PARA]", e.g. tag at
                    ' 10 and end tag at 30 gives characters 16 to 29.
                    EndHelp = InStr(ZeichenZaehler, Seite, "[/PARA]")
                    PointerVorher = PointerNachher
                    SuchString = Mid(Seite, ZeichenZaehler + 6, EndHelp - (ZeichenZaehler + 6))

                    ' This first call with False only measures; PointerNachher after it is
                    ' compared with the bottom border less 12.
                    AusgabeFormelObj.PrintParagraph(myGraph, SuchString, PointerNachher, False, BMPCollection, LogoBMP)

                    If PointerNachher.Y <= Ausgabe.AusgabeTabulator.PageProperties.BorderBottom - 12 Then
                        PointerNachher = PointerVorher
                        AusgabeFormelObj.PrintParagraph(myGraph, SuchString, PointerNachher, True, BMPCollection, LogoBMP)
                        ' If it fits, the pointer was reset and the paragraph drawn for real; with
                        ' the end tag at 30 this gives 36, which Next turns into 37, the first
                        ' character after "[/PARA]".
                        ZeichenZaehler = EndHelp + 6
                    Else
                        CurrentSeite = CurrentSeite + 1
                        ' A paragraph that does not fit is not split: CurrentPos is one before its
                        ' tag, so the next page starts with the whole paragraph.
                        CurrentPos = ZeichenZaehler - 1
                        e.HasMorePages = True
                        ' In demo mode each page is passed to PrintEinstellungenDemoModus before
                        ' it ends, on every exit path.
                        If DEMOMODUS Then Global.DemoModus.EinstellungenDemoModusClass.PrintEinstellungenDemoModus(myGraph)
                        Exit Try  'Beendet die TRY-Anweisung

                    End If

                ElseIf Mid(Seite, ZeichenZaehler, 9) = "[NEWPAGE]" Then

                    CurrentSeite = CurrentSeite + 1
                    ' CurrentPos lands on the last character of "[NEWPAGE]", e.g. tag at 50 gives
                    ' 58, so the next page resumes at 59.
                    CurrentPos = ZeichenZaehler + 9 - 1
                    If DEMOMODUS Then Global.DemoModus.EinstellungenDemoModusClass.PrintEinstellungenDemoModus(myGraph)
                    e.HasMorePages = True
                    Exit Try  'Beendet die TRY-Anweisung

                ElseIf Mid(Seite, ZeichenZaehler, 4) = "[IF]" Then

                    ' The block has the form [IF]name[IS]value[THEN]body[/IF], and the first [/IF]
                    ' after the tag closes it.
                    EndHelpForCheckIf = InStr(ZeichenZaehler, Seite, "[/IF]")
                    '-------------------------           IF       -----------------------------------
                    PosNewLine = InStr(ZeichenZaehler + 4, Seite, "[IS]")
                    IFVar = Mid(Seite, (ZeichenZaehler + 4), PosNewLine - (ZeichenZaehler + 4))
                    ' The text between [IF] and [IS] is a variable name whose output value is
                    ' compared as text with the part between [IS] and [THEN].
                    VarValue = Ausgabe.AusgabeKonstruktor.VariableValueForOutput(IFVar)
                    PosNewLine = PosNewLine + 4
                    NewLine = InStr(ZeichenZaehler, Seite, "[THEN]")
                    ISVar = Mid(Seite, PosNewLine, (NewLine) - (PosNewLine))

                    If VarValue <> ISVar Then
                        ' On a mismatch the scan jumps to the end tag's last character, so Next
                        ' resumes after "[/IF]" and the body is never drawn.
                        ZeichenZaehler = (EndHelpForCheckIf) + 4


                    Else
                        ' The body is then scanned like any other text, and its closing [/IF]
                        ' matches no branch and is passed over.
                        ZeichenZaehler = NewLine + 5 ' Länge von [THEN] minus eins, Next zählt weiter
                    End If

                End If

            Next

            ' Reaching the end of the template ends the job; Seite is cleared so the next job
            ' reloads it.
            Seite = ""

            If DEMOMODUS Then Global.DemoModus.EinstellungenDemoModusClass.PrintEinstellungenDemoModus(myGraph)
            e.HasMorePages = False
            CurrentPos = 0 ' nur wenn letzte Seite

        Catch
            'Bei Fehler immer alles löschen

            Seite = ""

            ' Any error, such as a missing closing tag or no template row, ends the job the same
            ' way as a normal last page.
            If DEMOMODUS Then Global.DemoModus.EinstellungenDemoModusClass.PrintEinstellungenDemoModus(myGraph)
            e.HasMorePages = False
            CurrentPos = 0 ' nur wenn letzte Seite
        End Try

    End Sub

#End Region

    Private Sub DRUCKEN_ALLGEMEIN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_0401.Click

    End Sub

End Class

' Event handlers for the Modul15 form. They attach the same Enter, TextChanged and Leave handlers
' to every MyTextBox, copy dropdown choices into text boxes, and keep the screw tree and its four
' info boxes in step with each other. They also start the all-screws calculation when needed,
' colour the panel buttons by group status, and repaint the system image. The handlers share form
' state: CheckCurrentTextBox switches off tree/info-box syncing, NameOfCurTBox tells Paint which
' box to highlight, CalculationDone caches the full calculation until another input changes, and
' OldButton and LastMovedTreeNode track hover targets. DEFINE_LokalHandler must run before the
' text-box handlers can fire.
Option Strict On
Imports Ausgabe
Imports SteuerelementeVerwalten
Imports VMTreeVerwalten
Imports MyControls
Imports MyDBCom
Imports StatikM13.StatikM13_Berechnung
Imports StatikM13.StatikM13_Grafik
Imports StatikM15.StatikM15_Ausgabe
Imports MaterialVerwalten
Imports UpdateVerwalten

Partial Public Class frm_Modul15
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recurses depth-first, so nested children are wired before their container is tested. Each
    ''' MyTextBox found gets three handlers and is added to ColOfMyControlInM15, which continueCheck
    ''' later checks. Calling this twice on the same tree attaches the handlers twice and adds each
    ''' box to the collection twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        If CurControl.Controls.Count <> 0 Then
            For Each contr As Control In CurControl.Controls
                DEFINE_LokalHandler(contr)
            Next
        End If
        If TypeOf (CurControl) Is MyControls.MyTextBox Then
            Dim MytextBox As MyControls.MyTextBox = DirectCast(CurControl, MyControls.MyTextBox)
            ' now give MyTextBox this local Handler
            AddHandler MytextBox.Enter, AddressOf TBoxM15Enter
            AddHandler MytextBox.TextChanged, AddressOf TBoxM15TextChanged
            AddHandler MytextBox.Leave, AddressOf TBoxM15Leave
            ColOfMyControlInM15.Add(MytextBox)
        End If
    End Sub


    Private Sub MatBauteil_Selected(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (TypeOf sender Is ComboBox) Then
            Dim dd As ComboBox = DirectCast(sender, ComboBox)
            ' Only the exact name dd_MatBauteil1 selects the first component; any other ComboBox
            ' sent here is treated as the second.
            If dd.Name = "dd_MatBauteil1" Then
                ' Refills the FKL list for the chosen material and stores the selected index as
                ' text; with no selection the index is -1, giving "-1".
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, _
                                     MaterialVerwObj.GET_MaterialListIndex(CStr(dd.SelectedItem)), 1)
                txt_MatBauteil1.Text = CStr(dd.SelectedIndex)
            Else
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, _
                                    MaterialVerwObj.GET_MaterialListIndex(CStr(dd.SelectedItem)), 2)
                txt_MatBauteil2.Text = CStr(dd.SelectedIndex)
            End If
        End If
    End Sub


    Private Sub FKLBauteil_Selected(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (TypeOf sender Is ComboBox) Then
            Dim dd As ComboBox = DirectCast(sender, ComboBox)
            ' Same name rule as MatBauteil_Selected: anything other than dd_FKLBauteil1 writes to
            ' txt_FKLBauteil2.
            If dd.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = CStr(dd.SelectedIndex)
            Else
                txt_FKLBauteil2.Text = CStr(dd.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub Tree_VM_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        ' When CheckCurrentTextBox is False, a selection change leaves the info boxes and the
        ' picture untouched.
        If CheckCurrentTextBox Then
            ' Nodes with ImageIndex 1 or 3 clear the four info boxes instead of filling them.
            ' Because TBoxM15TextChanged tests these box names, these writes re-enter that handler
            ' when the boxes are wired MyTextBoxes.
            If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
                txt_dSr.Text = ""
                txt_lSr.Text = ""
                txt_Kopfform.Text = ""
                txt_SrTyp.Text = ""
            Else
                VM_TreeVerwaltenObj.SET_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, _
                                                                       txt_dSr, txt_lSr, CheckCurrentTextBox)
            End If
            PicSystemImage.Invalidate()
        End If
    End Sub

    Private LastMovedTreeNode As TreeNode
    Private Sub tree_VM_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove
        ' MousePosition is in screen coordinates, so it is converted to tree client coordinates
        ' before the hit test.
        Dim tnLoopNode As TreeNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(Control.MousePosition))
        Dim NodeIndex As Integer
        If IsNothing(tnLoopNode) Then
            ' With no node under the mouse, LastMovedTreeNode is reset to Nothing, so returning to the same node
            ' shows its tooltip again.
            If tnLoopNode IsNot LastMovedTreeNode Then
                LastMovedTreeNode = tnLoopNode
            End If
        ElseIf tnLoopNode IsNot LastMovedTreeNode Then

            'call Tooltips

            If IsNumeric(tnLoopNode.Tag) And tnLoopNode.Nodes.Count = 0 Then
                NodeIndex = CInt(tnLoopNode.Tag)
                If Not VM_TreeVerwaltenClass.SrListe(NodeIndex).ToolTipText = "" Then
                    frmMainMDI.ToolTip.SetToolTip(Tree_VM, VM_TreeVerwaltenClass.SrListe(NodeIndex).ToolTipText)
                Else
                    frmMainMDI.ToolTip.RemoveAll()
                End If
                LastMovedTreeNode = tnLoopNode
            Else
                frmMainMDI.ToolTip.RemoveAll()
            End If
        End If
    End Sub


    Private Sub frm_Modul15_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps a minimum drawing area of 765 by 355 and reserves 270 pixels below it. For
        ' example, a 1000x600 client gives 600-270=330, which is raised to 355, so MainPanelM15
        ' starts at 355.
        PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        PicSystemImage.Height = Math.Max(355, Me.ClientSize.Height - 270)
        MainPanelM15.Top = PicSystemImage.Height

        PicSystemImage.Invalidate()
    End Sub

    '#############################################################
    '
    'Alle TextBoxen für die M15 Werte
    '
    '#############################################################

    Private Sub TBoxM15Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As MyTextBox = DirectCast(sender, MyTextBox)

        ' PicSystemImage_Paint passes this name on so the drawing can mark the focused box.
        NameOfCurTBox = tb.Name 'Important to paint the selected Textbox
        PicSystemImage.Invalidate()

        TextBoxVerwaltungObj.TextBoxesEnter(tb)
    End Sub

    Private Sub TBoxM15TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As MyTextBox = DirectCast(sender, MyTextBox)

        TextBoxVerwaltungObj.TextBoxesChange(tb)

        If CheckCurrentTextBox Then

            If tb.InputTyp = enumInputTyp.Empty Then
            End If

            If tb.Name = "txt_Kopfform" Then
                'wandelt die INPUT Kopfform um, wandelt den EinGABESTRING um, damit Suche gefunden wird

                Dim tmpCheckCurrentTextBox As Boolean = CheckCurrentTextBox
                CheckCurrentTextBox = False
                tb.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(tb.Text)
                CheckCurrentTextBox = tmpCheckCurrentTextBox

            End If
            ' Wenn hier in die infoBox geschrieben wird, löst das wiederum ein TextBoxChange aus
            ' aber die tB= SOURCE bleibt. TextChange kommt erst zum Schluss
            If (tb.Name = "txt_SrTyp" Or tb.Name = "txt_Kopfform" _
                Or tb.Name = "txt_dSr" Or tb.Name = "txt_lSr") _
                And Not (txt_SrTyp.Text = "" Or _
                         txt_Kopfform.Text = "" Or _
                         txt_dSr.Text = "" Or _
                         txt_lSr.Text = "") Then
                Dim tNode As TreeNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                If Not IsNothing(tNode) Then
                    get_EingabeParameter()
                    tNode.EnsureVisible()
                    Tree_VM.SelectedNode = tNode
                    If CalculationDone = False Then
                        Me.Cursor = Cursors.WaitCursor
                        StatikM13_Berechnung_Obj.Nachweis_M13_ForAllScrews(NachweisM15, ModulInitialisierenClass.CurCalModul.Key)
                        PicSystemImage.Invalidate()
                        CalculationDone = True
                        Me.Cursor = Cursors.Default
                    End If

                    ' The selected node's Tag indexes SrListe, so only the selected screw is
                    ' checked again on every match.
                    Dim SelectedNodeIndex As Integer = CInt(Tree_VM.SelectedNode.Tag)
                    StatikM13_Berechnung_Obj.Nachweis_M13_SelectedScrew(VM_TreeVerwaltenClass.SrListe(SelectedNodeIndex), NachweisM15, ModulInitialisierenClass.CurCalModul.Key)
                Else
                    ' No matching node clears all four boxes. Each clear re-enters this handler,
                    ' but those inner calls find an empty box and skip the lookup, so there is no
                    ' loop.
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If
            End If
        End If
        frmMainMDI.SET_ErrorProvider(tb, tb.ErrorNr)

        ' Editing any other input makes the screw selection stale. The four info boxes are
        ' cleared, the tree is collapsed and a recalculation is forced. These clears re-enter with
        ' info-box names, so this branch does not repeat.
        If Not (tb.Name = "txt_dSr" Or tb.Name = "txt_lSr" Or tb.Name = "txt_SrTyp" Or tb.Name = "txt_Kopfform") Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
        End If
        ' A GrpIndex of 0 means the box belongs to no panel group, so no status is updated.
        If tb.GrpIndex <> 0 Then
            continueCheck(tb.GrpIndex)
        End If
    End Sub

    Private Sub TBoxM15Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As MyTextBox = DirectCast(sender, MyTextBox)

        TextBoxVerwaltungObj.TextBoxesLeave(tb)

        ' With an empty name, Paint draws no highlighted box.
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim Gewonnen, NextMistake As Boolean
        Dim P As RadioButton
        Dim i As Integer
        Try
            ' Group indexes are 1-based positions in ColOfPanelButtons; an index with no button
            ' ends the check silently.
            P = DirectCast(ColOfPanelButtons.Item(CurGrpindex - 1), RadioButton)
        Catch
            Exit Sub
        End Try
        ' The button's Tag holds its base image index: base means the group is valid, base+1 means
        ' it has an error. For example, Tag "4" shows image 4 when valid and 5 when not.
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM15) Then
            P.ImageIndex = CInt(Val(P.Tag))
        Else
            P.ImageIndex = CInt(Val(P.Tag) + 1)
        End If

        Gewonnen = True 'Meint: Hat der Player schon gewonnen
        NextMistake = True 'Meint: Ist in Panels 1 to 3 die Nächst FEHLER
        ' Unlike the first lookup, these accesses are not guarded, so ColOfPanelButtons needs at
        ' least four buttons.
        For i = 1 To 3 'Man guckt nur ob die Panels 1 bis 3 schon fehlerhaft sind
            P = DirectCast(ColOfPanelButtons.Item(i - 1), RadioButton)
            If P.ImageIndex = Val(P.Tag) + 1 Then
                Gewonnen = False
                NextMistake = False
                Exit For
            End If
        Next
        'is P4 correct
        P = DirectCast(ColOfPanelButtons.Item(3), RadioButton)
        If P.ImageIndex = Val(P.Tag) + 1 Then NextMistake = False

        ' btn_P04 needs panels 1–3 free of errors; btn_P05 additionally needs panel 4 free of
        ' errors.
        btn_P04.Enabled = Gewonnen
        btn_P05.Enabled = NextMistake
    End Sub

    Private Sub ShowSolutions()
        Dim midx As Integer
        Dim LRow As DataRow
        Dim SoluTextCode As String
        Dim dt As DataTable
        Dim sSQL As String

        ' Solutions are drawn only while panel 5 is current.
        If Not CurPanelNr = 5 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        ' Output is drawn into SoluBMP rather than directly into PicErgebnis; Refresh then shows
        ' the new bitmap.
        Dim DigiSolu As Graphics = System.Drawing.Graphics.FromImage(SoluBMP)
        Ausgabe.AusgabeTabulator.InitialisiereBITMAP(SoluBMP)

        StatikM15_Ausgabe_Obj.set_OutputVariablesM15(NachweisM15, CInt(Tree_VM.SelectedNode.Tag), ModulInitialisierenClass.CurCalModul.Key)

        sSQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M15-D-DIN1052-08';"
        dt = DBCommands.getDataTableFromDB(sSQL, DBCom.ConProgrDB)
        ' The query must return at least one row, otherwise Rows(0) throws.
        LRow = dt.Rows(0)
        SoluTextCode = CStr(LRow.Item("TextCode"))

        DigiSolu.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(DigiSolu, SoluTextCode, BMPCollection, LogoBMP)
        DigiSolu.Dispose()
        PicErgebnis.Refresh()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim g As Graphics = e.Graphics
        Dim Index As Integer
        Dim ScrewIsSelected As Boolean

        GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(g)
        Ausgabe.AusgabeTabulator.initialisiereDisplay(PicSystemImage)
        ' Input parameters are re-read on every paint, so the drawing always reflects the current
        ' box values.
        get_EingabeParameter()

        ' A screw counts as selected only when a node is selected and txt_lSr is filled in.
        ' Otherwise Index stays 0.
        If txt_lSr.Text = "" Or IsNothing(Tree_VM.SelectedNode) Then
            ScrewIsSelected = False
        Else
            ScrewIsSelected = True
            Index = CInt(Tree_VM.SelectedNode.Tag)
        End If
        g.Clear(Color.FromName("Control"))
        ' IEEERemainder(x, 2) = 0 tests for an even image index. Only when both btn_P01 and
        ' btn_P02 are even is the variant with both flags set to True drawn.
        If System.Math.IEEERemainder(btn_P01.ImageIndex, 2) = 0 And System.Math.IEEERemainder(btn_P02.ImageIndex, 2) = 0 Then
            StatikM13_Grafik_Obj.PaintGraphikM13(g, NachweisM15, NameOfCurTBox, ScrewIsSelected, True, Index, True, CStr(True), False)
        Else
            StatikM13_Grafik_Obj.PaintGraphikM13(g, NachweisM15, NameOfCurTBox, ScrewIsSelected, False, Index, False, CStr(True), False)
        End If
    End Sub

    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        'dont delete
        PicSystemImage.Invalidate()

    End Sub

    Private Sub btn_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim RadioPanel As RadioButton

        RadioPanel = DirectCast(sender, RadioButton)
        ' Repeated moves over the same button do nothing; colours change only when the pointer
        ' reaches a different button.
        If RadioPanel Is OldButton Then Exit Sub

        If Not IsNothing(OldButton) Then
            ' The previously hovered button gets its resting colour back: system Control when
            ' unchecked, cyan (0,255,255) when checked.
            If OldButton.Checked = False Then
                OldButton.BackColor = System.Drawing.SystemColors.Control
            Else
                OldButton.BackColor = Color.FromArgb(0, 255, 255)
            End If
        End If

        ' Checked buttons keep their cyan while hovered; only unchecked ones get the light hover
        ' tint.
        If RadioPanel.Checked = False Then
            RadioPanel.BackColor = Color.FromArgb(192, 255, 255)
        End If

        OldButton = RadioPanel
    End Sub

    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(OldButton) Then Exit Sub
        If OldButton.Checked = False Then
            OldButton.BackColor = System.Drawing.SystemColors.Control
        Else
            OldButton.BackColor = Color.FromArgb(0, 255, 255)
        End If
        ' Clearing OldButton lets btn_MouseMove highlight the same button again when the pointer
        ' returns.
        OldButton = Nothing
    End Sub

End Class

' Event handlers for a form that takes the input for a screw connection check, keeps its panels in
' step and draws the system sketch and the result sheet. Option buttons decide which component
' groups are shown and where, and text box changes are validated through TextBoxVerwaltungObj.
' continueCheck then recolours the panel buttons and enables the later panels. Typing a full screw
' designation, or selecting a node in Tree_VM, runs the check through StatikM_Berechnung_Obj and
' repaints PicSystemImage from the shared NachweisM03. The flags CheckCurrentTextBox and
' CalculationDone, and the fields NameOfCurTBox, OldButton and SelectedTreeNode, carry state
' between the handlers.
Imports MyControls
Imports NormEinstellungen
Imports VMTreeVerwalten
Imports AllgemeineRoutinen
Imports Ausgabe
Imports GrafikGrundeinstellungen
Imports Lizenzierung

Partial Public Class frm_Modul03_PRIROTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Labels, places and shows or hides the three component groups according to opt11A, opt12A,
    ''' opt13 and opt14. grpArray, TBArray and lblArray are parallel, so slot i of each belongs to
    ''' the same component (slot 2 is txt_tSt).
    ''' </summary>
    Private Sub BauteileSetzen()
        Dim Bauteil() As String
        Dim strTypenListeBauteil As String
        Dim i As Integer
        Dim grpArray() As GroupBox
        Dim lblArray() As Label
        Dim curGrpIndex As String
        Dim PointArray() As System.Drawing.Point
        ' Holds the position slot of each group: 0 and 1 pick an entry of PointArray, and 2 hides
        ' the group.
        Dim strIndexlist(2) As Integer
        Dim TBArray() As MyControls.MyTextBox

        grpArray = New GroupBox() {grp21, grp22, grp23}
        TBArray = New MyControls.MyTextBox() {txt_t1, txt_t2, txt_tSt}
        lblArray = New Label() {lab_t21index, lab_t22index}
        ReDim PointArray(1)

        ' Slot 0 is an empty caption, so a digit 0 in strTypenListeBauteil gives a group no
        ' heading.
        ReDim Bauteil(6)
        Bauteil(0) = ""
        Bauteil(1) = lab_t25head.Text
        Bauteil(2) = lab_t26head.Text
        Bauteil(3) = lab_t27head.Text
        Bauteil(4) = lab_t28head.Text
        Bauteil(5) = lab_t29head.Text
        Bauteil(6) = lab_t210head.Text

        ' Two positions side by side, so at most two groups are visible at once.
        With PointArray(0)
            .X = 5
            .Y = 5
        End With
        With PointArray(1)
            .X = 330
            .Y = 5
        End With


        If opt11A.Checked = True Then
            grp21.Text = lab_t29head.Text
            grp22.Text = lab_t25head.Text
            grp23.Text = lab_t27head.Text
            opt13.Text = lab_t11head.Text
            opt14.Text = lab_t12head.Text
        Else
            grp21.Text = lab_t210head.Text
            grp22.Text = lab_t26head.Text
            grp23.Text = lab_t28head.Text
            opt13.Text = lab_t13head.Text
            opt14.Text = lab_t14head.Text
        End If
        ' Each branch sets three things: the position slots, three digits that pick group captions
        ' from Bauteil, and two characters for the index labels.
        If opt11A.Checked = True Then
            If opt13.Checked = True Then
                strIndexlist(0) = 0
                strIndexlist(1) = 1
                strIndexlist(2) = 2
                If opt12A.Checked = True Then
                    strTypenListeBauteil = "510"
                Else
                    strTypenListeBauteil = "560"
                End If
                curGrpIndex = "12"
            Else
                strIndexlist(0) = 2
                strIndexlist(1) = 1
                strIndexlist(2) = 0
                If opt12A.Checked = True Then
                    strTypenListeBauteil = "013"
                Else
                    strTypenListeBauteil = "023"
                End If
                curGrpIndex = " 2"
            End If
        Else
            If opt13.Checked = True Then
                strIndexlist(0) = 1
                strIndexlist(1) = 0
                strIndexlist(2) = 2
                strTypenListeBauteil = "620"
                curGrpIndex = "21"
            ElseIf opt14.Checked = True Then
                strIndexlist(0) = 2
                strIndexlist(1) = 0
                strIndexlist(2) = 1
                strTypenListeBauteil = "024"
                curGrpIndex = " 1"
            Else
                strIndexlist(0) = 1
                strIndexlist(1) = 2
                strIndexlist(2) = 0
                strTypenListeBauteil = "603"
                curGrpIndex = "2 "
            End If
        End If

        ' Each group's final caption is set here and replaces the one set above. Example: "510"
        ' gives grp21 Bauteil(5), grp22 Bauteil(1) and grp23 Bauteil(0), which is empty.
        For i = 0 To 2
            grpArray(i).Text = Bauteil(Val(Mid(strTypenListeBauteil, i + 1, 1)))
            ' Only two index labels exist, so group 2 gets none. Example: "12" writes "1" and "2",
            ' and " 2" writes a blank and "2".
            If i <> 2 Then
                lblArray(i).Text = Mid(curGrpIndex, i + 1, 1)
            End If
            ' A hidden group has its box emptied and its error cleared, so it cannot hold back the
            ' group check. A shown group is moved to its slot and validated again.
            If strIndexlist(i) = 2 Then
                grpArray(i).Visible = False
                CType(TBArray(i), TextBox).Text = ""
                TBArray(i).ErrorNr = 0
                frmMainMDI.SET_ErrorProvider(TBArray(i), 0)
            Else
                grpArray(i).Location = PointArray(strIndexlist(i))
                grpArray(i).Visible = True
                TextBoxVerwaltungObj.Check_InputTextBox(TBArray(i))
            End If
            ' The group state is checked again after each component, always for the group of
            ' txt_t1.
            continueCheck(txt_t1.GrpIndex)
        Next
    End Sub

    '############################################
    'Materialien setzen
    '############################################
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender's name decides the component. Any combo box other than the first two is
        ' handled as component 3.
        Dim CurBox As System.Windows.Forms.ComboBox
        If TypeOf sender Is System.Windows.Forms.ComboBox Then
            CurBox = CType(sender, System.Windows.Forms.ComboBox)
            If CurBox.Name = "dd_MatBauteil1" Then
                ' The factor class list for the component is refilled for the chosen material. The
                ' selected index goes into the matching text box, and the thickness box then gets
                ' the material's minimum thickness as its lower bound.
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CType(CurBox.SelectedItem, String)), 1)
                CType(txt_MatBauteil1, TextBox).Text = CurBox.SelectedIndex
                DefBereichMindestbauteildicke(MaterialVerwObj.get_MaterialListIndex(CType(dd_MatBauteil1.SelectedItem, String)).Index, txt_t1)
            ElseIf CurBox.Name = "dd_MatBauteil2" Then
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CType(CurBox.SelectedItem, String)), 2)
                CType(txt_MatBauteil2, TextBox).Text = CurBox.SelectedIndex
                DefBereichMindestbauteildicke(MaterialVerwObj.get_MaterialListIndex(CType(dd_MatBauteil2.SelectedItem, String)).Index, txt_t2)
            Else
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil3, MaterialVerwObj.get_MaterialListIndex(CType(CurBox.SelectedItem, String)), 3)
                CType(txt_MatBauteil3, TextBox).Text = CurBox.SelectedIndex
                DefBereichMindestbauteildicke(MaterialVerwObj.get_MaterialListIndex(CType(dd_MatBauteil3.SelectedItem, String)).Index, txt_t3)
            End If
        End If
    End Sub

    '############################################
    'Faktorenklasse setzen
    '############################################
    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurBox As System.Windows.Forms.ComboBox

        If TypeOf sender Is System.Windows.Forms.ComboBox Then
            CurBox = CType(sender, System.Windows.Forms.ComboBox)
            If CurBox.Name = "dd_FKLBauteil1" Then
                CType(txt_FKLBauteil1, TextBox).Text = CurBox.SelectedIndex
                MaterialVerwObj.check_If_NKL_is_Okay(grp_NKL, MaterialVerwObj.Liste1FKL(CurBox.SelectedIndex).MaxMatNKL)
            ElseIf CurBox.Name = "dd_FKLBauteil2" Then
                CType(txt_FKLBauteil2, TextBox).Text = CurBox.SelectedIndex
                MaterialVerwObj.check_If_NKL_is_Okay(grp_NKL, MaterialVerwObj.Liste2FKL(CurBox.SelectedIndex).MaxMatNKL)
            Else
                CType(txt_FKLBauteil3, TextBox).Text = CurBox.SelectedIndex
                MaterialVerwObj.check_If_NKL_is_Okay(grp_NKL, MaterialVerwObj.Liste3FKL(CurBox.SelectedIndex).MaxMatNKL)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The lower bound comes from the table of the current timber norm and is scaled by 10. After
    ''' the bound changes, the box is validated again, its error mark is refreshed and its group
    ''' state is updated.
    ''' </summary>
    Private Sub DefBereichMindestbauteildicke(ByVal MatIndex As Integer, ByVal TBox As MyTextBox)
        Dim MinimumDefinedValue As Single

        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            MinimumDefinedValue = Statik_DIN.Statik_DIN_AnhangF.get_MaterialMindestdickeDIN1052(MatIndex) * 10
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
        Else
            MinimumDefinedValue = StatikEC5.Statik_EC5_Abs3.get_MaterialMindestdickeEC5(MatIndex) * 10
        End If

        TBox.MinDef = MinimumDefinedValue
        ' The minimum value itself counts as valid input.
        TBox.MinDefInclude = True
        TextBoxVerwaltungObj.TextBoxesChange(TBox)
        frmMainMDI.SET_ErrorProvider(TBox, TBox.ErrorNr)
        continueCheck(TBox.GrpIndex)
    End Sub

    ''' <summary>
    ''' Image indexes 1 and 3 mark nodes without a screw, so the screw info boxes are emptied. Any
    ''' other node fills them with its screw data.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            CType(txt_dSr, TextBox).Text = ""
            CType(txt_lSr, TextBox).Text = ""
            CType(txt_Kopfform, TextBox).Text = ""
            CType(txt_SrTyp, TextBox).Text = ""
        Else
            VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
        End If

        ' The check data is reset to the current input. A screw check runs only when a screw
        ' length is shown, using the node's Tag as its index into SrListe.
        NachweisM03 = EingabeParameter
        If CType(txt_lSr, TextBox).Text <> "" Then
            StatikM_Berechnung_Obj.Nachweis_M03_ForSelectedScrew(NachweisM03, VM_TreeVerwaltenClass.SrListe(Tree_VM.SelectedNode.Tag))
        End If

        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' The sketch keeps at least 765 by 325 pixels. Its height is whatever the client area leaves
    ''' after 270 pixels for the panel below. Example: client height 900 and top 50 give 580. The
    ''' panel is then docked under the sketch.
    ''' </summary>
    Private Sub frm_Modul03_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        PicSystemImage.Height = Math.Max(325, Me.ClientSize.Height - 270 - PicSystemImage.Top)
        MainPanelM03.Top = PicSystemImage.Top + PicSystemImage.Height
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' The focused box's name is remembered so that the repaint can highlight its dimension in the
    ''' sketch.
    ''' </summary>
    Private Sub TBoxM03Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurBox As MyControls.MyTextBox

        CurBox = CType(sender, MyControls.MyTextBox)
        NameOfCurTBox = CType(CurBox, Control).Name
        PicSystemImage.Invalidate()

        TextBoxVerwaltungObj.TextBoxesEnter(CurBox)

    End Sub
    ''' <summary>
    ''' Validates the changed box and then handles its side effects. CheckCurrentTextBox turns the
    ''' cross-field reactions off while boxes are being filled by code.
    ''' </summary>
    Private Sub TBoxM03TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurBox As MyControls.MyTextBox
        Dim ConnectionPointsTree As TreeNode

        CurBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesChange(CurBox)
        If CheckCurrentTextBox = True Then
            ' Group 7 is the screw definition panel, and its confirm button follows
            ' check_DefVMisOK.
            If CurBox.GrpIndex = 7 Then
                If check_DefVMisOK() = True Then
                    btn71.Enabled = True
                Else
                    btn71.Enabled = False
                End If
            End If
            ' A thickness entered while its component is switched off by an option and marked as
            ' faulty is wiped, so it raises no error. Every InputTyp 0 box then recomputes the
            ' bound on the setting depth.
            If CurBox.InputTyp = 0 Then
                If CType(CurBox, Control).Name = "txt_tSt" Then
                    If opt13.Checked = True And txt_tSt.ErrorNr <> 0 Then
                        CType(txt_tSt, TextBox).Text = ""
                        txt_tSt.ErrorNr = 0
                    End If
                End If
                If CType(CurBox, Control).Name = "txt_t1" Then
                    If opt14.Checked = True And txt_t1.ErrorNr <> 0 Then
                        CType(txt_t1, TextBox).Text = ""
                        txt_t1.ErrorNr = 0
                    End If
                    check_Setztiefe()
                End If
                If CType(CurBox, Control).Name = "txt_t2" Then
                    If opt15.Checked = True And txt_t2.ErrorNr <> 0 Then
                        CType(txt_t2, TextBox).Text = ""
                        txt_t2.ErrorNr = 0
                    End If
                End If
                check_Setztiefe()
            End If
            ' Runs only when one of the four screw fields changed and all four are filled. The
            ' matching tree node is looked up from them.
            If (CType(CurBox, Control).Name = "txt_SrTyp" Or CType(CurBox, Control).Name = "txt_Kopfform" Or CType(CurBox, Control).Name = "txt_dSr" Or CType(CurBox, Control).Name = "txt_lSr") _
            And Not (CType(txt_SrTyp, TextBox).Text = "" Or CType(txt_Kopfform, TextBox).Text = "" Or CType(txt_dSr, TextBox).Text = "" Or CType(txt_lSr, TextBox).Text = "") Then
                ConnectionPointsTree = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                If Not IsNothing(ConnectionPointsTree) Then
                    ConnectionPointsTree.EnsureVisible()
                    ' All screws are calculated only once per input state. The flag is reset
                    ' further down when a non-screw input changes.
                    If CalculationDone = False Then
                        Me.Cursor = Cursors.WaitCursor
                        NachweisM03 = EingabeParameter
                        StatikM_Berechnung_Obj.Nachweis_M03_ForAllScrews(NachweisM03, False)
                        CalculationDone = True
                        VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                        Me.Cursor = Cursors.Default
                    End If
                    ' Selecting the node raises Tree_VM_AfterSelect, which runs the check for this
                    ' screw.
                    Tree_VM.SelectedNode = ConnectionPointsTree
                Else
                    ' With no matching screw, the fields are emptied. The nested TextChanged calls
                    ' then stop at the all-filled test.
                    CType(txt_SrTyp, TextBox).Text = ""
                    CType(txt_Kopfform, TextBox).Text = ""
                    CType(txt_dSr, TextBox).Text = ""
                    CType(txt_lSr, TextBox).Text = ""
                End If
            End If
        End If

        frmMainMDI.SET_ErrorProvider(CurBox, CurBox.ErrorNr)

        ' Any other input makes the shown screw and the all-screw result outdated. The screw
        ' fields are cleared, the tree is collapsed and a recalculation is forced.
        If Not (CType(CurBox, Control).Name = "txt_dSr" Or CType(CurBox, Control).Name = "txt_lSr" Or CType(CurBox, Control).Name = "txt_SrTyp" Or CType(CurBox, Control).Name = "txt_Kopfform") Then
            CType(txt_dSr, TextBox).Text = ""
            CType(txt_lSr, TextBox).Text = ""
            CType(txt_Kopfform, TextBox).Text = ""
            CType(txt_SrTyp, TextBox).Text = ""

            Tree_VM.CollapseAll()
            CalculationDone = False
        End If

        ' Groups 0 and 7 are not tied to a panel button.
        If CurBox.GrpIndex <> 0 And CurBox.GrpIndex <> 7 Then
            continueCheck(CurBox.GrpIndex)
        End If
    End Sub
    ''' <summary>
    ''' The setting depth may be at most the thickness of the component that receives the head,
    ''' minus 2, and never below 0. Example: "12" gives 10, and "1.5" gives 0. Val reads
    ''' culture-invariant text, so the input goes through TextWithDecimalPoint first.
    ''' </summary>
    Private Sub check_Setztiefe()
        If opt11A.Checked = True Then
            ' When that component is switched off, the previous bound is kept and the box is not
            ' checked again.
            If opt14.Checked = True Then
                Exit Sub
            ElseIf IsNumeric(CType(txt_t1, TextBox).Text) = True Then
                txt_sVM.MaxDef = Math.Max(0, Val(AllgemeineRoutinenClass.TextWithDecimalPoint(CType(txt_t1, TextBox).Text)) - 2)
            Else
                ' Non-numeric or empty thickness allows no depth at all.
                txt_sVM.MaxDef = 0
            End If
        Else
            If opt15.Checked = True Then
                Exit Sub
            ElseIf IsNumeric(CType(txt_t2, TextBox).Text) = True Then
                txt_sVM.MaxDef = Math.Max(0, Val(AllgemeineRoutinenClass.TextWithDecimalPoint(CType(txt_t2, TextBox).Text)) - 2)
            Else
                txt_sVM.MaxDef = 0
            End If
        End If

        TextBoxVerwaltungObj.TextBoxesChange(txt_sVM)
        frmMainMDI.SET_ErrorProvider(txt_sVM, txt_sVM.ErrorNr)
        continueCheck(txt_sVM.GrpIndex)
    End Sub
    ''' <summary>
    ''' Clearing the name removes the highlight from the sketch.
    ''' </summary>
    Private Sub TBoxM03Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurBox As MyControls.MyTextBox

        CurBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(CurBox)
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the state of one input group on its panel button and then gates the result panels.
    ''' Image index Tag means the group is fine, and Tag + 1 means it has an error. Example: Tag 4
    ''' shows 4 or 5.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim OkMinus1 As Boolean
        Dim OKThis As Boolean
        Dim i As Integer
        Dim LocalButton As RadioButton
        Dim AllOkM03 As Boolean

        ' A group number with no panel button, such as 0 or one past the collection, ends the
        ' check without changes.
        Try
            LocalButton = CType(ColOfPanelButtons(CurGrpindex - 1), RadioButton)
        Catch ex As Exception
            Exit Sub
        End Try

        AllOkM03 = TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM03)
        If AllOkM03 Then
            With LocalButton
                .ImageIndex = Val(.Tag)
            End With
        Else
            With LocalButton
                .ImageIndex = Val(.Tag) + 1
            End With
        End If
        OkMinus1 = True
        OKThis = True

        ' An error on buttons 1 to 4 disables both btn_P05 and btn_P06. An error only on button 5
        ' disables btn_P06 alone.
        For i = 1 To 4
            LocalButton = CType(ColOfPanelButtons(i - 1), RadioButton)
            If LocalButton.ImageIndex = Val(LocalButton.Tag) + 1 Then
                OkMinus1 = False
                OKThis = False
                Exit For
            End If
        Next
        LocalButton = CType(ColOfPanelButtons(4), RadioButton)
        If LocalButton.ImageIndex = Val(LocalButton.Tag) + 1 Then
            OKThis = False
        End If

        btn_P05.Enabled = OkMinus1
        btn_P06.Enabled = OKThis
    End Sub

    ''' <summary>
    ''' Draws the result sheet into SoluBMP, but only while panel 6 is shown. The text code of the
    ''' sheet is read from the program database by a key chosen by the current norm. The query must
    ''' return at least one row, because Rows(0) is read.
    ''' </summary>
    Private Sub ShowSolutions()
        Dim OutPutString As String
        Dim myTextCodes As DataTable
        Dim TextCodeInfo As DataRow
        Dim RechercheCode As String
        Dim g As System.Drawing.Graphics

        If CurPanelNr <> 6 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        g = Graphics.FromImage(SoluBMP)
        AusgabeTabulator.InitialisiereBITMAP(SoluBMP)
        ' Output variables are taken from NachweisM03 for the screw of the selected node, so a
        ' node must be selected.
        StatikM_Ausgabe_Obj.set_OutputVariablesM03(NachweisM03, Tree_VM.SelectedNode.Tag)

        Dim CommandText As String = ""
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CommandText = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M03-D-DIN1052-08';"
            picBox_ECStempel.Visible = False
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            CommandText = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M03-D-EC5';"
        Else
            CommandText = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M03-D-EC5';"
            picBox_ECStempel.Visible = True
        End If

        myTextCodes = MyDBCom.DBCommands.getDataTableFromDB(CommandText, DBCom.ConProgrDB)
        TextCodeInfo = myTextCodes.Rows(0)
        RechercheCode = CType(TextCodeInfo.Item("TextCode"), String)
        OutPutString = RechercheCode

        g.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(g, OutPutString, BMPCollection, LogoBMP)
        ' The Graphics object drawing on the bitmap is released before PicErgebnis is refreshed to
        ' show it.
        g.Dispose()
        PicErgebnis.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the tree's tooltip to the hovered screw's text. The static x remembers the last node,
    ''' so the tooltip is not reset on every mouse move over the same node.
    ''' </summary>
    Private Sub tree_VM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove
        Dim CurNode As TreeNode
        Static x As TreeNode
        Dim NodeIndex As Integer

        CurNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(System.Windows.Forms.Control.MousePosition))
        ' Outside any node, x is cleared, so coming back to the same node sets its tooltip again.
        If IsNothing(CurNode) Then
            If CurNode IsNot x Then
                x = CurNode
            End If
            Exit Sub
        End If

        If CurNode Is x Then Exit Sub

        ' Only nodes whose Tag is numeric are screws, and the Tag is their index in SrListe.
        If IsNumeric(CurNode.Tag) Then
            NodeIndex = CType(CurNode.Tag, Integer)
            If VM_TreeVerwaltenClass.SrListe(NodeIndex).ToolTipText <> "" Then
                frmMainMDI.ToolTip.SetToolTip(Tree_VM, VM_TreeVerwaltenClass.SrListe(NodeIndex).ToolTipText)
            Else
                frmMainMDI.ToolTip.SetToolTip(Tree_VM, "")
            End If
            x = CurNode
        Else
            frmMainMDI.ToolTip.SetToolTip(Tree_VM, "")
        End If
    End Sub

    ''' <summary>
    ''' Hover highlight for the panel radio buttons. OldButton holds the last highlighted button,
    ''' and its colour is restored first. A checked button keeps the activated colour.
    ''' </summary>
    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim curButton As System.Windows.Forms.RadioButton

        curButton = CType(sender, System.Windows.Forms.RadioButton)
        If curButton Is OldButton Then
            Exit Sub
        End If

        If Not IsNothing(OldButton) Then
            If OldButton.Checked = False Then
                OldButton.BackColor = System.Drawing.SystemColors.Control
            Else
                OldButton.BackColor = MyColorEinstellungen.ColorEinstellungen.ActivatedButtonColor
            End If
        End If
        If curButton.Checked = False Then
            curButton.BackColor = MyColorEinstellungen.ColorEinstellungen.MovingButtonColor
        End If
        OldButton = curButton
    End Sub

    ''' <summary>
    ''' Restores the last highlighted button and forgets it, so the next hover starts fresh.
    ''' </summary>
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        If IsNothing(OldButton) Then
            Exit Sub
        End If

        If OldButton.Checked = False Then
            OldButton.BackColor = System.Drawing.SystemColors.Control
        Else
            OldButton.BackColor = MyColorEinstellungen.ColorEinstellungen.ActivatedButtonColor
        End If
        OldButton = Nothing

    End Sub

    ''' <summary>
    ''' Repaints the system sketch from NachweisM03 with the focused box highlighted. Without a
    ''' screw length, the data is reset to the raw input and no screw is drawn. Otherwise the screw
    ''' of the selected node, given by its Tag, is drawn.
    ''' </summary>
    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim myG As System.Drawing.Graphics
        Dim WithSrLoeschen As Boolean
        Dim SrIndex As Integer

        myG = e.Graphics
        GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(myG)
        AusgabeTabulator.InitialisiereDisplay(PicSystemImage)

        If CType(txt_lSr, TextBox).Text = "" Then
            NachweisM03 = EingabeParameter
            WithSrLoeschen = False
        Else
            WithSrLoeschen = True
            SrIndex = Tree_VM.SelectedNode.Tag
        End If

        With myG
            .Clear(Color.FromName("Control"))
            ' The full sketch flags are passed only when btn_P01, btn_P02 and btn_P03 all show an
            ' even image index.
            If Math.IEEERemainder(btn_P01.ImageIndex, 2) = 0 And Math.IEEERemainder(btn_P02.ImageIndex, 2) = 0 And Math.IEEERemainder(btn_P03.ImageIndex, 2) = 0 Then
                StatikM_Grafik_Obj.PaintGraphikM03(myG, NachweisM03, NameOfCurTBox, WithSrLoeschen, True, SrIndex, True)
            Else
                StatikM_Grafik_Obj.PaintGraphikM03(myG, NachweisM03, NameOfCurTBox, WithSrLoeschen, False, SrIndex, False)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Repaints so that the drawing scales to the new size.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' The context menu for adding a screw is offered only when the system's MAC string equals one
    ''' of the four listed values. It opens on right-click over a node of level 4 or deeper, which
    ''' is stored for AddVM_Click.
    ''' </summary>
    Private Sub Tree_VM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseDown
        Dim strMacAdress As String = LizenzVerwaltung.MacAdressFromSystem
        If Not (strMacAdress = "00005E005301" Or _
                strMacAdress = "00005E005302" Or _
                strMacAdress = "00005E00530200005E005303" Or _
                strMacAdress = "00005E00530400005E005305") Then
            Exit Sub
        End If

        If e.Button = MouseButtons.Right Then
            SelectedTreeNode = Tree_VM.GetNodeAt(New System.Drawing.Point(e.X, e.Y))
            If VM_TreeVerwaltenClass.get_LevelOfNode(SelectedTreeNode) < 4 Then Exit Sub
            ContextMenuVM.Show(CType(sender, TreeView), New System.Drawing.Point(e.X, e.Y))
        End If
    End Sub
    ''' <summary>
    ''' Opens the screw definition panel for the node stored on right-click. Its title uses the
    ''' three ancestors of that node, which the level check in Tree_VM_MouseDown makes sure exist.
    ''' </summary>
    Private Sub AddVM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddVM.Click
        P07.Show()
        grp71.Text = Text_DefVM & " " & SelectedTreeNode.Parent.Parent.Parent.Text & " - " & SelectedTreeNode.Parent.Parent.Text & " - " & SelectedTreeNode.Parent.Text
        ' txt_VMGeo stores the name of the chosen geometry option, and the combo indexes are
        ' restored from the text boxes written by the SelectedIndexChanged handlers below.
        If CType(txt_VMGeo, TextBox).Text = "opt71B" Then
            opt71B.Checked = True
        Else
            opt71A.Checked = True
        End If
        dd_TFKSchaft.SelectedIndex = Val(CType(txt_TFKSchaft, TextBox).Text)
        dd_TFKKopf.SelectedIndex = Val(CType(txt_TFKKopf, TextBox).Text)
        If check_DefVMisOK() = True Then
            btn71.Enabled = True
        Else
            btn71.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' True when no MyTextBox placed directly in grp71 has an error. An empty group counts as OK.
    ''' </summary>
    Private Function check_DefVMisOK() As Boolean
        Dim strControl As Control
        Dim MyTBox As MyTextBox
        Dim allOK As Boolean

        allOK = True
        For Each strControl In grp71.Controls
            If TypeOf strControl Is MyTextBox Then
                MyTBox = CType(strControl, MyTextBox)
                If MyTBox.ErrorNr <> 0 Then allOK = False
            End If
        Next
        Return allOK
    End Function

    ''' <summary>
    ''' Mirrors the combo index into its text box, so AddVM_Click can restore it later.
    ''' </summary>
    Private Sub dd_TFKSchaft_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_TFKSchaft.SelectedIndexChanged
        CType(txt_TFKSchaft, TextBox).Text = dd_TFKSchaft.SelectedIndex
    End Sub
    Private Sub dd_TFKKopf_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_TFKKopf.SelectedIndexChanged
        CType(txt_TFKKopf, TextBox).Text = dd_TFKKopf.SelectedIndex
    End Sub

End Class

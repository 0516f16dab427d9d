' Event handlers for the module-07 input form: radio buttons, combo boxes, the screw tree and the
' text boxes feed their choices into hidden text boxes and validation flags. Layer-sequence
' choices rebuild the component group boxes and decide whether t1 or tSt must be entered. Each
' change re-runs the group check in continueCheck, which sets panel-button status images and
' enables P05/P06. Completing the four screw info fields selects a tree node and runs the
' verification once, until another input clears it again. The system sketch is repainted from the
' current inputs, and ShowSolutions renders the result page.
Imports MyControls
Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports VMTreeVerwalten
Imports Ausgabe
Imports NormEinstellungen
Imports MyDBCom
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass

'#############################################################################################################
Partial Public Class frm_Modul07
    Inherits Form

    '''''''''''#Region "Schraubenanordung"
    Private Sub optSchichtfolge_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Handles the layer-sequence buttons; only the button that became checked updates the
        ' layout, but RadioButtonCheckedChanced is reported for both the checked and the unchecked
        ' one.
        Dim RbTemp As RadioButton
        If TypeOf sender Is RadioButton Then
            RbTemp = DirectCast(sender, RadioButton)
            If RbTemp.Checked Then
                ' Gruppenwerte setzen
                If txt_Schichtfolge.Text <> RbTemp.Name Then
                    ' Stores the chosen button's name in txt_Schichtfolge, so the selection is
                    ' kept as text; comparing first avoids a redundant TextChanged.
                    txt_Schichtfolge.Text = RbTemp.Name
                End If

                ' The set-depth field and the component groups depend on this choice and must be
                ' updated before the required-field rules below are applied.
                SetztiefeSchalten()
                BauteileSetzen()

                ' With opt14, thickness t1 is not entered and tSt becomes required. Every other
                ' sequence works the other way round.
                If RbTemp.Name = "opt14" Then
                    ' txt_t1 entfaellt bei 14, txt_tSt muss eingegeben werden
                    opt31A.Checked = True

                    ' Forcing opt31A first means the disabled opt31B can never remain selected.
                    opt31B.Enabled = False
                    txt_t1.MustInput = False
                    txt_t1.Text = ""
                    ' After MustInput changes, the box is re-validated and its error icon is
                    ' refreshed, so a stale "required" error disappears or a new one shows.
                    TextBoxVerwaltungObj.Check_InputTextBox(txt_t1)
                    frmMainMDI.SET_ErrorProvider(txt_t1, txt_t1.ErrorNr)
                    txt_tSt.MustInput = True
                    TextBoxVerwaltungObj.Check_InputTextBox(txt_tSt)
                    frmMainMDI.SET_ErrorProvider(txt_tSt, txt_tSt.ErrorNr)
                Else
                    ' txt_t1 muss eingegeben werden, txt_tSt geben!
                    opt31B.Enabled = True
                    txt_t1.MustInput = True
                    TextBoxVerwaltungObj.Check_InputTextBox(txt_t1)
                    frmMainMDI.SET_ErrorProvider(txt_t1, txt_t1.ErrorNr)
                    txt_tSt.MustInput = False
                    txt_tSt.Text = ""
                    TextBoxVerwaltungObj.Check_InputTextBox(txt_tSt)
                    frmMainMDI.SET_ErrorProvider(txt_tSt, txt_tSt.ErrorNr)
                End If

                ' Nächsten Index überprüfen
                continueCheck(txt_t1.GrpIndex)
                ' Redraws the sketch so the new layer order is visible at once.
                PicSystemImage.Invalidate()
            End If
            ' Radiobtn - check - Änderung durchgeführt
            RadioButtonCheckedChanced(RbTemp)
        End If
    End Sub

    ''' <summary>
    ''' Set depth is fixed at 0.0 and locked for the same two combinations in which check_Setztiefe
    ''' returns early. Otherwise it follows sVM_ENABLED, and its maximum is recomputed.
    ''' </summary>
    Private Sub SetztiefeSchalten()
        If (opt11A.Checked And opt14.Checked) Or (opt11B.Checked And opt15.Checked) Then
            txt_sVM.Text = "0.0"
            txt_sVM.Enabled = False
        Else
            txt_sVM.Enabled = sVM_ENABLED
            check_Setztiefe()
        End If
    End Sub

    ''' <summary>
    ''' Copies the checked screw-arrangement button name into txt_SrVar and repaints the sketch on
    ''' every check change.
    ''' </summary>
    Private Sub optSchraubeAnordnung_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim RbTemp As RadioButton
        If TypeOf sender Is RadioButton Then
            RbTemp = DirectCast(sender, RadioButton)
            If RbTemp.Checked Then   ' nur wenn aktiv  und sich der Wert veraendert hat
                If txt_SrVar.Text <> RbTemp.Name Then
                    txt_SrVar.Text = RbTemp.Name
                End If
            End If
            ' Radiobtn - check - änderung durchgeführt
            RadioButtonCheckedChanced(RbTemp)
            PicSystemImage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Copies the checked steel-grade button name into txt_Stahlguete, which keeps the selection as
    ''' text.
    ''' </summary>
    Private Sub optStahlguete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rbTemp As RadioButton
        If TypeOf sender Is RadioButton Then
            rbTemp = sender
            ' Inhalt des ausgewählten radiobuttons in txt_Stahlguete übergeben
            If rbTemp.Checked And txt_Stahlguete.Text <> rbTemp.Name Then
                txt_Stahlguete.Text = rbTemp.Name
            End If
            'Radiobtn - check - änderung durchgeführt
            RadioButtonCheckedChanced(rbTemp)
        End If
    End Sub

    ''' <summary>
    ''' Arranges the three component groups (grp21..grp23, with t1, t2 and tSt) according to
    ''' opt11A/opt11B and opt13/opt14.
    ''' </summary>
    Private Sub BauteileSetzen()
        Dim i As Integer
        ' j(i) gives the position slot of group i: 0 is the left slot, 1 is the right slot, and 2
        ' hides the group.
        Dim j(2) As Integer     'Reihung der Elemente
        ' LID holds one digit per group, used as an index into BauteilNamen. LAB holds one
        ' character per index label.
        Dim LID As String
        Dim LAB As String
        Dim BauteileGrps() As GroupBox = {grp21, grp22, grp23}
        Dim BauteileTBoxGrps() As MyTextBox = {txt_t1, txt_t2, txt_tSt}
        Dim lab_index() As Label = {lab_t21index, lab_t22index}
        Dim Location(1) As Point
        ' Index 0 is empty, so a "0" digit in LID gives a group an empty caption.
        Dim BauteilNamen() As String = {"", lab_t25head.Text, lab_t26head.Text, lab_t27head.Text, lab_t28head.Text, _
                                        lab_t29head.Text, lab_t210head.Text}
        Location(0).X = 5
        Location(0).Y = 5
        Location(1).X = 330
        Location(1).Y = 5

        'BeschriftungTexts umschalten
        If opt11A.Checked Then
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

        'Layout festlegen
        If opt11A.Checked Then
            ' Example: with opt11A and opt13, j = {0,1,2}. grp21 goes left, grp22 goes right, and
            ' grp23 (tSt) is hidden. With opt12A, LID "510" gives the captions of lab_t29head,
            ' lab_t25head and empty.
            If opt13.Checked Then
                j(0) = 0
                j(1) = 1
                j(2) = 2
                If opt12A.Checked Then
                    LID = "510"
                Else
                    LID = "560"
                End If
                LAB = "12"
            Else
                j(0) = 2
                j(1) = 1
                j(2) = 0
                If opt12A.Checked Then
                    LID = "013"
                Else
                    LID = "023"
                End If
                LAB = " 2"
            End If
        Else
            If opt13.Checked Then
                j(0) = 1
                j(1) = 0
                j(2) = 2
                LID = "620"
                LAB = "21"
            ElseIf opt14.Checked Then
                j(0) = 2
                j(1) = 0
                j(2) = 1
                LID = "024"
                LAB = " 1"
            Else
                j(0) = 1
                j(1) = 2
                j(2) = 0
                LID = "603"
                LAB = "2 "
            End If
        End If

        ' For each group, the LID digit at position i+1 picks the caption, e.g. Mid("013", 2, 1) =
        ' "1" gives lab_t25head.Text. Only the first two groups have an index label.
        For i = 0 To 2
            ' Beschriftung der Groupboxen
            BauteileGrps(i).Text = BauteilNamen(CInt(Val(Mid(LID, i + 1, 1))))
            ' Texte von Teilebezeichner 
            If i <> 2 Then lab_index(i).Text = Mid(LAB, i + 1, 1)
            ' Einstellung der Texte
            If j(i) = 2 Then
                ' disable + uncheckbox 
                BauteileGrps(i).Visible = False
                ' A hidden group's thickness is cleared and its error is reset, so it cannot block
                ' the group check.
                BauteileTBoxGrps(i).Text = ""
                BauteileTBoxGrps(i).ErrorNr = 0
                frmMainMDI.SET_ErrorProvider(BauteileTBoxGrps(i), 0)
            Else
                ' Visible groups move to their slot: (5,5) for j=0 or (330,5) for j=1. Their box
                ' is then re-validated.
                BauteileGrps(i).Location = Location(j(i))
                BauteileGrps(i).Visible = True
                TextBoxVerwaltungObj.Check_InputTextBox(BauteileTBoxGrps(i))
            End If
            ' nächsten Index checken
            continueCheck(txt_t1.GrpIndex)
        Next i
    End Sub


    ''' <summary>
    ''' Any combo box other than dd_MatBauteil1 is treated as component 2.
    ''' </summary>
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)  'Material Index wird in gewähltes txt File geschrieben und eine Fkl Liste angepasst
        Dim cTemp As ComboBox
        If TypeOf sender Is ComboBox Then
            cTemp = DirectCast(sender, ComboBox)
            If cTemp.Name = "dd_MatBauteil1" Then
                ' Refills the matching FKL list for the selected material, then stores the
                ' selected index as text in the hidden field. This is -1 when nothing is selected.
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CStr(cTemp.SelectedItem)), 1)
                txt_MatBauteil1.Text = CStr(cTemp.SelectedIndex)
            Else
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CStr(cTemp.SelectedItem)), 2)
                txt_MatBauteil2.Text = CStr(cTemp.SelectedIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen FKL index of component 1 or 2 in its hidden text box.
    ''' </summary>
    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)  'FKL index wird in gewächltes txt file geschrieben
        Dim CTemp As ComboBox
        If TypeOf sender Is ComboBox Then
            CTemp = DirectCast(sender, ComboBox)
            If CTemp.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = CStr(CTemp.SelectedIndex)
            Else
                txt_FKLBauteil2.Text = CStr(CTemp.SelectedIndex)
            End If
        End If
    End Sub
    '''''''''''''''#Region "TreeViewProfilDefinieren"

    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        ' Nodes with image index 1 or 3 clear the four screw info boxes. Any other node fills them
        ' through the tree manager, which is passed CheckCurrentTextBox.
        If (Tree_VM.SelectedNode.ImageIndex = 1) Or (Tree_VM.SelectedNode.ImageIndex = 3) Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
        Else
            Me.VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, Me.CheckCurrentTextBox)
        End If
        PicSystemImage.Invalidate()
    End Sub

    ''HAUPTFENSTER-VERÄNDERUNGEN##############################################################################
    Private Sub frm_Modul07_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the sketch at least 765 x 355 and puts the input panel directly below it. Example:
        ' a 1000 x 700 client area gives a 1000 x 430 sketch, and the panel top is 430.
        PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        PicSystemImage.Height = Math.Max(355, Me.ClientSize.Height - 270)
        MainPanelM07.Top = PicSystemImage.Height
        PicSystemImage.Invalidate()
    End Sub


    ''TEXTBOX-VERWALTUNG################################################################################
    Private Sub TBoxM07Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Remembers which box has focus so the sketch can highlight it, then lets the box manager
        ' handle the entry.
        Dim tb As MyTextBox
        tb = sender
        NameOfCurTBox = tb.Name         'NAME DER AKTUELLEN TEXTBOX
        PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(tb)
    End Sub

    ''' <summary>
    ''' Central change handler. The box manager validates the box first, and cross-field rules run
    ''' only while CheckCurrentTextBox is set.
    ''' </summary>
    Private Sub TBoxM07TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As MyTextBox
        tb = sender
        TextBoxVerwaltungObj.TextBoxesChange(tb)
        If CheckCurrentTextBox Then       ' MAIN-MODIFICATION
            ' The field-specific rules below apply only to boxes with InputTyp 0.
            If tb.InputTyp = 0 Then
                If ((tb.Name = "txt_V_d") Or (tb.Name = "txt_N_d")) Then   ''WENNN V_D ODER N_D EINGEGEBEN WURDEN###############
                    ' Error 301 is set when both forces are zero, but only on a box that has no
                    ' other error, and only 301 itself is cleared again. Other errors are
                    ' therefore never overwritten or removed here.
                    If ((ValSng(txt_V_d.Text) = 0) And (ValSng(txt_N_d.Text) = 0)) Then
                        If txt_V_d.ErrorNr = 0 Then txt_V_d.ErrorNr = 301 ' "Fehler 301: Mindestens eine Kraft between enter"
                        If txt_N_d.ErrorNr = 0 Then txt_N_d.ErrorNr = 301 ' "Fehler 301: Mindestens eine Kraft between enter"
                    Else
                        If txt_V_d.ErrorNr = 301 Then txt_V_d.ErrorNr = 0
                        If txt_N_d.ErrorNr = 301 Then txt_N_d.ErrorNr = 0
                    End If
                    frmMainMDI.SET_ErrorProvider(txt_N_d, txt_N_d.ErrorNr)
                    continueCheck(txt_N_d.GrpIndex)
                    frmMainMDI.SET_ErrorProvider(txt_V_d, txt_V_d.ErrorNr)
                    continueCheck(txt_V_d.GrpIndex)
                End If
                ' While opt13 is checked, an invalid tSt entry is wiped together with its error.
                If (tb.Name = "txt_tSt") Then 'TXT_TST HAT GEÄNDERT######################################################
                    If opt13.Checked Then        'CHECK OB TST EINGEGEBEN WERDEN darf!!!! ###########
                        If txt_tSt.ErrorNr <> 0 Then
                            txt_tSt.Text = ""                               'ja er darf nicht editiert werden!
                            txt_tSt.ErrorNr = 0                             '
                        End If
                    End If
                End If
                ' The thickness limit depends on the material list index of component 1. Indices
                ' 7, 8 and 11 need at least 0.8, and indices 9 and 10 allow at most 1.0. Example:
                ' 0.6 on index 8 gives 302.
                If tb.Name = "txt_t1" Then                                'TXT_T1 HAT GEÄNDERT #######################################################
                    'check if correct
                    Select Case MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index
                        Case 7, 8, 11
                            If ValSng(txt_t1.Text) < 0.8F Then
                                If txt_t1.ErrorNr = 0 Then txt_t1.ErrorNr = 302 ' " Fehler 302: Dicke zu klein")
                            Else
                                If txt_t1.ErrorNr = 302 Then txt_t1.ErrorNr = 0
                            End If
                        Case 9, 10
                            If ValSng(txt_t1.Text) > 1.0F Then
                                If txt_t1.ErrorNr = 0 Then txt_t1.ErrorNr = 303 ' " Fehler 303: Dicke zu gross")
                            Else
                                If txt_t1.ErrorNr = 303 Then txt_t1.ErrorNr = 0
                            End If
                    End Select
                    ' When t1 is not required (opt14), an invalid entry is wiped instead of shown
                    ' as an error.
                    If (opt14.Checked) Then        'CHECK OB TST EINGEGEBEN WERDEN darf!!!! ###########
                        If txt_t1.ErrorNr <> 0 Then
                            txt_t1.Text = ""                                  'ja er darf nicht editiert werden!
                            txt_t1.ErrorNr = 0                              '
                        End If
                    End If
                    ' t1 bounds the set depth, so its maximum is recomputed whenever t1 changes.
                    check_Setztiefe()
                End If

                If tb.Name = "txt_t2" Then                                'TXT_T2 HAT GEÄNDERT #######################################################
                    If opt15.Checked Then        'CHECK OB TST EINGEGEBEN WERDEN darf!!!! ###########
                        If txt_t2.ErrorNr <> 0 Then
                            txt_t2.Text = ""                                  'ja er darf nicht editiert werden!
                            txt_t2.ErrorNr = 0                              '
                        End If
                    End If
                End If
                ' Runs for every InputTyp-0 box, so the set-depth limit always reflects the
                ' current thicknesses.
                check_Setztiefe()
            End If
            '##########################################################################################

            'ABÄNDERUNG VON |XT_kopfform|XT_TreeEinlesen()
            '##########################################################################################
            If tb.Name = "txt_Kopfform" Then
                ' Writing the decoded head form back into the box fires TextChanged again.
                ' Switching CheckCurrentTextBox off for that write skips the cross-field rules,
                ' and the flag is restored afterwards.
                Dim VARSAVE As Boolean
                VARSAVE = Me.CheckCurrentTextBox
                Me.CheckCurrentTextBox = False
                tb.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(tb.Text)
                Me.CheckCurrentTextBox = VARSAVE
            End If
            '##########################################################################################

            'TREE SETZEN UND  N - UND V_DS NACHWEISEN
            '##########################################################################################
            If ((tb.Name = "txt_SrTyp") Or (tb.Name = "txt_Kopfform") Or (tb.Name = "txt_dSr") Or (tb.Name = "txt_lSr")) Then
                ' Only when all four screw fields are filled does the code look for the matching
                ' tree node.
                If (txt_SrTyp.Text <> "") And (txt_Kopfform.Text <> "") And (txt_dSr.Text <> "") And (txt_lSr.Text <> "") Then
                    Dim TreeNodeTempObj As TreeNode
                    TreeNodeTempObj = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                    If Not IsNothing(TreeNodeTempObj) Then
                        TreeNodeTempObj.EnsureVisible()
                        Tree_VM.SelectedNode = TreeNodeTempObj
                        ' The verification runs once for all screws and is then marked as done. It
                        ' runs again only after another input resets CalculationDone.
                        If Not Me.CalculationDone Then
                            Me.Cursor = Cursors.WaitCursor
                            'NACHWEIS FÜR V_d UND N_d
                            Me.get_EingabeParameter()   'EINGABEPARAMETER LADEN 
                            StatikM_Berechnung_Obj.Nachweis_M07_ForAllScrews(Me.NachweisM07) 'NACHWEIS
                            Me.CalculationDone = True
                            Me.Cursor = Cursors.Default
                        End If
                    Else
                        ' If no node matches the four values, all four fields are cleared.
                        txt_SrTyp.Text = "" : txt_Kopfform.Text = "" : txt_dSr.Text = "" : txt_lSr.Text = ""
                    End If
                End If
            End If
            '##########################################################################################
        End If      '########## MAIN-MODIFICATION


        ' Every change refreshes this box's error icon, whatever the CheckCurrentTextBox setting.
        frmMainMDI.SET_ErrorProvider(tb, tb.ErrorNr)

        ' Editing any other input invalidates the chosen screw: the four screw fields are cleared,
        ' the tree collapses and the calculation must be redone. The cleared boxes are in the
        ' exclusion list, so this does not repeat for them.
        If tb.Name <> "txt_dSr" And tb.Name <> "txt_lSr" _
                   And tb.Name <> "txt_SrTyp" And tb.Name <> "txt_Kopfform" Then
            txt_dSr.Text = "" : txt_lSr.Text = "" : txt_Kopfform.Text = "" : txt_SrTyp.Text = ""
            Tree_VM.CollapseAll() : Me.CalculationDone = False
        End If
        ' Group index 0 means the box belongs to no panel group, so no status update is made.
        If tb.GrpIndex <> 0 Then continueCheck(tb.GrpIndex)
        '###########################################################################################
    End Sub

    ''' <summary>
    ''' The maximum set depth is the governing thickness minus 2.4, but not below zero. Example: t1
    ''' = 6 gives 3.6, and t1 = 2 gives 0.
    ''' </summary>
    Private Sub check_Setztiefe()
        If opt11A.Checked Then
            ' In these combinations set depth is fixed at 0.0 by SetztiefeSchalten, so no limit is
            ' computed.
            If opt14.Checked Then Exit Sub
            Me.txt_sVM.MaxDef = Math.Max(0.0, ValSng(Me.txt_t1.Text) - 2.4)
        Else
            If opt15.Checked Then Exit Sub
            Me.txt_sVM.MaxDef = Math.Max(0.0, ValSng(Me.txt_t2.Text) - 2.4)

        End If
        ' Re-validates sVM against the new maximum and updates its icon and group status.
        Me.TextBoxVerwaltungObj.TextBoxesChange(Me.txt_sVM)
        frmMainMDI.SET_ErrorProvider(Me.txt_sVM, txt_sVM.ErrorNr)
        continueCheck(Me.txt_sVM.GrpIndex)
    End Sub

    ''' <summary>
    ''' Clears the focused-box name, so the next repaint has no highlight.
    ''' </summary>
    Private Sub TBoxM07Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As MyTextBox
        tb = sender
        TextBoxVerwaltungObj.TextBoxesLeave(tb)
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Updates the status image of the panel button for a group, then enables or disables the P05
    ''' and P06 buttons.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpIndex As Integer)
        Dim ToTHISON As RadioButton
        Dim tBool, tboolA As Boolean
        Dim i As Integer
        Try
            ' Group indices start at 1. An index with no panel button ends the method through the
            ' Catch, before any image or button is changed.
            ToTHISON = ColOfPanelButtons(CurGrpIndex - 1)
        Catch
            Exit Sub
        End Try
        ' Image index Tag - 1, Tag or Tag + 1 marks the state; Tag + 1 means the group has errors.
        ' VB's And binds tighter than Or. The first FIRM value therefore always gets Tag when the
        ' group is OK, and the other two get Tag only while the button is unchecked.
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpIndex, Me.ColOfMyControlInM07) Then
            If Me.FIRM = "TORDETRO" Or (Me.FIRM = "MELLENIA" Or Me.FIRM = "VELRETIX") And ToTHISON.Checked = False Then
                ToTHISON.ImageIndex = CInt(Val(ToTHISON.Tag))
            Else
                ToTHISON.ImageIndex = CInt(Val(ToTHISON.Tag) - 1)
            End If
        Else
            ToTHISON.ImageIndex = CInt(Val(ToTHISON.Tag) + 1)
        End If

        'check if NEXTBUTTON 5,6 enabled
        ' P05
        tBool = True
        ' P05 is enabled only if none of panel buttons 1–4 shows the Tag + 1 error image.
        tboolA = True
        For i = 1 To 4
            ToTHISON = ColOfPanelButtons(i - 1)
            If ToTHISON.ImageIndex = Val(ToTHISON.Tag) + 1 Then
                tBool = False
                tboolA = False
                Exit For
            End If
        Next i

        ' P06 
        ' nur freischalten, siehe oben
        ToTHISON = ColOfPanelButtons(4)
        ' P06 also needs panel button 5 to be free of errors.
        If ToTHISON.ImageIndex = Val(ToTHISON.Tag) + 1 Then tboolA = False
        btn_P05.Enabled = tBool
        btn_P06.Enabled = tboolA
    End Sub

    'Beteiligte Subs/Funktionen


    'haupt
    Private Sub ShowSolutions()
        Dim g As Graphics
        Dim Data As DataRow
        Dim Table As DataTable
        Dim CommandString As String
        Dim txtZeile As String
        ' Renders results only when panel 6 is the current one.
        If Me.CurPanelNr <> 6 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        g = Graphics.FromImage(Me.SoluBMP)
        AusgabeTabulator.InitialisiereBITMAP(Me.SoluBMP)
        ' Passes the verification results and the selected screw's Tag index to the output object
        ' before drawing.
        StatikM_Ausgabe_Obj.set_OutputVariablesM07(Me.NachweisM07, CInt(Tree_VM.SelectedNode.Tag))
        ' The output template key depends on the active timber norm. The first row's TextCode
        ' drives the drawing of the result page.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CommandString = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M07-D-DIN1052-08';"
        Else
            CommandString = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M07-D-EC';"
        End If
        Table = DBCommands.getDataTableFromDB(CommandString, DBCom.ConProgrDB)
        Data = Table.Rows(0)
        txtZeile = CStr(Data("TextCode"))
        ' The result is drawn into SoluBMP with the display background. The Graphics object is
        ' disposed, and PicErgebnis is then refreshed to show the bitmap.
        g.Clear(Me.PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(g, txtZeile, Me.BMPCollection, Me.LogoBMP)
        g.Dispose()
        PicErgebnis.Refresh()
        Me.Cursor = Cursors.Default

    End Sub

    ''#######BUTTON ÄNDERT EINE FARBE WENN MOUSE ONMOVE bzw OUT#########################################################
    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Hover effect: OldButton is the last hovered button. Moving within the same button does
        ' nothing. Otherwise the previous button gets its normal or activated colour back.
        Dim RadioBtn As RadioButton '
        RadioBtn = DirectCast(sender, RadioButton)
        'student button activated or mouse moves out
        If RadioBtn Is OldButton Then Exit Sub
        If Not IsNothing(OldButton) Then
            If OldButton.Checked = False Then
                OldButton.BackColor = System.Drawing.SystemColors.Control
            Else
                OldButton.BackColor = Me.ActivatedButtonColor
            End If
        End If
        ' Checked buttons keep their activated colour and are not tinted on hover.
        If RadioBtn.Checked = False Then
            RadioBtn.BackColor = Me.MovingButtonColor
        End If
        OldButton = RadioBtn
    End Sub

    ''' <summary>
    ''' Restores the last hovered button's colour by its checked state and forgets it, so the next
    ''' hover starts fresh.
    ''' </summary>
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        'student button activated or mouse moves out
        If IsNothing(OldButton) Then Exit Sub
        If OldButton.Checked = False Then
            OldButton.BackColor = System.Drawing.SystemColors.Control
        Else
            OldButton.BackColor = Me.ActivatedButtonColor
        End If
        OldButton = Nothing
    End Sub
    'Aufruf 
    ' 1. beim Auswählen einer Schraubengröße im Tree
    ' 2. beim Verlassen einer Textbox
    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim g As Graphics
        Dim ThisIndex As Integer
        Dim bool As Boolean
        ' Input parameters are reloaded on every paint, so the sketch always shows the current
        ' field values.
        g = e.Graphics
        ModulGrafikInitialisieren(g)
        AusgabeTabulator.InitialisiereDisplay(Me.PicSystemImage)
        get_EingabeParameter()
        ' A filled screw length means a screw is selected, so its node Tag gives the index to
        ' draw.
        If txt_lSr.Text = "" Then
            bool = False
        Else
            bool = True
            ThisIndex = CInt(Tree_VM.SelectedNode.Tag)
        End If
        g.Clear(Color.FromName("Control"))
        ' The full drawing, with both flags True, is used only if neither P01 nor P02 shows its
        ' Tag + 1 error image.
        If Not (btn_P01.ImageIndex = CInt(btn_P01.Tag) + 1 Or btn_P02.ImageIndex = CInt(btn_P02.Tag) + 1) Then   'Wenns ok
            StatikM_Grafik_Obj.PaintGraphikM07(g, NachweisM07, Me.NameOfCurTBox, bool, True, ThisIndex, True)
        Else
            StatikM_Grafik_Obj.PaintGraphikM07(g, NachweisM07, Me.NameOfCurTBox, bool, False, ThisIndex, False)
        End If
    End Sub

    ''' <summary>
    ''' Any size change of the sketch triggers a redraw.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        PicSystemImage.Invalidate()
    End Sub

End Class

' Handles the events of a connection input form. Radio-button groups copy their selection into
' text boxes, change which component group boxes are shown and where, and repaint the system
' picture. DEFINE_LokalHandler hooks every MyTextBox to the Enter, TextChanged and Leave handlers.
' The TextChanged handler applies rules that span several fields. When all four fastener boxes are
' filled, it selects the matching tree node and runs the calculation for all screws once, until a
' non-fastener box changes again. continueCheck turns each group's validation into panel-button
' image states and enables btn_P04 and btn_P05. The state shared between handlers is
' CheckCurrentTextBox, CalculationDone, NameOfCurTBox and OldButton.
Imports MyControls
Imports SteuerelementeVerwalten
Imports VMTreeVerwalten
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports Ausgabe.AusgabeTabulator
Imports NormEinstellungen
Imports MyDBCom.DBCommands

Partial Public Class frm_Modul03
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the control tree depth-first, so text boxes nested at any depth are reached. Each
    ''' MyTextBox is added to ColOfMyControlInM03, which continueCheck hands to
    ''' check_IfIndexGrpIsOK. Calling it again on the same controls attaches each handler a second
    ''' time and adds the box to the collection again.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        ' durchläuft alle untergeordneten Steuerelemente und verbindet die MyTextBoxen mit den Handlern
        If CurControl.Controls.Count Then
            For Each c As Control In CurControl.Controls
                DEFINE_LokalHandler(c)
            Next

        End If
        If TypeOf CurControl Is MyTextBox Then
            Dim CTB As MyTextBox = CType(CurControl, MyTextBox)
            AddHandler CTB.Enter, AddressOf Me.TBoxM03Enter
            AddHandler CTB.TextChanged, AddressOf Me.TBoxM03TextChanged
            AddHandler CTB.Leave, AddressOf Me.TBoxM03Leave
            ColOfMyControlInM03.Add(CTB)
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked as well as the one being checked, so the
    ''' body only runs for the checked one. RadioButtonCheckedChanced at the end still runs for
    ''' both.
    ''' </summary>
    Private Sub optSchnittigkeit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = CType(sender, RadioButton)
            If rb.Checked Then
                Dim state As Boolean
                ' The comparison avoids setting an identical text, which would raise TextChanged
                ' again.
                If Me.txt_Schnittigkeit.Text <> rb.Name Then
                    Me.txt_Schnittigkeit.Text = rb.Name
                End If
                ' Only opt11A leaves both opt12 buttons selectable. Any other choice forces opt12B
                ' and locks opt12A and opt12B.
                If opt11A.Checked Then
                    state = True
                Else
                    state = False
                    Me.opt12B.Checked = True ' immer doppelschnittig bei BINDER
                End If
                Me.opt12A.Enabled = state
                Me.opt12B.Enabled = state
                ' The set-depth state is settled before BauteileSetzen re-arranges the group boxes
                ' and before the picture is redrawn from the new state.
                SetztiefeSchalten()
                BauteileSetzen()
                Me.PicSystemImage.Invalidate()
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(rb)
        End If
    End Sub
    Private Sub optScherfugen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = CType(sender, RadioButton)
            If rb.Checked Then
                If Me.txt_Scherfugen.Text <> rb.Name Then
                    txt_Scherfugen.Text = rb.Name
                End If
                ' opt12B or opt16B clears and locks txt_N_d. optVorgebohrt_CheckedChanged applies
                ' the same rule, so the two must be changed together.
                If (opt12B.Checked Or opt16B.Checked) Then
                    txt_N_d.Text = "" : txt_N_d.Enabled = False
                Else
                    txt_N_d.Enabled = True
                End If
                PicSystemImage.Invalidate()
                BauteileSetzen()
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(rb)
        End If
    End Sub
    Private Sub optSchichtfolge_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = CType(sender, RadioButton)
            If rb.Checked Then
                If Me.txt_Schichtfolge.Text <> rb.Name Then
                    txt_Schichtfolge.Text = rb.Name
                End If
                SetztiefeSchalten()
                BauteileSetzen()
                PicSystemImage.Invalidate()
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(rb)
        End If
    End Sub
    Private Sub SetztiefeSchalten()
        ' VB gives And a higher precedence than Or, so this reads (opt11A And opt14) Or (opt11B
        ' And opt15). These are exactly the cases where check_Setztiefe leaves early, so here
        ' txt_sVM is fixed at "0.0" and locked instead.
        If opt11A.Checked And opt14.Checked Or opt11B.Checked And opt15.Checked Then
            txt_sVM.Text = "0.0" : txt_sVM.Enabled = False
        Else
            txt_sVM.Enabled = True
            check_Setztiefe()
        End If
    End Sub
    Private Sub optVorgebohrt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = CType(sender, RadioButton)
            If rb.Checked Then
                If txt_Vorgebohrt.Text <> rb.Name Then
                    txt_Vorgebohrt.Text = rb.Name
                End If
                If (opt12B.Checked Or opt16B.Checked) Then
                    txt_N_d.Text = "" : txt_N_d.Enabled = False
                Else
                    txt_N_d.Enabled = True
                End If
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(rb)
        End If
    End Sub

    ''' <summary>
    ''' Only copies the chosen name into txt_Stahlguete. No re-layout or repaint follows.
    ''' </summary>
    Private Sub optStahlguete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then

            Dim rb As RadioButton = CType(sender, RadioButton)
            If rb.Checked And Me.txt_Stahlguete.Text <> rb.Name Then
                Me.txt_Stahlguete.Text = rb.Name
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(rb)
        End If
    End Sub
    ''' <summary>
    ''' Positions the three component group boxes grp21..grp23. For box i, digit i of CurScrForm
    ''' indexes LiteralBauteile for the title, and digit i of CurHtoPic becomes the header label
    ''' text. curSequenz(i) picks a slot: 0 is at (5,5), 1 is at (330,5), and 2 hides the box.
    ''' Example: opt11A, opt13 and opt12A give "510" with sequence 0,1,2. grp21 gets lab_t29head's
    ''' text at (5,5), grp22 gets lab_t25head's text at (330,5), and grp23 (txt_tSt) is hidden.
    ''' </summary>
    Private Sub BauteileSetzen()
        Dim CurScrForm As String
        Dim CurHtoPic As String
        Dim i As Integer
        Dim curSequenz(2) As Integer
        Dim curGrouppoint(1) As Point
        Dim EreignisArray(2) As MyTextBox ' to show C1_Checked oder C2_Checked
        Dim TitelArray(2) As GroupBox
        Dim HeadArray(1) As Label
        ' Slot 0 is reached only through a digit "0", and in every branch that digit falls on the
        ' box whose sequence is 2, i.e. the hidden one.
        Dim LiteralBauteile(6) As String

        LiteralBauteile(0) = "" 'Null wird nicht benötigt
        LiteralBauteile(1) = lab_t25head.Text
        LiteralBauteile(2) = lab_t26head.Text
        LiteralBauteile(3) = lab_t27head.Text
        LiteralBauteile(4) = lab_t28head.Text
        LiteralBauteile(5) = lab_t29head.Text
        LiteralBauteile(6) = lab_t210head.Text

        curGrouppoint(0).X = 5 : curGrouppoint(0).Y = 5
        curGrouppoint(1).X = 330 : curGrouppoint(1).Y = 5

        TitelArray(0) = grp21
        TitelArray(1) = grp22
        TitelArray(2) = grp23
        EreignisArray(0) = txt_t1
        EreignisArray(1) = txt_t2
        EreignisArray(2) = txt_tSt
        HeadArray(0) = lab_t21index
        HeadArray(1) = lab_t22index

        ' The group titles set here are replaced in the loop below by the CurScrForm lookup. The
        ' opt13 and opt14 captions set here stay as they are.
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

        If opt11A.Checked Then
            If opt13.Checked Then
                curSequenz(0) = 0 : curSequenz(1) = 1 : curSequenz(2) = 2
                If opt12A.Checked Then 'kreuzweise Versetzt
                    CurScrForm = "510" : CurHtoPic = "12"
                Else
                    CurScrForm = "560" : CurHtoPic = "12"
                End If
            Else  ' zuerst Schraube, dann Holzteil 
                curSequenz(0) = 2 : curSequenz(1) = 1 : curSequenz(2) = 0

                If opt12A.Checked Then 'kreuzweise Versetzt
                    ' The leading space in CurHtoPic puts a blank into lab_t21index.
                    CurScrForm = "013" : CurHtoPic = " 2"
                Else
                    CurScrForm = "063" : CurHtoPic = " 2"
                End If
            End If
        Else  ' abgesenkt
            If opt13.Checked Then ' stumpfes Anliegen
                curSequenz(0) = 1 : curSequenz(1) = 0 : curSequenz(2) = 2
                CurScrForm = "620" : CurHtoPic = "21"
            Else
                If opt14.Checked Then
                    curSequenz(0) = 2 : curSequenz(1) = 0 : curSequenz(2) = 1
                    CurScrForm = "024" : CurHtoPic = " 1"
                Else
                    curSequenz(0) = 1 : curSequenz(1) = 2 : curSequenz(2) = 0
                    CurScrForm = "603" : CurHtoPic = "2 "
                End If
            End If
        End If
        ' Runs once per group box, so SET_ErrorProvider and continueCheck run three times per
        ' call.
        For i = 0 To 2
            TitelArray(i).Text = LiteralBauteile(CInt(Val(Mid(CurScrForm, i + 1, 1))))
            If i <> 2 Then HeadArray(i).Text = Mid(CurHtoPic, i + 1, 1)
            If curSequenz(i) = 2 Then
                TitelArray(i).Visible = False
                ' A hidden box gets its input and error number cleared, so the error provider call
                ' below drops any marker on it. A visible box is revalidated instead.
                EreignisArray(i).Text = ""
                EreignisArray(i).ErrorNr = 0
            Else
                TitelArray(i).Location = curGrouppoint(curSequenz(i))
                TitelArray(i).Visible = True
                TextBoxVerwaltungObj.Check_InputTextBox(EreignisArray(i))
            End If
            Call frmMainMDI.SET_ErrorProvider(EreignisArray(i), EreignisArray(i).ErrorNr)
            Call continueCheck(txt_t1.GrpIndex)

        Next i
    End Sub
    ''' <summary>
    ''' Any combo box not named dd_MatBauteil1 is treated as the second component. The FKL list of
    ''' that component is rebuilt for the chosen material, and the selected index is stored as text
    ''' (−1 when nothing is selected).
    ''' </summary>
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ComboBox Then
            Dim CBox As ComboBox = CType(sender, ComboBox)
            If CBox.Name = "dd_MatBauteil1" Then
                Call MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CStr(CBox.SelectedItem)), 1)
                txt_MatBauteil1.Text = CStr(CBox.SelectedIndex)
            Else
                Call MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CStr(CBox.SelectedItem)), 2)
                txt_MatBauteil2.Text = CStr(CBox.SelectedIndex)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the selected FKL index as text in the matching txt_FKLBauteil box. The same fallback
    ''' to the second component applies.
    ''' </summary>
    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ComboBox Then
            Dim cBox As ComboBox = CType(sender, ComboBox)
            If cBox.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = CStr(cBox.SelectedIndex)
            Else
                txt_FKLBauteil2.Text = CStr(cBox.SelectedIndex)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Nodes with image index 1 or 3 cannot be chosen as a fastener, so the four info boxes are
    ''' emptied. For any other node the boxes are filled from the node, with CheckCurrentTextBox
    ''' passed along.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect

        ' nur Nachweise für richtigen Verbindungsmitteltyp stehen lassen. Windungen etc. nicht anklickbar

        If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            Me.txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            Me.txt_SrTyp.Text = ""
        Else
            Call VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, CheckCurrentTextBox)
        End If

        Me.PicSystemImage.Invalidate()

    End Sub

    ''' <summary>
    ''' The picture never shrinks below 765×355, and the main panel sits directly under it. Example:
    ''' a client area of 1000×700 gives a 1000×430 picture with the panel at top 430. A height of
    ''' 500 gives 355.
    ''' </summary>
    Private Sub frm_Modul03_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        PicSystemImage.Height = Math.Max(355, Me.ClientSize.Height - 270)
        MainPanelM03.Top = PicSystemImage.Height
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' NameOfCurTBox tells the paint handler which input box is active, so the picture is redrawn
    ''' on each focus change.
    ''' </summary>
    Private Sub TBoxM03Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CTB As MyTextBox = CType(sender, MyTextBox)
        NameOfCurTBox = CTB.Name
        PicSystemImage.Invalidate()
        Call TextBoxVerwaltungObj.TextBoxesEnter(CTB)

    End Sub

    ''' <summary>
    ''' TextBoxesChange validates the box itself first. The cross-field rules below run only while
    ''' CheckCurrentTextBox is True, but the error provider update and the fastener reset further
    ''' down always run.
    ''' </summary>
    Private Sub TBoxM03TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CTB As MyTextBox = CType(sender, MyTextBox)
        TextBoxVerwaltungObj.TextBoxesChange(CTB)
        Dim state As Boolean
        If CheckCurrentTextBox Then
            If CTB.InputTyp = ValueTypes.isSingle Then
                ' txt_V_d and txt_N_d may not both be zero. When both parse to 0, each box without
                ' another error gets AllNull. Once either is nonzero, only AllNull is removed and
                ' other errors stay. Example: both "0" marks both boxes, and typing "5" into
                ' txt_N_d clears both marks.
                If CTB.Name = "txt_V_d" Or CTB.Name = "txt_N_d" Then
                    If TextBoxVerwaltung.ValSng(txt_V_d.Text) = 0 And TextBoxVerwaltung.ValSng(txt_N_d.Text) = 0 Then
                        If txt_V_d.ErrorNr = ErrorTypes.NoError Then
                            txt_V_d.ErrorNr = ErrorTypes.AllNull
                        End If
                        If txt_N_d.ErrorNr = ErrorTypes.NoError Then
                            txt_N_d.ErrorNr = ErrorTypes.AllNull
                        End If
                    Else
                        If txt_V_d.ErrorNr = ErrorTypes.AllNull Then txt_V_d.ErrorNr = ErrorTypes.NoError
                        If txt_N_d.ErrorNr = ErrorTypes.AllNull Then txt_N_d.ErrorNr = ErrorTypes.NoError
                    End If
                    Call frmMainMDI.SET_ErrorProvider(txt_N_d, txt_N_d.ErrorNr) : Call continueCheck(txt_N_d.GrpIndex)
                    Call frmMainMDI.SET_ErrorProvider(txt_V_d, txt_V_d.ErrorNr) : Call continueCheck(txt_V_d.GrpIndex)

                End If

                If CTB.Name = "txt_tSt" Then
                    ' With opt13 checked, an invalid txt_tSt is emptied and its error reset.
                    ' Changing the text raises this handler again for the empty value.
                    If opt13.Checked And txt_tSt.ErrorNr <> ErrorTypes.NoError Then
                        txt_tSt.Text = "" : txt_tSt.ErrorNr = ErrorTypes.NoError
                    End If
                End If

                ' Prüfen, ob Bauteile t1 und t2 den Vorgaben entsprechen.
                If CTB.Name = "txt_t1" Then
                    ' The thickness limits depend on the material list index of component 1. For
                    ' 7, 8 and 11, t1 below 0.8 gets Nachweis_Messblech. For 9 and 10, t1 above 1
                    ' gets PlatenDicke_C35. Example: index 7 with "0.5" is flagged, and "1.2"
                    ' removes the flag. Each flag is only set over NoError and only removes
                    ' itself.
                    Select Case MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index

                        Case 7, 8, 11
                            If TextBoxVerwaltung.ValSng(txt_t1.Text) < 0.8! Then
                                If txt_t1.ErrorNr = ErrorTypes.NoError Then txt_t1.ErrorNr = ErrorTypes.Nachweis_Messblech
                            Else
                                If txt_t1.ErrorNr = ErrorTypes.Nachweis_Messblech Then txt_t1.ErrorNr = ErrorTypes.NoError
                            End If
                        Case 9, 10
                            If TextBoxVerwaltung.ValSng(txt_t1.Text) > 1 Then
                                If txt_t1.ErrorNr = ErrorTypes.NoError Then txt_t1.ErrorNr = ErrorTypes.PlatenDicke_C35
                            Else
                                If txt_t1.ErrorNr = ErrorTypes.PlatenDicke_C35 Then txt_t1.ErrorNr = ErrorTypes.NoError
                            End If
                    End Select

                    ' With opt14 checked, any error on t1 empties the box instead of showing the
                    ' error.
                    If opt14.Checked And txt_t1.ErrorNr <> ErrorTypes.NoError Then
                        txt_t1.Text = "" : txt_t1.ErrorNr = ErrorTypes.NoError
                    End If
                    Call check_Setztiefe()
                End If
                If CTB.Name = "txt_t2" Then
                    If opt15.Checked And txt_t2.ErrorNr <> ErrorTypes.NoError Then
                        txt_t2.Text = "" : txt_t2.ErrorNr = ErrorTypes.NoError
                    End If
                End If
                ' Runs for every Single box, so a change to txt_t1 recalculates the set-depth
                ' limit twice.
                Call check_Setztiefe()

            End If

            ' CheckCurrentTextBox is switched off while the head form is rewritten, so the nested
            ' TextChanged raised by the new text skips these checks. The previous value is then
            ' restored.
            If CTB.Name = "txt_Kopfform" Then
                state = CheckCurrentTextBox
                CheckCurrentTextBox = False
                CTB.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(CTB.Text)
                CheckCurrentTextBox = state
            End If
            Dim CurTreeNode As TreeNode

            ' The tree is searched only when a fastener box changed and all four fastener boxes
            ' are non-empty. If nothing matches, all four are emptied; the nested events this
            ' raises find an empty box and skip the search.
            If (CTB.Name = "txt_SrTyp" Or CTB.Name = "txt_Kopfform" Or CTB.Name = "txt_dSr" Or CTB.Name = "txt_lSr") _
                    And Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then

                CurTreeNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                If Not IsNothing(CurTreeNode) Then
                    CurTreeNode.EnsureVisible()
                    ' Selecting the node also raises Tree_VM_AfterSelect, which refills the four
                    ' info boxes from the node.
                    Tree_VM.SelectedNode = CurTreeNode
                    ' CalculationDone makes the all-screws calculation run once per input state.
                    ' It is reset below whenever a non-fastener box changes.
                    If CalculationDone Then
                        ' do nothing here --> statics will be displayed when clicking Nachweis button
                    Else
                        Me.Cursor = Cursors.WaitCursor
                        ' The parameters are read fresh from the form just before the calculation,
                        ' so they match the values shown.
                        NachweisM03 = get_EingabeParameter()
                        StatikM_Berechnung_Obj.Nachweis_M03_ForAllScrews(NachweisM03, False)
                        CalculationDone = True
                        Me.Cursor = Cursors.Default
                    End If
                Else
                    Me.txt_SrTyp.Text = ""
                    Me.txt_Kopfform.Text = ""
                    Me.txt_dSr.Text = ""
                    Me.txt_lSr.Text = ""
                End If
            End If

        End If

        Call frmMainMDI.SET_ErrorProvider(CTB, CTB.ErrorNr) ' Enthält Continue-Check

        ' A change in any box other than the four fastener boxes invalidates the chosen fastener.
        ' The four boxes are emptied, the tree collapses and a recalculation is forced. The nested
        ' TextChanged events from emptying them skip this block because their names match.
        If Not (CTB.Name = "txt_dSr" Or CTB.Name = "txt_lSr" Or CTB.Name = "txt_SrTyp" Or CTB.Name = "txt_Kopfform") Then

            txt_dSr.Text = "" : txt_lSr.Text = "" : txt_Kopfform.Text = "" : txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            ' das Berechnungsflag soll gesetzt werden, wenn Änderungen aber die Verbindungsmittel erfolgen!
            ' das ist gegeben, wenn die Two_digit auf der linken Seite geändert wird. Dann wird die rechte Seite Löschen
            ' und daher CalculationDone = False gesetzt.
            CalculationDone = False

        End If

        ' continueCheck would also leave early for index 0, because its button lookup fails.
        If CTB.GrpIndex <> 0 Then ' Nullindex --> wie das Label PanelQuerschnittsaten gehört keinem Panel an
            Call continueCheck(CTB.GrpIndex) ' Hier wird c die Seitenschaltung überprüft und notfalls zurückdesigned
        End If
    End Sub
    ''' <summary>
    ''' The maximum set depth is the thickness of t1 (opt11A) or t2 (otherwise) minus 2, and never
    ''' below 0. Example: t1 "10" gives 8, and "1.5" gives 0. The two early exits are the cases in
    ''' which SetztiefeSchalten has already fixed txt_sVM at "0.0".
    ''' </summary>
    Private Sub check_Setztiefe()
        ' Setztiefe der Schraube
        If opt11A.Checked Then

            If opt14.Checked Then
                Exit Sub
            Else
                txt_sVM.MaxDef = Math.Max(0, TextBoxVerwaltung.ValSng(txt_t1.Text) - 2)
            End If

        Else

            If opt15.Checked Then
                Exit Sub
            Else
                txt_sVM.MaxDef = Math.Max(0, TextBoxVerwaltung.ValSng(txt_t2.Text) - 2)
            End If
        End If
        ' Revalidates txt_sVM against the new MaxDef even though its own text did not change.
        TextBoxVerwaltungObj.TextBoxesChange(txt_sVM)
        Call frmMainMDI.SET_ErrorProvider(txt_sVM, txt_sVM.ErrorNr)
        Call continueCheck(txt_sVM.GrpIndex)
    End Sub

    ''' <summary>
    ''' Clearing NameOfCurTBox stops the paint handler from highlighting the box that was left.
    ''' </summary>
    Private Sub TBoxM03Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CTB As MyTextBox = CType(sender, MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(CTB)
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' The panel buttons in ColOfPanelButtons are addressed by GrpIndex minus 1. An index with no
    ''' button (for example 0) raises in the Try, and the method returns without changing anything.
    ''' Each button's ImageIndex is read relative to Val(Tag): Tag+1 marks an error. Example: with
    ''' Tag "4", a failing group shows image 5 and a passing group shows 4 or 3.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)

        Dim EingabePruefung As Boolean ' prüft, ob irgendwo was eingegeben ist
        Dim NoAllNullWarningInThisGroup As Boolean
        Dim TempRB As RadioButton
        Try
            TempRB = CType(ColOfPanelButtons(CurGrpindex - 1), RadioButton)
        Catch
            Exit Sub
        End Try
        ' Hier wird c die Seitenschaltung überprüft und notfalls zurückdesigned
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM03) Then
            ' alles, was nicht Einzelbaufolge ist, muss be Fehlermeldung zu erst rot werden
            If FIRM = "KUNDE_NORD" Or FIRM = "KUNDE_SUED" Or ((FIRM = "KUNDE_OST" Or FIRM = "KUNDE_WEST") And Not TempRB.Checked) Then
                TempRB.ImageIndex = Val(TempRB.Tag)
            Else
                TempRB.ImageIndex = Val(TempRB.Tag) - 1
            End If
        Else
            TempRB.ImageIndex = Val(TempRB.Tag) + 1
        End If
        EingabePruefung = True
        NoAllNullWarningInThisGroup = True
        ' The parameter is reused as the loop variable. The first three buttons are scanned, and
        ' any one in the error image disables both btn_P04 and btn_P05.
        For CurGrpindex = 1 To 3
            TempRB = CType(ColOfPanelButtons(CurGrpindex - 1), RadioButton)
            ' wenn es ein Warningbutton ist oder ein Fehlerbutton, dann alles auf vorherige Ebene Zurückdesignen
            If TempRB.ImageIndex = Val(TempRB.Tag) + 1 Then
                EingabePruefung = False : NoAllNullWarningInThisGroup = False
                Exit For
            End If

        Next
        ' Fehlerprüfung für Folgeteil nur vornehmen, wenn Oberteil schon einmal geklickt worden ist
        TempRB = CType(ColOfPanelButtons(3), RadioButton)
        ' The fourth button's error image disables only btn_P05.
        If TempRB.ImageIndex = Val(TempRB.Tag) + 1 Then
            NoAllNullWarningInThisGroup = False
        End If

        btn_P04.Enabled = EingabePruefung
        btn_P05.Enabled = NoAllNullWarningInThisGroup

    End Sub

    ''' <summary>
    ''' Acts only on panel 5. Needs a selected tree node, since its Tag is converted with CInt.
    ''' </summary>
    Private Sub ShowSolutions()
        If CurPanelNr <> 5 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim SoluGraph As System.Drawing.Graphics = Graphics.FromImage(SoluBMP)
        InitialisiereBITMAP(SoluBMP)
        StatikM_Ausgabe_Obj.set_OutputVariablesM03(NachweisM03, CInt(Tree_VM.SelectedNode.Tag))
        Dim OutputRow As DataRow
        Dim TextTable As DataTable
        Dim Textcode As String
        ' The output text template is chosen by the current timber norm identifier. Any identifier
        ' other than the one compared here uses the EC template.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            Textcode = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M03-D-DIN1052-08';"
        Else
            Textcode = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M03-D-EC';"
        End If
        TextTable = getDataTableFromDB(Textcode, DBCom.ConProgrDB)
        ' Takes the first row of the query result, so the template key must exist in the table.
        OutputRow = TextTable.Rows(0)
        Dim TextOutput As String = CStr(OutputRow("TextCode"))
        SoluGraph.Clear(PicErgebnis.BackColor)
        Call AusgabeFormelObj.SendOutputToDisplay(SoluGraph, TextOutput, BMPCollection, LogoBMP)
        ' The Graphics object is disposed before PicErgebnis is refreshed to show the redrawn
        ' bitmap.
        SoluGraph.Dispose()
        PicErgebnis.Refresh()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Hover highlighting for the panel buttons. OldButton remembers the last highlighted one. Its
    ''' colour is restored to ActivatedButtonColor if checked, otherwise to SystemColors.Control,
    ''' and the new button is tinted only when unchecked.
    ''' </summary>
    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Old activated Button gleich Null zum Löschen
        Dim MovedButton As RadioButton = CType(sender, RadioButton)
        ' MouseMove fires continuously while the pointer stays on one button, so repeated events
        ' for the same button return at once.
        If MovedButton Is OldButton Then Exit Sub ' geht gleich raus, wenn der gleiche Button mehrfach geklickt wird

        If IsNothing(OldButton) Then
            'nothing to do
        Else
            If OldButton.Checked = False Then OldButton.BackColor = SystemColors.Control Else OldButton.BackColor = ActivatedButtonColor
        End If
        If MovedButton.Checked Then
        Else
            MovedButton.BackColor = MovingButtonColor
        End If
        OldButton = MovedButton

    End Sub
    ''' <summary>
    ''' Restores the remembered button's colour and forgets it, so the next MouseMove starts fresh.
    ''' </summary>
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(OldButton) Then Exit Sub
        If OldButton.Checked = False Then OldButton.BackColor = SystemColors.Control Else OldButton.BackColor = ActivatedButtonColor
        OldButton = Nothing
    End Sub

    ''' <summary>
    ''' Every repaint rebuilds NachweisM03 from the current inputs, so the many Invalidate calls in
    ''' this form keep the drawing in step with the fields.
    ''' </summary>
    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint

        Dim ZeichenFlaeche As Graphics = e.Graphics : Call ModulGrafikInitialisieren(ZeichenFlaeche)
        InitialisiereDisplay(PicSystemImage)
        NachweisM03 = get_EingabeParameter()
        Dim CurKennung As Integer
        Dim VerbindungMittelIsChecked As Boolean
        ' A fastener counts as chosen only when txt_lSr is filled and a tree node is selected.
        ' Only then is the node's Tag passed as the identifier.
        If txt_lSr.Text = "" Or IsNothing(Tree_VM.SelectedNode) Then
            VerbindungMittelIsChecked = False
        Else
            VerbindungMittelIsChecked = True : CurKennung = CInt(Tree_VM.SelectedNode.Tag)
        End If
        ZeichenFlaeche.Clear(Color.FromName("Control"))

        ' If btn_P01 or btn_P02 shows its error image (Tag+1), the drawing is made with both flags
        ' False; otherwise both are True.
        If btn_P01.ImageIndex = (CInt(btn_P01.Tag) + 1) Or btn_P02.ImageIndex = (CInt(btn_P02.Tag) + 1) Then
            StatikM_Grafik_Obj.PaintGraphikM03(ZeichenFlaeche, NachweisM03, NameOfCurTBox, VerbindungMittelIsChecked, False, CurKennung, False)
        Else
            StatikM_Grafik_Obj.PaintGraphikM03(ZeichenFlaeche, NachweisM03, NameOfCurTBox, VerbindungMittelIsChecked, True, CurKennung, True)
        End If


    End Sub

    ''' <summary>
    ''' Any change in picture size redraws it, including the size set by frm_Modul03_Resize.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        PicSystemImage.Invalidate()
    End Sub
End Class

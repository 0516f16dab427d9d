' Event handlers for the beam-notch module form tie its input controls to the NachweisM14
' calculation object and to the drawing in PicSystemImage. DEFINE_LokalHandler hooks every
' MyTextBox to the shared Enter, TextChanged and Leave handlers. TBoxM14TextChanged then validates
' each edit, derives limits and resets or reruns the screw calculation. The CheckCurrentTextBox
' flag is shared by these handlers; setting it to False lets code write into boxes without
' triggering the dependent logic again. continueCheck turns group validity into the panel buttons'
' image state and decides which later panels may be opened.
Option Explicit On
Imports Statik_Berechnung.MyStatik_DIN_Var

Imports MyMsgBox
Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports MyControls
Imports VMTreeVerwalten
Imports System.Windows.Forms
Imports Statik_Ausklinkung

Partial Public Class frm_Modul14
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Mirrors the checkbox into txt_chkGTN as 1 or 0. The Eigenfrequenz option only makes sense
    ''' with GTN on, so unchecking GTN also disables and clears it.
    ''' </summary>
    Private Sub chk_GTN_changed(sender As Object, e As EventArgs)
        If chk_GTN.Checked = True Then
            txt_chkGTN.Text = 1
            RadioButtonsVerwalten.set_FontSelectedControl(chk_GTN, True)
            chk_Eigenfrequenz.Enabled = True
        Else
            txt_chkGTN.Text = 0
            RadioButtonsVerwalten.set_FontSelectedControl(chk_GTN, False)
            chk_Eigenfrequenz.Enabled = False
            chk_Eigenfrequenz.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Stores the checkbox state as 1 or 0 in txt_chkEigenfrequenz, which TBoxM14TextChanged maps
    ''' back to the checkbox.
    ''' </summary>
    Private Sub chk_Eigenfrequenz_changed(sender As Object, e As EventArgs)
        If chk_Eigenfrequenz.Checked = True Then
            txt_chkEigenfrequenz.Text = 1
            RadioButtonsVerwalten.set_FontSelectedControl(chk_Eigenfrequenz, True)
        Else
            txt_chkEigenfrequenz.Text = 0
            RadioButtonsVerwalten.set_FontSelectedControl(chk_Eigenfrequenz, False)
        End If
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, so nested boxes are registered before their container is
    ''' checked. Each MyTextBox found gets the three module handlers and is added to
    ''' ColOfMyControlInM14, the collection continueCheck validates against.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim myTBox As MyTextBox
        If CurControl.Controls.Count <> 0 Then
            For Each nextControl As Control In CurControl.Controls
                DEFINE_LokalHandler(nextControl)
            Next
        End If

        If TypeOf CurControl Is MyTextBox Then
            myTBox = CType(CurControl, MyTextBox)
            AddHandler myTBox.Enter, AddressOf TBoxM14Enter
            AddHandler myTBox.TextChanged, AddressOf TBoxM14TextChanged
            AddHandler myTBox.Leave, AddressOf TBoxM14Leave
            ColOfMyControlInM14.Add(myTBox)
        End If
    End Sub

    ''' <summary>
    ''' Refills the strength-class list that belongs to the changed material combo and saves its
    ''' index as text. Any sender not named dd_MatBauteil1 is handled as the second component.
    ''' </summary>
    Private Sub MatBauteil_Selected(sender As Object, e As EventArgs)
        If TypeOf sender Is ComboBox Then
            Dim MyCurCombobox As ComboBox = CType(sender, ComboBox)

            If MyCurCombobox.Name = "dd_MatBauteil1" Then
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CStr(MyCurCombobox.SelectedItem)), 1)
                txt_MatBauteil1.Text = MyCurCombobox.SelectedIndex
            Else
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CStr(MyCurCombobox.SelectedItem)), 2)
                txt_MatBauteil2.Text = MyCurCombobox.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the second component can switch to a thickness drop-down. For the two grades matched by
    ''' name, txt_b2 is hidden and dd_KERTO offers the thicknesses from Prop_KERTO; any other class
    ''' shows the free text box again.
    ''' </summary>
    Private Sub FKLBauteil_Selected(sender As Object, e As EventArgs)
        If TypeOf sender Is ComboBox Then
            Dim MyCurCombobox As ComboBox = CType(sender, ComboBox)

            If MyCurCombobox.Name = "dd_FKLBauteil2" Then

                If dd_FKLBauteil2.Text = "KERTO-Q" Or dd_FKLBauteil2.Text = "KERTO-S" Then
                    ' Shrinks the array before Prop_KERTO fills it, so old thickness entries are
                    ' not left at the end.
                    ReDim BauteilDicken(0)
                    Prop_KERTO.get_KERTO_MatStaerken(dd_FKLBauteil2.Text, BauteilDicken)
                    dd_KERTO.Items.Clear()
                    For i As Integer = 0 To UBound(BauteilDicken)
                        dd_KERTO.Items.Add(BauteilDicken(i))
                    Next
                    dd_KERTO.SelectedIndex = Prop_KERTO.get_KERTO_ListIndex(dd_FKLBauteil2.Text, txt_b2.Text)

                    ' get_KERTO_ListIndex returns -1 when txt_b2 matches no listed thickness; the
                    ' first thickness is then used so the drop-down never stays without a
                    ' selection.
                    If dd_KERTO.SelectedIndex = -1 Then
                        dd_KERTO.SelectedIndex = 0
                    End If

                    dd_KERTO.Visible = True
                    txt_b2.Visible = False
                    ' The lower input limit for b2 is 2.1 with the drop-down and 3 for free input,
                    ' and MatKERTO tells TBoxM14TextChanged to keep the drop-down in step with
                    ' txt_b2.
                    txt_b2.MinDef = 2.1
                    MatKERTO = True
                Else
                    dd_KERTO.Visible = False
                    txt_b2.Visible = True
                    txt_b2.MinDef = 3
                    MatKERTO = False
                End If
            End If

            If MyCurCombobox.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = MyCurCombobox.SelectedIndex
            Else
                txt_FKLBauteil2.Text = MyCurCombobox.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen thickness into txt_b2 with CheckCurrentTextBox off, so the write skips the
    ''' dependent block in TBoxM14TextChanged, including the drop-down sync that would re-select
    ''' dd_KERTO.
    ''' </summary>
    Private Sub KertoBreite_Selected(ByVal sender As Object, ByVal e As EventArgs)
        CheckCurrentTextBox = False
        txt_b2.Text = dd_KERTO.Text
        CheckCurrentTextBox = True
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Ignored while CheckCurrentTextBox is False, so selections made by code during suppressed
    ''' writes don't overwrite the info boxes.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        If CheckCurrentTextBox = False Then Exit Sub

        ' Nodes with image index 1 or 3 carry no single screw: the four screw boxes are cleared
        ' and the counts go back to the defaults, two vertical with opt32A checked and otherwise
        ' one, and always one horizontal.
        If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""

            If opt32A.Checked = True Then
                NachweisM14.Ergebnisse.nVM_vertikal = 2
            Else
                NachweisM14.Ergebnisse.nVM_vertikal = 1
            End If

            NachweisM14.Ergebnisse.nVM_horizontal = 1
        Else
            VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
        End If

        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' LastMovedTreeNode is Static, so it keeps its value between mouse moves. The tooltip is only
    ''' set again when the pointer reaches a different node.
    ''' </summary>
    Private Sub tree_VM_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove
        Dim CurrentTreeNode As TreeNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(Control.MousePosition))
        Static LastMovedTreeNode As TreeNode

        If IsNothing(CurrentTreeNode) Then
            If Not CurrentTreeNode Is LastMovedTreeNode Then LastMovedTreeNode = CurrentTreeNode
            Exit Sub
        End If

        If Not CurrentTreeNode Is LastMovedTreeNode Then
            ' A numeric Tag is the node's index into VM_TreeVerwaltenClass.SrListe; nodes without
            ' one remove all tooltips.
            If IsNumeric(CurrentTreeNode.Tag) Then
                Dim TagNr As Integer = CurrentTreeNode.Tag

                If VM_TreeVerwaltenClass.SrListe(TagNr).ToolTipText <> "" Then
                    frmMainMDI.ToolTip.SetToolTip(Tree_VM, VM_TreeVerwaltenClass.SrListe(TagNr).ToolTipText)
                Else
                    frmMainMDI.ToolTip.RemoveAll()
                End If

                LastMovedTreeNode = CurrentTreeNode
            Else
                frmMainMDI.ToolTip.RemoveAll()
                Exit Sub

            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the picture at least 765 by 355 and leaves 270 pixels for the panel below it. For
    ''' example, a client area 600 by 500 gives a picture 765 wide and Max(355, 230) = 355 high, and
    ''' MainPanelM14 starts at 355.
    ''' </summary>
    Private Sub frm_Modul14_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        PicSystemImage.Height = Math.Max(355, Me.ClientSize.Height - 270)
        MainPanelM14.Top = PicSystemImage.Height

        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Records the active box name before repainting PicSystemImage, then passes the box to the
    ''' shared text-box handling.
    ''' </summary>
    Private Sub TBoxM14Enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim MEProp As MyTextBox = CType(sender, MyTextBox)

        NameOfCurTBox = MEProp.Name
        PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(MEProp)
    End Sub


    ''' <summary>
    ''' Central reaction to any edit. It validates the box, syncs dependent controls, derives the
    ''' maximum of txt_aGrp1 and looks up or computes the screw solution. Any edit outside the four
    ''' screw boxes invalidates the previous screw result.
    ''' </summary>
    Private Sub TBoxM14TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim MEProp As MyTextBox = CType(sender, MyTextBox)

        ' With opt22A the steel dimensions are ignored here, otherwise the second timber
        ' dimensions. The ignored pair gets no validation at all.
        If opt22A.Checked Then
            If MEProp.Name = "txt_bStahl" Or MEProp.Name = "txt_hStahl" Then Exit Sub
        Else
            If MEProp.Name = "txt_b2" Or MEProp.Name = "txt_h2" Then Exit Sub
        End If


        TextBoxVerwaltungObj.TextBoxesChange(MEProp)

        If CheckCurrentTextBox = True Then

            ' Each single-line If binds its Else to the inner If: "0" unchecks, any other text
            ' checks.
            If MEProp.Name = "txt_chkGTN" Then If MEProp.Text = "0" Then chk_GTN.Checked = False Else chk_GTN.Checked = True
            If MEProp.Name = "txt_chkEigenfrequenz" Then If MEProp.Text = "0" Then chk_Eigenfrequenz.Checked = False Else chk_Eigenfrequenz.Checked = True

            If MEProp.Name = "txt_btn31" Then
                If MEProp.Text = "" Then
                    ' Writing "0" raises this handler again, and that nested pass fills btn_31 for
                    ' action 0, so the outer pass stops here.
                    MEProp.Text = 0
                    Exit Sub
                Else
                    Dim EinwirkungNr As Integer = CInt(MEProp.Text)
                    ' The tag holds four properties of the chosen action joined by "|".
                    btn_31.Tag = StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(EinwirkungNr).EinwirkungID & "|" & _
                    StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(EinwirkungNr).LED & "|" & _
                    StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(EinwirkungNr).MenuItemText & "|" & _
                    StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(EinwirkungNr).ListNr
                    ' Clearing first forces a text change even when the new label equals the old
                    ' one.
                    btn_31.Text = ""
                    btn_31.Text = StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(EinwirkungNr).LED_Text
                End If
            End If

            If MEProp.Name = "txt_aGrp1" Then
                ' opt32B is allowed only while aGrp1 is zero and opt22A is checked. A nonzero
                ' value moves a checked opt32B over to opt32A before disabling it.
                If ValSng(txt_aGrp1.Text) = 0 Then
                    If opt22A.Checked Then opt32B.Enabled = True
                Else
                    If opt32B.Checked Then opt32A.Checked = True
                    opt32B.Enabled = False
                End If
            End If

            ' Keeps the thickness drop-down on the entry matching the typed b2.
            If MatKERTO And MEProp.Name = "txt_b2" Then
                dd_KERTO.SelectedIndex = Prop_KERTO.get_KERTO_ListIndex(dd_FKLBauteil2.Text, txt_b2.Text)
            End If

            ' A change to any input of the upper bound for aGrp1 recomputes that bound and
            ' revalidates txt_aGrp1.
            If MEProp.Name = "txt_b1" Or MEProp.Name = "txt_h1" Or MEProp.Name = "txt_LSys" Or MEProp.Name = "txt_btn31" _
                Or MEProp.Name = "txt_FKLBauteil1" Or MEProp.Name = "txt_g" Or MEProp.Name = "txt_q" Or MEProp.Name = "txt_aGrp1" Then
                NachweisM14.Eingabe.Nutzung.LED = get_KLED_fromButton(btn_31)
                NachweisM14.Para.Holz2.MatProp.charWerte = MyStatik_DIN_AnhangF_Obj.get_charFestigkeiten(MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index, ValSng(txt_b1.Text))
                NachweisM14.Eingabe.Nutzung.NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)

                ' Section modulus b·h²/6, for example b1 = 10 and h1 = 20 give 10 · 400 / 6 ≈
                ' 666.7.
                Dim I_v As Single = ValSng(txt_b1.Text) * ValSng(txt_h1.Text) ^ 2 / 6
                Dim kmod As Double = MyStatik_DIN_AnhangF_Obj.get_kMod(NachweisM14.Para.Holz2.MatProp.Material.Index, NachweisM14.Eingabe.Nutzung.NKL, NachweisM14.Eingabe.Nutzung.LED)
                Dim selGamma_G As Single
                Dim selGamma_Q As Single

                ' The variable factor is 1.3 when LED is 1 and 1.5 otherwise.
                If NachweisM14.Eingabe.Nutzung.LED = 1 Then selGamma_Q = 1.3F Else selGamma_Q = 1.5F
                ' Takes the larger of the permanent-load case divided by 0.6 and the combined case
                ' divided by kmod, then divides by 100. For g = 2, q = 3, factor 1.5, kmod = 0.8:
                ' 2.7/0.6 = 4.5 against (2.7 + 4.5)/0.8 = 9, so selGamma_G = 0.09.
                If 1.35 * ValSng(txt_g.Text) / 0.6 > (1.35 * ValSng(txt_g.Text) + selGamma_Q * ValSng(txt_q.Text)) / kmod Then selGamma_G = 1.35 * ValSng(txt_g.Text) / 100 / 0.6 Else selGamma_G = (1.35 * ValSng(txt_g.Text) + selGamma_Q * ValSng(txt_q.Text)) / 100 / kmod
                Dim aGerade_selGamma_G As Single

                ' With L2 = LSys·100/2, the bound is L2 − √(L2² −
                ' 2·I_v·f_mk/(GAMMA_M·selGamma_G)). A zero load or a negative root falls back to
                ' LSys·100/4, for example LSys = 4 gives 100.
                If selGamma_G = 0 Then
                    aGerade_selGamma_G = ValSng(txt_LSys.Text) * 100 / 4
                ElseIf (ValSng(txt_LSys.Text) * 100 / 2) ^ 2 - 2 * I_v * NachweisM14.Para.Holz2.MatProp.charWerte.f_mk / (NachweisM14.Para.Holz2.MatProp.charWerte.GAMMA_M * selGamma_G) < 0 Then
                    aGerade_selGamma_G = ValSng(txt_LSys.Text) * 100 / 4
                Else
                    aGerade_selGamma_G = ValSng(txt_LSys.Text) * 100 / 2 - Math.Sqrt((ValSng(txt_LSys.Text) * 100 / 2) ^ 2 - 2 * I_v * NachweisM14.Para.Holz2.MatProp.charWerte.f_mk / (NachweisM14.Para.Holz2.MatProp.charWerte.GAMMA_M * selGamma_G))
                End If

                ' If the shear check over the length L2 − h1 fails, the bound drops to 0.
                If 1.5 * selGamma_G * (ValSng(txt_LSys.Text) * 100 / 2 - ValSng(txt_h1.Text)) / (ValSng(txt_h1.Text) * ValSng(txt_b1.Text)) > NachweisM14.Para.Holz2.MatProp.charWerte.f_vk / NachweisM14.Para.Holz2.MatProp.charWerte.GAMMA_M Then aGerade_selGamma_G = 0

                ' Rounded down, so a bound of 57.8 allows at most 57.
                txt_aGrp1.MaxDef = System.Math.Floor(aGerade_selGamma_G)
                TextBoxVerwaltungObj.Check_InputTextBox(txt_aGrp1)
                frmMainMDI.SET_ErrorProvider(txt_aGrp1, txt_aGrp1.ErrorNr)

                continueCheck(txt_aGrp1.GrpIndex)
            End If

            If MEProp.InputTyp = 0 Then
            End If

            ' The head-form text is recoded with the checks suspended, and the earlier flag state
            ' is restored afterwards, so the write does not re-enter this block.
            If MEProp.Name = "txt_Kopfform" Then
                Dim store_check As Boolean = CheckCurrentTextBox
                CheckCurrentTextBox = False
                MEProp.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(MEProp.Text)
                CheckCurrentTextBox = store_check
            End If

            ' A tree lookup is attempted only once all four screw boxes hold text.
            If (MEProp.Name = "txt_SrTyp" Or MEProp.Name = "txt_Kopfform" Or MEProp.Name = "txt_dSr" Or MEProp.Name = "txt_lSr") _
                                        And txt_SrTyp.Text <> "" And txt_Kopfform.Text <> "" And txt_dSr.Text <> "" And txt_lSr.Text <> "" Then

                Dim TNode As TreeNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)

                If IsNothing(TNode) Then
                    ' A failed lookup clears the screw boxes only when the length was the last one
                    ' entered, so partial entries in the other boxes stay visible.
                    If MEProp.Name = "txt_lSr" Then
                        txt_SrTyp.Text = ""
                        txt_Kopfform.Text = ""
                        txt_dSr.Text = ""
                        txt_lSr.Text = ""

                    End If
                Else
                    ' Selecting the node raises Tree_VM_AfterSelect. The full screw calculation
                    ' runs only once until CalculationDone is reset by a non-screw edit; the
                    ' selected screw is evaluated each time.
                    get_EingabeParameter()
                    TNode.EnsureVisible()
                    Tree_VM.SelectedNode = TNode

                    If CalculationDone = False Then
                        Me.Cursor = Cursors.WaitCursor
                        StatikM_Berechnung_Obj.Nachweis_M14_ForAllScrews(NachweisM14)
                        PicSystemImage.Invalidate()
                        CalculationDone = True
                        Me.Cursor = Cursors.Default
                    End If

                    Dim TagNr As Integer = Tree_VM.SelectedNode.Tag
                    StatikM_Berechnung_Obj.Nachweis_M14_SelectedScrew(VM_TreeVerwaltenClass.SrListe(TagNr), NachweisM14)
                End If

            End If

        End If

        frmMainMDI.SET_ErrorProvider(MEProp, MEProp.ErrorNr)

        ' Clearing the screw boxes raises this handler for each of them, but as screw boxes they
        ' skip this block, so the reset does not loop.
        If Not (MEProp.Name = "txt_dSr" Or MEProp.Name = "txt_lSr" Or MEProp.Name = "txt_SrTyp" Or MEProp.Name = "txt_Kopfform") Then

            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""

            Tree_VM.CollapseAll()
            CalculationDone = False


            If opt32A.Checked = True Then
                NachweisM14.Ergebnisse.nVM_vertikal = 2
            Else
                NachweisM14.Ergebnisse.nVM_vertikal = 1
            End If

            NachweisM14.Ergebnisse.nVM_horizontal = 1
        End If

        ' GrpIndex is an Integer, so comparing with Nothing means comparing with 0; boxes in group
        ' 0 update no panel button.
        If MEProp.GrpIndex <> Nothing Then continueCheck(MEProp.GrpIndex)

    End Sub

    ''' <summary>
    ''' Clears the active box name and repaints, undoing what TBoxM14Enter set.
    ''' </summary>
    Private Sub TBoxM14Leave(ByVal sender As Object, ByVal e As EventArgs)

        Dim MEProp As MyTextBox = CType(sender, MyTextBox)

        TextBoxVerwaltungObj.TextBoxesLeave(MEProp)
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()

    End Sub

    ''' <summary>
    ''' Group n maps to ColOfPanelButtons(n − 1). An index with no button makes the lookup throw,
    ''' and the method then returns without changes.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim curRadioButton As RadioButton

        Try
            curRadioButton = ColOfPanelButtons(CurGrpindex - 1)
        Catch

            Exit Sub
        End Try

        ' The image index encodes the group state relative to the numeric Tag. With Tag "10", a
        ' valid group shows 10 or 9 depending on FIRM and the button's checked state, and an
        ' invalid one shows 11.
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM14) = True Then
            If FIRM = "TORDETRO" Or FIRM = "ELBETIA" Or FIRM = "DORSANIX" Or ((FIRM = "MELLENIA" Or FIRM = "VELRETIX") And curRadioButton.Checked = False) Then
                curRadioButton.ImageIndex = Val(curRadioButton.Tag)
            Else
                curRadioButton.ImageIndex = Val(curRadioButton.Tag) - 1
            End If
        Else
            curRadioButton.ImageIndex = Val(curRadioButton.Tag) + 1
        End If

        Dim OK_1_3 = True
        Dim OK_3_5 = True

        ' btn_P05 needs the first four groups free of the error image; btn_P06 also needs the
        ' fifth.
        For i As Integer = 1 To 4
            curRadioButton = ColOfPanelButtons(i - 1)

            If curRadioButton.ImageIndex = Val(curRadioButton.Tag) + 1 Then
                OK_1_3 = False
                OK_3_5 = False
                Exit For
            End If
        Next

        curRadioButton = ColOfPanelButtons(4)

        If curRadioButton.ImageIndex = Val(curRadioButton.Tag) + 1 Then OK_3_5 = False

        btn_P05.Enabled = OK_1_3
        btn_P06.Enabled = OK_3_5
    End Sub


    ''' <summary>
    ''' Draws the result output into SoluBMP, only while panel 6 is shown. The output text key
    ''' depends on the active timber norm, and Rows(0) requires the query to return at least one
    ''' row.
    ''' </summary>
    Private Sub ShowSolutions()
        If CurPanelNr <> 6 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim GraphObjekt As Graphics
        Dim res As DataTable
        Dim r1 As DataRow
        Dim strSQL As String
        Dim NameFormel As String

        GraphObjekt = Graphics.FromImage(SoluBMP)
        Ausgabe.AusgabeTabulator.InitialisiereBITMAP(SoluBMP)

        ' The output variables are taken for the screw whose index is the Tag of the selected tree
        ' node.
        StatikM_Ausgabe_Obj.set_OutputVariablesM14(NachweisM14, CInt(Tree_VM.SelectedNode.Tag))

        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            strSQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M14-D-DIN1052-08';"
        Else
            strSQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M14-D-EC';"
        End If
        res = MyDBCom.DBCommands.getDataTableFromDB(strSQL, DBCom.ConProgrDB)
        r1 = res.Rows(0)

        NameFormel = CStr(r1.Item("TextCode"))
        GraphObjekt.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(GraphObjekt, NameFormel, BMPCollection, LogoBMP)
        ' The Graphics object is released before PicErgebnis is refreshed.
        GraphObjekt.Dispose()

        PicErgebnis.Refresh()

        Me.Cursor = Cursors.Default

    End Sub


End Class

' Event handlers for a timber connection form turn combo box, text box, tree and button events
' into updates of the input boxes, the NachweisM14a result object and redraws of PicSystemImage.
' CheckCurrentTextBox is a shared flag that code clears while it sets text itself, so that
' TextChanged and AfterSelect skip their checks. When all four screw boxes are filled, the
' matching tree node is selected, the calculation runs for all screws once (guarded by
' CalculationDone), and then runs for the selected screw. A change in any other input clears the
' screw boxes and resets CalculationDone, so the next screw selection recalculates everything.
' continueCheck encodes each group's completeness in its panel button's ImageIndex relative to its
' Tag, and Paint and the navigation buttons read that state.
Option Compare Binary
Option Explicit On
Option Strict On


Imports System.Drawing.Drawing2D
Imports SteuerelementeVerwalten
Imports StatikStrukturenDefinieren
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports Statik_Anschluesse
Imports Statik_DIN
Imports StatikDIN1052
Imports MyControls
Imports VMTreeVerwalten
Imports Ausgabe

Partial Public Class frm_Modul14_a
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Non-ComboBox senders are ignored. For dd_FKLBauteil2, the KERTO-Q and KERTO-S choices
    ''' replace the free text box txt_b2 with the dd_KERTO thickness list. Either box's selected
    ''' index is then mirrored as text into its txt_FKLBauteil box.
    ''' </summary>
    Private Sub FKLBauteil_Selected(sender As Object, e As EventArgs)
        Dim CurDropDownBox As ComboBox
        If TypeOf sender Is ComboBox Then
            CurDropDownBox = DirectCast(sender, ComboBox)
        Else
            Return
        End If

        If CurDropDownBox.Name = "dd_FKLBauteil2" Then
            If dd_FKLBauteil2.Text = "KERTO-Q" Or dd_FKLBauteil2.Text = "KERTO-S" Then
                ' BauteilDicken is reset to one element before Prop_KERTO fills it. The loop then
                ' adds every element up to its upper bound to dd_KERTO.
                ReDim BauteilDicken(0)
                Prop_KERTO.get_KERTO_MatStaerken(dd_FKLBauteil2.Text, BauteilDicken)

                dd_KERTO.Items.Clear()
                For i As Integer = 0 To UBound(BauteilDicken)
                    dd_KERTO.Items.Add(BauteilDicken(i))
                Next

                ' The current txt_b2 width is mapped to a list position. A result of -1 (no
                ' matching thickness) falls back to the first entry.
                dd_KERTO.SelectedIndex = Prop_KERTO.get_KERTO_ListIndex(dd_FKLBauteil2.Text, txt_b2.Text)
                If dd_KERTO.SelectedIndex = -1 Then dd_KERTO.SelectedIndex = 0
                dd_KERTO.Visible = True
                txt_b2.Visible = False
                ' The lower bound of txt_b2 depends on the material. MatKERTO tells
                ' TBoxM14TextChanged to keep dd_KERTO in step with typed widths.
                txt_b2.MinDef = 2.1
                MatKERTO = True
            Else
                dd_KERTO.Visible = False
                txt_b2.Visible = True
                txt_b2.MinDef = 3
                MatKERTO = False
            End If
        End If

        ' Any sender other than dd_FKLBauteil1 writes into txt_FKLBauteil2. For example, choosing
        ' index 3 in dd_FKLBauteil2 sets txt_FKLBauteil2 to "3".
        If CurDropDownBox.Name = "dd_FKLBauteil1" Then
            txt_FKLBauteil1.Text = CStr(CurDropDownBox.SelectedIndex)
        Else
            txt_FKLBauteil2.Text = CStr(CurDropDownBox.SelectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' The chosen thickness is copied into txt_b2 with CheckCurrentTextBox cleared, so handlers
    ''' that test the flag skip their checks, including the write back into dd_KERTO.
    ''' </summary>
    Private Sub KertoBreite_Selected(sender As Object, e As EventArgs)
        CheckCurrentTextBox = False
        txt_b2.Text = dd_KERTO.Text
        CheckCurrentTextBox = True
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Node whose tooltip was last set. tree_VM_MouseMove compares against it so the tooltip is not
    ''' reset on every mouse move within the same node.
    ''' </summary>
    Dim LastMovedTreeNode As TreeNode

    ''' <summary>
    ''' Ignored while CheckCurrentTextBox is False. Nodes with image index 1 or 3 empty the four
    ''' screw boxes and reset the connector counts the same way as TBoxM14TextChanged does. Any
    ''' other node has its data copied into the boxes.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        If CheckCurrentTextBox = True Then
            If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
                txt_dSr.Text = ""
                txt_lSr.Text = ""
                txt_Kopfform.Text = ""
                txt_SrTyp.Text = ""
                If opt32A.Checked = True Then
                    NachweisM14a.Ergebnisse.nVM_vertikal = 2
                Else
                    NachweisM14a.Ergebnisse.nVM_vertikal = 1
                End If
                NachweisM14a.Ergebnisse.nVM_horizontal = 1
            Else
                VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
            End If
            PicSystemImage.Invalidate()
        End If
    End Sub

    Private Sub tree_VM_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove
        Dim AktElement As Integer

        ' The node is found from the screen cursor position converted to tree client coordinates.
        Dim NodeAtPos As TreeNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(Control.MousePosition))
        If IsNothing(NodeAtPos) Then
            ' Leaving all nodes resets LastMovedTreeNode, so moving back onto the same node shows its tooltip
            ' again.
            If Not NodeAtPos Is LastMovedTreeNode Then
                LastMovedTreeNode = NodeAtPos
            End If
        Else
            ' The tooltip is updated only when the mouse reaches a different screw node. LastMovedTreeNode is not
            ' set for nodes without a numeric Tag, so those clear the tooltip on every move.
            If Not NodeAtPos Is LastMovedTreeNode Then
                If IsNumeric(NodeAtPos.Tag) Then
                    ' The numeric Tag is an index into SrListe, so Tag "5" reads
                    ' SrListe(5).ToolTipText. RemoveAll clears every tooltip of the shared
                    ' frmMainMDI.ToolTip, not only the tree's.
                    AktElement = CInt(NodeAtPos.Tag)
                    If VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(AktElement).ToolTipText <> "" Then
                        frmMainMDI.ToolTip.SetToolTip(Tree_VM, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(AktElement).ToolTipText)
                    Else
                        frmMainMDI.ToolTip.RemoveAll()
                    End If
                    LastMovedTreeNode = NodeAtPos
                Else
                    frmMainMDI.ToolTip.RemoveAll()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The picture is at least 765 px wide and leaves 270 px of client height for the panel below
    ''' it, but is never shorter than 355 px. A 1000x700 client gives 1000x430 with the panel at top
    ''' 430; a 700x500 client gives 765x355.
    ''' </summary>
    Private Sub frm_Modul14_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        PicSystemImage.Height = Math.Max(355, Me.ClientSize.Height - 270)
        MainPanelM14a.Top = PicSystemImage.Height
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' The focused box's name is kept for PicSystemImage_Paint, which passes it to PaintGraphikM14a
    ''' so the drawing can reflect the box being edited.
    ''' </summary>
    Private Sub TBoxM14Enter(sender As Object, e As EventArgs)
        Dim CurTBox As MyTextBox = DirectCast(sender, MyTextBox)
        NameOfCurTBox = CurTBox.Name
        PicSystemImage.Invalidate()

        TextBoxVerwaltungObj.TextBoxesEnter(CurTBox)
    End Sub

    Private Sub TBoxM14TextChanged(sender As Object, e As EventArgs)
        Dim CurTBox As MyTextBox = DirectCast(sender, MyTextBox)

        ' Depending on opt22A, either the steel dimension boxes or the second member's dimension
        ' boxes are ignored completely: no validation, error display or reset happens for them.
        If opt22A.Checked Then
            If CurTBox.Name = "txt_bStahl" Or CurTBox.Name = "txt_hStahl" Then Return
        Else
            If CurTBox.Name = "txt_b2" Or CurTBox.Name = "txt_h2" Then Return
        End If

        TextBoxVerwaltungObj.TextBoxesChange(CurTBox)

        If CheckCurrentTextBox = True Then
            ' txt_btn31 holds an index into PropertiesEinwirkungen. An empty box is set to "0" and
            ' the method returns; that assignment raises TextChanged again, which then processes
            ' index 0.
            If CurTBox.Name = "txt_btn31" Then
                If CurTBox.Text = "" Then
                    CurTBox.Text = "0"
                    Return
                End If
                Dim CurButton As Button = btn_31
                Dim Index As Integer = CInt(CurTBox.Text)
                ' The Tag is built as "ID|LED|MenuText|ListNr". btnKLED_TextChanged and
                ' get_KLED_fromButton split it on "|" by position.
                CurButton.Tag = Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(Index).EinwirkungID & "|" &
                    Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(Index).LED & "|" &
                    Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(Index).MenuItemText & "|" &
                    Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(Index).ListNr
                ' Clearing the text first makes the next assignment raise TextChanged even when
                ' the LED text is unchanged, so the new Tag is always parsed.
                CurButton.Text = ""
                CurButton.Text = Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(Index).LED_Text
            End If

            If MatKERTO And CurTBox.Name = "txt_b2" Then
                dd_KERTO.SelectedIndex = Prop_KERTO.get_KERTO_ListIndex(dd_FKLBauteil2.Text, txt_b2.Text)
            End If

            If CurTBox.InputTyp = 0 Then
            End If

            ' The typed head form is rewritten by KopfFormUmschluesseln. The flag is saved and
            ' cleared so the nested TextChanged caused by the rewrite skips this block, then
            ' restored.
            If CurTBox.Name = "txt_Kopfform" Then
                Dim Save_CheckCurrentTextBox As Boolean
                Save_CheckCurrentTextBox = CheckCurrentTextBox
                CheckCurrentTextBox = False
                CurTBox.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(CurTBox.Text)
                CheckCurrentTextBox = Save_CheckCurrentTextBox
            End If

            ' Runs only when one of the four screw boxes changed and all four are non-empty.
            If (CurTBox.Name = "txt_SrTyp" Or CurTBox.Name = "txt_Kopfform" Or CurTBox.Name = "txt_dSr" Or CurTBox.Name = "txt_lSr") And Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then
                Dim NewTreeNode As TreeNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                If Not IsNothing(NewTreeNode) Then
                    get_EingabeParameter()
                    NewTreeNode.EnsureVisible()
                    Tree_VM.SelectedNode = NewTreeNode
                    ' The all-screw calculation runs only once until another input resets
                    ' CalculationDone. After that, only the screw whose index is in the selected
                    ' node's Tag is recalculated.
                    If CalculationDone = False Then
                        Cursor = Cursors.WaitCursor
                        StatikM_Berechnung_Obj.Nachweis_M14a_ForAllScrews(NachweisM14a)
                        PicSystemImage.Invalidate()
                        CalculationDone = True
                        Cursor = Cursors.Default
                    End If
                    Dim index As Integer = CInt(Tree_VM.SelectedNode.Tag)
                    StatikM_Berechnung_Obj.Nachweis_M14a_SelectedScrew(VM_TreeVerwaltenClass.SrListe(index), NachweisM14a)
                ElseIf CurTBox.Name = "txt_lSr" Then
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If ' If Not IsNothing(NewTreeNode) Then
            End If
        End If


        frmMainMDI.SET_ErrorProvider(CurTBox, CurTBox.ErrorNr)

        ' A change to any non-screw input invalidates the screw selection and results. The next
        ' complete screw entry therefore recalculates all screws.
        If CurTBox.Name <> "txt_dSr" And CurTBox.Name <> "txt_lSr" And CurTBox.Name <> "txt_SrTyp" And CurTBox.Name <> "txt_Kopfform" Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
            If opt32A.Checked = True Then
                NachweisM14a.Ergebnisse.nVM_vertikal = 2
            Else
                NachweisM14a.Ergebnisse.nVM_vertikal = 1
            End If
            NachweisM14a.Ergebnisse.nVM_horizontal = 1
        End If

        ' GrpIndex 0 means the box belongs to no panel group.
        If CurTBox.GrpIndex <> 0 Then continueCheck(CurTBox.GrpIndex)
    End Sub

    ''' <summary>
    ''' Clearing NameOfCurTBox makes the next paint show no box as being edited.
    ''' </summary>
    Private Sub TBoxM14Leave(sender As Object, e As EventArgs)
        Dim CurTBox As MyTextBox = DirectCast(sender, MyTextBox)

        TextBoxVerwaltungObj.TextBoxesLeave(CurTBox)

        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' The button for group n is ColOfPanelButtons(n-1), and an index outside the collection just
    ''' returns. ImageIndex Tag+1 marks the group as incomplete; Tag or Tag-1 marks it as complete.
    ''' For example, Tag "10" gives 11 while incomplete.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim SetTrue As Boolean, SetTrue2 As Boolean
        Dim CurButton As RadioButton

        Try
            CurButton = DirectCast(ColOfPanelButtons(CurGrpindex - 1), RadioButton)
        Catch
            Return
        End Try

        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM14) = True Then
            ' For three FIRM values, and for two others only while the button is unchecked, the
            ' complete state uses ImageIndex Tag; otherwise it uses Tag-1.
            If FIRM = "TORDETRO" Or FIRM = "ELBETIA" Or FIRM = "DORSANIX" Or ((FIRM = "MELLENIA" Or FIRM = "VELRETIX") And CurButton.Checked = False) Then
                CurButton.ImageIndex = CInt(Val(CurButton.Tag))
            Else
                CurButton.ImageIndex = CInt(Val(CurButton.Tag) - 1)
            End If
        Else
            CurButton.ImageIndex = CInt(Val(CurButton.Tag) + 1)
        End If

        'ColOfPanelButtons
        SetTrue = True
        SetTrue2 = True

        ' btn_P05 is enabled only if none of the first four group buttons is incomplete. btn_P06
        ' additionally requires the fifth button (index 4) to be complete.
        For i As Integer = 1 To 4
            CurButton = DirectCast(ColOfPanelButtons(i - 1), RadioButton)
            If CurButton.ImageIndex = Val(CurButton.Tag) + 1 Then
                SetTrue = False
                SetTrue2 = False : Exit For
            End If
        Next

        CurButton = DirectCast(ColOfPanelButtons(4), RadioButton)
        If CurButton.ImageIndex = Val(CurButton.Tag) + 1 Then SetTrue2 = False

        btn_P05.Enabled = SetTrue
        btn_P06.Enabled = SetTrue2

    End Sub

    ''' <summary>
    ''' Works only on panel 6. The selected tree node's Tag must be numeric because it picks the
    ''' screw passed to the output routine. The result text is drawn into SoluBMP and then shown in
    ''' PicErgebnis.
    ''' </summary>
    Private Sub ShowSolutions()

        If CurPanelNr <> 6 Then Return

        Cursor = Cursors.WaitCursor
        Dim gh As Graphics = Graphics.FromImage(SoluBMP)
        Ausgabe.AusgabeTabulator.InitialisiereBITMAP(SoluBMP)
        StatikM_Ausgabe_Obj.set_OutputVariablesM14a(NachweisM14a, CInt(Tree_VM.SelectedNode.Tag))
        Dim dr As DataRow
        Dim DataTab As DataTable
        Dim CmdStr As String

        ' The DIN 1052:2008-12 timber norm selects the DIN text key; every other norm uses the EC
        ' key.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CmdStr = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M14a-D-DIN1052-08';"
        Else
            CmdStr = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M14a-D-EC';"
        End If

        DataTab = MyDBCom.DBCommands.getDataTableFromDB(CmdStr, DBCom.ConProgrDB)
        ' Only the first row is used, so the key is expected to match a row in
        ' Tab_TextCodeForOutput.
        dr = DataTab.Rows(0)
        Dim TextCode As String = CStr(dr.Item("TextCode"))

        gh.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(gh, TextCode, BMPCollection, LogoBMP)
        gh.Dispose()

        ' Refresh repaints immediately instead of waiting for the next paint cycle.
        PicErgebnis.Refresh()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Inputs are re-read on every paint, so the drawing follows the current text. Screws are drawn
    ''' only when a length is entered and a node is selected, with IndexNr taken from that node's
    ''' Tag.
    ''' </summary>
    Private Sub PicSystemImage_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim gh As Graphics = e.Graphics
        ModulGrafikInitialisieren(gh)
        AusgabeTabulator.InitialisiereDisplay(PicSystemImage)
        get_EingabeParameter()
        Dim IndexNr As Integer
        Dim DrawScrews As Boolean
        If txt_lSr.Text = "" Or IsNothing(Tree_VM.SelectedNode) Then
            DrawScrews = False
        Else
            DrawScrews = True
            IndexNr = CInt(Tree_VM.SelectedNode.Tag)
        End If

        gh.Clear(Color.FromName("Control"))

        ' The last two flags are True only when neither btn_P01 nor btn_P02 is in the incomplete
        ' state (ImageIndex Tag+1) set by continueCheck.
        If btn_P01.ImageIndex <> CInt(btn_P01.Tag) + 1 And btn_P02.ImageIndex <> CInt(btn_P02.Tag) + 1 Then
            StatikM_Grafik_Obj.PaintGraphikM14a(gh, NachweisM14a, NameOfCurTBox, DrawScrews, True, IndexNr, True)
        Else
            StatikM_Grafik_Obj.PaintGraphikM14a(gh, NachweisM14a, NameOfCurTBox, DrawScrews, False, IndexNr, False)
        End If
    End Sub


    Private Sub PicSystemImage_Resize(sender As Object, e As System.EventArgs) Handles PicSystemImage.Resize
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' OldButton is the last hovered radio button. Moving to another button restores its color
    ''' according to its Checked state; an unchecked hovered button gets MovingButtonColor.
    ''' </summary>
    Private Sub btn_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim CurRButton As RadioButton = DirectCast(sender, RadioButton)
        If CurRButton Is OldButton Then Return

        If Not IsNothing(OldButton) Then
            If OldButton.Checked = False Then
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = Me.ActivatedButtonColor
            End If
        End If

        If CurRButton.Checked = False Then CurRButton.BackColor = Me.MovingButtonColor

        OldButton = CurRButton
    End Sub

    Private Sub btn_MouseLeave(sender As Object, e As System.EventArgs)
        If IsNothing(OldButton) Then Return

        If OldButton.Checked = False Then
            OldButton.BackColor = System.Drawing.SystemColors.Control
        Else
            OldButton.BackColor = Me.ActivatedButtonColor
        End If
        OldButton = Nothing
    End Sub

#Region "INITIALISIERUNGEN"

    ''' <summary>
    ''' The checkbox state is mirrored as "1" or "0" so it takes part in the text box input
    ''' handling.
    ''' </summary>
    Private Sub cbox_31_CheckedChanged(sender As Object, e As System.EventArgs) Handles cbox_31.CheckedChanged
        If cbox_31.Checked = True Then
            txt_vorgebohrt.Text = "1"
        Else
            txt_vorgebohrt.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' The selected profile index is stored as text, and the drawing is refreshed.
    ''' </summary>
    Private Sub dd_ProfilStahl_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles dd_ProfilStahl.SelectedIndexChanged
        txt_SelProfilStahl.Text = CStr(dd_ProfilStahl.SelectedIndex)
        PicSystemImage.Invalidate()
    End Sub

#End Region


#Region "EINWIRKUNGEN DEFINIEREN"
    Private Sub btnKLED_Click(sender As Object, e As EventArgs)
        Dim CurButton As Button = DirectCast(sender, Button)
        ' Anchors the context menu at the button's top-right corner, in the button's coordinates.
        Dim clickpoint As New Point(CurButton.Width, 0)
        frmMainMDI.ContextMenuEinwirkungen.Show(CurButton, clickpoint)
    End Sub

    Private Sub btnKLED_TextChanged(sender As Object, e As EventArgs)
        Dim CurButton As Button = DirectCast(sender, Button)
        Dim KLED_Button_TagArr() As String

        ' Tag parts by position: 0 is the action ID, 2 is the tooltip text and 3 is the list
        ' number.
        KLED_Button_TagArr = Strings.Split(CStr(CurButton.Tag), "|")

        Dim PropEinwirkung As StatikStructurenDefInterface.PrivatePropertiesContextMenuEinwirkungen = Statik_DIN1052_Abs7_1_2_Tab4_Obj.get_EinwirkungByID(CInt(KLED_Button_TagArr(0)))
        Dim Index As Integer
        ' Only four-part Tags on btn_31 write the list number into txt_btn31 and target load case
        ' 2; otherwise Index stays 0.
        If UBound(KLED_Button_TagArr) > 2 Then
            If CurButton.Name = "btn_31" Then
                txt_btn31.Text = KLED_Button_TagArr(3)
                Index = 2
            End If
        End If

        With LastfallKombinationObj
            .EinzelLastfall(Index).PSI_0 = PropEinwirkung.Xi0
            .EinzelLastfall(Index).PSI_1 = PropEinwirkung.Xi1
            .EinzelLastfall(Index).PSI_2 = PropEinwirkung.Xi2
        End With

        frmMainMDI.ToolTip.SetToolTip(CurButton, KLED_Button_TagArr(2))
    End Sub

    ''' <summary>
    ''' Returns the LED part of the Tag as an integer, so "7|3|..." gives 3. A Tag without "|" gives
    ''' 1.
    ''' </summary>
    Private Function get_KLED_fromButton(ByVal CurBtn As Button) As Integer
        Dim infoStr As String = CStr(CurBtn.Tag)
        Dim infoItems() As String = Strings.Split(infoStr, "|")

        If UBound(infoItems) > 0 Then Return CInt(infoItems(1))
        Return 1
    End Function

#End Region


End Class

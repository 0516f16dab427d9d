' Handles the input side of the M14 form. Text-box edits are validated, and the four screw fields
' drive the choice of a fastener node in Tree_VM. Editing any other field clears that choice and
' resets CalculationDone, so the next complete screw entry recomputes all screws. continueCheck
' turns the validation of each group into button images and enables btn_P04 and btn_P05. The
' load-duration buttons btn_31 and btn_32 carry a pipe-separated Tag: TBoxM14TextChanged writes
' it, btnKLED_TextChanged reads it back into M14_Object, and get_KLED_fromButton reads its second
' field.
Option Explicit On
Option Strict Off
Imports StatikM14
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports StatikStrukturenDefinieren
Imports StatikDIN1052
Imports VMTreeVerwalten
Imports Ausgabe
Imports MyDBCom
Imports SteuerelementeVerwalten

Partial Public Class frm_Modul14_SOLLAVO
    Inherits System.Windows.Forms.Form

#Region "Texbox-Events für M14"
    Private Sub TBoxM14TextChanged(sender As System.Object, e As System.EventArgs)
        Dim CurTBox As MyControls.MyTextBox
        CurTBox = sender
        Dim CurBtn As Windows.Forms.Button
        Dim DerNode As TreeNode
        Dim FastenerListID As Integer

        ' The steel-section width and height boxes are ignored here entirely, so they neither
        ' validate, clear the screw choice nor update group status.
        If CurTBox.Name = "txt_bStahl" Or CurTBox.Name = "txt_hStahl" Then Exit Sub
        '_____________________________________________________________________
        '    1. Funktion soll Text in der Textbox auf richtiges Format 
        '    und Eingabebereich prüfen
        '    2. Sie ist Aufgabe des Steuerelementes und muss nicht immer angepasst werden      
        '____________________________________________________________________
        Call TextBoxVerwaltungObj.TextBoxesChange(CurTBox)

        If CheckCurrentTextBox = True Then
            If CurTBox.Name = "txt_btn31" Or CurTBox.Name = "txt_btn32" Then

                ' An empty index box is forced to 0 before the text is used as an index into
                ' PropertiesEinwirkungen.
                If CurTBox.Text = "" Then CurTBox.Text = 0 : Exit Sub

                If CurTBox.Name = "txt_btn31" Then CurBtn = btn_31 Else CurBtn = btn_32
                Dim selIndex As Integer = CurTBox.Text
                ' The Tag layout is EinwirkungID|LED|MenuItemText|ListNr. btnKLED_TextChanged
                ' reads fields 0, 2 and 3, and get_KLED_fromButton reads field 1.
                CurBtn.Tag = Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(selIndex).EinwirkungID & "|" & Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(selIndex).LED & "|" & Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(selIndex).MenuItemText & "|" & Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(selIndex).ListNr
                ' The text is blanked first so that setting LED_Text always counts as a change and
                ' raises the button's TextChanged, even when the text is the same as before.
                CurBtn.Text = ""
                CurBtn.Text = Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(selIndex).LED_Text
            End If
            If CurTBox.InputTyp = 0 Then
            End If
            ' The tree lookup runs only when a screw field changed and all four screw fields hold
            ' a value. With one field still empty, nothing is selected.
            If (CurTBox.Name = "txt_SrTyp" Or CurTBox.Name = "txt_Kopfform" Or _
                    CurTBox.Name = "txt_dSr" Or CurTBox.Name = "txt_lSr") And _
               (txt_SrTyp.Text <> "" And txt_Kopfform.Text <> "" And txt_dSr.Text <> "" And txt_lSr.Text <> "") Then
                DerNode = MyTreeViewManagement.get_TreeNodeToBeSelected(txt_SrTyp.Text, txt_Kopfform.Text, txt_dSr.Text, txt_lSr.Text)
                If IsNothing(DerNode) = False Then
                    Call get_EingabeParameter()
                    DerNode.EnsureVisible()
                    Tree_VM.SelectedNode = DerNode

                    MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
                    ' The connector list for all screws is built once, then reused for every later
                    ' screw choice until a non-screw field resets CalculationDone.
                    If CalculationDone Then
                    Else
                        Me.Cursor = Cursors.WaitCursor
                        M14_Object.Nachweis_M14_ForAllScrews()
                        MyTreeViewManagement.SetConnectorList(Tree_VM, M14_Object.MyConnectorList)
                        PicSystemImage.Invalidate()
                        CalculationDone = True
                        Me.Cursor = Cursors.Default
                    End If

                    FastenerListID = MyTreeViewManagement.NodeList(Tree_VM.SelectedNode.Tag).FastenerListID
                    ' With ImgIndex 1 the info boxes are filled a second time, after the connector
                    ' list exists.
                    If M14_Object.MyConnectorList.ConnectorList(FastenerListID).ImgIndex = 1 Then
                        MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
                    End If
                Else
                    ' An entry with no matching tree node clears all four screw fields.
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If
            End If
        End If

        Call frmMainMDI.SET_ErrorProvider(CurTBox, CurTBox.ErrorNr)

        ' Any change outside the four screw fields invalidates the current fastener choice and the
        ' computed results.
        If CurTBox.Name <> "txt_dSr" And CurTBox.Name <> "txt_lSr" And CurTBox.Name <> "txt_SrTyp" And CurTBox.Name <> "txt_Kopfform" Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
        End If

        ' A GrpIndex of 0 marks a box that belongs to no input group, so no group status is
        ' updated.
        If CurTBox.GrpIndex <> 0 Then Call continueCheck(CurTBox.GrpIndex)

    End Sub
    Private Sub TBoxM14Leave(sender As System.Object, e As System.EventArgs)
        Dim CurTBox As MyControls.MyTextBox
        CurTBox = sender
        Call TextBoxVerwaltungObj.TextBoxesLeave(CurTBox)
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Each panel button encodes its status as ImageIndex = Val(Tag) when its group is valid and
    ''' Val(Tag) + 1 when not. With Tag "2", a valid group shows image 2 and an invalid one image 3.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        '________________________________________________________________________
        '***** Prüfung für den Continue-Switch ********************
        '________________________________________________________________________
        Dim ICheckFinish, ICheckNext As Boolean
        Dim n As Integer
        Dim DerBtn As Button
        Try
            ' A group number with no matching panel button makes the lookup fail, and the check is
            ' then skipped.
            DerBtn = ColOfPanelButtons(CurGrpindex - 1)
        Catch
            Exit Sub
        End Try

        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM14) = True Then
            DerBtn.ImageIndex = Val(DerBtn.Tag)
        Else
            DerBtn.ImageIndex = Val(DerBtn.Tag) + 1
        End If
        'Alle abgearbeitet?
        ICheckFinish = True
        ICheckNext = True
        ' An error on any of the first three panel buttons disables both btn_P04 and btn_P05.
        For n = 1 To 3
            DerBtn = ColOfPanelButtons(n - 1)
            If DerBtn.ImageIndex = Val(DerBtn.Tag) + 1 Then
                ICheckFinish = False : ICheckNext = False
                Exit For
            End If
        Next
        'Eingabe vorh. gleich Nachweis aktivieren
        DerBtn = ColOfPanelButtons(3)
        ' An error on the fourth panel button disables only btn_P05, so btn_P04 can still be used.
        If DerBtn.ImageIndex = Val(DerBtn.Tag) + 1 Then
            ICheckNext = False
        End If
        btn_P04.Enabled = ICheckFinish
        btn_P05.Enabled = ICheckNext
    End Sub
#End Region

#Region "Form-Events"
    Private Sub ShowSolutions()
        Dim DerGraphics As Graphics
        Dim RowTextCode As DataRow
        Dim tblTextCode As DataTable
        Dim SQL As String

        ' Results are drawn only while panel 5 is shown. A tree node must be selected, because its
        ' Tag picks the fastener whose output variables are built.
        If CurPanelNr <> 5 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        DerGraphics = Graphics.FromImage(SoluBMP)
        Call AusgabeTabulator.InitialisiereBITMAP(SoluBMP)
        Call AusgabeKonstruktor.OutputVariables.Clear()
        AusgabeKonstruktor.OutputVariables = M14_Object.OutputObj.OutputVariablesM14(M14_Object, MyTreeViewManagement.NodeList(Tree_VM.SelectedNode.Tag).FastenerListID)

        'Titel Einschalten
        SQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M14-D-DIN1052-08s';"
        ' Only the first row is read, so the text key must exist in Tab_TextCodeForOutput.
        tblTextCode = DBCommands.getDataTableFromDB(SQL, DBCom.ConProgrDB)
        ' Zeilen übertragen   (Datenzeile Objekt vom Typ Datarow)
        RowTextCode = tblTextCode.Rows(0)
        Dim Ausgabetext As String = RowTextCode.Item("TextCode")

        DerGraphics.Clear(PicErgebnis.BackColor)
        Call AusgabeFormelObj.SendOutputToDisplay(DerGraphics, Ausgabetext, BMPCollection, LogoBMP)
        DerGraphics.Dispose()
        PicErgebnis.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PicSystemImage_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim MyGraphics As System.Drawing.Graphics = e.Graphics

        Call GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(MyGraphics)
        Call AusgabeTabulator.InitialisiereDisplay(PicSystemImage)
        Call get_EingabeParameter()
        Dim IconNr As Integer

        Dim CheckLsr As Boolean
        ' CheckLsr is true only when a screw length is entered and a node is selected. Otherwise
        ' IconNr stays 0.
        If txt_lSr.Text = "" OrElse Tree_VM.SelectedNode Is Nothing Then
            CheckLsr = False
        Else
            CheckLsr = True
            ' The selected tree node's Tag indexes NodeList.
            IconNr = MyTreeViewManagement.NodeList(Tree_VM.SelectedNode.Tag).FastenerListID
        End If

        MyGraphics.Clear(System.Drawing.Color.FromName("Control"))
        ' The full sketch is drawn only when btn_P01 to btn_P03 all have an even ImageIndex.
        If btn_P01.ImageIndex Mod 2 = 0 And btn_P02.ImageIndex Mod 2 = 0 And btn_P03.ImageIndex Mod 2 = 0 Then
            Call M14_GrafikObj.PaintGraphikM14(MyGraphics, M14_Object, NameOfCurTBox, CheckLsr, True, IconNr, True)
        Else
            Call M14_GrafikObj.PaintGraphikM14(MyGraphics, M14_Object, NameOfCurTBox, CheckLsr, False, IconNr, False)
        End If
    End Sub

    Private Sub PicSystemImage_Resize(sender As System.Object, e As System.EventArgs) Handles PicSystemImage.Resize
        PicSystemImage.Invalidate()
    End Sub
#End Region

#Region "Weitere Prozeduren"

    Private Sub cbox_31_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbox_31.CheckedChanged
        Select Case cbox_31.Checked
            ' The checkbox state is mirrored into txt_vorgebohrt as 1 or 0.
            Case True : txt_vorgebohrt.Text = 1
            Case False : txt_vorgebohrt.Text = 0
        End Select
    End Sub
    Private Sub btnKLED_Click(sender As System.Object, e As System.EventArgs)
        Dim DerSender As Button
        Dim DerPoint As Point

        DerSender = sender
        ' The menu opens at the button's top right corner, in the button's own coordinates.
        DerPoint.X = DerSender.Width
        DerPoint.Y = 0
        frmMainMDI.ContextMenuEinwirkungen.Show(DerSender, DerPoint)
    End Sub
    Private Sub btnKLED_TextChanged(sender As System.Object, e As System.EventArgs)
        Dim DerSender As Button
        Dim TagParts() As String
        Dim DerElement As PrivatePropertiesContextMenuEinwirkungen

        DerSender = sender
        TagParts = Split(DerSender.Tag, "|")
        DerElement = Statik_DIN1052_Abs7_1_2_Tab4_Obj.get_EinwirkungByID(TagParts(0))
        ' The load-effect index and ListNr are stored only for a Tag with four fields. The tooltip
        ' is still set from field 2, so the Tag needs at least three fields.
        If UBound(TagParts) > 2 Then
            If DerSender.Name = "btn_31" Then
                ' btn_31 fills slot 1 and btn_32 fills slot 2 of StandardLoadEffectsIndexList.
                M14_Object.StandardLoadEffectsIndexList(1) = DerElement.EinwirkungID
                txt_btn31.Text = TagParts(3)
            Else
                M14_Object.StandardLoadEffectsIndexList(2) = DerElement.EinwirkungID
                txt_btn32.Text = TagParts(3)
            End If
        End If
        frmMainMDI.ToolTip.SetToolTip(DerSender, TagParts(2))
    End Sub

    ''' <summary>
    ''' Returns the LED field of the button's Tag. A Tag with no pipe, such as an empty one, gives
    ''' 1.
    ''' </summary>
    Private Function get_KLED_fromButton(ByVal CurBtn As Button) As Integer
        Dim RetValue As Integer = 1
        Dim TagString() As String

        TagString = Split(CurBtn.Tag, "|")
        If UBound(TagString) > 0 Then
            RetValue = TagString(1)
        Else
            Return 1
        End If
        Return RetValue
    End Function

#End Region

End Class

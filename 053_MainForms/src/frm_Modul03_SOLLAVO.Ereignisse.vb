' Event handlers and helpers of this input form keep the component group boxes, the error numbers
' of the text boxes, the fastener tree and the drawings in step with each other. A text change
' goes through TBoxM03TextChanged: it validates the box, applies the rules that link several
' fields and, once all four fastener boxes are filled, selects the matching tree node and runs the
' calculation for all screws once per input state (CalculationDone). Validation results end in
' continueCheck, which sets the status image of the group's panel button and enables or disables
' btn_P04 and btn_P05. PicSystemImage is redrawn by invalidation, using NameOfCurTBox, which Enter
' sets and Leave clears. ShowSolutions renders the result text onto SoluBMP.
Imports VMTreeVerwalten
Imports StatikM03
Imports GrafikGrundeinstellungen

Partial Public Class frm_Modul03_SOLLAVO
    Inherits System.Windows.Forms.Form

#Region "Globales Datenfeld"

#End Region

#Region "Zusätzliche Initialisierung des ParameterPanels zur Auswahl der Bauteile"

    ''' <summary>
    ''' Rebuilds the three component group boxes (grp21, grp22, grp23 with txt_t1, txt_t2, txt_tSt)
    ''' from the option buttons. FKLBauteil holds one digit per box that picks its caption from
    ''' ArrFKLT. ArrPosIndex holds 0 for the left slot, 1 for the right slot and 2 for hidden.
    ''' TextIndex holds one character for each of the two index labels.
    ''' </summary>
    Private Sub BauteileSetzen()

        Dim FKLBauteil As String, ArrFKLT() As String, TextIndex As String
        Dim ArrPosIndex(2) As Integer
        Dim i As Integer

        Dim ArrGrpBauteil() As GroupBox = New GroupBox() {grp21, grp22, grp23}
        Dim ArrTextBauteile() As MyControls.MyTextBox = New MyControls.MyTextBox() {txt_t1, txt_t2, txt_tSt}
        Dim ArrGrpT() As Label = New Label() {lab_t21index, lab_t22index}
        Dim pos(1) As Point

        ' The leading entry lets digits 1 to 6 address the six header labels directly. In every
        ' combination below, the digit 0 falls on the box whose position index is 2, so entry 0
        ' only ever goes to a hidden box.
        ArrFKLT = New String() {"", lab_t25head.Text, lab_t26head.Text, lab_t27head.Text, lab_t28head.Text, lab_t29head.Text, lab_t210head.Text}
        ' The two slots are left at (10,30) and right at (330,30); hidden boxes use neither.
        pos(0).X = 10 : pos(0).Y = 30 : pos(1).X = 330 : pos(1).Y = 30

        ' These captions and the texts of opt13/opt14 follow the opt11A mode; the loop below then
        ' sets the group captions again from FKLBauteil.
        If Me.opt11A.Checked = True Then
            grp21.Text = Me.lab_t29head.Text : grp22.Text = Me.lab_t25head.Text 'SSS->die Dicken ändern sich
            grp23.Text = Me.lab_t27head.Text : Me.opt13.Text = Me.lab_t11head.Text : Me.opt14.Text = Me.lab_t12head.Text
        Else
            grp21.Text = Me.lab_t210head.Text : grp22.Text = Me.lab_t26head.Text 'PPP->die Dicken ändern sich
            grp23.Text = Me.lab_t28head.Text : Me.opt13.Text = Me.lab_t13head.Text : Me.opt14.Text = Me.lab_t14head.Text
        End If

        ' Example: with opt11A, opt13 and opt12A checked, FKLBauteil is "510" and the positions
        ' are 0,1,2. grp21 gets ArrFKLT(5) (lab_t29head) on the left, grp22 gets ArrFKLT(1)
        ' (lab_t25head) on the right, and grp23 with txt_tSt is hidden.
        If Me.opt11A.Checked = True Then
            If Me.opt13.Checked = True Then
                ArrPosIndex(0) = 0 : ArrPosIndex(1) = 1 : ArrPosIndex(2) = 2
                If Me.opt12A.Checked = True Then
                    FKLBauteil = "510"
                Else
                    FKLBauteil = "560"
                End If
                TextIndex = "12"
            Else
                ArrPosIndex(0) = 2 : ArrPosIndex(1) = 1 : ArrPosIndex(2) = 0
                If Me.opt12A.Checked = True Then
                    FKLBauteil = "013"
                Else
                    FKLBauteil = "023"
                End If
                TextIndex = " 2"
            End If
        Else
            ' In this mode opt13 hides grp23, opt14 hides grp21 and the remaining case hides
            ' grp22; in opt11A mode, opt13 hides grp23 and otherwise grp21 is hidden.
            If Me.opt13.Checked = True Then
                ArrPosIndex(0) = 1 : ArrPosIndex(1) = 0 : ArrPosIndex(2) = 2
                FKLBauteil = "620"
                TextIndex = "21"
            ElseIf Me.opt14.Checked = True Then
                ArrPosIndex(0) = 2 : ArrPosIndex(1) = 0 : ArrPosIndex(2) = 1
                FKLBauteil = "024"
                TextIndex = " 1"
            Else
                ArrPosIndex(0) = 1 : ArrPosIndex(1) = 2 : ArrPosIndex(2) = 0
                FKLBauteil = "603"
                TextIndex = "2 "
            End If
        End If
        'Jetzt prüfen was kommt die Texte für Bauteil1, Bauteil2 und Bauteil St
        For i = 0 To 2
            ' Val(Mid(...)) turns the (i+1)-th digit of FKLBauteil into an index into ArrFKLT.
            ArrGrpBauteil(i).Text = ArrFKLT(CInt(Val(Mid(FKLBauteil, i + 1, 1))))
            ' Only the first two boxes have an index label; a blank character in TextIndex, as in
            ' " 2", puts a space into that label.
            If i <> 2 Then ArrGrpT(i).Text = Mid(TextIndex, i + 1, 1)
            ' A hidden box is emptied and its error number and error icon are reset, so its old
            ' value and error no longer show.
            If ArrPosIndex(i) = 2 Then 'Dann darf das Bauteil nicht eingeblendet werden(ist unwichtig)
                ArrGrpBauteil(i).Visible = False
                CType(ArrTextBauteile(i), TextBox).Text = ""
                ArrTextBauteile(i).ErrorNr = 0
                frmMainMDI.SET_ErrorProvider(ArrTextBauteile(i), 0)
            Else
                ArrGrpBauteil(i).Location = pos(ArrPosIndex(i)) : ArrGrpBauteil(i).Visible = True
                ' A visible box is validated again, because which boxes are shown depends on the
                ' options.
                TextBoxVerwaltungObj.Check_InputTextBox(ArrTextBauteile(i))
            End If
            ' Runs once for each of the three boxes, refreshing the status of txt_t1's group after
            ' each change.
            continueCheck(Me.txt_t1.GrpIndex)
        Next i
    End Sub
#End Region

#Region "Momentenaktualisierung"

    ''' <summary>
    ''' Handles both material combo boxes: any ComboBox not named dd_MatBauteil1 is treated as
    ''' component 2, and other senders are ignored. The chosen material reloads the FKL list of the
    ''' same component. Its SelectedIndex is stored as text in the matching text box, and -1 means
    ''' no selection.
    ''' </summary>
    Private Sub MatBauteil_Selected(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is ComboBox Then
            Dim CurBox As ComboBox = CType(sender, ComboBox)
            If CurBox.Name = "dd_MatBauteil1" Then 'Dann Bauteil1
                'Das Bauteil 1 wurde ausgewählt-> Dann alle Folgebauteile anpassen
                MaterialVerwObj.listeFKLInitialisieren(Me.dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CStr(CurBox.SelectedItem)), 1)
                Me.txt_MatBauteil1.Text = CurBox.SelectedIndex
            Else
                'Das Bauteil 2 wurde ausgewählt-> Dann alle Bauteile anpassen  
                MaterialVerwObj.listeFKLInitialisieren(Me.dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CStr(CurBox.SelectedItem)), 2)
                Me.txt_MatBauteil2.Text = CurBox.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as MatBauteil_Selected for the FKL combo boxes, but only the index is stored;
    ''' no list is reloaded.
    ''' </summary>
    Private Sub FKLBauteil_Selected(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is ComboBox Then
            Dim CurBox As ComboBox = CType(sender, ComboBox)
            If CurBox.Name = "dd_FKLBauteil1" Then 'Dann Bauteil1
                'Das Bauteil 1 wurde ausgewählt-> Dann alle Folgebauteile anpassen
                Me.txt_FKLBauteil1.Text = CurBox.SelectedIndex
            Else
                'Das Bauteil 2 wurde ausgewählt-> Dann alle Bauteile anpassen  
                Me.txt_FKLBauteil2.Text = CurBox.SelectedIndex
            End If
        End If
    End Sub

#End Region

#Region "TreeView_VM aktualisieren"

    ''' <summary>
    ''' Nodes with image index 1 or 3 empty the four fastener info boxes; any other node copies its
    ''' data into them. The picture is invalidated afterwards in both cases so the drawing follows
    ''' the selection.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect

        If Me.Tree_VM.SelectedNode.ImageIndex = 1 Or Me.Tree_VM.SelectedNode.ImageIndex = 3 Then
            'Dann stammt die Verbindung aus der Bauteilbibliothek
            Me.txt_dSr.Text = ""
            Me.txt_lSr.Text = ""
            Me.txt_Kopfform.Text = ""
            Me.txt_SrTyp.Text = ""
        Else
            Me.MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Me.Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, Me.CheckCurrentTextBox)
        End If
        Me.PicSystemImage.Invalidate()
    End Sub

#End Region

#Region "Allgemeine events"

    ''' <summary>
    ''' Below a form height of 650 the picture is fixed at 240; above that it follows the form,
    ''' leaving 410 for the rest. At 650 both rules give 240 (650 - 410), so there is no jump; a
    ''' form 800 high gives 390.
    ''' </summary>
    Private Sub frm_Modul03_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.Height < 650 Then
            Me.PicSystemImage.Height = 240
        Else
            Me.PicSystemImage.Height = Me.Height - 405 - 5
        End If
    End Sub

#End Region

#Region "TextBoxM03"

    ''' <summary>
    ''' NameOfCurTBox is passed to PaintGraphikM03 at the next paint, so invalidating after storing
    ''' it lets the drawing show the focused box.
    ''' </summary>
    Private Sub TBoxM03Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        Me.NameOfCurTBox = CType(sender, MyControls.MyTextBox).Name
        Me.PicSystemImage.Invalidate()
        Me.TextBoxVerwaltungObj.TextBoxesEnter(CurBox)
    End Sub

    ''' <summary>
    ''' Order of work: general validation by TextBoxesChange first, then form rules that add or
    ''' remove only their own error numbers (301, 302, 303), then the error icon, then the reset of
    ''' the fastener selection, and last the group status.
    ''' </summary>
    Private Sub TBoxM03TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        Dim RefCB As System.Windows.Forms.TreeNode, j As Integer
        Me.TextBoxVerwaltungObj.TextBoxesChange(CurBox)  'überprüfung der Texteingabe
        ' The field rules run only while CheckCurrentTextBox is True; the same flag is passed to
        ' set_SelectedTreeNodeIntoInfoBoxes.
        If Me.CheckCurrentTextBox = True Then
            If CurBox.InputTyp = MyControls.ENUMTextBoxInputTyp.Eingabe Then
                If CType(sender, MyControls.MyTextBox).Name = "txt_V_d" Or CType(sender, MyControls.MyTextBox).Name = "txt_N_d" Then
                    ' At least one of V_d and N_d must be non-zero, and since Val of empty text is
                    ' 0, two empty boxes also get 301. Each box gets 301 only if it has no other
                    ' error, and only 301 is removed again. The icons and groups of both boxes are
                    ' refreshed, because a change in one can clear the error in the other.
                    If Val(Me.txt_V_d.Text) = 0.0# And Val(Me.txt_N_d.Text) = 0.0# Then
                        If Me.txt_V_d.ErrorNr = 0 Then Me.txt_V_d.ErrorNr = 301
                        If Me.txt_N_d.ErrorNr = 0 Then Me.txt_N_d.ErrorNr = 301
                    Else
                        If Me.txt_V_d.ErrorNr = 301 Then Me.txt_V_d.ErrorNr = 0
                        If Me.txt_N_d.ErrorNr = 301 Then Me.txt_N_d.ErrorNr = 0
                    End If
                    Me.frmMainMDI.SET_ErrorProvider(Me.txt_N_d, Me.txt_N_d.ErrorNr) : Me.continueCheck(Me.txt_N_d.GrpIndex)
                    Me.frmMainMDI.SET_ErrorProvider(Me.txt_V_d, Me.txt_V_d.ErrorNr) : Me.continueCheck(Me.txt_V_d.GrpIndex)
                End If
                If CType(sender, MyControls.MyTextBox).Name = "txt_tSt" Then
                    ' With opt13 checked, an invalid txt_tSt is discarded: both statements after
                    ' Then belong to the single-line If, so text and error are reset together.
                    If Me.opt13.Checked = True Then
                        If Me.txt_tSt.ErrorNr <> 0 Then Me.txt_tSt.Text = "" : Me.txt_tSt.ErrorNr = 0
                    End If
                End If
                If CType(sender, MyControls.MyTextBox).Name = "txt_t1" Then
                    ' The material list index sets the bounds. For 7, 8 and 11, t1 below 0.8 gets
                    ' 302 (0.8 itself passes); for 9 and 10, t1 above 1.0 gets 303. Other
                    ' materials get neither check here.
                    Select Case Me.MaterialVerwObj.get_MaterialListIndex(CStr(Me.dd_MatBauteil1.SelectedItem)).Index
                        Case 7, 8, 11 'Dann muss t>0.8cm sein-> InitialisierungDefaultvalue="160 40 80 120 160"
                            If Val(Me.txt_t1.Text) < 0.8# Then
                                If Me.txt_t1.ErrorNr = 0 Then Me.txt_t1.ErrorNr = 302
                            Else
                                If Me.txt_t1.ErrorNr = 302 Then Me.txt_t1.ErrorNr = 0
                            End If
                        Case 9, 10 'Dann muss t<=1.0cm sein-> InitialisierungDefaultvalue="080 10 30 50 80"  
                            If Val(Me.txt_t1.Text) > 1.0# Then
                                If Me.txt_t1.ErrorNr = 0 Then Me.txt_t1.ErrorNr = 303
                            Else
                                If Me.txt_t1.ErrorNr = 303 Then Me.txt_t1.ErrorNr = 0
                            End If
                    End Select

                    ' With opt14 checked, an invalid t1 is discarded the same way as txt_tSt
                    ' above.
                    If Me.opt14.Checked = True Then
                        If Me.txt_t1.ErrorNr <> 0 Then Me.txt_t1.Text = "" : Me.txt_t1.ErrorNr = 0
                    End If
                    'Jetzt das Setztiefen Feld checken
                    '-----------------------------------------------------------------------
                    check_Setztiefe()
                End If
                ' With opt15 checked, an invalid t2 is discarded the same way.
                If CType(sender, MyControls.MyTextBox).Name = "txt_t2" Then
                    If Me.opt15.Checked = True Then
                        If Me.txt_t2.ErrorNr <> 0 Then Me.txt_t2.Text = "" : Me.txt_t2.ErrorNr = 0
                    End If
                End If
                '-----------------------------------------------------------------------
                'Jetzt das Setztiefen Feld checken
                check_Setztiefe()
            End If
            ' The four fastener boxes are handled regardless of InputTyp. A node is looked up only
            ' when all four are filled, and a combination without a matching node empties all
            ' four.
            If ((CType(sender, MyControls.MyTextBox).Name = "txt_SrTyp") Or (CType(sender, MyControls.MyTextBox).Name = "txt_Kopfform") Or (CType(sender, MyControls.MyTextBox).Name = "txt_dSr") Or (CType(sender, MyControls.MyTextBox).Name = "txt_lSr")) Then
                If Not (Me.txt_SrTyp.Text = "" Or Me.txt_Kopfform.Text = "" Or Me.txt_dSr.Text = "" Or Me.txt_lSr.Text = "") Then
                    RefCB = Me.MyTreeViewManagement.get_TreeNodeToBeSelected(Me.txt_SrTyp.Text, Me.txt_Kopfform.Text, Me.txt_dSr.Text, Me.txt_lSr.Text)
                    If IsNothing(RefCB) = False Then
                        get_EingabeParameter()
                        RefCB.EnsureVisible() : Me.Tree_VM.SelectedNode = RefCB 'Dann den Treeview aktualisieren
                        Me.MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Me.Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, Me.CheckCurrentTextBox)
                        ' The calculation for all screws runs once and is reused until a change in
                        ' another box resets CalculationDone further down; it also reloads the
                        ' connector list into the tree.
                        If Me.CalculationDone = False Then
                            Me.Cursor = Cursors.WaitCursor
                            Me.M03_Object.Nachweis_M03_ForAllScrews()
                            Me.MyTreeViewManagement.SetConnectorList(Me.Tree_VM, Me.M03_Object.MyConnectorList)
                            Me.PicSystemImage.Invalidate()
                            Me.CalculationDone = True : Me.Cursor = Cursors.Default
                        End If
                        ' The node's Tag indexes NodeList, whose FastenerListID indexes
                        ' ConnectorList. A connector with ImgIndex 1 has its data copied into the
                        ' info boxes again after the calculation.
                        j = Me.MyTreeViewManagement.NodeList(CInt(Me.Tree_VM.SelectedNode.Tag)).FastenerListID
                        If Me.M03_Object.MyConnectorList.ConnectorList(j).ImgIndex = 1 Then
                            Me.MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Me.Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, Me.CheckCurrentTextBox)
                        End If
                    Else 'Dann sind die Steuerelemente leer zu setzen
                        Me.txt_SrTyp.Text = "" : Me.txt_Kopfform.Text = ""
                        Me.txt_dSr.Text = "" : Me.txt_lSr.Text = ""
                    End If
                End If
            End If
        End If
        ' The icon uses the final error number, after all the rules above have run.
        Me.frmMainMDI.SET_ErrorProvider(CurBox, CurBox.ErrorNr)
        ' A change outside the four fastener boxes drops the fastener selection: the boxes are
        ' emptied, the tree collapses, and CalculationDone is reset so the next complete entry
        ' calculates again.
        If (CType(sender, MyControls.MyTextBox).Name <> "txt_dSr" And CType(sender, MyControls.MyTextBox).Name _
            <> "txt_lSr" And CType(sender, MyControls.MyTextBox).Name <> "txt_SrTyp" And _
            CType(sender, MyControls.MyTextBox).Name <> "txt_Kopfform") Then
            Me.txt_dSr.Text = "" : Me.txt_lSr.Text = "" : Me.txt_Kopfform.Text = ""
            Me.txt_SrTyp.Text = ""
            Me.Tree_VM.CollapseAll()
            Me.CalculationDone = False
        End If
        ' Boxes with group 0 are skipped; continueCheck also returns when no button exists at
        ' GrpIndex - 1.
        If CurBox.GrpIndex <> 0 Then Me.continueCheck(CurBox.GrpIndex)
    End Sub

    ''' <summary>
    ''' Finishes the box through TextBoxesLeave, clears the focused name used by the drawing and
    ''' redraws.
    ''' </summary>
    Private Sub TBoxM03Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        Me.TextBoxVerwaltungObj.TextBoxesLeave(CurBox)
        Me.NameOfCurTBox = ""
        Me.PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Sets the upper limit of txt_sVM from t1 in opt11A mode, otherwise from t2; it does nothing
    ''' when opt14 (in opt11A mode) or opt15 (otherwise) is checked. The limit is max(0, t - 0.975):
    ''' t = 4 gives 3.025, and any t up to 0.975 gives 0. txt_sVM is then validated against the new
    ''' limit even though its own text did not change.
    ''' </summary>
    Private Sub check_Setztiefe()
        If Me.opt11A.Checked = True Then
            If Me.opt14.Checked = True Then Exit Sub
            Me.txt_sVM.MaxDef = System.Math.Max(0.0#, Val(Me.txt_t1.Text) - 0.9750000000000001)
        Else
            If Me.opt15.Checked = True Then Exit Sub
            Me.txt_sVM.MaxDef = System.Math.Max(0.0#, Val(Me.txt_t2.Text) - 0.9750000000000001)
        End If

        Me.TextBoxVerwaltungObj.TextBoxesChange(Me.txt_sVM)
        Me.frmMainMDI.SET_ErrorProvider(Me.txt_sVM, Me.txt_sVM.ErrorNr) : Me.continueCheck(Me.txt_sVM.GrpIndex)
    End Sub
    ''' <summary>
    ''' The group's button is ColOfPanelButtons(CurGrpindex - 1); if that lookup throws, the method
    ''' returns without any change. Image 0 marks a complete group and image 1 an incomplete one.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim i As Integer, flg As Boolean, flg1 As Boolean
        Dim CurBSuche As Button

        Try
            CurBSuche = CType(Me.ColOfPanelButtons(CurGrpindex - 1), Button)
        Catch
            Exit Sub
        End Try
        'Dann die Textbox mit der dazugehörigen Control-Gruppe vergleichen
        If Me.TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, Me.ColOfMyControlInM03) = True Then
            CurBSuche.ImageIndex = 0
        Else
            CurBSuche.ImageIndex = 1
        End If
        'Dann die Panels durchchecken ob schon alle Angaben gemacht wurden
        '-----------------------------------------------------------------
        flg = True : flg1 = True
        ' btn_P04 needs buttons 1 to 3 free of image 1, and btn_P05 also needs button 4. For
        ' example, buttons 1 to 3 at 0 and button 4 at 1 enable only btn_P04. The current group's
        ' image is set above, so this scan sees its new state.
        For i = 1 To 3
            CurBSuche = CType(Me.ColOfPanelButtons(i - 1), Button)
            If CurBSuche.ImageIndex = 1 Then
                flg = False : flg1 = False : Exit For
            End If
        Next i
        CurBSuche = CType(Me.ColOfPanelButtons(3), Button)
        If CurBSuche.ImageIndex = 1 Then flg1 = False
        Me.btn_P04.Enabled = flg : Me.btn_P05.Enabled = flg1
    End Sub

#End Region

#Region "Public ShowSolutions"

    ''' <summary>
    ''' Works only while panel 5 is shown. The selected tree node must carry a numeric Tag, because
    ''' its fastener index chooses the output variables.
    ''' </summary>
    Private Sub ShowSolutions()
        Dim OutputString As String, RefCB As DataRow, RefDT As DataTable
        Dim SelectCommand As String
        If Me.CurPanelNr <> 5 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim btmGrf As Graphics = Graphics.FromImage(Me.SoluBMP)
        Ausgabe.AusgabeTabulator.InitialisiereBITMAP(Me.SoluBMP)

        'Jetzt für alle verbindungsmittel die Nachweise ausgeben
        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear() 'Die Liste löschen
        Ausgabe.AusgabeKonstruktor.OutputVariables = Me.M03_Object.OutputObj.OutputVariablesM03(Me.M03_Object, MyTreeViewManagement.NodeList(CInt(Me.Tree_VM.SelectedNode.Tag)).FastenerListID)
        'Dann den Text Ausgeben
        SelectCommand = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M03-D-DIN1052-08';"
        RefDT = MyDBCom.DBCommands.getDataTableFromDB(SelectCommand, DBCom.ConProgrDB)

        RefCB = RefDT.Rows(0)
        OutputString = CStr(RefCB("TextCode"))

        btmGrf.Clear(Me.PicErgebnis.BackColor)
        Me.AusgabeFormelObj.SendOutputToDisplay(btmGrf, OutputString, Me.BMPCollection, Me.LogoBMP)
        btmGrf.Dispose()

        ' Refresh repaints PicErgebnis at once instead of at the next paint cycle.
        Me.PicErgebnis.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Routinen, welche die Grafiken zeichnen"

    ''' <summary>
    ''' Draws the system picture onto PrintArea, prepared for CurSysBMP, using the same rules as
    ''' PicSystemImage_Paint. A filled txt_lSr counts as a selected fastener whose index is read
    ''' from the selected node; otherwise -1 is passed.
    ''' </summary>
    Private Sub PaintPicture()
        Dim IndexOfCurSelectedCB As Integer, flg As Boolean
        GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(Me.PrintArea)
        Ausgabe.AusgabeTabulator.InitialisierePrinterPicDisplay(CType(Me.CurSysBMP, Bitmap))

        Me.get_EingabeParameter() 'Dann alle Parameter aus dem Netzwerkobjekt holen
        If Me.txt_lSr.Text = "" Then
            flg = False : IndexOfCurSelectedCB = -1
        Else
            flg = True
            IndexOfCurSelectedCB = Me.MyTreeViewManagement.NodeList(CInt(Me.Tree_VM.SelectedNode.Tag)).FastenerListID 'Tag enthält den ArrayOfCB index
        End If
        Me.PrintArea.Clear(Color.FromName("Control"))
        ' Both flag arguments are True only when btn_P01 and btn_P02 both show image 0, and False
        ' in every other case.
        If Me.btn_P01.ImageIndex = 0 And Me.btn_P02.ImageIndex = 0 Then
            Me.M03_GrafikObj.PaintGraphikM03(Me.PrintArea, Me.M03_Object, Me.NameOfCurTBox, flg, True, IndexOfCurSelectedCB, True)
        Else 'Dann ist die Solu vorhanden
            Me.M03_GrafikObj.PaintGraphikM03(Me.PrintArea, Me.M03_Object, Me.NameOfCurTBox, flg, False, IndexOfCurSelectedCB, False)
        End If
    End Sub

    ''' <summary>
    ''' Screen version of PaintPicture: it draws on the paint event's Graphics. When no fastener is
    ''' selected, IndexOfCurSelectedCB keeps the Integer default 0, while flg is False.
    ''' </summary>
    Private Sub PicSystemImage_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim MyGraphic As Graphics = e.Graphics, flg As Boolean, IndexOfCurSelectedCB As Integer
        GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(MyGraphic)
        Ausgabe.AusgabeTabulator.InitialisiereDisplay(Me.PicSystemImage)

        Me.get_EingabeParameter() 'Dann alle Parameter aus dem Netzwerkobjekt holen
        'Jetzt anpassen, dass im Grafikmodul der Index des angeklickten Files übergeben werden kann.
        If Me.txt_lSr.Text = "" Then
            flg = False
        Else
            flg = True : IndexOfCurSelectedCB = Me.MyTreeViewManagement.NodeList(CInt(Me.Tree_VM.SelectedNode.Tag)).FastenerListID 'Tag enthält den ArrayOfCB index
        End If
        MyGraphic.Clear(Color.FromName("Control"))
        If Me.btn_P01.ImageIndex = 0 And Me.btn_P02.ImageIndex = 0 Then
            Me.M03_GrafikObj.PaintGraphikM03(MyGraphic, Me.M03_Object, Me.NameOfCurTBox, flg, True, IndexOfCurSelectedCB, True)
        Else 'Dann ist die Solu vorhanden
            Me.M03_GrafikObj.PaintGraphikM03(MyGraphic, Me.M03_Object, Me.NameOfCurTBox, flg, False, IndexOfCurSelectedCB, False)
        End If
    End Sub

    ''' <summary>
    ''' Invalidates the whole picture so it is drawn again at its new size, for example after
    ''' frm_Modul03_Resize changes its height.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        Me.PicSystemImage.Invalidate()
    End Sub

#End Region


End Class

Imports StatikM13.StatikM13_Berechnung
Imports StatikM13.StatikM13_Grafik
Imports DateiVerwaltung
Imports SteuerelementeVerwalten
Imports MaterialVerwalten
Imports MyDBCom.DBCommands
Imports System.Drawing.Drawing2D
Imports VMTreeVerwalten
Imports Ausgabe.AusgabeTabulator
Imports Ausgabe
Imports StatikM13.StatikM13_Ausgabe
Imports NormEinstellungen
Imports SteuerelementeIdentifizieren
Imports MyControls
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass

Partial Public Class frm_Modul13
    Inherits System.Windows.Forms.Form

#Region "Klassenvariablen"


#End Region

#Region "Controls"

#End Region

#Region "RadioButtons Procedures"

    Private Sub VarianteEinschraubWinkel_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' #########################################################################
        '   Festlegen der Einschraubwinkel betreffenden Parameter
        ' #########################################################################
        Dim CurTextBox As MyTextBox


        If TypeOf (sender) Is RadioButton Then
            ' Change State to CheckMe
            Dim CurRadioButton As RadioButton = sender
            ' The handler also runs for the button that became unchecked. Only the checked button
            ' writes its Name into the variant box.
            If CurRadioButton.Checked = True And CurRadioButton.Name <> txt_AlfaSrVar.Text Then
                txt_AlfaSrVar.Text = CurRadioButton.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(CurRadioButton)
            CurTextBox = txt_AlfaSr
            ' opt22C is the free-angle choice, so the angle box is opened and emptied for user
            ' input. For the other choices the radio button's Tag is written in as a fixed angle
            ' and the box is locked.
            If opt22C.Checked = True Then
                CurTextBox.Enabled = True
                CurTextBox.Text = ""
            Else
                CurTextBox.Enabled = False
                CurTextBox.Text = CurRadioButton.Tag
            End If
            PicSystemImage.Invalidate()
        End If

    End Sub

    Private Sub VarianteVMAbstand_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' #########################################################################
        '   Festlegen Einschraubabstand von Rand betreffenden Parameter
        ' #########################################################################

        If TypeOf (sender) Is RadioButton Then
            ' Change State to CheckMe
            Dim CurRadioButton As RadioButton = sender
            If CurRadioButton.Checked = True And CurRadioButton.Name <> txt_eSrVar.Text Then
                txt_eSrVar.Text = CurRadioButton.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(CurRadioButton)
        End If

    End Sub

    Private Sub VarianteEinschraubrichtung_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' #########################################################################
        '   Festlegen der Einschraubrichtung betreffenden Parameter
        ' #########################################################################

        If TypeOf (sender) Is RadioButton Then
            ' Change State to CheckMe
            Dim CurRadioButton As RadioButton = sender
            If CurRadioButton.Checked = True And CurRadioButton.Name <> txt_oprSrRichtung.Text Then
                txt_oprSrRichtung.Text = CurRadioButton.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(CurRadioButton)

        End If
        PicSystemImage.Invalidate()

    End Sub

    Private Sub BemessungsVariante_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' #########################################################################
        '   Festlegen der Bemessungsvariante betreffenden Parameter
        ' #########################################################################
        '   Input text box -> 31A
        '                  -> 31B

        Dim NeedInputG_Q_L As Boolean
        Dim NeedInputM_N_V As Boolean
        Dim NeedInputLef As Boolean

        If TypeOf (sender) Is RadioButton Then
            ' Change State to CheckMe
            Dim CurRadioButton As RadioButton = sender
            If CurRadioButton.Checked = True And CurRadioButton.Name <> txt_BemVar.Text Then
                txt_BemVar.Text = CurRadioButton.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(CurRadioButton)
            ' Variant 31A works from g, q and the system length, so the section forces and l_ef
            ' are emptied. The other variants empty g, q and LSys instead. Panel 31B with opt31B
            ' unchecked needs only l_ef, so Md, Vd and nd are emptied and disabled there.
            If opt31A.Checked = True Then
                ' Schnittgrößen sind nicht vorhanden, nach DIN 1052:08 10.6.6
                ' Für die Einschraubtiefe wird ein genauerer Nachweis geführt.
                panel31A.Visible = True
                panel31B.Visible = False
                NeedInputG_Q_L = True
                NeedInputM_N_V = False
                NeedInputLef = False
                txt_Md.Text = ""
                txt_Vd.Text = ""
                txt_nd.Text = ""
                txt_L_ef.Text = ""
            Else
                ' Schnittgrößen sind vorhanden, nach DIN 1052:08 10.6.4
                txt_g.Text = ""
                txt_q.Text = ""
                txt_LSys.Text = ""
                panel31A.Visible = False
                panel31B.Visible = True
                If opt31B.Checked = True Then
                    NeedInputG_Q_L = False
                    NeedInputM_N_V = True
                    NeedInputLef = True
                Else
                    txt_Md.Text = ""
                    txt_Vd.Text = ""
                    txt_nd.Text = ""
                    NeedInputG_Q_L = False
                    NeedInputM_N_V = False
                    NeedInputLef = True
                End If

            End If


            ' Every MustInput change is followed by a fresh check, so an error marker from the
            ' previous variant does not remain on a box that is no longer required.
            txt_g.MustInput = NeedInputG_Q_L
            Check_CurrentTextBox(txt_g)
            txt_q.MustInput = NeedInputG_Q_L
            Check_CurrentTextBox(txt_q)
            txt_LSys.MustInput = NeedInputG_Q_L
            Check_CurrentTextBox(txt_LSys)


            txt_Md.Enabled = NeedInputM_N_V
            txt_Md.MustInput = NeedInputM_N_V
            Check_CurrentTextBox(txt_Md)
            txt_Vd.Enabled = NeedInputM_N_V
            txt_Vd.MustInput = NeedInputM_N_V
            Check_CurrentTextBox(txt_Vd)
            txt_nd.Enabled = NeedInputM_N_V
            txt_nd.MustInput = NeedInputM_N_V
            Check_CurrentTextBox(txt_nd)

            txt_L_ef.MustInput = NeedInputLef
            Check_CurrentTextBox(txt_L_ef)

            ' Group 3 is re-evaluated because the set of required boxes has just changed.
            continueCheck(3)
            PicSystemImage.Invalidate()
        End If

    End Sub

    Private Sub Check_CurrentTextBox(ByVal TBox As MyTextBox)
        ' The box is checked first, so the error provider shows the ErrorNr from this check rather
        ' than an older one.
        TextBoxVerwaltungObj.Check_InputTextBox(TBox)
        frmMainMDI.SET_ErrorProvider(TBox, TBox.ErrorNr)
    End Sub

#End Region

#Region "Define Loacal Handlers"

    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        ' ##############################################################################
        '   Diese Sub geht alle Controls eines klickbaren Controls durch
        '   solange bis es alle Child Controls aller Child Controls durchgegangen ist
        '   Benötigt wird Sie um jeder Textbox einen individuellen LeaveEventHandler zuzuordnen um
        '   den Fehler festzulegen. Sofern kein Fehler vorliegt (ErrorNr=0) wird auch kein StatusAlert erstellt
        '   Die Textboxen können alle in einem Custemcontrol liegen, in einen Panel, GroupBox oder oder 
        ' ##############################################################################

        Dim CurTextBox As MyTextBox
        Dim ChildControl As Control

        ' Controls are walked depth first, so text boxes nested at any depth inside panels or
        ' group boxes get handlers. Calling this twice for the same control would attach each
        ' handler twice and add the box to ColOfMyControlInM13 twice.
        If CurControl.Controls.Count <> 0 Then
            For Each ChildControl In CurControl.Controls
                ' Gehe alle Controls durch
                ' Wenn das Control weitere ChildControls bestitzt dann
                DEFINE_LokalHandler(ChildControl)
            Next
        End If

        ' Eventhandler zuweisen, falls das Control eine MyTextBox ist

        If TypeOf (CurControl) Is MyTextBox Then
            CurTextBox = CurControl
            AddHandler CurTextBox.Enter, New System.EventHandler(AddressOf TBoxM13Enter)
            AddHandler CurTextBox.TextChanged, New System.EventHandler(AddressOf TBoxM13TextChanged)
            AddHandler CurTextBox.Leave, New System.EventHandler(AddressOf TBoxM13Leave)
            ColOfMyControlInM13.Add(CurTextBox)
        End If

    End Sub

#End Region

#Region "Handle Combo box Procedures"

    Private Sub MatBauteil_Selected(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is ComboBox Then
            Dim CurComoBox As ComboBox = sender
            ' Any combo box not named dd_MatBauteil1 is treated as member 2.
            If CurComoBox.Name = "dd_MatBauteil1" Then
                ' Festlegung MatBauteil1
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CurComoBox.SelectedItem), 1)
                ' The selected index is stored as text so that the material choice passes through
                ' the same text-box checks as typed input.
                txt_MatBauteil1.Text = CurComoBox.SelectedIndex
            Else
                ' Festlegen MatBauteil2
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CurComoBox.SelectedItem), 2)
                txt_MatBauteil2.Text = CurComoBox.SelectedIndex
            End If
        End If
    End Sub

    Private Sub FKLBauteil_Selected(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is ComboBox Then
            Dim CurComoBox As ComboBox = sender
            If CurComoBox.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = CurComoBox.SelectedIndex
            Else
                txt_FKLBauteil2.Text = CurComoBox.SelectedIndex
            End If

        End If
    End Sub

#End Region

#Region "TreeView"

    ''' <summary>
    ''' Programmatic changes made while CheckCurrentTextBox is False do not copy node data into the
    ''' boxes.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        ' ########################################################################################
        '   Wenn ein neuer Anker ausgewählt ist übertrage die Werte
        ' ########################################################################################
        If CheckCurrentTextBox = False Then Exit Sub
        '   Prüfen ob das ausgewählte Element ein Screw, Mutter Part ist ( ImageIndex = 3)
        If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            ' markierte Elemente sind Mutter, Unterlegscheiben, Nägel, Stifte, Dübels, 
            '   Clear alle Boxen und gehe raus
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
        Else
            VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
        End If
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' LastMovedTreeNode holds the node that was under the pointer at the last move, so the tooltip is only
    ''' rebuilt when the pointer reaches a different node.
    ''' </summary>
    Private LastMovedTreeNode As TreeNode
    Private Sub tree_VM_MouseMove(ByVal sender As System.Object, _
                       ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove

        '   If tree node change, set new tooltiptext

        Dim CurNode As System.Windows.Forms.TreeNode
        Dim ScrCurIndex As Integer

        CurNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(MousePosition))

        If IsNothing(CurNode) Then
            ' CurNode point to nothing
            If CurNode Is LastMovedTreeNode Then
                Exit Sub
            Else
                ' Moving over empty tree space stores Nothing. Returning to the same node
                ' afterwards therefore sets its tooltip again.
                LastMovedTreeNode = CurNode
            End If
        Else
            ' Curnode points to a spezific treenode
            If CurNode Is LastMovedTreeNode Then
                ' Still there
                Exit Sub
            End If
            '   Node has been changed
            If IsNumeric(CurNode.Tag) Then
                ScrCurIndex = CurNode.Tag
                If VM_TreeVerwaltenClass.SrListe(ScrCurIndex).ToolTipText <> "" Then
                    frmMainMDI.ToolTip.SetToolTip(Tree_VM, VM_TreeVerwaltenClass.SrListe(ScrCurIndex).ToolTipText)
                Else
                    frmMainMDI.ToolTip.RemoveAll()
                End If
                LastMovedTreeNode = CurNode

            Else
                frmMainMDI.ToolTip.RemoveAll()
            End If
        End If

    End Sub

#End Region

#Region "Handle Form Events"


    Private Sub frm_Modul13_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' ############################################################
        '   MainPicture Größe ändern
        ' ############################################################

        PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        PicSystemImage.Height = Math.Max(355, Me.ClientSize.Height - 270)
        MainPanelM13.Top = PicSystemImage.Height
        PicSystemImage.Invalidate()
    End Sub

#End Region

#Region "Handle Events TextBox"

    Private Sub TBoxM13Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurTextBox As MyTextBox

        '   Enter Procedure -> <TBoxM13Enter>
        CurTextBox = sender
        NameOfCurTBox = CurTextBox.Name
        PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(CurTextBox)


    End Sub

    Private Sub TBoxM13TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurTextBox As MyTextBox
        Dim InputTyp As Integer
        Dim CurNode As TreeNode
        Dim TempCheck As Boolean
        Dim CurSrIndex As Integer

        '   Changed Procedure -> <TBoxM13TextChanged>
        CurTextBox = sender
        TextBoxVerwaltungObj.TextBoxesChange(CurTextBox)

        ' CheckCurrentTextBox is False while this form writes text itself, so programmatic changes
        ' skip the screw lookup and the calculation.
        If CheckCurrentTextBox = True Then
            ' Check if a single click
            InputTyp = CurTextBox.InputTyp
            If InputTyp = inpTyp.SingleClick Then

            End If
            If CurTextBox.Name = "txt_Kopfform" Then
                ' Wandle Text um
                TempCheck = CheckCurrentTextBox
                CheckCurrentTextBox = False
                CurTextBox.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(CurTextBox.Text)
                CheckCurrentTextBox = TempCheck

            End If
            ' The screw lookup runs only when one of the four screw boxes changed and all four
            ' hold a value. A partly filled selection leaves the tree and the results unchanged.
            If (CurTextBox.Name = "txt_SrTyp" Or CurTextBox.Name = "txt_Kopfform" Or _
            CurTextBox.Name = "txt_dSr" Or CurTextBox.Name = "txt_lSr") And _
            Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then
                CurNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                If IsNothing(CurNode) = False Then
                    get_EingabeParameter()
                    CurNode.EnsureVisible()
                    Tree_VM.SelectedNode = CurNode
                    '  Berechne alle Anker
                    If CalculationDone = False Then
                        Cursor = Cursors.WaitCursor
                        StatikM_Berechnung_Obj.Nachweis_M13_ForAllScrews(NachweisM13, ModulInitialisierenClass.CurCalModul.Key)
                        PicSystemImage.Invalidate()
                        CalculationDone = True
                        Cursor = Cursors.Default
                    End If
                    '   Mache den treeView zum aktuellsten
                    CurSrIndex = Tree_VM.SelectedNode.Tag
                    StatikM_Berechnung_Obj.Nachweis_M13_SelectedScrew(VM_TreeVerwaltenClass.SrListe(CurSrIndex), NachweisM13, ModulInitialisierenClass.CurCalModul.Key)
                    PicSystemImage.Invalidate()
                Else
                    ' When no tree node matches the entered screw data, all four boxes are
                    ' emptied. The resulting TextChanged calls fail the all-filled test and end
                    ' there.
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If
            End If
        End If
        frmMainMDI.SET_ErrorProvider(CurTextBox, CurTextBox.ErrorNr)
        '   First Clear all data, falls was geändert 
        If Not (CurTextBox.Name = "txt_dSr" Or CurTextBox.Name = "txt_lSr" Or CurTextBox.Name = "txt_SrTyp" _
           Or CurTextBox.Name = "txt_Kopfform") Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
        End If
        ' GrpIndex 0 marks a box that belongs to no panel group, so no panel button is
        ' re-evaluated for it.
        If CurTextBox.GrpIndex <> 0 Then
            continueCheck(CurTextBox.GrpIndex)
        End If

    End Sub

    Private Sub TBoxM13Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurTextBox As MyTextBox

        '   Changed Procedure -> <TBoxM13Leave>
        CurTextBox = sender
        TextBoxVerwaltungObj.TextBoxesLeave(CurTextBox)
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()

    End Sub

#End Region

#Region "Handle Radio Button On Panels"

    ''' <summary>
    ''' Panel buttons encode their state in ImageIndex relative to Val(Tag): Tag - 1 when the group
    ''' is complete and checked, Tag when it is complete but not checked, and Tag + 1 when the group
    ''' has invalid input. The checks below compare against Tag + 1 only, so any other value counts
    ''' as usable.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        ' #################################################################################################
        ' prüfen ob alle MyControls innerhalb eines GruppenIndex ok sind
        '   wenn ja wird der Radio Button Checked angehakt und das nächste Panel freigegeben.
        '   Wenn nicht dann werden alle Panel mit einem höherwertigen Panel auf invalid
        '   geschaltet
        ' ##################################################################################################
        Dim CurButton As RadioButton
        Dim EnablePanelNext2 As Boolean
        Dim EnablePanelNext3 As Boolean

        Dim CPanelM As Integer

        ' A group index with no matching panel button, including 0 or a negative value, raises in
        ' Item and leaves the buttons unchanged.
        Try
            CurButton = ColOfPanelButtons.Item(CurGrpindex - 1)
        Catch
            Exit Sub
        End Try
        '   Alles ok im grpIndex1 ? 
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM13) = True Then
            ' grpIndex1 sind ok 
            If FIRM = "TORDETRO" Or (FIRM = "MELLENIA" Or FIRM = "VELRETIX") And Not CurButton.Checked Then
                ' Bei diesen Ankern -> Button ist nur aktiv, falls alle Einträge ok sind. Er ist nicht checked
                '   und ImageIndex ist kleiner als der Tag Property
                CurButton.ImageIndex = Val(CurButton.Tag)
            Else
                CurButton.ImageIndex = Val(CurButton.Tag) - 1
            End If
        Else
            ' grpIndex1 sind nicht ok 
            CurButton.ImageIndex = Val(CurButton.Tag) + 1
        End If
        '   Teste alle Vorgänger 1. und 2. Kreis ob einer disabled ist
        EnablePanelNext2 = True
        EnablePanelNext3 = True
        ' If any of the first three groups is invalid, neither btn_P04 nor btn_P05 can be
        ' selected. If only the fourth group is invalid, just btn_P05 is blocked.
        For CPanelM = 1 To 3
            CurButton = ColOfPanelButtons.Item(CPanelM - 1)
            If CurButton.ImageIndex = Val(CurButton.Tag) + 1 Then
                ' Auf Grund einer Neueingabe ist erster oder der zweite Kreis ausgeschaltet worden 
                '   Exit sub und disable die folgenden Panels
                EnablePanelNext2 = False
                EnablePanelNext3 = False
                Exit For
            End If
        Next
        '
        '   Falls der Nachweis mit dem erst nachweisfreien Flankierendendurchmesser ok ist dann Disable den
        '       Nachweis mit dem nachfolgenden Flankierendendurchmesser 


        CurButton = ColOfPanelButtons.Item(3)
        If CurButton.ImageIndex = Val(CurButton.Tag) + 1 Then EnablePanelNext3 = False

        btn_P04.Enabled = EnablePanelNext2
        btn_P05.Enabled = EnablePanelNext3

    End Sub

#End Region

#Region "Handle Solutions"

    Private Sub ShowSolutions()

        ' Results are drawn only while panel 5 is the current panel.
        If CurPanelNr <> 5 Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Dim g As Graphics = Graphics.FromImage(SoluBMP)
        InitialisiereBITMAP(SoluBMP)
        ' A tree node must be selected here, because its Tag is passed as the screw index.
        StatikM_Ausgabe_Obj.set_OutputVariablesM13(NachweisM13, Tree_VM.SelectedNode.Tag, ModulInitialisierenClass.CurCalModul.Key)
        Dim dt As DataTable
        Dim dr As DataRow
        Dim SQL As String
        ' Every norm other than DIN 1052:2008-12 uses the Eurocode text layout.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            SQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M13-D-DIN1052-08';"
        Else
            SQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M13-D-EC';"
        End If

        dt = getDataTableFromDB(SQL, DBCom.ConProgrDB)
        ' The output text is read from the first row, so the table must contain the requested
        ' TextKey.
        dr = dt.Rows(0)
        Dim OutputString As String = dr("TextCode")

        g.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(g, OutputString, BMPCollection, LogoBMP)
        g.Dispose()
        PicErgebnis.Refresh()
        Cursor = Cursors.Default

    End Sub

#End Region

#Region "Handle SystemGrafik"
    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        ' ##############################################################################
        ' ##############################################################################
        Dim g As Graphics = e.Graphics
        ModulGrafikInitialisieren(g)
        InitialisiereDisplay(PicSystemImage)
        ' Input parameters are read again on every repaint, so the sketch always shows the current
        ' box contents.
        get_EingabeParameter()
        Dim CurValueToShow As Boolean
        Dim CurSrIndex As Integer
        ' Without a screw length or a selected node, no screw values are drawn and CurSrIndex
        ' stays 0.
        If txt_lSr.Text = "" Or IsNothing(Tree_VM.SelectedNode) Then
            CurValueToShow = False
        Else
            CurValueToShow = True
            CurSrIndex = Tree_VM.SelectedNode.Tag
        End If

        g.Clear(Color.FromName("Control"))
        ' If either of the first two groups is invalid, the sketch is drawn with both flag
        ' arguments set to False.
        If Not (btn_P01.ImageIndex = CInt(btn_P01.Tag) + 1 Or btn_P02.ImageIndex = CInt(btn_P02.Tag) + 1) Then
            ' if both condition there always the same then grahp shall be displayed 
            '       always with the lower Dsf
            StatikM_Grafik_Obj.PaintGraphikM13(g, NachweisM13, NameOfCurTBox, CurValueToShow, True, CurSrIndex, True, ModulInitialisierenClass.CurCalModul.Key, False)
        Else
            StatikM_Grafik_Obj.PaintGraphikM13(g, NachweisM13, NameOfCurTBox, CurValueToShow, False, CurSrIndex, False, ModulInitialisierenClass.CurCalModul.Key, False)
        End If


    End Sub

    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        PicSystemImage.Invalidate()
    End Sub

#End Region

#Region "Handle Move Mouse unt set Background to colored , when Mouse moves away"
    Private Sub btn_MouseMove(ByVal sender As System.Object, _
                    ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim CurPanelButton As RadioButton = sender

        '   Falls das mouseMoveEvent schon auf oldbutton vorkommt dann exit Sub oldbutton = currentbutton
        '   ansonsten  
        '       if oldButton  is not checked then if Checked = True then back color = FlatButtonColorDown else
        '                                                if Checked = false then -> System.Control
        '       paint actual Currentbutton color on movingButtonColor() ( button.backcolor = outerrandcolor)
        If CurPanelButton Is OldButton Then
            Exit Sub
        End If

        ' The previously hovered button gets back its resting colour: ActivatedButtonColor if
        ' checked, the system control colour if not.
        If Not IsNothing(OldButton) Then
            If OldButton.Checked = False Then
                OldButton.BackColor = System.Drawing.SystemColors.Control()
            Else
                OldButton.BackColor = ActivatedButtonColor
            End If
        End If
        ' A checked button keeps its activated colour while hovered.
        If CurPanelButton.Checked = False Then
            CurPanelButton.BackColor = MovingButtonColor
        End If

        OldButton = CurPanelButton

    End Sub

    Private Sub btn_MouseLeave(ByVal sender As System.Object, _
                ByVal e As System.EventArgs)

        '   als colors "Control", wenn alte Control not is nothing und ist nicht checked
        '          als colors FlatButtonColorDown wenn 
        If IsNothing(OldButton) Then Exit Sub
        If OldButton.Checked = False Then
            OldButton.BackColor = System.Drawing.SystemColors.Control()
        Else
            OldButton.BackColor = ActivatedButtonColor
        End If
        ' OldButton is cleared so that re-entering the same button repaints its hover colour.
        OldButton = Nothing


    End Sub

#End Region

End Class

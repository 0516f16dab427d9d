' Event handlers for one part of the form: radio buttons, text boxes, the fastener tree, the panel
' buttons and the result display. Each option-group handler writes the name of the checked button
' into a matching text box, updates the dependent controls and then calls
' RadioButtonsVerwalten.RadioButtonCheckedChanced. Text-box events are attached at run time by
' DEFINE_LokalHandler, which also fills ColOfMyControlInM01. TBoxM01TextChanged then validates the
' entry, updates M01_Object and calls continueCheck, which sets the state icons of the panel
' buttons and enables btn_P05 and btn_P06. The shared state CalculationDone decides when
' Nachweis_M01_ForAllScrews runs again.
Imports MyControls
Imports MyDBCom
Imports SteuerelementeVerwalten

Partial Public Class frm_Modul01_SOLLAVO
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies the roof angle (txt_DN), the height (txt_HueNN) and the zone (the Tag of the checked
    ''' button in grp32) into M01_Object.SchneeLastParameter, then has it calculate sk. Val reads
    ''' only the leading number of the text, so an empty or non-numeric box gives 0.
    ''' </summary>
    Private Sub get_ParameterSchnee()

        Dim SchneeLastPara As StatikDIN1055.Statik_DIN1055_T5Iso
        SchneeLastPara = M01_Object.SchneeLastParameter

        With SchneeLastPara.DF_1
            .ALFA_Grad = Val(txt_DN.Text)
            .Schneefanggitter = False
        End With

        SchneeLastPara.A = Val(txt_HueNN.Text)
        ' Zone takes the Tag of the checked button. The value "0" is later tested in
        ' TBoxM01TextChanged to decide whether sk is calculated or read from txt_s.
        SchneeLastPara.Zone = RadioButtonsVerwalten.SelectedRadioButton(Me.grp32).Tag

        M01_Object.SchneeLastParameter.get_Schneelast_DIN1055T5_2005()

    End Sub

#Region "Routinen für Parameter Änderung"

    Private Sub optDachform_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            ' CheckedChanged fires for the button being cleared as well as the one being checked,
            ' so only the checked button's name is written. The comparison avoids setting the same
            ' text again, which would raise TextChanged.
            If MyRButtonControl.Checked And txt_optDach.Text <> MyRButtonControl.Name Then txt_optDach.Text = MyRButtonControl.Name
            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)
        End If

    End Sub

    Private Sub dd_Standort_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_Standort.SelectedIndexChanged
        ' SelectedIndex is stored as text. It is -1 when nothing is selected.
        txt_ddOrt.Text = dd_Standort.SelectedIndex
        ' The wind pressure is rewritten only when a button other than opt_WLZ0 is checked; with
        ' opt_WLZ0 the value is typed by hand.
        If Not opt_WLZ0.Checked Then Staudruck_Schreiben()

    End Sub

    Private Sub optHuNN_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            If MyRButtonControl.Checked And txt_optHNN.Text <> MyRButtonControl.Name Then txt_optHNN.Text = MyRButtonControl.Name
            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)
        End If


    End Sub

    Private Sub optWLZ_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            If MyRButtonControl.Checked And txt_optWLZ.Text <> MyRButtonControl.Name Then txt_optWLZ.Text = MyRButtonControl.Name

            ' Tag 0 means the location list is not used: the combo box is emptied and locked, and
            ' txt_qWind becomes a required manual entry. Any other Tag loads the list and clears
            ' and frees txt_qWind.
            If CInt(MyRButtonControl.Tag) = 0 Then
                dd_Standort.Items.Clear()
                dd_Standort.Enabled = False

                txt_qWind.Enabled = True
                txt_qWind.MustInput = True

            Else
                dd_Standort.Enabled = True

                txt_qWind.Enabled = False
                txt_qWind.Text = ""
                txt_qWind.MustInput = False

                ' The list key is taken from ListeStandortSituation at position Tag - 1, with "0"
                ' appended. For Tag 2, element 1 is used.
                ComboBoxVerwalten.set_ListContent(dd_Standort, ListeStandortSituation(CInt(MyRButtonControl.Tag) - 1) & "0")
            End If

            If Not opt_WLZ0.Checked Then Staudruck_Schreiben()

            ' MustInput and Enabled of txt_qWind have just changed, so the box is checked again
            ' and its error marker is redrawn from the new ErrorNr.
            TextBoxVerwaltungObj.TextBoxesChange(txt_qWind)
            frmMainMDI.SET_ErrorProvider(txt_qWind, txt_qWind.ErrorNr)

            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)
        End If


    End Sub

    Private Sub optEigenlast_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            If MyRButtonControl.Checked And txt_optg.Text <> MyRButtonControl.Name Then txt_optg.Text = MyRButtonControl.Name

            Dim Temp_Text, Temp_Wert As String
            Dim Enable As Boolean

            ' opt_g4 means free input: both boxes are cleared and unlocked. Every other button
            ' supplies the description from its own caption and the value from its Tag, and both
            ' boxes are locked.
            If MyRButtonControl.Name = "opt_g4" Then
                Temp_Text = ""
                Temp_Wert = ""
                Enable = True
            Else
                Temp_Text = MyRButtonControl.Text
                ' Mid from position 17 drops the first 16 characters of the caption. For example,
                ' a 20-character caption leaves its last 4 characters.
                Temp_Text = Mid(Temp_Text, 17)
                Temp_Wert = CStr(MyRButtonControl.Tag)
                Enable = False
            End If

            txt_gText.Text = Temp_Text
            txt_gText.Enabled = Enable

            txt_g.Text = Temp_Wert
            txt_g.Enabled = Enable

            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)
        End If

    End Sub

    Private Sub optSchneelast_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            If MyRButtonControl.Checked And txt_opts.Text <> MyRButtonControl.Name Then txt_opts.Text = MyRButtonControl.Name

            Dim Temp_Text As String
            Dim Enable As Boolean

            ' opt_s6 means a manual load in txt_s. For the other buttons sk is recalculated from
            ' the current snow parameters and shown read-only.
            If MyRButtonControl.Name = "opt_s6" Then
                Temp_Text = ""
                Enable = True
            Else
                get_ParameterSchnee()
                ' sk is scaled by 1E7 and rounded to a whole number for display. For example, sk =
                ' 8.5E-05 shows as "850". TBoxM01TextChanged divides by the same factor when
                ' reading it back.
                Temp_Text = (1.0E+07F * M01_Object.SchneeLastParameter.sk).ToString("0")
                Enable = False
            End If

            txt_s.Text = Temp_Text
            txt_s.Enabled = Enable

            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)
            txt_Zusatz.Text = ""

        End If

    End Sub

    Private Sub optDaemmstoff_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            If MyRButtonControl.Checked And txt_opt4.Text <> MyRButtonControl.Name Then txt_opt4.Text = MyRButtonControl.Name

            ' If opt42 was checked while it is disabled, the choice falls back to opt41 and
            ' nothing else is done in this call.
            If MyRButtonControl.Name = "opt42" And opt42.Enabled = False Then opt41.Checked = True : Exit Sub

            Dim MyImage As System.Drawing.Bitmap
            Dim Enable As Boolean

            If opt41.Checked Then
                'Dämmung nicht vorhanden

                Enable = False

                txt_E_Dae.Text = ""
                txt_Sig10.Text = ""

                ' The boxes are emptied and their error numbers are reset so that the group check
                ' in continueCheck does not count them.
                txt_E_Dae.ErrorNr = 0
                txt_Sig10.ErrorNr = 0

                ' Without insulation only opt_Mat1GL remains allowed, so a checked opt_Mat2GL or
                ' opt_Mat3GL is moved back to it before both are disabled.
                If opt_Mat2GL.Checked = True Or opt_Mat3GL.Checked = True Then
                    opt_Mat1GL.Checked = True
                End If

                opt_Mat2GL.Enabled = False
                opt_Mat3GL.Enabled = False

                MyImage = CType(picbox_V1B.Image, Bitmap) ' Zeichnungsvariante mit freistehender GL ohne Dämmung

            Else
                'Dämmung unter GL angeordnet

                Enable = True

                ' With insulation the two boxes are active again, so their current text is
                ' re-validated to restore the correct ErrorNr.
                TextBoxVerwaltungObj.Check_InputTextBox(txt_E_Dae)
                TextBoxVerwaltungObj.Check_InputTextBox(txt_Sig10)

                opt_Mat2GL.Enabled = True
                opt_Mat3GL.Enabled = True

                MyImage = CType(picbox_V2B.Image, Bitmap) ' Zeichnungsvariante mit freistehender GL

                opt51A.Checked = True

            End If

            ' The opt51 buttons are enabled exactly when the insulation boxes are disabled, and
            ' the reverse.
            If Enable Then
                opt51A.Enabled = False
                opt51B.Enabled = False
                opt51C.Enabled = False
            Else
                opt51A.Enabled = True
                opt51B.Enabled = True
                opt51C.Enabled = True
            End If

            txt_E_Dae.Enabled = Enable
            txt_Sig10.Enabled = Enable

            frmMainMDI.SET_ErrorProvider(txt_E_Dae, txt_E_Dae.ErrorNr)
            frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr)
            ' Both boxes belong to the group of txt_E_Dae, so a single group check updates the
            ' panel button state.
            continueCheck(txt_E_Dae.GrpIndex)

            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)

            Dim F_Y, F_X As Single

            ' The width and height ratios of the picture box to the chosen drawing are compared,
            ' and the smaller ratio is used for both. For example, a 300x200 box with a 600x200
            ' image gives 0.5 and 1.0, so both become 0.5 and the size is 300x100.
            F_Y = CSng(Me.PicSystemImage.Width / MyImage.Width)
            F_X = CSng(Me.PicSystemImage.Height / MyImage.Height)

            If F_Y < F_X Then
                F_X = F_Y
            Else
                F_Y = F_X
            End If

            Dim SysImage As Size
            SysImage.Width = CInt(F_Y * MyImage.Width)
            SysImage.Height = CInt(F_X * MyImage.Height)

        End If

    End Sub

    Private Sub optMatGL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            If MyRButtonControl.Checked And txt_optGLMat.Text <> MyRButtonControl.Name Then txt_optGLMat.Text = MyRButtonControl.Name

            ' Each material shows only its own sub-panel. The hidden panels have their selection
            ' reset to their first option (opt_GL11, opt_GL21, opt_GL31), so a hidden choice does
            ' not remain set.
            If opt_Mat1GL.Checked = True Then
                ' Holz

                P_GL_OSB.Visible = False

                opt_GL21.Checked = True

                P_GL_P7.Visible = False

                opt_GL31.Checked = True

                P_GL_NH.Visible = True

                ' Setting Checked to True on a button that is already checked raises no
                ' CheckedChanged, so in that case only the font of the selected control is
                ' refreshed directly.
                If opt_GL11.Checked = True Then
                    RadioButtonsVerwalten.set_FontSelectedControl(opt_GL11, True)
                Else
                    opt_GL11.Checked = True
                End If

            ElseIf opt_Mat2GL.Checked = True Then
                ' OSB

                P_GL_NH.Visible = False

                opt_GL11.Checked = True

                P_GL_P7.Visible = False
                opt_GL31.Checked = True

                P_GL_OSB.Visible = True

                If opt_GL21.Checked = True Then
                    RadioButtonsVerwalten.set_FontSelectedControl(opt_GL21, True)
                Else
                    opt_GL21.Checked = True
                End If


            Else
                ' Stahlblechverkleidung

                P_GL_NH.Visible = False

                opt_GL11.Checked = True

                P_GL_OSB.Visible = False

                opt_GL21.Checked = True

                P_GL_P7.Visible = True

                If opt_GL31.Checked = True Then
                    RadioButtonsVerwalten.set_FontSelectedControl(opt_GL31, True)
                Else
                    opt_GL31.Checked = True
                End If

            End If

            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)

        End If

    End Sub

    Private Sub optGL1_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            If MyRButtonControl.Checked And txt_optGL1.Text <> MyRButtonControl.Name Then txt_optGL1.Text = MyRButtonControl.Name
            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)

            Dim MinMaxText As String
            MinMaxText = CStr(MyRButtonControl.Tag)

            ' The Tag is read by position: characters 1–3 give the height and characters 5–7 the
            ' width, each divided by 10. The fourth character is skipped. A Tag such as "120x060"
            ' yields hGL 12.0 and bGL 6.0.
            txt_bGL.Text = (Val(Mid(MinMaxText, 5, 3)) / 10).ToString("0.0")
            txt_hGL.Text = (Val(Mid(MinMaxText, 1, 3)) / 10).ToString("0.0")

        End If


    End Sub

    Private Sub optGL2_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            If MyRButtonControl.Checked And txt_optGL2.Text <> MyRButtonControl.Name Then txt_optGL2.Text = MyRButtonControl.Name
            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)
        End If

    End Sub

    Private Sub optGL3_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim MyRButtonControl As RadioButton = CType(sender, RadioButton)
            If MyRButtonControl.Checked And txt_optGL3.Text <> MyRButtonControl.Name Then txt_optGL3.Text = MyRButtonControl.Name
            RadioButtonsVerwalten.RadioButtonCheckedChanced(MyRButtonControl)
        End If

    End Sub

#End Region

#Region "Definiere TexBox-Handler"

    ''' <summary>
    ''' Walks the control tree depth-first, visiting child controls before testing the control
    ''' itself. Every MyTextBox found gets the Enter, TextChanged and Leave handlers and is added to
    ''' ColOfMyControlInM01, the collection that continueCheck passes to check_IfIndexGrpIsOK.
    ''' Calling this twice on the same controls would attach the handlers twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)

        Dim TBox As MyTextBox

        If CurControl.Controls.Count <> 0 Then
            Dim kControl As Control
            For Each kControl In CurControl.Controls()
                DEFINE_LokalHandler(kControl)
            Next
        End If

        If TypeOf (CurControl) Is MyTextBox Then

            TBox = CType(CurControl, MyTextBox)
            AddHandler TBox.Enter, AddressOf TBoxM01Enter
            AddHandler TBox.TextChanged, AddressOf TBoxM01TextChanged
            AddHandler TBox.Leave, AddressOf TBoxM01Leave

            ColOfMyControlInM01.Add(TBox)

        End If

    End Sub

#End Region

#Region "Routines für Systemgrafik"

    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect

        ' Node selection is ignored while CheckCurrentTextBox is False.
        If CheckCurrentTextBox = False Then Exit Sub

        'Node ist nicht gefüllt
        If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""

        Else
            ' For other nodes the four info boxes are filled from the node. This raises
            ' TextChanged on those boxes.
            MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)

        End If

        PicSystemImage.Invalidate()

    End Sub

    Private Sub tree_VM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove

        ' The static v holds the last node for which the tooltip was handled, so the tooltip is
        ' set or removed only when the pointer moves onto a different node.
        Dim NodeAtPoint As TreeNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(System.Windows.Forms.Control.MousePosition))
        Static v As TreeNode

        If IsNothing(NodeAtPoint) Then

            If Not NodeAtPoint Is v Then
                v = NodeAtPoint
            End If

        Else

            If Not NodeAtPoint Is v Then
                ' A numeric node Tag is an index into NodeList, whose FastenerListID in turn
                ' indexes ConnectorList. A connector with empty ToolTipText clears all tooltips.
                If IsNumeric(NodeAtPoint.Tag) Then
                    Dim ConnectorIndex As Integer
                    ConnectorIndex = MyTreeViewManagement.NodeList(CInt(NodeAtPoint.Tag)).FastenerListID
                    If M01_Object.MyConnectorList.ConnectorList(ConnectorIndex).ToolTipText <> "" Then
                        frmMainMDI.ToolTip.SetToolTip(Tree_VM, M01_Object.MyConnectorList.ConnectorList(ConnectorIndex).ToolTipText)
                    Else
                        frmMainMDI.ToolTip.RemoveAll()
                    End If
                    v = NodeAtPoint
                Else
                    frmMainMDI.ToolTip.RemoveAll()
                End If
            End If

        End If
    End Sub

    Private Sub frm_Modul01_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Below a form height of 650 the drawing stays 240 high. From 650 on it is the form height
        ' minus 410, so the two rules meet at 240. For example, a height of 800 gives 390.
        If Me.Height < 650 Then
            Me.PicSystemImage.Height = 240
        Else
            Me.PicSystemImage.Height = Me.Height - 405 - 5
        End If
    End Sub

    Private Sub TBoxM01Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurControl As MyControls.MyTextBox
        CurControl = CType(sender, MyTextBox)

        ' NameOfCurTBox holds the focused box's name until TBoxM01Leave clears it. The system
        ' drawing is repainted each time a box gains focus.
        NameOfCurTBox = CurControl.Name
        Me.PicSystemImage.Invalidate()

        TextBoxVerwaltungObj.TextBoxesEnter(CurControl)

    End Sub

    Private Sub TBoxM01TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurControl As MyControls.MyTextBox
        CurControl = CType(sender, MyTextBox)

        ' txt_Pakete bypasses the generic change handling. Its value is processed further down.
        If CurControl.Name <> "txt_Pakete" Then
            TextBoxVerwaltungObj.TextBoxesChange(CurControl)
        End If

        ' This guard comes after TextBoxesChange, so the generic check still runs while
        ' CheckCurrentTextBox is False, but the rest of this handler does not.
        If CheckCurrentTextBox = False Then Exit Sub

        If CurControl.InputTyp = 0 Then

            If CurControl.Name = "txt_HueNN" Or CurControl.Name = "txt_s" Then
                Dim Enabled As Boolean
                ' When a zone is selected, sk is recalculated and written back to txt_s, scaled by
                ' 1E7. With Zone "0", the typed txt_s is read back instead: "850" gives sk =
                ' 8.5E-05.
                If M01_Object.SchneeLastParameter.Zone <> "0" Then
                    get_ParameterSchnee()
                    M01_Object.SchneeLastParameter.get_Schneelast_DIN1055T5_2005()
                    txt_s.Text = (1.0E+07 * M01_Object.SchneeLastParameter.sk).ToString("0")
                Else
                    M01_Object.SchneeLastParameter.sk = CSng(Val(txt_s.Text) / 1.0E+07)

                End If
                ' Heights above 1500 force the manual option opt_s6 and lock opt_s1 to opt_s5. An
                ' empty txt_s then gets ErrorNr 101 so that its group is marked incomplete.
                If Val(txt_HueNN.Text) > 1500 Then
                    opt_s6.Checked = True
                    If txt_s.Text = "" Then
                        txt_s.ErrorNr = 101
                        frmMainMDI.SET_ErrorProvider(txt_s, txt_s.ErrorNr)
                        continueCheck(txt_s.GrpIndex)
                    End If
                    Enabled = False

                Else
                    Enabled = True
                End If
                opt_s1.Enabled = Enabled
                opt_s2.Enabled = Enabled
                opt_s3.Enabled = Enabled
                opt_s4.Enabled = Enabled
                opt_s5.Enabled = Enabled
            End If

            If CurControl.Name = "txt_optHoehe" Then
                If Not opt_WLZ0.Checked Then Staudruck_Schreiben()
            End If

            If CurControl.Name = "txt_E_Dae" Then
                If opt41.Checked = True Then
                    txt_E_Dae.ErrorNr = 0
                    frmMainMDI.SET_ErrorProvider(txt_E_Dae, txt_E_Dae.ErrorNr)
                    continueCheck(txt_E_Dae.GrpIndex)
                End If
            End If

            If CurControl.Name = "txt_Sig10" Then
                If opt41.Checked = True Then CurControl.Text = ""
                ' With opt42, a value below 0.05 in an otherwise valid box is flagged with ErrorNr
                ' 2. With opt41 the box is emptied and its error is cleared.
                If opt42.Checked = True And txt_Sig10.ErrorNr = 0 And Val(txt_Sig10.Text) < 0.05 Then txt_Sig10.ErrorNr = 2 : frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr) : continueCheck(txt_Sig10.GrpIndex)
                If opt41.Checked = True Then txt_Sig10.ErrorNr = 0 : frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr) : continueCheck(txt_Sig10.GrpIndex)
            End If
            If opt41.Checked = True And CurControl.Name = "txt_E_Dae" Then CurControl.Text = ""

            If CurControl.Name = "txt_Pakete" Then
                ' Val followed by CInt rounds to a whole number. For example, "3.6" becomes 4. The
                ' result is also stored as an output variable under "nPakete".
                M01_Object.nPakete = CInt(Val(txt_Pakete.Text))
                Ausgabe.AusgabeKonstruktor.OutputVariables("nPakete") = M01_Object.nPakete.ToString("0")
            End If

            If CurControl.Name = "txt_lSp" Then
                ' The entry in txt_lSp becomes the upper limit for txt_lGL, so txt_lGL is
                ' re-validated and its group re-checked right away.
                txt_lGL.MaxDef = Val(txt_lSp.Text)
                TextBoxVerwaltungObj.Check_InputTextBox(txt_lGL)
                frmMainMDI.SET_ErrorProvider(txt_lGL, txt_lGL.ErrorNr)
                continueCheck(txt_lGL.GrpIndex)
            End If

        Else
            get_TextEingabeParameter()
        End If

        ' The tree is searched only once all four fastener boxes are filled. If no node matches,
        ' all four are cleared. Those clears raise this handler again, but with a box now empty
        ' the search is skipped, so the clearing does not repeat without end.
        If CurControl.Name = "txt_SrTyp" Or CurControl.Name = "txt_Kopfform" Or CurControl.Name = "txt_dSr" Or CurControl.Name = "txt_lSr" Then

            If txt_SrTyp.Text <> "" And txt_Kopfform.Text <> "" And txt_dSr.Text <> "" And txt_lSr.Text <> "" Then

                Dim myNode As TreeNode
                myNode = MyTreeViewManagement.get_TreeNodeToBeSelected(txt_SrTyp.Text, txt_Kopfform.Text, txt_dSr.Text, txt_lSr.Text)
                If Not IsNothing(myNode) Then
                    get_EingabeParameter()
                    myNode.EnsureVisible()
                    Tree_VM.SelectedNode = myNode
                    MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)

                    ' The full calculation for all screws runs only once until CalculationDone is
                    ' reset. Afterwards the tree is rebuilt from the connector list and the
                    ' drawing is repainted.
                    If CalculationDone = False Then
                        Me.Cursor = Cursors.WaitCursor
                        M01_Object.Nachweis_M01_ForAllScrews()
                        MyTreeViewManagement.SetConnectorList(Tree_VM, M01_Object.MyConnectorList)
                        PicSystemImage.Invalidate()
                        CalculationDone = True
                        Me.Cursor = Cursors.Default
                    End If

                    Dim ConnectorIndex As Integer
                    ConnectorIndex = MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID

                    ' A connector whose ImgIndex is 1 has its info boxes refilled from the
                    ' selected node after the calculation.
                    If M01_Object.MyConnectorList.ConnectorList(ConnectorIndex).ImgIndex = 1 Then
                        MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
                    End If

                Else
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If
            End If
        End If


        ' Boxes with InputTyp 2 get no error marker update here.
        If CurControl.InputTyp <> 2 Then
            frmMainMDI.SET_ErrorProvider(CurControl, CurControl.ErrorNr)
        End If

        ' Any other edit invalidates the current fastener result: the fastener boxes are cleared,
        ' the tree is collapsed and CalculationDone is reset, so the next complete fastener
        ' selection triggers a new calculation. InputTyp 1 boxes, txt_Pakete and the four fastener
        ' boxes are exempt.
        If Not (CurControl.InputTyp = 1 Or CurControl.Name = "txt_Pakete" Or CurControl.Name = "txt_dSr" Or CurControl.Name = "txt_lSr" Or CurControl.Name = "txt_SrTyp" Or CurControl.Name = "txt_Kopfform") Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
        End If

        ' GrpIndex 0 marks a box that belongs to no panel group.
        If CurControl.GrpIndex <> 0 Then
            continueCheck(CurControl.GrpIndex)
        End If


    End Sub

    Private Sub TBoxM01Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurControl As MyControls.MyTextBox
        CurControl = CType(sender, MyTextBox)

        TextBoxVerwaltungObj.TextBoxesLeave(CurControl)
        NameOfCurTBox = ""

    End Sub

    ''' <summary>
    ''' Group numbers are 1-based indexes into ColOfPanelButtons. A number with no matching button
    ''' ends the method in the Catch block. ImageIndex 1 marks a group with errors and 0 a group
    ''' without.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)

        Dim CurButton As Button
        Dim NotFinished As Boolean
        Dim NotOKAll As Boolean
        Try
            CurButton = CType(ColOfPanelButtons(CurGrpindex - 1), Button)
        Catch
            Exit Sub
        End Try

        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM01) Then
            CurButton.ImageIndex = 0
        Else
            CurButton.ImageIndex = 1
        End If

        NotFinished = True
        NotOKAll = True

        Dim i As Integer
        ' btn_P05 is enabled only when none of the first four group buttons shows ImageIndex 1.
        ' btn_P06 also requires the fifth button to be free of errors. For example, if only the
        ' fifth button shows 1, btn_P05 is enabled and btn_P06 is not.
        For i = 1 To 4
            CurButton = CType(ColOfPanelButtons(i - 1), Button)
            If CurButton.ImageIndex = 1 Then
                NotFinished = False
                NotOKAll = False
                Exit For
            End If
        Next

        CurButton = CType(ColOfPanelButtons(4), Button)
        If CurButton.ImageIndex = 1 Then
            NotOKAll = False
        End If

        Me.btn_P05.Enabled = NotFinished
        Me.btn_P06.Enabled = NotOKAll


    End Sub

#End Region

    Private Sub ShowSolutions()
        ' Output is drawn only while panel 6 is the current panel.
        If CurPanelNr <> 6 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim ImageGrafik As Graphics = Graphics.FromImage(SoluBMP)


        Ausgabe.AusgabeTabulator.InitialisiereBITMAP(SoluBMP)

        ' The output variables are rebuilt for the connector behind the selected tree node. This
        ' needs a selected node with a numeric Tag.
        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()
        Ausgabe.AusgabeKonstruktor.OutputVariables = M01_Object.OutputObj.OutputVariablesM01(M01_Object, MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID)

        Dim SQLString, TextCode As String
        Dim DRow As DataRow

        Dim MyTable As DataTable
        ' The output template is read from the program database by a fixed key. Its text code is
        ' taken from the first returned row.
        SQLString = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M01-D-DIN1052-08';"
        MyTable = DBCommands.getDataTableFromDB(SQLString, DBCom.ConProgrDB)
        DRow = MyTable.Rows(0)
        TextCode = CStr(DRow("TextCode"))

        ImageGrafik.Clear(PicErgebnis.BackColor)

        ' The layout is drawn into SoluBMP through ImageGrafik, which is then disposed. Refresh
        ' repaints PicErgebnis at once.
        AusgabeFormelObj.SendOutputToDisplay(ImageGrafik, TextCode, BMPCollection, LogoBMP)
        ImageGrafik.Dispose()

        Me.PicErgebnis.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize

    End Sub
End Class

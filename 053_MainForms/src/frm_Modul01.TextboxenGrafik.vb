' Handles the interactive side of this calculation form: tree tooltips, layout on resize, text-box
' enter/change/leave handling, status icons on the panel buttons, and painting of the system
' sketch, roof projection and result bitmap. Text changes flow through TBoxM01TextChanged, which
' updates dependent fields (wind pressure, snow load, area), rechecks the box's input group
' through continueCheck, and clears the screw selection whenever a non-screw input changes. Once
' all four screw fields are filled and a matching tree node exists, the calculation for all screws
' runs, and CalculationDone keeps it from rerunning until another input resets it. The paint
' handler rereads the input parameters on every repaint, so invalidating PicSystemImage is how
' changes reach the sketch.
Imports System.Math
Imports MyControls
Imports Form_DIN1055
Imports NormEinstellungen
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports VMTreeVerwalten
Imports Ausgabe.AusgabeTabulator
Imports StatikM01.StatikM01_Grafik
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass

Partial Public Class frm_Modul01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the tooltip text of the screw-list entry whose index is stored in the hovered node's
    ''' Tag. The static variable remembers the last node, so the tooltip is only set again when the
    ''' mouse moves onto a different node.
    ''' </summary>
    Private Sub tree_VM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove

        Dim TmpNode As System.Windows.Forms.TreeNode, TagNr As Integer
        Static CurTreeNodeWithMouseOverEvent As System.Windows.Forms.TreeNode

        TmpNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(Control.MousePosition))

        If IsNothing(TmpNode) Then
            If Not TmpNode Is CurTreeNodeWithMouseOverEvent Then
                CurTreeNodeWithMouseOverEvent = TmpNode
            End If
        Else
            If Not TmpNode Is CurTreeNodeWithMouseOverEvent Then
                ' Nodes with a non-numeric Tag clear the tooltip but are not remembered, so
                ' RemoveAll runs again on every mouse move over them.
                If IsNumeric(TmpNode.Tag) Then
                    TagNr = CInt(TmpNode.Tag)
                    If VM_TreeVerwaltenClass.SrListe(TagNr).ToolTipText <> "" Then
                        frmMainMDI.ToolTip.SetToolTip(Tree_VM, VM_TreeVerwaltenClass.SrListe(TagNr).ToolTipText)
                    Else
                        frmMainMDI.ToolTip.RemoveAll()
                    End If
                    CurTreeNodeWithMouseOverEvent = TmpNode
                Else
                    frmMainMDI.ToolTip.RemoveAll()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the sketch at least 765 by 355 pixels and leaves 270 pixels of client height for the
    ''' main panel, which sits directly below it. A 1000x700 client gives a 1000x430 sketch with the
    ''' panel top at 430, and a 600x500 client gives 765x355.
    ''' </summary>
    Private Sub frm_Modul01_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Me.PicSystemImage.Width = Math.Max(765, ClientSize.Width)
        Me.PicSystemImage.Height = Math.Max(355, ClientSize.Height - 270)
        Me.MainPanelM01.Top = Me.PicSystemImage.Height
        Me.PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' NameOfCurTBox is passed to PaintGraphikM01 during painting, so the invalidation makes the
    ''' sketch reflect the focused box.
    ''' </summary>
    Private Sub TBoxM01Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurTB As MyTextBox = CType(sender, MyTextBox)
        NameOfCurTBox = CurTB.Name

        PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(CurTB)

    End Sub

    Private Sub TBoxM01TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurTB As MyTextBox = CType(sender, MyTextBox)

        ' txt_Pakete bypasses the generic change handling and is read directly further down.
        If CurTB.Name <> txt_Pakete.Name Then
            TextBoxVerwaltungObj.TextBoxesChange(CurTB)
        End If

        If CheckCurrentTextBox = True Then

            If CurTB.InputTyp = eInputTyp.Einzelwert Then

                If CurTB.Name = txt_HueNN.Name Or CurTB.Name = txt_optHoehe.Name Then
                    qWind_schreiben()
                End If

                If CurTB.Name = txt_HueNN.Name Or CurTB.Name = txt_s.Name Then

                    ' With a snow zone other than "0", sk is derived and written into txt_s scaled
                    ' by 10,000,000. In zone "0", the typed value is read back with the inverse
                    ' scale. For example, typing 65 stores sk = 0.0000065.
                    If NachweisM01.Berechnung.Schnee.Zone <> "0" Then

                        get_ParameterSchnee()
                        txt_s.Text = (10000000 * NachweisM01.Berechnung.Schnee.sk).ToString("0")

                    Else
                        NachweisM01.Berechnung.Schnee.sk = ValSng(txt_s.Text) / 10000000
                    End If
                End If

                ' For two specific FIRM values, txt_A is the span length times the eave length,
                ' doubled when opt24 is checked. Lengths 5 and 10 give 100 with opt24 checked and
                ' 50 without it.
                If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                    If CurTB.Name = txt_lSp.Name Or CurTB.Name = txt_lTraufe.Name Then
                        If opt24.Checked = True Then
                            txt_A.Text = KommaInPunkt((ValSng(txt_lSp.Text) * 2 * ValSng(txt_lTraufe.Text)).ToString(txt_A.Format))
                        Else
                            txt_A.Text = KommaInPunkt((ValSng(txt_lSp.Text) * 1 * ValSng(txt_lTraufe.Text)).ToString(txt_A.Format))
                        End If
                    End If
                End If

                ' With opt41 checked, any error on txt_E_Dae is cleared and its group is
                ' rechecked. The text itself is emptied further down.
                If CurTB.Name = txt_E_Dae.Name Then
                    If opt41.Checked = True Then
                        txt_E_Dae.ErrorNr = 0
                        frmMainMDI.SET_ErrorProvider(txt_E_Dae, txt_E_Dae.ErrorNr)
                        continueCheck(txt_E_Dae.GrpIndex)
                    End If
                End If

                If CurTB.Name = txt_Sig10.Name Then
                    If opt41.Checked Then
                        CurTB.Text = ""
                    End If

                    ' Sig10 min
                    If (FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX") And opt42.Checked And _
                                txt_Sig10.ErrorNr = 0 And ValSng(txt_Sig10.Text) < 0.05 Then

                        txt_Sig10.ErrorNr = 2
                        frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr)
                        continueCheck(txt_Sig10.GrpIndex)
                    End If

                    If opt41.Checked = True Then
                        txt_Sig10.ErrorNr = 0
                        frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr)
                        continueCheck(txt_Sig10.GrpIndex)
                    End If
                End If

                ' Emptying the text raises TextChanged again for the same box. That nested call
                ' then sees an empty value.
                If opt41.Checked And CurTB.Name = txt_E_Dae.Name Then
                    CurTB.Text = ""

                End If

                If CurTB.Name = txt_Pakete.Name Then

                    ' Val returns 0 for non-numeric text, so an invalid entry sets nPakete to 0 in
                    ' both the result and the output variable.
                    NachweisM01.nPakete = CInt(Val(txt_Pakete.Text))
                    Ausgabe.AusgabeKonstruktor.OutputVariables.Item("nPakete") = NachweisM01.nPakete.ToString("0")

                End If

                If CurTB.Name = txt_bGL.Name Then
                    If CurTB.Text = "" And opt_GL15.Checked = False Then
                        CurTB.Text = CType(Val(Mid(CType(SelectedRadioButton(P_GL_NH).Tag, String), 1, 3)), String)
                    End If
                End If

                If CurTB.Name = txt_hGL.Name Then
                    If CurTB.Text = "" And opt_GL15.Checked = False Then
                        CurTB.Text = CType(Val(Mid(CType(SelectedRadioButton(P_GL_NH).Tag, String), 5, 3)), String)
                    End If
                End If

                ' The wind pressure is only recomputed while it is still zero and wind zone option
                ' opt_WLZ0 is not selected.
                If CurTB.Name = txt_qWind.Name Then
                    If Not opt_WLZ0.Checked And ValSng(txt_qWind.Text) = 0 Then
                        qWind_schreiben()
                    End If
                End If

                If CurTB.Name = txt_vb0.Name Then
                    If Not opt_WLZ0.Checked Then
                        qWind_schreiben()
                    End If
                End If

            Else

                ' Boxes that are not single values (list inputs) trigger a full reread of the text
                ' input parameters instead of the per-box rules above.
                get_TextEingabeParameter()

            End If

            ' The head-form text is translated with checking switched off, so the TextChanged
            ' raised by this assignment skips the dependent logic. The previous flag value is
            ' restored rather than forced to True.
            If CurTB.Name = txt_Kopfform.Name Then
                Dim tmpBool As Boolean = CheckCurrentTextBox
                CheckCurrentTextBox = False
                CurTB.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(CurTB.Text)
                CheckCurrentTextBox = tmpBool
            End If

            ' The tree is only searched when one of the four screw fields changed and all four are
            ' filled.
            If (CurTB.Name = txt_SrTyp.Name Or CurTB.Name = txt_Kopfform.Name Or CurTB.Name = txt_dSr.Name Or CurTB.Name = txt_lSr.Name) _
                                And Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then

                Dim TmpNode As System.Windows.Forms.TreeNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected _
                                (Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)

                If Not IsNothing(TmpNode) Then
                    TmpNode.EnsureVisible()
                    Tree_VM.SelectedNode = TmpNode

                    ' The calculation runs once per complete screw input. CalculationDone is reset
                    ' below whenever any other input changes.
                    If CalculationDone = False Then

                        Cursor = Cursors.WaitCursor

                        ' The input is refreshed first because the calculation works on
                        ' NachweisM01, whose Eingabe this assignment replaces.
                        NachweisM01.Eingabe = get_EingabeParameter()

                        StatikM_Berechnung_Obj.Nachweis_M01_ForAllScrews(NachweisM01, ModulInitialisierenClass.CurCalModul.CurForm.Top, ModulInitialisierenClass.CurCalModul.CurForm.Left, "")

                        CalculationDone = True
                        VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)

                        Cursor = Cursors.Default
                    End If
                Else
                    ' If no node matches, all four screw fields are cleared. These boxes are in
                    ' the exclusion list below, so the nested TextChanged calls do not reset the
                    ' tree again.
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If


            End If

        End If

        If CurTB.InputTyp <> eInputTyp.Kombiliste Then
            frmMainMDI.SET_ErrorProvider(CurTB, CurTB.ErrorNr)
        End If

        ' A change in any box other than combo lists, the package count and the four screw fields
        ' invalidates the chosen screw. The screw fields are emptied, the tree is collapsed and
        ' the calculation is marked to run again.
        If Not (CurTB.InputTyp = eInputTyp.Comboliste Or CurTB.Name = txt_Pakete.Name Or _
                    CurTB.Name = txt_dSr.Name Or CurTB.Name = txt_lSr.Name Or CurTB.Name = txt_SrTyp.Name Or _
                    CurTB.Name = txt_Kopfform.Name) Then

            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False

        End If

        ' GrpIndex 0 means the box belongs to no checked group.
        If Not CurTB.GrpIndex = 0 Then
            continueCheck(CurTB.GrpIndex)
        End If

        PicSystemImage.Invalidate()

    End Sub

    Private Sub TBoxM01Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurTB As MyTextBox = CType(sender, MyTextBox)
        ' Clearing NameOfCurTBox means later repaints are drawn without reference to a focused
        ' box.
        TextBoxVerwaltungObj.TextBoxesLeave(CurTB)
        NameOfCurTBox = ""

    End Sub

    ''' <summary>
    ''' The group's button is ColOfPanelButtons(CurGrpindex - 1). An index with no button ends the
    ''' method silently. Each button's Tag is a base image index, and Tag + 1 marks a group with
    ''' errors.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)

        Dim countRb As Integer, rb As System.Windows.Forms.RadioButton

        Try
            rb = DirectCast(ColOfPanelButtons(CurGrpindex - 1), System.Windows.Forms.RadioButton)
        Catch
            Exit Sub
        End Try

        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM01) Then

            ' And binds tighter than Or here. The condition holds for the first FIRM value, or for
            ' either of the other two when the button is unchecked; those cases show image Tag,
            ' and all others show Tag - 1.
            If FIRM = "TORDETRO" Or (FIRM = "MELLENIA" Or FIRM = "VELRETIX") And rb.Checked = False Then
                rb.ImageIndex = Val(rb.Tag)
            Else
                rb.ImageIndex = Val(rb.Tag) - 1
            End If

        Else
            rb.ImageIndex = Val(rb.Tag) + 1

        End If

        '#### Umkehrschluß wird gemacht, 
        '### in der Eingabe wird festgestellt, ob .ImageIndex = Val(Tag) +1, 
        '### wenn nicht bleibt P06 aktiviert
        Dim AktStatusP05 As Boolean = True
        Dim AktStatusP06 As Boolean = True

        ' P05 requires the first four groups to be error-free. P06 additionally requires the fifth
        ' button (index 4) to be error-free. An error only in group five leaves P05 enabled and
        ' P06 disabled.
        For countRb = 1 To 4

            rb = DirectCast(ColOfPanelButtons(countRb - 1), System.Windows.Forms.RadioButton)

            If rb.ImageIndex = Val(rb.Tag) + 1 Then
                AktStatusP05 = False
                AktStatusP06 = False
                Exit For
            End If

        Next

        rb = DirectCast(ColOfPanelButtons(4), System.Windows.Forms.RadioButton)

        If rb.ImageIndex = Val(rb.Tag) + 1 Then
            AktStatusP06 = False
        End If

        btn_P05.Enabled = AktStatusP05
        btn_P06.Enabled = AktStatusP06

    End Sub

    ''' <summary>
    ''' Only renders while panel 6 is current. Tree_VM.SelectedNode must be set, because its Tag is
    ''' read for the output variables.
    ''' </summary>
    Private Sub ShowSolutions()
        If CurPanelNr <> 6 Then Exit Sub

        Cursor = Cursors.WaitCursor

        Dim G = Graphics.FromImage(SoluBMP)
        InitialisiereBITMAP(SoluBMP)

        StatikM_Ausgabe_Obj.set_OutputVariablesM01(NachweisM01, Tree_VM.SelectedNode.Tag, ProjekteVerwaltenOberklasse.CurProject.ProjectName)

        ' The header text code comes from the program database. An empty result throws at Rows(0).
        Dim CurTopText As String = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M01-D-DIN1052-08';"
        Dim Table = MyDBCom.DBCommands.getDataTableFromDB(CurTopText, DBCom.ConProgrDB)
        Dim DeckRow As DataRow = Table.Rows(0)
        Dim TopText As String = DeckRow.Item("TextCode")

        G.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(G, TopText, BMPCollection, LogoBMP)
        ' The bitmap's Graphics is released before Refresh redraws PicErgebnis immediately.
        G.Dispose()
        PicErgebnis.Refresh()

        Cursor = Cursors.Default

    End Sub

    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize


        Dim BestSizeOfVerloren As New Size

        ' Only for the first FIRM value when not optimising: the source picture from picbox_V1B or
        ' picbox_V2B (chosen by opt41) is scaled by the smaller of the two ratios, so the aspect
        ' ratio is kept. For an 800x400 display and a 400x400 image, the scales are 2 and 1, both
        ' become 1, and the result is 400x400.
        If FIRM = "TORDETRO" And NachweisM01.Optimieren = False Then
            Dim myImage As Bitmap
            If PicSystemImage.Image Is Nothing Then
                Exit Sub
            End If

            If opt41.Checked Then
                myImage = CType(Me.picbox_V1B.Image, Bitmap)
            Else
                myImage = CType(Me.picbox_V2B.Image, Bitmap)
            End If

            Dim Displaywidth = PicSystemImage.Width
            Dim Displayheight = PicSystemImage.Height

            ' resize gif to fill pictureBox with image
            Dim scaleX As Single = (Displaywidth / myImage.Width)
            Dim scaleY As Single = (Displayheight / myImage.Height)
            If scaleX < scaleY Then
                scaleY = scaleX
            Else
                scaleX = scaleY
            End If

            BestSizeOfVerloren.Width = scaleX * myImage.Width
            BestSizeOfVerloren.Height = scaleY * myImage.Height
            Dim oldImage As Image = PicSystemImage.Image
            PicSystemImage.Image = New Bitmap(myImage, BestSizeOfVerloren)
            ' The previous scaled copy is disposed, but the source images owned by picbox_V1B and
            ' picbox_V2B are left alone.
            If oldImage IsNot Me.picbox_V1B.Image AndAlso oldImage IsNot Me.picbox_V2B.Image Then
                oldImage.Dispose()
            End If
        End If

        PicSystemImage.Invalidate()

    End Sub

    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint

        Dim G As Graphics = e.Graphics
        ModulGrafikInitialisieren(G)
        InitialisiereDisplay(PicSystemImage)

        ' Input is reread on every paint, so the sketch always matches the current text boxes.
        NachweisM01.Eingabe = get_EingabeParameter()

        Dim indexSrTyp As Integer
        Dim DatenderSchraube As Boolean

        If txt_lSr.Text = "" Or IsNothing(Tree_VM.SelectedNode) Then
            DatenderSchraube = False
        Else
            DatenderSchraube = True
            indexSrTyp = Tree_VM.SelectedNode.Tag

        End If

        G.Clear(Color.FromName("Control"))

        If Not (btn_P01.ImageIndex = CInt(btn_P01.Tag) + 1 Or btn_P02.ImageIndex = CInt(btn_P02.Tag) + 1) Then
            PaintGraphikM01(G, NachweisM01, NameOfCurTBox)
        Else
            PaintGraphikM01(G, NachweisM01, NameOfCurTBox)
        End If

    End Sub

    ''' <summary>
    ''' Highlights the hovered radio button unless it is checked. OldButton remembers the last
    ''' hovered button so its colour can be restored to the checked or unchecked colour.
    ''' </summary>
    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim CurRB As RadioButton = CType(sender, RadioButton)

        If CurRB Is OldButton Then Exit Sub

        If Not IsNothing(OldButton) Then
            If OldButton.Checked = False Then
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = ActivatedButtonColor
            End If
        End If

        If CurRB.Checked = False Then
            CurRB.BackColor = MovingButtonColor
        End If

        OldButton = CurRB

    End Sub

    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Resets OldButton to Nothing, so the next MouseMove treats any button as newly entered.
        If IsNothing(OldButton) Then Exit Sub

        If OldButton.Checked = False Then
            OldButton.BackColor = SystemColors.Control
        Else
            OldButton.BackColor = ActivatedButtonColor
        End If

        OldButton = Nothing

    End Sub

    Private Sub dd_Standort_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_Standort.SelectedIndexChanged
        ' The selected index is mirrored as text into txt_ddOrt. It is -1 when nothing is
        ' selected.
        txt_ddOrt.Text = CType(dd_Standort.SelectedIndex, String)
    End Sub
    ''' <summary>
    ''' chk_31 is mirrored into txt_chk as "1" or "0". The snow load is recomputed only for load
    ''' norms other than DIN1055 and SIA, and only when opt_s0 is not selected.
    ''' </summary>
    Private Sub chk_31_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_31.CheckedChanged
        If chk_31.Checked = True Then
            txt_chk.Text = "1"
            set_FontSelectedControl(chk_31, True)
        Else
            txt_chk.Text = "0"
            set_FontSelectedControl(chk_31, False)
        End If

        If NormEinstellungenClass.CurrentNorm.NormKennung_LOADS = "DIN1055" Then
        Else
            If NormEinstellungenClass.CurrentNorm.NormKennung_LOADS = "SIA" Then
            Else
                If Not opt_s0.Checked Then
                    get_ParameterSchnee()
                    txt_s.Text = (10000000 * NachweisM01.Berechnung.Schnee.sk).ToString("0")
                End If
            End If
        End If

    End Sub


    Private Sub chk_expoLage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_expoLage.CheckedChanged
        Dim KennungNAD As String

        ' An exposed location disables wind input entirely. Otherwise txt_vb0 becomes required
        ' unless opt_WLZ0 is selected, and the wind database button is only enabled for national
        ' annex "F". In both branches txt_qWind stays disabled with minimum 0.
        If chk_expoLage.Checked Then
            btn_DB_Wind.Enabled = False
            txt_vb0.Text = ""
            txt_vb0.Enabled = False
            txt_vb0.MustInput = False

            txt_qWind.Enabled = False
            txt_qWind.MinDef = 0
            txt_qWind.MustInput = False
            set_FontSelectedControl(chk_expoLage, True)
        Else
            If Not opt_WLZ0.Checked Then
                KennungNAD = NormEinstellungenClass.CurrentNorm.KennungNAD_EC1
                If KennungNAD = "F" Then
                    btn_DB_Wind.Enabled = True
                End If
                txt_vb0.Enabled = True
                txt_vb0.MustInput = True

                txt_qWind.Enabled = False
                txt_qWind.MinDef = 0
                txt_qWind.MustInput = False
            End If

            set_FontSelectedControl(chk_expoLage, False)
        End If

        ' Both wind boxes are rechecked and their error markers refreshed, because their MustInput
        ' and MinDef settings may have just changed.
        TextBoxVerwaltungObj.Check_InputTextBox(txt_vb0)
        frmMainMDI.SET_ErrorProvider(txt_vb0, txt_vb0.ErrorNr)

        TextBoxVerwaltungObj.Check_InputTextBox(txt_qWind)
        frmMainMDI.SET_ErrorProvider(txt_qWind, txt_qWind.ErrorNr)

        continueCheck(txt_vb0.GrpIndex)
        qWind_schreiben()
    End Sub

    '################################################################


    Private Sub DachflaechenProjektion()

        Dim curPen As Pen
        curPen = New Pen(Color.Black, 2)

        InitialisiereDisplay(picbox_Projektion)
        ' Clears the projection area to white before drawing. The Paint handler below draws onto
        ' e.Graphics without clearing it.
        PrintArea.Clear(Color.White)

        ProjektionZeichnen(PrintArea, picbox_Projektion, NachweisM01, FIRM)
        curPen.Dispose()

    End Sub


    Private Sub picbox_Projektion_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim PrintArea As Graphics = e.Graphics
        Dim curPen As Pen
        curPen = New Pen(Color.Black, 2)


        InitialisiereDisplay(picbox_Projektion)

        ProjektionZeichnen(PrintArea, picbox_Projektion, NachweisM01, FIRM)
        curPen.Dispose()

    End Sub
    '################################################################
    Private Sub btn_DB_EC1(sender As Object, e As EventArgs)

        Dim PanelI As New Form_DIN1055.frm_EC1_34

        PanelI.DBCom = DBCom
        PanelI.Sprache = Sprache

        Dim cRB As RadioButton

        Cursor = Cursors.WaitCursor

        ' ShowDialog blocks until the dialog closes, and results are only applied on OK.
        Dim result As DialogResult = PanelI.ShowDialog()

        If result = System.Windows.Forms.DialogResult.OK Then

            Select Case NormEinstellungenClass.CurrentNorm.KennungNAD_EC1
                Case "XX"

                Case "D", "F", "A"

                Case "I"

            End Select

            ' vb0 is only taken over while the box is enabled, meaning no exposed location and not
            ' wind zone opt_WLZ0.
            If txt_vb0.Enabled = True Then
                txt_vb0.Text = PanelI.vb0
            End If


            If opt_s0.Checked = False Then

                ' An SLZ of "VIDE" selects opt_s0 and sets txt_s to 200. Otherwise the radio
                ' button in grp32 whose text equals SLZ is checked, and no match leaves the
                ' selection unchanged.
                If PanelI.SLZ = "VIDE" Then
                    opt_s0.Checked = True
                    txt_s.Text = "200"

                Else
                    If opt_s0.Checked = False Then
                        For Each cCtrl As Control In grp32.Controls
                            If TypeOf (cCtrl) Is RadioButton Then
                                cRB = DirectCast(cCtrl, RadioButton)
                                If cRB.Text = PanelI.SLZ Then
                                    cRB.Checked = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                End If

            End If

        End If

        ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
        PanelI.Dispose()

        Cursor = Cursors.Default

    End Sub


End Class

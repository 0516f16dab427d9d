' Keeps a multi-step input form for this module in step with a preview drawing and a results
' bitmap. Dropdown and tree events copy selections into text boxes and invalidate PicSystemImage.
' Its Paint handler rebuilds the input record through get_EingabeParameter, stores it on
' NachweisM09 and passes it to the graphics object. continueCheck marks each group button as
' complete or pending and enables the later step buttons from those marks. ShowSolutions draws
' norm-specific output text into SoluBMP. The mouse handlers share OldButton to restore menu
' button colours.
Imports StatikElemente.MaterialVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports StatikElemente
Imports Ausgabe
Imports Ausgabe.AusgabeTabulator
Imports VMTreeVerwalten
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports SteuerelementeIdentifizieren
Imports NormEinstellungen
Imports MyDBCom

Partial Public Class frm_Modul09
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    'colOfPanels

#End Region

#Region "AdditionalCode"

    ''' <summary>
    ''' Each group button's Tag holds its base image number: ImageIndex equal to Tag marks the group
    ''' as complete, and Tag + 1 marks skipped input. For example, Tag "4" gives ImageIndex 4 when
    ''' complete and 5 when input is missing.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim allPreStepsChecked As Boolean
        Dim allStepsChecked As Boolean
        Dim GrpNr As Integer
        Dim TmpRadioBtn As RadioButton

        'get the current RadioBtn
        Try
            ' CurGrpindex counts from 1, while ColOfPanelButtons is indexed from 0. An
            ' out-of-range index throws here, and the method returns without changing any button.
            TmpRadioBtn = Me.ColOfPanelButtons(CurGrpindex - 1)
        Catch
            Exit Sub
        End Try

        'check if all data for the current group are checked --> User skipped some input
        If Me.TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, Me.ColOfMyControlInM09) Then
            TmpRadioBtn.ImageIndex = Val(TmpRadioBtn.Tag)
        Else
            TmpRadioBtn.ImageIndex = Val(TmpRadioBtn.Tag) + 1
        End If

        'check if all previous groups are OK

        'init
        allPreStepsChecked = True
        allStepsChecked = True

        ' Groups 1 to 3 gate both btn_P04 and btn_P05. One pending group is enough to disable
        ' both, so the loop stops at the first one.
        For GrpNr = 1 To 3
            TmpRadioBtn = Me.ColOfPanelButtons(GrpNr - 1)
            If TmpRadioBtn.ImageIndex = Val(TmpRadioBtn.Tag) + 1 Then
                allPreStepsChecked = False
                allStepsChecked = False
                Exit For
            End If
        Next GrpNr

        ' The fourth button, at index 3, only affects btn_P05. A pending group 4 therefore still
        ' leaves btn_P04 enabled.
        TmpRadioBtn = Me.ColOfPanelButtons(3)
        If TmpRadioBtn.ImageIndex = Val(TmpRadioBtn.Tag) + 1 Then
            allStepsChecked = False
        End If

        Me.btn_P04.Enabled = allPreStepsChecked
        Me.btn_P05.Enabled = allStepsChecked
    End Sub
#End Region

#Region "SteuerelementeEigenschaftenZuweisen"

    Private Sub dd_MatTraeger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_MatTraeger.SelectedIndexChanged
        ' The FKL dropdown is refilled for the newly chosen material. The selected index is
        ' written into the hidden-state text box as text.
        MaterialVerwObj.listeFKLInitialisieren(Me.dd_FKLTraeger, MaterialVerwObj.get_MaterialListIndex(Me.dd_MatTraeger.SelectedItem), 1)
        Me.txt_Mat.Text = Me.dd_MatTraeger.SelectedIndex
    End Sub

    Private Sub dd_FKLTraeger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_FKLTraeger.SelectedIndexChanged
        Me.txt_FKL.Text = Me.dd_FKLTraeger.SelectedIndex
    End Sub

    Private Sub Tree_VM_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect

        ' Nodes with image index 1 or 3 clear the four info boxes. Other nodes fill them from the
        ' tree data. The invalidate that follows repaints the drawing, which reads txt_lSr and the
        ' selected node.
        If Me.Tree_VM.SelectedNode.ImageIndex = 1 Or Me.Tree_VM.SelectedNode.ImageIndex = 3 Then
            Me.txt_dSr.Text = ""
            Me.txt_lSr.Text = ""
            Me.txt_Kopfform.Text = ""
            Me.txt_SrTyp.Text = ""
        Else
            Me.VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Me.Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, Me.CheckCurrentTextBox)
        End If

        Me.PicSystemImage.Invalidate()

    End Sub

#End Region

#Region "GetEingabeParameters"

    ''' <summary>
    ''' Gathers all current control values into one input record for the calculation and the
    ''' drawing. An unselected dropdown yields an empty name, and number fields go through ValSng.
    ''' </summary>
    Private Function get_EingabeParameter() As StatikM09.StatikM09_Berechnung.Statik_M09_Eingabe

        Dim TMPData As StatikM09.StatikM09_Berechnung.Statik_M09_Eingabe

        With Me
            If .dd_FKLTraeger.SelectedIndex <> -1 Then
                ' The FKL dropdown position indexes Liste1FKL directly, so the dropdown and the
                ' list must keep the same order. MatIndex keeps its default when nothing is
                ' selected.
                TMPData.MatIndex = MaterialVerwObj.Liste1FKL(.dd_FKLTraeger.SelectedIndex).Index
            End If

            If .dd_MatTraeger.SelectedIndex = -1 Then
                TMPData.MatName = ""
            Else
                TMPData.MatName = CStr(.dd_MatTraeger.SelectedItem)
            End If

            If .dd_FKLTraeger.SelectedIndex = -1 Then
                TMPData.MatFKL = ""
            Else
                TMPData.MatFKL = CStr(.dd_FKLTraeger.SelectedItem)
            End If
            TMPData.h = ValSng(.txt_h.Text)
            TMPData.b = ValSng(.txt_b.Text)
            TMPData.RechteckForm = .opt_Rec.Checked 'sonst I-Querschnitt
            TMPData.L_V = ValSng(.txt_L_V.Text)
            TMPData.L_A = ValSng(.txt_L_A.Text)
            TMPData.h_ro = ValSng(.txt_h_ro.Text)
            TMPData.h_ru = ValSng(.txt_h_ru.Text)
            TMPData.h_d = ValSng(.txt_h_d.Text)
            TMPData.a = ValSng(.txt_a.Text)

            'LEDIndex
            TMPData.LED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(.txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            'LEDText
            If TMPData.LED = 0 Then
                ' A result of 0 from get_LED leaves the text empty. Otherwise the text of txt_LED
                ' is used as a control name on this form, and that control's Text is stored.
                TMPData.LED_Text = ""
            Else
                TMPData.LED_Text = SteuerelementIdentifizierenClass.Get_Control(Me, .txt_LED.Text).Text
            End If


            ' Follows the same pattern as LED: a value of 0 gives an empty text, and otherwise the
            ' named control's Text is used.
            TMPData.NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(.txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            If TMPData.NKL = 0 Then
                TMPData.NKL_Text = ""
            Else
                TMPData.NKL_Text = SteuerelementIdentifizierenClass.Get_Control(Me, .txt_NKL.Text).Text
            End If

            TMPData.V_d = ValSng(.txt_V_d.Text)
            TMPData.M_d = ValSng(.txt_M_d.Text)

            ' Both the table group and the group index come from the material list entry that
            ' matches the selected material.
            TMPData.TabM1Grp = MaterialVerwObj.get_MaterialListIndex(Me.dd_MatTraeger.SelectedItem).IndexTabM1
            TMPData.MatGrpIndex = MaterialVerwObj.get_MaterialListIndex(Me.dd_MatTraeger.SelectedItem).Index

        End With

        get_EingabeParameter = TMPData


    End Function

#End Region

#Region "Grafik"

    ''' <summary>
    ''' Every repaint re-initialises the graphics and re-reads all inputs into NachweisM09.Eingabe.
    ''' The preview therefore always reflects the current text boxes.
    ''' </summary>
    Private Sub PicSystemImage_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint

        Dim G As Graphics
        G = e.Graphics

        Call ModulGrafikInitialisieren(G)

        Call InitialisiereDisplay(Me.PicSystemImage)

        'Berechnungsform einlesen
        Me.NachweisM09.Eingabe = Me.get_EingabeParameter()

        Dim VM_Row As Integer
        Dim StrTypPatternAvail As Boolean

        ' The pattern is drawn only when a length is shown and a tree node is selected. VM_Row is
        ' then taken from that node's Tag.
        If Me.txt_lSr.Text = "" Or IsNothing(Me.Tree_VM.SelectedNode) Then
            StrTypPatternAvail = False
        Else
            'get VM_ROw
            StrTypPatternAvail = True
            VM_Row = Me.Tree_VM.SelectedNode.Tag
        End If

        ''Picture clear
        G.Clear(System.Drawing.Color.FromName("Control"))

        'Systemzeichnen

        If System.Math.IEEERemainder(Me.btn_P01.ImageIndex, 2) = 0 And System.Math.IEEERemainder(Me.btn_P02.ImageIndex, 2) = 0 Then
            ' IEEERemainder(x, 2) = 0 tests for an even ImageIndex. For example, index 4 gives 0
            ' and index 5 gives 1. Only when both btn_P01 and btn_P02 are even are both flags
            ' passed as True.
            Me.StatikM_Grafik_Obj.PaintGraphikM09(G, Me.NachweisM09,
                                                    Me.NameOfCurTBox, StrTypPatternAvail, True, VM_Row, True)

        Else
            Me.StatikM_Grafik_Obj.PaintGraphikM09(G, Me.NachweisM09,
                                                    Me.NameOfCurTBox, StrTypPatternAvail, False, VM_Row, False)
        End If


    End Sub


    ''' <summary>
    ''' Resizing forces a repaint so the drawing is rebuilt for the new size.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        Me.PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Runs only while panel 5 is shown. The results must already be computed, and a tree node must
    ''' be selected, because its Tag is read.
    ''' </summary>
    Private Sub ShowSolutions()

        If Not Me.CurPanelNr = 5 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim G As Graphics

        G = Graphics.FromImage(Me.SoluBMP)

        Call InitialisiereBITMAP(Me.SoluBMP)

        'OutputVariables
        'Werte müssen vorher berechnet worden sein
        Me.StatikM_Ausgabe_Obj.set_OutputVariablesM09(Me.NachweisM09, Me.Tree_VM.SelectedNode.Tag)

        Dim TextRow As DataRow
        Dim TextTable As DataTable
        Dim sql As String

        ' The norm identifier picks the text key. Rows.Item(0) then requires at least one matching
        ' row in Tab_TextCodeForOutput.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            sql = "SELECT TextCode FROM Tab_TextCodeForOutput " &
                  "WHERE TextKey='M09-D-DIN1052-08';"
        Else
            sql = "SELECT TextCode FROM Tab_TextCodeForOutput " &
                  "WHERE TextKey='M09-D-EC';"
        End If

        TextTable = DBCommands.getDataTableFromDB(sql, Me.DBCom.ConProgrDB)
        TextRow = TextTable.Rows.Item(0)

        Dim TextCode As String = CStr(TextRow("TextCode"))

        'initialisieren überschreiben von Graphic
        G.Clear(Me.PicErgebnis.BackColor)

        AusgabeFormelObj.SendOutputToDisplay(G, TextCode, Me.BMPCollection, LogoBMP)
        ' The Graphics belongs to SoluBMP and is disposed after drawing. Refreshing PicErgebnis
        ' then shows the new bitmap.
        G.Dispose()

        Me.PicErgebnis.Refresh()

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Handels for Menu"
    ''' <summary>
    ''' OldButton remembers the last hovered button. When the mouse reaches a different button, the
    ''' old one returns to its normal colour: Control if unchecked, cyan if checked. The new one, if
    ''' unchecked, gets light cyan.
    ''' </summary>
    Private Sub btn_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim NewButton As RadioButton
        NewButton = sender
        ' Mouse moves within the same button change nothing.
        If NewButton Is OldButton Then Exit Sub
        If Not IsNothing(OldButton) Then
            If Not OldButton.Checked Then
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = Color.FromArgb(0, 255, 255)
            End If
        End If

        If Not NewButton.Checked Then
            NewButton.BackColor = Color.FromArgb(192, 255, 255)
        End If
        OldButton = NewButton
    End Sub


    ''' <summary>
    ''' Restores the last hovered button's colour and clears OldButton, so the next move treats any
    ''' button as newly entered.
    ''' </summary>
    Private Sub btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If IsNothing(OldButton) Then Exit Sub

        If Not OldButton.Checked Then
            OldButton.BackColor = SystemColors.Control
        Else
            OldButton.BackColor = Color.FromArgb(0, 255, 255)
        End If

        OldButton = Nothing
    End Sub


#End Region


End Class

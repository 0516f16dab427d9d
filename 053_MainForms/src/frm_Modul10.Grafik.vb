' Handles the form's UI events: list selections copy their indices into text boxes, tree
' selections fill the info boxes, and resizing lays out the picture box above the main panel.
' Radio-button changes refill the connection list. Handlers that change what is drawn call
' PicSystemImage.Invalidate, so PicSystemImage_Paint redraws from the current text boxes and tree
' selection. ShowSolutions renders a database output text into SoluBMP. OldButton is shared by
' btn_MouseMove and btn_MouseLeave to track the hover-highlighted button.
Option Explicit On
Imports MyMsgBox
Imports StatikM10.StatikM10_Berechnung
Imports GlobaleVariablen


Partial Public Class frm_Modul10
    Inherits System.Windows.Forms.Form
#Region "Variablen"
#End Region
#Region "Steuerelemente"
#End Region
#Region "ComboBox"
    Private Sub dd_MatTraeger_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_MatTraeger.SelectedIndexChanged
        ' Refills the FKL list for the material whose name is selected, looked up through its list
        ' index.
        MaterialVerwObj.listeFKLInitialisieren(dd_FKLTraeger, _
                                               MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatTraeger.SelectedItem)), 1)

        ' SelectedIndex is -1 when nothing is selected, so the text becomes "-1" then.
        txt_Mat.Text = CStr(dd_MatTraeger.SelectedIndex)
    End Sub
    Private Sub dd_FKLTraeger_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_FKLTraeger.SelectedIndexChanged
        txt_FKL.Text = CStr(dd_FKLTraeger.SelectedIndex)
    End Sub
#End Region
#Region "Treeview"
    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        ' Nodes with image index 1 or 3 clear the four info boxes; every other node has its data
        ' written into them by the tree manager.
        If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            txt_dSr.Text = "" : txt_lSr.Text = "" : txt_Kopfform.Text = "" : txt_SrTyp.Text = ""
        Else
            VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
        End If
        ' The paint handler reads txt_lSr and the selected node, so it must redraw after they
        ' change.
        PicSystemImage.Invalidate()
    End Sub
#End Region

    Private Sub frm_Modul10_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps a minimum of 765 by 355. For example, a 1000 by 500 client area gives 1000 by 355,
        ' because 500 - 270 = 230 is below the minimum. The panel then starts right below the
        ' picture.
        PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        PicSystemImage.Height = Math.Max(355, Me.ClientSize.Height - 270)
        MainPanelM10.Top = PicSystemImage.Height
        PicSystemImage.Invalidate()
    End Sub
    Private Sub dd_VM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_VM.SelectedIndexChanged
        ' The Integer index is converted to text implicitly.
        txt_AnschlussTyp.Text = dd_VM.SelectedIndex
    End Sub

    Private Sub optAnzahlBauteil_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_1s.CheckedChanged
        ' Val gives 0 for non-numeric text. The noVM value is replaced by pos1 before the list key
        ' is built.
        Dim AnschlussTyp As Double = Val(txt_AnschlussTyp.Text)
        If AnschlussTyp = ListeAnschlußVM.noVM Then
            AnschlussTyp = ListeAnschlußVM.pos1
        End If
        Dim OptionButton As RadioButton = CType(sender, RadioButton)
        txt_AnzahlBauteil.Text = OptionButton.Name
        ' The one-part or two-part list name is joined with the connection type as text. A type of
        ' 2 appends "2", because CStr of the Double 2 has no decimals.
        If OptionButton.Name = "opt_1s" Then
            SteuerelementeVerwalten.ComboBoxVerwalten.set_ListContent(dd_VM, _
            ListeAnschlussVM(GlobaleVariablen.ListeVM.einteilig) & _
            CStr(AnschlussTyp))
        Else
            SteuerelementeVerwalten.ComboBoxVerwalten.set_ListContent(dd_VM, _
            ListeAnschlussVM(GlobaleVariablen.ListeVM.zweiteilig) & _
            CStr(AnschlussTyp))
        End If
        ' The selected button's name was stored in txt_AnzahlBauteil before this shared
        ' radio-button handling runs.
        SteuerelementeVerwalten.RadioButtonsVerwalten.RadioButtonCheckedChanced(OptionButton)
        PicSystemImage.Invalidate()
    End Sub

#Region "Buttons"
#Region "Ausgabe Ergebnisse"
    Private Sub ShowSolutions()
        ' Works only while panel 5 is shown. The cursor is saved so it can be restored after
        ' rendering.
        If CurPanelNr <> 5 Then Exit Sub
        Dim oldCursor As System.Windows.Forms.Cursor = Me.Cursor
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The Using block disposes the Graphics before PicErgebnis is refreshed, so the bitmap is
        ' fully drawn first.
        Using gr3 As Graphics = Graphics.FromImage(SoluBMP)
        Ausgabe.AusgabeTabulator.InitialisiereBITMAP(SoluBMP)

        ' The output variables are set from the selected node's Tag before the text is rendered.
        StatikM_Ausgabe_Obj.set_OutputVariablesM10(NachweisM10, CInt(Tree_VM.SelectedNode.Tag))

        Dim tmpDataTable As DataTable
        Dim StrSql As String
        ' The text key depends on the current timber norm: one text for DIN 1052:2008-12, another
        ' for every other norm.
        If (NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12") Then
            StrSql = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M10-D-DIN1052-08';"
        Else
            StrSql = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M10-D-EC';"
        End If
        tmpDataTable = MyDBCom.DBCommands.getDataTableFromDB(StrSql, DBCom.ConProgrDB)
        ' Only the first returned row's TextCode is used.
        Dim tmpDataRow As DataRow = tmpDataTable.Rows(0)

        Dim OutputText As String = CStr(tmpDataRow.Item("TextCode"))
        gr3.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(gr3, OutputText, BMPCollection, LogoBMP)
        End Using

        ' Refresh repaints at once rather than waiting for the message loop.
        PicErgebnis.Refresh()
        Me.Cursor = oldCursor
    End Sub
#End Region
#Region "Paint Picture PicSystemImage"
    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim gr2 As Graphics = e.Graphics
        GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(gr2)

        Ausgabe.AusgabeTabulator.InitialisiereDisplay(PicSystemImage)

        ' Assigned on every paint so the drawing always uses the current input parameters.
        NachweisM10.Eingabe = Eingabeparameter

        Dim QuerschnittsID As Integer
        Dim ShowKopfText As Boolean
        If txt_lSr.Text = "" Or IsNothing(Tree_VM.SelectedNode) Then
            ' Assigning Nothing to a Boolean gives False. QuerschnittsID then stays 0, so the
            ' selected node's Tag is read only when a length is shown and a node is selected.
            ShowKopfText = Nothing
        Else
            ShowKopfText = True
            QuerschnittsID = CInt(Tree_VM.SelectedNode.Tag)
        End If

        ' Clears to the system Control colour before drawing.
        gr2.Clear(System.Drawing.Color.FromName("Control"))

        ' IEEERemainder(x, 2) is 0 only for even x. Image indices 2 and 4 pass both flags as True;
        ' 1 and 4 pass both as False.
        If System.Math.IEEERemainder(CDbl(btn_P01.ImageIndex), 2) = 0 And System.Math.IEEERemainder(CDbl(btn_P02.ImageIndex), 2) = 0 Then
            StatikM_Grafik_Obj.PaintGraphikM10(gr2, NachweisM10.Eingabe, NameOfCurTBox, ShowKopfText, True, QuerschnittsID, True)
        Else
            StatikM_Grafik_Obj.PaintGraphikM10(gr2, NachweisM10.Eingabe, NameOfCurTBox, ShowKopfText, False, QuerschnittsID, False)
        End If

    End Sub
    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        PicSystemImage.Invalidate()
    End Sub
#End Region
    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Button As RadioButton
        Button = CType(sender, RadioButton)
        ' Hovering over the already highlighted button changes nothing.
        If Button Is OldButton Then Exit Sub
        If Not IsNothing(OldButton) Then
            ' The previous button returns to the plain colour if unchecked, or to cyan (0,255,255)
            ' if checked.
            If Not OldButton.Checked Then
                OldButton.BackColor = System.Drawing.SystemColors.Control
            Else
                OldButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            End If
        End If
        ' Only unchecked buttons get the light hover colour, so a checked button keeps its cyan.
        If Not Button.Checked Then
            Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        End If
        OldButton = Button
    End Sub
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If IsNothing(OldButton) Then Exit Sub
        If Not OldButton.Checked Then
            OldButton.BackColor = System.Drawing.SystemColors.Control
        Else
            OldButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        End If
        ' Clearing OldButton lets the next btn_MouseMove highlight any button again.
        OldButton = Nothing
    End Sub
#End Region

End Class

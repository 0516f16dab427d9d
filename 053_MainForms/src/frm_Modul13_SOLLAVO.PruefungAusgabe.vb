' Handles the text-box, paint and context-menu events of a form that checks screw connections.
' Edits to the two load-effect boxes update their buttons. Edits to the four screw boxes (type,
' head form, diameter, length) select the matching tree node and run the calculation. Edits to any
' other box clear the screw selection. The shared CalculationDone flag keeps the full calculation
' from rerunning until a non-screw input changes. continueCheck enables the calculation and output
' buttons, and the paint handler and ShowSolutions draw from the fastener entry of the selected
' tree node.
Option Strict Off
Option Explicit On

Partial Public Class frm_Modul13_SOLLAVO
    Inherits System.Windows.Forms.Form

#Region "OBJECTS"


    'Verknüpfung zu der Berechnung (Statik)

    'Verknüpfung zum Grafikmodul

    'Systemsteuerung - Panelsteuerung

#End Region

    Private Sub TBoxM13TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myTBox As MyControls.MyTextBox
        myTBox = CType(sender, MyControls.MyTextBox)

        ' The box's change goes to TextBoxVerwaltungObj first. When CheckCurrentTextBox is False,
        ' only the error-provider update, the clearing of the screw boxes and the group check
        ' below run.
        TextBoxVerwaltungObj.TextBoxesChange(myTBox)

        If CheckCurrentTextBox Then
            'Lastannahmen
            If myTBox.Name = "txt_btn31" Or myTBox.Name = "txt_btn32" Then
                ' An emptied load-effect box is reset to 0. Setting Text raises TextChanged again,
                ' so the box then carries a number.
                If CType(myTBox, System.Windows.Forms.TextBox).Text = "" Then
                    CType(myTBox, System.Windows.Forms.TextBox).Text = 0
                Else
                    Dim CurBtn As System.Windows.Forms.Button
                    If myTBox.Name = "txt_btn31" Then
                        CurBtn = btn_31
                    Else
                        CurBtn = btn_32
                    End If

                    Dim myintegerID As Integer
                    ' The text must be a number that is valid as an index into
                    ' PropertiesEinwirkungen.
                    myintegerID = CType(CType(myTBox, System.Windows.Forms.TextBox).Text, Integer)

                    ' The Tag has the form "EinwirkungID|LED|MenuItemText|ListNr".
                    ' btnKLED_TextChanged reads fields 0, 2 and 3 from it, and get_KLED_fromButton
                    ' reads field 1.
                    CurBtn.Tag = StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(myintegerID).EinwirkungID & "|" & StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(myintegerID).LED & "|" & StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(myintegerID).MenuItemText & "|" & StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(myintegerID).ListNr
                    ' Clearing the text first makes the next assignment a real change, even when
                    ' LED_Text equals the old text. This makes the button's TextChanged fire and
                    ' re-parse the new Tag.
                    CurBtn.Text = ""
                    CurBtn.Text = StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4.PropertiesEinwirkungen(myintegerID).LED_Text

                End If
            End If


            If myTBox.InputTyp = 0 Then
            End If

            If (myTBox.Name = "txt_SrTyp" Or myTBox.Name = "txt_Kopfform" Or myTBox.Name = "txt_dSr" Or myTBox.Name = "txt_lSr") Then
                ' The tree is searched only once all four screw boxes hold text.
                If Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then

                    ' Nothing means no node matches the four values, and the boxes are then
                    ' cleared below.
                    Dim sel As Windows.Forms.TreeNode = MyTreeViewManagement.get_TreeNodeToBeSelected(txt_SrTyp.Text, txt_Kopfform.Text, txt_dSr.Text, txt_lSr.Text)

                    If Not IsNothing(sel) Then
                        'Eingabe lesen
                        get_EingabeParameter()

                        sel.EnsureVisible()
                        Tree_VM.SelectedNode = sel

                        ' Writes the values of the selected node back into the four screw boxes.
                        MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)


                        If CalculationDone = False Then

                            'Mauszeiger ändern
                            Me.Cursor = Cursors.WaitCursor
                            M13_Object.Nachweis_M13_ForAllScrews()
                            MyTreeViewManagement.SetConnectorList(Tree_VM, M13_Object.MyConnectorList)
                            PicSystemImage.Invalidate()
                            CalculationDone = True
                            'Mauszeiger freigeben
                            Me.Cursor = Cursors.Default
                        End If

                        Dim ConnectorListID As Integer
                        ' The node's Tag is an index into NodeList, and its FastenerListID indexes
                        ' the connector list.
                        ConnectorListID = MyTreeViewManagement.NodeList(CType(Tree_VM.SelectedNode.Tag, Integer)).FastenerListID

                        ' When the connector entry's ImgIndex is 1, the info boxes are filled
                        ' again after the calculation.
                        If M13_Object.MyConnectorList.ConnectorList(ConnectorListID).ImgIndex = 1 Then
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
        End If

        ' The error provider is updated on every change, whatever the value of
        ' CheckCurrentTextBox.
        frmMainMDI.SET_ErrorProvider(myTBox, myTBox.ErrorNr)


        ' A change to any input other than the four screw boxes invalidates the chosen screw. The
        ' boxes are cleared, the tree collapses, and the next complete selection recalculates.
        If Not (myTBox.Name = "txt_dSr" Or myTBox.Name = "txt_lSr" Or myTBox.Name = "txt_SrTyp" Or myTBox.Name = "txt_Kopfform") Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()

            CalculationDone = False
        End If
        ' A GrpIndex of 0 means the box belongs to no panel group, so no status is recomputed.
        If myTBox.GrpIndex <> 0 Then
            continueCheck(myTBox.GrpIndex)
        End If


    End Sub
    Private Sub TBoxM13Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        'Prüfung auf Vollständigkeit der Eingaben: in dieser Routine erfolgt nur die Prüfung des aktuell 
        'angezeigten Textfeldes
        Dim myTBox As MyControls.MyTextBox
        myTBox = CType(sender, MyControls.MyTextBox)

        TextBoxVerwaltungObj.TextBoxesLeave(myTBox)

        ' The next paint then receives an empty current-box name.
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        'Überprüfung, ob Plätze befüllt sind
        'Überprüfung nach Reiterwechsel
        Dim unabORPanelOK As Boolean
        Dim AllPanelsOK As Boolean
        Dim MyButton As Button

        Try
            ' ColOfPanelButtons is zero-based and group indices start at 1. A group with no button
            ' leaves without changes.
            MyButton = CType(ColOfPanelButtons(CurGrpindex - 1), Button)
        Catch
            Exit Sub
        End Try

        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM13) Then
            ' The button's Tag holds its base image index. Tag shows a complete group and Tag+1 an
            ' incomplete one. For example, with Tag "4", index 4 means complete and 5 means
            ' incomplete.
            MyButton.ImageIndex = Val(MyButton.Tag)
        Else
            MyButton.ImageIndex = Val(MyButton.Tag) + 1
        End If
        unabORPanelOK = True
        AllPanelsOK = True
        ' Panels 1 to 3 decide btn_P04. If any of them shows its incomplete image, both buttons
        ' are disabled.
        For iCount As Integer = 1 To 3
            'Nur dann sollen Berechnen und Ausgabe freigeschaltet werden, 
            'wenn alle Eingaben (und Berechtigungen OK Sind
            MyButton = CType(ColOfPanelButtons(iCount - 1), Button)
            If MyButton.ImageIndex = Val(MyButton.Tag) + 1 Then
                unabORPanelOK = False
                AllPanelsOK = False
                Exit For
            End If
        Next
        ' Panel 4 also gates btn_P05, so output needs all four panels to be complete.
        MyButton = CType(ColOfPanelButtons(3), Button)
        If MyButton.ImageIndex = Val(MyButton.Tag) + 1 Then
            AllPanelsOK = False
        End If

        btn_P04.Enabled = unabORPanelOK
        btn_P05.Enabled = AllPanelsOK
    End Sub
    Private Sub ShowSolutions()
        ' The result is drawn only while panel 5 is the current panel.
        If CurPanelNr <> 5 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim myGraphic As Graphics

        myGraphic = Graphics.FromImage(SoluBMP)
        Ausgabe.AusgabeTabulator.InitialisiereBITMAP(SoluBMP)

        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()
        ' Needs a selected tree node. Its NodeList entry supplies the fastener index for the
        ' output variables.
        Ausgabe.AusgabeKonstruktor.OutputVariables = M13_Object.OutputObj.OutputVariablesM13(M13_Object, MyTreeViewManagement.NodeList(CType(Tree_VM.SelectedNode.Tag, Integer)).FastenerListID)


        Dim SQL As String
        ' The output template is read from the database by a fixed key. Rows(0) requires that this
        ' row exists.
        SQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M13-D-DIN1052-08s';"
        Dim MyTable As DataTable = MyDBCom.DBCommands.getDataTableFromDB(SQL, DBCom.ConProgrDB)
        Dim MyRow As DataRow = MyTable.Rows(0)

        'Ausgabeprozedur
        Dim Ausgabetext As String
        Ausgabetext = MyRow("TextCode")

        myGraphic.Clear(PicErgebnis.BackColor)
        ' Renders the template, filled with the output variables, onto the bitmap through
        ' myGraphic. The Graphics object is disposed before the picture box is refreshed.
        AusgabeFormelObj.SendOutputToDisplay(myGraphic, Ausgabetext, BMPCollection, LogoBMP)
        myGraphic.Dispose()


        PicErgebnis.Refresh()

        Me.Cursor = Cursors.Default

    End Sub

    '----------------------------------------------------------------------------------------
    ' Funktionen für Grafikausgabe
    '----------------------------------------------------------------------------------------
    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim myGraphic As Graphics = e.Graphics
        GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(myGraphic)
        Ausgabe.AusgabeTabulator.InitialisiereDisplay(PicSystemImage)

        ' The input is read again on every paint, so the drawing follows the current box values.
        get_EingabeParameter()


        Dim SolutionVisible As Boolean = True
        Dim StrTypID As Integer

        ' An empty length or no selected node means no screw is selected. The solution stays
        ' hidden and StrTypID stays 0.
        If txt_lSr.Text = "" OrElse Tree_VM.SelectedNode Is Nothing Then
            SolutionVisible = False
        Else
            StrTypID = MyTreeViewManagement.NodeList(CType(Tree_VM.SelectedNode.Tag, Integer)).FastenerListID
        End If

        ' "Control" names the system control colour, so the background matches the form.
        myGraphic.Clear(Color.FromName("Control"))

        ' Even image indices on both btn_P01 and btn_P02 switch two flags of PaintGraphikM13 to
        ' True. Under continueCheck's scheme, which parity means complete depends on each button's
        ' Tag.
        If btn_P01.ImageIndex Mod 2 = 0 And btn_P02.ImageIndex Mod 2 = 0 Then
            M13_GrafikObj.PaintGraphikM13(myGraphic, M13_Object, NameOfCurTBox, SolutionVisible, True, StrTypID, True, False)
        Else
            M13_GrafikObj.PaintGraphikM13(myGraphic, M13_Object, NameOfCurTBox, SolutionVisible, False, StrTypID, False, False)
        End If

    End Sub

#Region "KONTEXTMENÜ"
    '------------------------------------------------------------------------------------
    ' Kontextmenü um Einwirkungen aufzurufen
    '------------------------------------------------------------------------------------
    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        ' Repaints on resize so the image is drawn again for the new size.
        PicSystemImage.Invalidate()
    End Sub
    Private Sub btnKLED_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        'Show the ContextMenu when the Button is clicked.
        Dim myButton As Button
        myButton = CType(sender, Button)

        Dim MyPoint As Point
        ' The menu opens at the button's right edge, aligned with its top, in button coordinates.
        MyPoint.X = myButton.Width
        MyPoint.Y = 0

        frmMainMDI.ContextMenuEinwirkungen.Show(myButton, MyPoint)


    End Sub

    Private Sub btnKLED_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myButton As Button
        myButton = CType(sender, Button)

        Dim mySplit() As String
        mySplit = Split(CType(myButton.Tag, String), "|", , CompareMethod.Binary)

        Dim myInfo As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivatePropertiesContextMenuEinwirkungen
        ' Field 0 must be an integer effect ID.
        myInfo = Statik_DIN1052_Abs7_1_2_Tab4_Obj.get_EinwirkungByID(CType(mySplit(0), Integer))

        ' The full four-field Tag stores the effect ID in slot 1 for btn_31 or slot 2 otherwise,
        ' and it puts ListNr back into the paired text box.
        If UBound(mySplit) > 2 Then
            If myButton.Name = "btn_31" Then
                M13_Object.StandardLoadEffectsIndexList(1) = myInfo.EinwirkungID
                txt_btn31.Text = mySplit(3)
            Else
                M13_Object.StandardLoadEffectsIndexList(2) = myInfo.EinwirkungID
                txt_btn32.Text = mySplit(3)
            End If

        End If

        'Nun noch Tooltip setzen

        frmMainMDI.ToolTip.SetToolTip(myButton, mySplit(2))
    End Sub

    Private Function get_KLED_fromButton(ByVal CurBtn As Button) As Integer
        Dim mySplit() As String
        mySplit = Split(CType(CurBtn.Tag, String), "|")

        ' Returns field 1 (LED), converted implicitly, and returns 1 when the Tag has no
        ' separator. For example, "3|2|text|5" gives 2.
        If UBound(mySplit) > 0 Then
            'alles OK
            get_KLED_fromButton = mySplit(1)
        Else
            'Fehler
            get_KLED_fromButton = 1
        End If

    End Function
#End Region

End Class

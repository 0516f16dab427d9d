' Handles the text boxes, status buttons and pictures of the screw calculation form. Each box edit
' goes through TBoxM01TextChanged: it updates dependent inputs such as snow load, area and
' cross-section defaults, then looks for a screw in Tree_VM that matches the four screw fields and
' runs the calculation for it once. Any other real input clears those fields and resets
' CalculationDone, so a fresh result is needed. continueCheck turns group validity into button
' images and decides whether the result panels can be opened. ShowSolutions, resizing and the
' projection routines draw the result and system images.
Imports MyTools.ParameterClass
Imports MyEnums.HBM
Imports StatikM01.StatikM01_Berechnung

Imports StatikM01
Imports System.Drawing
Imports MyTextBox
Imports MyControls
Imports UpdateVerwalten
Imports AllgemeineRoutinen
Imports DruckGrafik
Imports MyGlobalsAndEnums.Windows
Imports MyGlobalsAndEnums.Documents
Imports DruckVorschau_TXTextControl


Imports MyRadioButton
Imports MainMenuProjekt
Imports MyDBCom



Imports VMTreeVerwalten
Imports SteuerelementeVerwalten
Imports DateiVerwaltung

Imports VersionsKonverter

Imports Pic3DErgebnis
Imports TabCell.TabCellUtility


Partial Public Class frm_Modul01_DIN
    Inherits System.Windows.Forms.Form

#Region "Controls"
#End Region



#Region "Deklarations"


#End Region

#Region "TextBoxVerwaltung"

    Private Sub TBoxM01TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The shared TextChanged handler for every MyTextBox of the form, and the sender is cast
        ' without a check.
        Dim CurTBox As MyControls.MyTextBox = sender

        Dim isOK As Boolean
        If CurTBox.Name <> "txt_Pakete" Then
            ' txt_Pakete skips the general change handling and is only stored in NachweisM01
            ' further down.
            TextBoxVerwaltungObj.TextBoxesChange(CurTBox)
        End If

        ' While CheckCurrentTextBox is False, only the error display, the screw reset and the
        ' group check at the end run.
        If CheckCurrentTextBox Then

            If CurTBox.InputTyp = ENUMTextBoxInputTyp.Eingabe Then
                If CurTBox.Name = "txt_HueNN" Or CurTBox.Name = "txt_s" Then
                    ' With a snow zone other than "0" the characteristic load sk comes from the
                    ' zone and the height, using the DIN or EC1 routine picked by the current
                    ' norm. With zone "0" the value typed into txt_s is taken. The box holds sk
                    ' times 10000000, so sk = 0.0000012 is shown as "12" and a typed "12" gives
                    ' back 0.0000012.
                    If NachweisM01.Berechnung.Schnee.Zone <> "0" Then

                        get_ParameterSchnee()

                        'Schneelast nur wirken lassen, wenn Hue < 1500m ist
                        'Der "kleinere" Schneewert ist zu wählen

                        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                            StatikDIN1055.Statik_DIN1055_T5.get_Schneelast_DIN1055T5_2005(NachweisM01.Berechnung.Schnee)
                        ElseIf NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
                            'SIA Norm/ Schweiz
                        Else
                            Cur_EC1.get_Schneelast_EC1_2004(NachweisM01.Berechnung.Schnee)
                        End If

                        txt_s.Text = (NachweisM01.Berechnung.Schnee.sk * 10000000).ToString("0")

                    Else
                        'sk handeingabe
                        NachweisM01.Berechnung.Schnee.sk = TextBoxVerwaltung.ValSng(txt_s.Text) / 10000000

                    End If


                    ' Above 1500 m only option s6 stays selectable, and an empty txt_s is flagged
                    ' with error 101 at once.
                    If TextBoxVerwaltung.ValSng(txt_HueNN.Text) > 1500 Then
                        opt_s6.Checked = True
                        If txt_s.Text = "" Then
                            txt_s.ErrorNr = 101
                            frmMainMDI.SET_ErrorProvider(txt_s, txt_s.ErrorNr)
                            continueCheck(txt_s.GrpIndex)
                        End If
                        isOK = False
                    Else
                        isOK = True
                    End If
                    opt_s1.Enabled = isOK
                    opt_s2.Enabled = isOK
                    opt_s3.Enabled = isOK
                    opt_s4.Enabled = isOK
                    opt_s5.Enabled = isOK

                End If
                ' For two FIRM values the area is span times eaves length, doubled when opt24 is
                ' checked, so 5 and 10 give 100 instead of 50.
                If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                    If CurTBox.Name = "txt_lSp" Or CurTBox.Name = "txt_lTraufe" Then

                        If opt24.Checked Then
                            txt_A.Text = AllgemeineRoutinenClass.KommaInPunkt((TextBoxVerwaltung.ValSng(txt_lSp.Text) * 2 * TextBoxVerwaltung.ValSng(txt_lTraufe.Text)).ToString(txt_A.Format))

                        Else
                            txt_A.Text = AllgemeineRoutinenClass.KommaInPunkt((TextBoxVerwaltung.ValSng(txt_lSp.Text) * 1 * TextBoxVerwaltung.ValSng(txt_lTraufe.Text)).ToString(txt_A.Format))
                        End If

                    End If

                End If
                ' With opt41 checked txt_E_Dae is not needed, so its error is cleared and the box
                ' is emptied below.
                If CurTBox.Name = "txt_E_Dae" Then
                    If opt41.Checked Then
                        txt_E_Dae.ErrorNr = 0
                        frmMainMDI.SET_ErrorProvider(txt_E_Dae, txt_E_Dae.ErrorNr)
                        continueCheck(txt_E_Dae.GrpIndex)
                    End If

                End If

                If CurTBox.Name = "txt_Sig10" Then
                    If opt41.Checked Then CurTBox.Text = ""

                    ' For three FIRM values and opt42, a value under 0.05 on a box without another
                    ' error gets error 2. With opt41 the box is emptied and its error reset.
                    If (FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX") And opt42.Checked And (txt_Sig10.ErrorNr = 0 And TextBoxVerwaltung.ValSng(txt_Sig10.Text) < 0.05) Then
                        txt_Sig10.ErrorNr = 2
                        frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr)
                        continueCheck(txt_Sig10.GrpIndex)
                    End If

                    If opt41.Checked Then
                        txt_Sig10.ErrorNr = 0
                        frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr)
                        continueCheck(txt_Sig10.GrpIndex)
                    End If


                End If

                If opt41.Checked And CurTBox.Name = "txt_E_Dae" Then CurTBox.Text = ""

                If CurTBox.Name = "txt_Pakete" Then
                    ' Val reads the leading number, and the count is also published as an output
                    ' variable with no decimals.
                    NachweisM01.nPakete = Val(txt_Pakete.Text)

                    Ausgabe.AusgabeKonstruktor.OutputVariables("nPakete") = NachweisM01.nPakete.ToString("0")
                End If


                ' An empty width or height with opt_GL15 unchecked is filled from the tag of the
                ' selected cross-section button: width from characters 1 to 3, height from
                ' characters 5 to 7, so a tag like "080 160" gives 80 and 160.
                If CurTBox.Name = "txt_bGL" Then

                    If CurTBox.Text = "" And opt_GL15.Checked = False Then
                        CurTBox.Text = Val(Mid(RadioButtonsVerwalten.SelectedRadioButton(P_GL_NH).Tag, 1, 3))
                    End If

                End If

                If CurTBox.Name = "txt_hGL" Then

                    If CurTBox.Text = "" And opt_GL15.Checked = False Then
                        CurTBox.Text = Val(Mid(RadioButtonsVerwalten.SelectedRadioButton(P_GL_NH).Tag, 5, 3))
                    End If

                End If
                If CurTBox.Name = "txt_qWind" Then
                    ' A wind load of zero, while opt_WLZ0 is unchecked, makes qWind_schreiben
                    ' write a value again.
                    If opt_WLZ0.Checked = False And TextBoxVerwaltung.ValSng(txt_qWind.Text) = 0 Then qWind_schreiben()

                End If
            Else

                ' Boxes that are not direct input only refresh the text input parameters.
                get_TextEingabeParameter()

            End If
            ' A roofing name emptied by a new position is written again by the chosen roofing button.
            If CurTBox.Name = "txt_gText" And CurTBox.Text = "" And opt_g4.Checked = False Then optEigenlast_Changed(RadioButtonsVerwalten.SelectedRadioButton(grp31), e)
            Dim CurCheckStatus As Boolean

            ' The flag is saved and turned off so the TextChanged caused by writing the decoded
            ' head form skips the checks above. It is then restored.
            If CurTBox.Name = "txt_Kopfform" Then

                CurCheckStatus = CheckCurrentTextBox

                CheckCurrentTextBox = False
                CurTBox.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(CurTBox.Text)

                CheckCurrentTextBox = CurCheckStatus

            End If

            ' Only when all four screw fields are filled is the matching tree node searched for. A
            ' combination that has no node clears all four fields.
            If (CurTBox.Name = "txt_SrTyp" Or CurTBox.Name = "txt_Kopfform" Or CurTBox.Name = "txt_dSr" Or CurTBox.Name = "txt_lSr") And txt_SrTyp.Text <> "" And txt_Kopfform.Text <> "" And txt_dSr.Text <> "" And txt_lSr.Text <> "" Then

                Dim CurTreeNode As TreeNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                If Not IsNothing(CurTreeNode) Then
                    CurTreeNode.EnsureVisible()
                    Tree_VM.SelectedNode = CurTreeNode


                    ' The calculation runs once for every screw and is not repeated until a later
                    ' input sets CalculationDone back to False.
                    If CalculationDone = False Then
                        Me.Cursor = Cursors.WaitCursor
                        NachweisM01.Eingabe = get_EingabeParameter()

                        'Achtung hier erfolgt die Berechnung
                        'mit der gespeicherten srnr
                        'die also nachgeschlagen werden muss
                        'In dieser srnr sind die ParameterSchrauben-DatenID gespeichert


                        StatikM_Berechnung_Obj.Nachweis_M01_ForAllScrews(NachweisM01, ModulInitialisierenClass.CurCalModul.CurForm.Top, ModulInitialisierenClass.CurCalModul.CurForm.Left, "")
                        CalculationDone = True
                        VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                        Me.Cursor = Cursors.Default
                    End If

                Else

                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If


            End If

        End If

        ' Refreshes the error marker and tooltip for every box that takes input.
        If CurTBox.InputTyp <> ENUMTextBoxInputTyp.KeineEingabe Then
            'ToolTip einfügen
            frmMainMDI.SET_ErrorProvider(CurTBox, CurTBox.ErrorNr)
        End If

        ' A change in any input box other than the parameter, package and screw fields makes the
        ' shown screw selection invalid. The four fields are cleared, the tree is collapsed and a
        ' new calculation is needed.
        If CurTBox.InputTyp <> ENUMTextBoxInputTyp.Parameter And CurTBox.Name <> "txt_Pakete" And CurTBox.Name <> "txt_dSr" And CurTBox.Name <> "txt_lSr" And CurTBox.Name <> "txt_SrTyp" And CurTBox.Name <> "txt_Kopfform" Then
            'Bei einer Eingabe muss der Status auf neu gerechnet werden setzen

            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
        End If

        If Not CurTBox.GrpIndex = 0 Then continueCheck(CurTBox.GrpIndex)

    End Sub

    Private Sub TBoxM01Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Lets the shared text box manager handle leaving, then forgets which box is current.
        Dim CurTBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(CurTBox)

        NameOfCurTBox = ""

    End Sub


    ''' <summary>
    ''' Sets the image of one panel button from its group's validity, then enables btn_P05 and
    ''' btn_P06. The button's Tag is the base image index: with Tag "3" a valid group shows 3, or 2
    ''' for the selected button unless FIRM is TORDETRO. An invalid group shows 4.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)

        Dim curRadioButton As RadioButton
        Dim check As Boolean
        Dim AktStatusP05 As Boolean
        Dim i As Integer

        Try
            ' An index with no panel button, for example group 0, ends the check quietly.
            curRadioButton = ColOfPanelButtons.Item(CurGrpindex - 1)
        Catch
            Exit Sub

        End Try


        check = TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM01)

        If check = True Then
            If FIRM = "TORDETRO" Or ((FIRM = "MELLENIA" Or FIRM = "VELRETIX") And curRadioButton.Checked = False) Then
                curRadioButton.ImageIndex = Val(curRadioButton.Tag)
            Else
                curRadioButton.ImageIndex = Val(curRadioButton.Tag) - 1


            End If
        Else
            curRadioButton.ImageIndex = Val(curRadioButton.Tag) + 1


        End If

        AktStatusP05 = True
        check = True

        ' An error image on any of the first four panel buttons disables both btn_P05 and btn_P06.
        ' An error on the fifth button disables only btn_P06.
        For i = 1 To 4
            curRadioButton = ColOfPanelButtons.Item(i - 1)
            If curRadioButton.ImageIndex = Val(curRadioButton.Tag) + 1 Then
                AktStatusP05 = False
                check = False
                Exit For
            End If
        Next

        curRadioButton = ColOfPanelButtons.Item(4)
        If curRadioButton.ImageIndex = Val(curRadioButton.Tag) + 1 Then
            check = False

        End If

        btn_P05.Enabled = AktStatusP05

        btn_P06.Enabled = check

    End Sub


#End Region

    ''' <summary>
    ''' Draws the result text into SoluBMP, but only while panel 6 is shown.
    ''' </summary>
    Private Sub ShowSolutions()
        If CurPanelNr = 6 Then

            Me.Cursor = Cursors.WaitCursor

            Dim SoluArea As Graphics = Graphics.FromImage(SoluBMP)
            Ausgabe.AusgabeTabulator.InitialisiereBITMAP(SoluBMP)

            ' Fills the output variables from the result, the selected screw node and the project
            ' name before the text template is built.
            StatikM_Ausgabe_Obj.set_OutputVariablesM01(NachweisM01, Tree_VM.SelectedNode.Tag, ProjekteVerwaltenOberklasse.CurProject.ProjectName)


            Dim SQL, TextKey As String
            Dim TextCode As String
            Dim workDataRow As DataRow
            Dim workDataTable1 As DataTable


            TextKey = "M01-D-DIN1052-08"

            ' The template code is read from the program database by a fixed key, and Rows(0)
            ' expects that key to exist.
            SQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='" & TextKey & "';"
            workDataTable1 = MyDBCom.DBCommands.getDataTableFromDB(SQL, DBCom.ConProgrDB)

            workDataRow = workDataTable1.Rows(0)
            TextCode = workDataRow.Item("TextCode")

            SoluArea.Clear(PicErgebnis.BackColor)
            AusgabeFormelObj.SendOutputToDisplay(SoluArea, TextCode, BMPCollection, LogoBMP)
            PicErgebnis.Refresh()
            SoluArea.Dispose()

            Me.Cursor = Cursors.Default
        End If

    End Sub


    ''' <summary>
    ''' Scales the system image to fit the picture box while keeping its proportions. A 600x300
    ''' source in a 300x200 box gives ratios 0.5 and 0.667, the smaller one is used, and the result
    ''' is 300x150.
    ''' </summary>
    Private Sub PicSystemImage_Resize(sender As Object, e As EventArgs) Handles PicSystemImage.Resize

        If FIRM = "TORDETRO" And NachweisM01.Optimieren = False Then

            Dim bmap As Bitmap
            Dim xratio As Single
            Dim yratio As Single
            Dim newsize As Size
            If Me.PicSystemImage.Image Is Nothing Then Exit Sub

            ' opt41 picks which stored picture is used as the source.
            If opt41.Checked Then
                bmap = CType(picbox_V1B.Image, Bitmap)
            Else
                bmap = CType(picbox_V2B.Image, Bitmap)
            End If
            xratio = CSng(Me.PicSystemImage.Width / CDbl(bmap.Width))
            yratio = CSng(Me.PicSystemImage.Height / CDbl(bmap.Height))

            If xratio < yratio Then
                yratio = xratio
            Else
                xratio = yratio
            End If

            newsize.Width = CInt(xratio * bmap.Width)
            newsize.Height = CInt(yratio * bmap.Height)

            Dim oldImage As Image = PicSystemImage.Image
            PicSystemImage.Image = New Bitmap(bmap, newsize)
            ' The image that is replaced is disposed only if it is a scaled copy and not one of
            ' the two source pictures.
            If oldImage IsNot picbox_V1B.Image AndAlso oldImage IsNot picbox_V2B.Image Then oldImage.Dispose()

        End If

    End Sub

#Region "Farbänderung bei Buttons"
    ''' <summary>
    ''' Hover highlight: the last hovered button gets its normal or selected color back before the
    ''' new one is tinted. Selected buttons keep their color.
    ''' </summary>
    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim CurButton As RadioButton = sender

        ' Movement inside the same button does nothing, so the color is not set again on every
        ' mouse move.
        If CurButton Is OldButton Then Exit Sub

        If IsNothing(OldButton) = False Then
            If OldButton.Checked = False Then
                OldButton.BackColor = System.Drawing.SystemColors.Control


            Else
                OldButton.BackColor = ActivatedButtonColor
            End If
        End If
        If CurButton.Checked = False Then
            CurButton.BackColor = MovingButtonColor
        End If

        OldButton = CurButton
    End Sub

    ''' <summary>
    ''' Resets the last hovered button and forgets it, so the next hover starts fresh.
    ''' </summary>
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        If IsNothing(OldButton) = False Then
            If OldButton.Checked = False Then
                OldButton.BackColor = System.Drawing.SystemColors.Control


            Else
                OldButton.BackColor = ActivatedButtonColor
            End If
        End If

        OldButton = Nothing
    End Sub
#End Region

    Private Sub dd_Standort_Changed(sender As Object, e As EventArgs) Handles dd_Standort.SelectedIndexChanged
        ' The box stores the selected index as text, and -1 when nothing is selected.
        txt_ddOrt.Text = dd_Standort.SelectedIndex
    End Sub


    Private Sub chk_31_CheckedChanged(sender As Object, e As EventArgs) Handles chk_31.CheckedChanged

        ' Writes the checkbox state into txt_chk as "1" or "0" and sets the font to match.
        If chk_31.Checked Then
            txt_chk.Text = "1"
            RadioButtonsVerwalten.set_FontSelectedControl(chk_31, True)
        Else
            txt_chk.Text = "0"
            RadioButtonsVerwalten.set_FontSelectedControl(chk_31, False)
        End If

    End Sub


    ''' <summary>
    ''' Clears PrintArea to white and draws the roof area projection from the current NachweisM01
    ''' into it.
    ''' </summary>
    Private Sub DachflaechenProjektion()
        Dim myPen As New Pen(Color.Black, 2)
        Ausgabe.AusgabeTabulator.InitialisiereDisplay(picbox_Projektion)
        PrintArea.Clear(Color.White)

        StatikM01_Grafik.ProjektionZeichnen(PrintArea, picbox_Projektion, NachweisM01, FIRM)
        myPen.Dispose()


    End Sub

    ''' <summary>
    ''' Paint handler that draws the same projection straight onto the Graphics of the paint event.
    ''' </summary>
    Private Sub picbox_Projektion_Paint(sender As Object, e As PaintEventArgs)
        Dim RefG As System.Drawing.Graphics = e.Graphics
        Dim myPen As New Pen(Color.Black, 2)
        Ausgabe.AusgabeTabulator.InitialisiereDisplay(picbox_Projektion)
        StatikM01_Grafik.ProjektionZeichnen(RefG, picbox_Projektion, NachweisM01, FIRM)
        myPen.Dispose()
    End Sub


End Class

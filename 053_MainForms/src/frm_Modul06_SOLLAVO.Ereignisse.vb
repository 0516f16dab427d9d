' Handles edits on the module's text boxes and keeps the screw tree, the panel buttons and the
' drawings in step with them. Each edit goes to the text-box manager first. When all four screw
' fields are filled, the matching tree node is selected and the calculation for all screws runs
' once. Editing any other box clears that selection and marks the calculation stale. continueCheck
' turns the group checks into button states, ShowSolutions draws the result text on panel 5, and
' the Paint handler redraws the system image, recomputing geometry only when the first two input
' groups are valid.
Imports System.Data
Imports MyDBCom.DBCommands
Imports MyMsgBox.MyMessageBox
Imports Ausgabe.AusgabeKonstruktor
Imports Ausgabe.AusgabeTabulator
Imports LoadConfig.LoadConfigFromXML
Imports Ausgabe.AusgabeFormel.EinzelAusdruck
Imports SteuerelementeVerwalten
Imports StatikM06.StatikM06_BerechnungIso
Imports VMTreeVerwalten.FastenerTreeViewManagement
Imports DateiVerwaltung
Imports StatikDIN1055.ueberPruefungLastfaelleVorhanden
Imports NormEinstellungen
Imports StatikDIN1055.StatikLasten
Imports GlobaleVariablen.GlobaleVariablen_M06
Imports System.Windows.Forms
Imports Lastannahmen.InputCheckModul3
Imports SteuerelementeIdentifizieren.SteuerElemIdentifizieren
Imports VersionsKonverter.VersionsKonverter
Imports MyColorEinstellungen
Imports statikElemente.GlobaleVariablen_Statik
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass

Partial Public Class frm_Modul06_SOLLAVO
    Inherits System.Windows.Forms.Form

    '##############################################################################################
    '###                                GLOBALE VARIABLEN                                        ##
    '############################################################################################
#Region "GLOBALE Variablen"
    'objekt für Iso Serien von Verbindungsmittelchen

    'Objekt für M06 Berechnung

    'Objekt für Grafik Paint M06

    'Panelbuttons in collection

    'Collection of all my Controls for M06

    'Current Name of the current Control

    'current panelNr

    'boolean the calculation and output are done

    'Ausgabearray

    'check for current Textboxes because if change from tree view to textboxes

#End Region

    '########################################################################################################
    '###                                       EVENT HANDLNG                                              ###
    '########################################################################################################

#Region "Event Handling"


    ''' <summary>
    ''' einzelne textboxen checken
    ''' </summary>
    ''' <param name="sender">TextBox</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TBoxM06TextChanged(sender As Object, e As EventArgs)
        ' The cast throws if the handler is attached to anything other than a
        ' MyControls.MyTextBox, so only those controls may be wired to it.
        Dim MyTBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesChange(MyTBox)

        'Setzen eines Hakacklers, ob die Textbox überhaupt geschrieben werden darf

        If CheckCurrentTextBox = True Then

            'check eingegeben alfaH
            If MyTBox.InputTyp = 0 Then

                ' Val reads an empty or non-numeric entry as 0, so it counts as at most 50 and
                ' enables Panel21.
                If MyTBox.Name = "txt_AlfaH" Then
                    ' Example: "45" enables a disabled Panel21 and "60" disables an enabled one.
                    ' In both cases opt23A is checked again, but only when the panel's state
                    ' actually changes.
                    If Val(txt_AlfaH.Text) <= 50 Then
                        If Panel21.Enabled = False Then
                            Panel21.Enabled = True
                            opt23A.Checked = True

                        End If
                    Else
                        If Panel21.Enabled = True Then
                            Panel21.Enabled = False
                            opt23A.Checked = True
                        End If
                    End If

                End If


            End If


            ' The lookup runs only when the edited box is one of the four screw fields and all
            ' four hold text. A half-filled set never reaches the tree.
            If (MyTBox.Name = "txt_SrTyp" Or MyTBox.Name = "txt_Kopfform" Or MyTBox.Name = "txt_dSr" Or MyTBox.Name = "txt_lSr") And _
                (txt_SrTyp.Text <> "" And txt_Kopfform.Text <> "" And txt_dSr.Text <> "" And txt_lSr.Text <> "") Then


                ' When no node matches this combination of type, head form, diameter and length,
                ' the else branch clears all four screw fields.
                Dim MyNodeToBeSelcted As TreeNode = MyTreeViewManagement.get_TreeNodeToBeSelected(txt_SrTyp.Text, _
                                                                                              txt_Kopfform.Text, _
                                                                                              txt_dSr.Text, _
                                                                                              txt_lSr.Text)
                If IsNothing(MyNodeToBeSelcted) = False Then

                    GET_EingabeParameter()


                    ' TreeView wird  nach ausgewählten Knoten ausgerichtet()
                    MyNodeToBeSelcted.EnsureVisible()
                    ' TreeView wird  markiert
                    Tree_VM.SelectedNode = MyNodeToBeSelcted
                    ' Writes the selected node back into the four info boxes and passes
                    ' CheckCurrentTextBox along with them.
                    MyTreeViewManagement.SET_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)


                    'wenn noch nicht berechnet dann berechnen:
                    If CalculationDone = False Then
                        ' The calculation runs at most once until CalculationDone is reset below
                        ' by editing a box outside the screw fields. It then hands the connector
                        ' list to the tree and forces a repaint of the system image.
                        Cursor = Cursors.WaitCursor
                        M06_Object.Nachweis_M06_ForAllScrews()

                        MyTreeViewManagement.SetConnectorList(Tree_VM, M06_Object.MyConnectorListHTNT)

                        PicSystemImage.Invalidate()
                        CalculationDone = True
                        Cursor = Cursors.Default
                    End If



                    ' The node's Tag is the key into NodeList, and its FastenerListID indexes
                    ' ConnectorList. The same index is used by the Paint handler and by
                    ' ShowSolutions.
                    Dim myCNum As Integer = MyTreeViewManagement.NodeList(Tree_VM.SelectedNode.Tag).FastenerListID

                    ' For a connector whose ImgIndex is 1, the node is written into the info boxes
                    ' a second time, now after the calculation.
                    If M06_Object.MyConnectorListHTNT.ConnectorList(myCNum).ImgIndex = 1 Then

                        MyTreeViewManagement.SET_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)


                    End If


                Else
                    ' No matching node, so the screw selection is emptied rather than left
                    ' pointing at a combination that does not exist.
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If


            End If

        End If


        'setzen des ErrorProviders

        frmMainMDI.SET_ErrorProvider(MyTBox, MyTBox.ErrorNr)


        'TreeView zurücksetzen
        If Not (MyTBox.Name = "txt_dSr" Or MyTBox.Name = "txt_lSr" Or MyTBox.Name = "txt_SrTyp" Or MyTBox.Name = "txt_Kopfform") Then
            ' Changing any input other than the four screw fields drops the screw selection and
            ' forces a new calculation the next time a screw is chosen.
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""

            'Zurücksetzen des Trees
            Tree_VM.CollapseAll()

            'Neu berechnung/Ausgabe ist nötig
            CalculationDone = False
        End If


        'beim verlassen des Textboxfeldes überprüfen ob alle Textboxen, die diese Gruppe 
        'betreffen, richtige Ergebnisse/Eingabewerte aufweisen
        If MyTBox.GrpIndex <> 0 Then
            ' A GrpIndex of 0 means the box belongs to no group, so no button state is updated.
            continueCheck(MyTBox.GrpIndex)
        End If



    End Sub


    ''' <summary>
    ''' verlassen einer textBox
    ''' </summary>
    ''' <param name="sender">MyTextBox</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TBoxM06Leave(sender As Object, e As EventArgs)
        Dim MyTBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(MyTBox)

        ' The name is cleared so the Paint call triggered by Invalidate passes an empty
        ' current-box name to PaintGraphikM06.
        NameOfCurTBox = ""

        'neu zeichnen
        PicSystemImage.Invalidate()
    End Sub


#End Region

    '####################################################################################################################################
    '###                                                UP- DATE M06                                                  ###
    '####################################################################################################################################
#Region "Up-Date M06"


    ''' <summary>
    ''' Group indexes are 1-based, so group n maps to panel button n-1. Buttons 0 to 2 gate both
    ''' btn_P04 and btn_P05, while button 3 gates only btn_P05. Example: if only group 4 fails,
    ''' btn_P04 stays enabled and btn_P05 is disabled.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)


        Dim btn_P1p As Button

        Try
            ' An index with no matching button leaves the method without changing any button.
            btn_P1p = CType(ColOfPanelButtons.Item(CurGrpindex - 1), Button)
        Catch
            Exit Sub
        End Try

        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM06) = True Then
            ' ImageIndex 0 marks a valid group and 1 an invalid one. The later checks read these
            ' values back.
            btn_P1p.ImageIndex = 0
        Else
            btn_P1p.ImageIndex = 1
        End If


        Dim BerechtigungWeiterBlaettern As Boolean = True
        Dim BerechtigungFertigstellen As Boolean = True

        For contInd As Integer = 1 To 3

            ' This loop and Item(3) below assume the collection holds at least four buttons.
            ' Unlike the lookup above, they have no Try around them.
            btn_P1p = CType(ColOfPanelButtons.Item(contInd - 1), Button)

            If btn_P1p.ImageIndex = 1 Then
                BerechtigungWeiterBlaettern = False
                BerechtigungFertigstellen = False
                Exit For
            End If

        Next


        btn_P1p = CType(ColOfPanelButtons.Item(3), Button)
        If btn_P1p.ImageIndex = 1 Then
            BerechtigungFertigstellen = False

        End If


        'Wenn alle Textboxen richtig ausgefüllt dann kann weitergeklattert werden.
        btn_P04.Enabled = BerechtigungWeiterBlaettern

        'wenn alle Textboxen richtig ausgefüllt dann ok und Fertig.
        btn_P05.Enabled = BerechtigungFertigstellen

    End Sub


#End Region




    '#####################################################################################################################
    '###                                   ALLE OUTPUT MÖGLICHEN AUSGEBEN                                          ###
    '#####################################################################################################################
#Region "Aarray Solution"

    'Ausgabe an der Bildschirm
    Private Sub ShowSolutions()

        'abbruchkrit
        If CurPanelNr <> 5 Then
            ' Results are drawn only while panel 5 is shown. On any other panel, calls do nothing.
            Exit Sub
        End If


        Cursor = Cursors.WaitCursor

        Dim g01 As Graphics

        ' The Graphics object draws into SoluBMP and is disposed after output. PicErgebnis is then
        ' refreshed to show the new drawing immediately.
        g01 = Graphics.FromImage(SoluBMP)


        InitialisiereBITMAP(SoluBMP)

        'objekt initialisieren
        OutputVariables.Clear()

        ' Needs a selected tree node. Its FastenerListID chooses which fastener's values are
        ' gathered for output.
        OutputVariables = M06_Object.OutputObj.OutputVariablesM06(M06_Object, MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID)


        'aus datenbank datatable erstellen für Text code
        Dim SQLstring6 As String = _
    "SELECT TextCode " & _
    "FROM Tab_TextCodeForOutput " & _
    "WHERE TextKey='M06-D-DIN1052-08';"

        ' Reads the output text code stored under the fixed key. The code reads Rows(0), so the
        ' table must contain at least one row for that key.
        Dim TextTable As DataTable = getDataTableFromDB(SQLstring6, DBCom.ConProgrDB)

        Dim txtCodeRow1 As DataRow = TextTable.Rows(0)

        Dim TextCode As String = CStr(txtCodeRow1("TextCode"))

        ' Clears the bitmap to the result box's background colour before the formatted output is
        ' drawn on it.
        g01.Clear(PicErgebnis.BackColor)


        'Ausgabe auf den Bildschirm
        AusgabeFormelObj.SendOutputToDisplay(g01, _
                                             TextCode, _
                                             BMPCollection, _
                                             LogoBMP)
        g01.Dispose()
        PicErgebnis.Refresh()

        Cursor = Cursors.Default

    End Sub

#End Region

    '###########################################################################################################################
    '##################                       PAINT COMPONENTS OF THE PICBOX                                        ####
    '###########################################################################################################################
#Region "PicBox Setting"

    Private Sub PicSystemImage_Paint(sender As Object, e As PaintEventArgs) Handles PicSystemImage.Paint
        Dim g01 As Graphics = e.Graphics

        ModulGrafikInitialisieren(g01)

        InitialisiereDisplay(PicSystemImage)


        'Deklaration
        Dim CurHTNTindex As Integer
        Dim NewSchraubeSelected As Boolean

        ' A non-empty screw length marks a chosen screw, and only then is the selected node read.
        ' Otherwise CurHTNTindex stays 0 and NewSchraubeSelected is False.
        If txt_lSr.Text = "" Then
            NewSchraubeSelected = False
        Else
            NewSchraubeSelected = True
            CurHTNTindex = MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID
        End If


        ' "Control" is a system colour name, so the background follows the Windows control colour.
        g01.Clear(System.Drawing.Color.FromName("Control"))


        'Werte aus Textboxen übernehmen
        GET_EingabeParameter()

        '#################################################################################################################################
        'neue Berechnung nur dann, wenn alle Textboxen richtig ausegfüllt wurden'
        If System.Math.IEEERemainder(btn_P01.ImageIndex, 2) = 0 And System.Math.IEEERemainder(btn_P02.ImageIndex, 2) = 0 Then
            'Berechnung der Geometrie
            M06_Object.M06GeometrieRechnen()
            ' IEEERemainder(x, 2) is 0 for even image indexes, so index 0 (valid) passes and 1
            ' (invalid) gives 1. Only when groups 1 and 2 are both valid is the geometry
            ' recomputed and the drawing made with both flags set to True.
            M06_GrafikObj.PaintGraphikM06(g01, M06_Object, NameOfCurTBox, NewSchraubeSelected, True, CurHTNTindex, True)

        Else
            ' With an invalid group the geometry is not recomputed, and the drawing is made with
            ' both flags set to False.
            M06_GrafikObj.PaintGraphikM06(g01, M06_Object, NameOfCurTBox, NewSchraubeSelected, False, CurHTNTindex, False)
        End If


    End Sub


    ''' <summary>
    ''' A size change invalidates the picture box so the drawing is rebuilt for the new dimensions.
    ''' </summary>
    Private Sub PicSystemImage_Resize(sender As Object, e As EventArgs) Handles PicSystemImage.Resize
        'Grafik neu zeichnen
        PicSystemImage.Invalidate()
    End Sub


#End Region


End Class

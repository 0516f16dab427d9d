' Handles the events of the Modul06 form: it wires up its custom text boxes, reacts to input,
' selections and resizing, and draws the 2D sketch, the 3D view and the result panel. Input flows
' from the text boxes and drop-downs through get_EingabeParameter into NachweisM06, which the
' calculation object and the graphics object then read. The form keeps shared state in fields:
' NameOfCurTBox, CheckCurrentTextBox, CalculationDone, OldButton and the Einsetze3DGrafik switch.
' That switch decides whether each handler redraws the 2D picture box or feeds the WPF 3D graphics
' object. DEFINE_LokalHandler must run before any text box event can reach the handlers here.
#Region "Imports"

Imports SteuerelementeVerwalten
Imports Ausgabe
Imports GrafikGrundeinstellungen
Imports MyDBCom
Imports VMTreeVerwalten
Imports WpfAllgemeineRoutinen
Imports AllgemeineRoutinen.DateiHandling

#End Region

Partial Public Class frm_Modul06
    Inherits System.Windows.Forms.Form

    '****************************************************************************************
    '*                          Klassenweite Variablen definieren                           *
    '****************************************************************************************

#Region "Klassenweite Variablen"

    'Anzeigen der Ergebnisse und Berechnung

    ' Declare Viewport3D

#End Region

    '****************************************************************************************
    '*                          Sonstige Ereignisse                                         *
    '****************************************************************************************

#Region "Initialisiere lokale Eventhandler"

    ''' <summary>
    ''' Walks the control tree depth first, children before the control itself. It attaches the
    ''' Enter, TextChanged and Leave handlers to each MyTextBox and collects those boxes for the
    ''' group checks. Running it again on the same tree attaches the handlers a second time and adds
    ''' the boxes again.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)

        Dim MyTxt As MyControls.MyTextBox
        Dim LokControl As Control

        ' Containers such as panels and group boxes are searched recursively, so text boxes nested
        ' at any depth are found.
        If CurControl.Controls.Count <> 0 Then
            For Each LokControl In CurControl.Controls
                DEFINE_LokalHandler(LokControl) 'Aufruf mit aktuellem Control!
            Next
        End If

        If TypeOf CurControl Is MyControls.MyTextBox Then

            'CurControl ist eine TextBox
            MyTxt = CType(CurControl, MyControls.MyTextBox)

            'Entsprechend Ereignishandler definieren
            AddHandler MyTxt.Enter, AddressOf TBoxM06Enter
            AddHandler MyTxt.TextChanged, AddressOf TBoxM06TextChanged
            AddHandler MyTxt.Leave, AddressOf TBoxM06Leave

            ' continueCheck hands this collection to check_IfIndexGrpIsOK, so only boxes gathered
            ' here count toward a group's status.
            ColOfMyControlInM06.Add(MyTxt)

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Reloads the dependent list for the part's second drop-down from the chosen material and
    ''' stores the chosen index in a hidden text box. Any ComboBox not named dd_MatBauteil1 is
    ''' handled as the second part.
    ''' </summary>
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As EventArgs)

        Dim MyDropDown As ComboBox

        If TypeOf sender Is ComboBox Then
            MyDropDown = CType(sender, ComboBox)

            If MyDropDown.Name = "dd_MatBauteil1" Then
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CType(MyDropDown.SelectedItem, String)), 1)
                ' SelectedIndex is converted to its string form implicitly, so an empty selection
                ' writes "-1".
                txt_MatBauteil1.Text = MyDropDown.SelectedIndex
            Else 'Zweites Bauteil
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CType(MyDropDown.SelectedItem, String)), 2)
                txt_MatBauteil2.Text = MyDropDown.SelectedIndex
            End If

        End If

    End Sub


    ''' <summary>
    ''' Mirrors the selected index of the part's second drop-down into the matching text box. Any
    ''' ComboBox other than dd_FKLBauteil1 writes to the second part's box.
    ''' </summary>
    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As EventArgs)

        Dim MyDropDown As ComboBox

        If TypeOf sender Is ComboBox Then
            MyDropDown = CType(sender, ComboBox)


            If MyDropDown.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = MyDropDown.SelectedIndex
            Else 'Zweites Bauteil
                txt_FKLBauteil2.Text = MyDropDown.SelectedIndex
            End If

        End If

    End Sub

    Private Sub dd_nVMGrp_Changed(sender As Object, e As EventArgs) Handles dd_nVMGrp.SelectedIndexChanged
        txt_nVMGrp.Text = dd_nVMGrp.SelectedIndex
    End Sub

    ''' <summary>
    ''' Nodes with image index 1 or 3 clear the four screw fields; any other node fills them from
    ''' the tree node. CheckCurrentTextBox is passed along to that call.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect

        If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""

        Else
            'Nun soll das eingabefeld eingeschaltet werden und der Textname dort eingetragen werden
            VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)

        End If

        ' The 2D sketch is repainted after every selection; the 3D view is updated elsewhere.
        If Not Einsetze3DGrafik Then
            PicSystemImage.Invalidate()
        End If


    End Sub

    ''' <summary>
    ''' Keeps the drawing area at least 765 wide and 355 high, and lets it take the client area
    ''' minus 270 in height. The main panel is placed directly below it.
    ''' </summary>
    Private Sub frm_Modul06_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If Einsetze3DGrafik Then
            ' Example: a client area of 600 by 500 gives width max(765, 600) = 765 and height
            ' max(355, 230) = 355, so the panel's Top becomes 355.
            PicSystemImage3D.Width = System.Math.Max(765, Me.ClientSize.Width)
            PicSystemImage3D.Height = System.Math.Max(255 + 100, Me.ClientSize.Height - 270)

            MainPanelM06.Top = PicSystemImage3D.Height
            PicSystemImage3D.Invalidate()

        Else
            PicSystemImage.Width = System.Math.Max(765, Me.ClientSize.Width)
            PicSystemImage.Height = System.Math.Max(255 + 100, Me.ClientSize.Height - 270)

            MainPanelM06.Top = PicSystemImage.Height
            PicSystemImage.Invalidate()

        End If

    End Sub

#Region "Eintragen aller TextChanged; Enter; Leave-Ereignisse in SUB"


    ''' <summary>
    ''' Remembers which box has focus so the graphics can highlight it, then lets the text box
    ''' manager recolour the boxes.
    ''' </summary>
    Private Sub TBoxM06Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurTextBox As MyControls.MyTextBox

        CurTextBox = CType(sender, MyControls.MyTextBox)

        NameOfCurTBox = CType(CurTextBox, Control).Name

        ' In 3D mode the name is pushed to the graphics object; in 2D mode the Paint handler reads
        ' NameOfCurTBox itself, so invalidating is enough.
        If Einsetze3DGrafik Then
            StatikM_Grafik_Obj.NameOfCurTBox = NameOfCurTBox
        Else
            PicSystemImage.Invalidate()
        End If

        'Nun wird der entsprechende Control in allen Texboxen gesucht un der Hintergrund eingefärbt
        TextBoxVerwaltungObj.TextBoxesEnter(CurTextBox)


    End Sub

    ''' <summary>
    ''' Runs on every edit of a registered box. When CheckCurrentTextBox is set, it applies
    ''' dependent settings and may select a screw in the tree and run the calculations. It then
    ''' updates the error marker and clears the screw selection when a non-screw input changed.
    ''' Finally it re-evaluates the radio button group of the box.
    ''' </summary>
    Private Sub TBoxM06TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurTextBox As MyControls.MyTextBox

        CurTextBox = CType(sender, MyControls.MyTextBox)

        'Nun wird der entsprechende Control in allen Texboxen gesucht un der Hintergrund wieder eingefärbt
        TextBoxVerwaltungObj.TextBoxesChange(CurTextBox)

        If CheckCurrentTextBox Then
            'Ausklinkung : Nur wenn A>50mm ist muss die Flanschbreite verdoppelt werden
            If CurTextBox.InputTyp = GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.USE_Replace AndAlso CType(CurTextBox, Control).Name = "txt_AlfaH" Then
                'Einstellen der Radiobuttons
                If TextBoxVerwaltung.ValSng(txt_AlfaH.Text) <= 50 Then
                    ' For txt_AlfaH values of 50 or less, Panel21 is enabled; above 50 it is
                    ' disabled. opt23A is checked only when the panel's state actually flips, so
                    ' an existing choice survives further edits on the same side of 50.
                    If Me.Panel21.Enabled = False Then
                        Me.Panel21.Enabled = True
                        Me.opt23A.Checked = True
                    End If
                Else
                    If Me.Panel21.Enabled Then
                        Me.Panel21.Enabled = False
                        Me.opt23A.Checked = True
                    End If
                End If
            End If

            'Alle Einstellungen Checken !
            If CType(CurTextBox, Control).Name = "txt_Kopfform" Then

                'Nachschauen ob für Kopfform kurzbezeichnung reingeschrieben wurde????
                Dim a As Boolean = CheckCurrentTextBox
                ' Writing Text here raises TextChanged again for this box. Clearing the flag first
                ' keeps that nested call from running the checks a second time; the saved value is
                ' then restored.
                CheckCurrentTextBox = False
                CurTextBox.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(CurTextBox.Text)
                CheckCurrentTextBox = a

            End If


            'Wenn die txtBoxen Flanschform, Kopfform , Kopfdurchmesser, Schraubenlänge ausgefüllt sind dann tree öffnen
            If (CType(CurTextBox, Control).Name = "txt_SrTyp" Or _
                                 CType(CurTextBox, Control).Name = "txt_Kopfform" Or _
                                  CType(CurTextBox, Control).Name = "txt_dSr" Or _
                                   CType(CurTextBox, Control).Name = "txt_lSr") And _
                                    (Not (txt_SrTyp.Text = "" Or _
                                          txt_Kopfform.Text = "" Or _
                                           txt_dSr.Text = "" Or _
                                           txt_lSr.Text = "")) Then


                ' This branch is reached only when one of the four screw fields was edited and all
                ' four hold text. If no tree node matches them, all four fields are cleared.
                Dim CurNode As TreeNode = VMTreeVerwalten.VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                If Not IsNothing(CurNode) Then
                    Me.get_EingabeParameter()

                    CurNode.EnsureVisible()
                    Tree_VM.SelectedNode = CurNode

                    ' The calculation for all screws runs once and is then cached through
                    ' CalculationDone. The flag is reset only when a non-screw input changes.
                    If Not CalculationDone Then
                        Me.Cursor = Cursors.WaitCursor
                        StatikM_Berechnung_Obj.Nachweis_M06_ForAllScrews(NachweisM06)

                        If Not Einsetze3DGrafik Then
                            PicSystemImage.Invalidate()
                        End If

                        CalculationDone = True
                        Me.Cursor = Cursors.Default
                    End If

                    'Nun muss noch kurz der spezifische Anchluss gerechnet werden!!!
                    'Es muss geprüft werden ob eine Schraubenlänge eingegangen wurde, wenn nicht dann wird die erste verwendet.
                    Dim SelectedScrew As Boolean
                    Dim TagNr As Integer
                    ' With no length entered, TagNr keeps its default of 0, so the first entry of
                    ' SrListe is used for the single-screw check.
                    If txt_lSr.Text = "" Then
                        SelectedScrew = False
                    Else
                        SelectedScrew = True
                        TagNr = CInt(Me.Tree_VM.SelectedNode.Tag)
                    End If
                    StatikM_Berechnung_Obj.Nachweis_M06_SelectedScrew(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(TagNr), NachweisM06)

                    'nun alle grafikparameter übergeben
                    If Einsetze3DGrafik Then
                        ' In 3D mode the selection state, the results and the screw index go to
                        ' the graphics object. In 2D mode the Paint handler derives them itself.
                        StatikM_Grafik_Obj.SelSr = SelectedScrew
                        StatikM_Grafik_Obj.NachweisM06 = NachweisM06
                        StatikM_Grafik_Obj.SrIndex = TagNr
                    End If

                Else
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""

                End If


            End If


        End If

        ' The error marker is refreshed for every edit, whether or not CheckCurrentTextBox is set.
        frmMainMDI.SET_ErrorProvider(CurTextBox, CurTextBox.ErrorNr)

        ' Any change to a box other than the four screw fields invalidates the screw selection.
        ' The fields are cleared and the tree is collapsed. Clearing those fields raises
        ' TextChanged on screw-field names, which do not re-enter this branch.
        If (CType(CurTextBox, Control).Name <> "txt_dSr") And _
            (CType(CurTextBox, Control).Name <> "txt_lSr") And _
             (CType(CurTextBox, Control).Name <> "txt_SrTyp") And _
             (CType(CurTextBox, Control).Name <> "txt_Kopfform") Then

            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""

            'Alle Nodes im Tree zusammenziehen
            Me.Tree_VM.CollapseAll()
            CalculationDone = False

        End If

        ' A GrpIndex of 0 means the box belongs to no radio button group.
        If CurTextBox.GrpIndex <> 0 Then
            'Die Eingabe wurde verändert, es kann also ein Status sich verändert haben!
            continueCheck(CurTextBox.GrpIndex)
        End If

    End Sub

    ''' <summary>
    ''' Ends the focus highlight. In 3D mode it re-reads the inputs so the graphics object gets the
    ''' current NachweisM06 and an empty box name.
    ''' </summary>
    Private Sub TBoxM06Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurTextBox As MyControls.MyTextBox

        CurTextBox = CType(sender, MyControls.MyTextBox)

        TextBoxVerwaltungObj.TextBoxesLeave(CurTextBox)


        NameOfCurTBox = ""

        If Einsetze3DGrafik Then
            Me.get_EingabeParameter()
            StatikM_Grafik_Obj.NachweisM06 = NachweisM06
            StatikM_Grafik_Obj.NameOfCurTBox = NameOfCurTBox
        Else
            PicSystemImage.Invalidate()
        End If


    End Sub


#End Region

    ''' <summary>
    ''' Sets the image of the group's radio button from the group's validity and enables the two
    ''' continue buttons. The image index encodes state relative to the button's Tag t: t-1 or t
    ''' means the group is OK, and t+1 means it is not.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)

        Dim firstbtn As Boolean
        Dim secondbtn As Boolean
        Dim i As Integer
        Dim CurButton As RadioButton

        ' The group index is 1-based, so GrpIndex 1 maps to the first button. An index outside the
        ' collection ends the method without changes.
        Try
            CurButton = CType(ColOfPanelButtons(CurGrpindex - 1), RadioButton)
        Catch ex As Exception
            ' Falscher Grp Index wurde übergeben
            Exit Sub
        End Try

        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM06) Then

            ' And binds tighter than Or. The first FIRM value always gets image t; the other two
            ' get t only when the button is unchecked. Every other case gets t-1.
            If FIRM = "TORDETRO" Or (FIRM = "MELLENIA" Or FIRM = "VELRETIX") And Not CurButton.Checked Then
                CurButton.ImageIndex = Val(CurButton.Tag)
            Else
                CurButton.ImageIndex = Val(CurButton.Tag) - 1
            End If

        Else
            CurButton.ImageIndex = Val(CurButton.Tag) + 1
        End If


        ' Both continue buttons start enabled and are disabled by any button that shows the not-OK
        ' image t+1.
        firstbtn = True
        secondbtn = True

        'Button drei sollte für den Anwender immer erlaubt sein,
        'er kann dort schließlich schon Input machen

        For i = 1 To 3

            ' Example: if the second button has Tag 10 and ImageIndex 11, both btn_P04 and btn_P05
            ' are disabled and the loop stops.
            CurButton = CType(ColOfPanelButtons(i - 1), RadioButton)

            If CurButton.ImageIndex = Val(CurButton.Tag) + 1 Then
                firstbtn = False
                secondbtn = False
                Exit For
            End If

        Next

        ' The fourth button gates only btn_P05, so btn_P04 can stay enabled while that group is
        ' still incomplete.
        CurButton = CType(ColOfPanelButtons(3), RadioButton)
        If CurButton.ImageIndex = Val(CurButton.Tag) + 1 Then
            secondbtn = False
        End If

        btn_P04.Enabled = firstbtn
        btn_P05.Enabled = secondbtn

    End Sub

    '****************************************************************************************
    '*                            Panel anzeigen                                            *
    '****************************************************************************************

#Region "Panel 5: Ausgabe der Berechnung"

    ''' <summary>
    ''' Renders the calculation report into SoluBMP and shows it in PicErgebnis. It runs only while
    ''' panel 5 is active. Tree_VM must have a selected node, because its Tag selects the screw for
    ''' the output.
    ''' </summary>
    Private Sub ShowSolutions()

        Dim MyDataRow As DataRow
        Dim MyDataTable As DataTable
        Dim g As Graphics
        Dim strSQL As String

        If CurPanelNr <> 5 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The Graphics object is created from the bitmap and is disposed after the output has been
        ' sent, before the picture box is refreshed.
        g = Graphics.FromImage(SoluBMP)
        AusgabeTabulator.InitialisiereBITMAP(SoluBMP)

        StatikM_Ausgabe_Obj.set_OutputVariablesM06(NachweisM06, _
                                                  CInt(Tree_VM.SelectedNode.Tag))

        'Aktuelle Norm
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' The report template is picked by the current timber norm key: the DIN 1052 key
            ' selects the DIN text code, and any other key selects the EC text code.
            strSQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M06-D-DIN1052-08';"
        Else
            strSQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M06-D-EC';"
        End If

        MyDataTable = MyDBCom.DBCommands.getDataTableFromDB(strSQL, DBCom.ConProgrDB)

        ' Only the first row is read; an empty result table makes Rows(0) throw.
        MyDataRow = MyDataTable.Rows(0)
        Dim TotalString As String = CStr(MyDataRow("TextCode"))

        g.Clear(PicErgebnis.BackColor)

        AusgabeFormelObj.SendOutputToDisplay(g, TotalString, BMPCollection, LogoBMP)
        g.Dispose()
        PicErgebnis.Refresh()

        Me.Cursor = Cursors.Default

        ' In 3D mode a screenshot of the viewport area is saved as visual3d.bmp in MyPath. The
        ' dock panel width is passed as the horizontal offset.
        If Einsetze3DGrafik Then
            Dim MyWidth, MyHeight, Diff As Integer

            MyWidth = CInt(UserControl11.mainViewport3D.ActualWidth)
            MyHeight = CInt(UserControl11.mainViewport3D.ActualHeight)
            Diff = CInt(UserControl11.myDockPanel.Width)

            'Hier wird ein Screenshot gemacht und gespeichert
            AllgemeineRoutinen.DateiHandling.ScreenshotSpeichern(MyWidth, MyHeight, Diff, Me.Handle, frmMainMDI.MyPath & "\visual3d.bmp")

        End If

    End Sub

#End Region

    '****************************************************************************************
    '*                            Grafikroutinen                                            *
    '****************************************************************************************


    Private Sub PicSystemImage_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint

        ' Draws the 2D sketch. The geometry is recomputed only when neither btn_P01 nor btn_P02
        ' shows the not-OK image t+1; otherwise it is drawn from the existing NachweisM06 with
        ' both flags False.
        Dim g As Graphics = e.Graphics
        Dim SrIndex As Integer
        Dim SelSr As Boolean

        'Grafikeinstellungen anpassen
        GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(g)

        Ausgabe.AusgabeTabulator.InitialisiereDisplay(PicSystemImage)


        '##################################################

        Me.get_EingabeParameter()

        'Prüfen ob Schraube vorhanden ist oder nicht
        If Me.txt_lSr.Text = "" OrElse Me.Tree_VM.SelectedNode Is Nothing Then
            ' A screw counts as selected only when a length is entered and a tree node is
            ' selected. Otherwise SrIndex stays 0 and SelSr stays False.
            SelSr = False
        Else
            SelSr = True
            SrIndex = CInt(Me.Tree_VM.SelectedNode.Tag)
        End If

        g.Clear(Color.FromName("Control"))

        If Einsetze3DGrafik Then
            PicSystemImage3D.Visible = True
            PicSystemImage.Visible = False
        Else
            PicSystemImage3D.Visible = False
            PicSystemImage.Visible = True
        End If

        ' This is the same readiness test used by PicSystemImage3D_VisibleChanged, so the 2D and
        ' 3D views switch between full and partial drawing together.
        If btn_P01.ImageIndex <> CInt(btn_P01.Tag) + 1 And btn_P02.ImageIndex <> CInt(btn_P02.Tag) + 1 Then
            get_EingabeParameter() 'In Modul 00 deklariert
            StatikM_Berechnung_Obj.M06GeometrieRechnen(45, NachweisM06)
            Call StatikM_Grafik_Obj.PaintGraphikM06(g, NachweisM06, Me.NameOfCurTBox, SelSr, True, SrIndex, True)
        Else
            Call StatikM_Grafik_Obj.PaintGraphikM06(g, NachweisM06, Me.NameOfCurTBox, SelSr, False, SrIndex, False)
        End If


    End Sub

    ''' <summary>
    ''' Resizing redraws whichever view is active; in 3D mode the WPF control is invalidated instead
    ''' of the picture box.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize

        If Einsetze3DGrafik Then
            UserControl11.InvalidateVisual()
        Else
            PicSystemImage.Invalidate()
        End If


    End Sub



    '****************************************************************************************
    '*                            MouseMove-Ereignisse PanelButtons                         *
    '****************************************************************************************

    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        ' Hover highlight for the panel radio buttons. OldButton remembers the last highlighted
        ' button so its colour can be restored when the mouse moves on.
        Dim btn As RadioButton

        btn = CType(sender, RadioButton)

        ' Repeated MouseMove events over the same button do nothing, which avoids resetting
        ' colours on every pixel.
        If btn Is OldButton Then Exit Sub

        ' The previous button goes back to the activated colour if checked, or to the default
        ' control colour if not.
        If Not IsNothing(OldButton) Then
            If Not OldButton.Checked Then
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = Me.ActivatedButtonColor
            End If
        End If

        If Not btn.Checked Then
            btn.BackColor = Me.MovingButtonColor
        End If

        OldButton = btn

    End Sub

    ''' <summary>
    ''' Restores the last hovered button's colour and forgets it, so the next MouseMove starts
    ''' fresh.
    ''' </summary>
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        If IsNothing(OldButton) Then Exit Sub

        If Not OldButton.Checked Then
            OldButton.BackColor = SystemColors.Control
        Else
            OldButton.BackColor = ActivatedButtonColor
        End If
        OldButton = Nothing

    End Sub

    '****************************************************************************************
    '*                            3D Darstellung                                            *
    '****************************************************************************************

    Private Sub PicSystemImage3D_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSystemImage3D.VisibleChanged
        'Wenn Control sichtbar wird dann auch erst die Grafiken hier durchrechnen!!!!

        Dim SrIndex As Integer
        Dim SelSr As Boolean
        ' The 3D scene is built only when the host becomes visible in 3D mode. The readiness test
        ' on btn_P01 and btn_P02 matches the 2D Paint handler, and the camera is aligned
        ' afterwards from the new scene size.
        If Me.PicSystemImage3D.Visible = True And Einsetze3DGrafik Then
            'Oberräche neu initialisieren!!!
            Me.get_EingabeParameter()

            'Prüfen ob Schraube vorhanden ist oder nicht
            If Me.txt_lSr.Text = "" Then
                SelSr = False
            Else
                SelSr = True
                ' Unlike the Paint handler, this path reads the selected node whenever a length is
                ' entered, without checking it for Nothing.
                SrIndex = CInt(Me.Tree_VM.SelectedNode.Tag)
            End If

            'Etwas kurios muss der Zugriff hier ausschauen!
            'Es liegt, wie immer, an der Reihenfolge unser Initialisierungen!! 
            '2 Umfahrungen sind leider nötig!!!
            PicSystemImage.Visible = False

            If Me.btn_P01.ImageIndex <> CInt(btn_P01.Tag) + 1 And Me.btn_P02.ImageIndex <> CInt(btn_P02.Tag) + 1 Then
                ' In Modul 00 deklariert
                Me.get_EingabeParameter()
                StatikM_Berechnung_Obj.M06GeometrieRechnen(45, NachweisM06)

                StatikM_Grafik_Obj.Draw(False, 50, 50, NachweisM06, Me.NameOfCurTBox, SelSr, True, SrIndex, True)
            Else
                StatikM_Grafik_Obj.Draw(False, 50, 50, NachweisM06, Me.NameOfCurTBox, SelSr, False, SrIndex, False)
            End If

            Wpf3DKameraAusrichten()

        End If

    End Sub

    ''' <summary>
    ''' WPF-Teil der 3D-Darstellung. Die WPF-Typen stehen nur in diesen Routinen, die allein bei
    ''' Einsetze3DGrafik laufen; so lädt die Form auch ohne WPF (2D-Skizze).
    ''' </summary>
    Private Sub Wpf3DGrafikErzeugen()
        ' The ElementHost takes over the bounds, name, colour and tab index of the placeholder
        ' control and starts hidden. PicSystemImage3D_VisibleChanged fires only once it is shown.
        Dim Host As New System.Windows.Forms.Integration.ElementHost With {.BackColor = PicSystemImage3D.BackColor, .Bounds = PicSystemImage3D.Bounds, .Name = PicSystemImage3D.Name, .TabIndex = PicSystemImage3D.TabIndex, .Visible = False}
        UserControl11 = New Pic3DErgebnis.UserControl1
        Host.Child = UserControl11
        ' The placeholder is swapped for the host, and the field is pointed at the host, so the
        ' resize and visibility code afterwards works on the host.
        Me.Controls.Remove(PicSystemImage3D)
        Me.Controls.Add(Host)
        PicSystemImage3D = Host
        ' Loaded is raised by hand so the user control initialises before the viewport is read
        ' from it, even though it is not yet shown.
        UserControl11.RaiseEvent(New System.Windows.RoutedEventArgs(System.Windows.FrameworkElement.LoadedEvent))
        ' Viewport
        MainViewport3D = UserControl11.mainViewport3D
        Me.StatikM_Grafik_Obj.MainViewport = MainViewport3D
    End Sub

    ''' <summary>
    ''' Places an orthographic camera at (6, 5, 8). The look direction is its exact negation, so the
    ''' camera aims at the origin, and Kameraweite sets the view width.
    ''' </summary>
    Private Sub Wpf3DKameraSetzen(ByVal Kameraweite As Integer)
        Dim Kameraposition As New System.Windows.Media.Media3D.Point3D(6, 5, 8)
        Dim Blickrichtung As New System.Windows.Media.Media3D.Vector3D(-6, -5, -8)
        WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.SetOrthographicCamera(Kameraposition, Blickrichtung, Kameraweite, MainViewport3D)
    End Sub

    ''' <summary>
    ''' Copies the scene extents from the graphics object into the user control. It then derives the
    ''' camera position from them, sets the view width to 2.5 times the largest extent, and applies
    ''' the orthographic camera.
    ''' </summary>
    Private Sub Wpf3DKameraAusrichten()
        Dim DimX, DimY, DimZ As Double
        'Hier müssen zwei Dinge erledigt werden: Die Groesste dimensionen von der Grafik übernehmen
        'und eine lookatposition übergeben
        With Me.UserControl11
            .GroessteDimensionen = Me.StatikM_Grafik_Obj.GroessteDimensionen
            .MaxVonDimensionen = Me.StatikM_Grafik_Obj.MaxVonDimensionen
            .MittelPunkt = Me.StatikM_Grafik_Obj.MittelPunkt

            ' Example: MaxVonDimensionen 8 gives a view width of CInt(20.0) = 20.
            Dim a As Integer = CInt(.MaxVonDimensionen * 2.5)
            DimX = .GroessteDimensionen.X + 3.5
            DimY = .GroessteDimensionen.Y
            DimZ = .GroessteDimensionen.Z

            ' The larger of Y and Z gets the bigger offset. If they are equal, the DimY case
            ' matches first. Example: Y = 10 and Z = 4 give DimY 16.7 and DimZ 9.
            Select Case Math.Max(DimY, DimZ)
                Case Is = DimY
                    DimY = DimY + 6.7
                    DimZ = DimZ + 5
                Case Is = DimZ
                    DimY = DimY + 5
                    DimZ = DimZ + 6
            End Select

            Dim MyCameraPos As New System.Windows.Media.Media3D.Point3D(DimX, DimY, DimZ)
            Dim MyCameraPosPoint As System.Windows.Media.Media3D.Point3D = MyCameraPos
            ' Position plus direction is (0, 1, 0), so the camera always looks at that point
            ' whatever the scene size.
            Dim LookDirection As New System.Windows.Media.Media3D.Vector3D(-DimX, -DimY + 1, -DimZ)

            Call WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.SetOrthographicCamera(MyCameraPosPoint, LookDirection, a, MainViewport3D)

        End With
    End Sub

End Class

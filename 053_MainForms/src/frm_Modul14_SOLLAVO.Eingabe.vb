' Collects and manages the input for one calculation module and triggers its calculation and
' drawing. On load it wires handlers to the radio-button groups, dropdowns, custom text boxes and
' panel buttons. It also creates the calculation object M14_Object, the tree manager and the
' drawing bitmaps, so every other handler depends on Load having run first. The checked radio
' buttons are stored by name in the text boxes txt_NKL, txt_VMAnordnung and txt_Richtung, and
' get_EingabeParameter later resolves those names back into values. Opening panel 4 or 5 copies
' all inputs into M14_Object, runs the calculation once until CalculationDone is false again, and
' refreshes the tree. Panel 5 also draws the selected fastener and shows the results.
Imports VMTreeVerwalten
Imports SteuerelementeVerwalten
Imports MyControls


Partial Public Class frm_Modul14_SOLLAVO
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

    '+++++++++++ Variabeln für Bildausgabe ++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub frm_Modul14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The graphics object is keyed with the same module name as the calculation object, and
        ' PanelButtonClick uses it to paint into PrintArea.
        M14_GrafikObj = New StatikM14.StatikM14_GrafikIso("SOLLAVO")

        Me.BackColor = GlobalBackroundColor

        frmMainMDI.Statik_DIN1052_Abs7_1_2_Tab4_Obj = Statik_DIN1052_Abs7_1_2_Tab4_Obj

        '-------Radiobutton-Unterklasse NKLEinstellen
        Dim CurControl As Control
        Dim OptNKL As RadioButton

        ' Each radio button in the group gets optNKL_Changed, which keeps txt_NKL equal to the
        ' name of the checked button.
        For Each CurControl In grp_NKL.Controls
            If TypeOf CurControl Is RadioButton Then
                OptNKL = CType(CurControl, RadioButton)
                AddHandler OptNKL.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next CurControl
        ' Checking raises CheckedChanged only if the state actually changes, so the next line sets
        ' the text explicitly in case opt_NKL1 was already checked.
        opt_NKL1.Checked = True
        txt_NKL.Text = "opt_NKL1"

        '-------Radiobutton-Unterklasse Verstärkung Einstellen
        For Each CurControl In grp32.Controls
            If TypeOf CurControl Is RadioButton Then
                OptNKL = CType(CurControl, RadioButton)
                AddHandler OptNKL.CheckedChanged, AddressOf AnordnungVM_Changed
            End If
        Next CurControl
        ' The same pattern applies here, but AnordnungVM_Changed also copies the button's Tag into
        ' the angle box and enables or disables cbox_31.
        opt32A.Checked = True
        txt_VMAnordnung.Text = "opt32A"

        '-------Radiobutton-Unterklasse Einbringrichtung Einstellen
        For Each CurControl In grp34.Controls
            If TypeOf CurControl Is RadioButton Then
                OptNKL = CType(CurControl, RadioButton)
                AddHandler OptNKL.CheckedChanged, AddressOf EinbringrichtungVM_Changed
            End If
        Next CurControl
        opt33A.Checked = True
        txt_Richtung.Text = "opt33A"


        ' Both buttons share one click handler and one text handler, so those handlers must tell
        ' the buttons apart by sender.
        AddHandler btn_31.Click, AddressOf btnKLED_Click
        AddHandler btn_32.Click, AddressOf btnKLED_Click
        AddHandler btn_31.TextChanged, AddressOf btnKLED_TextChanged
        AddHandler btn_32.TextChanged, AddressOf btnKLED_TextChanged

        ' Choosing a material refills the matching strength-class dropdown, and choosing a class
        ' mirrors its index into a text box.
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected


        ' The lists are filled after the handlers are attached, so any selection the filling makes
        ' already refills the class lists.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul14-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul14-2")


        ' Handler auf alle Textbox zuweisen
        For Each CurControl In Me.Controls
            ' The recursion reaches text boxes nested inside group boxes and panels, not just the
            ' form's direct children.
            DEFINE_LokalHandler(CurControl)
        Next

        M14_Object = New StatikM14.StatikM14_BerechnungIso("SOLLAVO", frmMainMDI.Sprache.LandesKennungInput, frmMainMDI.Sprache.LandesKennungOutput, "D", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER, NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5, NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS, NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)

        'Initialisierung der Nachweisliste
        Tree_VM.ImageList = frmMainMDI.imgList_TreeViewVM
        ' The tree manager binds Tree_VM to the connector list, and SetConnectorList rebinds it
        ' after each calculation.
        MyTreeViewManagement = New FastenerTreeViewManagement(Tree_VM, M14_Object.MyConnectorList)

        'Panels initialisieren
        Dim i As Integer

        ' The list order fixes each panel's index, and PanelButtonClick relies on it matching the
        ' two-digit suffix of the button names.
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)

        For i = 0 To ColOfPanels.Count - 1
            Dim CurPanel As Panel
            CurPanel = CType(ColOfPanels.Item(i), Panel)

            With CurPanel
                ' The panels start stacked 25 units apart, for example P01 at 5 and P05 at 105.
                ' Tag 0 marks a panel in its upper, unshifted position.
                .Top = 5 + 25 * i
                .Left = 5
                .Tag = 0
            End With
        Next

        'Tasks definieren
        Dim myInt As Integer
        Dim CurPanelButton As Button

        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)

        For myInt = 0 To ColOfPanelButtons.Count - 1
            CurPanelButton = CType(ColOfPanelButtons.Item(myInt), Button)
            AddHandler CurPanelButton.Click, AddressOf PanelButtonClick
            CurPanelButton.ImageList = frmMainMDI.imgList_TreeViewVM
            CurPanelButton.ImageIndex = 0
        Next
        ' Clicking P01 sets CurPanelNr to 1, which pushes P02 to P05 down by 270 so that P01's
        ' content is visible.
        btn_P01.PerformClick()

        ' The image sits at top 405, the same offset the Resize handler uses when it computes the
        ' height.
        PicSystemImage.Left = 5
        PicSystemImage.Top = 405

        'Initialisierung der SystemImage
        CurSysBMP = New Bitmap(800, 450)

        'In die BMPCollection integrieren
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)

        ' PrintArea draws into CurSysBMP in points, and the panel 5 path clears it and paints into
        ' it again.
        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = GraphicsUnit.Point


        'Initialisierung der Ergebnisbitmap
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP
    End Sub

    Private Sub PanelButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myInt, myIntBtn As Integer
        Dim CurBtn As Button

        If TypeOf sender Is Button Then
            CurBtn = CType(sender, Button)
            ' The panel number comes from the last two characters of the button name, so "btn_P04"
            ' gives 4. Button names must end in two digits or CInt throws.
            CurPanelNr = CInt(Strings.Right(CurBtn.Name, 2))

            ' The loop runs 54 steps of 5 units, moving panels 270 in total. Tag flips only on the
            ' last step so that every earlier step still sees the old state.
            For myIntBtn = 1 To 54
                'Alle Felder über dem anklicktem werden geschlossen
                Dim CurPanel As Panel
                ' For example, with P01 open (P02 to P05 at Tag 1), clicking btn_P03 moves P02 and
                ' P03 up 270 to 25 and 50 and sets their Tag to 0. P04 and P05 already have Tag 1
                ' and stay where they are.
                For myInt = 1 To ColOfPanels.Count
                    If myInt <= CurPanelNr Then
                        CurPanel = CType(ColOfPanels.Item(myInt - 1), Panel)
                        If Not CurPanel.Tag = 0 Then
                            CurPanel.Top -= 5
                            If myIntBtn = 54 Then CurPanel.Tag = 0
                        End If
                    Else
                        CurPanel = CType(ColOfPanels.Item(myInt - 1), Panel)
                        If CurPanel.Tag = 0 Then
                            CurPanel.Top += 5
                            If myIntBtn = 54 Then CurPanel.Tag = 1
                        End If
                    End If
                Next myInt
            Next myIntBtn

            'Ergebnis ausgeben
            If CurPanelNr = 4 Then
                If CalculationDone = False Then
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    ' The order matters: the inputs must reach M14_Object before the calculation,
                    ' and the tree can only show the connector list the calculation produced.
                    Call get_EingabeParameter()
                    M14_Object.Nachweis_M14_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Tree_VM, M14_Object.MyConnectorList)
                    CalculationDone = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End If

            ElseIf CurPanelNr = 5 Then
                Dim CurFastenerListID As Integer

                If CalculationDone = False Then
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    Call get_EingabeParameter()
                    M14_Object.Nachweis_M14_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Tree_VM, M14_Object.MyConnectorList)
                    CalculationDone = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End If

                ' Drawing needs a selected node. Its Tag indexes NodeList to get the fastener ID,
                ' and without a selection neither the drawing nor ShowSolutions runs.
                If Tree_VM.SelectedNode IsNot Nothing Then
                    CurFastenerListID = MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID

                    ' System Anzeigen
                    GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
                    Ausgabe.AusgabeTabulator.InitialisierePrinterPicDisplay(CType(CurSysBMP, Bitmap))

                    ' The bitmap is reused, so it is cleared before each repaint.
                    PrintArea.Clear(Color.White)
                    M14_GrafikObj.PaintGraphikM14(PrintArea, M14_Object, NameOfCurTBox, True, True, CurFastenerListID, True)

                    ShowSolutions()
                End If
            End If


            'Schaltet das Druckmenu abhängig vom CurPanelnummer um
            'Druck und Seitenansicht ist frei geschaltet ab Widerstandsgraphik
            If CurPanelNr < 5 Then
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
            End If
        End If
    End Sub


    Private Sub get_EingabeParameter()
        Dim ALFA_Sr, TFastener As Single
        Dim CurControl As Control

        ' The angle is stored in degrees, and ALFA_Sr holds it in radians for the trigonometry.
        M14_Object.AngleFastenerGRAD = CSng(Val(txt_ALFA_Sr_GRAD.Text))
        ALFA_Sr = CSng(M14_Object.AngleFastenerGRAD / 180 * Math.PI)

        M14_Object.TimberElementOld.Querschnittswerte.b = CSng(Val(txt_b1.Text))
        M14_Object.TimberElementOld.Querschnittswerte.h = CSng(Val(txt_h1.Text))
        M14_Object.TimberElementReI.Querschnittswerte.b = CSng(Val(txt_b2.Text))
        M14_Object.TimberElementReI.Querschnittswerte.h = CSng(Val(txt_h2.Text))

        ' CInt rounds, so any input from 89.5 to 90.5 takes this branch, which uses b directly
        ' instead of dividing by the near-zero cosine.
        If CInt(Val(txt_ALFA_Sr_GRAD.Text)) = 90 Then
            M14_Object.TimberElementOld.Querschnittswerte.t_Fastener = CSng(Val(txt_b1.Text))
            M14_Object.TimberElementReI.Querschnittswerte.t_Fastener = CSng(Val(txt_b2.Text))
        Else
            ' t = min(b/sinα, 0.5h/cosα)·sinα. With b=10, h=20 and α=30°: b/sin gives 20, 10/cos
            ' gives 11.55, so t = 11.55·0.5 ≈ 5.77. At α=0, b/0 is infinity, the minimum is 0.5h,
            ' and t becomes 0.
            TFastener = CSng(Math.Min(M14_Object.TimberElementOld.Querschnittswerte.b / Math.Sin(ALFA_Sr), 0.5 * M14_Object.TimberElementOld.Querschnittswerte.h / Math.Cos(ALFA_Sr)) * Math.Sin(ALFA_Sr))
            M14_Object.TimberElementOld.Querschnittswerte.t_Fastener = TFastener
            TFastener = CSng(Math.Min(M14_Object.TimberElementReI.Querschnittswerte.b / Math.Sin(ALFA_Sr), 0.5 * M14_Object.TimberElementReI.Querschnittswerte.h / Math.Cos(ALFA_Sr)) * Math.Sin(ALFA_Sr))
            M14_Object.TimberElementReI.Querschnittswerte.t_Fastener = TFastener
        End If

        ' The material key is found from the displayed text, while the class key uses the dropdown
        ' position in Liste2FKL. Both are stored as strings.
        M14_Object.MatKeyTimberElementReI = CStr(MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Index)
        M14_Object.FKLKeyTimberElementReI = CStr(MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index)
        M14_Object.TimberElementReI.Predrilled = False

        M14_Object.MatKeyTimberElementOld = CStr(MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index)
        M14_Object.FKLKeyTimberElementOld = CStr(MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index)
        M14_Object.TimberElementOld.Predrilled = False

        ' NKL definieren
        CurControl = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(Me, txt_NKL.Text)
        M14_Object.NKL_ID = CInt(CurControl.Tag)
        M14_Object.NKL_Text = CurControl.Text

        ' The entered load values are divided by 100 before they are stored, while LSys is
        ' multiplied by 100 further down.
        M14_Object.ExternalLoads(0) = CSng(Val(txt_g.Text) / 100)
        M14_Object.StandardLoadEffectsIndexList(0) = 201

        M14_Object.ExternalLoads(1) = CSng(Val(txt_q1.Text) / 100)
        M14_Object.ExternalLoads(2) = CSng(Val(txt_q2.Text) / 100)

        ' These settings are fixed for this module and are not read from the form.
        M14_Object.nBauteile = 1

        'Holm auswählen
        M14_Object.VerstaerkungHolz = True


        'Einbringrichtung
        M14_Object.RichtungVH = opt33A.Checked

        M14_Object.sFastener = CSng(Val(txt_sVM.Text))

        ' FastenerCouple is true only while arrangement A is selected.
        M14_Object.FastenerCouple = opt32A.Checked

        M14_Object.aVerstaerkung = 0

        M14_Object.LSys = CSng(Val(txt_LSys.Text) * 100)
        M14_Object.nVM_Grp = 4

    End Sub

#End Region

#Region "Änderungen der NKL"

    'Wenn eines der optNKL geändert wird
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurRadioButton As RadioButton

        If TypeOf sender Is RadioButton Then
            CurRadioButton = CType(sender, RadioButton)

            ' The text changes only for the button that became checked. The button losing its
            ' check still goes to RadioButtonCheckedChanced.
            If CurRadioButton.Checked And txt_NKL.Text <> CurRadioButton.Name Then
                txt_NKL.Text = CurRadioButton.Name
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(CurRadioButton)
        End If
    End Sub

#End Region

#Region "Änderungen der Verstärkung"

    Private Sub EinschraubRichtungSchalten()
        grp34.Enabled = True
    End Sub


    ''' <summary>
    ''' Resets the second member's inputs to their defaults before running continueCheck(2).
    ''' </summary>
    Private Sub VerstaerkungEinstellen()
        grp24.Visible = True

        If dd_MatBauteil2.Items.Count > 0 Then
            dd_MatBauteil2.SelectedIndex = 0
        End If

        txt_b2.Text = "0.00"
        txt_h2.Text = "0.00"

        txt_sVM.Enabled = True

        Call continueCheck(2)

    End Sub


    ''' <summary>
    ''' Setting ErrorNr to 0 and clearing MustInput lets the main form's error provider remove the
    ''' markers on b2 and h2.
    ''' </summary>
    Private Sub HolzBereinigen()
        txt_b2.ErrorNr = 0
        txt_b2.MustInput = False
        frmMainMDI.SET_ErrorProvider(txt_b2, txt_b2.ErrorNr)

        txt_h2.ErrorNr = 0
        txt_h2.MustInput = False
        frmMainMDI.SET_ErrorProvider(txt_h2, txt_h2.ErrorNr)
    End Sub

#End Region

#Region "Änderungen der Anordnung von Verbindungsmittel"

    Private Sub AnordnungVM_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurRadioButton As RadioButton

        If TypeOf sender Is RadioButton Then
            CurRadioButton = CType(sender, RadioButton)

            If CurRadioButton.Checked And txt_VMAnordnung.Text <> CurRadioButton.Name Then
                txt_VMAnordnung.Text = CurRadioButton.Name
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(CurRadioButton)

            ' The arrangement button's Tag holds the fastener angle in degrees, which
            ' get_EingabeParameter reads back from this box. It is copied whether or not the
            ' sender is checked.
            txt_ALFA_Sr_GRAD.Text = CStr(CurRadioButton.Tag)

            ' cbox_31 is usable only with arrangement C. Any other arrangement unchecks and
            ' disables it.
            If opt32C.Checked = True Then
                cbox_31.Enabled = True
            Else
                cbox_31.Checked = False
                cbox_31.Enabled = False
            End If
            PicSystemImage.Invalidate()
        End If

    End Sub


    Private Sub EinbringrichtungVM_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurRadioButton As RadioButton

        If TypeOf sender Is RadioButton Then
            CurRadioButton = CType(sender, RadioButton)

            If CurRadioButton.Checked And txt_Richtung.Text <> CurRadioButton.Name Then
                txt_Richtung.Text = CurRadioButton.Name
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(CurRadioButton)

        End If
        ' This sits outside the type check, so the image repaints for any sender.
        PicSystemImage.Invalidate()

    End Sub


#End Region

#Region "Verwaltung der Variablent"

    'DEFINE_LokalHandler weist den Controls, soweit sie dem entsprechen lokale Handler zu
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim CurTextBox As MyControls.MyTextBox

        ' The children are handled before the control itself, so nested custom text boxes are also
        ' collected.
        If CurControl.Controls.Count <> 0 Then
            Dim ContrChildObj As Control
            For Each ContrChildObj In CurControl.Controls
                DEFINE_LokalHandler(ContrChildObj)
            Next
        End If

        If TypeOf CurControl Is MyControls.MyTextBox Then
            CurTextBox = CType(CurControl, MyControls.MyTextBox)

            AddHandler CurTextBox.Enter, AddressOf TBoxM14Enter
            AddHandler CurTextBox.TextChanged, AddressOf TBoxM14TextChanged
            AddHandler CurTextBox.Leave, AddressOf TBoxM14Leave

            ColOfMyControlInM14.Add(CurTextBox)
        End If

    End Sub

    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurListBox As ComboBox

        If TypeOf sender Is ComboBox Then
            CurListBox = CType(sender, ComboBox)

            ' Senders are told apart by name, so any combo box other than dd_MatBauteil1 updates
            ' member 2.
            If CurListBox.Name = "dd_MatBauteil1" Then
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CStr(CurListBox.SelectedItem)), 1)
                txt_MatBauteil1.Text = CStr(CurListBox.SelectedIndex)
            Else
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CStr(CurListBox.SelectedItem)), 2)
                txt_MatBauteil2.Text = CStr(CurListBox.SelectedIndex)
            End If

        End If
    End Sub

    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurListBox As ComboBox
        If TypeOf sender Is ComboBox Then
            CurListBox = CType(sender, ComboBox)
            If CurListBox.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = CStr(CurListBox.SelectedIndex)
            Else
                txt_FKLBauteil2.Text = CStr(CurListBox.SelectedIndex)

            End If
        End If
    End Sub

#End Region

#Region "Verarbeitung Klick TreeView"

    Private Sub Tree_VM_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect

        ' Nodes with image index 1 or 3 clear the info boxes, while all other nodes fill them from
        ' the manager.
        If CheckCurrentTextBox = True Then
            If Me.Tree_VM.SelectedNode.ImageIndex = 1 Or Me.Tree_VM.SelectedNode.ImageIndex = 3 Then
                txt_dSr.Text = ""
                txt_lSr.Text = ""
                txt_Kopfform.Text = ""
                txt_SrTyp.Text = ""
            Else
                MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
            End If
            PicSystemImage.Invalidate()
        End If

    End Sub


#End Region

#Region "Popup am TreeView"

    Private CurrentNode As TreeNode

    ''' <summary>
    ''' The tooltip changes only when the mouse reaches a different node, and CurrentNode remembers
    ''' the last one handled.
    ''' </summary>
    Private Sub tree_VM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove
        Dim CurNode As TreeNode
        Dim CurId As Integer

        'Aktuellen Knoten ermitteln
        CurNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(MousePosition))

        ' Over empty space, CurrentNode is reset to Nothing, so moving back onto the same node
        ' shows its tooltip again.
        If IsNothing(CurNode) = True Then
            If CurNode IsNot CurrentNode Then
                CurrentNode = CurNode
            End If
            Exit Sub
        End If

        'Wenn Knotenwechsel
        If CurNode IsNot CurrentNode Then
            'wenn neuer Knoten zugewiesen kann anzeigen
            If IsNothing(MyTreeViewManagement.NodeList(CInt(CurNode.Tag)).FastenerToolTip) = False Then
                CurId = MyTreeViewManagement.NodeList(CInt(CurNode.Tag)).FastenerListID
                If M14_Object.MyConnectorList.ConnectorList(CurId).ToolTipText <> "" Then
                    frmMainMDI.ToolTip.SetToolTip(Tree_VM, M14_Object.MyConnectorList.ConnectorList(CurId).ToolTipText)
                Else
                    frmMainMDI.ToolTip.RemoveAll()
                End If
                'Neuen Knoten zuweisen
                CurrentNode = CurNode

                'ansonsten alten löschen
            Else
                frmMainMDI.ToolTip.RemoveAll()
            End If
        End If

    End Sub

    Private Sub frm_Modul14_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Below 650 the image keeps a fixed height of 240. Otherwise it reaches 5 units short of
        ' the form height measured from top 405, so a height of 800 gives 390.
        If Me.Height < 650 Then
            PicSystemImage.Height = 240
        Else
            PicSystemImage.Height = Me.Height - 405 - 5
        End If
    End Sub

#End Region

#Region "Verwaltung der Textboxen"

    Private Sub TBoxM14Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurTextBox As MyControls.MyTextBox

        CurTextBox = CType(sender, MyControls.MyTextBox)
        ' The name is passed to PaintGraphikM14 so the drawing can react to the focused field, and
        ' Invalidate triggers the repaint.
        NameOfCurTBox = CurTextBox.Name
        PicSystemImage.Invalidate()

        TextBoxVerwaltungObj.TextBoxesEnter(CurTextBox)
    End Sub

#End Region

End Class

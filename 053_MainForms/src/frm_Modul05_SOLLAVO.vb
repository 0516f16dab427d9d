' Drives a five-step input form for a timber connector check: the user fills panels of text boxes,
' radio buttons and material lists, and the values are copied into a StatikM05_BerechnungIso
' object that computes results for every screw. Panels slide open when their button is clicked.
' Opening panel 4 or 5 runs the calculation once and loads the connector list into a tree view.
' Selecting a tree node or typing screw data into four info boxes chooses the connector that is
' drawn and, on panel 5, printed as formatted output. Editing any other input clears the selection
' and marks the calculation stale, and the panel buttons' icons gate which later panels can be
' opened.
Imports VMTreeVerwalten
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports StatikM05
Imports StatikM05.StatikM05_BerechnungIso
Imports StatikM05.StatikM05_GrafikIso
Imports StatikM05.StatikM05_Ausgabe
Imports Ausgabe
Imports Ausgabe.AusgabeKonstruktor
Imports Ausgabe.AusgabeFormel
Imports Ausgabe.AusgabeTabulator
Imports System.Drawing.Printing
Imports System.Drawing.Bitmap
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass
Public Class frm_Modul05_SOLLAVO

#Region "Klassen"
    Private MyTreeViewManagement As FastenerTreeViewManagement  'Objekt zur Verwaltung der Primär und Sekundär-Traegerstäbe
    ''' <summary>
    ''' Holds both the entered geometry, materials and loads and the computed connector list; it is
    ''' created in Load and refilled by get_EingabeParameter before each calculation or drawing.
    ''' </summary>
    Private M05_Object As StatikM05_BerechnungIso
    Private M05_GrafikObj As StatikM05_GrafikIso
    ''' <summary>
    ''' Setting this through its property also caches its formula output object, which ShowSolutions
    ''' uses to render results.
    ''' </summary>
    Private _StatikM_Ausgabe_Obj As StatikM05_Ausgabe
    Private _DBCom As MyDBCom.DBCommands

    Private _FIRM As String
    Private _GlobalBackroundColor As Color
    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As AusgabeFormel
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

#End Region

#Region "Eigenschaften"
    Property StatikM_Ausgabe_Obj() As StatikM05_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM05_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            ' This setter is the only place _AusgabeFormelObj is filled, so the caller must assign
            ' this property before panel 5 is shown.
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property
    Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
        End Set
    End Property
    ReadOnly Property FIRM() As String

        Get
            Return _FIRM
        End Get
    End Property
    ReadOnly Property AusgabeFormelObj() As AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    ReadOnly Property BMPCollection() As ArrayList
        Get
            ' Shared list of bitmaps; Load empties it and puts this form's system image into it,
            ' and ShowSolutions hands it to the output renderer.
            Return frm_MainMDI.BMPCollection
        End Get
    End Property
    ReadOnly Property LogoBMP() As Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property
    Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property
    Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property
    Property VM_TreeVerwaltenObj As VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(value As VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
    End Property
    Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property

    Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property
    Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property
#End Region

#Region "globale Variables"

    ''' <summary>
    ''' Gates the tree lookup in TBoxM05TextChanged and is handed to
    ''' set_SelectedTreeNodeIntoInfoBoxes whenever the info boxes are filled from a node.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True 'Property for Activate Check and Formating of Textbox
    Private _MovingButtonColor As Color
    Private _ActivatedButtonColor As Color
    ''' <summary>
    ''' The five sliding panels P01 to P05 in order; list index plus one equals the panel number.
    ''' </summary>
    Private ColOfPanels As New ArrayList
    ''' <summary>
    ''' Panel buttons in the same order as ColOfPanels, so a text box's GrpIndex minus one selects
    ''' its button in continueCheck.
    ''' </summary>
    Private ColOfPanelButtons As New ArrayList
    ''' <summary>
    ''' Every MyTextBox found at any nesting depth, collected for the group validity check in
    ''' continueCheck.
    ''' </summary>
    Private ColOfMyControlInM05 As New ArrayList
    ''' <summary>
    ''' Name of the focused text box, passed to the drawing code; empty when no box has focus.
    ''' </summary>
    Private NameOfCurTBox As String
    ''' <summary>
    ''' Panel number taken from the last two characters of the clicked button's name, for example
    ''' "btn_P03" gives 3.
    ''' </summary>
    Private CurPanelNr As Integer
    ''' <summary>
    ''' True once Nachweis_M05_ForAllScrews has run for the current inputs; any edit outside the
    ''' four connector boxes sets it back to False so panels 4 and 5 recalculate.
    ''' </summary>
    Private CalculationDone As Boolean = False

    'Abbildung des Tragwerksystems
    Private SoluBMP As Bitmap
    Private PrintArea As Graphics
    Private CurSysBMP As Image

#End Region
    Property MovingButtonColor As Color
        Get
            Return _MovingButtonColor
        End Get
        Set(ByVal value As Color)
            _MovingButtonColor = value
        End Set
    End Property
    Property ActivatedButtonColor As Color
        Get
            Return _ActivatedButtonColor
        End Get
        Set(ByVal value As Color)
            _ActivatedButtonColor = value
        End Set
    End Property

    ''' <summary>
    ''' MaterialVerwObj, frmMainMDI, TextBoxVerwaltungObj and GlobalBackroundColor are read here
    ''' without being created, so the owner must set them before the form loads.
    ''' </summary>
    Private Sub frm_Modul05_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Initialisiere Objekt für Zeichnung und RTF-Ausgabe
        M05_GrafikObj = New StatikM05_GrafikIso("SOLLAVO")

        'Properties des Formulars "frm_Modul05_SOLLAVO"
        Me.BackColor = GlobalBackroundColor
        Dim k, t As Integer
        Dim iRadio As Control
        Dim iButton As Button
        Dim CurControl As Control
        Dim iPanel As Panel

        'initialisiere für die einzelnen Bauteile die Materialien und die Festigkeitsklassen,
        For Each iRadio In grp_NKL.Controls
            If TypeOf iRadio Is RadioButton Then
                Dim CurRadio As RadioButton = CType(iRadio, RadioButton)
                AddHandler CurRadio.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        opt_NKL1.Checked = True
        ' txt_NKL stores the name of the checked option; get_EingabeParameter later looks that
        ' control up by name and reads its Tag as the ID.
        txt_NKL.Text = "opt_NKL1"

        For Each iRadio In grp_LED.Controls
            If TypeOf iRadio Is RadioButton Then
                Dim CurRadio As RadioButton = CType(iRadio, RadioButton)
                AddHandler CurRadio.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"

        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected

        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        ' Material lists are filled after the selection handlers are attached, so the
        ' strength-class lists are populated through MatBauteil_Selected.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul05-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul05-2")


        'Textboxen initialisiert
        For Each CurControl In Me.Controls
            DEFINE_LokalHandler(CurControl)
        Next

        ' Created only after the text boxes are wired and before the tree manager, because
        ' FastenerTreeViewManagement needs its ConnectorListV.
        M05_Object = New StatikM05_BerechnungIso("SOLLAVO", frmMainMDI.Sprache.LandesKennungInput, frmMainMDI.Sprache.LandesKennungOutput, "D",
                                                  NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER,
                                                  NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5,
                                                  NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS,
                                                  NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)

		Tree_VM.ImageList = frmMainMDI.imgList_TreeViewVM


		MyTreeViewManagement = New FastenerTreeViewManagement(Tree_VM, M05_Object.ConnectorListV)


		ColOfPanels.Add(P01)
		ColOfPanels.Add(P02)
		ColOfPanels.Add(P03)
		ColOfPanels.Add(P04)
		ColOfPanels.Add(P05)
        'Initialisieren der Position und der Vorgeschichte der Panels
        For t = 0 To ColOfPanels.Count - 1
            iPanel = CType(ColOfPanels.Item(t), Panel)
            With iPanel
                .Top = 5 + 25 * t
                .Left = 5
                .Tag = 0 '0 = nicht ausgefahren
            End With
        Next
        'erzeugen der ArrayList der Buttons
        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)
        ' ImageIndex 0 is the green arrow, 1 the yellow one; continueCheck and
        ' PicSystemImage_Paint read these indices as the validity state of each group.
        For k = 0 To ColOfPanelButtons.Count - 1
            iButton = CType(ColOfPanelButtons.Item(k), Button)
            AddHandler iButton.Click, AddressOf PanelButtonClick
            iButton.ImageList = frmMainMDI.imgList_TreeViewVM
            iButton.ImageIndex = 0
        Next

		' Runs PanelButtonClick for panel 1, so the form opens with the first input panel visible.
		btn_P01.PerformClick()

		'Abbildung des Tragwerksystems
		PicSystemImage.Left = 5
		PicSystemImage.Top = 405
		' Fixed 800 by 450 off-screen image that panel 5 draws the system into; being in
		' BMPCollection it becomes part of the output.
		CurSysBMP = New Bitmap(800, 450)
		BMPCollection.Clear()
		BMPCollection.Add(CurSysBMP)
		PrintArea = Graphics.FromImage(CurSysBMP)
		PrintArea.PageUnit = GraphicsUnit.Point

		'Zeichenfläche für die Ausgabe von den Berechnungsergebnissen
		SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
		PicErgebnis.Image = SoluBMP
	End Sub

	''' <summary>
	''' Slides panels in 54 steps of 5 units, so each moving panel travels 270 units. Panels up to
	''' the clicked one that are open move up and are marked closed; panels after it that are closed
	''' move down and are marked open, opening a gap below the clicked panel. Clicking btn_P02 with
	''' all closed moves P03 to P05 down by 270 and leaves P01 and P02 in place.
	''' </summary>
	Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

		If TypeOf sender Is Button Then
			Dim CurButton As Button = CType(sender, Button)

			'Garantiere, das aktueller Button sichtbar ist
			CurPanelNr = CInt(Microsoft.VisualBasic.Right(CurButton.Name, 2))
			'zeige Dateneingabepanel
			Dim i, j As Integer
			Dim CurPanel As Panel
			i = 1
			Do
				For j = 1 To ColOfPanels.Count
					If j <= CurPanelNr Then
						CurPanel = CType(ColOfPanels.Item(j - 1), Panel)
						If Not CurPanel.Tag = 0 Then
							CurPanel.Top -= 5.0
							' The Tag is switched only on the last step, so every step of the loop
							' still treats the panel as moving.
							If i = 54 Then CurPanel.Tag = 0   '0 = Panel nicht ausgefahren 1 = Panel ausgefahren
						End If
					Else
						CurPanel = CType(ColOfPanels.Item(j - 1), Panel)
						If CurPanel.Tag = 0 Then
							CurPanel.Top += 5.0
							If i = 54 Then CurPanel.Tag = 1   '0 = Panel nicht ausgefahren 1 = Panel ausgefahren
						End If
					End If
				Next
				i = i + 1
			Loop While i <= 54

			' Panel 4 shows the results tree, so the calculation must exist before it is
			' displayed; it runs only while CalculationDone is False.
			If CurPanelNr = 4 Then
				If CalculationDone = False Then
					Me.Cursor = Windows.Forms.Cursors.WaitCursor
					get_EingabeParameter()
					M05_Object.Nachweis_M05_ForAllScrews()

					MyTreeViewManagement.SetConnectorList(Tree_VM, M05_Object.ConnectorListV)

					CalculationDone = True
					Me.Cursor = Cursors.Default

				End If

			ElseIf CurPanelNr = 5 Then
				If CalculationDone = False Then
					Me.Cursor = Cursors.WaitCursor
					get_EingabeParameter()
					M05_Object.Nachweis_M05_ForAllScrews()

					MyTreeViewManagement.SetConnectorList(Tree_VM, M05_Object.ConnectorListV)

					CalculationDone = True
					Me.Cursor = Cursors.Default
				End If

				Dim ConnectorListID As Integer
				' The Tag of the selected tree node indexes NodeList, and its FastenerListID picks
				' the connector to draw. Without a selected node nothing is drawn.
				If Not IsNothing(Tree_VM.SelectedNode) Then
				ConnectorListID = MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID

				'Grafik initialisieren
                GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
                InitialisierePrinterPicDisplay(CurSysBMP)

                PrintArea.Clear(Color.White)
                M05_GrafikObj.PaintGraphikM05(PrintArea, M05_Object, NameOfCurTBox, True, True, ConnectorListID, True)
                ShowSolutions()
                End If
            End If

            ' Menu items 0401 and 0402 are enabled only while panel 5 is showing.
            If CurPanelNr < 5 Then
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies every input from the form into M05_Object; Val reads the leading number of each text,
    ''' so "12abc" gives 12 and text with no leading number gives 0. It runs before each calculation
    ''' and on every repaint of the system image.
    ''' </summary>
    Sub get_EingabeParameter()

        With M05_Object
            'b/h Eigenschaften
            .TimberElementSp.Querschnittswerte.b = CSng(Val(txt_bSp.Text))
            .TimberElementSp.Querschnittswerte.h = CSng(Val(txt_hSp.Text))

            .TimberElementKb.Querschnittswerte.b = CSng(Val(txt_bKb.Text))
            .TimberElementKb.Querschnittswerte.h = CSng(Val(txt_hKb.Text))

            .DN_GRAD = CSng(Val(txt_DN.Text))

            'Materialeigenschaften
            .MatKeyTimberElementSp = CStr(MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil1.SelectedItem).Index)
            .FKLKeyTimberElementSp = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index
            .TimberElementSp.Predrilled = False
            .MatKeyTimberElementKb = CStr(MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil2.SelectedItem).Index)
            .FKLKeyTimberElementKb = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index
            .TimberElementKb.Predrilled = False

            Dim CurControl As Control
            ' txt_LED and txt_NKL hold the name of the checked option; that control's Tag supplies
            ' the ID and its Text the label.
            CurControl = Get_Control(Me, txt_LED.Text)
            .KLED_ID = CInt(CurControl.Tag)
            .LED_Text = CurControl.Text

            CurControl = Get_Control(Me, txt_NKL.Text)
            .NKL_ID = CInt(CurControl.Tag)
            .NKL_Text = CurControl.Text
            .V_d = CSng(Val(txt_V_d.Text)) 'kN
            .N_d = CSng(Val(txt_N_d.Text)) 'kN
            .Kombinieren = False

        End With

    End Sub

    ''' <summary>
    ''' Called for both the option being unchecked and the one being checked; only the checked one
    ''' writes its name into txt_NKL, while RadioButtonCheckedChanced runs for both.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is RadioButton Then
            Dim CurRadio As RadioButton = CType(sender, RadioButton)
            If CurRadio.Checked And Not txt_NKL.Text = CurRadio.Name Then
                txt_NKL.Text = CurRadio.Name
            End If
            RadioButtonCheckedChanced(CurRadio)
        End If

    End Sub
    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is RadioButton Then
            Dim CurRadio As RadioButton = CType(sender, RadioButton)
            If CurRadio.Checked And Not txt_LED.Text = CurRadio.Name Then
                txt_LED.Text = CurRadio.Name
            End If
            RadioButtonCheckedChanced(CurRadio)
        End If

    End Sub
    ''' <summary>
    ''' Any combo box other than dd_MatBauteil1 is treated as component 2. Changing a material
    ''' refills the strength-class list for that component and copies the selected index into the
    ''' matching text box.
    ''' </summary>
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is ComboBox Then
            Dim CurCB As ComboBox = CType(sender, ComboBox)
            If CurCB.Name = "dd_MatBauteil1" Then
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CurCB.SelectedItem) _
                                              , 1)
                txt_MatBauteil1.Text = CStr(CurCB.SelectedIndex)
            Else
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CurCB.SelectedItem) _
                                              , 2)
                txt_MatBauteil2.Text = CStr(CurCB.SelectedIndex)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first, children before the control itself, so text boxes inside
    ''' panels and group boxes are found at any depth.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)

        Dim TBox As MyControls.MyTextBox
        Dim SubControl As Control
        If CurControl.Controls.Count <> 0 Then
            For Each SubControl In CurControl.Controls
                DEFINE_LokalHandler(SubControl)
            Next
        End If

        If TypeOf CurControl Is MyControls.MyTextBox Then
            TBox = CType(CurControl, MyControls.MyTextBox)
            'notwendige Ereignisse
            AddHandler CType(TBox, Control).Enter, AddressOf TBoxM05Enter
            AddHandler CType(TBox, Control).TextChanged, AddressOf TBoxM05TextChanged
            AddHandler CType(TBox, Control).Leave, AddressOf TBoxM05Leave
            'Textboxen werden zur Liste der Textboxen dieses Formulars hinzugefügt.
            ColOfMyControlInM05.Add(TBox)
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen strength-class index into the matching text box; any combo not named
    ''' dd_FKLBauteil1 is treated as component 2.
    ''' </summary>
    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is ComboBox Then
            Dim CurCB As ComboBox = CType(sender, ComboBox)
            If CurCB.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = CStr(CurCB.SelectedIndex)
            Else
                txt_FKLBauteil2.Text = CStr(CurCB.SelectedIndex)
            End If
        End If

    End Sub

    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect

		' Nodes with image index 1 or 3 are not filled into the info boxes; instead the four boxes
		' are cleared. Other nodes fill them from the manager.
		If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
        Else
			MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
        End If
        PicSystemImage.Invalidate()

    End Sub

    Dim _currentNode As TreeNode
    ''' <summary>
    ''' Updates the tree tooltip only when the mouse moves onto a different node; the node's Tag
    ''' indexes NodeList, whose FastenerListID indexes the connector list holding the tooltip text.
    ''' </summary>
    Private Sub tree_VM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove

        Dim HoverNode As TreeNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(MousePosition))
        Dim _ConectorListIndex As Integer
        ' Moving off all nodes stores Nothing, so re-entering any node refreshes the tooltip.
        If IsNothing(HoverNode) Then
            _currentNode = HoverNode
        ElseIf _currentNode Is HoverNode Then
            Exit Sub
        ElseIf Not IsNothing(MyTreeViewManagement.NodeList(CInt(HoverNode.Tag)).FastenerToolTip) Then
            _ConectorListIndex = CInt(HoverNode.Tag)
            If Not M05_Object.ConnectorListV.ConnectorList(MyTreeViewManagement.NodeList(_ConectorListIndex).FastenerListID).ToolTipText = "" Then
                frmMainMDI.ToolTip.SetToolTip(Tree_VM, M05_Object.ConnectorListV.ConnectorList(MyTreeViewManagement.NodeList(_ConectorListIndex).FastenerListID).ToolTipText)
            Else : frmMainMDI.ToolTip.RemoveAll()
            End If
            _currentNode = HoverNode

        Else
            frmMainMDI.ToolTip.RemoveAll()
        End If

    End Sub

    Private Sub frm_Modul05_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Below a form height of 650 the image stays 240 high; above it fills down from top 405
        ' with a 5 margin, so height 800 gives 390, and at 650 both rules give 240.
        If Me.Height < 650 Then
            PicSystemImage.Height = 240
        Else
            PicSystemImage.Height = Me.Height - 405 - 5
        End If

    End Sub


#Region "TextBox Behandlung"

    Private Sub TBoxM05Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurTBox As MyControls.MyTextBox
        CurTBox = CType(sender, MyControls.MyTextBox)
        ' Remembered so the drawing can refer to the focused input; the Invalidate repaints the
        ' system image with it.
        NameOfCurTBox = CType(CurTBox, Control).Name
        PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(CurTBox)

    End Sub
    ''' <summary>
    ''' After the shared text box handling, a change to any of the four connector boxes, once all
    ''' four are filled, looks up the matching tree node, selects it and ensures a calculation
    ''' exists. A change to any other box clears those four, collapses the tree and marks the
    ''' calculation stale. Finally the box's group is rechecked.
    ''' </summary>
    Private Sub TBoxM05TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurTBox As MyControls.MyTextBox

        'Textboxen werden aktualisiert bzw. initialisiert, je nachdem welche Eingaben schon erfolgt sind
        ' neue Variable für die Textbox anlegen
        CurTBox = CType(sender, MyControls.MyTextBox)

        'Aktualisiere Textboxen
        TextBoxVerwaltungObj.TextBoxesChange(CurTBox)

        If CheckCurrentTextBox = True Then
            If CurTBox.InputTyp = 0 Then
            End If
            If (CType(CurTBox, Control).Name = "txt_SrTyp" Or
                CType(CurTBox, Control).Name = "txt_Kopfform" Or
                CType(CurTBox, Control).Name = "txt_dSr" Or
                CType(CurTBox, Control).Name = "txt_lSr") And
                Not (txt_SrTyp.Text = "" Or
                txt_Kopfform.Text = "" Or
                txt_dSr.Text = "" Or
                txt_lSr.Text = "") Then

				'Positionieren auf der TreeView
				Dim myNode As TreeNode = MyTreeViewManagement.get_TreeNodeToBeSelected(txt_SrTyp.Text,
																			txt_Kopfform.Text,
																			txt_dSr.Text,
																			txt_lSr.Text)
                If Not IsNothing(myNode) Then
                    ' Inputs are copied before selecting the node, since a missing calculation is
                    ' run below from the current form values.
                    get_EingabeParameter()
                    myNode.EnsureVisible()
                    ' Setting SelectedNode also raises Tree_VM_AfterSelect, which may clear or
                    ' refill the info boxes and repaints the image.
                    Tree_VM.SelectedNode = myNode
					MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)

                    'Berechnung akutalisieren, indem die Ergebnisse zum geänderten Stab aktualisiert werden
                    If Not CalculationDone Then
                        Me.Cursor = Cursors.WaitCursor

                        M05_Object.Nachweis_M05_ForAllScrews()
                        MyTreeViewManagement.SetConnectorList(Tree_VM, M05_Object.ConnectorListV)

                        PicSystemImage.Invalidate()

                        CalculationDone = True
                        Me.Cursor = Cursors.Default

                    End If

                    'Beschreibungsabelle befüllen:
                    Dim ConnectorListID As Integer = MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID
                    If M05_Object.ConnectorListV.ConnectorList(ConnectorListID).ImgIndex = 1 Then
						MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
                    End If
                End If
            End If
        End If
        'Zeige den Error Status der TextBox in der Protokoll mit Hilfe des ERRORPROVIDERS
        frmMainMDI.SET_ErrorProvider(CurTBox, CurTBox.ErrorNr)

        ' Clearing the four connector boxes re-enters this handler for each of them; their names
        ' are excluded here and at least one box is then empty, so those nested calls neither
        ' reset again nor search the tree.
        If Not (CType(CurTBox, Control).Name = "txt_dSr" Or
               CType(CurTBox, Control).Name = "txt_lSr" Or
               CType(CurTBox, Control).Name = "txt_SrTyp" Or
               CType(CurTBox, Control).Name = "txt_Kopfform") Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
        End If

        ' A GrpIndex of 0 means the box belongs to no panel group.
        If Not CurTBox.GrpIndex = 0 Then
            continueCheck(CurTBox.GrpIndex)
        End If

    End Sub
    Private Sub TBoxM05Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurTBox As MyControls.MyTextBox
        CurTBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(CurTBox)

        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

#End Region

    ''' <summary>
    ''' Sets the group button's arrow from the validity of that group's boxes, then derives which
    ''' later panels may open. btn_P04 needs buttons 1 to 3 all green; btn_P05 additionally needs
    ''' button 4 green. If only P04 is yellow, btn_P04 is enabled and btn_P05 disabled.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)

        Dim CurButton As Button
        Dim CheckTrue, CheckStatikTrue As Boolean
        Dim k As Integer

        ' A group number with no matching button raises here and leaves without changes.
        Try
            CurButton = CType(ColOfPanelButtons(CurGrpindex - 1), Button)
        Catch
            Exit Sub
        End Try

        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM05) Then
            CurButton.ImageIndex = 0  'zeige grünen Pfeil
        Else
            CurButton.ImageIndex = 1  'zeige gelben Pfeil
        End If

        CheckTrue = True
        CheckStatikTrue = True

        For k = 1 To 3
            CurButton = CType(ColOfPanelButtons.Item(k - 1), Button)
            If CurButton.ImageIndex = 1 Then
                CheckTrue = False
                CheckStatikTrue = False
                Exit For
            End If
        Next

        CurButton = CType(ColOfPanelButtons.Item(3), Button)
        If CurButton.ImageIndex = 1 Then CheckStatikTrue = False
        btn_P04.Enabled = CheckTrue
        btn_P05.Enabled = CheckStatikTrue

    End Sub

    ''' <summary>
    ''' Renders the formatted results of the selected connector into the result bitmap; it does
    ''' nothing outside panel 5 and expects a selected tree node, whose Tag indexes NodeList.
    ''' </summary>
    Private Sub ShowSolutions()

        If Not CurPanelNr = 5 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        Dim Zeichenfläche As Graphics = Graphics.FromImage(SoluBMP)
        InitialisiereBITMAP(SoluBMP)
        OutputVariables.Clear()

        ' The output values are built for the connector behind the selected node and replace the
        ' previous set.
        OutputVariables = M05_Object.OutputObj.OutputVariablesM05(M05_Object, MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID)

        Dim ZeileInDB As DataRow
        Dim strSQL As String
        ' Reads the layout text codes for the output under a fixed key; the table must return at
        ' least one row, since Rows(0) is read directly.
        strSQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey=" & "'" & "M05-D-DIN1052-08s" & "';"
        Dim tabletextcode As DataTable = MyDBCom.DBCommands.getDataTableFromDB(strSQL, DBCom.ConProgrDB)

        ZeileInDB = tabletextcode.Rows(0)
        Dim textcodes As String = CStr(ZeileInDB("TextCode"))
        Zeichenfläche.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(Zeichenfläche, textcodes, BMPCollection, LogoBMP)
        ' The Graphics from FromImage is disposed here, then Refresh shows the updated bitmap
        ' immediately.
        Zeichenfläche.Dispose()

        PicErgebnis.Refresh()

        Me.Cursor = Cursors.Default
    End Sub

	''' <summary>
	''' Redraws the system picture from current inputs on every paint, so get_EingabeParameter runs
	''' each time. Without a screw length or a selected node no connector is marked and
	''' BolzenReiheID stays 0.
	''' </summary>
	Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint

		Dim g As Graphics = e.Graphics
		GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(g)
		Ausgabe.AusgabeTabulator.InitialisiereDisplay(PicSystemImage)
		Dim BolzenReiheID As Integer
		Dim connectorSelected As Boolean
		If txt_lSr.Text = "" Or IsNothing(Tree_VM.SelectedNode) Then
			connectorSelected = False
		Else
			connectorSelected = True
			BolzenReiheID = MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID
		End If
		g.Clear(Color.FromName("Control"))

		get_EingabeParameter()

		' IEEERemainder(0, 2) is 0 and IEEERemainder(1, 2) is 1, so the full drawing is used only
		' while buttons P01 and P02 both show the green arrow.
		If Math.IEEERemainder(btn_P01.ImageIndex, 2) = 0 And Math.IEEERemainder(btn_P02.ImageIndex, 2) = 0 Then
			M05_GrafikObj.PaintGraphikM05(g, M05_Object, NameOfCurTBox, connectorSelected, True, BolzenReiheID, True)
		Else
			M05_GrafikObj.PaintGraphikM05(g, M05_Object, NameOfCurTBox, connectorSelected, False, BolzenReiheID, False)
		End If

	End Sub

	''' <summary>
	''' Repaints on resize so the drawing fits the picture box's new height.
	''' </summary>
	Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
		PicSystemImage.Invalidate()
	End Sub

End Class

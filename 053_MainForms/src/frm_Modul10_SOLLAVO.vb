' Drives an input form for the M10 verification: textboxes, radio groups and drop-downs are read
' into a Statik_M10_Eingabe record, checked group by group, and passed to the calculation,
' graphics and output objects the caller sets through the properties before the form loads. Five
' panels slide like an accordion, and opening panel 4 or 5 runs the calculation for all screws
' once. Panel 5 also draws the system sketch into a bitmap and renders the result page from it.
' The panel handler and the textbox handler share the CalculationDone flag: any change outside the
' four screw boxes clears the screw selection and the flag, so the next opening recalculates. The
' sketch box is repainted on focus, selection and radio changes, and the focused textbox is passed
' to the drawing by name.
Imports SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass
Imports Ausgabe.AusgabeTabulator
Imports MainForms.ModulInitialisierenClass
Imports SteuerelementeVerwalten

Public Class frm_Modul10_SOLLAVO

    ''' <summary>
    ''' Panels in order P01 to P05, so entry i holds panel i + 1; the layout in Load and the slide
    ''' animation depend on that order.
    ''' </summary>
    Private ColOfPanels As New ArrayList
    ''' <summary>
    ''' Panel buttons in the same order as ColOfPanels; continueCheck maps group g to entry g - 1
    ''' and reads ImageIndex 0 as complete and 1 as incomplete.
    ''' </summary>
    Private ColOfPanelButtons As New ArrayList

    ''' <summary>
    ''' Holds input and results; get_EingabeParameter refills its Eingabe before each calculation
    ''' and each paint.
    ''' </summary>
    Private NachweisM10 As StatikM10.StatikM10_Berechnung.Statik_M10

    ''' <summary>
    ''' Every MyTextBox found by DEFINE_LokalHandler; check_IfIndexGrpIsOK receives it to test one
    ''' group.
    ''' </summary>
    Private ColOfMyControlInM10 As New ArrayList
    Private NameOfCurTBox As String         'Für die Anzeige der Variablen in Picturebox

    ''' <summary>
    ''' Panel opened last, taken from the button name; ShowSolutions works only while it is 5, and
    ''' the main menu items 0401 and 0402 are enabled only then.
    ''' </summary>
    Private CurPanelNr As Integer

    ''' <summary>
    ''' True once Nachweis_M10_ForAllScrews has run for the current input; TBoxM10TextChanged sets
    ''' it back to False when an input other than the four screw boxes changes.
    ''' </summary>
    Private CalculationDone As Boolean = False

    ''' <summary>
    ''' Result page bitmap, shown by PicErgebnis since Load and redrawn by ShowSolutions.
    ''' </summary>
    Private SoluBMP As Bitmap
    ''' <summary>
    ''' Graphics on CurSysBMP in point units; PanelButtonClick draws the sketch for the output
    ''' through it.
    ''' </summary>
    Private PrintArea As Graphics

    ''' <summary>
    ''' Off-screen copy of the system sketch, sized to PicSystemImage at load and placed in
    ''' BMPCollection for the output.
    ''' </summary>
    Private CurSysBMP As Image

    ''' <summary>
    ''' Item list keys for dd_VM: entry 0 is used while opt_1s is checked, entry 1 otherwise, and
    ''' the current connection index is appended before the list is set.
    ''' </summary>
    Private ListeAnschlussVM(1) As String

    ''' <summary>
    ''' The setter also caches FIRM from the value, so the value must not be Nothing, and FIRM stays
    ''' empty until this property is set.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj() As StatikM10.StatikM10_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM10.StatikM10_Berechnung)
            _StatikM_Berechnung_Obj = value
            _FIRM = _StatikM_Berechnung_Obj.FIRM
        End Set
    End Property
    Private _StatikM_Berechnung_Obj As StatikM10.StatikM10_Berechnung

    ''' <summary>
    ''' The setter caches AusgabeFormelObj from the value; ShowSolutions uses it, so this must be
    ''' set before panel 5 is opened.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj() As StatikM10.StatikM10_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM10.StatikM10_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property
    Private _StatikM_Ausgabe_Obj As StatikM10.StatikM10_Ausgabe

    Public Property StatikM_Grafik_Obj() As StatikM10.StatikM10_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(ByVal value As StatikM10.StatikM10_Grafik)
            _StatikM_Grafik_Obj = value
        End Set
    End Property
    Private _StatikM_Grafik_Obj As StatikM10.StatikM10_Grafik

    ''' <summary>
    ''' Supplies ConProgrDB for the text code query in ShowSolutions.
    ''' </summary>
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value         'DBCommands-Objekt zum Zugriff auf die Datenbank
        End Set
    End Property
    Private _DBCom As MyDBCom.DBCommands

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    Private _FIRM As String

    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel

    ''' <summary>
    ''' Read from the main window; Load clears it and puts CurSysBMP in it, so bitmaps from an
    ''' earlier form are dropped.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property LogoBMP() As Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property
    ''' <summary>
    ''' Applied to the form background only once, in Load.
    ''' </summary>
    Public Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property
    Private _GlobalBackroundColor As Color

    Public Property ComboBoxVerwaltenObj() As ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property
    Private _ComboBoxVerwaltenObj As ComboBoxVerwalten

    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
    End Property
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass

    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property
    Private _frmMainMDI As frm_MainMDI

    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung

    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property
    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

    ''' <summary>
    ''' Passed to set_SelectedTreeNodeIntoInfoBoxes; no code here changes it from True.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True

    ''' <summary>
    ''' Wires all handlers and sets defaults. It uses MaterialVerwObj, ComboBoxVerwaltenObj,
    ''' VM_TreeVerwaltenObj, frmMainMDI and GlobalBackroundColor, and the handlers use
    ''' TextBoxVerwaltungObj, so these properties must be set before the form is shown.
    ''' </summary>
    Private Sub frm_Modul10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim CurControl As Control
        Dim i As Integer, j As Integer

        Me.txt_b.Select(1, Me.txt_b.TextLength)

        Me.BackColor = GlobalBackroundColor

        'RadioButtons forNKL und LED
        Dim CurRadioB As RadioButton

        For Each CurControl In Me.grp_NKL.Controls
            If TypeOf CurControl Is RadioButton Then
                CurRadioB = CType(CurControl, RadioButton)
                AddHandler CurRadioB.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next CurControl
        ' Checking the default raises optNKL_Changed, which writes the button name into txt_NKL;
        ' the textbox handlers are attached only later, so this start value does not pass through
        ' TBoxM10TextChanged.
        Me.opt_NKL1.Checked = True
        Me.txt_NKL.Text = Me.opt_NKL1.Name

        For Each CurControl In Me.grp_LED.Controls
            If TypeOf CurControl Is RadioButton Then
                CurRadioB = CType(CurControl, RadioButton)
                AddHandler CurRadioB.CheckedChanged, AddressOf optLED_Changed
            End If
        Next CurControl
        Me.opt_LED1.Checked = True
        Me.txt_LED.Text = Me.opt_LED1.Name

        'Liste der Materialien belegen
        Me.MaterialVerwObj.ListeMaterialItialisieren(Me.dd_MatTraeger, "Modul10")
        Me.ListeAnschlussVM(0) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("10cbox21-0")
        Me.ListeAnschlussVM(1) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("10cbox21-1")
        ' Starts dd_VM with list entry 0 and index suffix 0, matching the default opt_1s set
        ' below.
        ComboBoxVerwalten.set_ListContent(Me.dd_VM, Me.ListeAnschlussVM(0) & "0")

        For Each CurControl In Me.grp_AnzahlBauteil.Controls
            If TypeOf CurControl Is RadioButton Then
                CurRadioB = CType(CurControl, RadioButton)
                AddHandler CurRadioB.CheckedChanged, AddressOf optAnzahlBauteil_CheckedChanged
            End If
        Next CurControl
        Me.opt_1s.Checked = True
        Me.txt_AnzahlBauteil.Text = Me.opt_1s.Name

        'Für alle Textboxen einen Eventhandler definieren
        For Each CurControl In Me.Controls
            ' Recurses into containers, so textboxes inside group boxes and panels also get the
            ' handlers.
            DEFINE_LokalHandler(CurControl)
        Next CurControl

        Call Me.VM_TreeVerwaltenObj.VM_TreeInitialisieren(Me.Tree_VM, CurCalModul.Key, "")

        'Panel-Sammlung erstellen und die Größe der Panel definieren
        Me.ColOfPanels.Add(Me.P01)
        Me.ColOfPanels.Add(Me.P02)
        Me.ColOfPanels.Add(Me.P03)
        Me.ColOfPanels.Add(Me.P04)
        Me.ColOfPanels.Add(Me.P05)

        ' Panels stack 25 px apart: P01 at 5, P02 at 30, up to P05 at 105. Tag 0 marks a panel in
        ' its upper position.
        For i = 0 To Me.ColOfPanels.Count - 1
            With Me.ColOfPanels(i)
                .Top = 5 + 25 * i
                .Left = 5
                .Tag = 0
            End With
        Next i

        Me.ColOfPanelButtons.Add(Me.btn_P01)
        Me.ColOfPanelButtons.Add(Me.btn_P02)
        Me.ColOfPanelButtons.Add(Me.btn_P03)
        Me.ColOfPanelButtons.Add(Me.btn_P04)
        Me.ColOfPanelButtons.Add(Me.btn_P05)

        'Eventhandler und Imagelist der PanelButtons definieren
        Dim CurButton As Button
        For j = 0 To Me.ColOfPanelButtons.Count - 1

            CurButton = CType(Me.ColOfPanelButtons(j), Button)
            AddHandler CurButton.Click, AddressOf PanelButtonClick

            'ImageListe für alle Button-Controls setzen
            CurButton.ImageList = Me.frmMainMDI.imgList_TreeViewVM

            'ImageIndex der Button Controls setzen
            CurButton.ImageIndex = 0
        Next j

        'Eigenschaftsfenster sichtbar schalten für P01
        Me.btn_P01.PerformClick()

        ' The sketch box sits below the panel area at Top 405; the Resize handler sizes it from
        ' that value.
        Me.PicSystemImage.Left = 5
        Me.PicSystemImage.Top = 405

        Me.CurSysBMP = New Bitmap(Me.PicSystemImage.Width, Me.PicSystemImage.Height)

        Me.BMPCollection.Clear()

        Me.BMPCollection.Add(CurSysBMP)

        ' With PageUnit Point, drawing coordinates on CurSysBMP are in points, not pixels.
        Me.PrintArea = Graphics.FromImage(Me.CurSysBMP)
        Me.PrintArea.PageUnit = GraphicsUnit.Point

        ' Sized to the client area of PicErgebnis at load time.
        Me.SoluBMP = New Bitmap(Me.PicErgebnis.ClientSize.Width, Me.PicErgebnis.ClientSize.Height)

        Me.PicErgebnis.Image = SoluBMP

        ' Forces a first paint of the sketch now that handlers and defaults are in place.
        Me.PicSystemImage.Invalidate()

    End Sub
    ''' <summary>
    ''' Runs 54 steps of 5 px. Panels up to the clicked number that are down move up 270 px, and
    ''' later panels that are up move down 270 px; Tag then records the new state. Example: from the
    ''' start state, clicking btn_P03 moves P04 from 80 to 350 and P05 from 105 to 375, leaving 270
    ''' px below P03 for its content.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim j As Integer
        Dim CurPanel As Panel
        Dim CurButton As Button

        If TypeOf sender Is Button Then

            CurButton = CType(sender, Button)
            ' Needs every panel button name to end in two digits: "btn_P03" gives 3.
            Me.CurPanelNr = CInt(Microsoft.VisualBasic.Right(CurButton.Name, 2))

            i = 1

            Do
                For j = 1 To Me.ColOfPanels.Count
                    If j <= Me.CurPanelNr Then
                        CurPanel = CType(Me.ColOfPanels(j - 1), Panel)
                        If Not CurPanel.Tag = 0 Then
                            CurPanel.Top = CurPanel.Top - 5
                            ' Tag changes only on the last step, so a panel that starts moving
                            ' keeps moving for all 54 steps.
                            If i = 54 Then
                                CurPanel.Tag = 0
                            End If
                        End If
                    Else
                        CurPanel = CType(Me.ColOfPanels(j - 1), Panel)
                        If CurPanel.Tag = 0 Then
                            CurPanel.Top = CurPanel.Top + 5
                            If i = 54 Then
                                CurPanel.Tag = 1
                            End If
                        End If

                    End If
                Next j

                i = i + 1

            Loop Until i > 54


            'P04 OFFEN
            If Me.CurPanelNr = 4 Then
                ' Opening panel 4 computes all screws once for the current input and refreshes the
                ' main tree nodes; CalculationDone stops a repeat until the input changes.
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.NachweisM10.Eingabe = Me.get_EingabeParameter()
                    Me.StatikM_Berechnung_Obj.Nachweis_M10_ForAllScrews(Me.NachweisM10)
                    CalculationDone = True
                    VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Me.Tree_VM)
                    Me.Cursor = Cursors.Default
                End If


                'P05 OFFEN
            ElseIf Me.CurPanelNr = 5 Then
                ' Panel 5 also computes when needed, but unlike panel 4 it does not refresh the
                ' tree nodes.
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor
                    Me.NachweisM10.Eingabe = Me.get_EingabeParameter()
                    Me.StatikM_Berechnung_Obj.Nachweis_M10_ForAllScrews(Me.NachweisM10)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If

                ' Requires a selected tree node whose Tag holds the screw index. btn_P05 is
                ' enabled only when group 4 is complete.
                ' Without a selected node nothing is drawn.
                If Me.Tree_VM.SelectedNode IsNot Nothing Then
                    Dim CurSrIndex As Integer = CInt(Me.Tree_VM.SelectedNode.Tag)

                    ' Draws into CurSysBMP, not the screen, so the output can take the sketch from
                    ' BMPCollection; this drawing has to come before ShowSolutions.
                    GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(Me.PrintArea)

                    'Durch die Zuweisung der globalen Variable GlobalPicDisplay
                    'wird die Größe und die Bildgröße der PictureBox initialsiert

                    InitialisierePrinterPicDisplay(CType(Me.CurSysBMP, Bitmap))

                    ' Cleared to white before each drawing so no earlier sketch remains in the
                    ' bitmap.
                    Me.PrintArea.Clear(Color.White)

                    Me.StatikM_Grafik_Obj.PaintGraphikM10(Me.PrintArea, NachweisM10.Eingabe, Me.NameOfCurTBox, True, True, CurSrIndex, True)

                    ShowSolutions()
                End If

            End If

            ' Menu items 0401 and 0402 are enabled only while panel 5 is open.
            If Me.CurPanelNr < 5 Then
                Me.frmMainMDI.MenuItem_0401.Enabled = False
                Me.frmMainMDI.MenuItem_0402.Enabled = False
            Else
                Me.frmMainMDI.MenuItem_0401.Enabled = True
                Me.frmMainMDI.MenuItem_0402.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the input record from the form. Val reads a leading number and stops at the first
    ''' other character, giving 0 for empty text and 12 for "12,5".
    ''' </summary>
    Private Function get_EingabeParameter() As StatikM10.StatikM10_Berechnung.Statik_M10_Eingabe
        Dim CurEingabe As StatikM10.StatikM10_Berechnung.Statik_M10_Eingabe

        CurEingabe.h = CSng(Val(Me.txt_h.Text))
        CurEingabe.b = CSng(Val(Me.txt_b.Text))
        CurEingabe.n = CInt(Val(Me.txt_n.Text))
        CurEingabe.h_1 = CSng(Val(Me.txt_h1.Text))
        CurEingabe.a_r = CSng(Val(Me.txt_ar.Text))
        CurEingabe.a_1 = CSng(Val(Me.txt_a1.Text))

        CurEingabe.NameAnschlussTyp = CType(Me.dd_VM.SelectedItem, String)

        ' The entered value is divided by 10: "16" gives 1.6.
        CurEingabe.d_VM = CSng(Val(Me.txt_dVM.Text) / 10)
        CurEingabe.t_VM = CSng(Val(Me.txt_tVM.Text))

        CurEingabe.l_g = CSng(Val(Me.txt_VMGrp.Text))

        ' True only with opt_1s; any other button in grp_AnzahlBauteil gives False.
        If Me.opt_1s.Checked Then
            CurEingabe.einseitig = True
        Else
            CurEingabe.einseitig = False
        End If

        ' txt_AnschlussTyp holds dd_VM's SelectedIndex as text, written by
        ' dd_VM_SelectedIndexChanged.
        CurEingabe.TypNrAnschluss = CInt(Me.txt_AnschlussTyp.Text)
        ' The material index comes from the Liste1FKL entry at dd_FKLTraeger's position, so that
        ' list needs a selection.
        CurEingabe.MatIndex = Me.MaterialVerwObj.Liste1FKL(Me.dd_FKLTraeger.SelectedIndex).Index
        ' txt_LED holds the name of the checked LED radio button; get_LED converts it, and for a
        ' nonzero result Get_Control finds that button by name so its caption can be copied.
        CurEingabe.LED = Me.StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(Me.txt_LED.Text, CurCalModul.CurForm)

        If CurEingabe.LED = 0 Then
            CurEingabe.LED_Text = ""
        Else
            CurEingabe.LED_Text = Get_Control(Me, Me.txt_LED.Text).Text
        End If

        ' Same scheme as LED, using the checked NKL button name from txt_NKL.
        CurEingabe.NKL = Me.StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(Me.txt_NKL.Text, CurCalModul.CurForm)

        If CurEingabe.NKL = 0 Then
            CurEingabe.NKL_Text = ""
        Else
            CurEingabe.NKL_Text = Get_Control(Me, Me.txt_NKL.Text).Text
        End If

        If Me.dd_MatTraeger.SelectedIndex = -1 Then
            CurEingabe.MatName = ""
        Else
            CurEingabe.MatName = CType(Me.dd_MatTraeger.SelectedItem, String)
        End If

        If Me.dd_FKLTraeger.SelectedIndex = -1 Then
            CurEingabe.MatFKL = ""
        Else
            CurEingabe.MatFKL = CStr(Me.dd_FKLTraeger.SelectedItem)
        End If

        CurEingabe.F_90d = CSng(Val(Me.txt_V_d.Text))

        'Zuweisung des Index für die Tabelle M1 (Material)
        CurEingabe.TabM1Grp = Me.MaterialVerwObj.get_MaterialListIndex(CStr(Me.dd_MatTraeger.SelectedItem)).IndexTabM1

        Return CurEingabe

    End Function

#Region "Eventhandler für Steuerelemente definieren"
    ''' <summary>
    ''' Writes the sender's name into txt_NKL, which get_EingabeParameter reads; the text is set
    ''' only when it differs.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim RadioButton As RadioButton

        If TypeOf (sender) Is System.Windows.Forms.RadioButton Then
            RadioButton = DirectCast(sender, RadioButton)
            If Not Me.txt_NKL.Text = RadioButton.Name Then
                Me.txt_NKL.Text = RadioButton.Name
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(RadioButton)
        End If
    End Sub
    ''' <summary>
    ''' Same as optNKL_Changed, for the LED buttons and txt_LED.
    ''' </summary>
    Private Sub optLED_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim RadioButton As RadioButton

        If TypeOf (sender) Is System.Windows.Forms.RadioButton Then
            RadioButton = DirectCast(sender, RadioButton)
            If Not Me.txt_LED.Text = RadioButton.Name Then
                Me.txt_LED.Text = RadioButton.Name
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(RadioButton)
        End If
    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first, children before parents. Each MyTextBox gets Enter,
    ''' TextChanged and Leave handlers and is added to ColOfMyControlInM10, so a second call for the
    ''' same control would add everything twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim CurTextBox As MyControls.MyTextBox
        Dim CurSubControl As Control

        ' Count is nonzero only for controls with children, and VB reads nonzero as True.
        If CurControl.Controls.Count Then
            For Each CurSubControl In CurControl.Controls
                Call DEFINE_LokalHandler(CurSubControl)
            Next

        End If

        If TypeOf (CurControl) Is MyControls.MyTextBox Then

            CurTextBox = CType(CurControl, MyControls.MyTextBox)

            AddHandler CurTextBox.Enter, AddressOf TBoxM10Enter
            AddHandler CurTextBox.TextChanged, AddressOf TBoxM10TextChanged

            'hier übergeben, wenn Validating nicht genutzt wird:
            AddHandler CurTextBox.Leave, AddressOf TBoxM10Leave

            Me.ColOfMyControlInM10.Add(CurTextBox)

        End If

    End Sub
    ''' <summary>
    ''' Stores the focused textbox name so the next paint of PicSystemImage passes it to
    ''' PaintGraphikM10.
    ''' </summary>
    Private Sub TBoxM10Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurTB As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)

        Me.NameOfCurTBox = CurTB.Name
        Me.PicSystemImage.Invalidate()

        Me.TextBoxVerwaltungObj.TextBoxesEnter(CurTB)
    End Sub
    ''' <summary>
    ''' Runs on every text change in any MyTextBox. It does the general check, the cross-field
    ''' rules, the screw lookup and the reset of the calculation, then updates the group status.
    ''' </summary>
    Private Sub TBoxM10TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurTB As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)

        Me.TextBoxVerwaltungObj.TextBoxesChange(CurTB)

        Dim NewNode As TreeNode
        Dim nOpt As Integer

        ' The cross-field rules run only for textboxes with InputTyp 0.
        If CurTB.InputTyp = 0 Then
            If CurTB.Name = "txt_n" Then
                ' With n = 1, txt_a1 is cleared, disabled and not required; any other n makes it
                ' required again. Its check and group status are updated at once.
                If Val(Me.txt_n.Text) = 1 Then
                    With Me.txt_a1
                        .MustInput = False
                        .Text = ""
                        .Enabled = False
                    End With
                Else
                    With Me.txt_a1
                        .MustInput = True
                        .Enabled = True
                    End With
                End If

                Me.TextBoxVerwaltungObj.TextBoxesChange(Me.txt_a1)

                Me.frmMainMDI.SET_ErrorProvider(Me.txt_a1, Me.txt_a1.ErrorNr)

                Call Me.continueCheck(Me.txt_a1.GrpIndex)

            End If

            ' Each branch clears only the codes these rules own, 1001 and 1004 on txt_h1 and 1002
            ' and 1003 on txt_a1.
            If CurTB.Name = "txt_h" Or CurTB.Name = "txt_h1" Or CurTB.Name = "txt_n" Or CurTB.Name = "txt_a1" Then

                ' Only the first failing rule is flagged, for example h = 40, h1 = 10, n = 2, a1 =
                ' 15 gives 10 + 30 >= 40 and sets 1002. h = 40 and h1 = 30 pass the first two
                ' rules but give 30 >= 28 and set 1004. A nonzero code from another check is never
                ' overwritten.
                If Val(Me.txt_h1.Text) >= Val(Me.txt_h.Text) Then
                    If Me.txt_h1.ErrorNr = 0 Or Me.txt_h1.ErrorNr = 1004 Then Me.txt_h1.ErrorNr = 1001
                    If Me.txt_a1.ErrorNr = 1002 Or Me.txt_a1.ErrorNr = 1003 Then Me.txt_a1.ErrorNr = 0

                ElseIf Val(Me.txt_h1.Text) + Val(Me.txt_n.Text) * Val(Me.txt_a1.Text) >= Val(Me.txt_h.Text) Then
                    If Me.txt_h1.ErrorNr = 1001 Or Me.txt_h1.ErrorNr = 1004 Then Me.txt_h1.ErrorNr = 0
                    If Me.txt_a1.ErrorNr = 0 Then Me.txt_a1.ErrorNr = 1002

                ElseIf Val(Me.txt_h1.Text) >= 0.7 * Val(Me.txt_h.Text) Then
                    If Me.txt_h1.ErrorNr = 0 Or Me.txt_h1.ErrorNr = 1001 Then Me.txt_h1.ErrorNr = 1004
                    If Me.txt_a1.ErrorNr = 1002 Or Me.txt_a1.ErrorNr = 1003 Then Me.txt_a1.ErrorNr = 0

                Else
                    If Me.txt_h1.ErrorNr = 1001 Or Me.txt_h1.ErrorNr = 1004 Then Me.txt_h1.ErrorNr = 0
                    If Me.txt_a1.ErrorNr = 1002 Or Me.txt_a1.ErrorNr = 1003 Then Me.txt_a1.ErrorNr = 0

                End If

                Me.frmMainMDI.SET_ErrorProvider(Me.txt_h1, Me.txt_h1.ErrorNr)
                Me.frmMainMDI.SET_ErrorProvider(Me.txt_a1, Me.txt_a1.ErrorNr)

                Call Me.continueCheck(Me.txt_h1.GrpIndex)
            End If

            If CurTB.Name = "txt_tVM" Or CurTB.Name = "txt_b" Then
                ' Example: b = 10 and tVM = 12 set 1005 on txt_tVM; tVM = 10 clears it, since
                ' equal values pass.
                If Val(Me.txt_tVM.Text) > Val(Me.txt_b.Text) Then
                    If Me.txt_tVM.ErrorNr = 0 Then Me.txt_tVM.ErrorNr = 1005
                Else
                    If Me.txt_tVM.ErrorNr = 1005 Then Me.txt_tVM.ErrorNr = 0
                End If

                Me.frmMainMDI.SET_ErrorProvider(Me.txt_tVM, Me.txt_tVM.ErrorNr)
                Call Me.continueCheck(Me.txt_tVM.GrpIndex)
            End If
        End If

        ' Runs only when one of the four screw boxes changed and all four are filled.
        If (CurTB.Name = "txt_SrTyp" Or CurTB.Name = "txt_Kopfform" Or CurTB.Name = "txt_dSr" Or CurTB.Name = "txt_lSr") And Not (Me.txt_SrTyp.Text = "" Or Me.txt_Kopfform.Text = "" Or Me.txt_dSr.Text = "" Or Me.txt_lSr.Text = "") Then
            ' When a matching node is found it is selected, which raises Tree_VM_AfterSelect. The
            ' calculation for all screws runs if it has not run yet, then the chosen screw is
            ' evaluated using the index in the node Tag.
            NewNode = VMTreeVerwalten.VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Me.Tree_VM, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr)

            If Not IsNothing(NewNode) Then
                NewNode.EnsureVisible()
                Me.Tree_VM.SelectedNode = NewNode

                If Me.CalculationDone = False Then
                    Me.NachweisM10.Eingabe = Me.get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M10_ForAllScrews(Me.NachweisM10)
                    Me.CalculationDone = True
                End If

                nOpt = CInt(Me.Tree_VM.SelectedNode.Tag)
                Me.StatikM_Berechnung_Obj.Nachweis_M10_SelectedScrew(Me.NachweisM10, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(nOpt))
            Else
                ' Without a matching node the four boxes are emptied, so a partial or unknown
                ' screw entry is not kept.
                Me.txt_SrTyp.Text = ""
                Me.txt_Kopfform.Text = ""
                Me.txt_dSr.Text = ""
                Me.txt_lSr.Text = ""
            End If
        End If

        Call Me.frmMainMDI.SET_ErrorProvider(CurTB, CurTB.ErrorNr)

        'Wenn sich eine Eingabe außerhalb der Schraubenauswahl ändert, die Schraubenauswahl zurücksetzen
        If Not (CurTB.Name = "txt_dSr" Or CurTB.Name = "txt_lSr" Or CurTB.Name = "txt_SrTyp" Or CurTB.Name = "txt_Kopfform") Then
            ' This reset ties CalculationDone to the input: the next opening of panel 4 or 5, or
            ' the next complete screw entry, recalculates.
            Me.txt_dSr.Text = ""
            Me.txt_lSr.Text = ""
            Me.txt_Kopfform.Text = ""
            Me.txt_SrTyp.Text = ""

            Me.Tree_VM.CollapseAll()
            Me.CalculationDone = False
        End If

        ' Group 0 means the textbox belongs to no panel.
        If Not CurTB.GrpIndex = 0 Then
            Call Me.continueCheck(CurTB.GrpIndex)
        End If

    End Sub
    ''' <summary>
    ''' Clearing NameOfCurTBox and repainting removes the focus name from the next sketch.
    ''' </summary>
    Private Sub TBoxM10Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurTB As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)

        Me.TextBoxVerwaltungObj.TextBoxesLeave(CurTB)
        Me.NameOfCurTBox = ""
        Me.PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Sets the icon of panel button g - 1 from the check of group g. btn_P04 is then enabled when
    ''' buttons 1 to 3 show icon 0, and btn_P05 when button 4 does too. Example: with group 2
    ''' incomplete both stay disabled; with only group 4 incomplete, btn_P04 is enabled and btn_P05
    ''' is not.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)

        Dim nOpt As Integer
        Dim CurPanelButton As Button

        CurPanelButton = CType(Me.ColOfPanelButtons(CurGrpindex - 1), Button)

        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, Me.ColOfMyControlInM10) Then
            CurPanelButton.ImageIndex = 0
        Else
            CurPanelButton.ImageIndex = 1
        End If

        Dim TextBoxenOK As Boolean = True
        Dim SchraubeAuswaehlenOK As Boolean = True

        'Überprüfen, ob alle Variablen der Indexgruppe eingegeben worden sind:
        For nOpt = 1 To 3
            ' Buttons keep ImageIndex 0 from Load until their group is checked, so an unchecked
            ' group counts as complete here.
            CurPanelButton = CType(Me.ColOfPanelButtons(nOpt - 1), Button)
            If CurPanelButton.ImageIndex = 1 Then
                TextBoxenOK = False
                SchraubeAuswaehlenOK = False
                Exit For
            End If
        Next nOpt

        CurPanelButton = CType(Me.ColOfPanelButtons(3), Button)
        If CurPanelButton.ImageIndex = 1 Then
            SchraubeAuswaehlenOK = False
        End If

        Me.btn_P04.Enabled = TextBoxenOK
        Me.btn_P05.Enabled = SchraubeAuswaehlenOK

    End Sub

#End Region

    ''' <summary>
    ''' Refills the FKL list for the new material and writes the index into txt_Mat, where the
    ''' textbox checks see it.
    ''' </summary>
    Private Sub dd_MatTraeger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_MatTraeger.SelectedIndexChanged

        Me.MaterialVerwObj.listeFKLInitialisieren(Me.dd_FKLTraeger, Me.MaterialVerwObj.get_MaterialListIndex(Me.dd_MatTraeger.SelectedItem), 1)

        Me.txt_Mat.Text = CStr(Me.dd_MatTraeger.SelectedIndex)

    End Sub
    ''' <summary>
    ''' Writes the selection index into txt_FKL.
    ''' </summary>
    Private Sub dd_FKLTraeger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_FKLTraeger.SelectedIndexChanged
        Me.txt_FKL.Text = CStr(Me.dd_FKLTraeger.SelectedIndex)
    End Sub

    ''' <summary>
    ''' SelectedNode is set whenever AfterSelect fires.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect

        If Me.Tree_VM.SelectedNode.ImageIndex = 1 Or Me.Tree_VM.SelectedNode.ImageIndex = 3 Then   'Typ ist ausgewählt, Schraube wird aber noch nicht ausgewählt
            Me.txt_dSr.Text = ""
            Me.txt_lSr.Text = ""
            Me.txt_Kopfform.Text = ""
            Me.txt_SrTyp.Text = ""
        Else
            Me.VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Me.Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, Me.CheckCurrentTextBox)
        End If

        Me.PicSystemImage.Invalidate()

    End Sub

    ''' <summary>
    ''' Keeps the sketch box from Top 405 down to 5 px above the bottom edge, with a minimum of 240
    ''' px: Height 800 gives 390, Height 600 gives 240.
    ''' </summary>
    Private Sub frm_Modul10_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.Height < 650 Then
            Me.PicSystemImage.Height = 240
        Else
            Me.PicSystemImage.Height = Me.Height - 405 - 5
        End If
    End Sub
    ''' <summary>
    ''' Writes the index as text so get_EingabeParameter and optAnzahlBauteil_CheckedChanged can
    ''' read it; -1 is written when nothing is selected.
    ''' </summary>
    Private Sub dd_VM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_VM.SelectedIndexChanged
        Me.txt_AnschlussTyp.Text = CStr(Me.dd_VM.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Switches dd_VM between the two lists and keeps the current connection index, with index 4
    ''' mapped to 0. Example: index 2 with opt_1s checked uses ListeAnschlussVM(0) &amp; "2".
    ''' </summary>
    Private Sub optAnzahlBauteil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_1s.CheckedChanged

        Dim RadioButton As RadioButton
        Dim CurIndex As Double

        CurIndex = Val(Me.txt_AnschlussTyp.Text)

        If CurIndex = 4 Then CurIndex = 0

        RadioButton = CType(sender, RadioButton)

        Me.txt_AnzahlBauteil.Text = RadioButton.Name

        If RadioButton.Name = "opt_1s" Then
            ComboBoxVerwalten.set_ListContent(Me.dd_VM, Me.ListeAnschlussVM(0) & CurIndex)
        Else
            ComboBoxVerwalten.set_ListContent(Me.dd_VM, Me.ListeAnschlussVM(1) & CurIndex)
        End If

        Call RadioButtonsVerwalten.RadioButtonCheckedChanced(RadioButton)

        Me.PicSystemImage.Invalidate()

    End Sub
    ''' <summary>
    ''' Renders the result page for the selected screw into SoluBMP. Output variables are set for
    ''' the screw in the node Tag, the text code is read from the query, and SendOutputToDisplay
    ''' draws using BMPCollection, which holds the sketch drawn just before.
    ''' </summary>
    Private Sub ShowSolutions()

        Dim PrintArea As Graphics
        Dim CurRow As DataRow
        Dim CurDataTable As DataTable
        Dim CurSQL As String
        Dim RTFNr As String
        Dim CurSrIndex As Integer

        If Not Me.CurPanelNr = 5 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        PrintArea = Graphics.FromImage(Me.SoluBMP)

        InitialisiereBITMAP(Me.SoluBMP)

        CurSrIndex = CInt(Me.Tree_VM.SelectedNode.Tag)

        Me.StatikM_Ausgabe_Obj.set_OutputVariablesM10(Me.NachweisM10, CurSrIndex)

        ' The query must return at least one row, since Rows(0) is read directly.
        CurSQL = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M10-D-DIN1052-08';"
        CurDataTable = MyDBCom.DBCommands.getDataTableFromDB(CurSQL, Me.DBCom.ConProgrDB)

        CurRow = CurDataTable.Rows(0)

        RTFNr = CStr(CurRow.Item("TextCode"))

        PrintArea.Clear(Me.PicErgebnis.BackColor)

        Me.AusgabeFormelObj.SendOutputToDisplay(PrintArea, RTFNr, Me.BMPCollection, Me.LogoBMP)

        Me.PicErgebnis.Refresh()

        ' Only this local Graphics is disposed; the PrintArea field on CurSysBMP is a separate
        ' object and is kept.
        PrintArea.Dispose()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Rebuilds the input from the textboxes on every paint and draws straight on the screen. The
    ''' two extra True flags are passed only once buttons 1 and 2 both show icon 0.
    ''' </summary>
    Private Sub PicSystemImage_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim PrintArea As Graphics

        PrintArea = e.Graphics
        GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)

        Call InitialisiereDisplay(Me.PicSystemImage)
        Me.NachweisM10.Eingabe = Me.get_EingabeParameter()

        Dim CurSrIndex As Integer
        Dim WithSchraube As Boolean

        ' A screw is drawn only when txt_lSr is filled and a screw node is selected.
        If Me.txt_lSr.Text = "" OrElse Me.Tree_VM.SelectedNode Is Nothing Then
            WithSchraube = False
        Else
            WithSchraube = True
            ' CurSrIndex stays 0 when no screw is drawn.
            CurSrIndex = CInt(Me.Tree_VM.SelectedNode.Tag)
        End If

        ' "Control" is a system color name.
        PrintArea.Clear(Color.FromName("Control"))

        If Me.btn_P01.ImageIndex = 0 And Me.btn_P02.ImageIndex = 0 Then
            Me.StatikM_Grafik_Obj.PaintGraphikM10(PrintArea, Me.NachweisM10.Eingabe, Me.NameOfCurTBox, WithSchraube, True, CurSrIndex, True)
        Else
            Me.StatikM_Grafik_Obj.PaintGraphikM10(PrintArea, Me.NachweisM10.Eingabe, Me.NameOfCurTBox, WithSchraube, False, CurSrIndex, False)
        End If

    End Sub
    ''' <summary>
    ''' Repaints so the sketch fits the new size.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        Me.PicSystemImage.Invalidate()
    End Sub

End Class

' Collects the input for one beam check: heights, lengths, shape, loads, material and the option
' groups. It checks the values against each other while they are typed, runs the calculation for
' every screw and shows the screws in a tree. It draws the system sketch and renders the result
' text. Load wires every handler and builds the calculation, graphic and tree objects, so the
' parent form, material, textbox and output helpers must be assigned through the properties before
' the form loads. Any edit outside the four screw boxes clears CalculationDone. Opening panel 4 or
' 5, or picking a screw, then recalculates before results are used.
Option Strict Off
Option Explicit On 

Imports MyDBCom
Imports VMTreeVerwalten
Imports Ausgabe
Imports Ausgabe.AusgabeKonstruktor
Imports Ausgabe.AusgabeTabulator
Imports SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass
Imports NormEinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports StatikM09

Partial Public Class frm_Modul09_SOLLAVO
        ''' <summary>
        ''' Parent form that supplies the language codes, the tree image list, the error provider
        ''' and the two menu items toggled in PanelButtonClick. It must be set before Load runs.
        ''' </summary>
        Dim _frmMainMDI As frm_MainMDI

        ''' <summary>
        ''' Created in Load from Tree_VM and the calculator's connector list. A tree node's Tag
        ''' indexes its NodeList, and an entry's FastenerListID indexes the connector list; every
        ''' screw lookup in this form goes through that chain.
        ''' </summary>
        Private MyTreeViewManagement As FastenerTreeViewManagement

        ''' <summary>
        ''' Calculation object created in Load. get_EingabeParameter copies the form values into it
        ''' before each calculation and each paint, so it always reflects the current text boxes.
        ''' </summary>
        Private M09_Object As StatikM09_BerechnungIso

        Private M09_GrafikObj As StatikM09_GrafikIso
        ''' <summary>
        ''' Holds the panels P01..P05 in order, so index i holds panel i+1. This matches the
        ''' two-digit suffix PanelButtonClick reads from the button names.
        ''' </summary>
        Private ColOfPanels As New ArrayList()
        ''' <summary>
        ''' Buttons btn_P01..btn_P05, parallel to ColOfPanels. continueCheck uses index GrpIndex-1,
        ''' and ImageIndex 0 or 1 on each button records whether that input group is valid.
        ''' </summary>
        Private ColOfPanelButtons As New ArrayList()
        ''' <summary>
        ''' Every MyTextBox found by the recursive walk in Load. It is handed to
        ''' check_IfIndexGrpIsOK so a whole group can be validated.
        ''' </summary>
        Private ColOfMyControlInM09 As New ArrayList()

        ''' <summary>
        ''' Name of the text box that has focus. It is set on Enter, emptied on Leave, and passed to
        ''' the drawing calls.
        ''' </summary>
        Private NameOfCurTBox As String
        ''' <summary>
        ''' Number (1 to 5) of the panel opened last, parsed from the clicked button's name.
        ''' ShowSolutions does nothing unless it is 5.
        ''' </summary>
        Private CurPanelNr As Integer
        ''' <summary>
        ''' True once Nachweis_M09_ForAllScrews has run for the current inputs. TBoxM09TextChanged
        ''' resets it on any edit outside the four screw boxes, which forces a new calculation on
        ''' the next visit to panel 4 or 5 or the next screw selection.
        ''' </summary>
        Private CalculationDone As Boolean = False
        ''' <summary>
        ''' Bitmap shown in PicErgebnis, sized to its client area in Load. ShowSolutions renders the
        ''' result text into it.
        ''' </summary>
        Private SoluBMP As Bitmap
        ''' <summary>
        ''' Graphics over CurSysBMP with the page unit set to points. Panel 5 redraws the system
        ''' sketch into it alongside the on-screen paint.
        ''' </summary>
        Private PrintArea As Graphics
        ''' <summary>
        ''' Bitmap sized like PicSystemImage at load time and stored as the only entry of the shared
        ''' BMPCollection. Later resizes of the picture box leave its size unchanged.
        ''' </summary>
        Private CurSysBMP As Image
        Dim _StatikM_Ausgabe_Obj As StatikM09_Ausgabe
        Dim _DBCom As MyDBCom.DBCommands
        Dim _FIRM As String

        Dim _AusgabeFormelObj As Ausgabe.AusgabeFormel

        Dim _GlobalBackroundColor As System.Drawing.Color
        Dim _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
        Dim _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
        Dim _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
        Dim _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

        ''' <summary>
        ''' Gates the cross-field checks and the screw lookup in TBoxM09TextChanged. It is also
        ''' passed to every set_SelectedTreeNodeIntoInfoBoxes call.
        ''' </summary>
        Private CheckCurrentTextBox As Boolean = True

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' The setter also caches the formula object taken from the assigned value, so the value
        ''' must not be Nothing, or the member access raises NullReferenceException.
        ''' </summary>
        Public Property StatikM_Ausgabe_Obj() As StatikM09_Ausgabe
            Get
                StatikM_Ausgabe_Obj = _StatikM_Ausgabe_Obj
            End Get
            Set(ByVal vStatikM_Ausgabe_Obj As StatikM09_Ausgabe)
                _StatikM_Ausgabe_Obj = vStatikM_Ausgabe_Obj
                _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
            End Set
        End Property
        Public Property DBCom() As DBCommands
            Get
                DBCom = _DBCom
            End Get
            Set(ByVal Value As DBCommands)
                _DBCom = Value
            End Set
        End Property

        Public ReadOnly Property FIRM() As String
            Get
                FIRM = _FIRM
            End Get
        End Property


        Public ReadOnly Property AusgabeFormelObj() As AusgabeFormel
            Get
                AusgabeFormelObj = _AusgabeFormelObj
            End Get
        End Property
        ''' <summary>
        ''' The collection belongs to frm_MainMDI. Load clears it and adds CurSysBMP, so afterwards
        ''' it holds just this form's sketch.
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


        Public Property GlobalBackroundColor() As System.Drawing.Color
            Get
                GlobalBackroundColor = _GlobalBackroundColor
            End Get

            Set(ByVal Value As System.Drawing.Color)
                _GlobalBackroundColor = Value
            End Set
        End Property

        Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
            Get
                Return _ComboBoxVerwaltenObj
            End Get

            Set(ByVal Value As SteuerelementeVerwalten.ComboBoxVerwalten)
                _ComboBoxVerwaltenObj = Value
            End Set
        End Property
        Public Property VM_TreeVerwaltenObj() As VM_TreeVerwaltenClass
            Get
                Return _VM_TreeVerwaltenObj
            End Get

            Set(ByVal Value As VM_TreeVerwaltenClass)
                _VM_TreeVerwaltenObj = Value
            End Set
        End Property

        Public Property frmMainMDI() As frm_MainMDI
            Get
                Return _frmMainMDI
            End Get
            Set(ByVal Value As frm_MainMDI)
                _frmMainMDI = Value
            End Set
        End Property


        Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
            Get
                Return _TextBoxVerwaltungObj
            End Get

            Set(ByVal Value As SteuerelementeVerwalten.TextBoxVerwaltung)
                _TextBoxVerwaltungObj = Value
            End Set
        End Property

        Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
            Get
                Return _MaterialVerwObj
            End Get
            Set(ByVal Value As MaterialVerwalten.MaterialVerwaltenClass)
                _MaterialVerwObj = Value
            End Set
        End Property

        ''' <summary>
        ''' Order matters here. The radio handlers are attached before the defaults are checked, the
        ''' material list is filled, the text box handlers are attached, and then the calculator and
        ''' tree are built before the panel buttons use them.
        ''' </summary>
        Private Sub frm_Modul09_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            txt_b.Select(1, txt_b.TextLength)

            M09_GrafikObj = New StatikM09_GrafikIso("SOLLAVO")

            Me.BackColor = GlobalBackroundColor

            Dim i As Integer
            Dim j As Integer
            Dim MyControl As Control
            Dim CurControl As Control
            Dim MyPanelButton As System.Windows.Forms.Button
            Dim CurPanel As System.Windows.Forms.Panel

            ' Each radio button in a group writes its own name into a hidden text box.
            ' get_EingabeParameter later finds the control by that name and reads its Tag as the
            ' id and its Text as the label.
            For Each MyControl In grp_NKL.Controls
                If TypeOf (MyControl) Is System.Windows.Forms.RadioButton Then
                    Dim OptText As System.Windows.Forms.RadioButton = DirectCast(MyControl, System.Windows.Forms.RadioButton)
                    AddHandler OptText.CheckedChanged, AddressOf optNKL_Changed
                End If
            Next

            ' Checking the radio raises CheckedChanged, which writes the name. The explicit
            ' assignment also covers the case where the button was already checked, because then
            ' no event fires.
            opt_NKL1.Checked = True
            txt_NKL.Text = "opt_NKL1"

            For Each MyControl In grp_LED.Controls
                If TypeOf (MyControl) Is System.Windows.Forms.RadioButton Then
                    Dim OptText As System.Windows.Forms.RadioButton = DirectCast(MyControl, System.Windows.Forms.RadioButton)
                    AddHandler OptText.CheckedChanged, AddressOf optLED_Changed
                End If
            Next
            opt_LED1.Checked = True
            txt_LED.Text = "opt_LED1"

            For Each MyControl In grp_Form.Controls
                If TypeOf (MyControl) Is System.Windows.Forms.RadioButton Then
                    Dim OptText As System.Windows.Forms.RadioButton = DirectCast(MyControl, System.Windows.Forms.RadioButton)
                    AddHandler OptText.CheckedChanged, AddressOf optForm_Changed
                End If
            Next
            opt_Rec.Checked = True
            txt_Form.Text = "opt_Rec"

            ' Fills the material drop-down. Its SelectedIndexChanged handler then fills the
            ' matching FKL list.
            MaterialVerwObj.ListeMaterialItialisieren(dd_MatTraeger, "Modul09")

            ' Walks the whole control tree, because DEFINE_LokalHandler recurses into containers.
            ' Text boxes nested in panels and group boxes get handlers too.
            For Each CurControl In Controls
                DEFINE_LokalHandler(CurControl)
            Next


            Me.M09_Object = New StatikM09_BerechnungIso("SOLLAVO", frmMainMDI.Sprache.LandesKennungInput, _
                                                        frmMainMDI.Sprache.LandesKennungOutput, "D", _
                                                        NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER, _
                                                        NormEinstellungenClass.CurrentNorm.KennungNAD_EC5, _
                                                        NormEinstellungenClass.CurrentNorm.NormKennung_LOADS, _
                                                        NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)


            Tree_VM.ImageList = frmMainMDI.imgList_TreeViewVM
            ' The tree is filled from the connector list of the new calculator; no calculation has
            ' run at this point.
            MyTreeViewManagement = New FastenerTreeViewManagement(Tree_VM, Me.M09_Object.MyConnectorList)

            ColOfPanels.Add(P01)
            ColOfPanels.Add(P02)
            ColOfPanels.Add(P03)
            ColOfPanels.Add(P04)
            ColOfPanels.Add(P05)

            ' Panels are stacked 25 px apart from (5,5), for example P03 gets Top 55. Tag 0 marks
            ' a panel in its upper position.
            For i = 0 To ColOfPanels.Count - 1
                CurPanel = ColOfPanels(i)
                With CurPanel
                    .Top = 5 + 25 * i
                    .Left = 5
                    .Tag = 0
                End With
            Next i

            ColOfPanelButtons.Add(btn_P01)
            ColOfPanelButtons.Add(btn_P02)
            ColOfPanelButtons.Add(btn_P03)
            ColOfPanelButtons.Add(btn_P04)
            ColOfPanelButtons.Add(btn_P05)
            ' All five buttons share PanelButtonClick. ImageIndex 0 is the valid state that
            ' continueCheck keeps or changes to 1.
            For j = 0 To ColOfPanelButtons.Count - 1
                MyPanelButton = ColOfPanelButtons(j)
                AddHandler MyPanelButton.Click, AddressOf PanelButtonClick
                MyPanelButton.ImageList = frmMainMDI.imgList_TreeViewVM
                MyPanelButton.ImageIndex = 0
            Next j
            ' Opens panel 1. P02 to P05 start with Tag 0, so each moves down 54 × 5 = 270 px and
            ' ends with Tag 1.
            btn_P01.PerformClick()

            PicSystemImage.Left = 5
            PicSystemImage.Top = 405

            ' Clearing first keeps this sketch as entry 0 of the shared collection.
            CurSysBMP = New System.Drawing.Bitmap(PicSystemImage.Width, PicSystemImage.Height)
            BMPCollection.Clear()
            BMPCollection.Add(CurSysBMP)
            PrintArea = Graphics.FromImage(CurSysBMP)
            PrintArea.PageUnit = GraphicsUnit.Point

            ' Sized once at load, so it matches PicErgebnis only at its initial client size.
            SoluBMP = New System.Drawing.Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
            PicErgebnis.Image = SoluBMP

            PicSystemImage.Invalidate()

        End Sub
        Private Sub frm_Modul09_Resize(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
            ' Below 650 px of form height the sketch keeps a fixed 240 px. Otherwise it fills the
            ' space under its top of 405 with a 5 px margin, for example 800 gives 390.
            If Me.Height < 650 Then
                PicSystemImage.Height = 240
            Else
                PicSystemImage.Height = Me.Height - 405 - 5
            End If
            PicSystemImage.Invalidate()
        End Sub
        ''' <summary>
        ''' Accordion behaviour: the clicked panel and every panel above it end up in the upper
        ''' position, and the panels below it end up 270 px lower.
        ''' </summary>
        Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            If TypeOf (sender) Is System.Windows.Forms.Button Then
                Dim MyPanelButton As System.Windows.Forms.Button = DirectCast(sender, System.Windows.Forms.Button)
                Dim j As Integer
                Dim CurStep As Integer
                Dim CurPanel As System.Windows.Forms.Panel

                ' The last two characters of the button name give the panel, for example "btn_P04"
                ' gives 4. A renamed button breaks this parse.
                CurPanelNr = CInt(Microsoft.VisualBasic.Right(MyPanelButton.Name, 2))

                ' 54 steps of 5 px give 270 px. Panels up to the clicked one that are down (Tag
                ' not 0) move up, and later panels that are up move down; Tag flips on the last
                ' step. Example: with panel 1 open, clicking btn_P03 lifts P02 and P03, while P04
                ' and P05 stay down.
                For CurStep = 1 To 54
                    For j = 1 To ColOfPanels.Count
                        If j <= CurPanelNr Then
                            CurPanel = ColOfPanels(j - 1)
                            If Not CurPanel.Tag = 0 Then
                                CurPanel.Top = CurPanel.Top - 5
                                If CurStep = 54 Then CurPanel.Tag = 0
                            End If
                        Else
                            CurPanel = ColOfPanels(j - 1)
                            If CurPanel.Tag = 0 Then
                                CurPanel.Top = CurPanel.Top + 5
                                If CurStep = 54 Then CurPanel.Tag = 1
                            End If
                        End If
                    Next j
                Next CurStep

                ' Panels 4 and 5 show results, so the inputs are copied and every screw is
                ' recalculated, but only if an edit has invalidated the last run.
                If CurPanelNr = 4 Then
                    If Not CalculationDone Then
                        Cursor = Cursors.WaitCursor
                        get_EingabeParameter()
                        M09_Object.Nachweis_M09_ForAllScrews()
                        ' Rebuilds the tree so its nodes reflect the new results.
                        MyTreeViewManagement.SetConnectorList(Tree_VM, Me.M09_Object.MyConnectorList)
                        CalculationDone = True
                        Cursor = Cursors.Default
                    End If
                ElseIf CurPanelNr = 5 Then
                    If Not CalculationDone Then
                        Cursor = Cursors.WaitCursor
                        get_EingabeParameter()
                        M09_Object.Nachweis_M09_ForAllScrews()
                        MyTreeViewManagement.SetConnectorList(Tree_VM, Me.M09_Object.MyConnectorList)
                        CalculationDone = True
                        Cursor = Cursors.Default
                    End If

                    ' Panel 5 also redraws the sketch into the printable CurSysBMP and renders the
                    ' result text for the selected screw.
                    Dim CurFastenerIndex As Integer
                    ' Expects a node to be selected in Tree_VM. Its Tag indexes NodeList, and
                    ' FastenerListID picks the screw that is drawn.
                    ' Without a selected node nothing is drawn.
                    If Tree_VM.SelectedNode IsNot Nothing Then
                        CurFastenerIndex = MyTreeViewManagement.NodeList(CType(Tree_VM.SelectedNode.Tag, Integer)).FastenerListID
                        PrintArea.Clear(Color.White)
                        ModulGrafikInitialisieren(PrintArea)
                        InitialisierePrinterPicDisplay(CurSysBMP)
                        M09_GrafikObj.PaintGraphikM09(PrintArea, M09_Object, NameOfCurTBox, True, True, CurFastenerIndex, True)
                        ShowSolutions()
                    End If
                End If

                ' The two main-menu items are enabled only while panel 5 is open.
                If Me.CurPanelNr < 5 Then
                    frmMainMDI.MenuItem_0401.Enabled = False
                    frmMainMDI.MenuItem_0402.Enabled = False
                Else
                    frmMainMDI.MenuItem_0401.Enabled = True
                    frmMainMDI.MenuItem_0402.Enabled = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' The text is written only when it changes, which avoids raising TextChanged on txt_NKL
        ''' without need.
        ''' </summary>
        Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
            If TypeOf (sender) Is System.Windows.Forms.RadioButton Then
                Dim OptText As System.Windows.Forms.RadioButton = DirectCast(sender, System.Windows.Forms.RadioButton)
                Dim strInput As String = OptText.Name
                If txt_NKL.Text <> strInput Then
                    txt_NKL.Text = strInput
                End If
            End If
        End Sub
        Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
            If TypeOf (sender) Is System.Windows.Forms.RadioButton Then
                Dim OptText As System.Windows.Forms.RadioButton = DirectCast(sender, System.Windows.Forms.RadioButton)
                Dim strInput As String = OptText.Name
                If txt_LED.Text <> strInput Then
                    txt_LED.Text = strInput
                End If
            End If
        End Sub

        ''' <summary>
        ''' The shape choice also decides txt_a. It is editable only for opt_Rec; for the other
        ''' shape it is locked and copied from txt_h_d. The sketch is then redrawn.
        ''' </summary>
        Private Sub optForm_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
            If TypeOf (sender) Is System.Windows.Forms.RadioButton Then
                Dim OptText As System.Windows.Forms.RadioButton = DirectCast(sender, System.Windows.Forms.RadioButton)
                Dim strInput As String = OptText.Name
                If txt_Form.Text <> strInput Then

                    txt_Form.Text = strInput
                End If
                If OptText.Name = "opt_Rec" Then
                    txt_a.Enabled = True
                Else
                    txt_a.Enabled = False
                    txt_a.Text = txt_h_d.Text
                End If

                PicSystemImage.Invalidate()
            End If
        End Sub
        ''' <summary>
        ''' Depth-first walk that handles child controls before the control itself. Each MyTextBox
        ''' gets Enter, TextChanged and Leave handlers and joins ColOfMyControlInM09. A second call
        ''' would attach the handlers twice.
        ''' </summary>
        Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
            Dim MyControl As Control

            If CurControl.Controls.Count <> 0 Then
                For Each MyControl In CurControl.Controls
                    DEFINE_LokalHandler(MyControl)
                Next
            End If

            If TypeOf (CurControl) Is MyControls.MyTextBox Then
                Dim CurTextbox As MyControls.MyTextBox = DirectCast(CurControl, MyControls.MyTextBox)
                AddHandler CurTextbox.Enter, AddressOf TBoxM09Enter
                AddHandler CurTextbox.TextChanged, AddressOf TBoxM09TextChanged
                AddHandler CurTextbox.Leave, AddressOf TBoxM09Leave
                ColOfMyControlInM09.Add(CurTextbox)
            End If
        End Sub

        ''' <summary>
        ''' Records the focused box for the sketch, then lets the shared helper do its own Enter
        ''' handling.
        ''' </summary>
        Private Sub TBoxM09Enter(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim CurTextBox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)
            NameOfCurTBox = CurTextBox.Name
            TextBoxVerwaltungObj.TextBoxesEnter(CurTextBox)
        End Sub

        ''' <summary>
        ''' Central input handler. It runs the shared change logic, the cross-field rules, the
        ''' derived h_d, and the screw lookup, then invalidates results when a non-screw field
        ''' changed and refreshes the panel button state.
        ''' </summary>
        Private Sub TBoxM09TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim CurTextBox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)
            Dim Step1 As Single

            TextBoxVerwaltungObj.TextBoxesChange(CurTextBox)
            If CheckCurrentTextBox Then
                ' Cross-field rules run only for boxes whose InputTyp is 0.
                If CurTextBox.InputTyp = 0 Then

                    ' Every rule follows one pattern. A violation sets its own code only if the
                    ' box has no error yet, and meeting the rule clears the code only if it is
                    ' that rule's code, so errors from other checks stay. Example: h=400 and
                    ' h_ro=80 gives 80 < 100, so 901 is set.
                    If CurTextBox.Name = "txt_h" Or CurTextBox.Name = "txt_h_ro" Then
                        If Val(txt_h_ro.Text) < (Val(txt_h.Text)) / 4 Then
                            If Not txt_h_ro.ErrorNr = 0 Then
                            Else
                                txt_h_ro.ErrorNr = 901
                            End If
                        Else
                            If txt_h_ro.ErrorNr = 901 Then
                                txt_h_ro.ErrorNr = 0
                            End If
                        End If
                        frmMainMDI.SET_ErrorProvider(txt_h_ro, txt_h_ro.ErrorNr)
                        continueCheck(txt_h_ro.GrpIndex)
                    End If

                    ' Same pattern: h_ru must be at least h/4.
                    If CurTextBox.Name = "txt_h" Or CurTextBox.Name = "txt_h_ru" Then
                        If Val(txt_h_ru.Text) < (Val(txt_h.Text)) / 4 Then
                            If Not txt_h_ru.ErrorNr = 0 Then
                            Else
                                txt_h_ru.ErrorNr = 902
                            End If
                        Else
                            If txt_h_ru.ErrorNr = 902 Then
                                txt_h_ru.ErrorNr = 0
                            End If
                        End If
                        frmMainMDI.SET_ErrorProvider(txt_h_ru, txt_h_ru.ErrorNr)
                        continueCheck(txt_h_ru.GrpIndex)
                    End If

                    ' h_d may be at most 0.3·h; with h=400, a value above 120 sets 905.
                    If CurTextBox.Name = "txt_h" Or CurTextBox.Name = "txt_h_d" Then
                        If Val(txt_h_d.Text) > 0.3 * Val(txt_h.Text) Then
                            If Not txt_h_d.ErrorNr = 0 Then
                            Else
                                txt_h_d.ErrorNr = 905
                            End If
                        Else
                            If txt_h_d.ErrorNr = 905 Then
                                txt_h_d.ErrorNr = 0
                            End If
                        End If
                        frmMainMDI.SET_ErrorProvider(txt_h_d, txt_h_d.ErrorNr)
                        continueCheck(txt_h_d.GrpIndex)
                    End If

                    ' a may be at most 0.75·h; with h=400, a value above 300 sets 906.
                    If CurTextBox.Name = "txt_h" Or CurTextBox.Name = "txt_a" Then
                        If Val(txt_a.Text) > 0.75 * (Val(txt_h.Text)) Then
                            If Not txt_a.ErrorNr = 0 Then
                            Else
                                txt_a.ErrorNr = 906
                            End If
                        Else
                            If txt_a.ErrorNr = 906 Then
                                txt_a.ErrorNr = 0
                            End If
                        End If
                        frmMainMDI.SET_ErrorProvider(txt_a, txt_a.ErrorNr)
                        continueCheck(txt_a.GrpIndex)
                    End If

                    ' txt_L_V carries two rules (903 for L_V ≥ h, 907 for L_V ≥ L_A). Because a
                    ' code is set only when ErrorNr is 0, whichever fails first stays shown until
                    ' it is cleared.
                    If CurTextBox.Name = "txt_h" Or CurTextBox.Name = "txt_L_V" Then
                        If Val(txt_L_V.Text) < Val(txt_h.Text) Then
                            If Not txt_L_V.ErrorNr = 0 Then
                            Else
                                txt_L_V.ErrorNr = 903
                            End If
                        Else
                            If txt_L_V.ErrorNr = 903 Then
                                txt_L_V.ErrorNr = 0
                            End If
                        End If
                        frmMainMDI.SET_ErrorProvider(txt_L_V, txt_L_V.ErrorNr)
                        continueCheck(txt_L_V.GrpIndex)
                    End If

                    If CurTextBox.Name = "txt_L_V" Or CurTextBox.Name = "txt_L_A" Then
                        If Val(txt_L_V.Text) < (Val(txt_L_A.Text)) Then
                            If Not txt_L_V.ErrorNr = 0 Then
                            Else
                                txt_L_V.ErrorNr = 907
                            End If
                        Else
                            If txt_L_V.ErrorNr = 907 Then
                                txt_L_V.ErrorNr = 0
                            End If
                        End If
                        frmMainMDI.SET_ErrorProvider(txt_L_V, txt_L_V.ErrorNr)
                        continueCheck(txt_L_V.GrpIndex)
                    End If


                    ' L_A must be at least h/2; with h=400, a value below 200 sets 904.
                    If CurTextBox.Name = "txt_h" Or CurTextBox.Name = "txt_L_A" Then
                        If Val(txt_L_A.Text) < (Val(txt_h.Text)) / 2 Then
                            If Not txt_L_A.ErrorNr = 0 Then
                            Else
                                txt_L_A.ErrorNr = 904
                            End If
                        Else
                            If txt_L_A.ErrorNr = 904 Then
                                txt_L_A.ErrorNr = 0
                            End If
                        End If
                        frmMainMDI.SET_ErrorProvider(txt_L_A, txt_L_A.ErrorNr)
                        continueCheck(txt_L_A.GrpIndex)
                    End If
                    If CurTextBox.Name = "txt_h" Or CurTextBox.Name = "txt_h_ro" Or _
                       CurTextBox.Name = "txt_h_ru" Then

                        ' h_d is derived as h − (h_ro + h_ru) and forced to 0 if negative or not
                        ' below h. Example: 400 − (120 + 100) gives "180.0". The decimal sign is
                        ' swapped to the local one, and writing it raises txt_h_d's own checks.
                        Step1 = (Val(txt_h.Text)) - (Val(txt_h_ro.Text) + Val(txt_h_ru.Text))
                        If Step1 < 0 Or Step1 >= (Val(txt_h.Text)) Then
                            Step1 = 0
                        End If
                        txt_h_d.Text = Step1.ToString("0.0").Replace(TextBoxVerwaltungObj.OpositDecimalChar, TextBoxVerwaltungObj.DecimalChar)
                        ' For the round shape, a always mirrors h_d.
                        If opt_Kreis.Checked = True Then
                            txt_a.Text = txt_h_d.Text
                        End If
                    End If

                End If

                ' Once all four screw boxes are filled, the matching tree node is looked up and
                ' selected. The calculation runs if needed, so the selected screw has current
                ' results.
                If (CurTextBox.Name = "txt_SrTyp" Or CurTextBox.Name = "txt_Kopfform" Or CurTextBox.Name = "txt_dSr" Or CurTextBox.Name = "txt_lSr") Then
                    If Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then
                        Dim CurNode As TreeNode = MyTreeViewManagement.get_TreeNodeToBeSelected(txt_SrTyp.Text, _
                                                                                                txt_Kopfform.Text, _
                                                                                                txt_dSr.Text, _
                                                                                                txt_lSr.Text)
                        If Not IsNothing(CurNode) Then
                            ' Inputs are copied before the node is selected, because a calculation
                            ' may follow.
                            get_EingabeParameter()
                            CurNode.EnsureVisible()
                            Tree_VM.SelectedNode = CurNode
                            MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, _
                                                                                   txt_SrTyp, _
                                                                                   txt_Kopfform, _
                                                                                   txt_dSr, _
                                                                                   txt_lSr, _
                                                                                   CheckCurrentTextBox)
                            If Not CalculationDone Then
                                Cursor = Cursors.WaitCursor
                                M09_Object.Nachweis_M09_ForAllScrews()
                                MyTreeViewManagement.SetConnectorList(Tree_VM, Me.M09_Object.MyConnectorList)
                                PicSystemImage.Invalidate()
                                CalculationDone = True
                                Cursor = Cursors.Default
                            End If
                            Dim CurFastenerIndex As Integer
                            CurFastenerIndex = MyTreeViewManagement.NodeList(CType(Tree_VM.SelectedNode.Tag, Integer)).FastenerListID
                            ' Uses the same NodeList to FastenerListID chain as the drawing code.
                            If M09_Object.MyConnectorList.ConnectorList(CurFastenerIndex).ImgIndex = 1 Then
                                MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, _
                                           txt_SrTyp, _
                                           txt_Kopfform, _
                                           txt_dSr, _
                                           txt_lSr, _
                                           CheckCurrentTextBox)
                            End If
                        Else
                            ' With no matching screw, all four boxes are cleared. Each clear
                            ' raises this handler again with an empty field, so the lookup is
                            ' skipped.
                            txt_SrTyp.Text = ""
                            txt_Kopfform.Text = ""
                            txt_dSr.Text = ""
                            txt_lSr.Text = ""
                        End If
                    End If
                End If

            End If

            ' -------------------------------------------
            ' < < < < < < < ERRORPROVIDER SETZEN ! > > > > > > >
            frmMainMDI.SET_ErrorProvider(CurTextBox, CurTextBox.ErrorNr)

            ' Any edit outside the four screw boxes makes the results stale: the screw selection
            ' is cleared, the tree is collapsed and CalculationDone is reset.
            If Not (CurTextBox.Name = "txt_dSr" Or CurTextBox.Name = "txt_lSr" Or _
               CurTextBox.Name = "txt_SrTyp" Or CurTextBox.Name = "txt_Kopfform") Then
                txt_dSr.Text = ""
                txt_lSr.Text = ""
                txt_Kopfform.Text = ""
                txt_SrTyp.Text = ""
                Tree_VM.CollapseAll()
                CalculationDone = False
            End If

            ' GrpIndex 0 means the box belongs to no panel group. Otherwise the group's button
            ' state is recomputed.
            If CurTextBox.GrpIndex <> 0 Then continueCheck(CurTextBox.GrpIndex)


        End Sub


        ''' <summary>
        ''' Clearing the active name and redrawing removes any reference to the box from the sketch.
        ''' </summary>
        Private Sub TBoxM09Leave(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim CurTextBox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)
            TextBoxVerwaltungObj.TextBoxesLeave(CurTextBox)
            NameOfCurTBox = ""
            PicSystemImage.Invalidate()
        End Sub

        ''' <summary>
        ''' Sets the group button to image 0 (valid) or 1 (invalid). Then btn_P04 is enabled only if
        ''' groups 1 to 3 are valid, and btn_P05 only if groups 1 to 4 are. CurGrpindex must lie in
        ''' 1 to 5.
        ''' </summary>
        Private Sub continueCheck(ByVal CurGrpindex As Integer)
            Dim i As Integer
            Dim AllIsOK As Boolean
            Dim AllIsOKExceptElex As Boolean
            Dim CurPanelButton As System.Windows.Forms.Button

            CurPanelButton = ColOfPanelButtons(CurGrpindex - 1)
            If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM09) = True Then
                CurPanelButton.ImageIndex = 0
            Else
                CurPanelButton.ImageIndex = 1
            End If

            AllIsOK = True
            AllIsOKExceptElex = True

            For i = 1 To 3
                CurPanelButton = ColOfPanelButtons(i - 1)
                If CurPanelButton.ImageIndex = 1 Then
                    AllIsOK = False
                    AllIsOKExceptElex = False
                    Exit For
                End If
            Next i

            CurPanelButton = ColOfPanelButtons(3)
            If CurPanelButton.ImageIndex = 1 Then   'For Elex 
                AllIsOKExceptElex = False
            End If
            btn_P04.Enabled = AllIsOK
            btn_P05.Enabled = AllIsOKExceptElex
        End Sub


        ''' <summary>
        ''' The FKL list depends on the chosen material, so it is rebuilt. The material index is
        ''' kept in txt_Mat.
        ''' </summary>
        Private Sub dd_MatTraeger_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_MatTraeger.SelectedIndexChanged
            MaterialVerwObj.listeFKLInitialisieren(dd_FKLTraeger, MaterialVerwObj.get_MaterialListIndex(dd_MatTraeger.SelectedItem), 1)
            txt_Mat.Text = CStr(dd_MatTraeger.SelectedIndex)
        End Sub

        Private Sub dd_FKLTraeger_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_FKLTraeger.SelectedIndexChanged
            txt_FKL.Text = dd_FKLTraeger.SelectedIndex
        End Sub

        ''' <summary>
        ''' Nodes with image 1 or 3 clear the four screw boxes; any other node copies its screw data
        ''' into them. The sketch is redrawn either way.
        ''' </summary>
        Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
            If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then  ' Für Hauptverbinder
                txt_dSr.Text = ""
                txt_lSr.Text = ""
                txt_Kopfform.Text = ""
                txt_SrTyp.Text = ""
            Else
                MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, _
                                                                   txt_SrTyp, _
                                                                   txt_Kopfform, _
                                                                   txt_dSr, _
                                                                   txt_lSr, _
                                                                   CheckCurrentTextBox)
            End If
            PicSystemImage.Invalidate()
        End Sub
        ''' <summary>
        ''' Copies every input into the calculator. Val reads only a leading number with "." as the
        ''' decimal sign, so empty or non-numeric text becomes 0.
        ''' </summary>
        Private Sub get_EingabeParameter()
            M09_Object.TimberElement.Querschnittswerte.h = Val(txt_h.Text)
            M09_Object.TimberElement.Querschnittswerte.b = Val(txt_b.Text)


            M09_Object.RechteckForm = opt_Rec.Checked

            M09_Object.L_V = CSng(Val(txt_L_V.Text))
            M09_Object.L_A = CSng(Val(txt_L_A.Text))
            M09_Object.h_ro = CSng(Val(txt_h_ro.Text))
            M09_Object.h_ru = CSng(Val(txt_h_ru.Text))
            M09_Object.h_d = CSng(Val(txt_h_d.Text))
            M09_Object.a = CSng(Val(txt_a.Text))

            M09_Object.MatKeyTimberElement = MaterialVerwObj.get_MaterialListIndex(dd_MatTraeger.SelectedItem).Index
            ' Expects an FKL entry to be selected, because the selected index is used directly on
            ' Liste1FKL.
            M09_Object.FKLKeyTimberElement = MaterialVerwObj.Liste1FKL(dd_FKLTraeger.SelectedIndex).Index

            ' Angle to grain is fixed at π/2 and the screws are treated as not predrilled; no
            ' control on this form changes either value.
            M09_Object.TimberElement.ALFA_RAD_FastenerGrain = Math.PI / 2
            M09_Object.TimberElement.Predrilled = False

            Dim ctrl As Control
            ' txt_LED and txt_NKL hold the name of the checked radio button. Its Tag gives the id
            ' and its Text gives the label passed to the calculator.
            ctrl = Get_Control(Me, txt_LED.Text)
            M09_Object.KLED_ID = CType(ctrl.Tag, Integer)
            M09_Object.LED_Text = ctrl.Text


            ctrl = Get_Control(Me, txt_NKL.Text)
            M09_Object.NKL_ID = CType(ctrl.Tag, Integer)
            M09_Object.NKL_Text = ctrl.Text

            M09_Object.V_d = CSng(Val(txt_V_d.Text))
            M09_Object.M_d = CSng(Val(txt_M_d.Text))
        End Sub


        ''' <summary>
        ''' Repaints the sketch from the current inputs on every paint. The selected screw is
        ''' highlighted only when one is chosen. Full detail is drawn only while groups 1 and 2 are
        ''' both valid (image 0).
        ''' </summary>
        Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
            Dim CurrentGraphicRef As Graphics = e.Graphics
            Dim CurFastenerIndex As Integer
            Dim DisplaySelectedFastener As Boolean
            ModulGrafikInitialisieren(CurrentGraphicRef)
            InitialisiereDisplay(PicSystemImage)

            get_EingabeParameter()
            ' An empty screw length or no selected node means no single screw is selected, so
            ' none is highlighted.
            If txt_lSr.Text = "" OrElse Tree_VM.SelectedNode Is Nothing Then
                DisplaySelectedFastener = False
            Else
                DisplaySelectedFastener = True
                CurFastenerIndex = MyTreeViewManagement.NodeList(CType(Tree_VM.SelectedNode.Tag, Integer)).FastenerListID
            End If

            ' Clears with the system Control colour so the sketch blends into the form background.
            CurrentGraphicRef.Clear(System.Drawing.Color.FromName("Control"))
            If btn_P01.ImageIndex = 0 And btn_P02.ImageIndex = 0 Then
                M09_GrafikObj.PaintGraphikM09(CurrentGraphicRef, M09_Object, NameOfCurTBox, _
                                              DisplaySelectedFastener, True, CurFastenerIndex, True)

            Else
                M09_GrafikObj.PaintGraphikM09(CurrentGraphicRef, M09_Object, NameOfCurTBox, _
                                              DisplaySelectedFastener, False, CurFastenerIndex, False)
            End If
        End Sub

        Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
            PicSystemImage.Invalidate()
        End Sub

        ''' <summary>
        ''' Runs only on panel 5 and expects a selected tree node, which the caller checks. It
        ''' gathers the output values for that screw and reads the text template for the fixed key
        ''' from Tab_TextCodeForOutput. The first returned row is used, so at least one must exist.
        ''' The text is rendered into SoluBMP.
        ''' </summary>
        Private Sub ShowSolutions()
            Dim SoluGrafik As Graphics
            Dim MyDataTable As DataTable
            Dim MyDataRow As DataRow

            If CurPanelNr <> 5 Then Exit Sub
            Cursor = Cursors.WaitCursor
            SoluGrafik = Graphics.FromImage(SoluBMP)
            InitialisiereBITMAP(SoluBMP)
            OutputVariables.Clear()

            OutputVariables = M09_Object.OutputObj.OutputVariablesM09(M09_Object, MyTreeViewManagement.NodeList(CType(Tree_VM.SelectedNode.Tag, Integer)).FastenerListID)
            Dim SQLString As String
            SQLString = "SELECT TextCode" & _
                       " FROM Tab_TextCodeForOutput" & _
                       " WHERE TextKey='M09-D-DIN1052-08';"
            MyDataTable = MyDBCom.DBCommands.getDataTableFromDB(SQLString, DBCom.ConProgrDB)

            MyDataRow = MyDataTable.Rows(0)

            Dim TextToOutput As String = CStr(MyDataRow("TextCode"))
            SoluGrafik.Clear(PicErgebnis.BackColor)
            AusgabeFormelObj.SendOutputToDisplay(SoluGrafik, TextToOutput, BMPCollection, LogoBMP)
            PicErgebnis.Refresh()
            ' The Graphics object is created here on each call, so it is disposed here; SoluBMP
            ' itself stays in use by PicErgebnis.
            SoluGrafik.Dispose()
            Cursor = Cursors.Default
        End Sub

End Class

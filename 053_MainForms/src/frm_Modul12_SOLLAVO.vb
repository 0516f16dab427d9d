' Collects timber-member, bearing, load and screw inputs on five stacked collapsible panels, runs
' the M12 check for all screws, and draws the structural system and the result sheet. Load wires
' the option groups, combo boxes and every MyTextBox to handlers, then creates the calculation,
' graphics and tree objects and the bitmaps. Text box edits go through TBoxM12TextChanged into
' continueCheck, which flags the panel buttons and enables panels 4 and 5. Any edit outside the
' four screw info boxes clears CalculationDone, so the next visit to panel 4 or 5 recalculates.
' get_EingabeParameter copies the current inputs into M12_Object before every calculation and
' every repaint of the system picture.
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationSettings
Imports System.ComponentModel
Imports System.Data
Imports System.String
Imports MyDataGrid
Public Class frm_Modul12_SOLLAVO
    Inherits System.Windows.Forms.Form

#Region "Declarations for M12"

    'für VM-Verwaltung und SytemParameter
    Private MyTreeViewManagement As VMTreeVerwalten.FastenerTreeViewManagement
    ''' <summary>
    ''' Calculation object created in Load. get_EingabeParameter fills it and
    ''' Nachweis_M12_ForAllScrews evaluates it; its MyConnectorList feeds the screw tree.
    ''' </summary>
    Private M12_Object As StatikM12.StatikM12_BerechnungIso
    ''' <summary>
    ''' Drawing object created first in Load. It is used both by the on-screen Paint handler and by
    ''' the panel-5 rendering into CurSysBMP.
    ''' </summary>
    Private M12_GrafikObj As StatikM12.StatikM12_GrafikIso
    ''' <summary>
    ''' Holds P01 to P05 in that order, so index j-1 is panel j. PanelButtonClick relies on this
    ''' order to decide which panels move up and which move down.
    ''' </summary>
    Private ColOfPanels As New ArrayList
    ''' <summary>
    ''' Parallel to ColOfPanels. continueCheck reaches a button through GrpIndex-1, so text box
    ''' group numbers 1 to 5 map onto these buttons.
    ''' </summary>
    Private ColOfPanelButtons As New ArrayList
    Private OldButton, CheckedButton As RadioButton

    ''' <summary>
    ''' Every MyTextBox found by DEFINE_LokalHandler, with children added before their containers.
    ''' continueCheck passes this list to check_IfIndexGrpIsOK.
    ''' </summary>
    Private ColOfMyControlInM12 As New ArrayList
    ''' <summary>
    ''' Name of the focused text box. It is set on Enter and cleared on Leave, and passed to
    ''' PaintGraphikM12 on every repaint.
    ''' </summary>
    Private NameOfCurTBox As String
    Private CurPanelNr As Integer                       'aktuelle Panel-Nummer
    ''' <summary>
    ''' Reset to False by TBoxM12TextChanged whenever a non-screw input changes. It is set to True
    ''' after each run of Nachweis_M12_ForAllScrews.
    ''' </summary>
    Private CalculationDone As Boolean = False            'beim 1. Maleanzeige der Lösung die Ergebnisse berechnen und danach nicht mehr 
    ''' <summary>
    ''' Sized to PicErgebnis' client area when the form loads and assigned as its Image.
    ''' ShowSolutions draws into it, and the picture box shows the result after Refresh.
    ''' </summary>
    Private SoluBMP As Bitmap
    ''' <summary>
    ''' Graphics over CurSysBMP, measured in points. Panel 5 draws the system with the selected
    ''' screw here before the result sheet is built.
    ''' </summary>
    Private PrintArea As Graphics
    ''' <summary>
    ''' An 800x450 bitmap. Load clears the shared BMPCollection and adds this bitmap as its only
    ''' entry, so the result output can embed the system drawing.
    ''' </summary>
    Private CurSysBMP As Image                          ' Image, auf dem das StatikSystem gezeichnet wird, ist nun global
#End Region
#Region "Eigenschaften der Klasse"
    ''' <summary>
    ''' The setter also caches the object's AusgabeFormelObj. ShowSolutions therefore needs this
    ''' property assigned before panel 5 is shown.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj() As StatikM12.StatikM12_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM12.StatikM12_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property
    ''' <summary>
    ''' The connection held here (ConProgrDB) is read by ShowSolutions to load the output code.
    ''' </summary>
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
        End Set
    End Property
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property
    ''' <summary>
    ''' The list lives on frm_MainMDI, not on this form. Load clears it and adds CurSysBMP, which
    ''' replaces whatever another module placed there.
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
    ''' Applied to BackColor in Load, so it must be assigned before the form is shown.
    ''' </summary>
    Public Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property
    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property
    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
    End Property
    ''' <summary>
    ''' Load reads this form's language settings, image list and menu items, so it must be assigned
    ''' before the form loads.
    ''' </summary>
    Public Property frmMainMDI As frm_MainMDI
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
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property
    ''' <summary>
    ''' Load fills the material list from this object, and get_EingabeParameter resolves material
    ''' and FKL keys through it. It must be set before loading.
    ''' </summary>
    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property
#End Region

#Region "Private MemberVariables"

    Private _StatikM_Ausgabe_Obj As StatikM12.StatikM12_Ausgabe
    Private _DBCom As MyDBCom.DBCommands
    Private _FIRM As String
    Private _GlobalBackroundColor As Color
    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

    ''' <summary>
    ''' When False, the tree-select and text-changed handlers skip all synchronisation between the
    ''' screw info boxes and the tree. It is passed into set_SelectedTreeNodeIntoInfoBoxes.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True
    'Für die Labels
    Private _MovingButtonColor As Color
    Private _ActivatedButtonColor As Color
#End Region

    ''' <summary>
    ''' The order matters. Option handlers are attached before the defaults are checked, so checking
    ''' opt_NKL1 already runs optNKL_Changed. M12_Object must exist before the tree manager binds to
    ''' its connector list. The panels are laid out before btn_P01 is clicked.
    ''' </summary>
    Private Sub frm_Modul12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        M12_GrafikObj = New StatikM12.StatikM12_GrafikIso("SOLLAVO")

        'Hintergrundfarbe setzen
        Me.BackColor = Me.GlobalBackroundColor

        'Initialisierung der Felder der Optionsgruppe grp_NKL
        Dim Ctrl As Control

        ' Each radio button gets the handler. txt_NKL then holds the name of the checked option,
        ' and get_EingabeParameter uses that name to find the control and read its Tag and Text.
        For Each Ctrl In Me.grp_NKL.Controls
            If TypeOf Ctrl Is RadioButton Then
                Dim Opt As RadioButton = CType(Ctrl, RadioButton)
                AddHandler Opt.CheckedChanged, AddressOf Me.optNKL_Changed
            End If
        Next Ctrl
        Me.opt_NKL1.Checked = True
        Me.txt_NKL.Text = Me.opt_NKL1.Name

        'Initialisierung der Felder der Optionsgruppe grp_LED       
        For Each Ctrl In Me.grp_LED.Controls
            If TypeOf Ctrl Is RadioButton Then
                Dim Opt As RadioButton = CType(Ctrl, RadioButton)
                AddHandler Opt.CheckedChanged, AddressOf Me.optLED_Changed
            End If
        Next Ctrl
        Me.opt_LED1.Checked = True
        Me.txt_LED.Text = Me.opt_LED1.Name

        'Initialisierung der Felder der Optionsgruppe grp_LagerTyp      
        For Each Ctrl In grp21.Controls
            If TypeOf Ctrl Is RadioButton Then
                Dim Opt As RadioButton = CType(Ctrl, RadioButton)
                AddHandler Opt.CheckedChanged, AddressOf Me.optLagerTyp_Changed
            End If
        Next Ctrl
        Me.opt21A.Checked = True
        Me.txt_LagerTyp.Text = Me.opt21A.Name

        'Initialisierungen von der Datenbank
        AddHandler Me.dd_MatBauteil1.SelectedIndexChanged, AddressOf Me.MatBauteil_Selected
        ' The handlers are attached before the material list is filled. Any selection change
        ' during filling therefore runs MatBauteil_Selected and rebuilds the FKL list.
        AddHandler Me.dd_FKLBauteil1.SelectedIndexChanged, AddressOf Me.FKLBauteil_Selected
        MaterialVerwObj.ListeMaterialItialisieren(Me.dd_MatBauteil1, "Modul12-1")

        'Paneel Texbox vorbereiten
        For Each Ctrl In Me.Controls
            ' Recurses through all nested containers, so text boxes inside panels and group boxes
            ' get the Enter, TextChanged and Leave handlers.
            DEFINE_LokalHandler(Ctrl)
        Next Ctrl

        'Die Treeview mit den Füllstäben mit dem VM1-Objekt verbinden

        M12_Object = New StatikM12.StatikM12_BerechnungIso("SOLLAVO", Me.frmMainMDI.Sprache.LandesKennungInput, Me.frmMainMDI.Sprache.LandesKennungOutput, "D", _
                                                        NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER, NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5, _
                                                        NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS, NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)

        Me.Tree_VM.ImageList = Me.frmMainMDI.imgList_TreeViewVM
        ' Binds the screw tree to the connector list of the freshly built calculation object.
        ' Later calculations push the updated list with SetConnectorList.
        Me.MyTreeViewManagement = New VMTreeVerwalten.FastenerTreeViewManagement(Me.Tree_VM, Me.M12_Object.MyConnectorList)

        Me.ColOfPanels.Add(Me.P01)
        Me.ColOfPanels.Add(Me.P02)
        Me.ColOfPanels.Add(Me.P03)
        Me.ColOfPanels.Add(Me.P04)
        Me.ColOfPanels.Add(Me.P05)

        ' vertikale Anordnung der Panels gewährleisten
        For i = 0 To Me.ColOfPanels.Count - 1
            Dim ActPanel As Panel = CType(Me.ColOfPanels(i), Panel)
            With ActPanel
                .Top = 5 + 25 * i
                .Left = 5
                .Tag = 0       'nicht aufgeklappt 
            End With
        Next i

        Me.ColOfPanelButtons.Add(Me.btn_P01)
        Me.ColOfPanelButtons.Add(Me.btn_P02)
        Me.ColOfPanelButtons.Add(Me.btn_P03)
        Me.ColOfPanelButtons.Add(Me.btn_P04)
        Me.ColOfPanelButtons.Add(Me.btn_P05)
        For i = 0 To Me.ColOfPanelButtons.Count - 1
            Dim ActButton As Button = CType(Me.ColOfPanelButtons(i), Button)

            AddHandler ActButton.Click, AddressOf Me.PanelButtonClick
            ActButton.ImageList = Me.frmMainMDI.imgList_TreeViewVM
            ActButton.ImageIndex = 0
        Next i
        ' Opens panel 1. With CurPanelNr = 1, panels 2 to 5 still have Tag 0, so each moves down
        ' 54×5 = 270 px and gets Tag 1. The menu items are disabled.
        btn_P01.PerformClick()

        Me.PicSystemImage.Left = 5
        ' Top 405 matches the Resize handler, which sets the height to Height-405-5.
        Me.PicSystemImage.Top = 405

        Me.CurSysBMP = New Bitmap(800, 450)
        Me.BMPCollection.Clear()
        Me.BMPCollection.Add(Me.CurSysBMP)
        Me.PrintArea = Graphics.FromImage(Me.CurSysBMP)
        Me.PrintArea.PageUnit = GraphicsUnit.Point

        ' The size is fixed at the picture box's load-time client size. Resizing the form does not
        ' recreate this bitmap.
        Me.SoluBMP = New Bitmap(Me.PicErgebnis.ClientSize.Width, Me.PicErgebnis.ClientSize.Height)
        Me.PicErgebnis.Image = Me.SoluBMP

    End Sub

    ''' <summary>
    ''' Slides the panels in 54 steps of 5 px, 270 px in all. On panel 4 or 5 it calculates if
    ''' needed, on panel 5 it draws and outputs results, and it enables the print menu items only on
    ''' panel 5.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As EventArgs)

        ' Das Wesen der Procedure ist der sukzessive Wechsel des Visible Properties von dem nächsten Benötigten und dem letzten zu sehenden 
        If TypeOf sender Is Button Then

            Dim PanelButton As Button = CType(sender, Button)
            ' Takes the panel number from the last two characters of the button name, so "btn_P04"
            ' gives 4. Buttons must keep a two-digit numeric suffix.
            Me.CurPanelNr = CInt(Strings.Right(PanelButton.Name, 2))

            ' The Tag changes only on the 54th step, so each panel's Tag test gives the same
            ' answer on all steps. For example, going from panel 1 to btn_P03, P02 and P03 move up
            ' 270 px to Top 30 and 55. P04 and P05 already have Tag 1 and stay down.
            For i = 1 To 54
                Dim ActPanel As Panel
                For j = 1 To Me.ColOfPanels.Count
                    If j <= Me.CurPanelNr Then          ' nächsten Bereich anzeigen
                        ActPanel = CType(Me.ColOfPanels(j - 1), Panel)
                        If Not ActPanel.Tag = 0 Then    'wenn der Panel bereits angezeigt wird
                            ActPanel.Top = ActPanel.Top - 5
                            If i = 54 Then
                                ActPanel.Tag = 0        'bei der letzten Durchlauf soll das Tag am richtigen Wert gesetzt werden
                            End If

                        End If

                    Else
                        ActPanel = CType(Me.ColOfPanels(j - 1), Panel)

                        If ActPanel.Tag = 0 Then
                            ActPanel.Top = ActPanel.Top + 5
                            If i = 54 Then
                                ActPanel.Tag = 1        'bei der letzten Durchlauf soll das Tag am richtigen Wert gesetzt werden
                            End If

                        End If
                    End If

                Next j
            Next i


            ' Panels 4 and 5 both trigger the calculation if inputs changed since the last run.
            ' Reaching either panel therefore always shows up-to-date results.
            If Me.CurPanelNr = 4 Then
                If Not Me.CalculationDone Then
                    Me.Cursor = Cursors.WaitCursor

                    ' für alle Verbindungsmittel dieses Knotenpunktes ( =MD.NodeList(ActNode) wird in der Procedure festgelegt
                    ' jede Verbindung und jedes Bauteil wird einmal berechnet, es wird auch Elementverformung berechnet 

                    get_EingabeParameter()
                    Me.M12_Object.Nachweis_M12_ForAllScrews()
                    Me.MyTreeViewManagement.SetConnectorList(Me.Tree_VM, Me.M12_Object.MyConnectorList)
                    Me.CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If

            ElseIf Me.CurPanelNr = 5 Then
                If Not Me.CalculationDone Then
                    Me.Cursor = Cursors.WaitCursor

                    ' für alle Verbindungsmittel dieses Knotenpunktes ( =MD.NodeList(ActNode) wird in der Procedure festgelegt
                    ' jede Verbindung und jedes Bauteil wird einmal berechnet, es wird auch Elementverformung berechnet 

                    get_EingabeParameter()
                    Me.M12_Object.Nachweis_M12_ForAllScrews()
                    Me.MyTreeViewManagement.SetConnectorList(Me.Tree_VM, Me.M12_Object.MyConnectorList)
                    Me.CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If
                ' Needs a selected tree node. Its Tag is the key into NodeList. Without one nothing
                ' is drawn.
                If Me.Tree_VM.SelectedNode IsNot Nothing Then
                    Dim MySchraube_ID As Integer = Me.MyTreeViewManagement.NodeList(Me.Tree_VM.SelectedNode.Tag).FastenerListID


                    ' Draws the system with the selected screw into CurSysBMP, which is the bitmap
                    ' in BMPCollection. This must happen before ShowSolutions because the output
                    ' reads that collection.
                    GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(Me.PrintArea)


                    Ausgabe.AusgabeTabulator.InitialisierePrinterPicDisplay(CType(Me.CurSysBMP, Bitmap))
                    Me.PrintArea.Clear(Color.White)
                    Me.M12_GrafikObj.PaintGraphikM12(Me.PrintArea, Me.M12_Object, Me.NameOfCurTBox, True, True, MySchraube_ID, True)

                    Me.ShowSolutions()
                End If
            End If

            ' Both output menu items are usable only while the result panel (5) is open.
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
    ''' Val reads the leading number with a '.' decimal point and yields 0 for empty or non-numeric
    ''' text. "12,5" gives 12. Both combo boxes need a selection for the key lookups to succeed.
    ''' </summary>
    Private Sub get_EingabeParameter()
        Me.M12_Object.TimberElement.Querschnittswerte.h = Val(Me.txt_hT.Text)
        Me.M12_Object.TimberElement.Querschnittswerte.b = Val(Me.txt_bT.Text)

        Me.M12_Object.bLager = Val(Me.txt_bLager.Text)
        Me.M12_Object.lLager = Val(Me.txt_lLager.Text)

        Me.M12_Object.dl_Lager = Val(Me.txt_dl_Lager.Text)

        ' An empty L1 is passed as -1, which lets the calculation tell "no value" apart from 0.
        If Me.txt_l1.Text = "" Then
            Me.M12_Object.L1 = -1
        Else
            Me.M12_Object.L1 = Val(Me.txt_l1.Text)
        End If

        ' Bearing type 1 belongs to opt21A and type 2 to every other choice in that group.
        If Me.opt21A.Checked Then
            Me.M12_Object.LagerTyp = 1
            Me.M12_Object.LagerText = Me.opt21A.Text
        Else
            Me.M12_Object.LagerTyp = 2
            Me.M12_Object.LagerText = Me.opt21B.Text
        End If

        Me.M12_Object.MatKeyTimberElement = CStr(Me.MaterialVerwObj.get_MaterialListIndex(CStr(Me.dd_MatBauteil1.SelectedItem)).Index)

        ' Uses the FKL combo's SelectedIndex directly as the position in Liste1FKL, so the combo
        ' order must match that list.
        Me.M12_Object.FKLKeyTimberElement = CStr(Me.MaterialVerwObj.Liste1FKL(Me.dd_FKLBauteil1.SelectedIndex).Index)

        'Winkel zwischen Faserrichtung und Verbindungsmittelachse
        Me.M12_Object.TimberElement.ALFA_RAD_FastenerGrain = Math.PI / 2

        'Vorbohrung
        Me.M12_Object.TimberElement.Predrilled = False

        '***************  LastfallEinwirkungsklasse & Nutzungsklasse (KLED/KMOD)

        Dim KLED_control As Control = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(CType(Me, Form), Me.txt_LED.Text)
        ' The option's Tag supplies the class ID and its Text supplies the caption. The control is
        ' found by the name stored in txt_LED, and txt_NKL is handled the same way.
        Me.M12_Object.KLED_ID = KLED_control.Tag
        Me.M12_Object.LED_Text = KLED_control.Text
        Dim NKL_control As Control = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(CType(Me, Form), Me.txt_NKL.Text)
        Me.M12_Object.NKL_ID = NKL_control.Tag
        Me.M12_Object.NKL_Text = NKL_control.Text

        '***************  Belastung 
        Me.M12_Object.V_d = Val(Me.txt_V_d.Text)

    End Sub

    ''' <summary>
    ''' Runs for both the option losing its check and the one gaining it. Only the checked one
    ''' writes its name, and RadioButtonCheckedChanced is called for both.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim curOption As RadioButton = CType(sender, RadioButton)
            If curOption.Checked = True And Not Me.txt_NKL.Text = curOption.Name Then
                Me.txt_NKL.Text = curOption.Name

            End If
            Call SteuerelementeVerwalten.RadioButtonsVerwalten.RadioButtonCheckedChanced(curOption)
        End If
    End Sub

    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim curOption As RadioButton = CType(sender, RadioButton)
            If curOption.Checked = True And Not Me.txt_LED.Text = curOption.Name Then
                Me.txt_LED.Text = curOption.Name
            End If
            SteuerelementeVerwalten.RadioButtonsVerwalten.RadioButtonCheckedChanced(curOption)
        End If
    End Sub

    ''' <summary>
    ''' Only type opt21A uses dl_Lager. For the other type the box is cleared and disabled, so
    ''' get_EingabeParameter reads 0. Invalidate redraws the system with the new bearing.
    ''' </summary>
    Private Sub optLagerTyp_Changed(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim curOption As RadioButton = CType(sender, RadioButton)
            If curOption.Checked = True And Not Me.txt_LagerTyp.Text = curOption.Name Then
                Me.txt_LagerTyp.Text = curOption.Name
            End If
            If Me.opt21A.Checked Then

                Me.txt_dl_Lager.Enabled = True

            Else
                Me.txt_dl_Lager.Text = ""
                Me.txt_dl_Lager.Enabled = False

            End If
            SteuerelementeVerwalten.RadioButtonsVerwalten.RadioButtonCheckedChanced(curOption)
            Me.PicSystemImage.Invalidate()
        End If
    End Sub

    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        ' A nonzero Count converts to True. Recursion is depth-first, so nested text boxes are
        ' collected before their containers are tested.
        If CurControl.Controls.Count Then
            For Each ctrl As Control In CurControl.Controls
                DEFINE_LokalHandler(ctrl)
            Next

        End If
        If TypeOf CurControl Is MyControls.MyTextBox Then
            Dim TBox As MyControls.MyTextBox = CType(CurControl, MyControls.MyTextBox)

            AddHandler TBox.Enter, AddressOf Me.TBoxM12Enter
            AddHandler TBox.TextChanged, AddressOf Me.TBoxM12TextChanged
            AddHandler TBox.Leave, AddressOf Me.TBoxM12Leave

            Me.ColOfMyControlInM12.Add(TBox)

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the FKL list for the newly chosen material and stores the selected index as text in
    ''' txt_MatBauteil1.
    ''' </summary>
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is ComboBox Then
            Dim curCombo As ComboBox = CType(sender, ComboBox)
            MaterialVerwObj.listeFKLInitialisieren(Me.dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CStr(curCombo.SelectedItem)), 1)
            Me.txt_MatBauteil1.Text = curCombo.SelectedIndex
        End If
    End Sub
    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is ComboBox Then
            Dim curCombo As ComboBox = CType(sender, ComboBox)
            Me.txt_FKLBauteil1.Text = curCombo.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Tree nodes with image 1 or 3 clear the four screw boxes. Other nodes copy their screw data
    ''' into them. Those boxes count as screw boxes, so their TextChanged does not reset the
    ''' calculation.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        If CheckCurrentTextBox Then
            If Me.Tree_VM.SelectedNode.ImageIndex = 1 Or Me.Tree_VM.SelectedNode.ImageIndex = 3 Then
                Me.txt_dSr.Text = ""
                Me.txt_lSr.Text = ""
                Me.txt_Kopfform.Text = ""
                Me.txt_SrTyp.Text = ""
            Else
                Me.MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, Me.CheckCurrentTextBox)
            End If
            Me.PicSystemImage.Invalidate()
        End If
    End Sub
    Private Sub frm_Modul12_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Below 650 px the picture height is fixed at 240. Otherwise it fills down to 5 px above
        ' the bottom, so a height of 800 gives 390.
        If Me.Height < 650 Then
            Me.PicSystemImage.Height = 240
        Else
            Me.PicSystemImage.Height = Me.Height - 405 - 5
        End If

    End Sub
    ''' <summary>
    ''' Records the focused box and repaints, so PaintGraphikM12 receives the current box name.
    ''' </summary>
    Private Sub TBoxM12Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim TBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        Me.NameOfCurTBox = TBox.Name
        Me.PicSystemImage.Invalidate()
        Me.TextBoxVerwaltungObj.TextBoxesEnter(TBox)
    End Sub

    ''' <summary>
    ''' Validates the box, keeps the width limit of bLager tied to bT, and keeps the four screw
    ''' boxes in step with the tree. Edits to any other input clear the screw selection and force a
    ''' new calculation.
    ''' </summary>
    Private Sub TBoxM12TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim TBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)

        Me.TextBoxVerwaltungObj.TextBoxesChange(TBox)
        If CheckCurrentTextBox Then
            ' The bearing width may not exceed the member width. With bT = 120, bLager's maximum
            ' is 120 and is allowed. With bT empty or 0, the maximum is 999.9 and is excluded.
            ' bLager is then rechecked and its group re-evaluated.
            If TBox.InputTyp = 0 AndAlso TBox.Name = "txt_bT" Then
                If Val(Me.txt_bT.Text) = 0 Then
                    Me.txt_bLager.MaxDef = 999.9
                    Me.txt_bLager.MaxDefInclude = False
                Else
                    Me.txt_bLager.MaxDef = Val(Me.txt_bT.Text)
                    Me.txt_bLager.MaxDefInclude = True
                End If
                Me.TextBoxVerwaltungObj.Check_InputTextBox(Me.txt_bLager)
                Me.frmMainMDI.SET_ErrorProvider(Me.txt_bLager, Me.txt_bLager.ErrorNr)
                Me.continueCheck(Me.txt_bLager.GrpIndex)
            End If
            If (TBox.Name = "txt_SrTyp" Or TBox.Name = "txt_Kopfform" Or TBox.Name = "txt_dSr" Or TBox.Name = "txt_lSr") Then
                ' Looks for a tree node only when all four screw boxes are filled. A match selects
                ' the node and calculates if needed. No match clears all four boxes.
                If Not (Me.txt_SrTyp.Text = "" Or Me.txt_Kopfform.Text = "" Or Me.txt_dSr.Text = "" Or Me.txt_lSr.Text = "") Then
                    Dim CorrespondedNode As TreeNode = Me.MyTreeViewManagement.get_TreeNodeToBeSelected(Me.txt_SrTyp.Text, Me.txt_Kopfform.Text, Me.txt_dSr.Text, Me.txt_lSr.Text)
                    If Not IsNothing(CorrespondedNode) Then
                        Me.get_EingabeParameter()
                        CorrespondedNode.EnsureVisible()
                        Me.Tree_VM.SelectedNode = CorrespondedNode
                        Me.MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, Me.CheckCurrentTextBox)

                        Dim MySchraube_ID As Integer
                        If Not Me.CalculationDone Then
                            Me.Cursor = Cursors.WaitCursor
                            Me.M12_Object.Nachweis_M12_ForAllScrews()
                            Me.MyTreeViewManagement.SetConnectorList(Me.Tree_VM, Me.M12_Object.MyConnectorList)
                            Me.PicSystemImage.Invalidate()
                            Me.CalculationDone = True
                            Me.Cursor = Cursors.Default
                        End If

                        MySchraube_ID = Me.MyTreeViewManagement.NodeList(Me.Tree_VM.SelectedNode.Tag).FastenerListID
                        ' Connectors with ImgIndex 1 get their info boxes refilled from the node
                        ' after the calculation.
                        If Me.M12_Object.MyConnectorList.ConnectorList(MySchraube_ID).ImgIndex = 1 Then
                            Me.MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, Me.CheckCurrentTextBox)
                        End If

                    Else
                        Me.txt_SrTyp.Text = ""
                        Me.txt_Kopfform.Text = ""
                        Me.txt_dSr.Text = ""
                        Me.txt_lSr.Text = ""
                    End If
                End If
            End If

        End If
        Me.frmMainMDI.SET_ErrorProvider(TBox, TBox.ErrorNr)
        ' Any change outside the screw boxes invalidates the screw selection and the earlier
        ' results.
        If Not (TBox.Name = "txt_dSr" Or TBox.Name = "txt_lSr" Or TBox.Name = "txt_SrTyp" Or TBox.Name = "txt_Kopfform") Then
            Me.txt_dSr.Text = ""
            Me.txt_lSr.Text = ""
            Me.txt_Kopfform.Text = ""
            Me.txt_SrTyp.Text = ""
            Me.Tree_VM.CollapseAll()
            Me.CalculationDone = False
        End If
        ' A GrpIndex of 0 converts to False, so boxes without a group skip the panel check.
        If TBox.GrpIndex Then
            Me.continueCheck(TBox.GrpIndex)
        End If
    End Sub

    Private Sub TBoxM12Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim TBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        Me.TextBoxVerwaltungObj.TextBoxesLeave(TBox)
        Me.NameOfCurTBox = ""
        Me.PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Flags the group's button with image 0 (complete) or 1 (incomplete). It then enables btn_P04
    ''' when buttons 1 to 3 are unflagged, and btn_P05 when buttons 1 to 4 are. If only button 4 is
    ''' flagged, panel 4 opens but panel 5 stays locked.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim CurBtn As Button
        Try
            ' A group number outside 1 to 5 throws here and leaves the method without changes.
            CurBtn = CType(Me.ColOfPanelButtons(CurGrpindex - 1), Button)
        Catch
            Exit Sub
        End Try
        ' prüfen, ob der Panel richtig ausgefüllt ist
        If Me.TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, Me.ColOfMyControlInM12) Then
            CurBtn.ImageIndex = 0
        Else
            CurBtn.ImageIndex = 1
        End If
        'Die beiden Buttons zur Freigabe der Rechnung freischalten oder sperren
        Dim AllFirstInputPanelsOK As Boolean = True
        Dim AllInputPanelsOK As Boolean = True
        For i = 1 To 3
            CurBtn = CType(Me.ColOfPanelButtons(i - 1), Button)
            If CurBtn.ImageIndex = 1 Then
                AllFirstInputPanelsOK = False
                AllInputPanelsOK = False
                Exit For
            End If
        Next i
        CurBtn = CType(Me.ColOfPanelButtons(3), Button)
        If CurBtn.ImageIndex = 1 Then
            AllInputPanelsOK = False
        End If
        Me.btn_P04.Enabled = AllFirstInputPanelsOK
        Me.btn_P05.Enabled = AllInputPanelsOK
    End Sub

#Region "Ausgabe"

    ''' <summary>
    ''' Needs a selected tree node, because the node's Tag selects the fastener whose output
    ''' variables are built. It replaces the shared OutputVariables, loads the output code for the
    ''' key from the program database, and renders it into SoluBMP.
    ''' </summary>
    Private Sub ShowSolutions()
        If Me.CurPanelNr = 5 Then
            Me.Cursor = Cursors.WaitCursor
            Dim SgPrint As Graphics = Graphics.FromImage(Me.SoluBMP)
            Ausgabe.AusgabeTabulator.InitialisiereBITMAP(Me.SoluBMP)


            Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()
            Ausgabe.AusgabeKonstruktor.OutputVariables = Me.M12_Object.OutputObj.OutputVariablesM12(Me.M12_Object, Me.MyTreeViewManagement.NodeList(Me.Tree_VM.SelectedNode.Tag).FastenerListID)

            'OutputString für die Ausgabe der Nachweisergebnisse des Bolzens festlegen
            Dim strSQL As String = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M12-D-DIN1052-08s';"
            Dim dt As System.Data.DataTable = MyDBCom.DBCommands.getDataTableFromDB(strSQL, DBCom.ConProgrDB)

            ' The key must have a row in Tab_TextCodeForOutput. Only the first row is used.
            Dim row As DataRow = dt.Rows(0)        ' Befehlssatz durchlaufen
            Dim CurOutputCode As String = CStr(row.Item("TextCode"))
            SgPrint.Clear(Me.PicErgebnis.BackColor)


            'Hier wird eine Formel angesteuert
            'Parameter der Funktion AusgabeFormel:
            'Durch die Objektvariable "g" wird festgelegt, welches Objekt die Grafik als Ausgabe erhält
            'Durch die StatikVariable "StatikObjekt.AusgabeVariables" des StatikObjekt werden alle Zahlenwerte (in ein gertil-Array verschlüsselt) übergeben
            'Durch die Variable "CurOutputCode" wird der "Befehlssatz" festgelegt
            'Durch die Collection "BMPCollection" werden alle Graphiken aller Blöcke der Formel festgelegt, 
            Me.AusgabeFormelObj.SendOutputToDisplay(SgPrint, CurOutputCode, Me.BMPCollection, Me.LogoBMP)
            SgPrint.Dispose()
            ' The picture box keeps the same Image reference, so Refresh is needed to show the
            ' redrawn bitmap.
            Me.PicErgebnis.Refresh()
            Me.Cursor = Cursors.Default
        End If

    End Sub

#End Region

#Region "Systemgrafik"
    ''' <summary>
    ''' Uses the paint Graphics. The local PrintArea hides the field, so CurSysBMP is not touched.
    ''' The inputs are re-read on every paint, so the drawing follows the text boxes as they are
    ''' typed.
    ''' </summary>
    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        '*** Koordinatensystem bestimmen
        Dim PrintArea As Graphics = e.Graphics
        GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)


        '*** Parameter bestimmen
        Ausgabe.AusgabeTabulator.InitialisiereDisplay(Me.PicSystemImage)

        Me.get_EingabeParameter()

        '*** Bestimmung eines "CheckForSelectedSrType" für die Grafik
        Dim CheckForSelectedSrType As Boolean
        Dim Sr_ID As Integer
        ' The screw is drawn only when a length is shown and a node is selected. Otherwise Sr_ID
        ' stays 0.
        If Me.txt_lSr.Text = "" OrElse Me.Tree_VM.SelectedNode Is Nothing Then
            CheckForSelectedSrType = False
        Else
            CheckForSelectedSrType = True
            Sr_ID = Me.MyTreeViewManagement.NodeList(Me.Tree_VM.SelectedNode.Tag).FastenerListID
        End If


        '*** Graphik
        PrintArea.Clear(Color.FromName("Control"))

        ' IEEERemainder(ImageIndex, 2) is 0 for image 0, which means the panel is complete. Only
        ' when panels 1 and 2 are both complete are the two extra drawing flags passed as True.
        ' Image 1 gives remainder 1.
        If Math.IEEERemainder(Me.btn_P01.ImageIndex, 2) = 0 And Math.IEEERemainder(Me.btn_P02.ImageIndex, 2) = 0 Then
            Me.M12_GrafikObj.PaintGraphikM12(PrintArea, Me.M12_Object, Me.NameOfCurTBox, CheckForSelectedSrType, True, Sr_ID, True)
        Else
            Me.M12_GrafikObj.PaintGraphikM12(PrintArea, Me.M12_Object, Me.NameOfCurTBox, CheckForSelectedSrType, False, Sr_ID, False)
        End If

    End Sub

    ''' <summary>
    ''' Forces a full repaint so the drawing is rebuilt at the new size.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        Me.PicSystemImage.Invalidate()
    End Sub

#End Region
End Class

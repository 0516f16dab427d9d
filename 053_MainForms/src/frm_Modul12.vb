' Runs a five-step input form for one calculation module: side radio buttons switch between panels
' P01 to P05, the text boxes and option groups collect input, and opening panel 4 or 5 triggers
' the calculation through StatikM_Berechnung_Obj. get_EingabeParameter copies every control value
' into NachweisM12.Input. That object is then shared by the calculation, the system drawing in
' PicSystemImage_Paint and the result page built by ShowSolutions. CalculationDone stops repeated
' calculations and is cleared when relevant input changes. CheckCurrentTextBox guards
' TBoxM12TextChanged and Tree_VM_AfterSelect against re-entry while the code itself writes into
' boxes. The object properties, above all StatikM_Berechnung_Obj, MaterialVerwObj,
' VM_TreeVerwaltenObj, frmMainMDI and TextBoxVerwaltungObj, must be assigned before Load runs,
' because Load uses them at once.
Imports SteuerelementeVerwalten
Imports Ausgabe
Imports MaterialVerwalten
Imports VMTreeVerwalten
Imports NormEinstellungen
Imports GrafikGrundeinstellungen
Imports SteuerelementeIdentifizieren

Public Class frm_Modul12

    ''' <summary>
    ''' Holds panels P01 to P05 in that order, so panel number n is found at index n - 1;
    ''' PanelButtonClick and its hide loop depend on this order.
    ''' </summary>
    Private ColOfPanels As New ArrayList
    ''' <summary>
    ''' Holds btn_P01 to btn_P05 in the same order as ColOfPanels. continueCheck picks a button by
    ''' GrpIndex - 1 and reads positions 0 to 3 to decide whether btn_P04 and btn_P05 are enabled.
    ''' </summary>
    Private ColOfPanelButtons As New ArrayList
    ''' <summary>
    ''' The panel button currently shown in the hover colour, or Nothing after the mouse has left;
    ''' btn_MouseMove and btn_MouseLeave use it to restore the previous button's colour.
    ''' </summary>
    Private OldButton As RadioButton
    ''' <summary>
    ''' The panel button clicked last; PanelButtonClick resets its colours and image before
    ''' highlighting the newly clicked one.
    ''' </summary>
    Private CheckedButton As RadioButton

    ''' <summary>
    ''' Calculation object whose Input is filled by get_EingabeParameter; the same instance is
    ''' passed to the calculation, to PaintGraphikM12 and to set_OutputVariablesM12.
    ''' </summary>
    Private NachweisM12 As StatikM12.StatikM12_Berechnung.Statik_M12
    ''' <summary>
    ''' Every MyTextBox found by DEFINE_LokalHandler; continueCheck passes the list to
    ''' check_IfIndexGrpIsOK to judge a whole input group.
    ''' </summary>
    Private ColOfMyControlInM12 As New ArrayList
    ''' <summary>
    ''' Name of the text box that has focus, or empty after it is left; handed to PaintGraphikM12
    ''' with each drawing.
    ''' </summary>
    Private NameOfCurTBox As String
    ''' <summary>
    ''' 1-based number of the visible panel, taken from the last two characters of the clicked
    ''' button's name.
    ''' </summary>
    Private CurPanelNr As Integer
    ''' <summary>
    ''' True once Nachweis_M12_ForAllScrews has run for the current input. Any change in a text box
    ''' other than the four screw boxes sets it back to False, so the next visit to panel 4 or 5
    ''' calculates again.
    ''' </summary>
    Private CalculationDone As Boolean = False
    ''' <summary>
    ''' Result page bitmap drawn by ShowSolutions and shown in PicErgebnis; its size is taken from
    ''' PicErgebnis once, in Load.
    ''' </summary>
    Private SoluBMP As Bitmap
    ''' <summary>
    ''' Graphics bound to CurSysBMP with point units; used to draw the system picture for the output
    ''' page when panel 5 opens.
    ''' </summary>
    Private PrintArea As Graphics
    ''' <summary>
    ''' 800 x 450 bitmap placed as the only entry of BMPCollection, so the output step can take the
    ''' system drawing from there.
    ''' </summary>
    Private CurSysBMP As Image

    Private _StatikM_Berechnung_Obj As StatikM12.StatikM12_Berechnung
    Private _StatikM_Ausgabe_Obj As StatikM12.StatikM12_Ausgabe
    Private _StatikM_Grafik_Obj As StatikM12.StatikM12_Grafik
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String
    Private _GlobalBackroundColor As Color
    Private _ComboBoxVerwaltenObj As ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As AusgabeFormel
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwaltenClass
    ''' <summary>
    ''' While False, the dependent logic in TBoxM12TextChanged is skipped and Tree_VM_AfterSelect
    ''' returns at once; it is switched off around writes that would otherwise re-enter these
    ''' handlers.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True
    Private _MovingButtonColor As Color
    Private _ActivatedButtonColor As Color

    ''' <summary>
    ''' Besides storing the object, the setter copies its DBCom, Sprache and FIRM into fields, so
    ''' the read-only properties below only hold values after this assignment; the value must not be
    ''' Nothing, since its members are read at once.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj() As StatikM12.StatikM12_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM12.StatikM12_Berechnung)
            _StatikM_Berechnung_Obj = value
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = _StatikM_Berechnung_Obj.Sprache
            _FIRM = _StatikM_Berechnung_Obj.FIRM

        End Set
    End Property
    ''' <summary>
    ''' Also caches the formula output object of the assigned object, which ShowSolutions later uses
    ''' through AusgabeFormelObj.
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
    Public Property StatikM_Grafik_Obj() As StatikM12.StatikM12_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(ByVal value As StatikM12.StatikM12_Grafik)
            _StatikM_Grafik_Obj = value
        End Set
    End Property
    Public ReadOnly Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
    End Property
    Public ReadOnly Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
    End Property
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    Public ReadOnly Property AusgabeFormelObj() As AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property
    ''' <summary>
    ''' Read through the frm_MainMDI type name rather than the frmMainMDI instance property; Load
    ''' clears this list and fills it with CurSysBMP.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property
    ''' <summary>
    ''' Read through the frm_Structure type name; passed to SendOutputToDisplay as the logo of the
    ''' result page.
    ''' </summary>
    Public ReadOnly Property LogoBMP() As Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property
    Public Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set

    End Property
    Public Property ComboBoxVerwaltenObj() As ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As ComboBoxVerwalten)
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

    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property

    Public Property TextBoxVerwaltungObj() As TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property

    Public Property MaterialVerwObj() As MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property
    Public Property MovingButtonColor() As Color
        Get
            Return _MovingButtonColor
        End Get
        Set(ByVal value As Color)
            _MovingButtonColor = value
        End Set
    End Property
    Public Property ActivatedButtonColor() As Color
        Get
            Return _ActivatedButtonColor
        End Get
        Set(ByVal value As Color)
            _ActivatedButtonColor = value
        End Set
    End Property

    ''' <summary>
    ''' Steps run in order: option groups and their handlers, combo boxes, text box handlers, the
    ''' screw tree, the layout of panels and buttons, opening of the first panel, then the drawing
    ''' surfaces. The later steps use collections filled by the earlier ones.
    ''' </summary>
    Private Sub frm_Modul12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer


        If FIRM = "TORDETRO" Then

        ElseIf FIRM = "SOLLAVO" Then

        End If

        ' For any timber norm identifier other than the one compared here, the label shows "Ed".
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            Me.lab_t31index.Text = "Ed"
        End If

        'Eigenschaften der MdiForm setzen
        Me.BackColor = GlobalBackroundColor

        ' The handler is attached before opt_NKL1 is checked, so checking it already runs
        ' optNKL_Changed; txt_NKL holds the name of the checked radio button, which
        ' get_EingabeParameter later resolves to a class number.
        For Each mControl As Control In Me.grp_NKL.Controls
            If TypeOf mControl Is RadioButton Then
                Dim Opt As RadioButton = mControl
                AddHandler Opt.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        Me.opt_NKL1.Checked = True
        Me.txt_NKL.Text = Me.opt_NKL1.Name

        ' Same pattern as the NKL group: txt_LED receives the name of the checked LED radio
        ' button.
        For Each mControl As Control In Me.grp_LED.Controls
            If TypeOf mControl Is RadioButton Then
                Dim Opt As RadioButton = mControl
                AddHandler Opt.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        Me.opt_LED1.Checked = True
        Me.txt_LED.Text = Me.opt_LED1.Name

        ' Checking opt21A goes through optLagerTyp_Changed, which also enables txt_dl_Lager for
        ' this bearing type.
        For Each mControl As Control In Me.grp21.Controls
            If TypeOf mControl Is RadioButton Then
                Dim Opt As RadioButton = mControl
                AddHandler Opt.CheckedChanged, AddressOf optLagerTyp_Changed
            End If
        Next
        Me.opt21A.Checked = True
        Me.txt_LagerTyp.Text = Me.opt21A.Name

        ' Attached before the material list is filled, so a selection made while the list is
        ' initialised already fills the FKL list through MatBauteil_Selected.
        AddHandler Me.dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler Me.dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected


        'ComboBoxen initialisieren
        Me.MaterialVerwObj.ListeMaterialItialisieren(Me.dd_MatBauteil1, "Modul12-1")

        'Steuerelemente durch aufzählen
        Dim CurControl As Control
        ' Walks every control tree from the form down and wires each MyTextBox; boxes nested in
        ' panels and group boxes are reached through the recursion.
        For Each CurControl In Me.Controls
            DEFINE_LokalHandler(CurControl)
        Next

        '------------------------------------------------------------------------
        'VM-Tree initialisieren
        '------------------------------------------------------------------------
        Call Me.VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Me.Tree_VM, ModulInitialisierenClass.CurCalModul.Key)

        ' The input strip is fixed at 270 high and 765 wide at the bottom of the client area; with
        ' a client height of 700 its top is 430, and PicSystemImage fills the space above.
        Me.MainPanelM12.Left = 0
        Me.MainPanelM12.Top = Me.ClientSize.Height - 270
        Me.MainPanelM12.Height = 270
        Me.MainPanelM12.Width = 765

        '------------------------------------------------------------------------
        'Panels verwalten
        '------------------------------------------------------------------------

        'Panels in einer Liste speichern
        Me.ColOfPanels.Add(Me.P01)
        Me.ColOfPanels.Add(Me.P02)
        Me.ColOfPanels.Add(Me.P03)
        Me.ColOfPanels.Add(Me.P04)
        Me.ColOfPanels.Add(Me.P05)
        'Optionen der Buttonpanels inititialisieren
        For i = 0 To Me.ColOfPanels.Count - 1
            Dim ActPanel As Panel = ColOfPanels(i)
            With ActPanel
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next

        '------------------------------------------------------------------------
        'Buttons verwalten
        '------------------------------------------------------------------------

        'Definition der ButtonListe
        Me.ColOfPanelButtons.Add(Me.btn_P01)
        Me.ColOfPanelButtons.Add(Me.btn_P02)
        Me.ColOfPanelButtons.Add(Me.btn_P03)
        Me.ColOfPanelButtons.Add(Me.btn_P04)
        Me.ColOfPanelButtons.Add(Me.btn_P05)

        'Optionen der Buttonstates inititialisieren
        For i = 0 To Me.ColOfPanelButtons.Count - 1
            Dim Btn As RadioButton = ColOfPanelButtons(i)
            With Btn
                'Eventhandlers hinzufügen
                AddHandler Btn.Click, AddressOf PanelButtonClick
                AddHandler Btn.MouseMove, AddressOf btn_MouseMove
                AddHandler Btn.MouseLeave, AddressOf btn_MouseLeave

                'Imagelist und Icon einstellen
                If FIRM = "MELLENIA" Then
                    Btn.ImageList = Me.frmMainMDI.imgList_ButtonsMELLENIA
                ElseIf FIRM = "VELRETIX" Then
                    Btn.ImageList = Me.frmMainMDI.imgList_ButtonsVELRETIX
                Else
                    Btn.ImageList = Me.frmMainMDI.imgList_Buttons
                End If
                If Not (Btn.Tag = "NONE") Then
                    Btn.ImageIndex = Val(Btn.Tag)
                End If
                'Position festlegen
                Btn.Top = i * 45
                Btn.Left = 0
            End With
        Next
        ' Runs PanelButtonClick, so the first panel opens with the same highlighting, panel
        ' switching and menu state as after a user click.
        Me.btn_P01.PerformClick()

        '------------------------------------------------------------------------
        ' PicSystemImage initialisieren
        '------------------------------------------------------------------------
        With Me.PicSystemImage
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With

        '------------------------------------------------------------------------
        ' PrintArea der Grafik definieren
        '------------------------------------------------------------------------
        Me.CurSysBMP = New Bitmap(800, 450)
        Call Me.BMPCollection.Clear()
        Call Me.BMPCollection.Add(Me.CurSysBMP)

        Me.PrintArea = Graphics.FromImage(Me.CurSysBMP)
        ' Drawing coordinates on CurSysBMP are therefore read as points (1/72 inch), not pixels.
        Me.PrintArea.PageUnit = GraphicsUnit.Point

        'Solubmp definieren
        Me.SoluBMP = New Bitmap(Me.PicErgebnis.ClientSize.Width, Me.PicErgebnis.ClientSize.Height)
        Me.PicErgebnis.Image = Me.SoluBMP

        ' For this FIRM value the legend form follows the pushed state of the main form's legend
        ' control and is brought to the front.
        If Me.FIRM = "TORDETRO" Then
            '-------------------------------------------
            'Legende
            '-------------------------------------------
            Me.frmMainMDI.MainLegendForm.Visible = Me.frmMainMDI.Legende.Pushed
            Me.frmMainMDI.MainLegendForm.BringToFront()

        End If


    End Sub
    ''' <summary>
    ''' Shows the panel that belongs to the clicked button and restyles the buttons. Panel 4 runs
    ''' the full calculation once; panel 5 also runs it once and then builds the drawing and the
    ''' result page for the selected tree node.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer

        'Überprüfung des Senders:
        If Not TypeOf sender Is RadioButton Then Exit Sub
        Dim Nbutton As RadioButton = sender

        'Änderung des States des vorher aktivierten Buttons:
        If Not IsNothing(Me.CheckedButton) Then
            ' The previous button goes back to system colours; its image returns to Tag only when
            ' it shows Tag or the active variant Tag - 1. With Tag 6, index 5 becomes 6, while an
            ' error index of 7 stays.
            CheckedButton.BackColor = System.Drawing.SystemColors.Control
            CheckedButton.ForeColor = SystemColors.ControlText
            If Not CheckedButton.Tag = "NONE" AndAlso CheckedButton.ImageIndex <= Val(CheckedButton.Tag) Then
                CheckedButton.ImageIndex = Val(CheckedButton.Tag)
            End If
        End If

        'Update des States des neu aktivierten Buttons
        Nbutton.BackColor = Me.ActivatedButtonColor
        ' For the FIRM values checked here the active button gets white text, and its image
        ' changes from Tag to Tag - 1 only when it currently shows Tag, so a Tag + 1 error image
        ' is kept.
        If Me.FIRM = "MELLENIA" Or Me.FIRM = "VELRETIX" Then
            Nbutton.ForeColor = Color.White
            ' For MELLENIA and VELRETIX the active button shows the variant Tag-1, but never over
            ' an error icon.
            If Nbutton.ImageIndex = Val(Nbutton.Tag) Then
                Nbutton.ImageIndex = Val(Nbutton.Tag) - 1
            End If
        End If

        'States der Checked Buttons zuordnen
        Me.CheckedButton = Nbutton

        'Globale Variable Panelnummer update
        Me.CurPanelNr = Strings.Right(Nbutton.Name, 2)

        'Gewünschtes Panel sichtbar machen
        Dim CurPanel As Panel = Me.ColOfPanels(Me.CurPanelNr - 1)
        CurPanel.Visible = True
        'Anderes Panel verstecken
        For i = 0 To Me.ColOfPanels.Count - 1
            If i <> Me.CurPanelNr - 1 Then
                Dim CurHidePanel As Panel = Me.ColOfPanels(i)
                CurHidePanel.Visible = False
            End If
        Next

        ' Panel 4 reads the input and calculates all screws only when CalculationDone is False,
        ' then lets CheckMainNodes update the tree; revisiting the panel without changed input
        ' skips the calculation.
        If Me.CurPanelNr = 4 Then
            If Not Me.CalculationDone Then

                'cursor ändern
                Me.Cursor = Cursors.WaitCursor

                'Werte einlesen
                Call Me.get_EingabeParameter()

                'Statiknachweis starten
                Me.StatikM_Berechnung_Obj.Nachweis_M12_ForAllScrews(Me.NachweisM12)


                Me.CalculationDone = True

                'Kontrolle der Optionsschrauben
                VM_TreeVerwaltenClass.CheckMainNodes(Me.Tree_VM)

                'cursor ändern
                Me.Cursor = Cursors.Default
            End If
        ElseIf Me.CurPanelNr = 5 Then
            ' Same guarded calculation as for panel 4, but without the CheckMainNodes call.
            If Not Me.CalculationDone Then

                'cursor ändern
                Me.Cursor = Cursors.WaitCursor

                'Werte einlesen
                Call Me.get_EingabeParameter()

                'Statiknachweis starten
                Me.StatikM_Berechnung_Obj.Nachweis_M12_ForAllScrews(Me.NachweisM12)


                Me.CalculationDone = True


                'cursor ändern
                Me.Cursor = Cursors.Default
            End If

            'Ausgabe der Werte des aktuell ausgewählten Moduls
            'Tag-content aktuell ausgewählten Knotens wird an Ausgabeformel (Ausgabegenerierung)
            'übergeben
            If Not IsNothing(Me.Tree_VM.SelectedNode) Then
                ' The selected node's Tag is used as the screw index for both the drawing and the
                ' output.
                Dim curSrIndex As Integer = Me.Tree_VM.SelectedNode.Tag

                ' The drawing and output below are made only while a node is selected. The
                ' drawing goes into CurSysBMP, the bitmap held in BMPCollection.
                Call GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(Me.PrintArea)
                Call AusgabeTabulator.InitialisierePrinterPicDisplay(Me.CurSysBMP)
                Me.PrintArea.Clear(Color.White)
                Call Me.StatikM_Grafik_Obj.PaintGraphikM12(Me.PrintArea, Me.NachweisM12, Me.NameOfCurTBox, True, True, curSrIndex, True)

                Call Me.ShowSolutions()
            End If

        End If

        '------------------
        'MenuItems 
        '------------------
        If Me.CurPanelNr < 5 Then
            Me.frmMainMDI.MenuItem_0401.Enabled = False
            Me.frmMainMDI.MenuItem_0402.Enabled = False
        Else
            Me.frmMainMDI.MenuItem_0401.Enabled = True
            Me.frmMainMDI.MenuItem_0402.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Copies the state of all input controls into NachweisM12.Input. It runs before each
    ''' calculation, when the four screw boxes match a tree node, and on every repaint of
    ''' PicSystemImage, so the drawing always reflects the current input.
    ''' </summary>
    Private Sub get_EingabeParameter()

        '----------------
        'RSpace Variables
        '----------------

        'Zuweisung der Knoteneingabeparameter an Nachweisobjekt

        With Me.NachweisM12.Input
            .bT = TextBoxVerwaltung.ValSng(Me.txt_bT.Text)
            .hT = TextBoxVerwaltung.ValSng(Me.txt_hT.Text)

            '-------------------------------------------------------------------
            'Variablen neu speichern in
            '-------------------------------------------------------------------

            'Material MAT1 Bauteil1 speichern
            .TabM1Grp = Me.MaterialVerwObj.get_MaterialListIndex(Me.dd_MatBauteil1.SelectedItem).IndexTabM1
            .MatGrpIndex = Me.MaterialVerwObj.get_MaterialListIndex(Me.dd_MatBauteil1.SelectedItem).Index
            .MatName = Me.MaterialVerwObj.get_MaterialListIndex(Me.dd_MatBauteil1.SelectedItem).Name

            'Bauteil 1
            'Zugehörige Materialien über Listen MaterialDataArray (ADODB.RecordSet)
            'auslesen
            .MatFKLIndex = Me.MaterialVerwObj.Liste1FKL(Me.dd_FKLBauteil1.SelectedIndex).Index
            .MatFKL = Me.MaterialVerwObj.Liste1FKL(Me.dd_FKLBauteil1.SelectedIndex).Name

            '------------------
            ' Lagerung
            '------------------
            .bLager = TextBoxVerwaltung.ValSng(Me.txt_bLager.Text)
            .lLager = TextBoxVerwaltung.ValSng(Me.txt_lLager.Text)
            .dl_Lager = TextBoxVerwaltung.ValSng(Me.txt_dl_Lager.Text)

            '------------------
            'lSr == -1
            '------------------
            If Me.txt_l1.Text = "" Then
                .L1 = -1
            Else
                .L1 = TextBoxVerwaltung.ValSng(Me.txt_l1.Text)
            End If

            '---------------
            'LagerTyp
            '---------------
            If Me.opt21A.Checked = True Then
                .LagerTyp = 1
                .LagerText = Me.opt21A.Text
            Else
                .LagerTyp = 2
                .LagerText = Me.opt21B.Text
            End If
            '-----------
            'V_d
            '-----------
            .V_d = TextBoxVerwaltung.ValSng(Me.txt_V_d.Text)

            '-----------------
            'LED-Klasse
            '-----------------
            .LED = Me.StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(Me.txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            If .LED = 0 Then
                .LED_Text = ""
            Else
                .LED_Text = SteuerelementIdentifizierenClass.Get_Control(Me, Me.txt_LED.Text).Text
            End If

            '-----------------
            'NKL-Klasse
            '-----------------
            .NKL = Me.StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(Me.txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            ' Works like the LED step, but the stored text comes from the found radio button's
            ' Tag, not its Text.
            If .NKL = 0 Then
                .NKL_Text = ""
            Else
                .NKL_Text = SteuerelementIdentifizierenClass.Get_Control(Me, Me.txt_NKL.Text).Tag
            End If
        End With

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being unchecked and for the one being checked; only
    ''' the checked one writes its name into txt_NKL, while RadioButtonCheckedChanced is called for
    ''' both.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        'Überprüfung des Senders:
        If Not TypeOf sender Is RadioButton Then Exit Sub
        Dim Opt As RadioButton = sender

        If Opt.Checked And Me.txt_NKL.Text <> Opt.Name Then
            Me.txt_NKL.Text = Opt.Name

        End If
        RadioButtonsVerwalten.RadioButtonCheckedChanced(Opt)

    End Sub
    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        'Überprüfung des Senders:
        If Not TypeOf sender Is RadioButton Then Exit Sub
        Dim Opt As RadioButton = sender

        If Opt.Checked And Me.txt_LED.Text <> Opt.Name Then
            Me.txt_LED.Text = Opt.Name

        End If
        RadioButtonsVerwalten.RadioButtonCheckedChanced(Opt)


    End Sub
    ''' <summary>
    ''' Besides recording the checked radio button name, this enables txt_dl_Lager only for opt21A;
    ''' for the other type the field is emptied and disabled.
    ''' </summary>
    Private Sub optLagerTyp_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        'Überprüfung des Senders:
        If Not TypeOf sender Is RadioButton Then Exit Sub
        Dim Opt As RadioButton = sender

        If Opt.Checked And Me.txt_LagerTyp.Text <> Opt.Name Then
            Me.txt_LagerTyp.Text = Opt.Name

        End If

        'Texteingabe freischalten
        If Me.opt21A.Checked = True Then
            Me.txt_dl_Lager.Enabled = True
        Else
            Me.txt_dl_Lager.Text = ""
            Me.txt_dl_Lager.Enabled = False
        End If

        RadioButtonsVerwalten.RadioButtonCheckedChanced(Opt)

        'Bild neu laden
        Me.PicSystemImage.Invalidate()

    End Sub
    ''' <summary>
    ''' Children are visited before the control itself, so every MyTextBox at any depth gets Enter,
    ''' TextChanged and Leave handlers and is added to ColOfMyControlInM12 once per call from Load.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim ChildControl As Control
        Dim CurTextbox As MyControls.MyTextBox

        If CurControl.Controls.Count <> 0 Then
            For Each ChildControl In CurControl.Controls
                DEFINE_LokalHandler(ChildControl)
            Next
        End If


        If TypeOf (CurControl) Is MyControls.MyTextBox Then
            CurTextbox = CurControl
            AddHandler CurTextbox.Enter, AddressOf TBoxM12Enter
            AddHandler CurTextbox.TextChanged, AddressOf TBoxM12TextChanged
            AddHandler CurTextbox.Leave, AddressOf TBoxM12Leave

            Call ColOfMyControlInM12.Add(CurTextbox)
        End If

    End Sub
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        'Überprüfung des Senders:
        If Not TypeOf sender Is ComboBox Then Exit Sub
        Dim dd_box As ComboBox = sender

        ' Refills the FKL list for the chosen material, so a material change also replaces the
        ' strength class choices read in get_EingabeParameter.
        Call Me.MaterialVerwObj.listeFKLInitialisieren(Me.dd_FKLBauteil1, Me.MaterialVerwObj.get_MaterialListIndex(dd_box.SelectedItem), 1)


        ' Stores the selected index as text in txt_MatBauteil1.
        Me.txt_MatBauteil1.Text = dd_box.SelectedIndex

    End Sub
    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)

        'Überprüfung des Senders:
        If Not TypeOf sender Is ComboBox Then Exit Sub
        Dim dd_box As ComboBox = sender

        ' Stores the selected FKL index as text in txt_FKLBauteil1.
        Me.txt_FKLBauteil1.Text = dd_box.SelectedIndex

    End Sub
    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        'Hier wird der aktuell ausgewählte Knoten des VM-Trees in die Anzeigefelder
        'Kopfform, Schraubendurchmesser und Schraubenlänge übertragen.

        If Not Me.CheckCurrentTextBox Then Exit Sub

        ' Nodes with image index 1 or 3 clear the four screw info boxes; any other node has its
        ' values written into them through set_SelectedTreeNodeIntoInfoBoxes.
        If Me.Tree_VM.SelectedNode.ImageIndex = 1 Or Me.Tree_VM.SelectedNode.ImageIndex = 3 Then
            Me.txt_dSr.Text = ""
            Me.txt_lSr.Text = ""
            Me.txt_Kopfform.Text = ""
            Me.txt_SrTyp.Text = ""
        Else
            'Instanz --> Infofelder ausgeben
            Call VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Me.Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, Me.CheckCurrentTextBox)
        End If

        'Bild neu laden
        Me.PicSystemImage.Invalidate()

    End Sub
    ''' <summary>
    ''' Keeps the picture at least 765 x 355. With a client height of 500, 500 - 270 = 230 is raised
    ''' to 355, and the input strip moves to top 355.
    ''' </summary>
    Private Sub frm_Modul12_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'Auf Minimalgröße einschränken
        Me.PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        Me.PicSystemImage.Height = Math.Max(355, Me.ClientSize.Height - 270)

        Me.MainPanelM12.Top = Me.PicSystemImage.Height
        'Bild neu laden
        Me.PicSystemImage.Invalidate()

    End Sub
    ''' <summary>
    ''' Records the focused box so that the repaint can highlight it, then passes the box to the
    ''' shared text box handling.
    ''' </summary>
    Private Sub TBoxM12Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim CurTextBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        Me.NameOfCurTBox = CurTextBox.Name

        Call Me.PicSystemImage.Invalidate()

        Call Me.TextBoxVerwaltungObj.TextBoxesEnter(CurTextBox)

    End Sub
    ''' <summary>
    ''' Runs the shared change handling, then applies the rules that depend on this box: limit of
    ''' txt_bLager from txt_bT, normalising the head form, matching the four screw boxes against the
    ''' tree and resetting results after other input changes.
    ''' </summary>
    Private Sub TBoxM12TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurTextBox As MyControls.MyTextBox = sender
        Call Me.TextBoxVerwaltungObj.TextBoxesChange(CurTextBox)


        If Me.CheckCurrentTextBox Then
            ' The width txt_bT sets the upper limit of txt_bLager. With bT 120 the bearing width
            ' may be at most 120, inclusive; when bT is 0 or empty the limit becomes 999.9,
            ' exclusive. txt_bLager is then checked again and its group state refreshed.
            If CurTextBox.InputTyp = 0 AndAlso CurTextBox.Name = "txt_bT" Then
                If TextBoxVerwaltung.ValSng(Me.txt_bT.Text) = 0 Then
                    Me.txt_bLager.MaxDef = 999.9
                    Me.txt_bLager.MaxDefInclude = False
                Else
                    Me.txt_bLager.MaxDef = TextBoxVerwaltung.ValSng(Me.txt_bT.Text)
                    Me.txt_bLager.MaxDefInclude = True
                End If
                Call Me.TextBoxVerwaltungObj.Check_InputTextBox(Me.txt_bLager)
                Me.frmMainMDI.SET_ErrorProvider(Me.txt_bLager, Me.txt_bLager.ErrorNr)
                Call continueCheck(Me.txt_bLager.GrpIndex)
            End If

            '------------------------------------------
            'Korrektur der eingegebenen Kopfform!
            '------------------------------------------
            If CurTextBox.Name = "txt_Kopfform" Then
                ' The guard is turned off while the normalised head form is written back, so the
                ' nested TextChanged from that assignment skips this block; the earlier guard
                ' value is restored afterwards.
                Dim CurChecked As Boolean = Me.CheckCurrentTextBox
                Me.CheckCurrentTextBox = False
                CurTextBox.Text = Me.VM_TreeVerwaltenObj.KopfFormUmschluesseln(CurTextBox.Text)
                Me.CheckCurrentTextBox = CurChecked
            End If

            If CurTextBox.Name = "txt_SrTyp" Or _
               CurTextBox.Name = "txt_Kopfform" Or _
               CurTextBox.Name = "txt_dSr" Or _
               CurTextBox.Name = "txt_lSr" Then
                ' Only when all four screw boxes hold text is a matching tree node looked up. A
                ' match reads the input, selects the node, runs the full calculation if needed and
                ' then the calculation for the screw at the node's Tag. With no match, all four
                ' boxes are emptied.
                If Not (Me.txt_SrTyp.Text = "" Or _
                        Me.txt_Kopfform.Text = "" Or _
                        Me.txt_dSr.Text = "" Or _
                        Me.txt_lSr.Text = "") Then
                    'Lsuche existiert aktuell ausgewählten Knoten in der Liste
                    Dim CurNode As TreeNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Me.Tree_VM, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr)
                    If Not IsNothing(CurNode) Then
                        'Werte einlesen
                        Call Me.get_EingabeParameter()

                        'YES: macht ihn sichtbar und selektiert den Knoten
                        CurNode.EnsureVisible()
                        Me.Tree_VM.SelectedNode = CurNode

                        'Statiknachweis durchführen und Tree verwalten wenn noch nicht erfolgt
                        If Not Me.CalculationDone Then
                            'cursor ändern
                            Me.Cursor = Cursors.WaitCursor

                            'Statiknachweis starten
                            Me.StatikM_Berechnung_Obj.Nachweis_M12_ForAllScrews(Me.NachweisM12)
                            Me.PicSystemImage.Invalidate()
                            Me.CalculationDone = True

                            'cursor ändern
                            Me.Cursor = Cursors.Default
                        End If

                        'Werte nochmals auslesen --> selektierter Nachweis.....
                        Dim curSrIndex As Integer = Me.Tree_VM.SelectedNode.Tag

                        ' The node's Tag indexes SrListe, so the selected screw's data is passed
                        ' together with the already calculated NachweisM12.
                        Me.StatikM_Berechnung_Obj.Nachweis_M12_SelectedScrew(VM_TreeVerwaltenClass.SrListe(curSrIndex), Me.NachweisM12)

                    Else
                        'NO: all boxes to empty
                        Me.txt_SrTyp.Text = ""
                        Me.txt_Kopfform.Text = ""
                        Me.txt_dSr.Text = ""
                        Me.txt_lSr.Text = ""

                    End If

                End If
            End If
        End If

        Me.frmMainMDI.SET_ErrorProvider(CurTextBox, CurTextBox.ErrorNr)

        'Abhängige Steuerelemente zurücksetzen
        If CurTextBox.Name <> "txt_dSr" And _
           CurTextBox.Name <> "txt_lSr" And _
           CurTextBox.Name <> "txt_SrTyp" And _
           CurTextBox.Name <> "txt_Kopfform" Then
            Me.txt_dSr.Text = ""
            Me.txt_lSr.Text = ""
            Me.txt_Kopfform.Text = ""
            Me.txt_SrTyp.Text = ""

            Me.Tree_VM.CollapseAll()
            Me.CalculationDone = False
        End If


        '-----------------------------------------------------------
        'Multigrplabel checken
        '-----------------------------------------------------------
        If CurTextBox.GrpIndex <> 0 Then
            Call continueCheck(CurTextBox.GrpIndex)
        End If


    End Sub
    ''' <summary>
    ''' Passes the box to the shared leave handling, then clears NameOfCurTBox and repaints so the
    ''' highlight disappears.
    ''' </summary>
    Private Sub TBoxM12Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim CurTextBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)

        Call Me.TextBoxVerwaltungObj.TextBoxesLeave(CurTextBox)

        Me.NameOfCurTBox = ""
        Call Me.PicSystemImage.Invalidate()

    End Sub
    ''' <summary>
    ''' Sets the image of the panel button for an input group from the group's check result and then
    ''' enables btn_P04 and btn_P05. A group index with no button, such as 0 or 6, makes the list
    ''' access throw, and the method ends without changes.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        ' Aktivieren und deaktivieren von Buttons
        ' -----------------------------------------
        Dim ContInput As Boolean, NetInput As Boolean
        Dim i As Integer
        Dim OptButtonOutput As RadioButton

        Try
            OptButtonOutput = Me.ColOfPanelButtons.Item(CurGrpindex - 1)
        Catch ex As Exception
            Exit Sub
        End Try


        If Me.TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, Me.ColOfMyControlInM12) Then
            ' And binds tighter than Or. TORDETRO therefore always gets the normal image Tag.
            ' MELLENIA and VELRETIX get it only while the button is not checked. Every other case
            ' gets the Tag-1 variant.
            If Me.FIRM = "TORDETRO" Or (Me.FIRM = "MELLENIA" Or FIRM = "VELRETIX") And Not OptButtonOutput.Checked Then
                'Bild bei erfolgreicher Eingabe wieder auf normal stellen
                OptButtonOutput.ImageIndex = Val(OptButtonOutput.Tag)
            Else
                ' Tag - 1 is the active variant, so a valid group whose button is the current one
                ' keeps its active look.
                OptButtonOutput.ImageIndex = Val(OptButtonOutput.Tag) - 1
            End If

        Else
            'Bilder der Optionsbuttons bei Fehleingabe zurücksetzen
            OptButtonOutput.ImageIndex = Val(OptButtonOutput.Tag) + 1
        End If

        ' An error image on any of the first three buttons disables both btn_P04 and btn_P05; an
        ' error image only on the fourth disables just btn_P05. Example: btn_P02 showing Tag + 1
        ' gives False for both.
        ContInput = True
        NetInput = True
        'ContOutput  darf nur True sein, wenn alle Bilder richtig gesetzt sind....
        For i = 1 To 3
            OptButtonOutput = Me.ColOfPanelButtons(i - 1)
            If OptButtonOutput.ImageIndex = Val(OptButtonOutput.Tag) + 1 Then
                ContInput = False
                NetInput = False
                Exit For
            End If
        Next

        OptButtonOutput = Me.ColOfPanelButtons(3)
        If OptButtonOutput.ImageIndex = Val(OptButtonOutput.Tag) + 1 Then
            NetInput = False
        End If


        Me.btn_P04.Enabled = ContInput
        Me.btn_P05.Enabled = NetInput

    End Sub
    ''' <summary>
    ''' Builds the result page for the selected screw into SoluBMP and shows it in PicErgebnis. It
    ''' does nothing unless panel 5 is shown, and reads the selected tree node's Tag as the screw
    ''' index.
    ''' </summary>
    Private Sub ShowSolutions()
        'DataBaseRows
        Dim DBRow As DataRow
        Dim DBTable As DataTable
        'Ausgabebildschirm
        Dim PrintAreaSolutions As Graphics
        Dim TextKey_Output As String
        Dim TextCode_Output As String

        'Passives BMP updaten
        If Not (Me.CurPanelNr = 5) Then
            Exit Sub
        End If

        'cursor ändern
        Me.Cursor = Cursors.WaitCursor

        PrintAreaSolutions = Graphics.FromImage(Me.SoluBMP)
        Call AusgabeTabulator.InitialisiereBITMAP(Me.SoluBMP)

        'Zuweisung der Ausgabe auf Nachweis
        Call Me.StatikM_Ausgabe_Obj.set_OutputVariablesM12(Me.NachweisM12, Me.Tree_VM.SelectedNode.Tag)


        'OutputSteuerelemente setzen
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            TextKey_Output = "M12-D-DIN1052-08"
        Else
            TextKey_Output = "M12-D-EC"
        End If
        DBTable = MyDBCom.DBCommands.getDataTableFromDB("SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='" & TextKey_Output & "';", Me.DBCom.ConProgrDB)
        DBRow = DBTable.Rows(0)
        TextCode_Output = DBRow.Item("TextCode")

        'DISPLAY_OUTPUT_IMG
        PrintAreaSolutions.Clear(Me.PicErgebnis.BackColor)
        Call Me.AusgabeFormelObj.SendOutputToDisplay(PrintAreaSolutions, TextCode_Output, Me.BMPCollection, Me.LogoBMP)
        Me.PicErgebnis.Refresh()
        PrintAreaSolutions.Dispose()

        'cursor ändern
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Redraws the system picture on each paint. The input is read again first, and the screw at
    ''' the selected node is drawn only when txt_lSr holds text and a node is selected.
    ''' </summary>
    Private Sub PicSystemImage_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim NewPrintArea As Graphics
        Dim draw As Boolean
        Dim curSrIndex As Integer

        NewPrintArea = e.Graphics

        'Standarteinstellungen setzen
        Call GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(NewPrintArea)

        'Ausgabeeinstellungen initialisieren
        Call AusgabeTabulator.InitialisiereDisplay(Me.PicSystemImage)

        'update NachweisM12
        Call Me.get_EingabeParameter()

        'Überprüfen ob Gesamt- oder Teilnachweis
        If Me.txt_lSr.Text = "" OrElse IsNothing(Me.Tree_VM.SelectedNode) Then
            ' With no screw length shown or no tree node selected, no screw is drawn and
            ' curSrIndex stays 0.
            draw = False
        Else
            draw = True
            curSrIndex = Me.Tree_VM.SelectedNode.Tag
        End If

        ' Uses the second variant of PaintGraphikM12's flags when btn_P01 or btn_P02 shows its
        ' error image Tag + 1; with Tag 6, an image index of 7 on either button selects that
        ' variant.
        NewPrintArea.Clear(Color.FromName("Control"))
        If Not ((Me.btn_P01.ImageIndex = CInt(Me.btn_P01.Tag) + 1) Or (Me.btn_P02.ImageIndex = CInt(Me.btn_P02.Tag) + 1)) Then
            Call Me.StatikM_Grafik_Obj.PaintGraphikM12(NewPrintArea, Me.NachweisM12, Me.NameOfCurTBox, draw, True, curSrIndex, True)
        Else
            Call Me.StatikM_Grafik_Obj.PaintGraphikM12(NewPrintArea, Me.NachweisM12, Me.NameOfCurTBox, draw, False, curSrIndex, False)
        End If

    End Sub
    ''' <summary>
    ''' Invalidates the whole picture so it is redrawn at the new size.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        Me.PicSystemImage.Invalidate()
    End Sub
    ''' <summary>
    ''' Gives the hovered panel button the hover colour unless it is checked, and returns the
    ''' previously hovered button to system or activated colour. Repeated moves over the same button
    ''' return early so the colours are not set again.
    ''' </summary>
    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'change color of frm.ButtonBack to my moving button in custom color
        'each mouse move in the grid
        Dim btn As RadioButton = sender
        'If same mouse move again over the same button do not change colors.
        'This is to prevent flickering
        If btn Is OldButton Then Exit Sub

        'If there is a mouse old position
        If Not IsNothing(OldButton) Then
            'return old button to normal state
            If OldButton.Checked = False Then
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = Me.ActivatedButtonColor
            End If
        End If

        'set this button even if it was already set
        If btn.Checked = False Then
            btn.BackColor = Me.MovingButtonColor
        End If

        'save this button as a old button
        OldButton = btn
    End Sub
    ''' <summary>
    ''' Returns the last hovered button to its checked or unchecked colour and forgets it, so the
    ''' next MouseMove starts with no previous button.
    ''' </summary>
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        'set back old button to (unchecked) state when mouse leaves the grid
        'unless the button was checked
        If IsNothing(OldButton) Then Exit Sub
        If OldButton.Checked = False Then
            OldButton.BackColor = SystemColors.Control
        Else
            OldButton.BackColor = Me.ActivatedButtonColor
        End If
        OldButton = Nothing
    End Sub
End Class

Imports VB = Microsoft.VisualBasic
Imports Ausgabe
Imports MyControls
Imports StatikM08.StatikM08_Berechnung
Imports StatikM08.StatikM08_Ausgabe
Imports StatikM08.StatikM08_Grafik
Imports MaterialVerwalten.MaterialVerwaltenClass
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

Public Class frm_Modul08

#Region "Declarations"
    'erstmal die Membervariablen definieren
    Private _StatikM_Berechnung_Obj As StatikM08.StatikM08_Berechnung
    Private _StatikM_Ausgabe_Obj As StatikM08.StatikM08_Ausgabe
    Private _StatikM_Grafik_Obj As StatikM08.StatikM08_Grafik

    'Komponenten-Variablen
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String
    Private _GlobalBackroundColor As Color
    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

    'local membervariables
    Private CheckCurrentTextBox As Boolean = True
    Private ColOfPanels As New ArrayList
    Private ColOfPanelButtons As New ArrayList
    Private OldButton As RadioButton
    Private CheckedButton As RadioButton
    Private NachweisM08 As Statik_Ausklinkung
    Private ColOfMyControlInM08 As New ArrayList
    Private NameOfCurTBox As String 'IMPORTANT: Identifikation of current Mytextbox
    Private CurPanelNr As Integer
    Private CalculationDone As Boolean = False
    Private SoluBMP As Bitmap
    Private PrintArea As Graphics
    Private CurSysBMP As Image
#End Region

#Region "Deklarations of public properties which are 'normally' set by host-program"
    'die Loginformationen werden über die entsprechenden Objekte verwaltet
    Public Property StatikM_Berechnung_Obj() As StatikM08.StatikM08_Berechnung
        Get
            StatikM_Berechnung_Obj = _StatikM_Berechnung_Obj
        End Get
        Set(ByVal Value As StatikM08.StatikM08_Berechnung)
            _StatikM_Berechnung_Obj = Value
            ' Setting this object also takes DBCom and Sprache from it, so it must not be Nothing.
            ' The read-only DBCom and Sprache are only filled after this is set.
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = StatikM_Berechnung_Obj.Sprache
        End Set
    End Property

    Public Property StatikM_Ausgabe_Obj() As StatikM08.StatikM08_Ausgabe
        Get
            StatikM_Ausgabe_Obj = _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal Value As StatikM08.StatikM08_Ausgabe)
            _StatikM_Ausgabe_Obj = Value
            ' AusgabeFormelObj and FIRM come from this object. FIRM selects the tree setup in
            ' Load.
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
            _FIRM = _StatikM_Ausgabe_Obj.FIRM
        End Set
    End Property

    Public Property StatikM_Grafik_Obj() As StatikM08.StatikM08_Grafik
        Get
            StatikM_Grafik_Obj = _StatikM_Grafik_Obj
        End Get
        Set(ByVal Value As StatikM08.StatikM08_Grafik)
            _StatikM_Grafik_Obj = Value
        End Set
    End Property

    Public ReadOnly Property DBCom() As MyDBCom.DBCommands
        Get
            DBCom = _DBCom
        End Get
    End Property

    Public ReadOnly Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Sprache = _Sprache
        End Get
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            FIRM = _FIRM
        End Get
    End Property

    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            AusgabeFormelObj = _AusgabeFormelObj
        End Get
    End Property

    Public ReadOnly Property BMPCollection() As System.Collections.ArrayList
        Get
            BMPCollection = frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property LogoBMP() As Image
        Get
            LogoBMP = frm_Structure.LogoBMP
        End Get
    End Property

    Public Property GlobalBackroundColor() As Color
        Get
            GlobalBackroundColor = _GlobalBackroundColor
        End Get
        Set(ByVal Value As Color)
            _GlobalBackroundColor = Value
        End Set
    End Property

    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            ComboBoxVerwaltenObj = _ComboBoxVerwaltenObj
        End Get
        Set(ByVal Value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = Value
        End Set
    End Property

    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            VM_TreeVerwaltenObj = _VM_TreeVerwaltenObj
        End Get
        Set(ByVal Value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = Value
        End Set
    End Property

    Public Property frmMainMDI() As frm_MainMDI
        Get
            frmMainMDI = _frmMainMDI
        End Get
        Set(ByVal Value As frm_MainMDI)
            _frmMainMDI = Value
        End Set
    End Property

    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            TextBoxVerwaltungObj = _TextBoxVerwaltungObj
        End Get
        Set(ByVal Value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = Value
        End Set
    End Property

    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            MaterialVerwObj = _MaterialVerwObj
        End Get
        Set(ByVal Value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = Value
        End Set
    End Property
#End Region

#Region "General Form/Control-handling"
    Private Sub frm_Modul08_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'im textcode ist es eigentlich anders herum aber macht probleme, wenn man umschalten will
        txt_b.Select(1, txt_b.TextLength)

        'Hier die Unterschiede zur DIN herstellen:

        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            ' Outside DIN1052:2008-12 the labels switch to the other notation for notch height and
            ' length.
            lab_t21index.Text = "ef"
            lab_t22symbol.Text = "x"
        End If

        Me.BackColor = GlobalBackroundColor

        'Now: Initialize controls:
        'Die Panelbuttons initialisieren
        For Each ipControl As Control In grp_NKL.Controls
            If TypeOf ipControl Is RadioButton Then
                Dim CurRadioButton As RadioButton = CType(ipControl, RadioButton)
                AddHandler CurRadioButton.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        opt_NKL1.Checked = True
        ' txt_NKL holds the name of the checked option button. get_EingabeParameter passes that
        ' name to get_NKL and to Get_Control for the text, so the buttons must keep their names.
        txt_NKL.Text = "opt_NKL1"
        'Die Panelbuttons initialisieren
        For Each ipControl As Control In grp_LED.Controls
            If TypeOf ipControl Is RadioButton Then
                Dim CurRadioButton As RadioButton = CType(ipControl, RadioButton)
                AddHandler CurRadioButton.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        opt_LED1.Checked = True
        ' Same rule as for txt_NKL: txt_LED holds the name of the checked load duration button.
        txt_LED.Text = "opt_LED1"

        'Kopplung Material-->Festigkeitsklasse aktivieren
        'Listen Feuerwiderstand(NKL/LED) und Festigkeitsklasse initialisieren
        MaterialVerwObj.ListeMaterialItialisieren(Me.dd_MatTraeger, "Modul08")

        ' MyTextBox handlers are attached only here. Texts set earlier in Load, such as txt_NKL
        ' and txt_LED, therefore do not run TBoxM08TextChanged. The walk recurses into panels and
        ' group boxes.
        For Each FormControl As Control In Me.Controls
            DEFINE_LokalHandler(FormControl)
        Next

        'Initialize Tree_VM
        If FIRM = "TORDETRO" Then
            VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)
        Else
            VM_TreeVerwaltenObj.VM_TreeInitialisieren(Tree_VM, ModulInitialisierenClass.CurCalModul.Key, "")
        End If

        With MainPanelM08
            .Left = 0
            ' The lower 270 pixels hold the panel strip, and PicSystemImage fills the space above
            ' it.
            .Top = Me.ClientSize.Height - 270
            .Height = 270
            .Width = 765
        End With

        'Add Panels to collection
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)

        'Set all Panels invisible
        For i As Integer = 0 To ColOfPanels.Count - 1
            With CType(ColOfPanels.Item(i), Panel)
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next

        'Add Panelbuttons to collection
        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)

        For i As Integer = 0 To ColOfPanelButtons.Count - 1
            With CType(ColOfPanelButtons.Item(i), RadioButton)
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave

                'Used for dynamically setting icons to buttons
                .ImageList = frmMainMDI.imgList_Buttons
                ' A Tag of "NONE" leaves the icon unset. Otherwise Tag is the valid-state icon
                ' index that continueCheck also uses.
                If Not (.Tag = "NONE") Then .ImageIndex = CInt(Val(.Tag))

                'Set Size and position of buttons dynamically
                .Top = i * 45
                ' Buttons stack every 45 pixels, their own height: 0, 45 up to 180. This fits
                ' inside the 270 pixel strip.
                .Left = 0

            End With
        Next

        'Display the first Panel
        btn_P01.PerformClick()

        'Die Abmaße der Systemgraphik einstellen
        With PicSystemImage
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With

        'BMP für Systemgraphik erzeugen
        CurSysBMP = New Bitmap(PicSystemImage.Width, PicSystemImage.Height)
        'At first, set system-Bmp into CollectionOfBmps
        BMPCollection.Clear()
        ' BMPCollection belongs to frm_MainMDI. Clearing it leaves this form's system bitmap as
        ' its first and only entry.
        BMPCollection.Add(CurSysBMP)

        'set printarea for PicSystemImage
        PrintArea = Graphics.FromImage(CurSysBMP)
        ' Drawing into the system bitmap is measured in points, not pixels.
        PrintArea.PageUnit = GraphicsUnit.Point

        'Now create Image and initialize PicErgebnis for output of solutions
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP
        'Paint Systemimage()
        PicSystemImage.Invalidate()

        If FIRM = "TORDETRO" Then
            frmMainMDI.MainLegendForm.Visible = frmMainMDI.Legende.Pushed
            frmMainMDI.MainLegendForm.BringToFront()
        End If
    End Sub

    Private Sub PanelButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'sender ist hier der Panelbutton, expicit umsetzen
        If TypeOf sender Is RadioButton Then
            Dim ipButton As RadioButton = CType(sender, RadioButton)
            Dim i As Integer

            'Set Checked button to default appearance if one was checked before
            If Not IsNothing(CheckedButton) Then CheckedButton.BackColor = SystemColors.Control

            'Highlite the CheckedButton
            ipButton.BackColor = Color.FromArgb(0, 255, 255)
            CheckedButton = ipButton

            'Get panelnumber from name of panel
            CurPanelNr = VB.Right(ipButton.Name, 2)
            'Display panel and hide all other panels:
            With CType(ColOfPanels.Item(CurPanelNr - 1), Panel)
                ' The panel number comes from the last two characters of the button name.
                ' "btn_P04" gives 4 and shows ColOfPanels item 3. Button names must therefore
                ' match the order P01 to P05 in ColOfPanels. Only these five buttons get this
                ' handler.
                .Visible = True

                For i = 0 To ColOfPanels.Count - 1
                    If i <> CurPanelNr - 1 Then
                        CType(ColOfPanels.Item(i), Panel).Visible = False
                    End If
                Next i

                'check if last panel, if yes, perform calculations
                If CurPanelNr = 4 Then 'NEW: do berechnung in p04
                    'Just do calculation, once
                    If Not CalculationDone Then
                        ' The calculation runs once per input state, and CalculationDone is reset
                        ' whenever an input box changes. Only this path also refreshes the main
                        ' nodes of the tree.
                        Me.Cursor = Cursors.WaitCursor
                        NachweisM08.Eingabe = get_EingabeParameter()
                        StatikM_Berechnung_Obj.Nachweis_Ausklinkung_ForAllScrews(NachweisM08)
                        CalculationDone = True
                        VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                        Me.Cursor = Cursors.Default
                    End If
                ElseIf CurPanelNr = 5 Then 'do printing of solutions

                    If Not CalculationDone Then
                        Me.Cursor = Cursors.WaitCursor
                        NachweisM08.Eingabe = get_EingabeParameter()
                        StatikM_Berechnung_Obj.Nachweis_Ausklinkung_ForAllScrews(NachweisM08)
                        CalculationDone = True
                        Me.Cursor = Cursors.Default
                    End If

                    'Get SelectedIndex of Traeger
                    ' As in PicSystemImage_Paint, a screw node is selected only while txt_lSr is filled;
                    ' with no screw rated the first screw of the list stands in.
                    Dim SrIndex As Integer
                    If txt_lSr.Text <> "" Then SrIndex = CInt(Tree_VM.SelectedNode.Tag)

                    'Paint system
                    Call ModulGrafikInitialisieren(PrintArea)
                    Call AusgabeTabulator.InitialisierePrinterPicDisplay(CurSysBMP)
                    'first: clear pic-backcollor
                    PrintArea.Clear(Color.White)
                    ' The system is redrawn on white into CurSysBMP, the first entry of
                    ' BMPCollection, before the result page is built. The screw index used here
                    ' comes from the Tag of the selected tree node.
                    StatikM_Grafik_Obj.PaintGraphikM08(PrintArea, NachweisM08, NameOfCurTBox, True, True, SrIndex, True)
                    ShowSolutions()

                End If

            End With

            'If last panel weg togglen die Ausdruckmöglichkeit des Menüs
            If CurPanelNr < 5 Then
                ' The print menu items are only enabled on the result panel, where SoluBMP holds a
                ' result.
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
            End If
        End If

    End Sub

    Private Function get_EingabeParameter() As Statik_Ausklinkung_Eingabe
        'Aufbauen der Eingabeparameter für die Berechnung
        With get_EingabeParameter
            'tb120 Traeger
            .h = ValSng(txt_h.Text)
            .b = ValSng(txt_b.Text)
            'tb240 Ausklinkung
            .h_e = ValSng(txt_h_e.Text)
            .c = ValSng(txt_c.Text)
            .eps = ValSng(txt_eps.Text)
            'tb2600
            .MatIndex = MaterialVerwObj.Liste1FKL(Me.dd_FKLTraeger.SelectedIndex).Index
            'Now Duration Class and Moisture class:
            .LED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            ' A result of 0 means no load duration class was resolved. The text then stays empty
            ' and no control is looked up by name.
            If (.LED = 0) Then
                .LED_Text = ""
            Else
                .LED_Text = Get_Control(Me, txt_LED.Text).Text
            End If
            .NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            ' Same rule for the service class: 0 leaves NKL_Text empty.
            If (.NKL = 0) Then
                .NKL_Text = ""
            Else
                .NKL_Text = Get_Control(Me, txt_NKL.Text).Text
            End If
            'Belastungszusammenstellung:
            If dd_MatTraeger.SelectedIndex = -1 Then
                .MatName = ""
            Else
                .MatName = dd_MatTraeger.SelectedItem
            End If
            If dd_FKLTraeger.SelectedIndex = -1 Then
                .MatFKL = ""
            Else
                .MatFKL = dd_FKLTraeger.SelectedItem
            End If
            .V_d = ValSng(txt_V_d.Text)
            ' NEW: specify Variables for output (optional)
            '0. Index for color-Tabelle:
            .TabM1Grp = MaterialVerwObj.get_MaterialListIndex(dd_MatTraeger.SelectedItem).IndexTabM1
            '1. Material
            .MatGrpIndex = MaterialVerwObj.get_MaterialListIndex(dd_MatTraeger.SelectedItem).Index
        End With
    End Function

    Private Sub optNKL_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim ipButton As RadioButton = CType(sender, RadioButton)
            If txt_NKL.Text <> ipButton.Name Then
                txt_NKL.Text = ipButton.Name
            End If
            RadioButtonCheckedChanced(ipButton)
        End If
    End Sub

    Private Sub optLED_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim ipButton As RadioButton = CType(sender, RadioButton)
            If txt_LED.Text <> ipButton.Name Then
                txt_LED.Text = ipButton.Name
            End If
            RadioButtonCheckedChanced(ipButton)
        End If
    End Sub

    Private Sub DEFINE_LokalHandler(ByVal CurControl As System.Windows.Forms.Control)
        'Rekursive DEFINE der Handler für Textboxen
        'Rekursive, damit auch Handler für TextBoxen, die ineinander verschachtelt sind.
        If CurControl.Controls.Count <> 0 Then
            For Each FormControl As Control In CurControl.Controls
                DEFINE_LokalHandler(FormControl)
            Next
        End If

        'hier werden die Handler definiert
        If TypeOf CurControl Is MyTextBox Then
            With CType(CurControl, MyTextBox)
                AddHandler .Enter, AddressOf TBoxM08Enter
                AddHandler .TextChanged, AddressOf TBoxM08TextChanged
                AddHandler .Leave, AddressOf TBoxM08Leave
                ColOfMyControlInM08.Add(CType(CurControl, MyTextBox))
            End With
        End If
    End Sub

    Private Sub TBoxM08Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ipTextBox As MyTextBox
        ipTextBox = CType(sender, MyTextBox)
        ' NameOfCurTBox is passed to PaintGraphikM08. Enter sets it and Leave clears it, and each
        ' is followed by a repaint.
        NameOfCurTBox = ipTextBox.Name
        PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(ipTextBox)
    End Sub

    Private Sub TBoxM08TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Routine, die auf alle Änderungen von Textboxen reagiert
        'Da TextChanged sehr rechenintensiv ist, wird vorher noch eine geringere Grenzen gezogen, nähmlich alle TextBoxen, die im ArrayList ColOfMyControl stehen.
        Dim ipTextBox As MyTextBox
        ipTextBox = CType(sender, MyTextBox)

        TextBoxVerwaltungObj.TextBoxesChange(ipTextBox)

        'Die speziellen Prüfungen für die einzelnen TextBoxen starten 
        ' und die Evaluierungen in MYTextBox einstellen
        If CheckCurrentTextBox Then

            'Check weather current netry in txtbox is contained in database
            If ipTextBox.InputTyp = 0 Then
                If ipTextBox.Name = "txt_h" Or ipTextBox.Name = "txt_h_e" Then
                    ' h_e below 0.3 h gives 801, and h_e not below h gives 802. For h = 20 and h_e
                    ' = 5, 5 < 6 sets 801. A code is only written while ErrorNr is 0, so the first
                    ' failing check keeps its number.
                    If ValSng(txt_h_e.Text) < 0.3 * ValSng(txt_h.Text) Then
                        If txt_h_e.ErrorNr = 0 Then txt_h_e.ErrorNr = 801
                    Else
                        If txt_h_e.ErrorNr >= 801 Then txt_h_e.ErrorNr = 0
                    End If
                    If Not (ValSng(txt_h_e.Text) < ValSng(txt_h.Text)) Then
                        If txt_h_e.ErrorNr = 0 Then txt_h_e.ErrorNr = 802
                    Else
                        If txt_h_e.ErrorNr > 802 Then txt_h_e.ErrorNr = 0
                    End If
                    frmMainMDI.SET_ErrorProvider(txt_h_e, txt_h_e.ErrorNr)
                    Call continueCheck(txt_h_e.GrpIndex)
                End If

                If ipTextBox.Name = "txt_h" Or ipTextBox.Name = "txt_h_e" Or ipTextBox.Name = "txt_eps" Then
                    If txt_h.ErrorNr = 0 And txt_h_e.ErrorNr = 0 And txt_eps.ErrorNr = 0 Then
                        ' l_eps = (h - h_e) / tan(eps), with eps in degrees. For h = 20, h_e = 14,
                        ' eps = 45 this is 6 / 1 = 6.0. 90 is caught first because tan of pi/2 in
                        ' floating point is a large finite number, not infinity, and would give a
                        ' tiny value instead of 0.0. The length is only computed while h, h_e and
                        ' eps carry no error.
                        If (ValSng(txt_eps.Text) = 90) Then
                            txt_l_eps.Text = "0.0"
                        Else
                            txt_l_eps.Text = AllgemeineRoutinen.AllgemeineRoutinenClass.KommaInPunkt(String.Format("{0:" & txt_l_eps.Format & "}", (ValSng(txt_h.Text) - ValSng(txt_h_e.Text)) / Math.Tan(ValSng(txt_eps.Text) / 180 * Math.PI)))
                        End If
                    Else
                        txt_l_eps.Text = ""
                    End If
                End If
            End If

            'Achtung: Aufpassen mit eigenen eingegeben Daten, die werden normalerweise nicht berücksichtigt,
            'Also die Abfrage auf 0 verändern:==>erstmal nur in Kopfform wird die Eingabe betrahtet,
            'aber wird sich noch ändern sobald ich benutzerdefinierten Werte auf "Include In List" ändern kann
            If ipTextBox.Name = "txt_Kopfform" Then
                'For tesxt it is necessary to put in the original notation
                'You may use the translationroutine, but this could lead to erros, due to rounding
                Dim CurState As Boolean = CheckCurrentTextBox
                ' Writing Text here raises TextChanged again. The flag is switched off so the
                ' nested call skips the checks, and the previous state is restored instead of
                ' forcing True.
                CheckCurrentTextBox = False
                CType(ipTextBox, TextBox).Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(CType(ipTextBox, TextBox).Text)
                CheckCurrentTextBox = CurState
            End If

            'Herausfinden des Index vom angewählten Nodeknoten: False bedeutet nicht, dass alle Knoten eingeblendet sind
            If (ipTextBox.Name = "txt_SrTyp" Or ipTextBox.Name = "txt_Kopfform" Or ipTextBox.Name = "txt_dSr" Or ipTextBox.Name = "txt_lSr") And Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then

                'Hier wird der Index des Träegrs
                Dim SrTreeNodeToBeSelected As TreeNode = get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                ' A tree node is only searched when all four screw boxes are filled. If none
                ' matches, the four boxes are emptied; the nested changes stop there because the
                ' boxes are then empty.
                If Not IsNothing(SrTreeNodeToBeSelected) Then
                    'In diesem Fall wurde karakteristische index herausgefunden
                    SrTreeNodeToBeSelected.EnsureVisible()
                    Tree_VM.SelectedNode = SrTreeNodeToBeSelected
                    'Wurde bereits eine Berechnung gemarcht? Dann suche Index
                    If Not CalculationDone Then
                        ' One calculation covers all screws. Afterwards only the selected screw is
                        ' evaluated again, with the node Tag as index into SrListe.
                        NachweisM08.Eingabe = get_EingabeParameter()
                        StatikM_Berechnung_Obj.Nachweis_Ausklinkung_ForAllScrews(NachweisM08)
                        CalculationDone = True
                    End If
                    'Get SelectedIndex of Traeger
                    Dim SrIndex As Integer = CInt(Tree_VM.SelectedNode.Tag)
                    StatikM_Berechnung_Obj.Nachweis_Ausklinkung_SelectedScrew(NachweisM08, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex))
                Else
                    'Hier wurde Textbox geändert, sodass kein Index mehr berechnet werden kann, Also leeren
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If
            End If

        End If

        'set error for screwedTextboxes
        frmMainMDI.SET_ErrorProvider(ipTextBox, ipTextBox.ErrorNr)

        'Veränderungen unterbinden
        If Not (ipTextBox.Name = "txt_dSr" Or ipTextBox.Name = "txt_lSr" Or ipTextBox.Name = "txt_SrTyp" Or ipTextBox.Name = "txt_Kopfform") Then
            ' Any change to a box outside the four screw boxes drops the screw selection and marks
            ' the calculation as stale, so panel 4 or 5 calculates again. This includes the
            ' program writing txt_l_eps above.
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            'alsoe wenn screw-manually eingegeben, dann collapseAll
            Tree_VM.CollapseAll()
            'MarkBerechnung as not done
            CalculationDone = False
        End If

        ' GrpIndex 0 means the box belongs to no panel group. continueCheck cannot take it.
        If ipTextBox.GrpIndex <> 0 Then
            Call continueCheck(ipTextBox.GrpIndex)
        End If

    End Sub

    Private Sub TBoxM08Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ipTextBox As MyTextBox
        ipTextBox = CType(sender, MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(ipTextBox)
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

    Private Sub continueCheck(ByVal CurGrpindex As Integer)

        'First step: check the first panelButton if it should be enabled or not
        'It should be disabled, if one of its TextBoxes has ErrorNr <> 0
        'Enabled, if ErrorNr = 0 but Not calculate-able

        'JUST CALCULATE THE POLYGON ARRAY FOR THIS PANEL, DO NOT CALCULATE THE TREEVIEW!
        Dim CurPanelButton As RadioButton = CType(ColOfPanelButtons.Item(CurGrpindex - 1), RadioButton)
        ' Each panel button keeps its icon pair in Tag. ImageIndex = Tag means the group is valid,
        ' and Tag + 1 means a box in it has an error; with Tag "2" that is icon 2 or 3.
        ' CurGrpindex must be 1 to 5, because 0 would read item -1.
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM08) Then
            CurPanelButton.ImageIndex = CInt(Val(CurPanelButton.Tag))
        Else
            CurPanelButton.ImageIndex = CInt(Val(CurPanelButton.Tag) + 1)
        End If

        'Second step: Check if 2nd,3rd or 4th panelButton is enabled or not
        'If one of them is Not enabled, set 2nd Panelbutton and 3rd panel button  disabled.
        'If one of the panelbuttons(p1,p2,p3) has imageindex=2 (that is, disabled) then buttons 2 and 3 are disabled.
        Dim P4ATP5AreEnabled As Boolean = True
        ' btn_P04 needs the first three panel buttons on their valid icon. btn_P05 needs that and
        ' also button 4 valid.
        Dim p5IsEnabledToo As Boolean = True
        For i As Integer = 1 To 3
            CurPanelButton = CType(ColOfPanelButtons.Item(i - 1), RadioButton)
            If CurPanelButton.ImageIndex = Val(CurPanelButton.Tag) + 1 Then
                P4ATP5AreEnabled = False
                p5IsEnabledToo = False
                Exit For
            End If
        Next


        'Register P4 Panelbutton
        CurPanelButton = CType(ColOfPanelButtons.Item(3), RadioButton)
        If CurPanelButton.ImageIndex = Val(CurPanelButton.Tag) + 1 Then
            p5IsEnabledToo = False
        End If
        btn_P04.Enabled = P4ATP5AreEnabled
        btn_P05.Enabled = p5IsEnabledToo

    End Sub

#End Region

#Region "Eigentliche Berechnung"
    Private Sub dd_MatTraeger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_MatTraeger.SelectedIndexChanged
        MaterialVerwObj.listeFKLInitialisieren(Me.dd_FKLTraeger, MaterialVerwObj.get_MaterialListIndex(dd_MatTraeger.SelectedItem), 1)
        txt_Mat.Text = CStr(dd_MatTraeger.SelectedIndex)
    End Sub

    Private Sub dd_FKLTraeger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_FKLTraeger.SelectedIndexChanged
        txt_FKL.Text = CStr(dd_FKLTraeger.SelectedIndex)
    End Sub

#End Region

#Region "Tree_VM and screw-selection"

    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        'Doesn't change sollution, therfore CalculationDone holds their value!

        'Set textboxes
        'Set Sr-Manually when Screwtype is selected
        'Set Sr-Manually when Screwdiameter is selected
        If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            'Clear only dSr and lSr
            txt_dSr.Text = ""
            ' Nodes with image 1 or 3 do not name a single screw, so the boxes are emptied.
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
        Else
            ' A full screw node fills all four boxes, and TBoxM08TextChanged then finds the node
            ' again and evaluates that screw. Changing or clearing these boxes does not reset
            ' CalculationDone, because screw boxes are excluded there.
            VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
        End If

        PicSystemImage.Invalidate()

    End Sub

#End Region

#Region "PicSystemImage"

    Private Sub frm_Modul08_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        With PicSystemImage
            .Width = Math.Max(765, Me.ClientSize.Width)
            ' The minimums of 765 by 355 keep the drawing usable. Below a client height of 625
            ' (355 + 270), the panel strip is pushed past the bottom edge.
            .Height = Math.Max(355, Me.ClientSize.Height - 270)
        End With
        MainPanelM08.Top = PicSystemImage.Height
        PicSystemImage.Invalidate()

    End Sub

    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim myGraphics As System.Drawing.Graphics

        'Aktuelles Graphics-Objekt festlegen
        myGraphics = e.Graphics

        'Abmaße des Bildes einstellen
        Call ModulGrafikInitialisieren(myGraphics)

        'Werte von StatikM08_DisplayGrafik_Tabulator der Windowsgröße anpassen
        Call AusgabeTabulator.InitialisiereDisplay(PicSystemImage)

        'Aufbauen der Eingabeparameter für die Berechnung
        NachweisM08.Eingabe = get_EingabeParameter()

        'output of solution of screw
        Dim SrIndex As Integer
        Dim TrueIfSolutionSet As Boolean
        If txt_lSr.Text = "" Or IsNothing(Tree_VM.SelectedNode) Then
            TrueIfSolutionSet = False
        Else
            TrueIfSolutionSet = True
            ' The Tag is read only with a filled txt_lSr and a selected screw node. Otherwise
            ' SrIndex stays 0 and no solution is drawn.
            SrIndex = CInt(Tree_VM.SelectedNode.Tag)
        End If

        'Ausgeben 
        myGraphics.Clear(System.Drawing.Color.FromName("Control"))
        ' This tests for the valid icon of panels 1 and 2. With Tag "2", the valid icon 2 gives
        ' remainder 0 and the error icon 3 gives -1. Only when both are valid is the full system
        ' drawn.
        If (Math.IEEERemainder(btn_P01.ImageIndex, 2) = 0) And _
            (Math.IEEERemainder(btn_P02.ImageIndex, 2) = 0) Then
            StatikM_Grafik_Obj.PaintGraphikM08(myGraphics, NachweisM08, NameOfCurTBox, TrueIfSolutionSet, True, SrIndex, True)
        Else
            StatikM_Grafik_Obj.PaintGraphikM08(myGraphics, NachweisM08, NameOfCurTBox, TrueIfSolutionSet, False, SrIndex, False)
        End If

    End Sub

    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        PicSystemImage.Invalidate()
    End Sub

#End Region

#Region "Print solutions"

    Private Sub ShowSolutions()
        'If not last panel, return
        If CurPanelNr <> 5 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim myGraphics As Graphics = Graphics.FromImage(SoluBMP)

        'Werte von StatikM08_DisplayGrafik_Tabulator der Windowsgröße anpassen
        AusgabeTabulator.InitialisiereBITMAP(SoluBMP)

        'Zuweisungen der ÜBERGABEWERTE Ergebnisse/Nachweise/Eingabewerte zu den Ausgabevariablen
        StatikM_Ausgabe_Obj.set_OutputVariablesM08(NachweisM08, CInt(If(txt_lSr.Text = "", 0, Tree_VM.SelectedNode.Tag)))

        'Go and get the appropriate Outputcode for the output- Textstring
        Dim CurTextCode As String
        Dim CurDatarow As DataRow
        Dim TempDataTable As DataTable
        Dim SqlString As String
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            SqlString = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M08-D-DIN1052-08';"
        Else
            SqlString = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M08-D-EC';"
        End If
        TempDataTable = MyDBCom.DBCommands.getDataTableFromDB(SqlString, DBCom.ConProgrDB)
        ' The query must return a row for the key of the current norm. An empty table raises here.
        CurDatarow = TempDataTable.Rows(0)
        CurTextCode = CStr(CurDatarow.Item("TextCode"))

        'Ausgabetext_zusammenbauen erzeugen und am Schluss zumWindow hinzufügen
        myGraphics.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(myGraphics, CurTextCode, BMPCollection, LogoBMP)
        myGraphics.Dispose()

        'Redraw Bitmaps
        PicErgebnis.Refresh()

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Panelbuttons MouseMove"

    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim CurButton As RadioButton = CType(sender, RadioButton)
        ' Repeated MouseMove over the same button does nothing until another button or MouseLeave
        ' resets OldButton.
        If CurButton Is OldButton Then Exit Sub
        If Not IsNothing(OldButton) Then
            If Not OldButton.Checked Then
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = Color.FromArgb(0, 255, 255)
            End If
        End If
        ' The hover colour is only used on unchecked buttons. The checked one keeps the highlight
        ' set in PanelButtonClick.
        If Not CurButton.Checked Then CurButton.BackColor = Color.FromArgb(192, 255, 255)
        OldButton = CurButton
    End Sub

    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(OldButton) Then Exit Sub
        If Not OldButton.Checked Then
            OldButton.BackColor = SystemColors.Control
        Else
            OldButton.BackColor = Color.FromArgb(0, 255, 255)
        End If
        OldButton = Nothing
    End Sub
#End Region

End Class

' Acts as the input side of a calculation form: five panels are switched by a column of step
' buttons, and text boxes, radio buttons and drop-down lists supply values that EingabeParameter
' gathers into one input record. Load must run first: it wires the handlers, fills the lists and
' collections, sizes the drawing bitmaps and clicks step 1. Each text change re-runs cross-field
' checks, sets error codes and calls continueCheck, which turns steps 4 and 5 on or off. Steps 4
' and 5, and a completed screw selection, run Nachweis_M10_ForAllScrews only while CalculationDone
' is False; any edit outside the four screw boxes resets that flag.
Imports MyMsgBox.frmMsgBox
Imports ProjektDateiLesenSchreibenMitXml.clsFehlerVerwalten
Imports MyDBCom
Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.ComboBoxVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports SteuerelementeIdentifizieren
Imports VMTreeVerwalten
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports Ausgabe.AusgabeTabulator
Imports StatikM10
Imports StatikM10.StatikM10_Berechnung
Imports StatikM10.StatikM10_Ausgabe
Imports StatikM10.StatikM10_Grafik


Partial Public Class frm_Modul10
    Inherits System.Windows.Forms.Form

#Region "Properties"

    ''' <summary>
    ''' Setting the calculation object also caches its DBCom, Sprache and FIRM values, so this must
    ''' be set before Load, which reads FIRM.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj As StatikM10_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get

        Set(ByVal Value As StatikM10_Berechnung)
            _StatikM_Berechnung_Obj = Value
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = StatikM_Berechnung_Obj.Sprache
            _FIRM = _StatikM_Berechnung_Obj.FIRM
        End Set
    End Property

    ''' <summary>
    ''' The setter also caches AusgabeFormelObj from the assigned output object.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj As StatikM10_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get

        Set(ByVal Value As StatikM10_Ausgabe)
            _StatikM_Ausgabe_Obj = Value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Public Property StatikM_Grafik_Obj As StatikM10_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get

        Set(ByVal Value As StatikM10_Grafik)
            _StatikM_Grafik_Obj = Value
        End Set
    End Property

    Public ReadOnly Property DBCom As DBCommands
        Get
            Return _DBCom
        End Get
    End Property

    Public ReadOnly Property Sprache As Spracheinstellungen
        Get
            Return _Sprache
        End Get
    End Property

    Public ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property

    Public ReadOnly Property AusgabeFormelObj As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    ''' <summary>
    ''' Reads the bitmap list held by frm_MainMDI; Load clears it and puts this form's system bitmap
    ''' in it as its only entry.
    ''' </summary>
    Public ReadOnly Property BMPCollection As ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property LogoBMP As Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property

    Public Property GlobalBackroundColor As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property


    Public Property ComboBoxVerwaltenObj() As ComboBoxVerwalten

    Public Property VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass

    Public Property frmMainMDI As frm_MainMDI

    Public Property TextBoxVerwaltungObj As TextBoxVerwaltung

    Public Property MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

#End Region

#Region "Load Handler"
    ''' <summary>
    ''' Handlers are attached before the radio buttons are checked, so setting Checked runs the
    ''' change handlers. The panel and button collections must be filled before
    ''' btn_P01.PerformClick, because PanelButtonClick indexes them.
    ''' </summary>
    Private Sub frm_Modul10_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim c, d As Control
        Dim i, k As Integer
        Dim optNKL As RadioButton
        Dim optLED As RadioButton
        Dim optAnzahlBauteil As RadioButton
        Dim GrpSollTyp As Panel

        ' Den Focus in das erste Textfeld setzen.
        txt_b.Select(1, txt_b.TextLength)

        Me.BackColor = GlobalBackroundColor


        ' Nummer der NKL festlegen
        For Each c In grp_NKL.Controls
            If TypeOf c Is RadioButton Then
                optNKL = CType(c, RadioButton)
                AddHandler optNKL.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        ' Checking the button fires optNKL_Changed only if it was not already checked, so the
        ' hidden box is also set directly.
        opt_NKL1.Checked = True
        txt_NKL.Text = "opt_NKL1"

        'Nummer der LED festlegen
        For Each c In grp_LED.Controls
            If TypeOf c Is RadioButton Then
                optLED = CType(c, RadioButton)
                AddHandler optLED.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"

        ' Listen initialisieren
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatTraeger, "Modul10")


        ' Two item lists for the connection drop-down are kept, and the list at index 0 with "0"
        ' appended is loaded first.
        ListeAnschlussVM(0) = ComboBoxVerwaltenObj.ItemListForComboBox("10cbox21-0")
        ListeAnschlussVM(1) = ComboBoxVerwaltenObj.ItemListForComboBox("10cbox21-1")

        ComboBoxVerwalten.set_ListContent(dd_VM, ListeAnschlussVM(0) & "0")

        'Einseitiger / Doppelseitiger Anschluss
        For Each c In grp_AnzahlBauteil.Controls
            If TypeOf c Is RadioButton Then
                optAnzahlBauteil = CType(c, RadioButton)
                AddHandler optAnzahlBauteil.CheckedChanged, AddressOf optAnzahlBauteil_CheckedChanged
            End If
        Next
        opt_1s.Checked = True
        txt_AnzahlBauteil.Text = "opt_1s"

        'alle Textfelder finden und ein Objekt anlegen und Eigenschaften setzen
        'Für ErrorProvider soll in jedem TextField des Controls der Index der Gruppe gespeichert werden
        For Each d In Me.Controls
            ' Walks the controls of the whole form, so every MyTextBox nested at any depth gets
            ' the Enter, TextChanged and Leave handlers and goes into ColOfMyControlInM10.
            DEFINE_LokalHandler(d)
        Next

        'TreeVerwaltung
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)

        'Größe und Position der Eingabepanels
        MainPanelM10.Left = 0
        ' The input area takes the bottom 270 pixels of the client area, and PicSystemImage fills
        ' the space above it.
        MainPanelM10.Top = ClientSize.Height - 270
        MainPanelM10.Height = 270
        MainPanelM10.Width = 765

        ' Kollektion anlegen, die alle Panels enthält
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)

        ' Alle Panels ausblenden
        For i = 0 To ColOfPanels.Count - 1
            GrpSollTyp = CType(ColOfPanels.Item(i), Panel)
            With GrpSollTyp
                .Top = 0
                ' All step panels share one place, right of the 125-pixel button column, and only
                ' one is shown at a time.
                .Left = 125
                .Visible = False
            End With
        Next i

        ' Seitenweis umschalten
        ' Kollektion anlegen, die alle Steuerelemente enthält.
        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)

        ' Schritte aufzählen.
        For k = 0 To ColOfPanelButtons.Count - 1
            Dim GrpSollTypButton As RadioButton
            GrpSollTypButton = CType(ColOfPanelButtons.Item(k), RadioButton)

            With GrpSollTypButton
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave

                ' Die ImageList und die Button-Farbe festlegen
                .ImageList = frmMainMDI.imgList_Buttons
                ' A Tag of "NONE" leaves the image unset. Otherwise the Tag is the image index for
                ' the error-free state, and continueCheck uses Tag + 1 for the error state.
                If Not CBool(GrpSollTypButton.Tag = "NONE") Then
                    .ImageIndex = Val(GrpSollTypButton.Tag)
                End If
                'die Buttons untereinander setzen 
                .Top = k * 45
                .Left = 0
            End With

        Next k

        'User "Schritt1" klickt lassen
        btn_P01.PerformClick()

        With PicSystemImage
            .Left = 0
            .Width = ClientSize.Width
            .Top = 0
            .Height = ClientSize.Height - 270
        End With


        ' Drawing goes into this bitmap through PrintArea, which uses points as units. SoluBMP is
        ' a separate bitmap shown in PicErgebnis.
        CurSysBMP = New Bitmap(PicSystemImage.Width, PicSystemImage.Height)

        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)

        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit() = GraphicsUnit.Point

        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP


        ' Alle Elemente neu zeichnen -> Aufruf Paint_Event

        PicSystemImage.Invalidate()

        ' The MDI legend window is shown and brought to front only for this one FIRM value,
        ' matching the legend toolbar button state.
        If FIRM = "TORDETRO" Then
            frmMainMDI.MainLegendForm.Visible = frmMainMDI.Legende.Pushed
            frmMainMDI.MainLegendForm.BringToFront()
        End If


    End Sub

#End Region

#Region "Selection of Button"

    ''' <summary>
    ''' Colours the clicked step button, remembers it in CheckedButton and shows only the panel with
    ''' the same number. Steps 4 and 5 may start the calculation first.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As EventArgs)

        If TypeOf sender Is RadioButton Then

            Dim Current As RadioButton
            Dim curBuilingPanel As Panel
            Dim i As Integer

            ' The panel number comes from the last two characters of the button name: "btn_P04"
            ' gives 4, which selects ColOfPanels item 3. A name not ending in two digits makes
            ' CInt throw.
            Current = CType(sender, RadioButton)

            ' Den letzten Button von der Säule nehmen
            If Not IsNothing(CheckedButton) Then
                CheckedButton.BackColor = SystemColors.Control
            End If

            ' Den neuen Button auf der Säule besetzen
            Current.BackColor = Color.FromArgb(0, 255, 255)

            'alten Button für das nächste Mal merken
            CheckedButton = Current

            'Gewählte PanelNummer festlegen
            CurPanelNr = CInt(Strings.Right(Current.Name, 2))

            'Gewähltes Panel einblenden
            curBuilingPanel = CType(ColOfPanels.Item(CurPanelNr - 1), Panel)
            curBuilingPanel.Visible = True

            ' GUI Einstellungen abhängig vom gewähltem Panel
            For i = 0 To ColOfPanels.Count - 1
                If i <> CurPanelNr - 1 Then
                    CType(ColOfPanels.Item(i), Panel).Visible = False
                End If
            Next

            ' The calculation runs only when no earlier step or screw selection has done it since
            ' the last relevant edit. Step 4 also refreshes the main tree nodes, which step 5 does
            ' not.
            If CurPanelNr = 4 Then
                If Not CalculationDone Then
                    Me.Cursor = Cursors.WaitCursor
                    NachweisM10.Eingabe = EingabeParameter
                    StatikM_Berechnung_Obj.Nachweis_M10_ForAllScrews(NachweisM10)
                    CalculationDone = True
                    VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                    Me.Cursor = Cursors.Default
                End If
            ElseIf CurPanelNr = 5 Then

                If Not CalculationDone Then
                    Me.Cursor = Cursors.WaitCursor
                    NachweisM10.Eingabe = EingabeParameter
                    StatikM_Berechnung_Obj.Nachweis_M10_ForAllScrews(NachweisM10)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If

                ' The selected tree node's Tag holds an integer index, which is passed on for
                ' drawing. This line needs a selected node.
                Dim Selected = CInt(Tree_VM.SelectedNode.Tag)

                With PrintArea
                    ' The graphics are initialised, the bitmap is cleared to white and the system
                    ' is drawn with the current input and text box name, then the solutions are
                    ' shown.
                    ModulGrafikInitialisieren(PrintArea)

                    'Grafik initialisieren
                    InitialisierePrinterPicDisplay(CType(CurSysBMP, Bitmap))

                    .Clear(Color.White)
                    StatikM_Grafik_Obj.PaintGraphikM10(PrintArea, NachweisM10.Eingabe, NameOfCurTBox, True, True, Selected, True)
                    ' Grafik zeichnen
                    ShowSolutions()

                End With
            End If

            ' Auschecken der Button Druck und Ausgabe
            If CurPanelNr < 5 Then
                ' The two MDI menu entries are enabled only while step 5 is shown.
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
            End If
        End If

    End Sub

#End Region

#Region "ÖFF: Textbox_GetValue"

    ''' <summary>
    ''' Builds a new input record from the current control values on every read, so callers get a
    ''' snapshot of the form state at that moment.
    ''' </summary>
    Private ReadOnly Property EingabeParameter() As StatikM10_Berechnung.Statik_M10_Eingabe
        Get
            Dim Eingabe As Statik_M10_Eingabe

            Eingabe.h = ValSng(txt_h.Text)
            Eingabe.b = ValSng(txt_b.Text)
            Eingabe.n = Val(txt_n.Text)
            Eingabe.h_1 = ValSng(txt_h1.Text)
            Eingabe.a_r = ValSng(txt_ar.Text)
            Eingabe.a_1 = ValSng(txt_a1.Text)
            Eingabe.NameAnschlussTyp = CStr(dd_VM.SelectedItem)
            ' The entered value is divided by 10 before it is stored, so an entry of 16 becomes
            ' 1.6.
            Eingabe.d_VM = ValSng(txt_dVM.Text) / 10
            Eingabe.t_VM = ValSng(txt_tVM.Text)
            Eingabe.l_g = ValSng(txt_VMGrp.Text)
            ' Kragarm is always False from this form, and einseitig follows the opt_1s radio
            ' button.
            Eingabe.Kragarm = False
            If opt_1s.Checked Then
                Eingabe.einseitig = True
            Else
                Eingabe.einseitig = False
            End If

            ' txt_AnschlussTyp must hold an integer, or CInt throws.
            Eingabe.TypNrAnschluss = CInt(txt_AnschlussTyp.Text)
            Eingabe.AnschlussID = dd_VM.SelectedIndex

            Eingabe.MatGrpIndex = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatTraeger.SelectedItem)).Index
            Eingabe.MatIndex = MaterialVerwObj.Liste1FKL(dd_FKLTraeger.SelectedIndex).Index

            'Id der LED ermitteln
            Eingabe.LED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            ' txt_LED holds the name of the checked radio button, and get_LED maps it to an id.
            ' For id 0 the text stays empty; otherwise the caption of the control with that name
            ' is taken.
            If Eingabe.LED = 0 Then
                Eingabe.LED_Text = ""
            Else
                Eingabe.LED_Text = SteuerelementIdentifizierenClass.Get_Control(CType(Me, Form), txt_LED.Text).Text
            End If

            'Id der Nutzungsklasse ermitteln
            Eingabe.NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            If Eingabe.NKL = 0 Then
                Eingabe.NKL_Text = ""
            Else
                Eingabe.NKL_Text = SteuerelementIdentifizierenClass.Get_Control(CType(Me, Form), txt_NKL.Text).Text
            End If

            ' An unselected list yields an empty name instead of a null conversion.
            If dd_MatTraeger.SelectedIndex = -1 Then
                Eingabe.MatName = ""
            Else
                Eingabe.MatName = CStr(dd_MatTraeger.SelectedItem)
            End If

            If dd_FKLTraeger.SelectedIndex = -1 Then
                Eingabe.MatFKL = ""
            Else
                Eingabe.MatFKL = CStr(dd_FKLTraeger.SelectedItem)
            End If


            Eingabe.F_90d = ValSng(txt_V_d.Text)

            Eingabe.TabM1Grp = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatTraeger.SelectedItem)).IndexTabM1

            Return Eingabe
        End Get
    End Property

#End Region

#Region "RadioButon checked changed: Einwirkungsdauer "

    ''' <summary>
    ''' Keeps txt_NKL holding the name of the checked radio button, which EingabeParameter later
    ''' resolves with get_NKL. Each CheckedChanged event, checking or unchecking, is also passed to
    ''' RadioButtonsVerwalten.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As EventArgs)

        If TypeOf sender Is RadioButton Then

            Dim Current As RadioButton

            Current = CType(sender, RadioButton)

            If txt_NKL.Text <> Current.Name Then
                txt_NKL.Text = Current.Name
            End If

            RadioButtonsVerwalten.RadioButtonCheckedChanced(Current)

        End If
    End Sub

    ''' <summary>
    ''' Same pattern as optNKL_Changed, for txt_LED and the grp_LED buttons.
    ''' </summary>
    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As EventArgs)

        If TypeOf sender Is RadioButton Then

            Dim Current As RadioButton

            Current = CType(sender, RadioButton)

            If txt_LED.Text <> Current.Name Then
                txt_LED.Text = Current.Name
            End If

            RadioButtonsVerwalten.RadioButtonCheckedChanced(Current)
        End If

    End Sub

#End Region

#Region "TextBox Eingabe"
    ''' <summary>
    ''' Recurses into children first, so nested containers are searched completely before the
    ''' control itself is tested.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)

        Dim c As Control
        'Geht Control durch Controls
        'wenn Controls Item gefunden wird DEFIN_LokalHandler(c) aufrufen
        If CurControl.Controls.Count <> 0 Then
            For Each c In CurControl.Controls
                DEFINE_LokalHandler(c)
            Next
        End If

        If TypeOf CurControl Is MyControls.MyTextBox Then
            Dim CurBox As MyControls.MyTextBox

            CurBox = CType(CurControl, MyControls.MyTextBox)

            ' Eingabefeld festlegen.
            AddHandler CurBox.Enter, AddressOf TBoxM10Enter
            AddHandler CurBox.TextChanged, AddressOf TBoxM10TextChanged
            AddHandler CurBox.Leave, AddressOf TBoxM10Leave

            'Kollektion anlegen, die das jeweilige Control und seine Eigenschaften speichert
            ColOfMyControlInM10.Add(CurBox)

        End If

    End Sub

    ''' <summary>
    ''' The stored name is what PanelButtonClick passes to PaintGraphikM10, and Invalidate asks for
    ''' a repaint of the system picture.
    ''' </summary>
    Private Sub TBoxM10Enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim CurBox As MyControls.MyTextBox

        CurBox = CType(sender, MyControls.MyTextBox)

        'ControlName als ausgewähltes Control merken
        NameOfCurTBox = CurBox.Name
        'alle Elemente neu zeichnen -> Aufruft Paint_Event
        PicSystemImage.Invalidate()


        TextBoxVerwaltungObj.TextBoxesEnter(CurBox)

    End Sub
    ''' <summary>
    ''' Passes the change to TextBoxVerwaltungObj, then, while CheckCurrentTextBox is True, runs the
    ''' cross-field rules. Last, it resets the screw selection for non-screw boxes and updates the
    ''' step buttons.
    ''' </summary>
    Private Sub TBoxM10TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim CurBox As MyControls.MyTextBox

        CurBox = CType(sender, MyControls.MyTextBox)

        ' Werte weitergeben
        TextBoxVerwaltungObj.TextBoxesChange(CurBox)

        If CheckCurrentTextBox = True Then

            If CurBox.InputTyp = MyControls.MyTextBox.InputTypEnum.Input_Allg Then
                ' With n = 1, the term (n - 1) * a1 in the rule below is zero, so a1 has no
                ' effect; it is cleared, disabled and made optional.
                If CurBox.Name = "txt_n" Then
                    If Val(txt_n.Text) = 1 Then
                        With txt_a1
                            .MustInput = False
                            .Text = ""
                            .Enabled = False
                        End With
                    Else
                        With txt_a1
                            .MustInput = True
                            .Enabled = True
                        End With
                    End If
                    TextBoxVerwaltungObj.TextBoxesChange(txt_a1)
                    frmMainMDI.SET_ErrorProvider(txt_a1, txt_a1.ErrorNr)
                    continueCheck(txt_a1.GrpIndex)
                End If

                If CurBox.Name = "txt_h" Or CurBox.Name = "txt_h1" Or CurBox.Name = "txt_n" _
                    Or CurBox.Name = "txt_a1" Then
                    ' Rules run in order and the first match wins. Example h = 300, h1 = 120, n =
                    ' 3, a1 = 80: h1 < h, then 120 + 2 * 80 = 280 < 300, and 300 - 120 = 180 < 0.7
                    ' * 300 = 210, so the last branch clears the codes 1001 to 1004. With h1 = 140
                    ' the sum is 300 >= 300 and a1 gets 1002.
                    If ValSng(txt_h1.Text) >= ValSng(txt_h.Text) Then
                        ' Only the first failing rule keeps its code. A code of another rule here
                        ' gives way, but an error code from elsewhere is not overwritten.
                        If txt_h1.ErrorNr = 0 Then txt_h1.ErrorNr = 1001
                        If txt_a1.ErrorNr = 1002 Or txt_a1.ErrorNr = 1004 Then txt_a1.ErrorNr = 0
                    ElseIf (ValSng(txt_h1.Text) + (Val(txt_n.Text) - 1) * ValSng(txt_a1.Text)) >= ValSng(txt_h.Text) Then
                        If txt_h1.ErrorNr = 1001 Then txt_h1.ErrorNr = 0
                        If txt_a1.ErrorNr = 0 Or txt_a1.ErrorNr = 1004 Then txt_a1.ErrorNr = 1002
                    ElseIf ValSng(txt_h.Text) - ValSng(txt_h1.Text) >= (0.7 * ValSng(txt_h.Text)) Then
                        If txt_h1.ErrorNr = 1001 Then txt_h1.ErrorNr = 0
                        If txt_a1.ErrorNr = 0 Or txt_a1.ErrorNr = 1002 Then txt_a1.ErrorNr = 1004
                    Else
                        If txt_h1.ErrorNr = 1001 Then txt_h1.ErrorNr = 0
                        If txt_a1.ErrorNr = 1002 Or txt_a1.ErrorNr = 1003 Or txt_a1.ErrorNr = 1004 Then txt_a1.ErrorNr = 0
                    End If
                    frmMainMDI.SET_ErrorProvider(txt_h1, txt_h1.ErrorNr)
                    frmMainMDI.SET_ErrorProvider(txt_a1, txt_a1.ErrorNr)

                    continueCheck(txt_h1.GrpIndex)
                End If

                If CurBox.Name = "txt_tVM" Or CurBox.Name = "txt_b" Then
                    ' A value in txt_tVM larger than txt_b sets code 1005, unless the box already
                    ' holds another code. Going back within the limit removes only 1005.
                    If ValSng(txt_tVM.Text) > ValSng(txt_b.Text) Then
                        If txt_tVM.ErrorNr = 0 Then txt_tVM.ErrorNr = 1005
                    Else
                        If txt_tVM.ErrorNr = 1005 Then txt_tVM.ErrorNr = 0
                    End If

                    frmMainMDI.SET_ErrorProvider(txt_tVM, txt_tVM.ErrorNr)

                    continueCheck(txt_tVM.GrpIndex)
                End If

            End If

            ' Setting Text here raises TextChanged again. CheckCurrentTextBox is False for that
            ' nested call, so the conversion is not repeated and the rules are skipped; the old
            ' flag value is then restored.
            If CurBox.Name = "txt_Kopfform" Then
                Dim Tmp As Boolean
                Tmp = CheckCurrentTextBox
                CheckCurrentTextBox = False
                CurBox.Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(CurBox.Text)
                CheckCurrentTextBox = Tmp
            End If
            ' Only when all four screw boxes are filled is the tree searched. If no matching node
            ' exists, all four are cleared, and those nested events do not search again because
            ' the boxes are then empty.
            If (CurBox.Name = "txt_SrTyp" Or CurBox.Name = "txt_Kopfform" _
                Or CurBox.Name = "txt_dSr" Or CurBox.Name = "txt_lSr") _
                And Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" _
                Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then

                'Falls Schraubentyp, Kopfform, Schaftdurchmesser und Schaftlänge festgelegt sind,
                'versuche diese an TreeView weiterzugeben und zu prüfen, ob ein entsprechendes Element existiert.
                Dim BasisKnoten As TreeNode = _
               VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)

                If Not IsNothing(BasisKnoten) Then
                    Dim Selected As Integer

                    BasisKnoten.EnsureVisible()
                    Tree_VM.SelectedNode = BasisKnoten

                    If Not CalculationDone Then
                        NachweisM10.Eingabe = EingabeParameter
                        StatikM_Berechnung_Obj.Nachweis_M10_ForAllScrews(NachweisM10)
                        CalculationDone = True
                    End If

                    Selected = CInt(Tree_VM.SelectedNode.Tag)
                    ' The full calculation is assured first; then the screw whose index is stored
                    ' in the node's Tag is checked by itself.
                    StatikM_Berechnung_Obj.Nachweis_M10_SelectedScrew(NachweisM10, VM_TreeVerwaltenClass.SrListe(Selected))

                Else
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If
            End If

        End If
        frmMainMDI.SET_ErrorProvider(CurBox, CurBox.ErrorNr)
        ' An edit to any other box makes the earlier screw choice and results stale, so the screw
        ' boxes are emptied, the tree is collapsed and CalculationDone is reset. Those nested
        ' changes come from screw boxes, so they do not re-enter this block.
        If Not (CurBox.Name = "txt_dSr" Or CurBox.Name = "txt_lSr" Or CurBox.Name = "txt_SrTyp" Or CurBox.Name = "txt_Kopfform") Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
        End If

        ' A box with group index 0 belongs to no step button, so no status update is needed.
        If CurBox.GrpIndex <> 0 Then
            continueCheck(CurBox.GrpIndex)
        End If

    End Sub

    ''' <summary>
    ''' Clearing the stored name and repainting removes the active text box from the next drawing.
    ''' </summary>
    Private Sub TBoxM10Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim CurBox As MyControls.MyTextBox

        CurBox = CType(sender, MyControls.MyTextBox)

        TextBoxVerwaltungObj.TextBoxesLeave(CurBox)

        'Suchfeld zurücksetzen
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()

    End Sub

    ''' <summary>
    ''' Sets the status image of the step button for the given group, then derives steps 4 and 5
    ''' from the images. Step 4 needs steps 1 to 3 free of errors, and step 5 also needs step 4 free
    ''' of errors.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim BtnP04 As Boolean
        Dim BtnP05 As Boolean
        Dim Ctr As Integer
        Dim CurPanelButton As RadioButton
        Try
            ' The group index is 1-based. An index with no matching button, such as 0, throws and
            ' the method returns without any change.
            CurPanelButton = CType(ColOfPanelButtons.Item(CurGrpindex - 1), RadioButton)
        Catch
            Exit Sub
        End Try

        ' Tag marks a group without errors and Tag + 1 a group with an error, so the images also
        ' carry the state read below.
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM10) Then
            CurPanelButton.ImageIndex = Val(CurPanelButton.Tag)
        Else
            CurPanelButton.ImageIndex = Val(CurPanelButton.Tag) + 1
        End If

        BtnP04 = True
        BtnP05 = True
        ' Only the first three step buttons are checked here, so an error in those groups blocks
        ' both later steps at once.
        For Ctr = 1 To 3
            CurPanelButton = CType(ColOfPanelButtons.Item(Ctr - 1), RadioButton)
            If CurPanelButton.ImageIndex = Val(CurPanelButton.Tag) + 1 Then
                BtnP04 = False
                BtnP05 = False
                Exit For
            End If
        Next
        ' Button 5= FEHLER auf TRUE wenn Modul 4 fehlerhaft ist
        CurPanelButton = CType(ColOfPanelButtons.Item(3), RadioButton)
        ' An error image on step 4 blocks only step 5.
        If CurPanelButton.ImageIndex = Val(CurPanelButton.Tag) + 1 Then
            BtnP05 = False
        End If

        ' Both buttons are written on every call, so fixing an error turns them back on.
        btn_P04.Enabled = BtnP04
        btn_P05.Enabled = BtnP05
    End Sub

#End Region

End Class

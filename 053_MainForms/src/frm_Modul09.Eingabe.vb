' Provides the input side of this form: the property setters take the calculation, output and
' graphics objects and copy database access, language, FIRM and the formula output object from
' them, and the Load handler builds the UI. Load wires the three radio-button groups, hooks every
' nested MyTextBox, stacks five side panels switched by five radio buttons, and creates the
' bitmaps for the system image and the result picture. Each text edit runs plausibility checks
' that set error codes and min/max limits on dependent boxes. An edit outside the four
' screw-selection boxes clears that selection and resets CalculationDone. Opening panel 4 or 5, or
' matching all four screw boxes to a tree node, calculates all screws once per input state from
' get_EingabeParameter; panel 5 also redraws the system image and shows the solutions.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D

Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports VMTreeVerwalten

Imports StatikM09

Partial Public Class frm_Modul09
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The setter reads DBCom, Sprache and FIRM from the assigned object, so it must not be
    ''' Nothing, and it must be set before the read-only DBCom, Sprache and FIRM properties are
    ''' used.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj() As StatikM09_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM09_Berechnung)
            _StatikM_Berechnung_Obj = value
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = StatikM_Berechnung_Obj.Sprache
            _FIRM = _StatikM_Berechnung_Obj.FIRM
        End Set
    End Property

    ''' <summary>
    ''' The setter caches the output object's AusgabeFormelObj, which the read-only AusgabeFormelObj
    ''' property then returns; the assigned value must not be Nothing.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj() As StatikM09_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM09_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Public Property StatikM_Grafik_Obj() As StatikM09_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(ByVal value As StatikM09_Grafik)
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

    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    ''' <summary>
    ''' Returns the collection held by frm_MainMDI rather than a field of this form; Load clears it
    ''' and stores this form's system-image bitmap in it.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property LogoBMP() As System.Drawing.Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property

    Public Property GlobalBackroundColor() As System.Drawing.Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As System.Drawing.Color)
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

    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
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

    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property

    Private Sub frm_Modul09_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_b.Select(1, txt_b.TextLength)
        ' GlobalBackroundColor has to be assigned before the form is shown, because Load reads it
        ' here.
        Me.BackColor = GlobalBackroundColor
        Dim i As Integer
        Dim RB As RadioButton
        Dim MasterTabelleSteuerPanel As System.Windows.Forms.Panel

        'Radiobutton NKL Initialisierung
        '-------------------------------
        For Each CurControl As Control In grp_NKL.Controls
            ' Every radio button in the group gets the handler before opt_NKL1 is checked, so the
            ' initial check already goes through optNKL_Changed.
            If TypeOf (CurControl) Is RadioButton Then
                Dim mr As RadioButton = CType(CurControl, RadioButton)
                AddHandler mr.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        opt_NKL1.Checked = True
        ' Setting Checked raises CheckedChanged only when the state actually changes, so the
        ' selected button's name is also written into txt_NKL directly; the box holds a control
        ' name, not a number.
        txt_NKL.Text = "opt_NKL1"

        'Radiobutton LED Initialisierung
        '-------------------------------
        For Each CurControl As Control In grp_LED.Controls
            If TypeOf (CurControl) Is RadioButton Then
                Dim mr As RadioButton = CType(CurControl, RadioButton)
                AddHandler mr.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"

        'Radiobutton Form Initialisierung
        '-------------------------------
        For Each CurControl As Control In grp_Form.Controls
            If TypeOf (CurControl) Is RadioButton Then
                Dim mr As RadioButton = CType(CurControl, RadioButton)
                AddHandler mr.CheckedChanged, AddressOf optForm_Changed
            End If
        Next
        ' opt_Rec is the shape for which optForm_Changed keeps txt_a editable.
        opt_Rec.Checked = True
        txt_Form.Text = "opt_Rec"

        'Materialliste einlesen
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatTraeger, "Modul09")

        'Deklaration Handler
        For Each CurControl As Control In Controls
            ' DEFINE_LokalHandler recurses into containers, so text boxes nested in panels and
            ' group boxes are hooked as well; it is called once per top-level control.
            DEFINE_LokalHandler(CurControl)
        Next

        'Initialisierungen TreeView
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)


        ' The bottom panel has a fixed height of 270, and the system image fills the space above
        ' it. Example: a client height of 625 gives a panel top of 355 and a picture height of
        ' 355.
        With MainPanelM09
            .Left = 0
            .Top = ClientSize.Height - 270
            .Height = 270
            .Width = 765
        End With

        'Initialisierungen SteuerPanel
        '-----------------------------
        ColOfPanels.Add(P01)
        ' The order P01 to P05 is relied on: PanelButtonClick uses the two-digit suffix of the
        ' button name minus one as the index into ColOfPanels, so btn_P03 shows the item at index
        ' 2.
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)

        ' All panels are placed at the same spot and hidden; PanelButtonClick later makes exactly
        ' one of them visible.
        For i = 0 To ColOfPanels.Count - 1
            MasterTabelleSteuerPanel = CType(ColOfPanels.Item(i), System.Windows.Forms.Panel)

            With MasterTabelleSteuerPanel
                .Top = 0
                .Left = 125
                .Visible = False
            End With
            MasterTabelleSteuerPanel = Nothing
        Next i

        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)

        ' Buttons are stacked 45 units apart in list order, so the fifth button (i = 4) sits at
        ' Top 180.
        For i = 0 To ColOfPanelButtons.Count - 1
            RB = CType(ColOfPanelButtons.Item(i), System.Windows.Forms.RadioButton)

            With RB
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave

                .ImageList = frmMainMDI.imgList_Buttons
                ' A Tag of "NONE" leaves the button without an image. Any other Tag is read with
                ' Val, so "3" selects image 3 and a non-numeric Tag gives 0. With Option Strict
                ' Off, the Tag object is compared to the string late-bound.
                If Not .Tag = "NONE" Then .ImageIndex = CInt(Val(.Tag))
                .Top = i * 45
                .Left = 0

            End With

            RB = Nothing
        Next i

        ' This must run after the Click handlers are attached, so that panel 1 is shown,
        ' highlighted, and the two main-menu items start disabled.
        btn_P01.PerformClick()


        'Initialisierungen SystemImage
        '-----------------------------
        With PicSystemImage
            .Left = 0
            .Width = ClientSize.Width
            .Top = 0
            .Height = ClientSize.Height - 270
        End With

        ' The bitmap keeps its load-time size; the Resize handler only changes the control sizes.
        CurSysBMP = New Bitmap(PicSystemImage.Width, PicSystemImage.Height)
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        ' PrintArea draws into CurSysBMP in points (1/72 inch) rather than pixels, so drawing
        ' coordinates are independent of screen resolution.
        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = GraphicsUnit.Point

        'Initialisierungen Ergebnis-Grafik
        '----------------------------------
        ' Erzeugen der Bitmap für Pic1 (hier wird Image A gezeichnet) und festlegen
        ' ihrer Größe, sodass sie ausfüllt die gesamte Fläche von der Pic1 verfügt.
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        ' The picture box displays SoluBMP itself, so anything drawn into SoluBMP appears in
        ' PicErgebnis once it repaints.
        PicErgebnis.Image = SoluBMP

        ' Refresh Bilder.
        PicSystemImage.Invalidate()

        ' For one particular FIRM value only, the main window's legend form is shown according to
        ' its Legende toggle and brought to the front.
        If FIRM = "TORDETRO" Then
            With frmMainMDI
                .MainLegendForm.Visible = .Legende.Pushed
                .MainLegendForm.BringToFront()
            End With
        End If

    End Sub

    Private Sub frm_Modul09_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Minimum size 765 by 355. Example: a 700 by 500 client gives a 765 wide picture and a
        ' height of Max(355, 230) = 355, so the bottom panel at Top 355 can extend past the client
        ' area.
        PicSystemImage.Width = Max(765, ClientSize.Width)
        PicSystemImage.Height = Max(355, ClientSize.Height - 270)

        MainPanelM09.Top = PicSystemImage.Height

        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Switches the side panel from the clicked button, runs the calculation for panels 4 and 5
    ''' when needed, and enables the two main-menu items only on panel 5.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is RadioButton Then
            Dim mR As RadioButton = CType(sender, RadioButton)
            Dim i As Integer
            Dim MasterTabelleSteuerPanel As System.Windows.Forms.Panel


            ' CheckedButton is Nothing on the first click. After that, the previously highlighted
            ' button gets the system control colour back before the new one is coloured cyan.
            If Not IsNothing(CheckedButton) Then CheckedButton.BackColor = System.Drawing.SystemColors.Control
            mR.BackColor = Color.FromArgb(0, 255, 255)
            CheckedButton = mR

            ' The panel number comes from the last two characters of the button name, e.g.
            ' "btn_P04" gives 4; the names must end in 01 to 05 for the ColOfPanels index to be
            ' valid.
            CurPanelNr = CInt(Strings.Right(mR.Name, 2))

            MasterTabelleSteuerPanel = CType(ColOfPanels.Item(CurPanelNr - 1), System.Windows.Forms.Panel)
            MasterTabelleSteuerPanel.Visible = True

            For i = 0 To ColOfPanels.Count - 1
                If Not i = CurPanelNr - 1 Then
                    MasterTabelleSteuerPanel = CType(ColOfPanels.Item(i), System.Windows.Forms.Panel)
                    MasterTabelleSteuerPanel.Visible = False
                End If
            Next

            ' CalculationDone is cleared by every edit outside the screw boxes in
            ' TBoxM09TextChanged, so reopening panel 4 without changes reuses the previous results
            ' instead of recalculating all screws.
            If CurPanelNr = 4 Then
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor

                    NachweisM09.Eingabe = get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M09_ForAllScrews(NachweisM09)
                    CalculationDone = True

                    Call VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)

                    Me.Cursor = Cursors.Default
                End If


            ElseIf CurPanelNr = 5 Then
                ' Same calculation as for panel 4, but the tree's main nodes are not rechecked
                ' here.
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor

                    NachweisM09.Eingabe = get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M09_ForAllScrews(NachweisM09)
                    CalculationDone = True

                    Me.Cursor = Cursors.Default
                End If

                ' Needs a selected tree node; with none, SelectedNode is Nothing and reading Tag
                ' throws. The Tag is the screw number later used to index SrListe.
                Dim SrNr As Integer = Tree_VM.SelectedNode.Tag
                ' The image is rebuilt in order: clear to white, reset graphic defaults, prepare
                ' the printer display on CurSysBMP, paint with the focused box name and the screw
                ' number, then show the solutions.
                PrintArea.Clear(White)
                Call GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
                Call Ausgabe.AusgabeTabulator.InitialisierePrinterPicDisplay(CurSysBMP)
                StatikM_Grafik_Obj.PaintGraphikM09(PrintArea, NachweisM09, NameOfCurTBox, True, True, SrNr, True)
                Call ShowSolutions()
            End If


            ' The two main-menu items are enabled only while panel 5 is shown.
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
    ''' CheckedChanged fires for the button that loses the check as well as for the one that gains
    ''' it, and this handler writes the sender's name in both cases without looking at RB.Checked.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is RadioButton Then
            Dim RB As RadioButton = CType(sender, RadioButton)

            ' Writing only when the text differs avoids raising TextChanged on txt_NKL when it
            ' already holds this name.
            If Not txt_NKL.Text = RB.Name Then
                txt_NKL.Text = RB.Name
            End If

            'Checked Eigenschaft aktualisieren.
            Call RadioButtonCheckedChanced(RB)
        End If

    End Sub

    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is RadioButton Then
            Dim RB As RadioButton = CType(sender, RadioButton)

            If Not txt_LED.Text = RB.Name Then
                txt_LED.Text = RB.Name
            End If

            'Checked Eigenschaft aktualisieren.
            Call RadioButtonCheckedChanced(RB)
        End If
    End Sub

    Private Sub optForm_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is RadioButton Then
            Dim RB As RadioButton = CType(sender, RadioButton)

            If Not txt_Form.Text = RB.Name Then
                txt_Form.Text = RB.Name
            End If

            ' Only the rectangular shape lets the user enter txt_a. Any other shape locks txt_a
            ' and copies txt_h_d into it; the circle case is kept in step again in
            ' TBoxM09TextChanged.
            If RB.Name = "opt_Rec" Then
                txt_a.Enabled = True
            Else
                txt_a.Enabled = False
                txt_a.Text = txt_h_d.Text
            End If

            ' Visualisierung aktualisierend.
            PicSystemImage.Invalidate()

            'Checked Eigenschaft aktualisieren.
            Call RadioButtonCheckedChanced(RB)
        End If
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, children before the control itself, and gives each
    ''' MyTextBox its Enter, TextChanged and Leave handlers and an entry in ColOfMyControlInM09.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim MyTB As MyControls.MyTextBox
        If CurControl.Controls.Count <> 0 Then
            For Each SubControl As Control In CurControl.Controls
                DEFINE_LokalHandler(SubControl)
            Next
        End If

        If TypeOf CurControl Is MyControls.MyTextBox Then
            MyTB = CType(CurControl, MyControls.MyTextBox)
            AddHandler MyTB.Enter, AddressOf TBoxM09Enter
            AddHandler MyTB.TextChanged, AddressOf TBoxM09TextChanged
            AddHandler MyTB.Leave, AddressOf TBoxM09Leave
            ColOfMyControlInM09.Add(MyTB)
        End If

    End Sub

    ''' <summary>
    ''' Stores the focused box's name, which PaintGraphikM09 receives on panel 5; TBoxM09Leave
    ''' clears it again. The picture is invalidated so that it repaints.
    ''' </summary>
    Private Sub TBoxM09Enter(sender As Object, e As EventArgs)

        Dim CurTbox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)
        NameOfCurTBox = CurTbox.Name
        PicSystemImage.Invalidate()

        Call TextBoxVerwaltungObj.TextBoxesEnter(CurTbox)

    End Sub


    ''' <summary>
    ''' Runs on every edit: the text-box manager first, then cross-field checks while
    ''' CheckCurrentTextBox is set, then screw-selection handling, error display, and group
    ''' propagation.
    ''' </summary>
    Private Sub TBoxM09TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurTbox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)

        Call TextBoxVerwaltungObj.TextBoxesChange(CurTbox)

        'Plausibilitäts-Check
        '--------------------

        If CheckCurrentTextBox Then	' prüfen ob eine neue eingabe gestartet wurde sonst nicht weitermachen.

            ' The geometric cross-checks below run only for boxes with InputTyp 0.
            If CurTbox.InputTyp = 0 Then

                If CurTbox.Name = "txt_h" Or CurTbox.Name = "txt_h_ro" Then
                    ' Code 901 is set only when the box has no other error, and cleared only when
                    ' 901 is the current code, so a different error is never overwritten. Example:
                    ' h = 200 and h_ro = 40 give 40 < 50, so 901 is set.
                    If ValSng(txt_h_ro.Text) < ValSng(txt_h.Text) / 4 Then
                        If txt_h_ro.ErrorNr = 0 Then txt_h_ro.ErrorNr = 901
                    Else
                        If txt_h_ro.ErrorNr = 901 Then txt_h_ro.ErrorNr = 0
                    End If
                    frmMainMDI.SET_ErrorProvider(txt_h_ro, txt_h_ro.ErrorNr)
                    ' ... und Update da hingehst
                    continueCheck(txt_h_ro.GrpIndex)
                End If

                If CurTbox.Name = "txt_h" Or CurTbox.Name = "txt_h_ru" Then
                    ' Same rule for the lower height with code 902: h_ru must be at least a
                    ' quarter of h.
                    If ValSng(txt_h_ru.Text) < ValSng(txt_h.Text) / 4 Then
                        If txt_h_ru.ErrorNr = 0 Then txt_h_ru.ErrorNr = 902
                    Else
                        If txt_h_ru.ErrorNr = 902 Then txt_h_ru.ErrorNr = 0
                    End If
                    frmMainMDI.SET_ErrorProvider(txt_h_ru, txt_h_ru.ErrorNr)
                    ' ... und Update da hingehst
                    continueCheck(txt_h_ru.GrpIndex)
                End If

                ' Chooses between two limit rule sets: the first applies when the timber norm
                ' identifier equals the literal tested here, or when the EC5 annex code is not
                ' "A".
                If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Or Not NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 = "A" Then
                    If CurTbox.Name = "txt_h" Or CurTbox.Name = "txt_h_d" Then
                        txt_h_d.MinDef = 5
                        ' First rule set: h_d must lie between 5 and h/2, e.g. h = 200 gives a
                        ' maximum of 100.
                        txt_h_d.MaxDef = ValSng(txt_h.Text) / 2
                        frmMainMDI.SET_ErrorProvider(txt_h_d, txt_h_d.ErrorNr)
                        ' ... und Update da hingehst
                        continueCheck(txt_h_d.GrpIndex)
                    End If

                    If CurTbox.Name = "txt_h" Or CurTbox.Name = "txt_a" Then
                        ' In this rule set txt_a may not exceed h.
                        txt_a.MaxDef = ValSng(txt_h.Text)
                        frmMainMDI.SET_ErrorProvider(txt_a, txt_a.ErrorNr)
                        ' ... und Update da hingehst
                        continueCheck(txt_a.GrpIndex)
                    End If

                Else
                    If CurTbox.Name = "txt_h" Or CurTbox.Name = "txt_h_d" Then
                        ' Second rule set: the minimum is Max(8, h/10) and the maximum is h/2. If
                        ' the minimum would exceed the maximum, both become 0. Examples: h = 120
                        ' gives 12 to 60; h = 10 gives Max(8, 1) = 8 > 5, so both limits are 0.
                        If Max(8, ValSng(txt_h.Text) / 10) > ValSng(txt_h.Text) / 2 Then
                            txt_h_d.MinDef = 0
                            txt_h_d.MaxDef = 0
                        Else
                            txt_h_d.MinDef = Max(8, ValSng(txt_h.Text) / 10)
                            txt_h_d.MaxDef = ValSng(txt_h.Text) / 2
                        End If
                        frmMainMDI.SET_ErrorProvider(txt_h_d, txt_h_d.ErrorNr)
                        ' ... und Update da hingehst
                        continueCheck(txt_h_d.GrpIndex)
                    End If

                    If CurTbox.Name = "txt_a" Or CurTbox.Name = "txt_h_d" Then
                        ' Here txt_a is limited to 2.5 times h_d, e.g. h_d = 40 allows up to 100.
                        txt_a.MaxDef = 2.5 * ValSng(txt_h_d.Text)
                        frmMainMDI.SET_ErrorProvider(txt_a, txt_a.ErrorNr)
                        ' ... und Update da hingehst
                        continueCheck(txt_a.GrpIndex)
                    End If
                End If

                If CurTbox.Name = "txt_h" Or CurTbox.Name = "txt_L_V" Then
                    ' Code 903 when L_V is shorter than h. The check below shares txt_L_V.ErrorNr,
                    ' so whichever of 903 and 907 is set first blocks the other.
                    If ValSng(txt_L_V.Text) < ValSng(txt_h.Text) Then
                        If txt_L_V.ErrorNr = 0 Then txt_L_V.ErrorNr = 903
                    Else
                        If txt_L_V.ErrorNr = 903 Then txt_L_V.ErrorNr = 0
                    End If
                    frmMainMDI.SET_ErrorProvider(txt_L_V, txt_L_V.ErrorNr)
                    ' ... und Update da hingehst
                    continueCheck(txt_L_V.GrpIndex)
                End If

                If CurTbox.Name = "txt_L_V" Or CurTbox.Name = "txt_L_A" Then
                    ' Code 907 when L_V is shorter than L_A, under the same only-if-zero and
                    ' clear-only-own-code rule.
                    If ValSng(txt_L_V.Text) < ValSng(txt_L_A.Text) Then
                        If txt_L_V.ErrorNr = 0 Then txt_L_V.ErrorNr = 907
                    Else
                        If txt_L_V.ErrorNr = 907 Then txt_L_V.ErrorNr = 0
                    End If
                    frmMainMDI.SET_ErrorProvider(txt_L_V, txt_L_V.ErrorNr)
                    ' ... und Update da hingehst
                    continueCheck(txt_L_V.GrpIndex)
                End If

                If CurTbox.Name = "txt_h" Or CurTbox.Name = "txt_L_A" Then
                    ' Code 904 when L_A is shorter than h/2, e.g. h = 200 needs L_A of at least
                    ' 100.
                    If ValSng(txt_L_A.Text) < ValSng(txt_h.Text) / 2 Then
                        If txt_L_A.ErrorNr = 0 Then txt_L_A.ErrorNr = 904
                    Else
                        If txt_L_A.ErrorNr = 904 Then txt_L_A.ErrorNr = 0
                    End If
                    frmMainMDI.SET_ErrorProvider(txt_L_A, txt_L_A.ErrorNr)
                    ' ... und Update da hingehst
                    continueCheck(txt_L_A.GrpIndex)
                End If

                ' CheckResult:
                If CurTbox.Name = "txt_h" Or CurTbox.Name = "txt_h_ro" Or CurTbox.Name = "txt_h_ru" Then
                    ' h_d is derived as h minus both edge heights. Example: h = 200, h_ro = 50,
                    ' h_ru = 60 give 90.0. A negative result, or one of at least h (e.g. both
                    ' edges 0), becomes 0. Writing txt_h_d.Text raises its own TextChanged, so its
                    ' limit checks run as well.
                    Dim tmpH_D As Single = ValSng(txt_h.Text) - (ValSng(txt_h_ro.Text) + ValSng(txt_h_ru.Text))
                    If tmpH_D < 0 Or tmpH_D >= ValSng(txt_h.Text) Then tmpH_D = 0
                    txt_h_d.Text = tmpH_D.ToString("0.0")

                    If opt_Kreis.Checked = True Then
                        ' For the circular shape, txt_a always mirrors the newly derived h_d.
                        txt_a.Text = txt_h_d.Text
                    End If
                End If

            End If

            ' CheckCurrentTextBox is switched off while the head-shape text is translated through
            ' KopfFormUmschluesseln, so the nested TextChanged caused by this assignment skips the
            ' checks; the previous value is restored afterwards.
            If CurTbox.Name = "txt_Kopfform" Then
                Dim check As Boolean = CheckCurrentTextBox
                CheckCurrentTextBox = False
                CType(CurTbox, TextBox).Text = VM_TreeVerwaltenObj.KopfFormUmschluesseln(CType(CurTbox, TextBox).Text)
                CheckCurrentTextBox = check
            End If

            ' The tree lookup happens only when one of the four screw boxes was edited and none of
            ' the four is empty.
            If (CurTbox.Name = "txt_SrTyp" Or CurTbox.Name = "txt_Kopfform" Or CurTbox.Name = "txt_dSr" Or CurTbox.Name = "txt_lSr") And
               Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then

                ' A matching node is selected and made visible; if there is no match, all four
                ' screw boxes are emptied.
                Dim trN As TreeNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)

                If Not IsNothing(trN) Then
                    trN.EnsureVisible()
                    Tree_VM.SelectedNode = trN

                    ' The all-screws calculation must exist before the calculation for the
                    ' selected screw runs.
                    If CalculationDone = False Then
                        NachweisM09.Eingabe = get_EingabeParameter()
                        StatikM_Berechnung_Obj.Nachweis_M09_ForAllScrews(NachweisM09)
                        CalculationDone = True
                    End If

                    Dim SrNr As Integer = Tree_VM.SelectedNode.Tag
                    ' The node's Tag indexes SrListe to pick the screw that is recalculated.
                    StatikM_Berechnung_Obj.Nachweis_M09_SelectedScrew(NachweisM09, VM_TreeVerwaltenClass.SrListe(SrNr))

                Else
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If
            End If

        End If

        ' The edited box's error indicator is refreshed even when CheckCurrentTextBox skipped the
        ' checks.
        Call frmMainMDI.SET_ErrorProvider(CurTbox, CurTbox.ErrorNr)	' Update ErrorProvider

        ' Any other input change invalidates the screw selection: the four screw boxes are
        ' emptied, the tree is collapsed and CalculationDone is reset. The resulting TextChanged
        ' calls for the screw boxes skip this block, because those boxes are excluded here.
        If Not (CurTbox.Name = "txt_dSr" Or CurTbox.Name = "txt_lSr" Or CurTbox.Name = "txt_SrTyp" Or CurTbox.Name = "txt_Kopfform") Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""

            Tree_VM.CollapseAll()
            CalculationDone = False
        End If

        'Textbox-Zeilenweitergabe durchführen.
        If CurTbox.GrpIndex <> 0 Then
            ' A GrpIndex of 0 means the box belongs to no group, so there is nothing to pass on.
            continueCheck(CurTbox.GrpIndex)
        End If

    End Sub

    ''' <summary>
    ''' Clears the stored box name and invalidates the picture, so the next paint has no focused
    ''' box.
    ''' </summary>
    Private Sub TBoxM09Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurTbox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)

        Call TextBoxVerwaltungObj.TextBoxesLeave(CurTbox)
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub


End Class

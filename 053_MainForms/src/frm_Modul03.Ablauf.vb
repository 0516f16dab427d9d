' Drives the input form of calculation module 03. On load it wires the radio-button groups, the
' material and strength-class drop-downs and five stacked input panels, picks defaults and sets up
' the drawing bitmaps. Each option group's checked button is mirrored by name into a text box, and
' Get_EingabeParameter reads those boxes with the other inputs to assemble a Statik_M03 record.
' Clicking a panel button shows one panel. Opening panel 4 or 5 runs Nachweis_M03_ForAllScrews on
' that record, and panel 5 also draws the result and enables printing. The calculation object and
' the helper objects read during Load must be assigned before the form loads, because the
' calculation setter supplies FIRM.
Imports System.Math
Imports MyDBCom
Imports Ausgabe
Imports SteuerelementeVerwalten
Imports SteuerelementeIdentifizieren
Imports VMTreeVerwalten
Imports MaterialVerwalten
Imports NormEinstellungen
Imports GrafikGrundeinstellungen
Imports StatikStrukturenDefinieren
Imports StatikM03

Partial Public Class frm_Modul03
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning the calculation object also caches its FIRM, DBCom and Sprache in this form's
    ''' fields. The matching read-only properties below return those cached values, and Load
    ''' branches on FIRM.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj() As StatikM03_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM03_Berechnung)
            _StatikM_Berechnung_Obj = value
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = StatikM_Berechnung_Obj.Sprache
        End Set
    End Property

    ''' <summary>
    ''' Caches the output object's AusgabeFormelObj, which the read-only AusgabeFormelObj property
    ''' then returns.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj() As StatikM03_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM03_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Public Property StatikM_Grafik_Obj() As StatikM03_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(ByVal value As StatikM03_Grafik)
            _StatikM_Grafik_Obj = value
        End Set
    End Property

    Public ReadOnly Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
    End Property

    Public ReadOnly Property Sprache() As Spracheinstellungen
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
    ''' Passes through to the bitmap list that frm_MainMDI holds at type level; Load clears it and
    ''' refills it with this form's bitmaps.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    ''' <summary>
    ''' Reads the logo from frm_Structure at type level rather than from a field of this form.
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

    Public Property VM_TreeVerwaltenObj() As VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VM_TreeVerwaltenClass)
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

    ''' <summary>
    ''' Back color given to the currently selected panel button by PanelButtonClick.
    ''' </summary>
    Public Property ActivatedButtonColor() As Color
        Get
            Return _ActivatedButtonColor
        End Get
        Set(ByVal value As Color)
            _ActivatedButtonColor = value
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


    ''' <summary>
    ''' Runs once when the form opens. It hooks the option groups and sets their defaults, fills the
    ''' material lists, lays out the panel strip and buttons, shows panel 1, and creates the bitmaps
    ''' that panel 5 later paints.
    ''' </summary>
    Private Sub frm_Modul03_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim Control As Control
        Dim Btn As RadioButton
        Dim ctr As Control
        Dim MainPanel As Panel

        Select Case FIRM
            Case Is = "SOLLAVO"

            Case Is = "TORDETRO"

            Case Else

        End Select


        ' For any timber norm other than the one compared here, two result labels are switched to
        ' F with subscripts l,Ed and ax,Ed; otherwise they keep their current text.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            lab_t31symbol.Text = "F"
            lab_t31index.Text = "l,Ed"
            lab_t33symbol.Text = "F"
            lab_t33index.Text = "ax,Ed"
        End If

        Me.BackColor = Me.GlobalBackroundColor

        ' Every radio button directly inside grp_NKL gets optNKL_Changed, which keeps txt_NKL
        ' holding the name of the checked option.
        For Each Control In Me.grp_NKL.Controls
            If TypeOf Control Is RadioButton Then
                Dim optButton As RadioButton = CType(Control, RadioButton)
                AddHandler optButton.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        ' Setting Checked raises CheckedChanged only when the value actually changes, so the name
        ' is also written directly; this way txt_NKL is filled even if opt_NKL1 was already
        ' checked.
        Me.opt_NKL1.Checked = True
        CType(Me.txt_NKL, TextBox).Text = "opt_NKL1"

        'Lasteinwirkungsdauer
        For Each Control In Me.grp_LED.Controls
            If TypeOf Control Is RadioButton Then
                Dim optButton As RadioButton = CType(Control, RadioButton)
                AddHandler optButton.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        ' Same default scheme as above for the load-duration group and txt_LED.
        Me.opt_LED1.Checked = True
        CType(Me.txt_LED, TextBox).Text = "opt_LED1"

        'Materialdaten einstellen
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        ' The lists are filled only after the SelectedIndexChanged handlers above are attached, so
        ' any selection change made during filling already reaches them; each list gets its own
        ' key.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul03-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul03-2")

        For Each Control In grp11.Controls
            If TypeOf Control Is RadioButton Then
                Dim optButton As RadioButton = CType(Control, RadioButton)
                AddHandler optButton.CheckedChanged, AddressOf optSchnittigkeit_CheckedChanged
            End If
        Next
        ' opt11A is the default; in Get_EingabeParameter it selects the two-member types HH or SH
        ' and allows the doubled shear multiplier when opt12A is off.
        Me.opt11A.Checked = True
        CType(Me.txt_Schnittigkeit, TextBox).Text = "opt11A"

        'ScherFugen einstellen
        For Each Control In grp14.Controls
            If TypeOf Control Is RadioButton Then
                Dim optButton As RadioButton = CType(Control, RadioButton)
                AddHandler optButton.CheckedChanged, AddressOf optScherfugen_CheckedChanged
            End If
        Next
        Me.opt12A.Checked = True
        CType(Me.txt_Scherfugen, TextBox).Text = "opt12A"


        'Schichtfolge einstellen
        For Each Control In grp12.Controls
            If TypeOf Control Is RadioButton Then
                Dim optButton As RadioButton = CType(Control, RadioButton)
                AddHandler optButton.CheckedChanged, AddressOf optSchichtfolge_CheckedChanged
            End If
        Next
        ' With the default opt11A, this default yields connection type HH.
        Me.opt13.Checked = True
        CType(Me.txt_Schichtfolge, TextBox).Text = "opt13"

        'Vorbohrung einstellen
        For Each Control In grp13.Controls
            If TypeOf Control Is RadioButton Then
                Dim optButton As RadioButton = CType(Control, RadioButton)
                AddHandler optButton.CheckedChanged, AddressOf optVorgebohrt_CheckedChanged
            End If
        Next
        ' With this default Vorgebohrt stays False, since Get_EingabeParameter takes it from
        ' opt16B.Checked.
        Me.opt16A.Checked = True
        CType(Me.txt_Vorgebohrt, TextBox).Text = "opt16A"

        'Stahlqualität einstellen
        For Each Control In grp23.Controls
            If TypeOf Control Is RadioButton Then
                Dim optButton As RadioButton = CType(Control, RadioButton)
                AddHandler optButton.CheckedChanged, AddressOf optStahlguete_CheckedChanged
            End If
        Next
        Me.opt21.Checked = True
        CType(Me.txt_Stahlguete, TextBox).Text = "opt21"
        ' The steel group starts hidden and sits exactly over grp21, so both share the same place
        ' on the panel.
        With grp23
            .Visible = False
            .Location = grp21.Location
        End With
        ' DEFINE_LokalHandler is called for each control directly in Me.Controls.
        For Each ctr In Me.Controls
            Call DEFINE_LokalHandler(ctr)
        Next

        'V&M-Button-TreeView aktuallisieren
        Call VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)


        'Panels zum Handling verwalten
        MainPanelM03.Left = 0
        ' The handling strip takes the bottom 270 pixels of the client area; PicSystemImage below
        ' fills the height above it.
        MainPanelM03.Top = ClientSize.Height - 270
        MainPanelM03.Height = 270
        MainPanelM03.Width = 765

        ' ColOfPanels holds P01 to P05 at indexes 0 to 4. PanelButtonClick relies on this order
        ' when it maps button number n to ColOfPanels(n - 1).
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ' All panels sit at the same spot right of the 125-pixel button column and start hidden;
        ' only PanelButtonClick makes one visible.
        For i = 0 To ColOfPanels.Count - 1
            MainPanel = ColOfPanels(i)
            With MainPanel
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next

        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)
        ' Buttons stack 45 pixels apart from the top, so the fifth one (i = 4) lands at Top 180.
        For i = 0 To ColOfPanelButtons.Count - 1
            Btn = ColOfPanelButtons(i)
            With Btn
                AddHandler .Click, AddressOf PanelButtonClick

                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave

                ' The image list is chosen per FIRM. PanelButtonClick's highlight uses Tag − 1
                ' only for MELLENIA and VELRETIX.
                If FIRM = "MELLENIA" Then
                    .ImageList = frmMainMDI.imgList_ButtonsMELLENIA
                ElseIf FIRM = "VELRETIX" Then
                    .ImageList = frmMainMDI.imgList_ButtonsVELRETIX
                Else
                    .ImageList = frmMainMDI.imgList_Buttons
                End If

                ' The Tag holds the button's base image index, so a Tag of "3" shows image 3. A
                ' Tag of NONE leaves the image index unchanged.
                If Not .Tag = "NONE" Then .ImageIndex = Val(.Tag)
                .Top = i * 45
                .Left = 0
            End With
        Next

        '1. Panel anzeigen
        btn_P01.PerformClick()

        ' The picture box is sized after the click on btn_P01, which draws nothing for panel 1.
        ' Its size is therefore set before any bitmap is created from it.
        With PicSystemImage
            .Left = 0
            .Width = ClientSize.Width
            .Top = 0
            .Height = ClientSize.Height - 270
        End With

        'PaintArea initialisieren
        CurSysBMP = New Bitmap(PicSystemImage.Width, PicSystemImage.Height)
        ' CurSysBMP, sized like PicSystemImage, becomes item 0 of the shared bitmap list, and the
        ' module's sketch image becomes item 1.
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        BMPCollection.Add(pic_M03_1.Image)

        ' PrintArea draws into CurSysBMP in points rather than pixels; panel 5 clears and repaints
        ' this bitmap.
        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = GraphicsUnit.Point

        ' A separate bitmap the size of the result box's client area is shown in PicErgebnis.
        SoluBMP = New Bitmap(Me.PicErgebnis.ClientSize.Width, Me.PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP

        PicSystemImage.Invalidate()


        ' For TORDETRO the legend window follows the main toolbar's Legende button.
        If FIRM = "TORDETRO" Then
            frmMainMDI.MainLegendForm.Visible = frmMainMDI.Legende.Pushed
            frmMainMDI.MainLegendForm.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Handles clicks on the five panel buttons. It restores the previous button's look, highlights
    ''' the new one and shows only the matching panel. It runs the calculation when panel 4 or 5 is
    ''' reached and enables printing only on panel 5.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MainPanel As Panel
        Dim i As Integer

        If TypeOf sender Is RadioButton Then
            Dim Btn As RadioButton = CType(sender, RadioButton)
            If Not IsNothing(CheckedButton) Then
                CheckedButton.BackColor = SystemColors.Control
                CheckedButton.ForeColor = SystemColors.ControlText
                ' Undoes the highlight: if the image index is at or below Tag it is set back to
                ' Tag, so Tag 6 with index 5 returns to 6.
                If Not CheckedButton.Tag = "NONE" AndAlso CheckedButton.ImageIndex <= Val(CheckedButton.Tag) Then CheckedButton.ImageIndex = Val(CheckedButton.Tag)
            End If
            Btn.BackColor = ActivatedButtonColor

            If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                Btn.ForeColor = Color.White
                If Btn.ImageIndex = Val(Btn.Tag) Then Btn.ImageIndex = Val(Btn.Tag) - 1
            End If
            CheckedButton = Btn


            ' The last two characters of the button name give the panel number, so btn_P04 gives 4
            ' and ColOfPanels(3) is shown. The name must therefore end in two digits.
            CurPanelNr = CInt(Microsoft.VisualBasic.Right(Btn.Name, 2))

            MainPanel = ColOfPanels(CurPanelNr - 1)
            MainPanel.Visible = True

            For i = 0 To ColOfPanels.Count - 1
                If i <> CurPanelNr - 1 Then
                    CType(ColOfPanels(i), Panel).Visible = False
                End If
            Next

            Select Case CurPanelNr
                Case Is < 4 ' Panel 01-03
                    'nur übergehen
                Case Is = 4 'Bemessung
                    ' While CalculationDone stays True, moving between panels 4 and 5 reuses
                    ' NachweisM03 without recomputing. The record holds the inputs as they were
                    ' when it was built.
                    If CalculationDone = False Then
                        Me.Cursor = Cursors.WaitCursor

                        NachweisM03 = Get_EingabeParameter()
                        StatikM_Berechnung_Obj.Nachweis_M03_ForAllScrews(NachweisM03, False)
                        CalculationDone = True
                        ' Only this panel-4 path refreshes the main nodes of Tree_VM after the
                        ' calculation.
                        Call VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)

                        Me.Cursor = Cursors.Default

                    End If

                Case Is = 5 'Ergebnisse
                    If CalculationDone = False Then
                        Me.Cursor = Cursors.WaitCursor

                        NachweisM03 = Get_EingabeParameter()
                        StatikM_Berechnung_Obj.Nachweis_M03_ForAllScrews(NachweisM03, False)
                        CalculationDone = True
                        Me.Cursor = Cursors.Default
                    End If

                    ' The button is enabled only once a screw is chosen: txt_lSr, a required box of
                    ' panel 4, stays empty until a screw node fills it, so the Tag is a screw number.
                    Dim ScrewViewNr As Integer = CInt(Tree_VM.SelectedNode.Tag)

                    'Ausdruck wird in die Zeichenfläche gedruckt
                    Call GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
                    ' The graphics defaults are applied to PrintArea and the printer display is
                    ' pointed at CurSysBMP. Then the bitmap is wiped white and repainted for the
                    ' screw in ScrewViewNr.
                    Call AusgabeTabulator.InitialisierePrinterPicDisplay(CurSysBMP)
                    PrintArea.Clear(Color.White)

                    Call StatikM_Grafik_Obj.PaintGraphikM03(PrintArea, NachweisM03, _
                                        Me.NameOfCurTBox, True, True, _
                                        ScrewViewNr, True)
                    Call ShowSolutions()

            End Select

            ' The print menu items and toolbar button are enabled only on panel 5, where a result
            ' is drawn; panels 1 to 4 disable them.
            If CurPanelNr < 5 Then
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
                frmMainMDI.ToolBarBtn_Print.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
                frmMainMDI.ToolBarBtn_Print.Enabled = True
            End If
        End If
    End Sub



    ''' <summary>
    ''' Builds the calculation record from the form's controls by assigning fields through the
    ''' function name, which VB treats as the return variable whatever the casing. Angles are
    ''' entered in degrees and stored in radians, so 30 becomes 30 / 180 × π ≈ 0.524.
    ''' </summary>
    Private Function get_EingabeParameter() As StatikM03_Berechnung.Statik_M03

        'Altlast: für jedes Blech gibt es eigene Textboxen, die hier noch verwendet werden
        '
        'später müssen diese Werte als ARRAY verwendet werden, oder aber die 
        'Knoten eine eigene Datenstruktur bekommen

        Get_EingabeParameter.Connection.VM.von1zu2 = True
        Get_EingabeParameter.Connection.ZwischenSchichtVorh = False
        Get_EingabeParameter.Connection.VerstaerkungVorh = False
        Get_EingabeParameter.Connection.ALFA_RAD = (TextBoxVerwaltung.ValSng(txt_ALFA1.Text) / 180) * PI
        Get_EingabeParameter.Connection.ALFA_XY_RAD = (TextBoxVerwaltung.ValSng(txt_ALFA_XY.Text) / 180) * PI
        ' An empty screw-angle box falls back to 90 degrees.
        If txt_BetaSr.Text = "" Then
            Get_EingabeParameter.Connection.VM.ALFA_VM_GRAD = 90
        Else
            Get_EingabeParameter.Connection.VM.ALFA_VM_GRAD = TextBoxVerwaltung.ValSng(txt_BetaSr.Text)
        End If
        Get_EingabeParameter.Connection.VM.Vorgebohrt = opt16B.Checked
        ' The shear-plane multiplier is 2 only for opt11A with opt12A unchecked; every other
        ' combination gives 1.
        If opt11A.Checked Then
            If opt12A.Checked Then
                Get_EingabeParameter.Connection.ScherflaechenMultiplikator = 1
            Else
                Get_EingabeParameter.Connection.ScherflaechenMultiplikator = 2
            End If
        Else
            Get_EingabeParameter.Connection.ScherflaechenMultiplikator = 1
        End If
        Get_EingabeParameter.Connection.VM.Setztiefe = TextBoxVerwaltung.ValSng(txt_sVM.Text)
        ' The connection type comes from two options: opt11A with opt13 gives HH, opt11A alone
        ' gives SH, opt13 alone gives HHH, and neither gives HSH. The type later decides the
        ' member angles and whether the members are swapped.
        If opt11A.Checked Then
            If opt13.Checked Then
                Get_EingabeParameter.Connection.V_Typ = "HH"
            Else
                Get_EingabeParameter.Connection.V_Typ = "SH"
            End If
        Else
            If opt13.Checked Then
                Get_EingabeParameter.Connection.V_Typ = "HHH"
            Else
                Get_EingabeParameter.Connection.V_Typ = "HSH"
            End If
        End If
        Get_EingabeParameter.Connection.MessageOnError = False



        Get_EingabeParameter.V_d = TextBoxVerwaltung.ValSng(txt_V_d.Text)
        Get_EingabeParameter.N_d = TextBoxVerwaltung.ValSng(txt_N_d.Text)

        ' txt_LED holds the name of the checked duration option, which Get_LED turns into a value.
        ' For a nonzero value, the caption of the control with that name becomes LED_Text.
        Get_EingabeParameter.LED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.Get_LED(txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
        If Get_EingabeParameter.LED = 0 Then
            Get_EingabeParameter.LED_Text = ""
        Else
            Get_EingabeParameter.LED_Text = SteuerelementIdentifizierenClass.Get_Control(Me, txt_LED.Text).Text
        End If
        ' Same scheme for the service class via txt_NKL.
        Get_EingabeParameter.NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.Get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
        If Get_EingabeParameter.NKL = 0 Then
            Get_EingabeParameter.NKL_Text = ""
        Else
            Get_EingabeParameter.NKL_Text = SteuerelementIdentifizierenClass.Get_Control(Me, txt_NKL.Text).Text
        End If


        If dd_MatBauteil1.SelectedIndex() = -1 Then
            Get_EingabeParameter.Connection.Holz1.MatProp.Material.Name = ""
        Else
            Get_EingabeParameter.Connection.Holz1.MatProp.Material.Name = CStr(dd_MatBauteil1.SelectedItem)
        End If
        ' The table index, HWS, index and splitting flag are each looked up by the selected item's
        ' text, so the same lookup runs once per field.
        Get_EingabeParameter.Connection.Holz1.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).IndexTabM1
        Get_EingabeParameter.Connection.Holz1.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).HWS
        Get_EingabeParameter.Connection.Holz1.MatProp.FKL.Index = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index

        Get_EingabeParameter.Connection.Holz1.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index
        If dd_FKLBauteil1.SelectedIndex() = -1 Then
            Get_EingabeParameter.Connection.Holz1.MatProp.FKL.Name = ""
        Else
            Get_EingabeParameter.Connection.Holz1.MatProp.FKL.Name = CStr(dd_FKLBauteil1.SelectedItem)
        End If
        Get_EingabeParameter.Connection.Holz1.t = TextBoxVerwaltung.ValSng(txt_t1.Text)
        Get_EingabeParameter.Connection.Holz1.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Spaltgefahr
        Get_EingabeParameter.Connection.Holz1.VM_Schaft = False
        ' For HH, member 1 uses only ALFA_XY; every other type adds ALFA to it.
        If Get_EingabeParameter.Connection.V_Typ = "HH" Then
            Get_EingabeParameter.Connection.Holz1.KF_Winkel = Get_EingabeParameter.Connection.ALFA_XY_RAD
        Else
            Get_EingabeParameter.Connection.Holz1.KF_Winkel = Get_EingabeParameter.Connection.ALFA_RAD + Get_EingabeParameter.Connection.ALFA_XY_RAD
        End If
        ' The two checks fold the angle into 0 to π/2. For example, ALFA 60° plus ALFA_XY 45°
        ' gives 105° (1.833 rad), which becomes π − 1.833 = 1.309 rad, that is 75°; a sum of −20°
        ' becomes 20°.
        If Get_EingabeParameter.Connection.Holz1.KF_Winkel > PI / 2 Then Get_EingabeParameter.Connection.Holz1.KF_Winkel = PI - Get_EingabeParameter.Connection.Holz1.KF_Winkel
        If Get_EingabeParameter.Connection.Holz1.KF_Winkel < 0 Then Get_EingabeParameter.Connection.Holz1.KF_Winkel = -Get_EingabeParameter.Connection.Holz1.KF_Winkel

        If dd_MatBauteil2.SelectedIndex() = -1 Then
            Get_EingabeParameter.Connection.Holz2.MatProp.Material.Name = ""
        Else
            Get_EingabeParameter.Connection.Holz2.MatProp.Material.Name = CStr(dd_MatBauteil2.SelectedItem)
        End If
        Get_EingabeParameter.Connection.Holz2.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).IndexTabM1
        Get_EingabeParameter.Connection.Holz2.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).HWS
        Get_EingabeParameter.Connection.Holz2.MatProp.FKL.Index = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index
        If dd_FKLBauteil2.SelectedIndex() = -1 Then
            Get_EingabeParameter.Connection.Holz2.MatProp.FKL.Name = ""
        Else
            Get_EingabeParameter.Connection.Holz2.MatProp.FKL.Name = CStr(dd_FKLBauteil2.SelectedItem)
        End If
        Get_EingabeParameter.Connection.Holz2.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Index
        Get_EingabeParameter.Connection.Holz2.t = TextBoxVerwaltung.ValSng(txt_t2.Text)
        Get_EingabeParameter.Connection.Holz2.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Spaltgefahr
        ' Member 2 is marked as carrying the fastener shank, while member 1 is not.
        Get_EingabeParameter.Connection.Holz2.VM_Schaft = True
        ' Member 2 takes only ALFA_XY for HHH and HSH, otherwise ALFA plus ALFA_XY, and then gets
        ' the same folding as member 1.
        If Get_EingabeParameter.Connection.V_Typ = "HHH" Or Get_EingabeParameter.Connection.V_Typ = "HSH" Then
            Get_EingabeParameter.Connection.Holz2.KF_Winkel = Get_EingabeParameter.Connection.ALFA_XY_RAD
        Else
            Get_EingabeParameter.Connection.Holz2.KF_Winkel = Get_EingabeParameter.Connection.ALFA_RAD + Get_EingabeParameter.Connection.ALFA_XY_RAD
        End If
        If Get_EingabeParameter.Connection.Holz2.KF_Winkel > PI / 2 Then Get_EingabeParameter.Connection.Holz2.KF_Winkel = PI - Get_EingabeParameter.Connection.Holz2.KF_Winkel
        If Get_EingabeParameter.Connection.Holz2.KF_Winkel < 0 Then Get_EingabeParameter.Connection.Holz2.KF_Winkel = -Get_EingabeParameter.Connection.Holz2.KF_Winkel

        ' For SH, HSH and HHH the two member records are swapped after being built. The captions
        ' of grp21 and grp22 follow the swap, so each caption stays with its data; only HH keeps
        ' the entered order.
        If Get_EingabeParameter.Connection.V_Typ = "SH" Or Get_EingabeParameter.Connection.V_Typ = "HSH" Or Get_EingabeParameter.Connection.V_Typ = "HHH" Then
            'hell-dunkel-Muster wird vom Benutzer gedreht
            Dim Temp As StatikStructurenDefInterface.StatikParameterHolz = Get_EingabeParameter.Connection.Holz1
            Get_EingabeParameter.Connection.Holz1 = Get_EingabeParameter.Connection.Holz2
            Get_EingabeParameter.Connection.Holz2 = Temp
            Get_EingabeParameter.CaptionHolz1 = grp22.Text
            Get_EingabeParameter.CaptionHolz2 = grp21.Text
        Else
            Get_EingabeParameter.CaptionHolz1 = grp21.Text
            Get_EingabeParameter.CaptionHolz2 = grp22.Text
        End If

        Get_EingabeParameter.CaptionStahl = grp23.Text

        Get_EingabeParameter.Connection.Verstaerkung.t = 0
        If opt21.Checked Then
            Get_EingabeParameter.Connection.Stahl.Bezeichnung = opt21.Text
            ' The steel strength is the checked option's Tag divided by 10, so a Tag of 2400 gives
            ' 240; opt22 is used whenever opt21 is not checked.
            Get_EingabeParameter.Connection.Stahl.f_yk = Val(opt21.Tag) / 10
        Else
            Get_EingabeParameter.Connection.Stahl.Bezeichnung = opt22.Text
            Get_EingabeParameter.Connection.Stahl.f_yk = Val(opt22.Tag) / 10
        End If
        ' The steel thickness entry is divided by 10 as well, so an entry of 8 is stored as 0.8.
        Get_EingabeParameter.Connection.Stahl.t = TextBoxVerwaltung.ValSng(txt_tSt.Text) / 10
        Get_EingabeParameter.Connection.VM.VM_Grp = 5
        Get_EingabeParameter.Korrosionsgefahr = False
    End Function

    ''' <summary>
    ''' Runs for both the option being unchecked and the one being checked. Only the checked one
    ''' writes its name into txt_NKL, and only when the name differs; RadioButtonCheckedChanced is
    ''' called in both cases.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is RadioButton Then
            Dim optButton As RadioButton = CType(sender, RadioButton)
            If optButton.Checked And Not CType(Me.txt_NKL, TextBox).Text = optButton.Name Then
                CType(Me.txt_NKL, TextBox).Text = optButton.Name
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(optButton)

        End If
    End Sub
    ''' <summary>
    ''' Same pattern as optNKL_Changed, applied to the load-duration options and txt_LED.
    ''' </summary>
    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is RadioButton Then
            Dim optButton As RadioButton = CType(sender, RadioButton)
            If optButton.Checked And Not CType(Me.txt_LED, TextBox).Text = optButton.Name Then
                CType(Me.txt_LED, TextBox).Text = optButton.Name
            End If
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(optButton)

        End If
    End Sub

#Region "Test Debug"
    Public Sub TestNewM03()

    End Sub
#End Region


End Class

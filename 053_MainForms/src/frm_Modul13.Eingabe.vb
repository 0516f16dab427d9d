' Sets up and drives an input form that describes two stacked cross-section parts joined by
' fasteners, collects the entries into the shared NachweisM13 structure and shows the calculated
' results. On load, each option group is wired to a handler that copies the checked button's name
' into a matching text box, and the material lists are filled. Five panels are laid out, with a
' column of radio buttons that switches between them. Selecting panel 4 or 5 runs
' get_EingabeParameter and the calculation once, guarded by CalculationDone. Panel 5 also draws
' the system graphic into CurSysBMP and lists the solutions.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports SteuerelementeIdentifizieren
Imports Ausgabe
Imports Ausgabe.AusgabeTabulator
Imports VMTreeVerwalten
Imports GrafikGrundeinstellungen
Imports MaterialVerwalten
Imports LastfallKombination

Partial Public Class frm_Modul13
    Inherits System.Windows.Forms.Form

    Private Sub frm_Modul13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TQS(1) provides indices 0 and 1, one for each part that get_EingabeParameter fills;
        ' Spannungen_t0(1) provides index 0, which holds the design section forces.
        ReDim NachweisM13.QuerschnittsWerte_t0.TQS(1)
        ReDim NachweisM13.Spannungen_t0(1)

        If (FIRM = "TORDETRO") Then
        ElseIf (FIRM = "SOLLAVO") Then
        Else
        End If

        Me.BackColor = GlobalBackroundColor

        Dim pos As Integer
        Dim rb As RadioButton
        Dim c As Control
        Dim pan As Panel

        ' Each radio button in the group gets the same handler, so whichever one becomes checked
        ' writes its name into txt_NKL; the later groups follow the same pattern.
        For Each c In Me.grp_NKL.Controls
            If TypeOf (c) Is RadioButton Then
                Dim opt_NKL As RadioButton = c
                AddHandler opt_NKL.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        ' If opt_NKL1 is already checked, setting Checked raises no CheckedChanged event, so the
        ' text box is also set directly to keep it in step with the default button.
        Me.opt_NKL1.Checked = True
        Me.txt_NKL.Text = ("opt_NKL1")

        For Each c In Me.grp_LED.Controls
            If TypeOf (c) Is RadioButton Then
                Dim opt_LED As RadioButton = c
                AddHandler opt_LED.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        Me.opt_LED1.Checked = True
        Me.txt_LED.Text = ("opt_LED1")

        For Each c In Me.grp21.Controls
            If TypeOf (c) Is RadioButton Then
                Dim opt21 As RadioButton = c
                AddHandler opt21.CheckedChanged, AddressOf VarianteEinschraubTiefe_Changed
            End If
        Next
        Me.opt21A.Checked = True
        Me.txt_sSrVar.Text = ("opt21A")
        For Each c In Me.grp22.Controls
            If TypeOf (c) Is RadioButton Then
                Dim opt22 As RadioButton = c
                AddHandler opt22.CheckedChanged, AddressOf VarianteEinschraubWinkel_Changed
            End If
        Next
        Me.opt22A.Checked = True
        Me.txt_AlfaSrVar.Text = ("opt22A")
        For Each c In Me.grp23.Controls
            If TypeOf (c) Is RadioButton Then
                Dim opt23 As RadioButton = c
                AddHandler opt23.CheckedChanged, AddressOf VarianteVMAbstand_Changed
            End If
        Next
        Me.opt23A.Checked = True
        Me.txt_eSrVar.Text = ("opt23A")
        For Each c In Me.grp24.Controls
            If TypeOf (c) Is RadioButton Then
                Dim opt24 As RadioButton = c
                AddHandler opt24.CheckedChanged, AddressOf VarianteEinschraubrichtung_Changed
            End If
        Next
        Me.opt24A.Checked = True
        Me.txt_oprSrRichtung.Text = ("opt24A")

        For Each c In Me.grp31.Controls
            If TypeOf (c) Is RadioButton Then
                Dim opt31 As RadioButton = c
                AddHandler opt31.CheckedChanged, AddressOf BemessungsVariante_Changed
            End If
        Next
        Me.opt31A.Checked = True
        Me.txt_BemVar.Text = ("opt31A")

        ' Both parts share one selection handler for material and one for FKL; the handler must
        ' use the sender to tell the two parts apart.
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected

        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        ' The handlers are attached before the lists are filled, so any selection change made
        ' while filling also reaches MatBauteil_Selected.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul13-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul13-2")

        'erforderlich, damit jede Änderung der Eingabeparameter registriert wird...
        For Each c In Me.Controls
            DEFINE_LokalHandler(c)
        Next

        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)

        Me.MainPanelM13.Left = 0
        ' The control panel takes a fixed 270-pixel strip at the bottom of the client area;
        ' PicSystemImage below is sized to the height above that strip.
        Me.MainPanelM13.Top = Me.ClientSize.Height - 270
        Me.MainPanelM13.Height = 270
        Me.MainPanelM13.Width = 765
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ' All panels share one spot to the right of the 125-pixel button column and start hidden;
        ' PanelButtonClick later makes exactly one of them visible.
        For pos = 0 To ColOfPanels.Count - 1
            pan = ColOfPanels.Item(pos)
            With pan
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
        ' The panel buttons stack 45 pixels apart, so the button at pos 3 sits at Top 135; their
        ' order must match ColOfPanels because PanelButtonClick maps a button name to a panel
        ' index.
        For pos = 0 To ColOfPanelButtons.Count - 1
            rb = ColOfPanelButtons.Item(pos)
            With rb
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave

                If (FIRM = "MELLENIA") Then
                    .ImageList = frmMainMDI.imgList_ButtonsMELLENIA
                ElseIf (FIRM = "VELRETIX") Then
                    .ImageList = frmMainMDI.imgList_ButtonsVELRETIX
                Else
                    .ImageList = frmMainMDI.imgList_Buttons
                End If
                ' A Tag of "NONE" means the button has no image; any other Tag is read as its
                ' resting image index.
                If Not .Tag = "NONE" Then .ImageIndex = Val(.Tag)
                .Top = pos * 45
                .Left = 0
            End With
        Next

        ' PerformClick raises Click, so PanelButtonClick runs once to show P01 and set
        ' CheckedButton before the user does anything.
        btn_P01.PerformClick()


        With PicSystemImage
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270 'Start-Panel
        End With

        ' BMP laden, in Picbox einfügen... allgemeinen Grafik LeeF BMP mittige darstellen
        CurSysBMP = New Bitmap(800, 450)
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        BMPCollection.Add(picbox_Skizze.Image)

        ' PrintArea draws into CurSysBMP in point units and is reused for the panel 5 graphic.
        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = GraphicsUnit.Point

        ' SoluBMP takes the size PicErgebnis has at load time and does not follow later resizing.
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP
        If (FIRM = "TORDETRO") Then
            frmMainMDI.MainLegendForm.Visible = frmMainMDI.Legende.Pushed
            frmMainMDI.MainLegendForm.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Restores the previously active button, highlights the clicked one and shows the panel whose
    ''' number is the last two characters of the button name: "btn_P04" gives 4, which is
    ''' ColOfPanels index 3. Panels 4 and 5 need calculated results, so they fill NachweisM13 and
    ''' run the calculation before they are shown.
    ''' </summary>
    Private Shadows Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pos As Integer
        Dim Button As RadioButton
        Dim pan As Panel

        If TypeOf (sender) Is RadioButton Then
            'ButtonClick...
            Button = sender
            'alles Andere auf... Schwarz (Vordergrund) setzen...
            'Button zum STARKEN Gelb einfärben
            If Not (IsNothing(CheckedButton)) Then
                With CheckedButton
                    .BackColor = SystemColors.Control
                    .ForeColor = SystemColors.ControlText
                    ' A decremented image index is reset to the Tag value: with Tag "7", an
                    ' ImageIndex of 6 goes back to 7.
                    If Not .Tag = "NONE" AndAlso .ImageIndex <= Val(.Tag) Then .ImageIndex = Val(.Tag)
                End With
            End If
            With Button
                .BackColor = ActivatedButtonColor
                If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                    .ForeColor = Color.White
                    ' For these FIRM values, the active button uses the image one below its
                    ' resting index, so Tag "7" shows image 6 while active.
                    If .ImageIndex = Val(.Tag) Then .ImageIndex = Val(.Tag) - 1
                End If
            End With
            CheckedButton = Button

            'alle Panels deaktivieren und nur das EINE AKTIVIEREN...
            CurPanelNr = Strings.Right(Button.Name, 2)

            ' CurPanelNr is assigned from a string, so it relies on button names ending in two
            ' digits.
            pan = ColOfPanels.Item(CurPanelNr - 1)
            pan.Visible = True
            For pos = 0 To ColOfPanels.Count - 1
                If Not pos = CurPanelNr - 1 Then
                    pan = ColOfPanels.Item(pos)
                    pan.Visible = False
                End If
            Next

            ' When CalculationDone is already True, switching panels reuses the existing
            ' NachweisM13 results without reading the inputs again.
            If CurPanelNr = 4 Then
                If Not (CalculationDone) Then
                    Me.Cursor = Cursors.WaitCursor
                    Call get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M13_ForAllScrews(NachweisM13, ModulInitialisierenClass.CurCalModul.Key)
                    CalculationDone = True
                    VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                    Me.Cursor = Cursors.Default
                End If
            ElseIf CurPanelNr = 5 Then
                If Not (CalculationDone) Then
                    Me.Cursor = Cursors.WaitCursor
                    Call get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M13_ForAllScrews(NachweisM13, ModulInitialisierenClass.CurCalModul.Key)
                    CalculationDone = True
                    VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                    Me.Cursor = Cursors.Default
                End If
                ' A node must be selected in Tree_VM, and its Tag must convert to an Integer; that
                ' value chooses what PaintGraphikM13 draws.
                Dim VM_Tag As Integer = Tree_VM.SelectedNode.Tag
                GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea) '1fach relation: 1m : 100 mm

                'erst EIGENE Grafik in SystemBMP plotten...
                'dann MainMdi Stabwerk in ERGEBNIS-BMP
                '#####################################
                'Erstellen einer BMP aus dem gesamten Panel horizontal + vertikal... PRINTEN...
                '#####################################
                InitialisierePrinterPicDisplay(CurSysBMP)
                ' The bitmap is cleared first so that a drawing from an earlier visit to panel 5
                ' does not show through.
                PrintArea.Clear(Color.White)
                StatikM_Grafik_Obj.PaintGraphikM13(PrintArea, NachweisM13, NameOfCurTBox, True, True, VM_Tag, True, ModulInitialisierenClass.CurCalModul.Key, False)

                'alle AMB und STANDARD... matcher durchprobieren, ... und Ergebnisse in ListView eintragen...
                ShowSolutions()
            End If
            ' Menu items 0401 and 0402 are enabled only while the result panel 5 is shown.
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
    ''' Copies every form entry into NachweisM13 and prepares the load data for the calculation.
    ''' TQS(1) is the first part, read from the T1 boxes, and TQS(0) is the second part, read from
    ''' the T2 boxes. Both parts get the same angle, spacing, depth and fastener settings. The
    ''' branch on Var_Bem decides whether load cases, user section forces or zero forces are
    ''' supplied.
    ''' </summary>
    Private Sub get_EingabeParameter()
        Dim qs As Integer
        Dim i As Integer

        'STANDARD... 
        NachweisM13.ScherVerbindung.Connection.V_Typ = "HH"

        'Spezielle Eingabeparameter des Verbindungsmittels übertragen...
        NachweisM13.Eingabe.t_Schalung = ValSng(txt_tSchalung.Text)

        ' TQS(1) must be filled before TQS(0), because the position of TQS(0) is computed from
        ' TQS(1).QGeo.h.
        qs = 1
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).QGeo.b = ValSng(txt_bT1.Text)
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).QGeo.h = ValSng(txt_hT1.Text)
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).QGeo.QuerschnittsID = 1
        ' The first part's reference point sits at half its height, measured from its own bottom
        ' edge.
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).z0i = NachweisM13.QuerschnittsWerte_t0.TQS(qs).QGeo.h / 2

        NachweisM13.QuerschnittsWerte_t0.TQS(qs).SelMat.Mat = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem))
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).SelMat.FKL_ID = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).SelMat.NameFKL = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Name

        'VM Parameter setzen für beide Teilquerschnitte
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.ALFA_VM_GRAD = ValSng(txt_AlfaSr.Text)
        ' The angle is converted from degrees to radians: 45 becomes 45 / 180 * PI, which is about
        ' 0.785.
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.ALFA_VM_RAD = NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.VMKopf.ParaWT.ALFA_Grad = 0
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.VMSchaft.ParaWT.ALFA_Grad = 0
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.eVM = ValSng(txt_eSr.Text)

        'immer EINSCHRAUBTIEFER angeben...
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.Setztiefe = ValSng(txt_sSr.Text)

        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.VM_Grp = 5
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.MainParas.VM_ID = 614

        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.von1zu2 = True

        '####################################
        qs = 0
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).QGeo.b = ValSng(txt_bT2.Text)
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).QGeo.h = ValSng(txt_hT2.Text)
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).QGeo.QuerschnittsID = 1
        ' The second part sits on top of the first part and the formwork layer: with h1 = 20,
        ' t_Schalung = 2 and h2 = 10, z0i = 20 + 2 + 5 = 27. This is why t_Schalung is read before
        ' either part.
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).z0i = NachweisM13.QuerschnittsWerte_t0.TQS(1).QGeo.h + NachweisM13.Eingabe.t_Schalung _
                                                     + NachweisM13.QuerschnittsWerte_t0.TQS(qs).QGeo.h / 2

        NachweisM13.QuerschnittsWerte_t0.TQS(qs).SelMat.Mat = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem))
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).SelMat.FKL_ID = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).SelMat.NameFKL = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Name

        'VM Parameter setzen für beide Teilquerschnitte
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.ALFA_VM_GRAD = ValSng(txt_AlfaSr.Text)
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.ALFA_VM_RAD = NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.VMKopf.ParaWT.ALFA_Grad = 0
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.VMSchaft.ParaWT.ALFA_Grad = 0
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.eVM = ValSng(txt_eSr.Text)

        'immer EINSCHRAUBTIEFER angeben...
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.Setztiefe = ValSng(txt_sSr.Text)

        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.VM_Grp = 5
        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.MainParas.VM_ID = 614

        NachweisM13.QuerschnittsWerte_t0.TQS(qs).VM.VM_ParaM03.von1zu2 = True
        '####################################
        NachweisM13.Eingabe.Var_sVM = ValSng(RadioButtonsVerwalten.SelectedRadioButton(grp21).Tag)
        NachweisM13.Eingabe.Var_AlfaVM = ValSng(RadioButtonsVerwalten.SelectedRadioButton(grp22).Tag)
        NachweisM13.Eingabe.Var_eVM = Val(RadioButtonsVerwalten.SelectedRadioButton(grp23).Tag)
        NachweisM13.Eingabe.e0_VM = ValSng(txt_eSr.Text)

        NachweisM13.Eingabe.Var_Bem = Val(RadioButtonsVerwalten.SelectedRadioButton(grp31).Tag)

        ' The insertion direction is a yes/no choice: only opt24A counts as top to bottom.
        NachweisM13.Eingabe.TopToBottom = opt24A.Checked
        NachweisM13.Eingabe.sVM = ValSng(txt_sSr.Text)
        ' The length is multiplied by 100 and the loads are divided by 100: a length of 5 becomes
        ' 500 and a g of 150 becomes 1.5.
        NachweisM13.Eingabe.L_Sys = ValSng(txt_LSys.Text) * 100
        NachweisM13.Eingabe.g = ValSng(txt_g.Text) / 100
        NachweisM13.Eingabe.q1 = ValSng(txt_q.Text) / 100

        'NKL und LED... 
        NachweisM13.Eingabe.IndexNKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
        ' An index of 0 leaves the class text empty; otherwise the text is taken from the Tag of
        ' the control named in txt_NKL.
        If NachweisM13.Eingabe.IndexNKL = 0 Then
            NachweisM13.Eingabe.NKL_Text = ""
        Else
            NachweisM13.Eingabe.NKL_Text = SteuerelementIdentifizierenClass.Get_Control(Me, txt_NKL.Text).Tag
        End If
        NachweisM13.Eingabe.IndexLED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
        If NachweisM13.Eingabe.IndexLED = 0 Then
            NachweisM13.Eingabe.LED_Text = ""
        Else
            ' Unlike NKL, the LED description is taken from the control's Text, not its Tag.
            NachweisM13.Eingabe.LED_Text = SteuerelementIdentifizierenClass.Get_Control(Me, txt_LED.Text).Text
        End If

        NachweisM13.QuerschnittsWerte_t0.QuerschnittID = 103

        ' Var_Bem 0 builds load cases, 1 takes user section forces and 2 checks geometry with zero
        ' forces; any other value leaves L_ef and the forces as they were.
        Select Case NachweisM13.Eingabe.Var_Bem
            Case 0
                'LASTFALL auf 1 setzen...
                ReDim LastfallKombinationObj.EinzelLastfall(2)
                With LastfallKombinationObj
                    i = 1
                    .EinzelLastfall(i).ID_LF = 0
                    .EinzelLastfall(i).KLED = 1
                    .EinzelLastfall(i).LGrp = 0
                    .EinzelLastfall(i).Beschreibung = lab_t31head.Text
                    ' Each load case gets a section-force array of size (1, AnzIntervalle), and
                    ' any earlier contents are discarded.
                    ReDim .EinzelLastfall(i).SG(1, AnzIntervalle)
                    .EinzelLastfall(i).Aussergew = False

                    i = 2
                    .EinzelLastfall(i).ID_LF = 1
                    .EinzelLastfall(i).KLED = NachweisM13.Eingabe.IndexLED
                    .EinzelLastfall(i).LGrp = 0
                    .EinzelLastfall(i).Beschreibung = lab_t32head.Text
                    ReDim .EinzelLastfall(i).SG(1, AnzIntervalle)
                    .EinzelLastfall(i).Aussergew = False
                End With
                ' The member array is set to Nothing and then given two fresh elements, so members
                ' from an earlier run do not carry over.
                StatikVV.Statik_SystemDefinition.StatischesSystem.Staebe = Nothing
                ReDim StatikVV.Statik_SystemDefinition.StatischesSystem.Staebe(1)
                ' In this variant the effective length equals the system length, which was already
                ' scaled by 100.
                NachweisM13.QuerschnittsWerte_t0.L_ef = NachweisM13.Eingabe.L_Sys
            Case 1
                NachweisM13.QuerschnittsWerte_t0.L_ef = ValSng(txt_L_ef.Text) * 100
                ' (1) Bemessung für eigene Lasteingabe...
                NachweisM13.Spannungen_t0(0).Md = ValSng(txt_Md.Text) * 100
                NachweisM13.Spannungen_t0(0).Vd = ValSng(txt_Vd.Text)
                NachweisM13.Spannungen_t0(0).Nd = ValSng(txt_nd.Text) / 100

            Case 2
                'keine Lasten, nur Geometrie prüfen...
                NachweisM13.QuerschnittsWerte_t0.L_ef = ValSng(txt_L_ef.Text) * 100
                NachweisM13.Spannungen_t0(0).Md = 0
                NachweisM13.Spannungen_t0(0).Vd = 0
                NachweisM13.Spannungen_t0(0).Nd = 0
        End Select

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button that is unchecked and the one that is checked. Only
    ''' the checked button writes its name, so txt_NKL ends up holding the new choice.
    ''' RadioButtonCheckedChanced runs for both buttons.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is RadioButton Then
            Dim opt As RadioButton = sender
            If opt.Checked And (Not (Me.txt_NKL.Text = opt.Name)) Then
                Me.txt_NKL.Text = opt.Name
            End If
            Call RadioButtonCheckedChanced(opt)
        End If
    End Sub

    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is RadioButton Then
            Dim opt As RadioButton = sender
            If opt.Checked And (Not (Me.txt_LED.Text = opt.Name)) Then
                Me.txt_LED.Text = opt.Name
            End If
            Call RadioButtonCheckedChanced(opt)
        End If
    End Sub

    Private Sub VarianteEinschraubTiefe_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is RadioButton Then
            Dim opt As RadioButton = sender
            If opt.Checked And (Not (Me.txt_sSrVar.Text = opt.Name)) Then
                Me.txt_sSrVar.Text = opt.Name
            End If
            Call RadioButtonCheckedChanced(opt)
            'Graphik neu zeichnen...
            If opt21C.Checked Then
                Me.txt_sSr.Enabled = True
            Else
                Me.txt_sSr.Text = ""
                Me.txt_sSr.Enabled = False
            End If
            ' Invalidate requests a repaint of the system picture so that it reflects the changed
            ' variant.
            Me.PicSystemImage.Invalidate()
        End If
    End Sub

End Class 'frm_Modul13

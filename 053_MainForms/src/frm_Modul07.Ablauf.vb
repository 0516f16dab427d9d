' Runs the input side of a screw-connection calculation form: it wires the option groups, text
' boxes and side buttons on load, switches between six stacked input and result panels, and
' gathers the control values into NachweisM07 before the calculation object is run. Each option
' group's handler writes the Name of its checked radio button into a matching text box, and
' get_EingabeParameter later reads those text boxes, so the handlers must be attached before the
' defaults are checked. Panels 5 and 6 trigger the calculation once per CalculationDone flag, and
' panel 6 then draws the result graphic for the screw selected in Tree_VM.
Option Explicit On

Imports System.Math
Imports Lastannahmen.Lastannahmen
Imports StatikElemente
Imports DateiVerwaltung
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports MainForms.ModulInitialisierenClass
Imports GlobaleVariablen
Imports SteuerelementeVerwalten.RadioButtonsVerwalten


Partial Public Class frm_Modul07
    Inherits System.Windows.Forms.Form

    Private Sub frm_Modul07_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '################################################################################
        '#### COMMENTS_NAME:  frm_Modul07_Load
        '#### COMMENTS_DATE:  29.11.10
        '#### COMMENTS_FUNCTION: 
        '#### COMMENTS_PARAS: 
        '#### COMMENTS_RETURN: 
        '#### COMMENTS_CHANGES: 
        '################################################################################

        If FIRM = "TORDETRO" Then
            ''Do Nothing
        ElseIf FIRM = "SOLLAVO" Then
        End If

        ' The txt_sVM enabled state is recorded before any option handler runs;
        ' optSchnittigkeit_CheckedChanged calls SetztiefeSchalten, which can change it.
        sVM_ENABLED = txt_sVM.Enabled
        BackColor = GlobalBackroundColor ' Panel-Farbe

        'Handler bei RadioButtons:
        For Each CurControl As Control In grp_NKL.Controls
            ' Only RadioButton children get the handler, so labels or other controls inside
            ' grp_NKL are skipped.
            If TypeOf (CurControl) Is RadioButton Then
                Dim MyRadioButton1 = DirectCast(CurControl, RadioButton)
                AddHandler MyRadioButton1.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        ' Checking the default fires optNKL_Changed because the handler is already attached, but
        ' only if the state actually changes; setting txt_NKL directly also covers the case where
        ' opt_NKL1 was already checked at design time.
        opt_NKL1.Checked = True
        txt_NKL.Text = "opt_NKL1"

        'Handler bei RadioButtons:
        For Each CurControl As Control In grp_LED.Controls
            If TypeOf (CurControl) Is RadioButton Then
                Dim MyRadioButton1 = DirectCast(CurControl, RadioButton)
                AddHandler MyRadioButton1.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"

        ' Both material drop-downs share one handler, and both FKL drop-downs share another; each
        ' handler has to tell the two components apart through its sender.
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected

        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        'Liste mit Materialien:
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul07-1")
        ' The second argument is a distinct key per drop-down, so each component gets its own
        ' material list.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul07-2")

        'Handler bei RadioButtons:
        For Each CurControl As Control In grp11.Controls
            If TypeOf (CurControl) Is RadioButton Then
                Dim MyRadioButton1 = DirectCast(CurControl, RadioButton)
                AddHandler MyRadioButton1.CheckedChanged, AddressOf optSchnittigkeit_CheckedChanged
            End If
        Next
        ' The default opt11A enables the shear-joint and screw-arrangement options in
        ' optSchnittigkeit_CheckedChanged. Choosing the other option forces opt12B and opt31B.
        opt11A.Checked = True
        txt_Schnittigkeit.Text = "opt11A"

        'Handler bei RadioButtons:
        For Each CurControl As Control In grp14.Controls
            If TypeOf (CurControl) Is RadioButton Then
                Dim MyRadioButton1 = DirectCast(CurControl, RadioButton)
                AddHandler MyRadioButton1.CheckedChanged, AddressOf optScherfugen_CheckedChanged
            End If
        Next
        opt12A.Checked = True
        txt_Scherfugen.Text = "opt12A"

        'Handler bei RadioButtons:
        For Each CurControl As Control In grp12.Controls
            If TypeOf (CurControl) Is RadioButton Then
                Dim MyRadioButton1 = DirectCast(CurControl, RadioButton)
                AddHandler MyRadioButton1.CheckedChanged, AddressOf optSchichtfolge_CheckedChanged
            End If
        Next
        opt13.Checked = True
        txt_Schichtfolge.Text = "opt13"


        'Handler bei RadioButtons:
        For Each CurControl As Control In grp31.Controls
            If TypeOf (CurControl) Is RadioButton Then
                Dim MyRadioButton1 = DirectCast(CurControl, RadioButton)
                AddHandler MyRadioButton1.CheckedChanged, AddressOf optSchraubeAnordnung_CheckedChanged
            End If
        Next
        opt31A.Checked = True
        txt_SrVar.Text = "opt31A"

        'Handler bei RadioButtons:
        For Each CurControl As Control In grp23.Controls
            If TypeOf (CurControl) Is RadioButton Then
                Dim MyRadioButton1 = DirectCast(CurControl, RadioButton)
                AddHandler MyRadioButton1.CheckedChanged, AddressOf optStahlguete_CheckedChanged
            End If
        Next
        opt21.Checked = True
        txt_Stahlguete.Text = "opt21"

        ' The steel group is hidden and placed exactly over timber group 1, so the two share one
        ' spot on the panel.
        grp23.Visible = False
        grp23.Location = grp21.Location

        ' Only top-level controls are passed in; DEFINE_LokalHandler recurses into containers
        ' itself, so text boxes nested in panels and group boxes also get the Enter, TextChanged
        ' and Leave handlers.
        For Each CurControl As Control In Controls
            DEFINE_LokalHandler(CurControl)
        Next

        ' The tree is built before the panels are shown, because panel 6 later reads
        ' Tree_VM.SelectedNode.
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, CurCalModul.Key)

        'Panels und Buttons setzen
        MainPanelM07.Left = 0
        ' The bottom strip is a fixed 270 pixels high and sits flush with the client area's lower
        ' edge. PicSystemImage below takes the height that remains above it.
        MainPanelM07.Top = ClientSize.Height - 270
        MainPanelM07.Height = 270
        MainPanelM07.Width = 765

        'Panels hinzufügen:
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ColOfPanels.Add(P06)

        ' All six panels share one spot to the right of the 125-pixel button column, and all start
        ' hidden; PanelButtonClick makes exactly one of them visible.
        For index As Integer = 0 To ColOfPanels.Count - 1
            With DirectCast(ColOfPanels.Item(index), Panel)
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next

        'Buttons hinzufügen:
        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)
        ColOfPanelButtons.Add(btn_P06)

        For index As Integer = 0 To ColOfPanelButtons.Count - 1
            ' The side buttons are RadioButtons, so only one of them is checked at a time.
            With DirectCast(ColOfPanelButtons.Item(index), RadioButton)
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave
                If FIRM = "MELLENIA" Then
                    .ImageList = frmMainMDI.imgList_ButtonsMELLENIA
                ElseIf FIRM = "VELRETIX" Then
                    .ImageList = frmMainMDI.imgList_ButtonsVELRETIX
                Else
                    .ImageList = frmMainMDI.imgList_Buttons
                End If
                ' A Tag of "NONE" leaves the button without an image. Any other Tag is read as a
                ' number and used as the image index.
                If Not (.Tag = "NONE") Then
                    .ImageIndex = CInt(Val(.Tag))
                End If
                ' Buttons are stacked 45 pixels apart from the top; for example, the fourth button
                ' (index 3) sits at Top 135.
                .Top = index * 45
                .Left = 0
            End With
        Next index

        'Klick auf Panel 1:
        btn_P01.PerformClick()

        'PicSystem, SystemComponentM05:
        With PicSystemImage
            .Left = 0
            .Width = ClientSize.Width
            .Top = 0
            .Height = ClientSize.Height - 270
        End With

        ' A fresh 800×450 bitmap becomes the only entry in BMPCollection. PrintArea draws onto it
        ' in points rather than pixels, so drawing coordinates scale with the bitmap's resolution
        ' and do not map one to one onto pixels.
        CurSysBMP = New Bitmap(800, 450)
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = GraphicsUnit.Point ' GraphicsUnit.Point = Druckerauflösung

        'Ergebnisgrafik:
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        ' The result bitmap matches the picture box's current client size; a later resize of
        ' PicErgebnis does not resize this bitmap.
        PicErgebnis.Image = SoluBMP

        'Legende:
        If FIRM = "TORDETRO" Then
            frmMainMDI.MainLegendForm.Visible = frmMainMDI.Legende.Pushed
            frmMainMDI.MainLegendForm.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Handles clicks on the six side buttons. It resets the look of the previously active button,
    ''' highlights the clicked one, and shows the panel whose number ends the button's name. For
    ''' panels 5 and 6 it also runs the calculation if that has not happened yet.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        '################################################################################
        '#### COMMENTS_NAME:  PanelButtonClick
        '#### COMMENTS_DATE:  28.11.10
        '#### COMMENTS_FUNCTION: Wurde auf einen der 6 Click-Buttons geklickt so wird das richtige Panel sichtbar gemacht.
        '#### COMMENTS_PARAS: sender
        '#### COMMENTS_RETURN: keine
        '#### COMMENTS_CHANGES: 
        '################################################################################

        If TypeOf (sender) Is RadioButton Then
            Dim RB1 As RadioButton
            RB1 = DirectCast(sender, RadioButton)

            If Not IsNothing(CheckedButton) Then
                CheckedButton.BackColor = SystemColors.Control
                CheckedButton.ForeColor = SystemColors.ControlText
                ' Restores the normal image after the active-state swap below. For example, with a
                ' Tag of 7, the active button shows image 6, and on deactivation 6 ≤ 7 sets it
                ' back to 7.
                If Not CheckedButton.Tag = "NONE" AndAlso CheckedButton.ImageIndex <= Val(CheckedButton.Tag) Then
                    CheckedButton.ImageIndex = CInt(Val(CheckedButton.Tag))
                End If

            End If

            RB1.BackColor = ActivatedButtonColor

            If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                RB1.ForeColor = Color.White
                ' For the two FIRM values with their own image lists, the active button shows the
                ' image one index below its Tag, which is presumably its highlighted variant.
                If RB1.ImageIndex = Val(RB1.Tag) Then RB1.ImageIndex = CInt(Val(RB1.Tag) - 1)
            End If

            ' CheckedButton is remembered so the next click can undo this highlighting.
            CheckedButton = RB1

            'Aktuelle Panelnummer = letzte 2 Stellen des Namensstrings des Buttons:
            CurPanelNr = CInt(Strings.Right(RB1.Name, 2))

            Dim CurPan As Panel
            CurPan = DirectCast(ColOfPanels(CurPanelNr - 1), Panel)
            CurPan.Visible = True

            'Alle anderen Panels unsichtbar machen:
            For index As Integer = 0 To ColOfPanels.Count - 1
                If index <> CurPanelNr - 1 Then DirectCast(ColOfPanels(index), Panel).Visible = False
            Next

            ' Panels 5 and 6 run the same calculation, guarded by CalculationDone, so switching
            ' between them does not recalculate. Input is read first because the calculation works
            ' on NachweisM07.
            If CurPanelNr = 5 Then
                If Not CalculationDone Then
                    Cursor = Cursors.WaitCursor

                    get_EingabeParameter()

                    ' The calculation runs over every screw; CheckMainNodes then updates the tree
                    ' from the results.
                    StatikM_Berechnung_Obj.Nachweis_M07_ForAllScrews(NachweisM07)
                    CalculationDone = True
                    CheckMainNodes(Tree_VM)
                    Cursor = Cursors.Default

                End If

            ElseIf CurPanelNr = 6 Then
                If Not CalculationDone Then
                    Cursor = Cursors.WaitCursor

                    get_EingabeParameter()

                    StatikM_Berechnung_Obj.Nachweis_M07_ForAllScrews(NachweisM07)
                    CalculationDone = True
                    CheckMainNodes(Tree_VM)
                    Cursor = Cursors.Default

                End If

                Dim Counter As Integer
                ' The node Tag holds the index of the selected screw. The button is enabled only
                ' once a screw is chosen: txt_lSr, a required box of panel 5, stays empty until then.
                Counter = CInt(Tree_VM.SelectedNode.Tag)

                ' The drawing state is reset, the shared bitmap is cleared to white, and then the
                ' connection is drawn for the screw index Counter, followed by the results
                ' display.
                Call GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
                Call Ausgabe.AusgabeTabulator.InitialisierePrinterPicDisplay(CurSysBMP)
                PrintArea.Clear(Color.White)

                Call StatikM_Grafik_Obj.PaintGraphikM07(PrintArea, NachweisM07, NameOfCurTBox, True, True, Counter, True)
                Call ShowSolutions()


            End If


            ' The two main-menu items are enabled only on panel 6, where the result graphic
            ' exists.
            If CurPanelNr < 6 Then
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies all control values into NachweisM07. It chooses the connection type, converts angles
    ''' from degrees to radians, sets the material data for both timber parts, swaps the two timber
    ''' roles for three of the four types, and, if a screw length is present, runs the single-screw
    ''' verification.
    ''' </summary>
    Private Sub get_EingabeParameter()

        ' The two option groups give four types: opt11A with opt13 gives HH, opt11A alone gives
        ' SH, opt13 alone gives HHH, and neither gives HSH.
        If opt11A.Checked Then
            If opt13.Checked Then
                NachweisM07.V_Typ = "HH"
            Else
                NachweisM07.V_Typ = "SH"
            End If
        Else
            If opt13.Checked Then
                NachweisM07.V_Typ = "HHH"
            Else
                NachweisM07.V_Typ = "HSH"
            End If
        End If

        ' The multiplier is 2 only when opt11A is checked and opt12A is not. In the other
        ' connection type, optSchnittigkeit_CheckedChanged forces opt12B, yet the multiplier stays
        ' 1.
        If opt11A.Checked Then
            If opt12A.Checked Then
                NachweisM07.ScherflaechenMultiplikator = 1
            Else
                NachweisM07.ScherflaechenMultiplikator = 2
            End If
        Else
            NachweisM07.ScherflaechenMultiplikator = 1
        End If


        'Holzwinkel:
        NachweisM07.ALFA_Bauteile_RAD = CSng((Val(txt_ALFA1.Text) / 180) * PI)

        ' opt31A gives nFaktor 1; opt31B, which is forced outside opt11A, gives 2.
        NachweisM07.SrParallel = opt31A.Checked
        If NachweisM07.SrParallel Then
            NachweisM07.nFaktor = 1
        Else
            NachweisM07.nFaktor = 2
        End If

        NachweisM07.Sr.Setztiefe = Val(txt_sVM.Text)
        'Drehung für die Schrauben:
        NachweisM07.Sr.ALFA_VM_GRAD = Val(txt_BetaSr.Text)
        NachweisM07.Sr.ALFA_VM_RAD = CSng((NachweisM07.Sr.ALFA_VM_GRAD / 180) * PI)


        NachweisM07.N_d = Val(txt_N_d.Text)

        NachweisM07.ALFA_Kraft_RAD = CSng((Val(txt_ALFA_XY.Text) / 180) * PI)

        'Nutzung---------------------------------------------------------------
        NachweisM07.Nutzung.LED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(txt_LED.Text, CurCalModul.CurForm)
        ' When the lookup returns 0, the label text is left empty. Otherwise txt_LED holds the
        ' Name of the checked radio button, and that control's caption becomes the label text.
        If NachweisM07.Nutzung.LED = 0 Then
            NachweisM07.Nutzung.LED_Text = ""
        Else
            NachweisM07.Nutzung.LED_Text = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(Me, txt_LED.Text).Text
        End If
        NachweisM07.Nutzung.NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, CurCalModul.CurForm)
        If NachweisM07.Nutzung.NKL = 0 Then
            NachweisM07.Nutzung.NKL_Text = ""
        Else
            NachweisM07.Nutzung.NKL_Text = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(Me, txt_NKL.Text).Text
        End If

        '-------------------------------------------------------------------------
        'Bauteil 1:

        'Holzmaterial 1:
        If dd_MatBauteil1.SelectedIndex = -1 Then
            NachweisM07.Holz1.MatProp.Material.Name = ""
        Else
            NachweisM07.Holz1.MatProp.Material.Name = CStr(dd_MatBauteil1.SelectedItem)
        End If
        If dd_FKLBauteil1.SelectedIndex = -1 Then
            NachweisM07.Holz1.MatProp.FKL.Name = ""
        Else
            NachweisM07.Holz1.MatProp.FKL.Name = CStr(dd_FKLBauteil1.SelectedItem)
        End If

        NachweisM07.Holz1.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).IndexTabM1

        NachweisM07.Holz1.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).HWS

        ' The FKL list is indexed directly by SelectedIndex, so dd_FKLBauteil1 needs a selection
        ' when this runs.
        NachweisM07.Holz1.MatProp.FKL.Index = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index
        NachweisM07.Holz1.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index

        NachweisM07.Holz1.t = CSng(Val(txt_t1.Text))

        NachweisM07.Holz1.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Spaltgefahr

        ' The part with the screw shank is Holz2 before the possible swap below, so after a swap
        ' the shank flag moves with the part.
        NachweisM07.Holz1.VM_Schaft = False

        'Faserrichtungswinkel bei Einhängeverbindung von Holz1:
        If NachweisM07.V_Typ = "HH" Then
            NachweisM07.Holz1.KF_Winkel = NachweisM07.ALFA_Kraft_RAD
        Else
            NachweisM07.Holz1.KF_Winkel = NachweisM07.ALFA_Bauteile_RAD + NachweisM07.ALFA_Kraft_RAD
        End If

        ' The fold keeps the angle to the grain within 0…π/2: 90° + 30° = 120° becomes 60°, and
        ' −20° becomes 20°.
        If NachweisM07.Holz1.KF_Winkel > PI / 2 Then NachweisM07.Holz1.KF_Winkel = CSng(PI - NachweisM07.Holz1.KF_Winkel)
        If NachweisM07.Holz1.KF_Winkel < 0 Then NachweisM07.Holz1.KF_Winkel = -NachweisM07.Holz1.KF_Winkel

        'Holzmaterial 2:
        If dd_MatBauteil2.SelectedIndex = -1 Then
            NachweisM07.Holz2.MatProp.Material.Name = ""
        Else
            NachweisM07.Holz2.MatProp.Material.Name = CStr(dd_MatBauteil2.SelectedItem)
        End If

        If dd_FKLBauteil2.SelectedIndex = -1 Then
            NachweisM07.Holz2.MatProp.FKL.Name = ""
        Else
            NachweisM07.Holz2.MatProp.FKL.Name = CStr(dd_FKLBauteil2.SelectedItem)
        End If

        NachweisM07.Holz2.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).IndexTabM1
        NachweisM07.Holz2.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).HWS

        NachweisM07.Holz2.MatProp.FKL.Index = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index

        NachweisM07.Holz2.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Index

        NachweisM07.Holz2.t = CSng(Val(txt_t2.Text))
        NachweisM07.Holz2.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Spaltgefahr

        NachweisM07.Holz2.VM_Schaft = True

        'Faserrichtungswinkel bei Einhängeverbindung Holz2:
        If NachweisM07.V_Typ = "HHH" Or NachweisM07.V_Typ = "HSH" Then
            NachweisM07.Holz2.KF_Winkel = NachweisM07.ALFA_Kraft_RAD
        Else
            NachweisM07.Holz2.KF_Winkel = NachweisM07.ALFA_Bauteile_RAD + NachweisM07.ALFA_Kraft_RAD
        End If

        If NachweisM07.Holz2.KF_Winkel > PI / 2 Then NachweisM07.Holz2.KF_Winkel = CSng(PI - NachweisM07.Holz2.KF_Winkel)
        If NachweisM07.Holz2.KF_Winkel < 0 Then NachweisM07.Holz2.KF_Winkel = -NachweisM07.Holz2.KF_Winkel

        'Bei SH, HSH und HHH Variante sind die Rollen getauscht: (Obacht bei Stahl !!!)
        If NachweisM07.V_Typ = "SH" Or NachweisM07.V_Typ = "HSH" Or NachweisM07.V_Typ = "HHH" Then
            Dim TmpHolz As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterHolz
            TmpHolz = NachweisM07.Holz1
            NachweisM07.Holz1 = NachweisM07.Holz2
            NachweisM07.Holz2 = TmpHolz
            NachweisM07.CaptionHolz1 = grp22.Text
            NachweisM07.CaptionHolz2 = grp21.Text
        Else
            NachweisM07.CaptionHolz1 = grp21.Text
            NachweisM07.CaptionHolz2 = grp22.Text
        End If
        NachweisM07.CaptionStahl = grp23.Text

        'Bauteil 3: Stahl
        If opt21.Checked Then
            NachweisM07.Stahl.Bezeichnung = opt21.Text
            NachweisM07.Stahl.f_yk = CSng(Val(opt21.Tag) / 10)
        Else
            NachweisM07.Stahl.Bezeichnung = opt22.Text
            NachweisM07.Stahl.f_yk = CSng(Val(opt22.Tag) / 10)
        End If


        'Stahldicke einlesen:
        NachweisM07.Stahl.t = CSng(Val(txt_tSt.Text))

        ' An empty screw length stops only the single-screw step; every parameter above is already
        ' stored in NachweisM07.
        If txt_lSr.Text = "" Then Exit Sub
        ' The selected tree node's Tag indexes SrListe, so a node must be selected here as well.
        NachweisM07.Sr.MainParas = SrListe(CInt(Tree_VM.SelectedNode.Tag))
        Call StatikM_Berechnung_Obj.Nachweis_M07_SelectedScrew(NachweisM07)

    End Sub


    Private Sub optNKL_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '################################################################################
        '#### COMMENTS_NAME:   optNKL_Changed
        '#### COMMENTS_DATE:   18.12.12
        '#### COMMENTS_DATE:   
        '#### COMMENTS_FUNCTION: Ermittelt TEXT von NKL und setzt ID-Txtbox.
        '#### COMMENTS_PARAS:  sender, e => Standard 
        '#### COMMENTS_RETURN: 
        '#### COMMENTS_CHANGES: 
        '################################################################################

        If TypeOf (sender) Is RadioButton Then
            Dim TmpRadio = DirectCast(sender, RadioButton)


            ' Unchecking a button also raises CheckedChanged; only the newly checked one writes
            ' its Name into txt_NKL, which get_EingabeParameter passes to get_NKL.
            If TmpRadio.Checked And txt_NKL.Text <> TmpRadio.Name Then
                txt_NKL.Text = TmpRadio.Name
            End If
            ' The shared radio handler runs for both the checked and the unchecked button.
            Call RadioButtonCheckedChanced(TmpRadio)
        End If
    End Sub
    Private Sub optLED_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '################################################################################
        '#### COMMENTS_NAME:   optLED_Changed
        '#### COMMENTS_DATE:   18.12.12
        '#### COMMENTS_DATE:   
        '#### COMMENTS_FUNCTION: Ermittelt TEXT von LED und setzt ID-Txtbox.
        '#### COMMENTS_PARAS:  sender, e => Standard 
        '#### COMMENTS_RETURN: 
        '#### COMMENTS_CHANGES: 
        '################################################################################

        If TypeOf (sender) Is RadioButton Then
            Dim TmpRadio = DirectCast(sender, RadioButton)


            ' This works the same way as optNKL_Changed, but writes to txt_LED, which is read by
            ' get_LED.
            If TmpRadio.Checked And txt_LED.Text <> TmpRadio.Name Then
                txt_LED.Text = TmpRadio.Name
            End If
            Call RadioButtonCheckedChanced(TmpRadio)
        End If
    End Sub


    '# LOKALE Handler für die Textboxen


    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        'Handler bei allen  Controls:

        If CurControl.Controls.Count <> 0 Then
            For Each childControl As Control In CurControl.Controls
                Call DEFINE_LokalHandler(childControl)
            Next 'Rekursion_funktion
        End If

        If TypeOf (CurControl) Is MyControls.MyTextBox Then
            Dim MyTBox = DirectCast(CurControl, MyControls.MyTextBox)
            AddHandler MyTBox.Enter, AddressOf TBoxM07Enter
            AddHandler MyTBox.TextChanged, AddressOf TBoxM07TextChanged
            AddHandler MyTBox.Leave, AddressOf TBoxM07Leave
            ColOfMyControlInM07.Add(MyTBox)

        End If
    End Sub

#Region "RADIOBUTTONS"

    Private Sub optSchnittigkeit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '################################################################################
        '#### COMMENTS_NAME:  optSchnittigkeit_CheckedChanged
        '#### COMMENTS_DATE:   09.12.10
        '#### COMMENTS_DATE:   28.04.11
        '#### COMMENTS_FUNCTION: 
        '#### COMMENTS_PARAS: 
        '#### COMMENTS_RETURN: 
        '#### COMMENTS_CHANGES: 
        '################################################################################
        If TypeOf (sender) Is RadioButton Then
            Dim TmpRadioButton As RadioButton
            Dim CommandON As Boolean


            TmpRadioButton = DirectCast(sender, RadioButton)

            ' Only the newly checked button does the work; the button being unchecked skips
            ' straight to RadioButtonCheckedChanced.
            If TmpRadioButton.Checked Then
                If txt_Schnittigkeit.Text <> TmpRadioButton.Name Then txt_Schnittigkeit.Text = TmpRadioButton.Name

                If opt11A.Checked Then
                    CommandON = True
                Else
                    ' Outside opt11A, the shear-joint and arrangement choices are fixed to opt12B
                    ' and opt31B, and both groups are locked. Their own handlers run and update
                    ' txt_Scherfugen and txt_SrVar.
                    CommandON = False
                    opt12B.Checked = True
                    opt31B.Checked = True
                End If

                opt12A.Enabled = CommandON
                opt12B.Enabled = CommandON
                opt31A.Enabled = CommandON
                opt31B.Enabled = CommandON

                ' The depth input and the component groups are updated before the system image is
                ' repainted, so the repaint shows the new state.
                Call SetztiefeSchalten()
                Call BauteileSetzen()

                PicSystemImage.Invalidate()

            End If

            Call RadioButtonCheckedChanced(TmpRadioButton)
        End If
    End Sub


    ''' <summary>
    ''' Records the checked shear-joint option by Name in txt_Scherfugen. The system image is
    ''' repainted on every change, including the event from the button being unchecked.
    ''' </summary>
    Private Sub optScherfugen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '################################################################################
        '#### COMMENTS_NAME:  optScherfugen_CheckedChanged
        '#### COMMENTS_DATE:  09.12.10
        '#### COMMENTS_FUNCTION: 
        '#### COMMENTS_PARAS: 
        '#### COMMENTS_RETURN: 
        '#### COMMENTS_CHANGES: 
        '################################################################################

        If TypeOf (sender) Is RadioButton Then
            Dim TmpRadioButton As RadioButton


            TmpRadioButton = DirectCast(sender, RadioButton)

            If TmpRadioButton.Checked Then
                If txt_Scherfugen.Text <> TmpRadioButton.Name Then txt_Scherfugen.Text = TmpRadioButton.Name
            End If


            Call RadioButtonCheckedChanced(TmpRadioButton)
            PicSystemImage.Invalidate()
        End If
    End Sub

#End Region

End Class

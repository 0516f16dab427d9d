' Sets up and drives the input form for this calculation module. The load handler picks a
' snow-load wrapper according to the current norm, applies FIRM-specific defaults and layout, and
' wires each radio-button group to its change handler with a default choice. It also stacks six
' solution panels behind six tab buttons and prepares the bitmaps that the drawing code uses.
' PanelButtonClick switches panels; on panels 5 and 6 it collects the input through
' get_EingabeParameter and runs the calculation once, guarded by CalculationDone. State is shared
' through NachweisM01, CheckedButton, CurPanelNr, BMPCollection and Cur_EC1, which must be set in
' Load before get_ParameterSchnee needs it.
Imports Lastannahmen

Imports NormEinstellungen
Imports NormEinstellungen.NormEinstellungenClass

Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung

Partial Public Class frm_Modul01_DIN
    Inherits System.Windows.Forms.Form

#Region "Modul01 EVENTS"

    ''' <summary>
    ''' Order matters here: the panels and tab buttons must be collected before
    ''' btn_P01.PerformClick, because PanelButtonClick indexes ColOfPanels by the panel number it
    ''' reads from the button name.
    ''' </summary>
    Private Sub frm_Modul01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only for norms other than DIN1052:2008-12 is the EC1 wrapper fetched, keyed by the EC5
        ' NAD code and given the database connection. Under DIN it stays unset, and
        ' get_ParameterSchnee then takes the DIN 1055 branch instead.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            Cur_EC1 = EC1Wrapper.getInstance(NormEinstellungenClass.CurrentNorm.KennungNAD_EC5)
            Cur_EC1.DBCOM = DBCom
        End If

#Region "PicBox - Einstellungen"

        ' Same 655 by 600 size as CurSysBMP, which is created further down.
        With Me.picbox_Projektion
            .Width = 655
            .Height = 600
            .Visible = False

        End With

#End Region

#Region "Firmenspezifische Definitionen"

        ' For these two FIRM values the default screw angle is 65 instead of 60. The rows labelled
        ' t28 and t24 trade vertical positions through the temporary y, and so do txt_lTraufe and
        ' txt_A.
        If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
            Me.txt_AlfaSr.Text = "65"
            Me.PicSystemImage.BackColor = Color.White
            Me.PicSystemImage.Image = Me.picbox_V2B.Image

            Dim y As Single

            y = Me.lab_t28head.Top
            Me.lab_t28head.Top = Me.lab_t24head.Top
            Me.lab_t24head.Top = y

            Me.lab_t28symbol.Top = Me.lab_t24symbol.Top
            Me.lab_t24symbol.Top = y

            Me.lab_t28unit.Top = Me.lab_t24unit.Top
            Me.lab_t24unit.Top = y

            y = Me.lab_t28index.Top
            Me.lab_t28index.Top = Me.lab_t24index.Top
            Me.lab_t24index.Top = y

            y = Me.txt_lTraufe.Top
            Me.txt_lTraufe.Top = Me.txt_A.Top
            Me.txt_A.Top = y
        Else
            Me.txt_AlfaSr.Text = "60"
        End If

        ' Einzellage auf F abfangen
        If (Sprache.LandesKennungInput = "F") Or (Sprache.LandesKennungInput = "I") Then
            ' With French or Italian input only wind zone 0 can be chosen. Zones 1 to 4 stay
            ' disabled for the life of the form.
            Me.opt_WLZ0.Checked = True
            Me.opt_WLZ1.Enabled = False
            Me.opt_WLZ2.Enabled = False
            Me.opt_WLZ3.Enabled = False
            Me.opt_WLZ4.Enabled = False
        End If

#End Region

#Region "SCHRAUBEN DEFINIEREN"

        ' For the listed FIRM values, NachweisM01.Optimieren is switched on here. For the second
        ' group, hiding opt_Mat2GL and P_GL_OSB leaves opt_Mat1GL as the only counter-batten
        ' material, so get_EingabeParameter always takes its first material branch.
        Select Case FIRM

            Case "SOLLAVO"

                NachweisM01.Optimieren = True
                Me.txt_Projekt.Visible = False

            Case "TORDETRO", "MELLENIA", "VELRETIX"

                NachweisM01.Optimieren = True
                Me.opt_Mat2GL.Visible = False
                Me.P_GL_OSB.Visible = False

                Me.txt_Pakete.Visible = False

        End Select
#End Region

#Region "Initialisierung von Buttonfunktionen"

        ' Row t49 and txt_AlfaSr are visible only when M01_INTERN is set. The hidden text box
        ' still supplies EinSchraubWinkel_GRAD in get_EingabeParameter.
        Me.lab_t49head.Visible = M01_INTERN
        Me.lab_t49symbol.Visible = M01_INTERN
        Me.lab_t49index.Visible = M01_INTERN
        Me.lab_t49unit.Visible = M01_INTERN
        Me.txt_AlfaSr.Visible = M01_INTERN

#End Region

        ' With optimisation on, the tree view is stretched down to the top of opt51A.
        If NachweisM01.Optimieren Then

            Me.Tree_VM.Height = Me.opt51A.Top - Me.Tree_VM.Top

        End If

#Region "GroupBoxen - INITIALISIERUNG"

        Me.BackColor = GlobalBackroundColor

        ' Each group follows the same pattern: attach the handler to every RadioButton child,
        ' check the default, and write the default's name into the matching hidden text box. The
        ' name is written directly so the box is correct even when the default was already checked
        ' and no change event fires.
        For Each it As Control In grp22.Controls
            If TypeOf it Is RadioButton Then

                Dim Button As RadioButton = CType(it, RadioButton)

                AddHandler Button.CheckedChanged, AddressOf optDachform_Changed
            End If
        Next

        Me.opt24.Checked = True
        Me.txt_optDach.Text = "opt24"

        ' Four item lists, keyed "01cbox-0" to "01cbox-3", fill slots 0 to 3 of
        ' ListeStandortSituation.
        ListeStandortSituation(0) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-0")
        ListeStandortSituation(1) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-1")
        ListeStandortSituation(2) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-2")
        ListeStandortSituation(3) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-3")

        For Each it As Control In grp24.Controls
            If TypeOf it Is RadioButton Then

                Dim Button As RadioButton = CType(it, RadioButton)

                AddHandler Button.CheckedChanged, AddressOf optWLZ_Changed
            End If
        Next
        ' The default wind zone is zone 0 for French or Italian input and zone 1 otherwise,
        ' matching the buttons disabled above.
        If (Sprache.LandesKennungInput = "F") Or (Sprache.LandesKennungInput = "I") Then
            Me.opt_WLZ0.Checked = True
            Me.txt_optWLZ.Text = "opt_WLZ0"
        Else
            Me.opt_WLZ1.Checked = True
            Me.txt_optWLZ.Text = "opt_WLZ1"
        End If

        ' The three arrangement variants share one handler, which keeps txt_opt51 and the system
        ' image in step.
        AddHandler Me.opt51A.CheckedChanged, AddressOf optVar_Changed
        AddHandler Me.opt51B.CheckedChanged, AddressOf optVar_Changed
        AddHandler Me.opt51C.CheckedChanged, AddressOf optVar_Changed


        For Each it As Control In grp31.Controls
            If TypeOf it Is RadioButton Then

                Dim Button As RadioButton = CType(it, RadioButton)

                AddHandler Button.CheckedChanged, AddressOf optEigenlast_Changed
            End If
        Next
        Me.opt_g1.Checked = True
        Me.txt_optg.Text = "opt_g1"

        For Each it As Control In grp32.Controls
            If TypeOf it Is RadioButton Then

                Dim Button As RadioButton = CType(it, RadioButton)

                AddHandler Button.CheckedChanged, AddressOf optSchneelast_Changed
            End If
        Next
        Me.opt_s1.Checked = True
        Me.txt_opts.Text = "opt_s1"

        For Each it As Control In grp41.Controls
            If TypeOf it Is RadioButton Then

                Dim Button As RadioButton = CType(it, RadioButton)

                AddHandler Button.CheckedChanged, AddressOf optDaemmstoff_Changed
            End If
        Next

        Me.opt41.Checked = True
        Me.txt_opt4.Text = "opt41"

        For Each it As Control In Me.P_GL_NH.Controls
            If TypeOf it Is RadioButton Then

                Dim Button As RadioButton = CType(it, RadioButton)

                AddHandler Button.CheckedChanged, AddressOf optGL1_Changed
            End If
        Next
        Me.opt_GL11.Checked = True
        Me.txt_optGL1.Text = "opt_GL11"

        For Each it As Control In Me.P_GL_OSB.Controls
            If TypeOf it Is RadioButton Then

                Dim Button As RadioButton = CType(it, RadioButton)

                AddHandler Button.CheckedChanged, AddressOf optGL2_Changed
            End If
        Next
        Me.opt_GL21.Checked = True
        Me.txt_optGL2.Text = "opt_GL21"

        For Each it As Control In grp43.Controls
            If TypeOf it Is RadioButton Then

                Dim Button As RadioButton = CType(it, RadioButton)

                AddHandler Button.CheckedChanged, AddressOf optMatGL_Changed
            End If
        Next
        Me.opt_Mat1GL.Checked = True
        Me.txt_optGLMat.Text = "opt_Mat1GL"

#End Region

#Region "LEFT - TREEVIEW"

        ' Only the form's top-level controls are passed to DEFINE_LokalHandler.
        For Each it As Control In Me.Controls
            DEFINE_LokalHandler(it)
        Next


        ' The tree is built for the key of the current calculation module.
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Me.Tree_VM, ModulInitialisierenClass.CurCalModul.Key)

#End Region

#Region "BOTTOM - SOLUTIONPANEL"

        ' The solution panel is 270 pixels high and sits at the bottom of the client area.
        ' PicSystemImage later fills exactly the height above it (ClientSize.Height - 270).
        Me.MainPanelM01.Left = 0
        Me.MainPanelM01.Top = Me.ClientSize.Height - 270
        Me.MainPanelM01.Height = 270
        Me.MainPanelM01.Width = 765

#End Region

#Region "SOLUTION - Panels (nur für die RECHNUNG) übereinander legen"

        ' The six result panels lie on top of each other at Left 125 and start hidden. List
        ' position i holds panel i+1, which PanelButtonClick relies on when it subtracts 1 from
        ' the panel number.
        Me.ColOfPanels.Add(Me.P01)
        Me.ColOfPanels.Add(Me.P02)
        Me.ColOfPanels.Add(Me.P03)
        Me.ColOfPanels.Add(Me.P04)
        Me.ColOfPanels.Add(Me.P05)
        Me.ColOfPanels.Add(Me.P06)

        For y = 0 To Me.ColOfPanels.Count - 1
            With CType(Me.ColOfPanels.Item(y), Panel)
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next

#End Region

#Region "SOLUTION - PanelSteuerung (Reiter) definieren"

        Me.ColOfPanelButtons.Add(Me.btn_P01)
        Me.ColOfPanelButtons.Add(Me.btn_P02)
        Me.ColOfPanelButtons.Add(Me.btn_P03)
        Me.ColOfPanelButtons.Add(Me.btn_P04)
        Me.ColOfPanelButtons.Add(Me.btn_P05)
        Me.ColOfPanelButtons.Add(Me.btn_P06)

        ' The tab buttons are stacked 45 pixels apart, so the third button (i = 2) gets Top 90.
        ' Their image list depends on FIRM.
        For i = 0 To Me.ColOfPanelButtons.Count - 1
            With CType(Me.ColOfPanelButtons.Item(i), RadioButton)
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave

                Select Case FIRM
                    Case "MELLENIA"
                        .ImageList = frmMainMDI.imgList_ButtonsMELLENIA

                    Case "VELRETIX"
                        .ImageList = frmMainMDI.imgList_ButtonsVELRETIX

                    Case Else
                        .ImageList = frmMainMDI.imgList_Buttons

                End Select


                ' Tag carries the resting image index unless it is "NONE", for example Tag "4"
                ' gives ImageIndex 4. PanelButtonClick shifts this index while a button is active.
                If Not .Tag = "NONE" Then .ImageIndex = Val(.Tag)

                .Top = i * 45
                .Left = 0

            End With
        Next

        ' Simulating a click on the first tab shows panel 1 and sets CheckedButton, so the first
        ' real click has a previous button to reset.
        Me.btn_P01.PerformClick()


#End Region

#Region "ANSICHT (PicSystemImage) in Rechnung aktivieren"

        With Me.PicSystemImage
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With

#End Region

#Region "TextBoxen ausfüllen"

        Me.txt_Projekt.Text = ProjekteVerwaltenOberklasse.CurProject.ProjectName

#End Region

#Region "Bitmap-Collection definieren"


        ' BMPCollection indexes are fixed: 0 logo, 1 area image, 2 to 4 the V views, 5 the drawing
        ' surface. PanelButtonClick later replaces item 1 according to the roof shape. PrintArea
        ' draws into CurSysBMP.
        CurSysBMP = New Bitmap(655, 600)

        Me.BMPCollection.Clear()

        BMPCollection.Add(Me.LogoBMP) '0
        BMPCollection.Add(Me.picbox_BereicheSattel.Image) '1
        BMPCollection.Add(Me.picbox_V0.Image) '2
        BMPCollection.Add(Me.picbox_V1.Image) '3
        BMPCollection.Add(Me.picbox_V2.Image) '4

        BMPCollection.Add(CurSysBMP) '5

        PrintArea = Graphics.FromImage(CurSysBMP)

        ' SoluBMP takes the size of PicErgebnis's client area at load time.
        SoluBMP = New Bitmap(Me.PicErgebnis.ClientSize.Width, Me.PicErgebnis.ClientSize.Height)

        Me.PicErgebnis.Image = SoluBMP

#End Region

#Region "TechZ-Modul"

        ' For this FIRM value a legend form owned by this form is shown. It is positioned after
        ' Show, 40 pixels below the top of PicSystemImage, by adding the offsets of the parent
        ' form, this form and the picture box.
        If FIRM = "TORDETRO" Then

            Dim tmp_Frm_LegendeStump As New frm_Legend2DScrewGrafics

            Me.AddOwnedForm(tmp_Frm_LegendeStump)

            With tmp_Frm_LegendeStump
                .DBCom = DBCom
                .Sprache = Sprache
                .FIRM = FIRM

                .Show()
                .Top = Me.ParentForm.Top + Me.Top + Me.PicSystemImage.Top + 40
                .Left = Me.ParentForm.Left + Me.Left + Me.PicSystemImage.Left

            End With
        End If
#End Region

    End Sub

    ''' <summary>
    ''' The previous button is reset to system colours and the new one is highlighted. The panel
    ''' number comes from the last two characters of the button name: "btn_P05" gives "05", which
    ''' becomes 5 and shows panel index 4 while all others are hidden.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is RadioButton Then

            Dim curRadioButton As RadioButton = CType(sender, RadioButton)

            If Not IsNothing(CheckedButton) Then
                CheckedButton.BackColor = SystemColors.Control
                CheckedButton.ForeColor = SystemColors.ControlText

                ' For the two FIRM values that shift images, the active button shows image Tag-1
                ' and gets its Tag image back when it loses focus. With Tag "4" it shows 3 while
                ' active and 4 afterwards. The comparison also restores buttons whose index was
                ' never shifted.
                If Not CheckedButton.Tag = "NONE" AndAlso CheckedButton.ImageIndex <= Val(CheckedButton.Tag) Then CheckedButton.ImageIndex = Val(CheckedButton.Tag)

            End If

            curRadioButton.BackColor = ActivatedButtonColor

            Select Case FIRM
                Case "MELLENIA", "VELRETIX"
                    curRadioButton.ForeColor = Color.White

                    ' The index is lowered only when it still equals Tag, so clicking the active
                    ' button again does not lower it a second time.
                    If curRadioButton.ImageIndex = Val(curRadioButton.Tag) Then
                        curRadioButton.ImageIndex = Val(curRadioButton.Tag) - 1
                    End If
                Case Else

            End Select


            CheckedButton = curRadioButton

            CurPanelNr = Strings.Right(curRadioButton.Name, 2)

#Region "Activation - Right - SolutionPanel"

            Dim curPanel As Panel = CType(Me.ColOfPanels.Item(CurPanelNr - 1), Panel)

            curPanel.Visible = True

            For i = 0 To Me.ColOfPanels.Count - 1
                If i <> CurPanelNr - 1 Then CType(Me.ColOfPanels.Item(i), Panel).Visible = False
            Next

#End Region

#Region "(1) RECHNUNG & (2) BEMESSUNG aktualisieren"


            ' Panels 5 and 6 both need results. The input is collected and the calculation is run
            ' only while CalculationDone is False, so switching between tabs reuses the existing
            ' result until that flag is cleared.
            If CurPanelNr = 5 Then

                If Not CalculationDone Then

                    Me.Cursor = Cursors.WaitCursor

                    NachweisM01.Eingabe = get_EingabeParameter()

                    StatikM_Berechnung_Obj.Nachweis_M01_ForAllScrews(NachweisM01, ModulInitialisierenClass.CurCalModul.CurForm.Top, ModulInitialisierenClass.CurCalModul.CurForm.Left, "")

                    CalculationDone = True

                    VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Me.Tree_VM)

                    Me.Cursor = Cursors.Default

                End If

            ElseIf CurPanelNr = 6 Then

                If Not CalculationDone Then
                    Me.Cursor = Cursors.WaitCursor
                    NachweisM01.Eingabe = get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M01_ForAllScrews(NachweisM01, ModulInitialisierenClass.CurCalModul.CurForm.Top, ModulInitialisierenClass.CurCalModul.CurForm.Left, "")
                    CalculationDone = True
                    VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Me.Tree_VM)

                    Me.Cursor = Cursors.Default
                End If

                ' With pressure-resistant insulation the variant is always 0. Otherwise it is the
                ' Tag of the radio button checked in P05, forced to 1 for the listed FIRM values
                ' when optimisation is off.
                If NachweisM01.Eingabe.DaeDruckfest = True Then
                    NachweisM01.VarId = 0
                Else
                    NachweisM01.VarId = Val(RadioButtonsVerwalten.SelectedRadioButton(Me.P05).Tag)
                    If (FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX") And Not NachweisM01.Optimieren Then NachweisM01.VarId = 1
                End If


                Dim tmp_OptWLZ As Integer
                tmp_OptWLZ = Tree_VM.SelectedNode.Tag

                ' Item 1 of BMPCollection must match the roof shape before ShowSolutions and
                ' DachflaechenProjektion read the collection: saddle-roof areas for opt24,
                ' mono-pitch areas otherwise.
                If Me.opt24.Checked Then
                    Me.BMPCollection.Item(1) = Me.picbox_BereicheSattel.Image

                Else

                    Me.BMPCollection.Item(1) = Me.picbox_BereichePult.Image

                End If

                ShowSolutions()
                DachflaechenProjektion()


            End If

#End Region

            ' The two print menu items are enabled only on panel 6, the results panel.
            If CurPanelNr < 6 Then

#Region "PRINTAREA - Menus anpassen"

                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False

#End Region
            Else

#Region "PRINTAREA/FRM_DRUCKVORSCHAU - Menus anpassen"

                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True

#End Region
            End If


        End If

    End Sub

    Private Sub set_WahlSchraubenanordnung()

#Region "BESTIMMUNG OB Optimierung"

        ' This applies only to insulation that is not pressure-resistant. Variants B and C follow
        ' WahlAnordnung; with pressure-resistant insulation their enabled state is left untouched.
        If Not NachweisM01.Eingabe.DaeDruckfest Then
            If NachweisM01.WahlAnordnung Then
                Me.opt51B.Enabled = True
                Me.opt51C.Enabled = True
            Else
                Me.opt51B.Enabled = False
                Me.opt51C.Enabled = False
            End If
        End If

#End Region

    End Sub

    ''' <summary>
    ''' Text fields and snow load are read first, because the zone-0 override below reads
    ''' Berechnung.Schnee. The returned input starts from NachweisM01.Eingabe, so it keeps those
    ''' texts.
    ''' </summary>
    Private Function get_EingabeParameter() As StatikM01.StatikM01_Berechnung.StatikEingabeM01

        Call get_TextEingabeParameter()

        Call get_ParameterSchnee()

        ' In snow zone 0 the characteristic value from get_ParameterSchnee is overwritten by the
        ' typed value divided by 10,000,000, so an entry of 5000 gives sk = 0.0005.
        If NachweisM01.Berechnung.Schnee.Zone = "0" Then
            NachweisM01.Berechnung.Schnee.sk = ValSng(txt_s.Text) / 10000000.0!
        End If


        ' The fields filled in by get_TextEingabeParameter are carried over from
        ' NachweisM01.Eingabe, and the caller assigns the result back to it.
        Dim tmp_Eingabe As StatikM01.StatikM01_Berechnung.StatikEingabeM01 = NachweisM01.Eingabe

        With tmp_Eingabe

#Region "Daten einlesen und umrechnen in cm"

            .hFirst = ValSng(Me.txt_optHoehe.Text)

            ' Height bands: up to 10 gives hID 1, above 10 up to 18 gives 2, above 18 gives 3. A
            ' height of 12.5 gives hID 2.
            Select Case .hFirst
                Case Is <= 10.0!
                    .hID = 1
                Case Is <= 18.0!
                    .hID = 2
                Case Else
                    .hID = 3
            End Select

            ' The limit 1000 is inclusive: an altitude of 1000 gives HuNN1000 True, 1000.5 gives
            ' False.
            If ValSng(Me.txt_HueNN.Text) > 1000.0! Then
                .HuNN1000 = False
            Else
                .HuNN1000 = True
            End If

            ' WLZ is the Tag of the checked button in grp24. A user-defined wind pressure is
            ' passed only for zone 0; every other zone gets 0.
            .WLZ = Val(RadioButtonsVerwalten.SelectedRadioButton(Me.grp24).Tag)
            .NorddtTiefebene = IIf(Me.chk_31.Checked, True, False)


            If Me.opt_WLZ0.Checked Then
                .qWindDef = ValSng(Me.txt_qWind.Text)
            Else
                .qWindDef = 0.0!
            End If


            ' StandortID is 1-based. An empty dropdown gives 0 with empty text, and a list with no
            ' selection also gives 0 because SelectedIndex is -1.
            If dd_Standort.Items.Count = 0 Then
                .StandortID = 0
                .StandortText = ""
            Else
                .StandortID = dd_Standort.SelectedIndex + 1
                .StandortText = dd_Standort.SelectedItem
            End If

            .DN_Grad = ValSng(Me.txt_DN.Text)

            .e_Sp = ValSng(Me.txt_eSp.Text)
            ' As the region title says, values are converted to cm. A length of 4.5 becomes 450
            ' (times 100), the area is multiplied by 10,000, and thicknesses and the modulus are
            ' divided by 10.
            .L_Sp = ValSng(Me.txt_lSp.Text) * 100.0!

            ' The batten, ridge and verge lengths are always passed as zero from this form.
            .L_Gl = 0.0!
            .LFirst = 0.0!
            .LOrtgang = 0.0!

            .A_Dach = ValSng(Me.txt_A.Text) * 10000.0!

            .SattelDach = Me.opt24.Checked
            .Dachform = IIf(Me.opt24.Checked, Me.opt24.Text, Me.opt25.Text)

            .g = ValSng(Me.txt_g.Text) / 1000.0!
            .s_0 = ValSng(Me.txt_s.Text) / 1000.0!

            ' opt41 means insulation that is not pressure-resistant: modulus and Sima10 become
            ' zero and the arrangement text comes from lab_t46head. Otherwise both values are read
            ' and lab_t47head supplies the text.
            If Me.opt41.Checked Then
                .DaeDruckfest = False
                .E_Dae = 0
                .Sima10 = 0
                .SrAnordnung = Me.lab_t46head.Text
            Else
                .DaeDruckfest = True
                .E_Dae = ValSng(Me.txt_E_Dae.Text) / 10.0!
                .Sima10 = ValSng(Me.txt_Sig10.Text) / 10.0!
                .SrAnordnung = Me.lab_t47head.Text

            End If

            .d_Dae = ValSng(Me.txt_d_Dae.Text) / 10.0!
            .tUK1 = ValSng(Me.txt_t1UK.Text) / 10.0!

            .EinSchraubWinkel_GRAD = ValSng(Me.txt_AlfaSr.Text)

            ' The solid-timber branch reads both cross-section boxes and fixes MatIndexGL at 5.
            ' The OSB branch uses a fixed bGL of 20, takes hGL as the Tag of the checked thickness
            ' button divided by 10, and fixes MatIndexGL at 136.
            If opt_Mat1GL.Checked Then
                .MatGLisNH = True
                .MatName = opt_Mat1GL.Text
                .bGL = ValSng(Me.txt_hGL.Text) / 10.0!
                .hGL = ValSng(Me.txt_bGL.Text) / 10.0!

                .MatIndexGL = 5

            Else
                .MatGLisNH = False
                .MatName = opt_Mat2GL.Text
                Dim tmp_OSB As String = RadioButtonsVerwalten.SelectedRadioButton(P_GL_OSB).Tag

                .bGL = 20.0!
                .hGL = ValSng(tmp_OSB) / 10.0!

                .MatIndexGL = 136

            End If

            .MatIndexSp = 5

#End Region

        End With

        Return tmp_Eingabe

    End Function

    ''' <summary>
    ''' The header and description texts are copied into NachweisM01.Eingabe before
    ''' get_EingabeParameter takes that object as its starting point, so they reach the calculation.
    ''' </summary>
    Private Sub get_TextEingabeParameter()


        NachweisM01.Eingabe.txt1 = Me.txt_Projekt.Text
        NachweisM01.Eingabe.txt2 = Me.txt_Auftrag.Text
        NachweisM01.Eingabe.txt3 = Me.txt_Strasse.Text
        NachweisM01.Eingabe.txt4 = Me.txt_Ort.Text

        NachweisM01.Eingabe.txt5 = Me.txt_Tel.Text
        NachweisM01.Eingabe.txt6 = Me.txt_Fax.Text
        NachweisM01.Eingabe.txt7 = Me.txt_Mail.Text

        NachweisM01.Eingabe.EindeckungText = Me.txt_gText.Text
        NachweisM01.Eingabe.NameDae = Me.txt_DaeName.Text

    End Sub

    ''' <summary>
    ''' The checked arrangement's name goes into txt_opt51. The system image depends on opt41, not
    ''' on which variant is chosen, and only changes for MELLENIA.
    ''' </summary>
    Private Sub optVar_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurRadioButton As RadioButton = CType(sender, RadioButton)
        ' CheckedChanged fires for both the button being cleared and the one being checked. Only
        ' the checked one updates txt_opt51, and only when the name differs.
        If CurRadioButton.Checked = True And txt_opt51.Text <> CurRadioButton.Name Then
            txt_opt51.Text = CurRadioButton.Name
        End If

        If Me.opt41.Checked Then
            If FIRM = "MELLENIA" Then Me.PicSystemImage.Image = Me.picbox_V1B.Image
        Else
            If FIRM = "MELLENIA" Then Me.PicSystemImage.Image = Me.picbox_V2B.Image
        End If

    End Sub

    ''' <summary>
    ''' The snow input is filled from roof pitch, altitude and the selected zone, with no snow
    ''' guard. The load is then computed under DIN 1055-5 or EC1 through Cur_EC1. For SIA265 nothing
    ''' is computed, so Schnee keeps the values set here and any earlier results.
    ''' </summary>
    Private Sub get_ParameterSchnee()

        NachweisM01.Berechnung.Schnee.DF_1.ALFA_Grad = ValSng(Me.txt_DN.Text)

        NachweisM01.Berechnung.Schnee.DF_1.Schneefanggitter = False

        NachweisM01.Berechnung.Schnee.A = ValSng(Me.txt_HueNN.Text)


        ' Zone is the Tag string of the checked button in grp32. get_EingabeParameter compares it
        ' with "0" to decide whether to override sk.
        NachweisM01.Berechnung.Schnee.Zone = RadioButtonsVerwalten.SelectedRadioButton(Me.grp32).Tag

        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            StatikDIN1055.Statik_DIN1055_T5.get_Schneelast_DIN1055T5_2005(NachweisM01.Berechnung.Schnee)
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then

        Else
            Cur_EC1.get_Schneelast_EC1_2004(NachweisM01.Berechnung.Schnee)

        End If

    End Sub

#End Region

End Class

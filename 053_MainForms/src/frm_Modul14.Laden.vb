' Sets up the module form when it loads and switches between its six input and result panels. The
' Load handler arranges firm-dependent layout and fills the steel profile list from the norm
' database. It wires each radio-button group to its change handler, selects a default and writes
' that button's name into a companion text box. It then fills the material lists and the connector
' tree, builds the panel and panel-button collections, and creates the drawing bitmaps.
' PanelButtonClick shares CheckedButton, CurPanelNr, CalculationDone and the two collections with
' the rest of the class, and on panel 6 it draws into PrintArea, which Load creates.
Imports Lizenzierung
Imports StatikM14.StatikM14_Berechnung
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports ProjektDateiLesenSchreibenMitXml
Imports LastfallKombination
Imports MyDBCom
Imports VMTreeVerwalten
Imports GrafikGrundeinstellungen
Imports Ausgabe

Partial Public Class frm_Modul14
    Inherits System.Windows.Forms.Form


    Private Sub frm_Modul14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j As Integer

        ' Upper bound 2 gives three single load-case slots, indices 0 to 2.
        LastfallKombinationObj.EinzelLastfall = New StatikPropertiesLastfall(2) {}

        ' Assigns this form's table object to the main form's property of the same name, so both
        ' point to whatever this form holds at load time.
        frmMainMDI.Statik_DIN1052_Abs7_1_2_Tab4_Obj = Statik_DIN1052_Abs7_1_2_Tab4_Obj

        MyStatik_DIN_AnhangF_Obj.DBCom = DBCom
        MyStatik_DIN_AnhangF_Obj.Sprache = Sprache
        ' *****************************************
        If FIRM = "ELBETIA" Then
            ' For one FIRM value the groups are restacked: grp_Belastung_g moves to grp_LED's
            ' position, grp_Belastung_q goes below it with an 8-pixel gap, and grp45 goes below
            ' that. For example, g at Top 100 with Height 60 puts q at Top 168.
            btn_31.Visible = True
            grp_Belastung_g.Location = grp_LED.Location
            grp_Belastung_q.Top = grp_Belastung_g.Top + grp_Belastung_g.Height + 8
            grp45.Left = grp_LED.Left
            grp45.Top = grp_Belastung_q.Top + grp_Belastung_q.Height + 8
            PicLogoTordetroP4.Visible = True
            PicLogoTordetroP5.Visible = True
        Else
            btn_31.Visible = False
            grp45.Visible = False
            PicLogoTordetroP4.Visible = False
            PicLogoTordetroP5.Visible = False
        End If

        ' Both boxes are unchecked before their handlers are attached further down, so these
        ' assignments do not call chk_GTN_changed or chk_Eigenfrequenz_changed.
        chk_GTN.Checked = False
        chk_Eigenfrequenz.Checked = False

        ' *********************************
        ' Grösse der Rahmen initialisieren
        grp25.Location = grp24.Location
        ' grp25 takes grp24's position and both take grp11's size, so the two frames occupy the
        ' same rectangle.
        grp24.Size = grp11.Size
        grp25.Size = grp11.Size
        ' *********************************
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            ' txt_aGrp1 stays enabled only when the current timber norm identifier equals this
            ' exact string.
            txt_aGrp1.Enabled = False
        End If

        ' Reads steel profiles of group 11, ordered by height h. When the table is empty the list
        ' keeps no selection.
        Dim DT As DataTable = DBCommands.getDataTableFromDB("SELECT * FROM Tab_StahlbauProfile WHERE ProfilGrpID=11 ORDER BY h", DBCom.ConNormDB)
        For Each DR As DataRow In DT.Rows
            dd_ProfilStahl.Items.Add(DR.Item("ProfilName"))
        Next
        If DT.Rows.Count > 0 Then dd_ProfilStahl.SelectedIndex = 0

        ' **** spezifische ini
        BackColor = GlobalBackroundColor
        ' ***************************************************************************
        Dim ctrl As Control
        ' Each radio button in the group gets the shared handler before the default is checked, so
        ' checking opt_NKL1 can already reach optNKL_Changed. txt_NKL records the checked button's
        ' name. The same attach, check and record pattern repeats for every group below.
        For Each ctrl In grp_NKL.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim Rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler Rb.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next

        opt_NKL1.Checked = True
        txt_NKL.Text = "opt_NKL1"
        ' *********************
        For Each ctrl In grp_LED.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim Rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler Rb.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"


        ' Part 2.1
        For Each ctrl In grp21.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim Rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler Rb.CheckedChanged, AddressOf VerstaerkungsAnordnung_Changed
            End If
        Next
        opt21A.Checked = True
        txt_nVerstaerkung.Text = "opt21A"
        ' Part 2.2
        For Each ctrl In grp22.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim Rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler Rb.CheckedChanged, AddressOf VerstaerkungsMaterial_Changed
            End If
        Next
        opt22A.Checked = True
        txt_MatVerstaerkung.Text = "opt22A"

        ' Part 2.3
        For Each ctrl In grp23.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim Rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler Rb.CheckedChanged, AddressOf VarianteStahlQuerschnitt_Changed
            End If
        Next
        opt23A.Checked = True
        txt_VarStahlQuerschnitt.Text = "opt23A"
        ' Part 2.4
        For Each ctrl In grp25.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim Rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler Rb.CheckedChanged, AddressOf StahlGuete_Changed
            End If
        Next
        opt24A.Checked = True
        txt_StahlGuete.Text = "opt24A"
        ' Part 3.1
        For Each ctrl In grp31.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim Rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler Rb.CheckedChanged, AddressOf WahlVerbindungsmittel_Changed
            End If
        Next
        opt31E.Checked = True
        txt_VM.Text = "opt31E"
        ' Part 3.2
        For Each ctrl In grp32.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim Rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler Rb.CheckedChanged, AddressOf AnordnungVM_Changed
            End If
        Next
        opt32A.Checked = True
        txt_VMAnordnung.Text = "opt32A"
        ' Part 3.4
        For Each ctrl In grp34.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim Rb As RadioButton = DirectCast(ctrl, RadioButton)
                AddHandler Rb.CheckedChanged, AddressOf EinbringrichtungVM_Changed
            End If
        Next
        opt33A.Checked = True
        txt_Richtung.Text = "opt33A"


        AddHandler chk_GTN.CheckedChanged, AddressOf chk_GTN_changed
        AddHandler chk_Eigenfrequenz.CheckedChanged, AddressOf chk_Eigenfrequenz_changed


        ' These handlers are attached whether or not btn_31 is visible.
        AddHandler btn_31.Click, AddressOf btnKLED_Click
        AddHandler btn_31.TextChanged, AddressOf btnKLED_TextChanged
        AddHandler dd_KERTO.SelectedIndexChanged, AddressOf KertoBreite_Selected
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        ' The selection handlers for these lists are already attached, so a selection change made
        ' while filling them reaches MatBauteil_Selected.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul14-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul14-2")

        For Each ctrl In Controls
            ' Runs DEFINE_LokalHandler on each control in the form's own Controls collection.
            DEFINE_LokalHandler(ctrl)
        Next

        ' **** Treeview initialisieren
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)

        ' **** Legende initialisieren
        MainPanelM14.Left = 0
        ' The panel fills the bottom 270 pixels, and PicSystemImage below takes the height above
        ' it. For example, a client height of 720 gives the panel Top 450 and the picture Height
        ' 450.
        MainPanelM14.Top = ClientSize.Height - 270
        MainPanelM14.Height = 270
        MainPanelM14.Width = 765

        ' The order matters: index i holds panel number i+1, which PanelButtonClick looks up as
        ' CurPanelNr - 1.
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ColOfPanels.Add(P06)
        Dim MyPanel As Panel
        For i = 0 To ColOfPanels.Count - 1
            MyPanel = ColOfPanels(i)
            With MyPanel
                ' All panels share one spot, 125 pixels right of the button column, and start
                ' hidden.
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next


        ' Button order matches panel order. Buttons are stacked 45 pixels apart, so index 3 lands
        ' at Top 135.
        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)
        ColOfPanelButtons.Add(btn_P06)
        Dim MyRBTN As RadioButton
        For j = 0 To ColOfPanelButtons.Count - 1
            MyRBTN = ColOfPanelButtons(j)
            With MyRBTN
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
                ' Tag holds the button's base image index unless it is "NONE".
                If Not .Tag = "NONE" Then .ImageIndex = Val(.Tag)
                .Top = j * 45
                .Left = 0
            End With
        Next
        ' Selects panel 1 through PanelButtonClick. This runs before the bitmaps exist, which
        ' works because only panel 6 draws.
        btn_P01.PerformClick()

        ' **** Bild initialisieren
        With PicSystemImage
            .Left = 0
            .Width = ClientSize.Width
            .Top = 0
            .Height = ClientSize.Height - 270
        End With

        ' **** ZeichenADR setzen
        CurSysBMP = New Bitmap(800, 450)
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = GraphicsUnit.Point


        ' Sized from PicErgebnis's client area at load time.
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP

        If FIRM = "TORDETRO" Or FIRM = "ELBETIA" Then
            ' For two FIRM values the legend form's visibility follows the main form's Legende
            ' button state.
            frmMainMDI.MainLegendForm.Visible = frmMainMDI.Legende.Pushed
            frmMainMDI.MainLegendForm.BringToFront()
        End If


    End Sub


    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim MyPanel As Panel
        Dim CurButton As RadioButton
        ' Senders that are not radio buttons are ignored.
        If Not TypeOf sender Is RadioButton Then Exit Sub
        CurButton = sender

        ' Restores the previously active button's colours. If its image index is at most its Tag
        ' value, it goes back to that value, undoing the one-step shift made below.
        If Not IsNothing(CheckedButton) Then
            CheckedButton.BackColor = SystemColors.Control
            CheckedButton.ForeColor = SystemColors.ControlText
            If Not CheckedButton.Tag = "NONE" AndAlso CheckedButton.ImageIndex <= Val(CheckedButton.Tag) Then CheckedButton.ImageIndex = Val(CheckedButton.Tag)
        End If
        CurButton.BackColor = ActivatedButtonColor
        ' For two FIRM values the active button shows white text and the image one index before
        ' its base. With Tag "4", index 4 becomes 3 and later returns to 4.
        If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
            CurButton.ForeColor = Color.White
            If CurButton.ImageIndex = Val(CurButton.Tag) Then CurButton.ImageIndex = Val(CurButton.Tag) - 1
        End If

        CheckedButton = CurButton

        ' The panel number comes from the last two characters of the button name: btn_P05 gives
        ' "05", which converts to 5 and selects ColOfPanels(4). Button names must therefore end in
        ' two digits.
        CurPanelNr = Microsoft.VisualBasic.Right(CurButton.Name, 2)

        Dim TmpPanel As Panel
        TmpPanel = ColOfPanels(CurPanelNr - 1)
        TmpPanel.Visible = True

        ' Hides every panel except the one just shown.
        For i = 0 To ColOfPanels.Count - 1
            If Not i = (CurPanelNr - 1) Then
                MyPanel = ColOfPanels(i)
                MyPanel.Visible = False
            End If
        Next


        ' The verification runs only once, on the first visit to panel 5 or 6. Input read by
        ' get_EingabeParameter is not read again while CalculationDone stays True.
        If CurPanelNr = 5 Then
            ' ********************************
            ' Nachweis und Hauptprogramm
            If Not CalculationDone Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                get_EingabeParameter()
                StatikM_Berechnung_Obj.Nachweis_M14_ForAllScrews(NachweisM14)
                CalculationDone = True
                Call VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End If
            ' ********************************
        ElseIf CurPanelNr = 6 Then
            ' Grafik anzeigen
            If Not CalculationDone Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                get_EingabeParameter()
                StatikM_Berechnung_Obj.Nachweis_M14_ForAllScrews(NachweisM14)
                CalculationDone = True
                Call VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End If
            Dim CurM14_Obj_ID As Integer
            Dim CurNode As TreeNode = Tree_VM.SelectedNode
            ' The object drawn is chosen by the Tag of the node currently selected in Tree_VM.
            CurM14_Obj_ID = CurNode.Tag
            ' ****************************
            ' Grafik ausgeben
            Call GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
            Call AusgabeTabulator.InitialisierePrinterPicDisplay(CurSysBMP)

            PrintArea.Clear(Color.White)
            Call StatikM_Grafik_Obj.PaintGraphikM14(PrintArea, NachweisM14, NameOfCurTBox, True, True, CurM14_Obj_ID, True)
            ShowSolutions()
        End If

        ' Menu items 0401 and 0402 are enabled only while panel 6 is shown.
        If CurPanelNr < 6 Then
            frmMainMDI.MenuItem_0401.Enabled = False
            frmMainMDI.MenuItem_0402.Enabled = False
        Else
            frmMainMDI.MenuItem_0401.Enabled = True
            frmMainMDI.MenuItem_0402.Enabled = True
        End If

    End Sub


End Class

' Drives an input form for a timber screw connection with five collapsible input panels. Load
' wires radio buttons, comboboxes and custom text boxes to handlers, builds the calculation
' object, the fastener tree and the drawing bitmaps, then opens panel 1. Radio handlers store the
' chosen option's name in hidden text boxes, and the combobox handlers store selected indexes.
' Opening panel 4 or 5 runs get_EingabeParameter, then the proof for all screws, then a tree
' refresh, once while CalculationDone is False. Panel 5 also draws the screw selected in Tree_VM.
Imports MyControls
Imports SteuerelementeVerwalten

Partial Public Class frm_Modul13_SOLLAVO
    Inherits System.Windows.Forms.Form

    'Inputbereich

    Private Sub frm_Modul13_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Int32

        M13_GrafikObj = New StatikM13.StatikM13_GrafikIso("SOLLAVO")
        If FIRM = "TORDETRO" Then

        ElseIf FIRM = "SOLLAVO" Then

        End If

        Me.BackColor = GlobalBackroundColor


        ' Hands this form's table object to the main MDI form, so both refer to what the local
        ' field holds at load time.
        frmMainMDI.Statik_DIN1052_Abs7_1_2_Tab4_Obj = Statik_DIN1052_Abs7_1_2_Tab4_Obj

        Dim ctr As Windows.Forms.Control
        Dim Bt01 As Windows.Forms.Button
        Dim pnl01 As Windows.Forms.Panel
        Dim Item As Windows.Forms.Control
        Dim rdbutton As Windows.Forms.RadioButton

        '########################################################################################
        '########################################################################################
        '# Radiobuttons verwalten
        '########################################################################################
        '########################################################################################
        'OptionButtons verbinden  - so kann mittels Eigenschaft --  Optionstaste( Checke ) --Tag entweder 0-- nicht ausgewählt  oder 1 - ausgewählt 
        'diese Eigenschaft abgefragt werden - siehe Arbeitsweise der Textboxen
        For Each ctr In grp_NKL.Controls
            ' Every radio button in the group shares one handler, which records the checked
            ' button's name in txt_NKL; the other groups below follow the same pattern.
            If TypeOf ctr Is RadioButton Then
                rdbutton = ctr
                AddHandler rdbutton.CheckedChanged, AddressOf optNKL_Changed

            End If
        Next
        ' The handler is attached before Checked is set, so a change here is already recorded. The
        ' explicit text assignment also covers a button that was already checked, which raises no
        ' CheckedChanged.
        opt_NKL1.Checked = True
        txt_NKL.Text = "opt_NKL1"
        ' add handler for All radio buttons in grp_LED area
        For Each ctr In grp_LED.Controls
            If TypeOf ctr Is RadioButton Then
                rdbutton = ctr
                AddHandler rdbutton.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"

        'Varianten bei Eingabe 2.1  - EinschraubTiefe
        For Each ctr In grp21.Controls
            If TypeOf ctr Is RadioButton Then
                rdbutton = ctr
                AddHandler rdbutton.CheckedChanged, AddressOf VarianteEinschraubTiefe_Changed
            End If
        Next
        opt21A.Checked = True
        txt_sSrVar.Text = "opt21A"


        'Varianten bei Eingabe 2.2  - EinschraubWinkel
        For Each ctr In grp22.Controls
            If TypeOf ctr Is RadioButton Then
                rdbutton = ctr
                AddHandler rdbutton.CheckedChanged, AddressOf VarianteEinschraubWinkel_Changed
            End If
        Next
        opt22A.Checked = True
        txt_AlfaSrVar.Text = "opt22A"

        'Varianten bei Eingabe 2.3  - VM-Abstand
        For Each ctr In grp23.Controls
            If TypeOf ctr Is RadioButton Then
                rdbutton = ctr
                AddHandler rdbutton.CheckedChanged, AddressOf VarianteVMAbstand_Changed
            End If
        Next
        opt23A.Checked = True
        txt_eSrVar.Text = "opt23A"


        'Varianten bei Eingabe 3.1  - Bemessungsvarianten
        For Each ctr In grp31.Controls
            If TypeOf ctr Is RadioButton Then
                rdbutton = ctr
                AddHandler rdbutton.CheckedChanged, AddressOf BemessungsVariante_Changed
            End If
        Next
        opt31A.Checked = True
        txt_BemVar.Text = "opt31A"


        ' Radiobutons Verwalten - Ende

        '######################################################
        'Textboxverwaltung
        '######################################################

        AddHandler btn_31.Click, AddressOf btnKLED_Click
        ' Both buttons share the same click and text handlers, which tell them apart by sender.
        AddHandler btn_32.Click, AddressOf btnKLED_Click

        AddHandler btn_31.TextChanged, AddressOf btnKLED_TextChanged
        AddHandler btn_32.TextChanged, AddressOf btnKLED_TextChanged

        '##########################################################################################

        '##############################################################


        'comboboxenveraltung - Material
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        ' Both material boxes share MatBauteil_Selected. It is attached before the lists are
        ' filled below, so any selection made while filling already refills the matching FKL list.
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected


        'comboboxenveraltung - FKL
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        'Grundinitialisierung des Materials
        'in MaterialVerwObj wird in "Modul13" Material geladen  - Nur Material, Festigkeit der Schrauben werden später festgelegt
        MaterialVerwObj.ListeMaterialItialisieren(Me.dd_MatBauteil1, "Modul13-1")
        MaterialVerwObj.ListeMaterialItialisieren(Me.dd_MatBauteil2, "Modul13-2")

        'Handler  für alle MyTextboxe zuweisen
        For Each Item In Me.Controls
            ' Only top-level controls are passed here; DEFINE_LokalHandler walks nested containers
            ' itself. Calling it a second time would attach every handler twice and add each box
            ' twice to ColOfMyControlInM13.
            DEFINE_LokalHandler(Item)
        Next

        'Objekt für Berechnungen initialisieren
        M13_Object = New StatikM13.StatikM13_BerechnungIso("SOLLAVO",
                                                           frmMainMDI.Sprache.LandesKennungInput,
                                                           frmMainMDI.Sprache.LandesKennungOutput,
                                                           "D",
                                                           NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER,
                                                           NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5,
                                                           NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS,
                                                           NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)

        ' The tree and the panel buttons below share the main form's image list, so ImageIndex
        ' values refer to the same pictures.
        Tree_VM.ImageList = frmMainMDI.imgList_TreeViewVM

        ' Must follow the creation of M13_Object, because the tree is built from its connector
        ' list.
        MyTreeViewManagement = New VMTreeVerwalten.FastenerTreeViewManagement(Tree_VM, M13_Object.MyConnectorList)


        ''###############################################################################
        ''Panelsauswahlbuttons initialisieren
        ''###############################################################################
        'Panels verwalten
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)

        ' Stacks the panels 25 pixels apart (Top 5, 30, 55, 80, 105). Tag 0 marks a panel as being
        ' in its upper position; PanelButtonClick uses Tag 1 for panels moved down.
        For i = 0 To Me.ColOfPanels.Count - 1

            pnl01 = ColOfPanels(i)

            With pnl01
                .Top = 5 + 25 * i
                .Left = 5
                .Tag = 0

            End With


        Next


        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)

        For i = 0 To Me.ColOfPanelButtons.Count - 1

            Bt01 = ColOfPanelButtons(i)

            With Bt01
                ' All five buttons share PanelButtonClick, which takes the panel number from the
                ' last two characters of the button name.
                AddHandler .Click, AddressOf PanelButtonClick
                .ImageList = frmMainMDI.imgList_TreeViewVM
                .ImageIndex = 0

            End With


        Next


        ' Runs only after panels and buttons are set up: opens panel 1 by moving panels 2 to 5
        ' down, and disables the two main-menu items.
        btn_P01.PerformClick()

        'system image vorbereiten 
        PicSystemImage.Left = 5
        ' Top 405 is the fixed offset that frm_Modul13_Resize subtracts when it sizes the
        ' picture's height.
        PicSystemImage.Top = 405


        'eTopcurrentBMP
        CurSysBMP = New Bitmap(800, 450)

        BMPCollection.Clear()
        ' The collection is cleared first, so CurSysBMP is its only entry after loading.
        BMPCollection.Add(CurSysBMP)

        'graphikarea für Elementzeichnung übergeben
        PrintArea = Graphics.FromImage(CurSysBMP)
        ' Everything drawn through PrintArea lands in CurSysBMP, measured in points rather than
        ' pixels.
        PrintArea.PageUnit = GraphicsUnit.Point ' Dokumentenunit ist so eingestellt


        'Ergebnisbild initialisieren 
        SoluBMP = New Bitmap(Me.PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        ' The result bitmap matches the client size of PicErgebnis at load time; it is not resized
        ' here.
        PicErgebnis.Image = SoluBMP

    End Sub

    ''' <summary>
    ''' Opens one panel by sliding panels in 54 steps of 5 pixels (270 pixels). Panels up to the
    ''' chosen number move up if shifted, later panels move down if not. Example: from the state
    ''' after load, clicking btn_P04 moves panels 2, 3 and 4 up and leaves panel 5 down. Panels 4
    ''' and 5 then run the calculation if CalculationDone is False.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Bt01 As Windows.Forms.Button
        Dim pnl01 As Windows.Forms.Panel

        Dim i, k As Int32

        If TypeOf sender Is Windows.Forms.Button Then
            Bt01 = sender
            ' "btn_P03" gives "03", which compares as 3 against the loop index and the panel
            ' numbers below.
            CurPanelNr = Strings.Right(Bt01.Name, 2)

            For k = 1 To 54


                For i = 1 To ColOfPanels.Count
                    'Je Nach Panel verschiieben -
                    If i <= CurPanelNr Then 'PanelSichtbar )
                        pnl01 = ColOfPanels(i - 1)
                        'Wenn das Panel versteckt ist
                        If Not (pnl01.Tag = 0) Then
                            'Versteckte Panels nach oben verschieben
                            pnl01.Top = pnl01.Top - 5
                            ' Tag changes only on the last step, so the tests in earlier steps
                            ' still see the panel's starting state and move it all 54 times.
                            If k = 54 Then
                                pnl01.Tag = 0
                            End If
                        End If
                    Else
                        pnl01 = ColOfPanels(i - 1)
                        'Wenn das Panel nicht versteckt ist
                        If pnl01.Tag = 0 Then
                            'alle Minipanels unterhalb des aktiven Panels verschieben

                            pnl01.Top = pnl01.Top + 5

                            If k = 54 Then
                                pnl01.Tag = 1
                            End If

                        End If

                    End If
                Next

            Next

            ' Panels 4 and 5 repeat the same sequence: read inputs, run the proof for all screws,
            ' rebuild the tree from the connector list. The result is not recomputed while
            ' CalculationDone stays True.
            If CurPanelNr = 4 Then
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor
                    'Eingabeparameter auslesen
                    get_EingabeParameter()
                    'nachweis durchführen
                    M13_Object.Nachweis_M13_ForAllScrews()


                    MyTreeViewManagement.SetConnectorList(Tree_VM, M13_Object.MyConnectorList)


                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If
            ElseIf CurPanelNr = 5 Then

                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor

                    get_EingabeParameter()

                    M13_Object.Nachweis_M13_ForAllScrews()


                    MyTreeViewManagement.SetConnectorList(Tree_VM, M13_Object.MyConnectorList)

                    CalculationDone = True

                    Me.Cursor = Cursors.Default
                End If

                'Abhängig von der ausgewählten Schraube 
                ' Without a selected node nothing is drawn.
                If Tree_VM.SelectedNode IsNot Nothing Then
                    ' The node's Tag indexes the tree manager's NodeList, whose FastenerListID
                    ' picks the screw that is drawn.
                    Dim ID As Integer = MyTreeViewManagement.NodeList(Tree_VM.SelectedNode.Tag).FastenerListID

                    GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)

                    Ausgabe.AusgabeTabulator.InitialisierePrinterPicDisplay(CurSysBMP)
                    PrintArea.Clear(Color.White)
                    ' NameOfCurTBox, set when a text box is entered, is passed so the drawing can
                    ' depend on the box being edited.
                    M13_GrafikObj.PaintGraphikM13(PrintArea, M13_Object, NameOfCurTBox, True, True, ID, True, False)
                    ShowSolutions()
                End If

            End If

            ' The two main-menu items are enabled only while panel 5 is open.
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
    ''' Copies the form's inputs into M13_Object before each proof. Val reads only a leading number
    ''' with a period as decimal separator, so "2,5" gives 2 and empty or non-numeric text gives 0.
    ''' It expects an item selected in each material and FKL combobox.
    ''' </summary>
    Private Sub get_EingabeParameter()

        'Querschitsdicke für gesamtes System festlegen 
        M13_Object.TimberElementSub.Querschnittswerte.b = CSng(Val(Me.txt_bT1.Text()))
        M13_Object.TimberElementSub.Querschnittswerte.h = CSng(Val(Me.txt_hT1.Text()))
        ' The fastener thickness of each element is taken from its height box, the same value as
        ' h.
        M13_Object.TimberElementSub.Querschnittswerte.t_Fastener = CSng(Val(Me.txt_hT1.Text()))

        M13_Object.TimberElementTop.Querschnittswerte.b = CSng(Val(Me.txt_bT2.Text()))
        M13_Object.TimberElementTop.Querschnittswerte.h = CSng(Val(Me.txt_hT2.Text()))
        M13_Object.TimberElementTop.Querschnittswerte.t_Fastener = CSng(Val(Me.txt_hT2.Text()))


        'Holzdaten für untere Schraube zuweisen 
        M13_Object.MatKeyTimberElementSub = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil1.SelectedItem).Index
        ' The material key is looked up from the selected item, while the FKL key comes from the
        ' index in the list belonging to element 1; element 2 uses Liste2FKL.
        M13_Object.FKLKeyTimberElementSub = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index

        M13_Object.TimberElementSub.Predrilled = False

        'Holzdaten für obere Schraube zuweisen 
        M13_Object.MatKeyTimberElementTop = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil2.SelectedItem).Index
        M13_Object.FKLKeyTimberElementTop = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index

        M13_Object.TimberElementTop.Predrilled = False


        'Keine Zwischenschicht vorhanden.
        M13_Object.TimberElementLayer.Querschnittswerte.h = 0.0F
        ' The interlayer gets zero height and zero fastener thickness; its material and FKL keys
        ' are fixed values.
        M13_Object.TimberElementLayer.Querschnittswerte.t_Fastener = 0.0F
        M13_Object.TimberElementLayer.Predrilled = False
        M13_Object.MatKeyTimberElementLayer = 0
        M13_Object.FKLKeyTimberElementLayer = 5

        M13_Object.TimberElementSub.Predrilled = False

        ' txt_NKL holds the name of the checked NKL option; the control with that name supplies
        ' the class ID from its Tag and the display text.
        Dim ctr_CurrentNKL As Control = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(Me, Me.txt_NKL.Text)

        M13_Object.NKL_ID = ctr_CurrentNKL.Tag
        M13_Object.NKL_Text = ctr_CurrentNKL.Text

        'Einlesen äußerer Lastannahmen 
        M13_Object.ExternalLoads(0) = Val(Me.txt_g.Text()) / 100
        M13_Object.StandardLoadEffectsIndexList(0) = 201


        M13_Object.ExternalLoads(1) = Val(Me.txt_q1.Text()) / 100
        M13_Object.ExternalLoads(2) = Val(Me.txt_q2.Text()) / 100

        M13_Object.TopToBottom = True

        'Einlesen Systemeigene Eingabeparameter

        'Schraubenausrichtung
        If Me.opt22A.Checked = True Then
            ' The angle comes from opt22A alone, 45 or otherwise 90, not from the text in
            ' txt_AlfaSr.
            M13_Object.AngleGRAD_Fasterner = 45
        Else
            M13_Object.AngleGRAD_Fasterner = 90
        End If

        ' Einschraubtiefe obere SRs
        If Me.opt21A.Checked = True Then
            ' The three depth options map to positions 0, 1 and 2; sFastener is reset to 0
            ' regardless, and txt_sSr is not read here.
            M13_Object.FastenerPosition = 0
        ElseIf Me.opt21B.Checked = True Then
            M13_Object.FastenerPosition = 1
        Else
            M13_Object.FastenerPosition = 2
        End If

        M13_Object.sFastener = 0.0F

        'optionen bei verbindungsmitteldistanz
        If Me.opt23A.Checked = True Then

            ' With opt23A the distance is 0; any other option reads txt_eSr.
            M13_Object.e0_VM = 0.0F
        Else
            M13_Object.e0_VM = CSng(Val(Me.txt_eSr.Text()))

        End If

        ' Bemessungssituation Variante 3.1 Bemessungsparameter Md, Vd , Nd extrahieren
        If Me.opt31A.Checked = True Then

            M13_Object.Var_Bem = 0
        ElseIf Me.opt31B.Checked = True Then
            M13_Object.Var_Bem = 1
        Else

            M13_Object.Var_Bem = 2
        End If
        ' The system length is multiplied by 100, e.g. "4" becomes 400.
        M13_Object.L_Sys = CSng(Val(Me.txt_LSys.Text()) * 100)


    End Sub

    'alle Befehle für eine grafische Darstellung sowie Ergebnisanzeige

    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim rdb0 As Windows.Forms.RadioButton

        'JEDE OPTION SCHREIBT IHREN NamenInTEXTBOX_Verbindungstyp ( ein) oder AUS . 
        If TypeOf sender Is Windows.Forms.RadioButton Then

            rdb0 = sender

            ' CheckedChanged fires for both the button being cleared and the one being set; only
            ' the checked one writes its name, so txt_NKL always names the current choice.
            If rdb0.Checked = True And Not (txt_NKL.Text = rdb0.Name) Then
                txt_NKL.Text = rdb0.Name
            End If

            RadioButtonsVerwalten.RadioButtonCheckedChanced(rdb0)

        End If

    End Sub
    'Schriebt  den Namen der Option in eine Textbox 
    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim rdb0 As Windows.Forms.RadioButton

        'JEDE OPTION SCHREIBT IHREN NamenInTEXTBOX_LastEinzugsBreite (ein) oder AUS . 
        If TypeOf sender Is Windows.Forms.RadioButton Then

            rdb0 = sender

            If rdb0.Checked = True And Not (txt_LED.Text = rdb0.Name) Then
                txt_LED.Text = rdb0.Name
            End If

            RadioButtonsVerwalten.RadioButtonCheckedChanced(rdb0)

        End If

    End Sub
    'Schriebt  den Namen der Option in eine Textbox 
    Private Sub VarianteEinschraubTiefe_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim rdb0 As Windows.Forms.RadioButton

        'JEDE OPTION SCHREIBT IHREN NamenInTEXTBOX_Einschraubtiefe( ein) oder AUS . 
        If TypeOf sender Is Windows.Forms.RadioButton Then

            rdb0 = sender

            ' Records the chosen depth variant. After the shared radio handling it locks or
            ' unlocks txt_sSr and repaints the system image.
            If rdb0.Checked = True And Not (txt_sSrVar.Text = rdb0.Name) Then

                txt_sSrVar.Text = rdb0.Name
            End If

            RadioButtonsVerwalten.RadioButtonCheckedChanced(rdb0)


            ' Only opt21C unlocks txt_sSr for a custom depth. Every other option locks
            ' txt_sSr.
            If opt21C.Checked = True Then

                txt_sSr.Enabled = True

            Else

                txt_sSr.Enabled = False


            End If
            PicSystemImage.Invalidate()

        End If
    End Sub
    'Schriebt  den Namen der Option in eine Textbox 
    Private Sub VarianteEinschraubWinkel_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim rdb0 As Windows.Forms.RadioButton

        'JEDE OPTION SCHREIBT IHREN NamenInTEXTBOX_Einschraubwinkel( ein) oder AUS . 
        If TypeOf sender Is Windows.Forms.RadioButton Then

            rdb0 = sender

            If rdb0.Checked = True And Not (txt_AlfaSrVar.Text = rdb0.Name) Then

                txt_AlfaSrVar.Text = rdb0.Name
            End If

            RadioButtonsVerwalten.RadioButtonCheckedChanced(rdb0)

            'Variable Textbox auf nicht eingebare setzen - Einsctrauben
            txt_AlfaSr.Enabled = False
            ' Each angle option carries its display value in Tag, which is copied into the locked
            ' box.
            txt_AlfaSr.Text = rdb0.Tag

            PicSystemImage.Invalidate()

        End If
    End Sub

    Private Sub VarianteVMAbstand_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim rdb0 As Windows.Forms.RadioButton

        'JEDE OPTION SCHREIBT IHREN NamenInTEXTBOX_VMAbstand( ein) oder AUS . 
        If TypeOf sender Is Windows.Forms.RadioButton Then

            rdb0 = sender

            If rdb0.Checked = True And Not (txt_eSrVar.Text = rdb0.Name) Then

                txt_eSrVar.Text = rdb0.Name
            End If

            RadioButtonsVerwalten.RadioButtonCheckedChanced(rdb0)

        End If
    End Sub
    ''' <summary>
    ''' Switches between three input modes. opt31A shows panel31A, requires g, q1 and LSys, and
    ''' disables and clears Md, Vd, nd and L_ef. opt31B clears g, q1 and LSys and requires Md, Vd,
    ''' nd and L_ef. The third option also clears Md, Vd and nd, leaving only L_ef required.
    ''' </summary>
    Private Sub BemessungsVariante_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim rdb0 As Windows.Forms.RadioButton
        Dim CheckNomVar, CheckQ, CheckSys As Boolean

        'JEDE OPTION SCHREIBT IHREN NamenInTEXTBOX_Bemessungsvariante( ein) oder AUS . 
        If TypeOf sender Is Windows.Forms.RadioButton Then

            rdb0 = sender

            If rdb0.Checked = True And Not (txt_BemVar.Text = rdb0.Name) Then

                txt_BemVar.Text = rdb0.Name
            End If

            RadioButtonsVerwalten.RadioButtonCheckedChanced(rdb0)

            'Bedingung bei opt31A
            If Me.opt31A.Checked = True Then

                Me.panel31A.Visible = True
                Me.panel31B.Visible = False


                CheckNomVar = True
                CheckQ = False
                CheckSys = False

                txt_Md.Text = ""
                txt_Vd.Text = ""
                txt_nd.Text = ""
                txt_L_ef.Text = ""

            Else

                txt_g.Text = ""
                txt_q1.Text = ""
                txt_LSys.Text = ""

                Me.panel31A.Visible = False
                Me.panel31B.Visible = True

                'Bedingung bei opt31B
                If Me.opt31B.Checked = True Then

                    CheckNomVar = False
                    CheckQ = True
                    CheckSys = True

                Else
                    txt_Md.Text = ""
                    txt_Vd.Text = ""
                    txt_nd.Text = ""
                    CheckNomVar = False
                    CheckQ = False
                    CheckSys = True
                End If

            End If

            ' Each MustInput change is followed by a check so the error marker shown for that box
            ' matches its new state right away.
            txt_g.MustInput = CheckNomVar
            Check_CurrentTextBox(txt_g)
            txt_q1.MustInput = CheckNomVar
            Check_CurrentTextBox(txt_q1)


            txt_LSys.MustInput = CheckNomVar
            Check_CurrentTextBox(txt_LSys)

            ' Md, Vd and nd are enabled only in the opt31B mode, the one mode where they are
            ' required.
            txt_Md.Enabled = CheckQ
            txt_Md.MustInput = CheckQ
            Check_CurrentTextBox(txt_Md)
            txt_Vd.Enabled = CheckQ
            txt_Vd.MustInput = CheckQ
            Check_CurrentTextBox(txt_Vd)
            txt_nd.Enabled = CheckQ
            txt_nd.MustInput = CheckQ
            Check_CurrentTextBox(txt_nd)


            txt_L_ef.MustInput = CheckSys
            Check_CurrentTextBox(txt_L_ef)


            'Fehlerpositionen bestimmen -
            continueCheck(3)
            PicSystemImage.Invalidate()

        End If


    End Sub
    ''' <summary>
    ''' Runs the box check first and reads ErrorNr only afterwards, so the main form's error
    ''' provider shows this check's result.
    ''' </summary>
    Private Sub Check_CurrentTextBox(ByVal TBox As MyControls.MyTextBox)
        'Textboxüberprüfung und Error Provider , Meldungen ausgeben

        TextBoxVerwaltungObj.Check_InputTextBox(TBox)
        frmMainMDI.SET_ErrorProvider(TBox, TBox.ErrorNr)

    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first and attaches enter, change and leave handlers to every
    ''' MyTextBox at any depth. A non-zero Count is read as True, so only containers are searched.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Windows.Forms.Control)

        Dim TBox As MyTextBox
        Dim Item As Windows.Forms.Control
        'Alle Container durchlaufen
        If CurControl.Controls.Count() Then
            For Each Item In CurControl.Controls
                DEFINE_LokalHandler(Item)
            Next
        End If

        'wenn der Iternal Container ein MyTextbox ist 
        If TypeOf CurControl Is MyTextBox Then
            TBox = CurControl
            AddHandler TBox.Enter, AddressOf TBoxM13Enter
            AddHandler TBox.TextChanged, AddressOf TBoxM13TextChanged
            AddHandler TBox.Leave, AddressOf TBoxM13Leave
            'Eigene Textboxen verlangen nach Input 
            ColOfMyControlInM13.Add(TBox)

        End If


    End Sub


    ''' <summary>
    ''' Refills the FKL list of the matching element for the chosen material and stores the selected
    ''' index as text, e.g. the third entry gives "2". Any combobox not named dd_MatBauteil1 is
    ''' treated as element 2.
    ''' </summary>
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        'Diese Routine initialisiert die Festigkeitsklassen zum gewählten Material des Bauteils

        Dim CurCBOX As Windows.Forms.ComboBox

        If TypeOf sender Is Windows.Forms.ComboBox Then

            CurCBOX = sender

            If CurCBOX.Name = "dd_MatBauteil1" Then

                ' The last argument (1 or 2) tells the material manager which element's FKL list
                ' is being filled.
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CurCBOX.SelectedItem), 1)


                txt_MatBauteil1.Text = CurCBOX.SelectedIndex
            Else
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CurCBOX.SelectedItem), 2)

                txt_MatBauteil2.Text = CurCBOX.SelectedIndex
            End If

        End If


    End Sub
    ''' <summary>
    ''' Only stores the selected FKL index as text; get_EingabeParameter reads the comboboxes
    ''' directly.
    ''' </summary>
    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        'Diese Routine schreibt die gewählte Festigkeitsklasse des Bauteils in die zugehörige Textbox

        Dim CurCBOX As Windows.Forms.ComboBox

        If TypeOf sender Is Windows.Forms.ComboBox Then

            CurCBOX = sender

            If CurCBOX.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = CurCBOX.SelectedIndex

            Else
                txt_FKLBauteil2.Text = CurCBOX.SelectedIndex
            End If

        End If


    End Sub

    ''' <summary>
    ''' Ignored unless CheckCurrentTextBox is True. Nodes with image 1 or 3 are headings and clear
    ''' the four info boxes; any other node fills them from its screw data.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles Tree_VM.AfterSelect

        If CheckCurrentTextBox = True Then


            If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
                'Headline
                txt_dSr.Text = ""
                txt_lSr.Text = ""
                txt_Kopfform.Text = ""
                txt_SrTyp.Text = ""
            Else

                MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)

            End If

            PicSystemImage.Invalidate()

        End If
    End Sub
    'MouseEnterToolTips
    Private Sub tree_VM_MouseMove(sender As Object, e As MouseEventArgs) Handles Tree_VM.MouseMove

        Dim node As TreeNode
        Dim ScrewXL As Integer
        ' Static, so the last node survives between mouse moves and the tooltip is updated only
        ' when the pointer reaches a different node.
        Static MyLastNode As TreeNode
        node = Tree_VM.GetNodeAt(Tree_VM.PointToClient(MousePosition))

        If IsNothing(node) Then

            If Not node Is MyLastNode Then
                ' Moving over empty space resets the last node, so returning to the same node sets
                ' its tooltip again.
                MyLastNode = node
            End If
        Else
            If Not node Is MyLastNode Then

                'Index of Screw under the mouse
                If Not (IsNothing(MyTreeViewManagement.NodeList(node.Tag).FastenerToolTip)) Then

                    ' The node's Tag gives the NodeList entry, whose FastenerListID indexes the
                    ' calculation's connector list.
                    ScrewXL = MyTreeViewManagement.NodeList(node.Tag).FastenerListID


                    If M13_Object.MyConnectorList.ConnectorList(ScrewXL).ToolTipText <> "" Then
                        frmMainMDI.ToolTip.SetToolTip(Tree_VM, M13_Object.MyConnectorList.ConnectorList(ScrewXL).ToolTipText)
                    Else
                        frmMainMDI.ToolTip.RemoveAll()
                    End If
                    MyLastNode = node
                Else
                    ' The last node is not updated here, so a node without tooltip data is checked
                    ' again on every move.
                    frmMainMDI.ToolTip.RemoveAll()
                End If

            End If
        End If


    End Sub

    Private Sub frm_Modul13_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' Below 650 the height stays at 240; above it the picture fills down to 5 pixels above the
        ' form's bottom edge, e.g. 800 gives 800 - 410 = 390. At exactly 650 both branches would
        ' give 240.
        If Me.Height < 650 Then
            PicSystemImage.Height = 240
        Else
            PicSystemImage.Height = Me.Height - 405 - 5

        End If
    End Sub
    Private Sub TBoxM13Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CurTBox As MyTextBox = sender

        ' The stored name is what PanelButtonClick passes to PaintGraphikM13, so the repaint can
        ' reflect the box being edited.
        NameOfCurTBox = CurTBox.Name
        PicSystemImage.Invalidate()

        TextBoxVerwaltungObj.TextBoxesEnter(CurTBox)

    End Sub

End Class

' Runs the input and result screen of a screw-connection check and keeps its inputs, calculation
' and drawings in step. The property setters take the calculation, output and graphics objects and
' cache the firm code, database commands, language and formula objects from them. The Load handler
' needs those objects, and the managers and main form, to be set first, because it wires the radio
' groups, fills the material and group lists, lays out five stacked sub-panels and creates the
' drawing bitmaps. Each option handler copies the name of the checked radio button into a hidden
' text box. When panel 4 or 5 is opened while CalculationDone is False, PanelButtonClick calls
' get_EingabeParameter to copy all inputs into NachweisM06, runs Nachweis_M06_ForAllScrews, and on
' panel 5 draws the system in 3D or 2D.
Imports MyMsgBox
Imports ProjektDateiLesenSchreibenMitXml
Imports KopfFuss
Imports Statik_DIN
Imports StatikDIN1052
Imports LastfallKombination
Imports MyDBCom
Imports DateiVerwaltung
Imports StatikVerbindungsmittelallgemein
Imports MaterialVerwalten
Imports Ausgabe
Imports StatikM06
Imports StatikSt01
Imports Statik_Anschluesse
Imports NormEinstellungen
Imports GrafikGrundeinstellungen
Imports MyColorEinstellungen
Imports MyTextBox
Imports StatikStrukturenDefinieren
Imports VersionsKonverter
Imports UpdateVerwalten
Imports VMTreeVerwalten
Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports SteuerelementeIdentifizieren
Imports SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass

Partial Public Class frm_Modul06
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The setter also caches FIRM, DBCom and Sprache from the calculation object, so those
    ''' read-only properties stay Nothing until it is assigned; assigning Nothing fails at the first
    ''' member access.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj() As StatikM06_Berechnung
        Set(ByVal Value As StatikM06_Berechnung)
            _StatikM_Berechnung_Obj = Value
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = StatikM_Berechnung_Obj.Sprache
        End Set
        Get
            ' Assigning to the property name inside its own getter sets the return value, as in
            ' the other getters here.
            StatikM_Berechnung_Obj = _StatikM_Berechnung_Obj
        End Get
    End Property

    ''' <summary>
    ''' Setting this also caches the object's AusgabeFormelObj, which is then served by the
    ''' read-only AusgabeFormelObj property.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj() As StatikM06_Ausgabe
        Set(ByVal Value As StatikM06_Ausgabe)
            _StatikM_Ausgabe_Obj = Value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
        Get
            StatikM_Ausgabe_Obj = _StatikM_Ausgabe_Obj
        End Get
    End Property

    Public Property StatikM_Grafik_Obj() As StatikM06_Grafik
        Set(ByVal Value As StatikM06_Grafik)
            _StatikM_Grafik_Obj = Value
        End Set
        Get
            StatikM_Grafik_Obj = _StatikM_Grafik_Obj
        End Get
    End Property

    ''' <summary>
    ''' Filled only by the StatikM_Berechnung_Obj setter.
    ''' </summary>
    Public ReadOnly Property DBCom() As MyDBCom.DBCommands
        Get
            DBCom = _DBCom
        End Get
    End Property

    ''' <summary>
    ''' Filled only by the StatikM_Berechnung_Obj setter.
    ''' </summary>
    Public ReadOnly Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Sprache = _Sprache
        End Get
    End Property

    ''' <summary>
    ''' Filled only by the StatikM_Berechnung_Obj setter; Load and PanelButtonClick compare it with
    ''' fixed codes to hide inputs and choose image lists and button styling.
    ''' </summary>
    Public ReadOnly Property FIRM() As String
        Get
            FIRM = _FIRM
        End Get
    End Property

    ''' <summary>
    ''' Filled only by the StatikM_Ausgabe_Obj setter.
    ''' </summary>
    Public ReadOnly Property AusgabeFormelObj() As AusgabeFormel
        Get
            AusgabeFormelObj = _AusgabeFormelObj
        End Get
    End Property


    ''' <summary>
    ''' Read through the frm_MainMDI type name, not through the frmMainMDI property; Load clears
    ''' this list and leaves only this form's bitmap in it.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            BMPCollection = frm_MainMDI.BMPCollection
        End Get
    End Property

    ''' <summary>
    ''' Read through the frm_Structure type name.
    ''' </summary>
    Public ReadOnly Property LogoBMP() As Image
        Get
            LogoBMP = frm_Structure.LogoBMP
        End Get
    End Property

    ''' <summary>
    ''' Load copies it into BackColor once, so it must be set before the form loads; later changes
    ''' do not repaint the form.
    ''' </summary>
    Public Property GlobalBackroundColor() As System.Drawing.Color
        Get
            GlobalBackroundColor = _GlobalBackroundColor
        End Get
        Set(value As System.Drawing.Color)
            _GlobalBackroundColor = value
        End Set
    End Property

    ''' <summary>
    ''' Load uses it to fetch the item list for the screw-group combo box.
    ''' </summary>
    Public Property ComboBoxVerwaltenObj() As ComboBoxVerwalten
        Get
            ComboBoxVerwaltenObj = _ComboBoxVerwaltenObj
        End Get
        Set(ByVal Value As ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = Value
        End Set
    End Property

    ''' <summary>
    ''' Load uses it to fill Tree_VM for the current calculation module.
    ''' </summary>
    Public Property VM_TreeVerwaltenObj() As VM_TreeVerwaltenClass
        Get
            VM_TreeVerwaltenObj = _VM_TreeVerwaltenObj
        End Get
        Set(ByVal Value As VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = Value
        End Set
    End Property

    ''' <summary>
    ''' Load reads the 3D display flag and the button image lists from it, and PanelButtonClick
    ''' turns its file-output menu items on and off.
    ''' </summary>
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

    ''' <summary>
    ''' Load fills both material combos through it, and get_EingabeParameter turns their selections
    ''' into material and class indices.
    ''' </summary>
    Public Property MaterialVerwObj() As MaterialVerwaltenClass
        Get
            MaterialVerwObj = _MaterialVerwObj
        End Get
        Set(ByVal Value As MaterialVerwaltenClass)
            _MaterialVerwObj = Value
        End Set
    End Property

    ''' <summary>
    ''' PanelButtonClick paints the active panel button with this colour.
    ''' </summary>
    Public Property ActivatedButtonColor() As Drawing.Color
        Get
            ActivatedButtonColor = _ActivatedButtonColor
        End Get
        Set(ByVal Value As Drawing.Color)
            _ActivatedButtonColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Only stored here; no code shown here reads it.
    ''' </summary>
    Public Property MovingButtonColor() As Drawing.Color
        Get
            MovingButtonColor = _MovingButtonColor
        End Get
        Set(ByVal Value As Drawing.Color)
            _MovingButtonColor = Value
        End Set
    End Property

    
    ''' <summary>
    ''' Builds the screen: radio-group handlers and defaults, material lists, the tree, the
    ''' sub-panel and button layout, the 2D and 3D picture areas and the bitmaps. It needs every
    ''' manager property and frmMainMDI to be set beforehand.
    ''' </summary>
    Private Sub frm_Modul06_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 3D drawing is used only when the main form enables its WPF 3D display.
        Einsetze3DGrafik = True And frmMainMDI.DarstellungMitWpf3DGrafik

        ' For these firm codes the vertical angle box and the screw-orientation panel are hidden;
        ' get_EingabeParameter still reads txt_AlfaV, so its default text is what the calculation
        ' gets.
        If FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
            Me.txt_AlfaV.Visible = False
            Me.Panel21.Visible = False

        ElseIf FIRM = "SOLLAVO" Then
        End If
        ' The label symbol changes to "V" for every timber norm except the one named here.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            lab_t31symbol.Text = "V"
        End If

        Dim Element As Control

        ' BackColor
        Me.BackColor = GlobalBackroundColor

        ' Initialisierung weitere Steuerelemente
        For Each Element In grp_NKL.Controls
            ' The handlers are attached before the defaults are set, so setting Checked below
            ' raises CheckedChanged when the state changes. The explicit Text assignment that
            ' follows keeps the hidden box right even if the button was already checked and no
            ' event fired.
            If TypeOf Element Is RadioButton Then AddHandler CType(Element, RadioButton).CheckedChanged, New EventHandler(AddressOf optNKL_Changed)
        Next
        ' Only the first service-class option is checked by default; txt_NKL holds the checked
        ' button's name, which get_NKL reads later.
        opt_NKL1.Checked = True
        txt_NKL.Text = "opt_NKL1"

        For Each Element In grp_LED.Controls
            If TypeOf Element Is RadioButton Then AddHandler CType(Element, RadioButton).CheckedChanged, New EventHandler(AddressOf optLED_Changed)
        Next
        ' The hidden box holds the name of the load-duration option, which get_EingabeParameter
        ' resolves through get_LED.
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"

        For Each Element In grp11.Controls
            If TypeOf Element Is RadioButton Then AddHandler CType(Element, RadioButton).CheckedChanged, New EventHandler(AddressOf optVarHT_Changed)
        Next
        ' Checking opt11A by default runs optVarHT_Changed, which leaves both angle boxes and both
        ' orientation options enabled.
        opt11A.Checked = True
        txt_VarHT.Text = "opt11A"

        For Each Element In Panel21.Controls
            ' Only radio buttons that sit directly in Panel21 are wired; their names go to
            ' txt_AlfaSr.
            If TypeOf Element Is RadioButton Then AddHandler CType(Element, RadioButton).CheckedChanged, New EventHandler(AddressOf optSchraubenAusrichtung_Changed)
        Next
        opt23A.Checked = True
        txt_AlfaSr.Text = "opt23A"

        For Each Element In grp23.Controls
            ' The default opt21B makes get_EingabeParameter set SrPaare to 1, because only opt21A
            ' gives 0.
            If TypeOf Element Is RadioButton Then AddHandler CType(Element, RadioButton).CheckedChanged, New EventHandler(AddressOf optSchraubenbild_Changed)
        Next
        opt21B.Checked = True
        txt_SrBild.Text = "opt21B"

        For Each Element In grp24.Controls
            ' The default opt22A makes the calculation input torsion-stiff.
            If TypeOf Element Is RadioButton Then AddHandler CType(Element, RadioButton).CheckedChanged, New EventHandler(AddressOf optTrosionsLagerung_Changed)
        Next
        opt22A.Checked = True
        txt_HTLager.Text = "opt22A"


        'Materialien
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        ' Selection handlers are attached before the lists are filled, so any selection change
        ' made while filling already reaches them.
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        ' Each combo is filled under its own list key, one for the main part and one for the
        ' secondary part.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul06-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul06-2")

        ' Screw groups at most (the first entry leaves the number to the calculation)
        ComboBoxVerwalten.set_ListContent(dd_nVMGrp, ComboBoxVerwaltenObj.ItemListForComboBox("M06-cbox22") & "0")


        ' DEFINE_LokalHandler (Initialisierung lokaler Handler) 
        ' WICHTIG: Bei teuren Ladevorgängen und Optimierungen auskommentieren
        For Each Element In Me.Controls
            ' Passes only the form's direct child controls to DEFINE_LokalHandler.
            DEFINE_LokalHandler(Element)
        Next

        ' TREEVIEW initialisieren 
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)

        '_____________________________________________________________
        ' RECHTE PANEL (MAIN-PANEL)

        ' MAIN-PANEL positionieren
        MainPanelM06.Left = 0
        ' The main panel takes the bottom 270 pixels and the picture boxes below take the rest.
        ' Example: with a client height of 720, the panel starts at 450 and the pictures span 0 to
        ' 450.
        MainPanelM06.Top = Me.ClientSize.Height - 270
        MainPanelM06.Height = 270
        MainPanelM06.Width = 765  ' (765)

        ' SUB-PANEL sammeln
        ColOfPanels.Add(Me.P01)             ' (0) Berechnung
        ' The position in this list must equal the number at the end of the button name minus 1,
        ' because PanelButtonClick looks up ColOfPanels(CurPanelNr - 1).
        ColOfPanels.Add(Me.P02)             ' (1) IDEA
        ColOfPanels.Add(Me.P03)             ' (2) Ergebnis
        ColOfPanels.Add(Me.P04)             ' (3) Ausdruck
        ColOfPanels.Add(Me.P05)             ' (4) 3D-Grafik
        ' All sub-panels share one spot to the right of the 125-pixel button column and start
        ' hidden; PanelButtonClick shows one at a time.
        For i As Integer = 0 To ColOfPanels.Count - 1
            Dim subPanel As Panel = ColOfPanels(i)
            With subPanel
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next

        ' SUB-BUTTONS sammeln und positionieren
        ColOfPanelButtons.Add(Me.btn_P01)
        ' The list order sets each button's vertical place. After the loop, btn_P01.PerformClick
        ' runs PanelButtonClick and shows panel 1, which needs no calculation or bitmap.
        ColOfPanelButtons.Add(Me.btn_P02)
        ColOfPanelButtons.Add(Me.btn_P03)
        ColOfPanelButtons.Add(Me.btn_P04)
        ColOfPanelButtons.Add(Me.btn_P05)
        For i As Integer = 0 To ColOfPanelButtons.Count - 1
            Dim subButton As RadioButton = ColOfPanelButtons(i)
            With subButton
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave
                ' The image list depends on the firm code; all other codes use the default list.
                If FIRM = "MELLENIA" Then
                    .ImageList = frmMainMDI.imgList_ButtonsMELLENIA
                ElseIf FIRM = "VELRETIX" Then
                    .ImageList = frmMainMDI.imgList_ButtonsVELRETIX
                Else
                    .ImageList = frmMainMDI.imgList_Buttons
                End If
                ' The Tag holds the button's resting image index as text, and "NONE" means the
                ' image index is left unchanged.
                If Not .Tag = "NONE" Then .ImageIndex = Val(.Tag)
                ' Buttons are stacked 45 pixels apart: the third button (i = 2) sits at Top 90.
                .Top = i * 45
                .Left = 0
            End With
        Next
        ' ersten Button simulieren anklicken
        btn_P01.PerformClick()

        ' The 2D picture fills the area above the main panel, matching the 270-pixel split used
        ' for MainPanelM06.
        With PicSystemImage
            ' PictureBox positionieren
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With

        ' The 3D host gets the same rectangle, so PanelButtonClick can swap between the two by
        ' visibility alone.
        If Einsetze3DGrafik Then
            With PicSystemImage3D
                ' PictureBox positionieren
                .Left = 0
                .Width = Me.ClientSize.Width
                .Top = 0
                .Height = Me.ClientSize.Height - 270
            End With
            Wpf3DGrafikErzeugen()
        End If

        'Bitmap und Graphics erzeugen
        CurSysBMP = New Bitmap(800, 450)
        ' The shared list ends up holding only the new 800×450 bitmap that PrintArea draws into.
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        ' PageUnit Point makes drawing coordinates count in 1/72 inch rather than pixels.
        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = GraphicsUnit.Point

        ' Nachweis-Objekt
        NachweisM06.Eingabe.AddText = lab_t01head.Text

        ''''''''''''''''''''''''''''''''''''''''''''
        'Seitenverhälnis Picturebox von ca. 800/450 (also 16/9 HD-Darstellung)
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        ' The result bitmap matches PicErgebnis's current client size and is shown by being
        ' assigned as its Image.
        PicErgebnis.Image = SoluBMP

        ' Legende
        If FIRM = "TORDETRO" Then
            ' For this firm code the legend window follows the pushed state of the main form's
            ' legend button.
            frmMainMDI.MainLegendForm.Visible = frmMainMDI.Legende.Pushed
            frmMainMDI.MainLegendForm.BringToFront()
        End If

    End Sub


    ''' <summary>
    ''' Highlights the clicked panel button, resets the one clicked before, shows the matching
    ''' sub-panel and hides the others. For panels 4 and 5 it runs the calculation once per change,
    ''' and for panel 5 it also draws the system and shows the results.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        '*****************************************************************************************
        '
        '   Routine:	PanelButtonClick
        '
        '   Funktion:	sorgt für die Anzeige des jeweiligen Panels
        '
        '*****************************************************************************************

        If TypeOf sender Is RadioButton Then
            ' Late-bound conversion of sender; it is reached only when sender is a RadioButton.
            Dim btnPanel As RadioButton = sender
            ' Only the button clicked before is reset; CheckedButton is Nothing on the first
            ' click.
            If Not IsNothing(CheckedButton) Then
                ' allen anderen Buttons wieder zurücksetzen ...
                With CheckedButton
                    .BackColor = SystemColors.Control
                    .ForeColor = SystemColors.ControlText
                    ' This undoes the one-step image shift from below. Example: Tag "3" and active
                    ' image 2 gives 2 <= 3, so the image goes back to 3.
                    If Not .Tag = "NONE" AndAlso .ImageIndex <= Val(.Tag) Then
                        .ImageIndex = Val(.Tag)
                    End If
                End With
            End If
            ' Button einfärben
            btnPanel.BackColor = ActivatedButtonColor
            ' For these two firm codes the active button gets white text and the image just below
            ' its Tag index. Example: Tag "3" and image 3 gives image 2.
            If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                btnPanel.ForeColor = Color.White
                If btnPanel.ImageIndex = Val(btnPanel.Tag) Then
                    btnPanel.ImageIndex = Val(btnPanel.Tag) - 1
                End If
            End If
            CheckedButton = btnPanel
            ' The panel number comes from the last two characters of the button name: "btn_P04"
            ' gives "04", which converts to 4. Every panel button name must therefore end in 01 to
            ' 05.
            CurPanelNr = Strings.Right(btnPanel.Name, 2)

            ' The clicked panel is shown before the rest are hidden, so the list index must exist
            ' or this line throws.
            Dim subPanel As Panel = ColOfPanels(CurPanelNr - 1)
            subPanel.Visible = True
            For i As Integer = 0 To ColOfPanels.Count - 1
                If i <> CurPanelNr - 1 Then
                    Dim notVisibleSubPanel As Panel = ColOfPanels(i)
                    notVisibleSubPanel.Visible = False
                End If
            Next

            ' Inputs must be copied into NachweisM06 before the calculation runs, because
            ' Nachweis_M06_ForAllScrews reads them from there. CalculationDone = True then skips
            ' recalculation on later visits until it is set to False again.
            If CurPanelNr = 4 Then
                'Panel 4 enthält SolutionBild und Maluse
                If CalculationDone = False Then
                    'nur neu berechnen, wenn es nachträglich geändert wurde
                    Me.Cursor = Cursors.WaitCursor
                    Call Me.get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M06_ForAllScrews(NachweisM06)
                    CalculationDone = True
                    ' Only this path updates the tree's main-node state after a calculation; the
                    ' panel 5 path does not.
                    VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                    Me.Cursor = Cursors.Default
                End If

            ElseIf CurPanelNr = 5 Then
                'Panel 5 enthält Systemskizze
                If CalculationDone = False Then
                    'nur neu berechnen, wenn es nachträglich geändert wurde
                    Me.Cursor = Cursors.WaitCursor
                    ' Same calculation as for panel 4, so the drawing below always uses current
                    ' results.
                    Call Me.get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M06_ForAllScrews(NachweisM06)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If

                ' BILDER Zeichnen  ***************************************************************************************************
                Dim MaxBlattNr As Integer
                ' MaxBlattNr is read from the selected tree node's Tag, so a node must be selected
                ' and its Tag must convert to Integer. It limits the drawing to the sheet chosen
                ' in the tree.
                Dim Kameraweite As Integer

                'hier prüfen, welches Nachweis-BlattGewählt ist bzw. wie die Aktuele Nodeauswahl ist 
                '(ansonsten bei Auswahl in der Combobox bleibt anderer MAXScrewID gewählt, wenn diese niedriger ist)
                MaxBlattNr = CInt(Tree_VM.SelectedNode.Tag)

                ' neue 3D-Grafik
                If Einsetze3DGrafik Then
                    ' The 3D model is cleared and rebuilt before each draw. The camera is placed
                    ' at 2.6 times the largest model dimension: a 1000 dimension gives Kameraweite
                    ' 2600.
                    PicSystemImage3D.Visible = True
                    PicSystemImage.Visible = False
                    StatikM_Grafik_Obj.LoescheKinder()
                    StatikM_Grafik_Obj.ErzeugeModelNeu()
                    StatikM_Grafik_Obj.Draw(False, 50, 50, NachweisM06, NameOfCurTBox, True, True, MaxBlattNr, True)
                    Kameraweite = CInt(StatikM_Grafik_Obj.MaxVonDimensionen * 2.6)
                    Wpf3DKameraSetzen(Kameraweite)
                Else
                    ' In 2D mode the bitmap is reset to white and redrawn through PrintArea, which
                    ' draws into CurSysBMP made in Load.
                    PicSystemImage3D.Visible = False
                    Me.PicSystemImage.Visible = True
                    GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
                    AusgabeTabulator.InitialisierePrinterPicDisplay(CurSysBMP)
                    PrintArea.Clear(Color.White)
                    StatikM_Grafik_Obj.PaintGraphikM06(PrintArea, NachweisM06, NameOfCurTBox, True, True, MaxBlattNr, True)
                End If

                ' Results are shown after either kind of drawing.
                Call ShowSolutions()
            End If

            ' The two file-output menu items are enabled only while panel 5 is shown.
            If CurPanelNr < 5 Then
                frmMainMDI.MenuItem_0401.Enabled = False  ' Dateiausgabe aktiv   
                frmMainMDI.MenuItem_0402.Enabled = False  ' Dditansicht aktiv
            Else
                frmMainMDI.MenuItem_0401.Enabled = True  ' Dateiausgabe aktiv   
                frmMainMDI.MenuItem_0402.Enabled = True  ' Dditansicht aktiv
            End If

        End If
    End Sub


    ''' <summary>
    ''' Copies every form input into NachweisM06: angles, group count, screw layout, support, load,
    ''' duration and service class, and the material, class and size of both parts. Text boxes go
    ''' through ValSng, and the radio states come either from the buttons directly or from the
    ''' hidden name boxes.
    ''' </summary>
    Private Sub get_EingabeParameter()
        '/*************************************************************************************************
        '   Purpose: Setzt alle Eingabeparameter im 'Structure-Datensatz'
        '
        '*************************************************************************************************
        NachweisM06.Geo.Alfa_H_GRAD = ValSng(txt_AlfaH.Text)
        NachweisM06.Geo.Alfa_V_GRAD = ValSng(txt_AlfaV.Text)
        ' Val reads the leading number of the selected text, so the "0" item appended in Load
        ' passes 0.
        NachweisM06.Eingabe.nSrGrp = Val(dd_nVMGrp.SelectedItem)
        ' The layout values come straight from the radio buttons: opt23A gives SrVar 1 and
        ' anything else 2, and opt21A gives SrPaare 0 and anything else 1.
        If opt23A.Checked Then
            NachweisM06.Eingabe.SrVar = 1
        Else
            NachweisM06.Eingabe.SrVar = 2
        End If
        If opt21A.Checked Then
            NachweisM06.Eingabe.SrPaare = 0
        Else
            NachweisM06.Eingabe.SrPaare = 1
        End If

        If opt22A.Checked = True Then
            NachweisM06.Eingabe.Torsionssteif = True
        Else
            NachweisM06.Eingabe.Torsionssteif = False
        End If
        ' HtRiegel is True only when opt11A is checked.
        NachweisM06.Eingabe.HtRiegel = opt11A.Checked
        NachweisM06.Eingabe.V_d = ValSng(txt_V_d.Text)

        'Belastungsrichtungen
        NachweisM06.Eingabe.LED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
        If NachweisM06.Eingabe.LED = 0 Then
            NachweisM06.Eingabe.LED_Text = ""
        Else
            NachweisM06.Eingabe.LED_Text = Get_Control(Me, txt_LED.Text).Text
        End If

        ' Same scheme as LED, but the service-class text is taken from the named control's Tag
        ' instead of its caption.
        NachweisM06.Eingabe.NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
        If NachweisM06.Eingabe.NKL = 0 Then
            NachweisM06.Eingabe.NKL_Text = ""
        Else
            NachweisM06.Eingabe.NKL_Text = CStr(Get_Control(Me, txt_NKL.Text).Tag)
        End If

        'Holzteil
        NachweisM06.Eingabe.MatHt.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil1.SelectedItem).IndexTabM1
        NachweisM06.Eingabe.MatHt.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil1.SelectedItem).HWS
        NachweisM06.Eingabe.MatHt.MatProp.FKL.Index = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index
        NachweisM06.Eingabe.MatHt.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil1.SelectedItem).Index
        ' Width and depth of the main part come from txt_bHT and txt_hHT.
        NachweisM06.Eingabe.MatHt.t = ValSng(txt_bHT.Text)
        NachweisM06.Eingabe.MatHt.h = ValSng(txt_hHT.Text)
        ' With no selection the names are stored as empty strings instead of the selected item.
        If dd_MatBauteil1.SelectedIndex = -1 Then
            NachweisM06.Eingabe.MatHt.MatProp.Material.Name = ""
        Else
            NachweisM06.Eingabe.MatHt.MatProp.Material.Name = dd_MatBauteil1.SelectedItem
        End If
        If dd_FKLBauteil1.SelectedIndex = -1 Then
            NachweisM06.Eingabe.MatHt.MatProp.FKL.Name = ""
        Else
            NachweisM06.Eingabe.MatHt.MatProp.FKL.Name = dd_FKLBauteil1.SelectedItem
        End If

        'Nebenteil
        NachweisM06.Eingabe.MatNt.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil2.SelectedItem).IndexTabM1
        NachweisM06.Eingabe.MatNt.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil2.SelectedItem).HWS
        NachweisM06.Eingabe.MatNt.MatProp.FKL.Index = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index
        NachweisM06.Eingabe.MatNt.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil2.SelectedItem).Index
        NachweisM06.Eingabe.MatNt.t = ValSng(txt_bNT.Text)
        NachweisM06.Eingabe.MatNt.h = ValSng(txt_hNT.Text)
        If dd_MatBauteil2.SelectedIndex = -1 Then
            NachweisM06.Eingabe.MatNt.MatProp.Material.Name = ""
        Else
            NachweisM06.Eingabe.MatNt.MatProp.Material.Name = dd_MatBauteil2.SelectedItem
        End If
        If dd_FKLBauteil2.SelectedIndex = -1 Then
            NachweisM06.Eingabe.MatNt.MatProp.FKL.Name = ""
        Else
            NachweisM06.Eingabe.MatNt.MatProp.FKL.Name = dd_FKLBauteil2.SelectedItem
        End If


    End Sub

    ''' <summary>
    ''' Runs for both the button losing its check and the one gaining it. Only the checked one
    ''' writes its name, and only when the text differs; RadioButtonCheckedChanced runs for both.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        '*****************************************************************************************
        'Funktion:	externalisiert:	optNKL
        '*****************************************************************************************
        If TypeOf sender Is RadioButton Then
            Dim btnOpt As RadioButton = sender
            ' KEINE Rekursion, da gleicher Prozess für verschiedene SteuerElemente
            If btnOpt.Checked And txt_NKL.Text <> btnOpt.Name Then txt_NKL.Text = btnOpt.Name
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(btnOpt)
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as optNKL_Changed, writing to txt_LED.
    ''' </summary>
    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        '*****************************************************************************************
        'Funktion:	externalisiert:	optLED
        '*****************************************************************************************
        If TypeOf sender Is RadioButton Then
            Dim btnOpt As RadioButton = sender
            ' KEINE Rekursion, da gleicher Prozess für verschiedene SteuerElemente
            If btnOpt.Checked And txt_LED.Text <> btnOpt.Name Then txt_LED.Text = btnOpt.Name
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(btnOpt)
        End If
    End Sub

    ''' <summary>
    ''' Besides storing the name, this locks the angles when opt11A is not checked: horizontal
    ''' becomes "90.0", vertical "0.0", and opt23A is forced on and disabled. Forcing opt23A fires
    ''' optSchraubenAusrichtung_Changed, which stores "opt23A" in txt_AlfaSr.
    ''' </summary>
    Private Sub optVarHT_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        '*****************************************************************************************
        'Funktion:	externalisiert:	optVarHT
        '*****************************************************************************************
        If TypeOf sender Is RadioButton Then
            Dim btnOpt As RadioButton = sender
            ' KEINE Rekursion, da gleicher Prozess für verschiedene SteuerElemente
            If btnOpt.Checked And txt_VarHT.Text <> btnOpt.Name Then txt_VarHT.Text = btnOpt.Name
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(btnOpt)
            ' Hinzugefügt
            If opt11A.Checked = True Then
                txt_AlfaH.Enabled = True
                txt_AlfaV.Enabled = True
                opt23A.Enabled = True
                opt23B.Enabled = True
            Else
                ' The angles are stored as text because get_EingabeParameter reads them back with
                ' ValSng.
                txt_AlfaH.Text = "90.0"
                txt_AlfaH.Enabled = False
                txt_AlfaV.Text = "0.0"
                txt_AlfaV.Enabled = False
                opt23A.Checked = True
                opt23A.Enabled = False
                opt23B.Enabled = False
            End If

            ' Only the 2D picture needs a repaint here; the 3D view is redrawn when panel 5 is
            ' opened.
            If Einsetze3DGrafik = False Then
                Me.PicSystemImage.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the orientation button's name in txt_AlfaSr and repaints the 2D picture; the
    ''' calculation itself reads opt23A directly.
    ''' </summary>
    Private Sub optSchraubenAusrichtung_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        '*****************************************************************************************
        'Funktion:	externalisiert:	optSchraubenAusrichtung
        '*****************************************************************************************
        If TypeOf sender Is RadioButton Then
            Dim btnOpt As RadioButton = sender
            ' KEINE Rekursion, da gleicher Prozess für verschiedene SteuerElemente
            If btnOpt.Checked And txt_AlfaSr.Text <> btnOpt.Name Then txt_AlfaSr.Text = btnOpt.Name
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(btnOpt)

            If Einsetze3DGrafik = False Then
                Me.PicSystemImage.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the layout button's name in txt_SrBild and repaints the 2D picture; SrPaare is taken
    ''' from opt21A directly.
    ''' </summary>
    Private Sub optSchraubenbild_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        '*****************************************************************************************
        'Funktion:	externalisiert:	optSchraubenbild
        '*****************************************************************************************
        If TypeOf sender Is RadioButton Then
            Dim btnOpt As RadioButton = sender
            ' KEINE Rekursion, da gleicher Prozess für verschiedene SteuerElemente
            If btnOpt.Checked And txt_SrBild.Text <> btnOpt.Name Then txt_SrBild.Text = btnOpt.Name
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(btnOpt)

            If Einsetze3DGrafik = False Then
                Me.PicSystemImage.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the support button's name in txt_HTLager; unlike the layout handlers, it does not
    ''' repaint the picture.
    ''' </summary>
    Private Sub optTrosionsLagerung_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        '*****************************************************************************************
        'Funktion:	externalisiert:	optTrosionsLagerung
        '*****************************************************************************************
        If TypeOf sender Is RadioButton Then
            Dim btnOpt As RadioButton = sender
            ' KEINE Rekursion, da gleicher Prozess für verschiedene SteuerElemente
            If btnOpt.Checked And txt_HTLager.Text <> btnOpt.Name Then txt_HTLager.Text = btnOpt.Name
            Call RadioButtonsVerwalten.RadioButtonCheckedChanced(btnOpt)
        End If
    End Sub

End Class

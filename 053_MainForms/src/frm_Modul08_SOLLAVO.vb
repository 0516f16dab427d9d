' Windows Forms dialog that gathers the inputs for a StatikM08_BerechnungIso object, runs its
' Nachweis_M08_ForAllScrews calculation, and shows the fastener tree, a live system drawing and a
' formatted result page. Load wires the radio groups, every MyTextBox and the five panel buttons,
' then builds the calculation, graphics and tree-management objects. Text edits are validated and
' shown as error icons on the panel buttons. Any edit outside the four fastener boxes clears
' CalculationDone, so the next visit to panel 4 or 5 reads the inputs through get_EingabeParameter
' and recalculates. The host must set frmMainMDI, MaterialVerwObj, TextBoxVerwaltungObj, DBCom and
' StatikM_Ausgabe_Obj first, because the code dereferences them directly.
Imports StatikM08
Imports VMTreeVerwalten
Imports MyDBCom
Imports MyControls
Imports SteuerelementeVerwalten
Imports Ausgabe
Imports GrafikGrundeinstellungen
Imports AllgemeineRoutinen

Public Class frm_Modul08_SOLLAVO

    ''' <summary>
    ''' Created in Load from Tree_VM and the calculation's connector list. Its NodeList maps a tree
    ''' node's Tag to the FastenerListID that indexes that list.
    ''' </summary>
    Private MyTreeViewManagement As FastenerTreeViewManagement

    ''' <summary>
    ''' Created once in Load. get_EingabeParameter writes all inputs into it, so it must exist
    ''' before any panel change, paint or text event uses it.
    ''' </summary>
    Private M08_Object As StatikM08_BerechnungIso
    ''' <summary>
    ''' Draws both the live picture in PicSystemImage and the copy kept in CurSysBMP for the result
    ''' page.
    ''' </summary>
    Private M08_GrafikObj As StatikM08_GrafikIso

    ''' <summary>
    ''' Holds P01 to P05 in order. A panel's list position plus one equals the two-digit suffix of
    ''' its button name, which PanelButtonClick relies on.
    ''' </summary>
    Private ColOfPanels As New ArrayList
    ''' <summary>
    ''' Same order as ColOfPanels. continueCheck indexes it with a group number minus one and reads
    ''' ImageIndex 0 as ok and 1 as error.
    ''' </summary>
    Private ColOfPanelButtons As New ArrayList
    ''' <summary>
    ''' Every MyTextBox found by DEFINE_LokalHandler, at any nesting depth. It is passed to
    ''' check_IfIndexGrpIsOK to judge a whole group.
    ''' </summary>
    Private ColOfMyControlInM08 As New ArrayList
    ''' <summary>
    ''' Name of the focused text box, or empty after Leave. It is passed to PaintGraphikM08 on each
    ''' redraw.
    ''' </summary>
    Private NameOfCurTBox As String
    ''' <summary>
    ''' Number of the last clicked panel button, 1 to 5, parsed from the button name. ShowSolutions
    ''' draws nothing unless it is 5.
    ''' </summary>
    Private CurPanelNr As Integer

    ''' <summary>
    ''' Set after a calculation and cleared by any edit outside the four fastener boxes, so panels 4
    ''' and 5 recalculate only after inputs change.
    ''' </summary>
    Private CalculationDone As Boolean = False

    ''' <summary>
    ''' Result bitmap sized to PicErgebnis when the form loads and shown as its image. ShowSolutions
    ''' redraws it in place and then refreshes the box.
    ''' </summary>
    Private SoluBMP As Bitmap
    ''' <summary>
    ''' Long-lived Graphics on CurSysBMP, using point units. Panel 5 clears it and redraws the
    ''' system picture into it. Paint and ShowSolutions each declare a local variable with the same
    ''' name.
    ''' </summary>
    Private PrintArea As Graphics
    ''' <summary>
    ''' 800 by 450 bitmap kept as the only entry of BMPCollection, so the result page receives the
    ''' last system drawing made on panel 5.
    ''' </summary>
    Private CurSysBMP As Image

    Private _StatikM_Ausgabe_Obj As StatikM08_Ausgabe
    Public Property StatikM_Ausgabe_Obj() As StatikM08_Ausgabe
        Get
            StatikM_Ausgabe_Obj = _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal Value As StatikM08_Ausgabe)
            ' Setting this property also caches AusgabeFormelObj, which ShowSolutions uses.
            ' Assigning Nothing fails on that member access.
            _StatikM_Ausgabe_Obj = Value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Private _DBCom As DBCommands
    Public Property DBCom() As DBCommands
        Get
            DBCom = _DBCom
        End Get
        Set(ByVal Value As DBCommands)
            ' Also caches FIRM from the given object. ShowSolutions needs its ConProgrDB
            ' connection as well.
            _DBCom = Value
            _FIRM = _DBCom.FIRM
        End Set
    End Property

    Private _Sprache As Spracheinstellungen

    Private _FIRM As String
    Public ReadOnly Property FIRM() As String
        Get
            FIRM = _FIRM
        End Get
    End Property

    Private _AusgabeFormelObj As AusgabeFormel
    Public ReadOnly Property AusgabeFormelObj() As AusgabeFormel
        Get
            AusgabeFormelObj = _AusgabeFormelObj
        End Get
    End Property

    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            ' Not owned here: this returns frm_MainMDI's shared list, so the Clear in Load also
            ' removes entries that other code put there.
            BMPCollection = frm_MainMDI.BMPCollection
        End Get
    End Property
    Public ReadOnly Property LogoBMP() As Image
        Get
            ' Handed to the output routine together with BMPCollection when the result page is
            ' drawn.
            LogoBMP = frm_Structure.LogoBMP
        End Get
    End Property


    Private _GlobalBackroundColor As System.Drawing.Color
    Public Property GlobalBackroundColor() As System.Drawing.Color
        Get
            GlobalBackroundColor = _GlobalBackroundColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _GlobalBackroundColor = Value
        End Set
    End Property

    Private _ComboBoxVerwaltenObj As ComboBoxVerwalten
    Public Property ComboBoxVerwaltenObj() As ComboBoxVerwalten
        Get
            ComboBoxVerwaltenObj = _ComboBoxVerwaltenObj
        End Get
        Set(ByVal Value As ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = Value
        End Set
    End Property

    Private _VM_TreeVerwaltenObj As VM_TreeVerwaltenClass
    Public Property VM_TreeVerwaltenObj() As VM_TreeVerwaltenClass
        Get
            VM_TreeVerwaltenObj = _VM_TreeVerwaltenObj
        End Get
        Set(ByVal Value As VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = Value
        End Set

    End Property

    Private _frmMainMDI As frm_MainMDI
    Public Property frmMainMDI() As frm_MainMDI
        Get
            frmMainMDI = _frmMainMDI
        End Get
        Set(ByVal Value As frm_MainMDI)
            _frmMainMDI = Value
        End Set
    End Property

    Private _TextBoxVerwaltungObj As TextBoxVerwaltung
    Public Property TextBoxVerwaltungObj() As TextBoxVerwaltung
        Get
            TextBoxVerwaltungObj = _TextBoxVerwaltungObj
        End Get
        Set(ByVal Value As TextBoxVerwaltung)
            _TextBoxVerwaltungObj = Value
        End Set
    End Property

    '#########################################################################
    '#########################################################################
    '###                                                                   ###
    '###                      EINGABE DER EIGENSCHAFTEN DES TRAEGERS       ###
    '###                                                                   ###
    '#########################################################################
    '#########################################################################

    '###########################     Materialverwaltung        ###############

    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass
    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass

        Get
            MaterialVerwObj = _MaterialVerwObj
        End Get
        Set(ByVal Value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = Value
        End Set
    End Property

    '#########################################################################
    '#########################################################################
    '###                                                                   ###
    '###           AUFRUFFORMULAR FUER STATIK DIN EN
    '###                                                                   ###
    '#########################################################################
    '#########################################################################
    Private _Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF
    Public Property Statik_DIN_AnhangF_Obj() As Statik_DIN.Statik_DIN_AnhangF
        Get
            Statik_DIN_AnhangF_Obj = _Statik_DIN_AnhangF_Obj
        End Get
        Set(ByVal Value As Statik_DIN.Statik_DIN_AnhangF)
            _Statik_DIN_AnhangF_Obj = Value
        End Set
    End Property

    '#########################################################################
    '#########################################################################
    '###                                                                   ###
    '###              EVENTPROZEDUREN FUER MODUL 08 ALLGEMEIN              ###
    '###                                                                   ###
    '#########################################################################
    '#########################################################################

    Private CheckCurrentTextBox As Boolean = True

    ''' <summary>
    ''' Order matters. Radio handlers are attached before the default options are checked. The
    ''' calculation object must exist before the tree manager takes its connector list.
    ''' btn_P01.PerformClick runs only after both the panel and button lists are filled.
    ''' </summary>
    Private Sub frm_Modul08_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Laden des Formulars und der Standartbelegung für Textboxen 
        '#####################################################
        '### Begrenzung ab 1 Ziffer für txt_b im Modul 08  ###
        '#####################################################
        txt_b.Select(1, txt_b.TextLength)
        '##################################################################
        '### Intitialisieren der notwendigen Grafikklasse für Modul 08  ###
        '##################################################################
        M08_GrafikObj = New StatikM08_GrafikIso("SOLLAVO")
        '###########################################################################
        '### Intitialisieren der Hintergrundfarbe und Schriftfrabe für Formular  ###
        '### und für Anzeigefeld                                                 ###
        '###########################################################################
        Me.BackColor = GlobalBackroundColor
        Dim CurrentControl As Control
        ' Each radio button placed directly in grp_NKL writes its name into txt_NKL when it
        ' changes. get_EingabeParameter later looks the control up again by that name.
        For Each CurrentControl In grp_NKL.Controls
            If TypeOf CurrentControl Is RadioButton Then
                Dim MyRadioButton As RadioButton
                MyRadioButton = CType(CurrentControl, RadioButton)
                AddHandler MyRadioButton.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        '###################################################################################################
        '## Setzen einer standarteinstellung für die Folgeradios                                         ###
        '## NKL 3 und LED 1  ... Setzen der Standart für diese 2 optionen -->                            ###
        '### NKL 1 und LED 1                                                                             ###
        '###################################################################################################
        opt_NKL1.Checked = True
        ' Set explicitly because CheckedChanged does not fire when opt_NKL1 was already checked.
        ' txt_NKL must hold a valid control name before get_EingabeParameter runs.
        txt_NKL.Text = "opt_NKL1"
        '####################################################################################
        For Each CurrentControl In grp_LED.Controls
            If TypeOf CurrentControl Is RadioButton Then
                Dim MyRadioButton As RadioButton
                MyRadioButton = CType(CurrentControl, RadioButton)
                AddHandler MyRadioButton.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        '###################################################################################################
        '## Setzen einer standarteinstellung für die Folgeradios                                         ###
        '## NKL 3 und LED 1  ... Setzen der Standart für diese 2 optionen -->                            ###
        '### NKL 1 und LED 1                                                                             ###
        '###################################################################################################
        opt_LED1.Checked = True
        ' Same reason as for txt_NKL: the name must be present even if no change event fired.
        txt_LED.Text = "opt_LED1"
        '########################################################
        '###    Füellen der Combo mit den Materialbezeichnungen
        '########################################################
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatTraeger, "Modul08")

        Dim Component As Control
        ' Walks the whole control tree recursively, so nested MyTextBox controls also get the
        ' Enter, TextChanged and Leave handlers.
        For Each Component In Me.Controls
            DEFINE_LokalHandler(Component)
        Next

        '##########################################################################################
        '### Initialisierung der StatikM08                                                      ###
        '##########################################################################################
        M08_Object = New StatikM08_BerechnungIso("SOLLAVO" _
                                              , frmMainMDI.Sprache.LandesKennungInput _
                                              , frmMainMDI.Sprache.LandesKennungOutput _
                                              , "D" _
                                              , NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER _
                                              , NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 _
                                              , NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS _
                                              , NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)

        '#################################################################################################################
        '#################################################################################################################
        '##                                                                                                             ##
        '##                               Verwaltung der Schraubelemente füllen                                         ##
        '##                                                                                                             ##
        '#################################################################################################################
        '#################################################################################################################
        With Tree_VM
            .ImageList = frmMainMDI.imgList_TreeViewVM
        End With
        ' Needs M08_Object created above, because the tree is filled from its connector list.
        MyTreeViewManagement = New FastenerTreeViewManagement(Me.Tree_VM, M08_Object.MyConnectorList)

        '########################################################
        '### Panel initialisieren
        '########################################################
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        Dim veryMyPanel As Panel
        Dim i As Integer
        ' Stacks the five panels 25 pixels apart, at tops 5, 30, 55, 80 and 105. Each gets Tag 0,
        ' the state PanelButtonClick treats as already moved up.
        For i = 0 To ColOfPanels.Count - 1
            veryMyPanel = CType(ColOfPanels(i), Panel)
            With veryMyPanel
                .Top = 5 + 25 * i
                .Left = 5
                .Tag = 0
            End With
        Next i

        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)
        Dim veryMyButton As Windows.Forms.Button
        ' Each button uses the tree image list. ImageIndex 0 starts every group as ok until
        ' continueCheck finds an error.
        For i = 0 To ColOfPanelButtons.Count - 1
            veryMyButton = CType(ColOfPanelButtons(i), Windows.Forms.Button)
            AddHandler veryMyButton.Click, AddressOf PanelButtonClick

            veryMyButton.ImageList = frmMainMDI.imgList_TreeViewVM
            veryMyButton.ImageIndex = 0
        Next i

        ' Opens the first panel through the normal click path, which pushes panels 2 to 5 down by
        ' 270 pixels.
        btn_P01.PerformClick()

        '###########################################################################
        '### Festlegen der Ausgabe für PictureBox für SystemVerlauf              ###
        '###########################################################################
        PicSystemImage.Left = 5
        PicSystemImage.Top = 405
        ' Fixed size, independent of PicSystemImage. It is drawn into only through the PrintArea
        ' field on panel 5.
        CurSysBMP = New Bitmap(800, 450)
        'Einlesen der BMP in die Printing BMP Collection
        BMPCollection.Clear()   'Löschen der BMP Collection Inhalte
        BMPCollection.Add(CurSysBMP)
        'Bestimmetn der aktuellen Graphics und des Darstell BMP
        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = GraphicsUnit.Point

        '###########################################################################
        '### Festlegen der Ausgabe für PictureBox für Ergebnisse                 ###
        '###########################################################################
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        ' Assigned once. Later drawing into SoluBMP shows only after PicErgebnis.Refresh, which
        ' ShowSolutions calls.
        PicErgebnis.Image = SoluBMP

    End Sub

    ''' <summary>
    ''' Slides the panels so that panels 1 up to the clicked number sit at the top and the rest at
    ''' the bottom. It then runs the calculation for panel 4 or 5 when needed and enables the two
    ''' MDI menu items only on panel 5.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i, j As Integer

        If TypeOf sender Is Windows.Forms.Button Then
            Dim CurButton As Windows.Forms.Button
            Dim veryMyPanel As Panel
            CurButton = CType(sender, Windows.Forms.Button)
            ' Button names must end in two digits: btn_P03 gives 3. A name without a numeric
            ' suffix makes CInt throw.
            CurPanelNr = CInt(Strings.Right(CurButton.Name, 2))
            ' Animates in 54 steps of 5 pixels, 270 in total. Tag flips only on the last step, so
            ' a panel that starts moving keeps moving for all 54 steps. Example after load:
            ' clicking P03 moves P02 and P03 up from 300 and 325 to 30 and 55, while P04 and P05,
            ' already down with Tag 1, stay at 350 and 375.
            For i = 1 To 54
                For j = 1 To ColOfPanels.Count
                    If j <= CurPanelNr Then
                        veryMyPanel = CType(ColOfPanels(j - 1), Panel)
                        ' Tag 1 means the panel is shifted down. Tag holds boxed integers set in
                        ' Load and in this loop, so it is compared as a number.
                        If Not veryMyPanel.Tag = 0 Then
                            veryMyPanel.Top = veryMyPanel.Top - 5
                            If i = 54 Then veryMyPanel.Tag = 0
                        End If
                    Else
                        veryMyPanel = CType(ColOfPanels(j - 1), Panel)
                        If veryMyPanel.Tag = 0 Then
                            veryMyPanel.Top = veryMyPanel.Top + 5
                            If i = 54 Then veryMyPanel.Tag = 1
                        End If
                    End If

                Next j
            Next i
            ' Panel 4 recalculates only when inputs changed since the last run, and the new result
            ' list is then pushed back into the tree.
            If CurPanelNr = 4 Then
                If CalculationDone Then
                    '##############################
                    '### Keine Neuberechnung    ###
                    '##############################
                Else
                    Me.Cursor = Cursors.WaitCursor
                    get_EingabeParameter()
                    M08_Object.Nachweis_M08_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Me.Tree_VM, M08_Object.MyConnectorList)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If

            ElseIf CurPanelNr = 5 Then
                If CalculationDone Then
                    '##############################
                    '### Keine Neuberechnung    ###
                    '##############################
                Else
                    ' Same recalculation as on panel 4, so opening panel 5 directly still shows
                    ' current results.
                    Me.Cursor = Cursors.WaitCursor
                    get_EingabeParameter()
                    M08_Object.Nachweis_M08_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Me.Tree_VM, M08_Object.MyConnectorList)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If
                ' This needs a selected tree node whose Tag indexes NodeList.
                ' Without a selected node nothing is drawn.
                If Me.Tree_VM.SelectedNode IsNot Nothing Then
                    ' FastenerListID is the position in the calculation's connector list. It
                    ' selects which screw is drawn and reported.
                    Dim CurNodeIndex As Integer = MyTreeViewManagement.NodeList(CInt(Me.Tree_VM.SelectedNode.Tag)).FastenerListID
                    ' Redraws the system picture for the chosen screw into CurSysBMP.
                    ' ShowSolutions passes that bitmap on through BMPCollection, so this must run
                    ' before ShowSolutions.
                    PrintArea.Clear(Color.White)
                    M08_GrafikObj.PaintGraphikM08(PrintArea, Me.M08_Object, Me.NameOfCurTBox, True, True, CurNodeIndex, True)
                    ShowSolutions()
                End If
            End If

            ' The two MDI menu items are enabled on panel 5 and disabled on panels 1 to 4.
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
    ''' Copies every form input into M08_Object. It is called before each calculation, on each
    ''' system repaint, and when a fastener is found by its text. Val reads only the leading number
    ''' with a period as decimal mark, so an empty or non-numeric box gives 0 and "2,5" gives 2.
    ''' </summary>
    Private Sub get_EingabeParameter()

        '##########################################################################################
        '# Ermittelt und uebergibt an das StatikM08-Objekt die Eingabeparameter                  ###
        '##########################################################################################
        M08_Object.TimberElement.Querschnittswerte.h = CSng(Val(txt_h.Text))
        M08_Object.TimberElement.Querschnittswerte.b = CSng(Val(txt_b.Text))
        M08_Object.h_e = CSng(Val(txt_h_e.Text))
        M08_Object.c = CSng(Val(txt_c.Text))
        M08_Object.eps = CSng(Val(txt_eps.Text))
        ' The material key is the Index of the entry matching the selected combo text, stored as a
        ' string. Both combo boxes need a selection.
        M08_Object.MatKeyTimberElement = CStr(MaterialVerwObj.get_MaterialListIndex(CStr(Me.dd_MatTraeger.SelectedItem)).Index)
        ' The strength class key is taken from Liste1FKL at the combo's selected index, so the
        ' combo must be filled in the same order as that list.
        M08_Object.FKLKeyTimberElement = CStr(MaterialVerwObj.Liste1FKL(Me.dd_FKLTraeger.SelectedIndex).Index)
        M08_Object.TimberElement.ALFA_RAD_FastenerGrain = CSng(0.5 * Math.PI) 'Angabe in Rad nach den bisherigen Modulen --> Annahme stets 90°
        M08_Object.TimberElement.Predrilled = False
        '##############################################################################################################################
        '###                    ÜBERTRAGUNG DER ELEMENT-BASISGROESSEN ENDE                                                      ######
        '##############################################################################################################################

        '#############################################################################################################################
        '###              Übertagung der Eigenschaften der Schraubverbindung an das StatikM08-Objekt                           #######
        '#############################################################################################################################
        Dim CurControl As Control
        ' txt_LED holds the name of a radio button. The control is fetched by that name; its Tag
        ' must convert to an integer, and its Text is passed on unchanged.
        CurControl = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(Me, txt_LED.Text)
        With CurControl
            M08_Object.KLED_ID = CInt(.Tag)
            M08_Object.LED_Text = .Text
        End With
        '#############################################################################################################################
        '### Festlegen der Einwirkungsklasse                                                                                    ####
        '#############################################################################################################################
        CurControl = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(Me, txt_NKL.Text)
        ' Same lookup for the NKL group, using the name kept in txt_NKL.
        M08_Object.NKL_ID = CInt(CurControl.Tag)
        M08_Object.NKL_Text = CurControl.Text

        '#############################################################################################################################
        '###                    ÜBERTRAGUNG DER ELEMENT-BASISGROESSEN ENDE                                                      ######
        '#############################################################################################################################
        M08_Object.V_d = CSng(Val(txt_V_d.Text))

    End Sub

    ''' <summary>
    ''' Keeps txt_NKL equal to the name of the grp_NKL radio button that raised CheckedChanged.
    ''' get_EingabeParameter reads that button's Tag and Text back through this name.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is RadioButton Then
            Dim MyRadioButton As RadioButton = CType(sender, RadioButton)
            With MyRadioButton
                If txt_NKL.Text <> .Name Then
                    txt_NKL.Text = .Name
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same as optNKL_Changed, for the grp_LED buttons and txt_LED.
    ''' </summary>
    Private Sub optLED_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim MyRadioButton As RadioButton = CType(sender, RadioButton)
            With MyRadioButton
                If txt_LED.Text <> .Name Then
                    txt_LED.Text = .Name
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Recurses into the children before handling the control itself, so MyTextBox controls at any
    ''' depth get the three handlers and are collected. Calling it twice for one control attaches
    ''' the handlers twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)

        If CurControl.Controls.Count <> 0 Then
            Dim newControl As Control
            For Each newControl In CurControl.Controls
                DEFINE_LokalHandler(newControl)
            Next
        End If

        If TypeOf CurControl Is MyControls.MyTextBox Then
            Dim veryMyTextBox As MyTextBox = CType(CurControl, MyTextBox)
            'Festlegen der Handler
            AddHandler veryMyTextBox.Enter, AddressOf TBoxM08Enter
            AddHandler veryMyTextBox.TextChanged, AddressOf TBoxM08TextChanged
            AddHandler veryMyTextBox.Leave, AddressOf TBoxM08Leave
            'Auffüllen der Textboxenverwaltung
            ColOfMyControlInM08.Add(veryMyTextBox)
        End If

    End Sub

    ''' <summary>
    ''' Records the focused box and forces a repaint so the drawing receives its name.
    ''' TextBoxVerwaltungObj then handles its own enter behavior.
    ''' </summary>
    Private Sub TBoxM08Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurTextBox As MyTextBox = CType(sender, MyTextBox)
        NameOfCurTBox = CurTextBox.Name
        PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(CurTextBox)
    End Sub

    ''' <summary>
    ''' Central edit handler. It checks h_e against h, derives txt_l_eps, looks up a fastener when
    ''' all four fastener boxes are filled, shows the error, resets the calculation for other edits
    ''' and refreshes the group status. Clearing boxes here raises this handler again for each of
    ''' them.
    ''' </summary>
    Private Sub TBoxM08TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim CurTextBox As MyTextBox = CType(sender, MyTextBox)
        TextBoxVerwaltungObj.TextBoxesChange(CurTextBox)

        ' When CheckCurrentTextBox is False, the checks and the fastener lookup are skipped. The
        ' error display, the reset and the group check below still run.
        If CheckCurrentTextBox = True Then

            ' Only boxes with InputTyp 0 take part in the cross-field checks.
            If CurTextBox.InputTyp = 0 Then
                If CurTextBox.Name = "txt_h" Or CurTextBox.Name = "txt_h_e" Then
                    ' Error 801 is set when txt_h_e is below 30 percent of txt_h, and only if no
                    ' other error is present. Example: h 100 and h_e 20 gives 20 < 30, so 801;
                    ' changing h_e to 40 clears it.
                    If Val(txt_h_e.Text) < 0.3 * Val(txt_h.Text) Then
                        If txt_h_e.ErrorNr = 0 Then txt_h_e.ErrorNr = 801
                    Else
                        If txt_h_e.ErrorNr >= 801 Then txt_h_e.ErrorNr = 0
                    End If
                    ' Error 802 is set when txt_h_e is not smaller than txt_h. Example: h 100 and
                    ' h_e 120 passes the first test and clears any 801, then 120 < 100 is false,
                    ' so 802 is set.
                    If Not (Val(txt_h_e.Text) < Val(txt_h.Text)) Then
                        If txt_h_e.ErrorNr = 0 Then txt_h_e.ErrorNr = 802
                    Else
                        If txt_h_e.ErrorNr > 802 Then txt_h_e.ErrorNr = 0
                    End If

                    ' The error is shown on txt_h_e even when txt_h was edited, and txt_h_e's own
                    ' group is rechecked here. The edited box's group is rechecked at the end of
                    ' the handler.
                    frmMainMDI.SET_ErrorProvider(txt_h_e, txt_h_e.ErrorNr)
                    continueCheck(txt_h_e.GrpIndex)
                End If

                '############################################################
                '### Berechnung der seitlichen Uebergreifung                #
                '############################################################
                If CurTextBox.Name = "txt_h" Or CurTextBox.Name = "txt_h_e" Or CurTextBox.Name = "txt_eps" Then
                    ' txt_l_eps is derived only when all three source boxes are error free;
                    ' otherwise it is emptied. The value is (h - h_e) / tan(eps in degrees).
                    ' Example: h 200, h_e 100 and eps 45 give about 100, formatted with the box's
                    ' own Format pattern.
                    If txt_h.ErrorNr = 0 And txt_h_e.ErrorNr = 0 And txt_eps.ErrorNr = 0 Then
                        ' At 90 degrees zero is written directly instead of dividing by the
                        ' tangent of 90 degrees.
                        If Val(txt_eps.Text) = 90 Then
                            txt_l_eps.Text = "0.0"
                        Else
                            txt_l_eps.Text = _
                            AllgemeineRoutinenClass.KommaInPunkt(String.Format("{0:" & _
                                                             txt_l_eps.Format & _
                                                             "}", _
                                                             (Val(txt_h.Text) - Val(txt_h_e.Text)) / _
                                                             Math.Tan(Val(txt_eps.Text) / 180 * Math.PI)))

                        End If
                    Else
                        txt_l_eps.Text = ""
                    End If

                End If


            End If

            ' Runs only when one of the four fastener boxes changed and all four hold text.
            If (CurTextBox.Name = "txt_SrTyp" Or _
                CurTextBox.Name = "txt_Kopfform" Or _
                CurTextBox.Name = "txt_dSr" Or _
                CurTextBox.Name = "txt_lSr") And _
                Not (txt_SrTyp.Text = "" Or _
                     txt_Kopfform.Text = "" Or _
                     txt_dSr.Text = "" Or _
                     txt_lSr.Text = "") Then

                ' Looks up the tree node matching the four box texts. If there is no match, all
                ' four boxes are cleared.
                Dim tmpNode As TreeNode = MyTreeViewManagement.get_TreeNodeToBeSelected(txt_SrTyp.Text, txt_Kopfform.Text, txt_dSr.Text, txt_lSr.Text)
                If Not IsNothing(tmpNode) Then
                    ' Inputs are copied first so that a calculation started below uses current
                    ' values.
                    get_EingabeParameter()
                    tmpNode.EnsureVisible()
                    ' Selecting the node raises Tree_VM_AfterSelect. That handler may clear or
                    ' refill the four boxes and so re-enter this one.
                    Tree_VM.SelectedNode = tmpNode
                    MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
                    ' Calculates only if inputs changed since the last run. The tree is then
                    ' refreshed and the system picture repainted.
                    If Not CalculationDone Then
                        Me.Cursor = Cursors.WaitCursor
                        M08_Object.Nachweis_M08_ForAllScrews()
                        MyTreeViewManagement.SetConnectorList(Me.Tree_VM, M08_Object.MyConnectorList)
                        PicSystemImage.Invalidate()
                        CalculationDone = True
                        Me.Cursor = Cursors.Default
                    End If
                    Dim CurNodeIndex As Integer = MyTreeViewManagement.NodeList(CInt(Me.Tree_VM.SelectedNode.Tag)).FastenerListID
                    ' When the connector entry's ImgIndex is 1, the boxes are refilled from the
                    ' selected node after the recalculation above.
                    If M08_Object.MyConnectorList.ConnectorList(CurNodeIndex).ImgIndex = 1 Then
                        MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
                    End If
                Else
                    ' With no matching node, all four boxes are emptied. Each clear re-enters this
                    ' handler, but with an empty box the lookup above is skipped.
                    txt_SrTyp.Text = ""
                    txt_Kopfform.Text = ""
                    txt_dSr.Text = ""
                    txt_lSr.Text = ""
                End If
            End If
        End If

        ' Shown for every edit, even when the checks above were skipped.
        frmMainMDI.SET_ErrorProvider(CType(sender, Control), CType(sender, MyControls.MyTextBox).ErrorNr)

        ' Any edit outside the four fastener boxes drops the fastener choice and the last
        ' calculation, so the next visit to panel 4 or 5 recalculates. The four clears raise this
        ' handler again as fastener-box edits, and those do not repeat this reset.
        If Not (CurTextBox.Name = "txt_dSr" Or _
                CurTextBox.Name = "txt_lSr" Or _
                CurTextBox.Name = "txt_SrTyp" Or _
                CurTextBox.Name = "txt_Kopfform") Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
        End If

        ' GrpIndex 0 means the box belongs to no panel group. Other values select a panel button
        ' in continueCheck.
        If CurTextBox.GrpIndex <> 0 Then
            continueCheck(CurTextBox.GrpIndex)
        End If

    End Sub

    Private Sub TBoxM08Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurTextBox As MyTextBox = CType(sender, MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(CurTextBox)

        ' Clears the focus marker so the next repaint draws without an active box.
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Marks the given group's button as ok or error, then gates the later panels: P04 needs P01 to
    ''' P03 ok, and P05 also needs P04 ok. Example: an error in P02 disables both, while an error
    ''' only in P04 disables just P05. CurGrpindex must lie between 1 and 5.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim myButton As Windows.Forms.Button
        myButton = CType(ColOfPanelButtons(CurGrpindex - 1), Windows.Forms.Button)
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM08) Then
            myButton.ImageIndex = 0 'Zeichen für ok     -->labt_Ok_Out
        Else
            myButton.ImageIndex = 1 'Zeichen für Fehler -->labt_Ok_Out
        End If

        Dim Check_P04_Active, Check_P05_Active As Boolean
        Check_P04_Active = True
        Check_P05_Active = True
        Dim i As Integer
        ' Stops at the first error, since one error is enough to lock both later panels.
        For i = 1 To 3
            myButton = CType(ColOfPanelButtons(i - 1), Windows.Forms.Button)
            If myButton.ImageIndex = 1 Then
                'Wenn im Bereich P01 bis P03 ein Fehler gefunden wurde
                Check_P04_Active = False
                Check_P05_Active = False
                Exit For
            End If
        Next i

        'Check P04
        myButton = CType(ColOfPanelButtons(4 - 1), Windows.Forms.Button)
        If myButton.ImageIndex = 1 Then
            Check_P05_Active = False
        End If

        btn_P04.Enabled = Check_P04_Active
        btn_P05.Enabled = Check_P05_Active

    End Sub

    ''' <summary>
    ''' Refills the strength class combo for the chosen material. The material's selected index is
    ''' then mirrored into txt_Mat as text.
    ''' </summary>
    Private Sub dd_MatTraeger_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_MatTraeger.SelectedIndexChanged
        'Initialieren der Festigkeitsklasse --> Schraubenwiderstandswerte 
        'für das Modul gelten --> Schrauben
        MaterialVerwObj.listeFKLInitialisieren(dd_FKLTraeger, MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatTraeger.SelectedItem)), 1)

        txt_Mat.Text = CStr(dd_MatTraeger.SelectedIndex)
    End Sub

    Private Sub dd_FKLTraeger_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_FKLTraeger.SelectedIndexChanged
        txt_FKL.Text = CStr(dd_FKLTraeger.SelectedIndex)
    End Sub

    ''' <summary>
    ''' A node with image index 1 or 3 empties the four fastener boxes; any other node fills them
    ''' from its data. In both cases the system picture is repainted.
    ''' </summary>
    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        If Me.Tree_VM.SelectedNode.ImageIndex = 1 Or Me.Tree_VM.SelectedNode.ImageIndex = 3 Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
        Else
            MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
        End If
        PicSystemImage.Invalidate()
    End Sub

    Private Sub frm_Modul08_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Below 650 pixels the picture keeps a fixed height of 240. Above that it reaches from its
        ' top at 405 down to 5 pixels above the form's bottom. Example: height 800 gives 390. The
        ' two rules meet at 650, where 650 - 410 = 240.
        If Me.Height < 650 Then
            PicSystemImage.Height = 240
        Else
            PicSystemImage.Height = Me.Height - 405 - 5
        End If
    End Sub

    ''' <summary>
    ''' Redraws the live system picture on each paint. It re-reads all inputs first, so the drawing
    ''' follows the boxes even before a calculation.
    ''' </summary>
    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim PrintArea As Graphics
        PrintArea = e.Graphics
        GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
        AusgabeTabulator.InitialisiereDisplay(PicSystemImage)

        Me.get_EingabeParameter()
        Dim boolFastenerBild As Boolean
        Dim CurNodeIndex As Integer
        ' A screw is drawn only when txt_lSr is filled and a node is selected.
        If txt_lSr.Text = "" OrElse Tree_VM.SelectedNode Is Nothing Then
            boolFastenerBild = False
        Else
            boolFastenerBild = True
            ' When no screw is drawn, CurNodeIndex keeps its default of 0.
            CurNodeIndex = MyTreeViewManagement.NodeList(CInt(Me.Tree_VM.SelectedNode.Tag)).FastenerListID
        End If
        PrintArea.Clear(Color.FromName("Control"))
        ' An IEEERemainder by 2 of 0 means an even image index. With 0 for ok and 1 for error, P01
        ' and P02 must both be error free for the call with the extra True flags.
        If Math.IEEERemainder(btn_P01.ImageIndex, 2) = 0 And Math.IEEERemainder(btn_P02.ImageIndex, 2) = 0 Then
            M08_GrafikObj.PaintGraphikM08(PrintArea, Me.M08_Object, Me.NameOfCurTBox, boolFastenerBild, True, CurNodeIndex, True)
        Else
            M08_GrafikObj.PaintGraphikM08(PrintArea, Me.M08_Object, Me.NameOfCurTBox, boolFastenerBild, False, CurNodeIndex, False)
        End If
    End Sub

    ''' <summary>
    ''' Repaints after each size change, including those made by the form's Resize handler.
    ''' </summary>
    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Builds the result page on SoluBMP for the selected screw. It runs only on panel 5, needs a
    ''' selected tree node, and reads its title text from the program database.
    ''' </summary>
    Private Sub ShowSolutions()
        '############################################################################################
        '###  Programm prüft, ob Modul8 überhaupt ausgewählt wurde                 --> Ansonsten ###
        'sofort Ende                                                                                ##
        '############################################################################################
        If CurPanelNr <> 5 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim PrintArea As Graphics
        PrintArea = Graphics.FromImage(SoluBMP)
        AusgabeTabulator.InitialisiereBITMAP(SoluBMP)
        ' The output variables are reset, then replaced by the set computed for the screw's
        ' FastenerListID.
        AusgabeKonstruktor.OutputVariables.Clear()
        '##############################################
        '### Übergabe der Berechnungsdexte an StatikMS
        '##############################################
        AusgabeKonstruktor.OutputVariables = M08_Object.OutputObj.OutputVariablesM08(M08_Object, MyTreeViewManagement.NodeList(CInt(Me.Tree_VM.SelectedNode.Tag)).FastenerListID)

        '##############################################
        '### Einlesen des Titels "Aufnehmbare_Kräfte"
        '##############################################
        Dim OutPutRow As DataRow
        Dim CurTable As DataTable
        Dim CurSQLStr As String
        CurSQLStr = "SELECT TextCode FROM Tab_TextCodeForOutput " & _
                    "WHERE TextKey='M08-D-DIN1052-08';"
        ' Rows(0) requires the title query to return at least one row.
        CurTable = DBCommands.getDataTableFromDB(CurSQLStr, DBCom.ConProgrDB)
        OutPutRow = CurTable.Rows(0)
        Dim Titel As String
        Titel = CStr(OutPutRow.Item("TextCode"))

        '#######################################################################################################
        '#### Löschen der Ausgabebitmap
        '#### Inhalt des Systems wird inkl. Kopflogo auf die Ausgabe-bitmap übergeben Anschliessend erfolgt
        '#### Darstellung auf die Picturbox (resize)
        '#######################################################################################################
        PrintArea.Clear(PicErgebnis.BackColor)
        ' The system bitmap collection and the logo are passed along, so the CurSysBMP drawing
        ' from panel 5 appears on the page.
        AusgabeFormelObj.SendOutputToDisplay(PrintArea, Titel, BMPCollection, LogoBMP)
        ' A new Graphics is created on each call, so it is disposed here; SoluBMP itself is kept.
        PrintArea.Dispose()
        ' Refresh shows the redrawn bitmap now, because the image reference itself does not
        ' change.
        PicErgebnis.Refresh()
        Me.Cursor = Cursors.Default
    End Sub


End Class

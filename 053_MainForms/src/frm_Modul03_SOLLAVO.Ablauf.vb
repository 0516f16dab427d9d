' Drives the input form for a timber connection calculation. Load wires the radio groups, combo
' boxes and text boxes to handlers. It also builds the calculation object, the fastener tree and
' the drawing bitmaps, then opens the first of five stacked input panels. Each radio handler
' stores the name of the checked button in a matching text box and may enable, reset or disable
' dependent inputs. Clicking a panel button slides the panels; for panels 4 and 5 it copies all
' inputs into M03_Object through get_EingabeParameter and runs the check for all fasteners, which
' is reused while CalculationDone stays set. Panel 5 also draws the fastener selected in the tree
' and shows the results.
Imports MyDBCom.DBCommands
Imports System
Imports System.Math
Imports System.Array
Imports System.Windows.Forms
Imports System.Drawing
Imports StatikM03
Imports StatikStrukturenDefinieren

Imports Statik_DIN
Imports StatikElemente
Imports Statik_Anschluesse
Imports AllgemeineRoutinen
Imports SteuerelementeVerwalten
Imports SteuerelementeIdentifizieren
Imports MaterialVerwalten
Imports ProjektDateiLesenSchreibenMitXml
Imports Form_DruckVorschau_TXTextControl
Imports GlobaleVariablen
Imports GrafikGrundeinstellungen
Imports StatikVerbindungsmittelAllgemein
Imports VMTreeVerwalten

Partial Public Class frm_Modul03_SOLLAVO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps run in an order later steps rely on. Handlers are attached before the default
    ''' radios are checked. M03_Object exists before the tree manager reads its connector list. The
    ''' panel lists and click handlers exist before btn_P01.PerformClick. frmMainMDI,
    ''' MaterialVerwObj and GlobalBackroundColor are read here, so they must be assigned before the
    ''' form loads.
    ''' </summary>
    Private Sub frm_Modul03_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Created first so PanelButtonClick can paint with it when panel 5 is opened.
        M03_GrafikObj = New StatikM03_GrafikIso("SOLLAVO")

        Me.BackColor = GlobalBackroundColor

        Dim BTN, k As Integer
        Dim CurControl As Control
        Dim ButtonVM As Button
        Dim CtrlVM As Control
        Dim CurPanel As Panel
        Dim rdBt As RadioButton

        '******Auswahl
        For Each CurControl In grp_NKL.Controls
            ' Only radio buttons in the group get the handler; labels or other controls in the
            ' same group are skipped.
            If TypeOf CurControl Is RadioButton Then
                rdBt = CurControl
                AddHandler rdBt.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next

        '************************************************************************************
        opt_NKL1.Checked = True
        ' The text box holds the name of the checked radio, not a value; get_EingabeParameter
        ' later looks the control up by this name and reads its Tag and Text. Setting it directly
        ' also covers the case where opt_NKL1 was already checked, so no CheckedChanged fired.
        Me.txt_NKL.Text = "opt_NKL1"


        For Each CurControl In grp_LED.Controls
            If TypeOf CurControl Is RadioButton Then
                rdBt = CurControl
                AddHandler rdBt.CheckedChanged, AddressOf optLED_Changed
            End If
        Next

        '************************************************************************************
        opt_LED1.Checked = True
        ' Same pattern as the NKL group; this stored name is resolved later into My_KLED_ID and
        ' LED_Text.
        Me.txt_LED.Text = "opt_LED1"

        '---------------------------------------------------------------------------------------------------
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        ' Both material combos share one handler, and both FKL combos share another.
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        '***************************************************************************************
        'Material aus Datenbank auflisten

        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul03-1")
        ' Each material combo is filled under its own list key, so the two lists are initialised
        ' separately.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul03-2")

        '-----------------------------------------------------------------------------------
        For Each CurControl In grp11.Controls
            If TypeOf CurControl Is RadioButton Then
                rdBt = CurControl
                AddHandler rdBt.CheckedChanged, AddressOf optSchnittigkeit_CheckedChanged
            End If
        Next


        ' If this changes opt11A's state, optSchnittigkeit_CheckedChanged runs now. It enables
        ' opt12A/opt12B, may zero and disable txt_sVM, and calls BauteileSetzen.
        opt11A.Checked = True
        Me.txt_Schnittigkeit.Text = "opt11A"


        '***********************************************************************************************
        For Each CurControl In grp14.Controls
            If TypeOf CurControl Is RadioButton Then
                rdBt = CurControl
                AddHandler rdBt.CheckedChanged, AddressOf optScherfugen_CheckedChanged
            End If
        Next
        '***********************************************************************************************
        opt12A.Checked = True
        ' With opt11A and opt12A as defaults, get_EingabeParameter sets ShearPlaneMultiplicator to
        ' 1.
        Me.txt_Scherfugen.Text = "opt12A"


        '***********************************************************************************************
        For Each CurControl In grp12.Controls
            If TypeOf CurControl Is RadioButton Then
                rdBt = CurControl
                AddHandler rdBt.CheckedChanged, AddressOf optSchichtfolge_CheckedChanged
            End If
        Next

        opt13.Checked = True
        ' Together with opt11A, this default makes ConnectionTyp "HH", so no element swap happens
        ' in get_EingabeParameter.
        Me.txt_Schichtfolge.Text = "opt13"
        '***********************************************************************************************
        For Each CurControl In grp13.Controls
            If TypeOf CurControl Is RadioButton Then
                rdBt = CurControl
                AddHandler rdBt.CheckedChanged, AddressOf optVorgebohrt_CheckedChanged
            End If
        Next
        opt16A.Checked = True
        ' opt16A as default leaves opt16B unchecked, so both timber elements start with Predrilled
        ' = False.
        Me.txt_Vorgebohrt.Text = "opt16A"

        '***********************************************************************************************
        For Each CurControl In grp23.Controls
            If TypeOf CurControl Is RadioButton Then
                rdBt = CurControl
                AddHandler rdBt.CheckedChanged, AddressOf optStahlguete_CheckedChanged
            End If
        Next

        '************************************************************************************
        opt21.Checked = True
        ' opt21 as default means the steel plate takes its name from opt21.Text and f_yk from
        ' opt21.Tag.
        Me.txt_Stahlguete.Text = "opt21"

        '-----------------------------------------------------------------------------------------


        With grp23
            ' grp23 starts hidden and is placed exactly over grp21, so the two groups share one
            ' screen position.
            .Visible = False
            .Location = grp21.Location
        End With

        ' Runs after all radio wiring. It recursively visits every control on the form, so each
        ' MyTextBox at any nesting depth gets its handlers once.
        For Each CurControl In Me.Controls
            DEFINE_LokalHandler(CurControl)
        Next


        ' The calculation object receives the input and output language codes and the currently
        ' selected norm identifiers for timber, loads and their national annexes.
        M03_Object = New StatikM03_BerechnungIso("SOLLAVO", frmMainMDI.Sprache.LandesKennungInput, frmMainMDI.Sprache.LandesKennungOutput, "D", _
                                                NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER, _
                    NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5, _
                NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS, _
                NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)

        '****************************************************************************************************************
        Me.Tree_VM.ImageList = Me.frmMainMDI.imgList_TreeViewVM


        ' Needs M03_Object already built; after each calculation, SetConnectorList rebinds the
        ' tree to the refreshed connector list.
        MyTreeViewManagement = New FastenerTreeViewManagement(Me.Tree_VM, M03_Object.MyConnectorList)

        ' The order here defines panel numbers: ColOfPanels(k - 1) is the panel opened by button
        ' btn_P0k.
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)


        'Eingabepanels anordnen
        For k = 0 To ColOfPanels.Count - 1
            CurPanel = ColOfPanels(k)
            With CurPanel
                ' Stacks the panels 25 apart, P01 at 5, P02 at 30 and so on up to P05 at 105. Tag
                ' 0 marks a panel in its upper, unshifted position, which PanelButtonClick relies
                ' on.
                .Top = 5 + k * 25
                .Left = 5
                .Tag = 0
            End With
        Next k

        ' Must follow the same order as ColOfPanels so that each button's number matches its
        ' panel.
        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)

        'Eingabebuttons anordnen
        For BTN = 0 To ColOfPanelButtons.Count - 1

            ButtonVM = ColOfPanelButtons(BTN)
            ' Every button uses the same handler, which takes the panel number from the last two
            ' characters of the button name.
            AddHandler ButtonVM.Click, AddressOf PanelButtonClick
            ButtonVM.ImageList = frmMainMDI.imgList_TreeViewVM
            ButtonVM.ImageIndex = 0
        Next BTN
        '________________________________________________________________________________________
        btn_P01.PerformClick() 'Panel darstellen

        With PicSystemImage
            .Left = 5
            .Top = 405
        End With

        'Bitmap, auf den Graphics Objekte gezeichnet werden können
        CurSysBMP = New Bitmap(PicSystemImage.Width, PicSystemImage.Height)

        ' The collection belongs to frm_MainMDI, so clearing it here drops whatever it held
        ' before. Afterwards index 0 is the system sketch bitmap and index 1 is the pic_M03_1
        ' image.
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        BMPCollection.Add(pic_M03_1.Image)

        'Graphics-Objekt aus CurrentBMP erzeugen
        PrintArea = Graphics.FromImage(CurSysBMP)

        'Grundeinstellungen des Graphicobjektes

        PrintArea.PageUnit = GraphicsUnit.Point

        ' The result bitmap matches the picture box's client area and becomes its Image, so
        ' drawing into SoluBMP shows up in PicErgebnis.
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP

    End Sub

    ''' <summary>
    ''' Opens a panel by sliding panels. Panels numbered up to the clicked one move up if shifted,
    ''' and later panels move down if not shifted. Each move is 54 steps of 5 px, or 270 px.
    ''' Example: after the start-up click on P01, P02 to P05 sit at 300, 325, 350 and 375 with Tag
    ''' 1. Clicking btn_P04 brings P02 to P04 back to 30, 55 and 80, while P05 stays at 375.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is Button Then

            Dim Button As Button = sender
            Dim i, k As Integer
            Dim CurPanel As Panel

            ' The button name must end in two digits: "btn_P03" gives "03" and then 3; any other
            ' ending makes CInt throw.
            CurPanelNr = CInt(Strings.Right(Button.Name, 2))

            For i = 1 To 54
                For k = 1 To ColOfPanels.Count 'Anzahl der Panels
                    If k <= CurPanelNr Then
                        CurPanel = ColOfPanels(k - 1)

                        ' Tag changes only on the last step, so the condition holds for all 54
                        ' steps and the panel moves the full 270 px before being marked unshifted.
                        If Not CurPanel.Tag = 0 Then
                            CurPanel.Top = CurPanel.Top - 5
                            If i = 54 Then CurPanel.Tag = 0
                        End If

                    Else
                        CurPanel = ColOfPanels(k - 1)

                        ' A panel already shifted down (Tag 1) is left alone, so repeated clicks
                        ' never push panels further than one offset.
                        If CurPanel.Tag = 0 Then
                            CurPanel.Top = CurPanel.Top + 5
                            If i = 54 Then CurPanel.Tag = 1
                        End If
                    End If
                Next k
            Next i
            '_____________________________________________________________________________________________________________________

            If CurPanelNr = 4 Then
                ' The calculation runs only once. While CalculationDone stays True, later clicks
                ' on panel 4 or 5 reuse the previous results. get_EingabeParameter must come
                ' first, because the check reads everything it writes into M03_Object.
                If Not CalculationDone Then
                    Me.Cursor = Cursors.WaitCursor
                    Call get_EingabeParameter()
                    M03_Object.Nachweis_M03_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Me.Tree_VM, M03_Object.MyConnectorList)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If
            ElseIf CurPanelNr = 5 Then

                ' Same guarded calculation as for panel 4, so opening panel 5 directly still has
                ' results to draw.
                If Not CalculationDone Then
                    Me.Cursor = Cursors.WaitCursor
                    Call get_EingabeParameter()
                    M03_Object.Nachweis_M03_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Me.Tree_VM, M03_Object.MyConnectorList)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If
                '_________________________________________
                Dim selFastenerRowID As Integer
                ' This needs a node selected in Tree_VM. Its Tag indexes NodeList, and that
                ' entry gives the fastener drawn in the graphic.
                ' Without a selected node nothing is drawn.
                If Me.Tree_VM.SelectedNode IsNot Nothing Then
                    selFastenerRowID = MyTreeViewManagement.NodeList(Me.Tree_VM.SelectedNode.Tag).FastenerListID

                    ' Zuweisen der Zeichnungsebene

                    GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)

                    Ausgabe.AusgabeTabulator.InitialisierePrinterPicDisplay(CurSysBMP)
                    ' The bitmap is cleared to white before painting, so a previously drawn
                    ' fastener does not remain under the new one.
                    PrintArea.Clear(Color.White)
                    M03_GrafikObj.PaintGraphikM03(PrintArea, M03_Object, NameOfCurTBox, True, True, _
                                                  selFastenerRowID, True)

                    ShowSolutions()
                End If

            End If


            ' Both main-menu items are enabled only while the result panel 5 is open; every other
            ' panel disables them.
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
    ''' Copies every form input into M03_Object and its sub-objects. ConnectionTyp is decided first
    ''' because the angle branches and the element swap below test it. The swap of the two timber
    ''' elements comes after both are filled, so each is first filled from its own text boxes and
    ''' combos.
    ''' </summary>
    Private Sub get_EingabeParameter()
        Dim ctrlVar As Control


        With M03_Object.ShearConnection

            ' Mapping: opt11A with opt13 gives "HH", opt11A without opt13 gives "SH", opt13
            ' without opt11A gives "HHH", and otherwise "HSH".
            If opt11A.Checked Then
                If opt13.Checked Then
                    .ConnectionTyp = "HH"
                Else
                    .ConnectionTyp = "SH"
                End If
            Else
                If opt13.Checked Then
                    .ConnectionTyp = "HHH"
                Else
                    .ConnectionTyp = "HSH"
                End If
            End If

            .von1zu2 = True
            .ZwischenSchichtVorh = False
            .VerstaerkungVorh = False

            ' Degrees are converted to radians, for example "30" gives 30 / 180 * PI = 0.5236. Val
            ' accepts only a period as decimal separator, so "12,5" reads as 12.
            M03_Object.ALFA_Elements_RAD = (Val(txt_ALFA1.Text) / 180) * PI 'rad
            M03_Object.ALFA_Force_RAD = (Val(txt_ALFA_XY.Text) / 180) * PI 'rad

            ' A factor of 2 results only with opt11A checked and opt12A unchecked; every other
            ' combination gives 1.
            If opt11A.Checked Then
                If opt12A.Checked Then
                    .ShearPlaneMultiplicator = 1
                Else
                    .ShearPlaneMultiplicator = 2
                End If
            Else
                .ShearPlaneMultiplicator = 1
            End If

            ' optSchnittigkeit_CheckedChanged may have forced this box to "0.0", giving a depth of
            ' 0.
            .Setztiefe = Val(txt_sVM.Text)

            If opt11A.Checked Then
                If opt13.Checked Then
                    .ConnectionTyp = "HH"
                Else
                    .ConnectionTyp = "SH"
                End If
            Else
                If opt13.Checked Then
                    .ConnectionTyp = "HHH"
                Else
                    .ConnectionTyp = "HSH"
                End If
            End If

            .ShowMessageOnError = False
        End With

        With M03_Object
            .V_Ed = Val(Me.txt_V_d.Text)
            ' When txt_N_d has been cleared and disabled by the shear-plane or predrilling
            ' handlers, Val("") returns 0, so N_Ed becomes 0.
            .N_Ed = Val(Me.txt_N_d.Text) 'daN

            ' The radio is found by the name stored in txt_LED; its Tag must hold an integer ID,
            ' otherwise CInt throws.
            ctrlVar = SteuerelementIdentifizierenClass.Get_Control(Me, Me.txt_LED.Text)
            .My_KLED_ID = CInt(ctrlVar.Tag)
            .LED_Text = ctrlVar.Text

            ctrlVar = SteuerelementIdentifizierenClass.Get_Control(Me, Me.txt_NKL.Text)
            .My_NKL_ID = CInt(ctrlVar.Tag)
            .NKL_Text = ctrlVar.Text


        ' These captions are set before the swap below, which overwrites CaptionHolz1 and
        ' CaptionHolz2 for the swapped connection types.
        M03_Object.CaptionHolz1 = Me.grp21.Text
        M03_Object.CaptionHolz2 = Me.grp22.Text
        M03_Object.CaptionStahl = Me.grp23.Text

        ' The material key comes from the selected item's text, while the FKL key comes from the
        ' selected position in Liste1FKL.
        .MatKeyTimberElement1 = MaterialVerwObj.get_MaterialListIndex(CType(dd_MatBauteil1.SelectedItem, String)).Index
        .FKLKeyTimberElement1 = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index

        ' Width and fastener penetration depth are both taken from txt_t1.
        .TimberElement1.Querschnittswerte.b = Val(Me.txt_t1.Text)
        .TimberElement1.Querschnittswerte.t_Fastener = Val(Me.txt_t1.Text) 'Fastener eindringtiefe

        ' Only for "HH" does element 1 use the force angle alone; for all other types it adds the
        ' element angle to the force angle.
        If .ShearConnection.ConnectionTyp = "HH" Then
            .TimberElement1.ALFA_RAD_LoadGrain = Me.M03_Object.ALFA_Force_RAD
        Else
            .TimberElement1.ALFA_RAD_LoadGrain = Me.M03_Object.ALFA_Elements_RAD + Me.M03_Object.ALFA_Force_RAD
        End If

        ' The angle is folded into 0 to PI/2. Example: elements 120 degrees plus force 30 degrees
        ' gives 2.618 rad, and PI - 2.618 = 0.5236 (30 degrees). A sum of 200 degrees gives PI -
        ' 3.4907 = -0.3491, which the next line negates to 0.3491.
        If .TimberElement1.ALFA_RAD_LoadGrain > (PI / 2) Then .TimberElement1.ALFA_RAD_LoadGrain = PI - .TimberElement1.ALFA_RAD_LoadGrain
        If .TimberElement1.ALFA_RAD_LoadGrain < 0 Then .TimberElement1.ALFA_RAD_LoadGrain = -.TimberElement1.ALFA_RAD_LoadGrain

        .TimberElement1.Predrilled = Me.opt16B.Checked

        .MatKeyTimberElement2 = MaterialVerwObj.get_MaterialListIndex(CType(dd_MatBauteil2.SelectedItem, String)).Index
        .FKLKeyTimberElement2 = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index

        .TimberElement2.Querschnittswerte.b = Val(Me.txt_t2.Text)
        .TimberElement2.Querschnittswerte.t_Fastener = Val(Me.txt_t2.Text) 'Fastener eindringtiefe

        ' Element 2 mirrors element 1's rule: the force angle alone for "HHH" and "HSH", and the
        ' summed angle for "HH" and "SH".
        If .ShearConnection.ConnectionTyp = "HHH" Or .ShearConnection.ConnectionTyp = "HSH" Then
            .TimberElement2.ALFA_RAD_LoadGrain = Me.M03_Object.ALFA_Force_RAD
        Else
            .TimberElement2.ALFA_RAD_LoadGrain = Me.M03_Object.ALFA_Elements_RAD + Me.M03_Object.ALFA_Force_RAD
        End If

        If .TimberElement2.ALFA_RAD_LoadGrain > (PI / 2) Then .TimberElement2.ALFA_RAD_LoadGrain = PI - .TimberElement2.ALFA_RAD_LoadGrain
        If .TimberElement2.ALFA_RAD_LoadGrain < 0 Then .TimberElement2.ALFA_RAD_LoadGrain = -.TimberElement2.ALFA_RAD_LoadGrain

        .TimberElement2.Predrilled = Me.opt16B.Checked

        Dim TimberELBuffer As TimberElement
        ' For "SH", "HSH" and "HHH" the two timber element objects exchange places, and their
        ' captions are exchanged with them.
        If .ShearConnection.ConnectionTyp = "SH" Or .ShearConnection.ConnectionTyp = "HSH" Or _
        .ShearConnection.ConnectionTyp = "HHH" Then
            'tauschen der TimberElement1 - TimberELement2
            TimberELBuffer = .TimberElement1
            .TimberElement1 = .TimberElement2
            .TimberElement2 = TimberELBuffer

            .CaptionHolz1 = Me.grp22.Text
            .CaptionHolz2 = Me.grp21.Text
        End If


        ' The interlayer gets zero width and depth, matching ZwischenSchichtVorh = False set
        ' above.
        .InterlayerElement.Querschnittswerte.b = 0
        .InterlayerElement.Querschnittswerte.t_Fastener = 0

        With M03_Object.SteelPlate
            If opt21.Checked Then
                .Bezeichnung = opt21.Text
                ' The yield strength is the numeric value of the radio's Tag divided by 10; a Tag
                ' of "100", for example, gives 10.
                .f_yk = Val(opt21.Tag) / 10
            Else
                .Bezeichnung = opt22.Text
                .f_yk = Val(opt22.Tag) / 10
            End If
            ' The plate width and fastener depth both use the txt_tSt value divided by 10.
            .Querschnittswerte.b = Val(Me.txt_tSt.Text) / 10
            .Querschnittswerte.t_Fastener = Val(Me.txt_tSt.Text) / 10
        End With

        .CorrosionResistanceNecessary = False

        End With

    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the radio being unchecked as well as for the one being checked.
    ''' Only the newly checked radio updates txt_NKL, and only when the stored name differs.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurrentRadio As RadioButton = sender

            If CurrentRadio.Checked And Not txt_NKL.Text = CurrentRadio.Name Then
                Me.txt_NKL.Text = CurrentRadio.Name 'übergibt den Namen der AuswahlRadioTaste
            End If
        End If
    End Sub

    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurrentRadio As RadioButton = sender

            If CurrentRadio.Checked And Not txt_LED.Text = CurrentRadio.Name Then
                Me.txt_LED.Text = CurrentRadio.Name 'übergibt den Namen der AuswahlRadioTaste
            End If
        End If
    End Sub


    '-------------------------------------------------------------------------------------------------
    'Public Property
    '################################################################################################
    Public Property StatikM_Ausgabe_Obj() As StatikM03.StatikM03_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM03.StatikM03_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            ' The setter caches the formula object of the new output object, so the value assigned
            ' must not be Nothing.
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property
    '-------------------------------------------------------------------------------------------------
    'Public Property
    '################################################################################################
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
        End Set
    End Property
    '################################################################################################
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    '################################################################################################
    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    '-------------------------------------------------------------------------------------------------
    '##############################################################################################
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            ' Returns the main form's collection, not a copy, so the Clear and Add calls in Load
            ' change what frm_MainMDI holds.
            Return frm_MainMDI.BMPCollection
        End Get
    End Property
    '-------------------------------------------------------------------------------------------------
    Public ReadOnly Property LogoBMP() As Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property
    '-------------------------------------------------------------------------------------------------
    'Public Property BackroundColor()
    '##############################################################################################
    Public Property GlobalBackroundColor() As System.Drawing.Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _GlobalBackroundColor = value
        End Set
    End Property
    '----------------------------------------------------------------------------------------------------------
    'Bezeichnung: ComboBoxVerwalten Klasse
    '##########################################################################################################
    Public Property ComboBoxVerwaltenObj() As ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property
    '----------------------------------------------------------------------------------------------------------
    'Bezeichnung: Virtual Manufactoring Treeverwalten Klasse
    '##########################################################################################################
    Public Property VM_TreeVerwaltenObj() As VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
    End Property
    '-------------------------------------------------------------------------------------------------
    'frm_MainMDI
    '################################################################################################
    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property
    '----------------------------------------------------------------------------------------------------------
    'Bezeichnung: Klasse zur Verwaltung der Textboxen und zugehörigen Lables
    '##########################################################################################################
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

#Region "Pure Functions"
    ''' <summary>
    ''' Walks the control tree depth first, so children are handled before the control itself. Load
    ''' calls it once for each top-level control; calling it again for the same controls would
    ''' attach every handler twice and add duplicate entries to ColOfMyControlInM03.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim CurTBo As MyControls.MyTextBox
        Dim CurCtrl As Control

        ' A nonzero child count converts to True, so controls without children skip the recursion.
        If CurControl.Controls.Count Then
            For Each CurCtrl In CurControl.Controls

                DEFINE_LokalHandler(CurCtrl)
            Next CurCtrl
        End If

        If TypeOf CurControl Is MyControls.MyTextBox Then
            CurTBo = CType(CurControl, MyControls.MyTextBox)
            AddHandler CurTBo.Enter, AddressOf TBoxM03Enter
            AddHandler CurTBo.TextChanged, AddressOf TBoxM03TextChanged
            AddHandler CurTBo.Leave, AddressOf TBoxM03Leave
            ColOfMyControlInM03.Add(CurTBo)

        End If

    End Sub


    ''' <summary>
    ''' Besides storing the radio name, this enforces the dependent inputs. Without opt11A checked,
    ''' opt12B is forced and both shear-plane radios are locked. It then zeroes and disables txt_sVM
    ''' for the opt11A/opt14 and opt11B/opt15 combinations, and redraws the system sketch.
    ''' </summary>
    Private Sub optSchnittigkeit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurrentRadio As RadioButton = sender
            Dim Cnd As Boolean

            If CurrentRadio.Checked Then
                If Not txt_Schnittigkeit.Text = CurrentRadio.Name Then
                    Me.txt_Schnittigkeit.Text = CurrentRadio.Name 'übergibt den Namen der AuswahlRadioTaste
                End If

                If opt11A.Checked Then
                    Cnd = True 'Bei einschnittig
                Else                 'bei zweischnittig .
                    Cnd = False
                    ' Checking opt12B raises optScherfugen_CheckedChanged, which then clears and
                    ' disables txt_N_d.
                    Me.opt12B.Checked = True ' Formel 5.3
                End If


                opt12A.Enabled = Cnd
                opt12B.Enabled = Cnd

                ' txt_sVM is set to "0.0" before it is disabled, so get_EingabeParameter reads a
                ' depth of 0 rather than an outdated value.
                If (opt11A.Checked = True And opt14.Checked = True) Or _
                    (opt11B.Checked = True And opt15.Checked = True) Then
                    txt_sVM.Text = "0.0"
                    Me.txt_sVM.Enabled = False
                Else
                    Me.txt_sVM.Enabled = True
                End If

                Call BauteileSetzen()
                PicSystemImage.Invalidate()
            End If
        End If
    End Sub
    Private Sub optScherfugen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurrentRadio As RadioButton = sender

            If CurrentRadio.Checked Then
                If Not txt_Scherfugen.Text = CurrentRadio.Name Then
                    Me.txt_Scherfugen.Text = CurrentRadio.Name 'übergibt den Namen der AuswahlRadioTaste
                End If

                ' txt_N_d is cleared and disabled when opt12B or opt16B is checked;
                ' optVorgebohrt_CheckedChanged applies the same test, so the box stays consistent
                ' whichever group changes.
                If opt12B.Checked Or opt16B.Checked Then
                    txt_N_d.Text = ""
                    Me.txt_N_d.Enabled = False
                Else
                    Me.txt_N_d.Enabled = True
                End If
                PicSystemImage.Invalidate()
            End If
        End If
    End Sub
    Private Sub optSchichtfolge_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurrentRadio As RadioButton = sender

            If CurrentRadio.Checked Then
                If Not txt_Schichtfolge.Text = CurrentRadio.Name Then
                    Me.txt_Schichtfolge.Text = CurrentRadio.Name 'übergibt den Namen der AuswahlRadioTaste
                End If

                Call BauteileSetzen()
                PicSystemImage.Invalidate()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other group handlers, this one does not invalidate PicSystemImage; it only stores
    ''' the name and updates txt_N_d.
    ''' </summary>
    Private Sub optVorgebohrt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurrentRadio As RadioButton = sender

            If CurrentRadio.Checked Then
                If Not txt_Vorgebohrt.Text = CurrentRadio.Name Then
                    Me.txt_Vorgebohrt.Text = CurrentRadio.Name 'übergibt den Namen der AuswahlRadioTaste
                End If


                If opt12B.Checked Or opt16B.Checked Then
                    txt_N_d.Text = ""
                    Me.txt_N_d.Enabled = False
                Else
                    Me.txt_N_d.Enabled = True
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the radio name is stored here; get_EingabeParameter reads the steel name and f_yk
    ''' directly from opt21 or opt22.
    ''' </summary>
    Private Sub optStahlguete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurrentRadio As RadioButton = sender

            If CurrentRadio.Checked And Not txt_Stahlguete.Text = CurrentRadio.Name Then
                Me.txt_Stahlguete.Text = CurrentRadio.Name
            End If
        End If
    End Sub
#End Region

End Class

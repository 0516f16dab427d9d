' Sets up and drives the input form for this calculation module. The calculation and output
' objects must be assigned before the form loads: their setters copy DBCom, Sprache, FIRM,
' M01_INTERN and the formula output object, and the Load handler reads these at once. On load the
' form adapts option labels to the current timber norm and national annex key. It then attaches a
' CheckedChanged handler to the option buttons of each group before checking a default in that
' group. It also stacks six panels behind six panel buttons and fills the shared bitmap list used
' for printing. Clicking a panel button shows one panel, and panels 5 and 6 start the screw
' verification while CalculationDone is False.
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports NormEinstellungen
Imports Lastannahmen

Partial Public Class frm_Modul01
    Inherits System.Windows.Forms.Form


#Region "Eigenschaften"

    ''' <summary>
    ''' Assigning the calculation object also reads its DBCom, Sprache, FIRM and M01_INTERN into the
    ''' form's own fields, once at assignment rather than on each access; the read-only properties
    ''' below return those stored values.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj() As StatikM01.StatikM01_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal Value As StatikM01.StatikM01_Berechnung)
            _StatikM_Berechnung_Obj = Value
            ' The new value is dereferenced at once, so the property cannot be set to Nothing.
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = _StatikM_Berechnung_Obj.Sprache
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _M01_INTERN = _StatikM_Berechnung_Obj.M01_INTERN
        End Set
    End Property

    ''' <summary>
    ''' Assigning the output object also stores its AusgabeFormelObj, read once at assignment like
    ''' the values taken by the calculation setter.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj() As StatikM01.StatikM01_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal Value As StatikM01.StatikM01_Ausgabe)
            _StatikM_Ausgabe_Obj = Value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Public Property StatikM_Grafik_Obj() As StatikM01.StatikM01_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(ByVal Value As StatikM01.StatikM01_Grafik)
            _StatikM_Grafik_Obj = Value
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

    ''' <summary>
    ''' Not held by this form: returns the logo image kept by frm_Structure.
    ''' </summary>
    Public ReadOnly Property LogoBMP() As System.Drawing.Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property

    ''' <summary>
    ''' The list belongs to frm_MainMDI. Load clears and refills it, and panel 6 replaces its second
    ''' entry, so the main form works with the same list this form fills.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As System.Collections.ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    Public ReadOnly Property M01_INTERN() As Boolean
        Get
            Return _M01_INTERN
        End Get
    End Property

    ''' <summary>
    ''' Applied to the form's BackColor during Load, so it has to be set before the form is shown.
    ''' </summary>
    Public Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal Value As Color)
            _GlobalBackroundColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Load fetches four combo box item lists from this object, so it must be assigned before the
    ''' form loads.
    ''' </summary>
    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal Value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = Value
        End Set
    End Property


    ''' <summary>
    ''' Load builds Tree_VM through this object, so it must be assigned before the form loads.
    ''' </summary>
    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal Value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = Value
        End Set
    End Property

    ''' <summary>
    ''' Load takes the button image lists and, for one FIRM key, the legend form from here;
    ''' PanelButtonClick switches two of its menu items.
    ''' </summary>
    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal Value As frm_MainMDI)
            _frmMainMDI = Value
        End Set
    End Property

    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal Value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = Value
        End Set
    End Property

    Public Property MovingButtonColor() As System.Drawing.Color
        Get
            Return _MovingButtonColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _MovingButtonColor = value
        End Set
    End Property

    ''' <summary>
    ''' Back color given to the panel button that is currently selected.
    ''' </summary>
    Public Property ActivatedButtonColor() As System.Drawing.Color
        Get
            Return _ActivatedButtonColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _ActivatedButtonColor = value
        End Set
    End Property

    Public Property ModulInitialisierenObj() As ModulInitialisierenClass
        Get
            Return _ModulInitialisierenObj
        End Get
        Set(ByVal Value As ModulInitialisierenClass)
            _ModulInitialisierenObj = Value
        End Set
    End Property

#End Region

#Region "Initialisierung Control Array"

    ''' <summary>
    ''' Load handler; the order of steps matters. Norm-dependent texts are set before the defaults
    ''' are checked. Handlers are attached before each default is checked. Panels and buttons are
    ''' registered before the first button is clicked. The bitmaps are created before the print list
    ''' refers to them.
    ''' </summary>
    Private Sub frm_Modul01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Under the timber norm compared here no EC1 wrapper is created, and Cur_EC1 keeps its
        ' earlier value.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            'EC1Wrapper initialisieren
            Cur_EC1 = Lastannahmen.EC1Wrapper.getInstance(NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)
            ' The wrapper is obtained by national annex key and given this form's DBCom, so it
            ' works with the same DBCommands object as the form.
            Cur_EC1.DBCOM = Me.DBCom
        End If

        ' The projection picture box is sized 655 by 600, the same size as CurSysBMP created
        ' further down, and stays hidden here.
        Me.picbox_Projektion.Width = 655
        Me.picbox_Projektion.Height = 600
        Me.picbox_Projektion.Visible = False

        ' For two FIRM keys the alpha default is 65 instead of 60, and the system picture shows
        ' picbox_V2B's image. Several label and textbox rows also change vertical positions.
        If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
            Me.txt_AlfaSr.Text = "65"
            Me.PicSystemImage.BackColor = Color.White
            Me.PicSystemImage.Image = picbox_V2B.Image
            Dim Temp As Single

            ' Temp keeps lab_t28head's original top. The t24 symbol and unit labels below receive
            ' this same value, while the t28 symbol and unit labels take the tops of their t24
            ' counterparts.
            Temp = Me.lab_t28head.Top
            Me.lab_t28head.Top = Me.lab_t24head.Top
            Me.lab_t24head.Top = Temp

            Me.lab_t28symbol.Top = Me.lab_t24symbol.Top
            Me.lab_t24symbol.Top = Temp

            Me.lab_t28unit.Top = Me.lab_t24unit.Top
            Me.lab_t24unit.Top = Temp

            ' Temp is reused for plain swaps, first of the index labels and then of txt_lTraufe
            ' and txt_A.
            Temp = Me.lab_t28index.Top
            Me.lab_t28index.Top = Me.lab_t24index.Top
            Me.lab_t24index.Top = Temp

            Temp = Me.txt_lTraufe.Top
            Me.txt_lTraufe.Top = Me.txt_A.Top
            Me.txt_A.Top = Temp

            ' opt42 moves to opt41's position and opt41 is hidden.
            Me.opt42.Top = Me.opt41.Top
            Me.opt41.Visible = False
        Else
            Me.txt_AlfaSr.Text = "60"
        End If


        ' For the listed FIRM keys NachweisM01.Optimieren is set to True and some inputs are
        ' hidden. Any other key leaves Optimieren as it was.
        Select Case FIRM
            Case "SOLLAVO"
                NachweisM01.Optimieren = True
                txt_Projekt.Visible = False 'Eingabe Projektname
            Case "TORDETRO", "MELLENIA", "VELRETIX"
                NachweisM01.Optimieren = True
                opt_Mat2GL.Visible = False 'option Mat2 für platten Berechnung nicht verfügbar
                P_GL_OSB.Visible = False 'OSB--> entweder Leimkraft oder LeimKerbTraeger
                txt_Pakete.Visible = False 'Anzahl Pakete im Bolzenanschlussbild
        End Select

        ' The alpha input and its label row are shown only for the internal variant, although its
        ' text was set above in both branches.
        Me.lab_t49head.Visible = Me.M01_INTERN
        Me.lab_t49symbol.Visible = Me.M01_INTERN
        Me.lab_t49index.Visible = Me.M01_INTERN
        Me.lab_t49unit.Visible = Me.M01_INTERN
        Me.txt_AlfaSr.Visible = Me.M01_INTERN

        ' With optimization on, the tree reaches down to opt51A. For example, a tree top of 10 and
        ' an opt51A top of 300 give a height of 290.
        If NachweisM01.Optimieren Then Me.Tree_VM.Height = opt51A.Top - Me.Tree_VM.Top

        Me.BackColor = GlobalBackroundColor

#Region "Anpassung der Kennungen Oberfläche zur DIN 1052:2008-12"
        ' Outside the compared timber norm, wind-zone captions become roman numerals, the location
        ' dropdown is hidden, and the snow options are relabeled per national annex key.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then

            'Änderung der Optionsbeschriftungen
            Me.opt_WLZ1.Text = "0"
            Me.opt_WLZ2.Text = "I"
            Me.opt_WLZ3.Text = "II"
            Me.opt_WLZ4.Text = "III"
            Me.opt_WLZ5.Text = "IV"

            'Standort ist nicht verfügbar
            Me.dd_Standort.Visible = False

            ' The snow options carry zone numbers 0 to 7 as string tags, independent of the
            ' captions set per annex key below.
            Me.opt_s1.Tag = "1"
            Me.opt_s2.Tag = "2"
            Me.opt_s3.Tag = "3"
            Me.opt_s4.Tag = "4"
            Me.opt_s5.Tag = "5"
            Me.opt_s6.Tag = "6"
            Me.opt_s7.Tag = "7"
            Me.opt_s0.Tag = "0"

            'Anpassung der Schneelastzonen
            Select Case NormEinstellungenClass.CurrentNorm.KennungNAD_EC1

                ' For key XX all seven snow options are labeled and enabled. The exposed-position
                ' box and chk_31 are cleared and locked, and the region list holds a single entry
                ' with ID 5.
                Case "XX" 'Norm mit allen Lastzonen
                    Me.opt_s1.Text = "A1"
                    Me.opt_s1.Enabled = True
                    Me.opt_s2.Text = "A2"
                    Me.opt_s2.Enabled = True
                    Me.opt_s3.Text = "B1"
                    Me.opt_s3.Enabled = True
                    Me.opt_s4.Text = "B2"
                    Me.opt_s4.Enabled = True
                    Me.opt_s5.Text = "C1"
                    Me.opt_s5.Enabled = True
                    Me.opt_s6.Text = "C2"
                    Me.opt_s6.Enabled = True
                    Me.opt_s7.Text = "D"
                    Me.opt_s7.Enabled = True

                    'Lastzone D
                    Me.chk_expoLage.Checked = False
                    Me.chk_expoLage.Enabled = False
                    ' RegionID_List and dd_Region are kept parallel: list index 0 holds the ID of
                    ' the dropdown item at index 0.
                    ReDim RegionID_List(0)
                    Me.dd_Region.Items.Clear()
                    Me.dd_Region.Items.Add(DBCom.get_TextByTextID("SnowReg05", Sprache.LandesKennungInput))
                    Me.dd_Region.SelectedIndex = 0
                    RegionID_List(0) = 5
                    Me.chk_31.Checked = False
                    Me.chk_31.Enabled = False

                ' For key D region and checkbox handling are the same as for XX, but only four
                ' snow options are enabled; the last three show "---".
                Case "D" 'Norm mit Lastzone 1, 2, 30, 35
                    Me.opt_s1.Text = "1"
                    Me.opt_s1.Enabled = True
                    Me.opt_s2.Text = "2"
                    Me.opt_s2.Enabled = True
                    Me.opt_s3.Text = "3"
                    Me.opt_s3.Enabled = True
                    Me.opt_s4.Text = "4,5"
                    Me.opt_s4.Enabled = True
                    Me.opt_s5.Text = "---"
                    Me.opt_s5.Enabled = False
                    Me.opt_s6.Text = "---"
                    Me.opt_s6.Enabled = False
                    Me.opt_s7.Text = "---"
                    Me.opt_s7.Enabled = False

                    'Lastzone D
                    Me.chk_expoLage.Checked = False
                    Me.chk_expoLage.Enabled = False
                    ReDim RegionID_List(0)
                    Me.dd_Region.Items.Clear()
                    Me.dd_Region.Items.Add(DBCom.get_TextByTextID("SnowReg05", Sprache.LandesKennungInput))
                    Me.dd_Region.SelectedIndex = 0
                    RegionID_List(0) = 5
                    Me.chk_31.Checked = False
                    Me.chk_31.Enabled = False

                ' Key F renames two wind zones and enables all seven snow options and both EC1
                ' database buttons. It hides the region dropdown and its label while still loading
                ' region 5, and leaves chk_31 unchecked but enabled.
                Case "F" 'Einführung feuchte Zonen
                    Me.opt_WLZ2.Text = "II"
                    Me.opt_WLZ3.Text = "IIIa"
                    Me.opt_WLZ4.Text = "IIIb"

                    Me.opt_s1.Text = "A1"
                    Me.opt_s1.Enabled = True
                    Me.opt_s2.Text = "A2"
                    Me.opt_s2.Enabled = True
                    Me.opt_s3.Text = "B1"
                    Me.opt_s3.Enabled = True
                    Me.opt_s4.Text = "B2"
                    Me.opt_s4.Enabled = True
                    Me.opt_s5.Text = "C1"
                    Me.opt_s5.Enabled = True
                    Me.opt_s6.Text = "C2"
                    Me.opt_s6.Enabled = True
                    Me.opt_s7.Text = "D"
                    Me.opt_s7.Enabled = True

                    'Lastzone D
                    Me.chk_expoLage.Checked = False
                    Me.chk_expoLage.Enabled = False

                    Me.btn_DB_Wind.Enabled = True
                    Me.btn_DB_Schnee.Enabled = True

                    'Lastzone D
                    ReDim RegionID_List(0)
                    Me.lab_t34h.Visible = False
                    Me.dd_Region.Visible = False
                    Me.dd_Region.Items.Clear()
                    Me.dd_Region.Items.Add(DBCom.get_TextByTextID("SnowReg05", Sprache.LandesKennungInput))
                    Me.dd_Region.SelectedIndex = 0
                    RegionID_List(0) = 5

                    '1. A1 Lastfall: ständige und vorübergehenden Lasten, KLM =2
                    Me.chk_31.Checked = False
                    Me.chk_31.Enabled = True

                ' Key A offers four snow options and keeps the exposed-position box usable. It
                ' loads one region with ID 0 from text SnowReg00 and disables the first two
                ' wind-zone options.
                Case "A" 'EC1 Norm für AT angepasst

                    Me.opt_s1.Text = "2*"
                    Me.opt_s1.Enabled = True
                    Me.opt_s2.Text = "2"
                    Me.opt_s2.Enabled = True
                    Me.opt_s3.Text = "3"
                    Me.opt_s3.Enabled = True
                    Me.opt_s4.Text = "4"
                    Me.opt_s4.Enabled = True
                    Me.opt_s5.Text = "---"
                    Me.opt_s5.Enabled = False
                    Me.opt_s6.Text = "---"
                    Me.opt_s6.Enabled = False
                    Me.opt_s7.Text = "---"
                    Me.opt_s7.Enabled = False

                    Me.chk_expoLage.Checked = False
                    Me.chk_expoLage.Enabled = True

                    'Änderung 08.11.2013
                    ReDim RegionID_List(0)
                    Me.dd_Region.Items.Clear()
                    Me.dd_Region.Items.Add(DBCom.get_TextByTextID("SnowReg00", Sprache.LandesKennungInput))
                    Me.dd_Region.SelectedIndex = 0
                    RegionID_List(0) = 0

                    '1. A1 Lastfall: ständige und vorübergehenden Lasten, KLM =2
                    Me.chk_31.Checked = False
                    Me.chk_31.Enabled = False

                    Me.opt_WLZ1.Enabled = False
                    Me.opt_WLZ2.Enabled = False

                Case "I" 'EC1 Norm für Italien angepasst
            End Select
        End If
#End Region

#Region "Einstellung der Default Optionen"

        ' Each group below follows one pattern. A handler is attached to every RadioButton that is
        ' a direct child of the group, then a default is checked and its control name is written
        ' to the matching textbox. Because the handler is attached first, checking the default
        ' raises CheckedChanged whenever the state actually changes.
        Dim eventOption As System.EventHandler
        For Each ctl As Control In Me.grp22.Controls
            If TypeOf ctl Is RadioButton Then
                Dim optDach As RadioButton = DirectCast(ctl, RadioButton)
                eventOption = New System.EventHandler(AddressOf Me.optDachform_Changed)
                AddHandler optDach.CheckedChanged, eventOption
            End If
        Next
        ' Default roof form is opt24; panel 6 later picks the region image for printing from
        ' opt24's state.
        Me.opt24.Checked = True
        Me.txt_optDach.Text = "opt24"

        For Each ctl As Control In Me.grp23.Controls
            If TypeOf ctl Is RadioButton Then
                Dim optHU As RadioButton = DirectCast(ctl, RadioButton)
                eventOption = New System.EventHandler(AddressOf Me.optHuNN_Changed)
                AddHandler optHU.CheckedChanged, eventOption
            End If
        Next
        Me.opt26.Checked = True
        Me.txt_optHNN.Text = "opt26"

        'Neues Unterprogramm einfügen 23.02.2013
        ListeStandortSituation(0) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-0") 'ComboBoxinfos
        ' Together with the line above, entries 0 to 3 of ListeStandortSituation receive the item
        ' lists stored under keys 01cbox-0 to 01cbox-3.
        ListeStandortSituation(1) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-1") 'ComboBoxinfos
        ListeStandortSituation(2) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-2") 'ComboBoxinfos
        ListeStandortSituation(3) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-3") 'ComboBoxinfos 

        ' Both EC1 database buttons share one handler; only the key F branch above enables them
        ' here.
        AddHandler btn_DB_Wind.Click, AddressOf Me.btn_DB_EC1
        AddHandler btn_DB_Schnee.Click, AddressOf Me.btn_DB_EC1

        For Each ctl As Control In Me.grp24.Controls
            If TypeOf ctl Is RadioButton Then
                Dim optWLZ As RadioButton = DirectCast(ctl, RadioButton)
                eventOption = New System.EventHandler(AddressOf Me.optWLZ_Changed)
                AddHandler optWLZ.CheckedChanged, eventOption
            End If
        Next
        Me.opt_WLZ1.Checked = True
        Me.txt_optWLZ.Text = "opt_WLZ1"

        For Each ctl As Control In Me.grp31.Controls
            If TypeOf ctl Is RadioButton Then
                Dim optEigenlast As RadioButton = DirectCast(ctl, RadioButton)
                eventOption = New System.EventHandler(AddressOf Me.optEigenlast_Changed)
                AddHandler optEigenlast.CheckedChanged, eventOption
            End If
        Next
        Me.opt_g1.Checked = True
        Me.txt_optg.Text = "opt_g1"

        For Each ctl As Control In Me.grp32.Controls
            If TypeOf ctl Is RadioButton Then
                Dim optSchneelast As RadioButton = DirectCast(ctl, RadioButton)
                eventOption = New System.EventHandler(AddressOf Me.optSchneelast_Changed)
                AddHandler optSchneelast.CheckedChanged, eventOption
            End If
        Next
        ' opt_s1 becomes the default snow option whatever caption the annex key gave it.
        Me.opt_s1.Checked = True
        Me.txt_opts.Text = "opt_s1"

        For Each ctl As Control In Me.grp41.Controls 'opt41, opt42
            If TypeOf ctl Is RadioButton Then
                Dim optDaemm As RadioButton = DirectCast(ctl, RadioButton)
                eventOption = New System.EventHandler(AddressOf Me.optDaemmstoff_Changed)
                AddHandler optDaemm.CheckedChanged, eventOption
            End If
        Next
        Me.opt41.Checked = True
        Me.txt_opt4.Text = "opt41"

        For Each ctl As Control In Me.P_GL_NH.Controls
            If TypeOf ctl Is RadioButton Then
                Dim optGL1 As RadioButton = DirectCast(ctl, RadioButton)
                eventOption = New System.EventHandler(AddressOf Me.optGL1_Changed)
                AddHandler optGL1.CheckedChanged, eventOption
            End If
        Next
        Me.opt_GL11.Checked = True
        Me.txt_optGL1.Text = "opt_GL11"

        For Each ctl As Control In Me.P_GL_OSB.Controls
            If TypeOf ctl Is RadioButton Then
                Dim optGL2 As RadioButton = DirectCast(ctl, RadioButton)
                eventOption = New System.EventHandler(AddressOf Me.optGL2_Changed)
                AddHandler optGL2.CheckedChanged, eventOption
            End If
        Next
        Me.opt_GL21.Checked = True
        Me.txt_optGL2.Text = "opt_GL21"

        For Each ctl As Control In Me.grp43.Controls
            If TypeOf ctl Is RadioButton Then
                Dim optMatGL As RadioButton = DirectCast(ctl, RadioButton)
                eventOption = New System.EventHandler(AddressOf Me.optMatGL_Changed)
                AddHandler optMatGL.CheckedChanged, eventOption
            End If
        Next
        Me.opt_Mat1GL.Checked = True
        Me.txt_optGLMat.Text = "opt_Mat1GL"
#End Region

        ' Me.Controls holds only the form's direct children, so DEFINE_LokalHandler is called once
        ' for each top-level control.
        For Each ctl As Control In Me.Controls
            DEFINE_LokalHandler(ctl)
        Next

        ' The tree is built for the key of the current calculation module.
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)

        ' The main panel is placed over the bottom 270 pixels of the client area; a client height
        ' of 800 puts its top at 530.
        MainPanelM01.Left = 0
        MainPanelM01.Top = Me.ClientSize.Height - 270
        MainPanelM01.Height = 270
        MainPanelM01.Width = 765

        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ColOfPanels.Add(P06)
        ' All six panels get the same position, top 0 and left 125, and start hidden;
        ' PanelButtonClick makes one visible at a time.
        For i As Integer = 0 To ColOfPanels.Count - 1
            With DirectCast(ColOfPanels(i), Panel)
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
        ColOfPanelButtons.Add(btn_P06)
        ' Each button gets the same three handlers and is stacked 45 pixels apart, so index 0 sits
        ' at top 0 and index 5 at top 225.
        For i As Integer = 0 To ColOfPanelButtons.Count - 1
            With DirectCast(ColOfPanelButtons(i), RadioButton)

                ' Hinzufügen der Eventhandler
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove ' Eigene Location des Buttons
                AddHandler .MouseLeave, AddressOf btn_MouseLeave ' Eigene Location des Buttons

                'ImageList
                If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                    .ImageList = frmMainMDI.imgList_ButtonsMELLENIA

                Else
                    .ImageList = frmMainMDI.imgList_Buttons
                End If

                ' The Tag holds the base image index, or NONE for no image; Val("3") gives index
                ' 3. PanelButtonClick uses index Tag minus one as the highlighted image for two
                ' FIRM keys.
                If Not .Tag = "NONE" Then .ImageIndex = Val(.Tag)

                'Layout
                .Top = i * 45 '.Tag eingebaut
                .Left = 0

            End With
        Next

        ' Runs PanelButtonClick for the first button, which highlights it and shows P01. This
        ' needs the panels and buttons registered above.
        btn_P01.PerformClick()

        'Anzeige der Zeichnung
        With Me.PicSystemImage
            ' The system drawing fills the client area above the main panel, using the same
            ' 270-pixel offset.
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With

        'Projektname & ProjektNr.
        Me.txt_Projekt.Text = ProjekteVerwaltenOberklasse.CurProject.ProjectName

        ' CurSysBMP has the same 655 by 600 size as picbox_Projektion.
        CurSysBMP = New Bitmap(655, 600)
        'BMPCollection vorbereiten für den Ausdruck
        BMPCollection.Clear()
        BMPCollection.Add(Me.LogoBMP)
        BMPCollection.Add(Me.picbox_BereicheSattel.Image)
        BMPCollection.Add(Me.picbox_V0.Image) 'Positionaufnahme wird in ShowSolutions erweitert
        BMPCollection.Add(Me.picbox_V1.Image) 'Positionaufnahme wird in ShowSolutions erweitert
        BMPCollection.Add(Me.picbox_V2.Image) 'Positionaufnahme wird in ShowSolutions erweitert
        BMPCollection.Add(CurSysBMP)

        ' PrintArea draws directly into CurSysBMP, the same Bitmap object held at index 5, so
        ' drawings there reach the print list without adding it again.
        PrintArea = Graphics.FromImage(CurSysBMP)

        'Initialisieren der SolutionBMP
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        ' SoluBMP takes PicErgebnis's client size at load time, so later resizing of PicErgebnis
        ' does not resize the bitmap.
        PicErgebnis.Image = SoluBMP

        ' For one FIRM key the legend form's visibility follows the Pushed state of the main
        ' form's Legende button, and the legend is brought to the front.
        If FIRM = "TORDETRO" Then
            'Die Legende wird immer mit angezeigt, wenn Modul01 geladen wird!
            Me.frmMainMDI.MainLegendForm.Visible = frmMainMDI.Legende.Pushed
            Me.frmMainMDI.MainLegendForm.BringToFront()
        End If

    End Sub


#End Region

#Region "Panelwahl"

    ''' <summary>
    ''' Shared click handler of the six panel buttons. It ignores senders that are not RadioButtons.
    ''' It restores the previous button's look, highlights the new one and shows the matching panel.
    ''' It runs the calculation for panels 5 and 6, and enables two main-menu items only on panel 6.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is RadioButton Then

            Dim CurrentButton As RadioButton = DirectCast(sender, RadioButton)

            'Reset old Buttoncolor
            If Not (IsNothing(CheckedButton)) Then
                ' Restores the previous button. For the two FIRM keys the highlighted image index
                ' is Tag minus one, and here it is set back to Tag whenever it is at or below Tag.
                ' For example, with Tag "3", index 2 becomes 3.
                CheckedButton.BackColor = SystemColors.Control
                CheckedButton.ForeColor = SystemColors.ControlText
                If Not CheckedButton.Tag = "NONE" AndAlso CheckedButton.ImageIndex <= Val(CheckedButton.Tag) Then CheckedButton.ImageIndex = Val(CheckedButton.Tag)
            End If

            'Highlighten des aktuell gewählten Button´s
            CurrentButton.BackColor = ActivatedButtonColor
            If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                CurrentButton.ForeColor = System.Drawing.Color.White
                ' For example, Tag "4" with image index 4 gives index 3 while the button is
                ' selected; the reset above turns it back to 4.
                If CurrentButton.ImageIndex = Val(CurrentButton.Tag) Then CurrentButton.ImageIndex = Val(CurrentButton.Tag) - 1
            End If

            ' CheckedButton keeps the selected button so the next click can restore it.
            CheckedButton = CurrentButton '.Button merken und an frm_MainMDI weitergeben!

            'PanelNr berechnen
            CurPanelNr = CInt(Microsoft.VisualBasic.Right(CurrentButton.Name, 2))

            ' CurPanelNr comes from the last two characters of the button name. For btn_P05, "05"
            ' gives 5, so the panel shown is ColOfPanels(4), P05. Button names must therefore end
            ' in 01 to 06.
            Dim NewPanel As Panel = DirectCast(ColOfPanels(CurPanelNr - 1), Panel)
            NewPanel.Visible = True

            'Alle anderen Panels wieder unsichtbar machen
            For i As Integer = 0 To ColOfPanels.Count - 1
                If i <> CurPanelNr - 1 Then DirectCast(ColOfPanels(i), Panel).Visible = False
            Next

            'Bei Wahl der letzten Ausgabeseite wird der Nachweis für alle Schrauben geführt.
            If CurPanelNr = 5 Then
                'Ergebnisse als Text ausgeben
                If CalculationDone = False Then
                    ' Panels 5 and 6 run the same block while CalculationDone is False. Inputs
                    ' from get_EingabeParameter are stored in NachweisM01 and verified for all
                    ' screws at the current form's top and left. The flag is then set and the
                    ' tree's main nodes are checked, so later visits skip the calculation while
                    ' the flag stays True.
                    Me.Cursor = Cursors.WaitCursor
                    'Ausdruck in der RichEditBox 4 Nachweis vorbereiten

                    NachweisM01.Eingabe = get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M01_ForAllScrews(Me.NachweisM01, ModulInitialisierenClass.CurCalModul.CurForm.Top, ModulInitialisierenClass.CurCalModul.CurForm.Left, "")
                    CalculationDone = True
                    Call VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Me.Tree_VM)

                    Me.Cursor = Cursors.Default
                End If

            ElseIf CurPanelNr = 6 Then
                'Ergebnisse als Text ausgeben
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor
                    'Ausdruck in der RichEditBox 4 Nachweis vorbereiten

                    NachweisM01.Eingabe = get_EingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M01_ForAllScrews(Me.NachweisM01, ModulInitialisierenClass.CurCalModul.CurForm.Top, ModulInitialisierenClass.CurCalModul.CurForm.Left, "")
                    CalculationDone = True
                    Call VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Me.Tree_VM)

                    Me.Cursor = Cursors.Default
                End If

                'Normal Über alle Schrauben berechnen
                If NachweisM01.Eingabe.DaeDruckfest = True Then
                    'Schraubenzahl ist durch Anisotropiebedingung festgelegt
                    NachweisM01.VarId = 0
                Else : 'VarId setzt sich zusammen aus AnzahlVar und Variationsnummer der Schraubenanordnung
                    'From 09.02.2017 ID incl the Schraube of the Hauptträger aus Paneleinstellung in Tree_VM steht in .Tag
                    NachweisM01.VarId = Val(SelectedRadioButton(P05).Tag) 'VarId setzt sich zusammen aus AnzahlVar und Variationsnummer der Schraubenanordnung
                    ' VarId is 0 when DaeDruckfest is True, because the screw count is then fixed.
                    ' Otherwise it is the Tag value of the checked RadioButton in P05, and for
                    ' three FIRM keys without optimization it is forced to 1.
                    If (FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX") And Not NachweisM01.Optimieren Then NachweisM01.VarId = 1
                End If

                'Ausgewählten Treenode ermitteln, um dann Auswertung bezüglich NrSchr durchzuführen.
                Dim NrSchr As Integer = Tree_VM.SelectedNode.Tag

                ' The line above expects Tree_VM to have a selected node. Entry 1 of the print
                ' list becomes the Sattel region image when opt24 is checked, otherwise the Pult
                ' image.
                If Me.opt24.Checked = True Then
                    'Sattel
                    BMPCollection(1) = Me.picbox_BereicheSattel.Image
                Else
                    'Pultdach
                    BMPCollection(1) = Me.picbox_BereichePult.Image
                End If

                'Diese Subroutine führt die Visualisierung des Stabes und der Schraubenanordnung durch
                ShowSolutions()

                'Visualisierung der gesamten Holzbaufläche
                DachflaechenProjektion()

            End If

            ' Both main-menu items are enabled only on panel 6 and disabled on panels 1 to 5.
            If CurPanelNr < 6 Then
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
            End If

        End If
    End Sub

#End Region

#Region "Private Subs"
    ''' <summary>
    ''' Enables opt51B and opt51C only when NachweisM01.WahlAnordnung is True and disables them
    ''' otherwise. When DaeDruckfest is True both options keep whatever state they had.
    ''' </summary>
    Private Sub set_WahlSchraubenanordnung()
        If Not NachweisM01.Eingabe.DaeDruckfest Then
            If NachweisM01.WahlAnordnung Then
                Me.opt51B.Enabled = True
                Me.opt51C.Enabled = True
            Else
                Me.opt51B.Enabled = False
                Me.opt51C.Enabled = False
            End If
        End If
    End Sub
#End Region



End Class

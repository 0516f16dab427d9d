' Lays out and runs the input side of the GALDETRA module form: it sets up the controls on Load,
' slides between six input panels, starts the static calculation and draws its results. The
' StatikM_Berechnung_Obj setter copies DBCom, Sprache and FIRM, which Load reads, so it must be
' assigned before the form loads, as must ComboBoxVerwaltenObj, VM_TreeVerwaltenObj and
' frmMainMDI. PanelButtonClick is the hub of the form: it builds the input record through
' get_EingabeParameter and get_TextEingabeParameter, hands it to the calculation object, and sets
' CalculationDone so the calculation runs only once while that flag stays True. BMPCollection is
' shared with the main MDI form, and its slot order is fixed during Load.
#Region "Imports"
Imports SteuerelementeVerwalten
Imports GlobaleVariablen
Imports VMTreeVerwalten

#End Region 'Imports

Partial Public Class frm_Modul01_GALDETRA
    Inherits System.Windows.Forms.Form

#Region "Properties"

    ''' <summary>
    ''' The setter also caches DBCom, Sprache and FIRM from the new object, so the read-only
    ''' properties below only change when this is assigned; assigning Nothing raises an exception
    ''' when DBCom is read from it.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj() As StatikM01.StatikM01_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM01.StatikM01_Berechnung)
            _StatikM_Berechnung_Obj = value
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = _StatikM_Berechnung_Obj.Sprache
            _FIRM = _StatikM_Berechnung_Obj.FIRM
        End Set
    End Property

    ''' <summary>
    ''' The setter caches the output object's AusgabeFormelObj, which is exposed read-only through
    ''' AusgabeFormelObj.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj() As StatikM01.StatikM01_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM01.StatikM01_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    ''' <summary>
    ''' Set only by the StatikM_Berechnung_Obj setter; Load uses it for the localized first entry of
    ''' dd_SelVM.
    ''' </summary>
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

    ''' <summary>
    ''' Firm key copied from the calculation object; Load and PanelButtonClick branch on the values
    ''' "SOLLAVO", "TORDETRO" and "GALDETRA".
    ''' </summary>
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    Public ReadOnly Property LogoBMP As Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property

    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    ''' <summary>
    ''' Returns the main form's own ArrayList, not a copy, so the Clear and Add calls in Load and
    ''' the slot-1 replacement in PanelButtonClick change the list the main form sees.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            Return frm_MainMDI.BMPCollection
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

    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VMTreeVerwalten.VM_TreeVerwaltenClass)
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

    Public Property ModulInitialisierenObj() As ModulInitialisierenClass
        Get
            Return _ModulInitialisierenObj
        End Get
        Set(ByVal value As ModulInitialisierenClass)
            _ModulInitialisierenObj = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the shared GlobaleVariablenClass value; nothing is stored on this
    ''' form.
    ''' </summary>
    Public ReadOnly Property GLobalLocation() As Point
        Get
            Return GlobaleVariablenClass.GLobalLocation
        End Get
    End Property

    Public ReadOnly Property GlobalString01() As String
        Get
            Return GlobaleVariablenClass.GlobalString01
        End Get
    End Property

    ''' <summary>
    ''' Plain stored value, paired with the width property below.
    ''' </summary>
    Public Property frmMainMDI_MainMDI_Panel1_Height() As Integer
        Get
            Return _frmMainMDI_MainMDI_Panel1_Height
        End Get
        Set(ByVal value As Integer)
            _frmMainMDI_MainMDI_Panel1_Height = value
        End Set
    End Property

    Public Property frmMainMDI_MainMDI_Panel1_Width() As Integer
        Get
            Return _frmMainMDI_MainMDI_Panel1_Width
        End Get
        Set(ByVal value As Integer)
            _frmMainMDI_MainMDI_Panel1_Width = value
        End Set
    End Property

#End Region 'Properties

#Region "Methods"

#Region "Form"

    ''' <summary>
    ''' Order matters here: each radio group gets its handler before its default option is checked,
    ''' the tree is filled before dd_SelVM copies its node texts, and the panels are positioned
    ''' before the panel buttons can move them.
    ''' </summary>
    Private Sub frm_Modul01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Default screw-in angle; get_EingabeParameter reads this box back as
        ' EinSchraubWinkel_GRAD.
        txt_AlfaSr.Text = "60"

        ' Puts P_GL_OSB exactly on top of P_GL_NH, so the two belt-length option panels share one
        ' spot on the form.
        P_GL_OSB.Left = P_GL_NH.Left

        P_GL_OSB.Top = P_GL_NH.Top

        lab_t61head.Visible = False

        txt_Pakete.Visible = False
        PicErgebnis.Visible = False

        Dim i As Integer, j As Integer
        Dim triControl As Control
        Dim CurButton As Button
        Dim MyNode As TreeNode
        Dim CurPanel As Panel

        Dim CurBMP As Bitmap = CType(frmMainMDI.frmSTRUCTURE.PicLogoGALDETRA.Image, Bitmap)
        ' Scales the logo to a height of 70 while keeping its aspect ratio, e.g. a 140 x 420
        ' source gives CInt(70 / 140 * 420) = 210 as width; the picture box itself stays 310 wide.
        Dim myWidth As Integer = CInt(70 / CurBMP.Height * CurBMP.Width)
        Dim NewImageSize As New Size(myWidth, 70)

        With PicLogo
            .Top = 5
            .Left = 5
            .Height = 70
            .Width = 310
            .BackColor = System.Drawing.Color.White
            .Visible = True
        End With

        PicLogo.Image = New Bitmap(CType(CurBMP, Image), NewImageSize)

        ' A FIRM value that matches none of the three cases changes no controls, and
        ' NachweisM01.Optimieren keeps whatever value it already had.
        Select Case FIRM
            Case "SOLLAVO"
                NachweisM01.Optimieren = True
                opt42.Enabled = True
                txt_Projekt.Visible = False
            Case "TORDETRO"
                NachweisM01.Optimieren = True
                opt_Mat2GL.Visible = False
                P_GL_OSB.Visible = False
                txt_Pakete.Visible = False
            Case "GALDETRA"
                NachweisM01.Optimieren = False
                opt_Mat2GL.Visible = False
                P_GL_OSB.Visible = False
                txt_Pakete.Visible = False
        End Select

        ' The three opt51 variants can only be picked while optimizing; when not optimizing,
        ' opt51A is forced as the fixed choice.
        opt51A.Enabled = NachweisM01.Optimieren
        opt51B.Enabled = NachweisM01.Optimieren
        opt51C.Enabled = NachweisM01.Optimieren

        If NachweisM01.Optimieren = False Then
            opt51A.Checked = True
        End If

        If NachweisM01.Optimieren Then
            ' When optimizing, the tree is shortened so it ends where opt51A starts and the
            ' variant options below stay visible.
            Tree_VM.Height = Me.opt51A.Top - Me.Tree_VM.Top
        End If

        Me.BackColor = GlobalBackroundColor


        '*************************************************************************************************
        AddHandler btn_21.Click, AddressOf btnDiBT_Click
        AddHandler btn_31.Click, AddressOf btnDiBT_Click


        '*************************************************************************************************
        'Dachform/optDach/Optionfields
        '*************************************************************************************************
        For Each triControl In grp22.Controls

            ' Every radio button directly inside grp22 reports to optDachform_Changed; controls
            ' nested deeper are not visited by this loop.
            If TypeOf triControl Is RadioButton Then
                Dim myRadio As RadioButton = CType(triControl, RadioButton)
                AddHandler myRadio.CheckedChanged, AddressOf optDachform_Changed
            End If

        Next
        ' Because the handler is attached first, checking the default can already run
        ' optDachform_Changed if opt24 was not checked before; the name is then written to
        ' txt_optDach either way.
        opt24.Checked = True
        txt_optDach.Text = "opt24"


        '*************************************************************************************************
        'Höhenlage HuNN
        '*************************************************************************************************
        For Each triControl In grp23.Controls

            If TypeOf triControl Is RadioButton Then
                Dim myRadio As RadioButton = CType(triControl, RadioButton)
                AddHandler myRadio.CheckedChanged, AddressOf optHuNN_Changed
            End If

        Next

        opt26.Checked = True
        ' Same pattern as for the roof form: the default option is checked and its control name is
        ' stored in the matching text box.
        txt_optHNN.Text = "opt26"

        '*************************************************************************************************
        'Standort/optWind/Optionfields/ComboBox
        '*************************************************************************************************
        '01cbox-0
        '01cbox-1
        '01cbox-2
        '01cbox-3
        ListeStandortSituation(0) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-0")
        ' Together with index 0 just above, fills the four site-situation lists by the keys
        ' "01cbox-0" to "01cbox-3"; this needs ComboBoxVerwaltenObj to be assigned before Load.
        ListeStandortSituation(1) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-1")
        ListeStandortSituation(2) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-2")
        ListeStandortSituation(3) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-3")

        For Each triControl In grp24.Controls

            If TypeOf triControl Is RadioButton Then
                Dim myRadio As RadioButton = CType(triControl, RadioButton)
                AddHandler myRadio.CheckedChanged, AddressOf optWLZ_Changed
            End If


        Next

        ' Default wind-zone option; get_EingabeParameter later reads the Tag of the checked grp24
        ' button as WLZ.
        opt_WLZ1.Checked = True
        txt_optWLZ.Text = "opt_WLZ1"

        '*************************************************************************************************
        'EigenlastOption/optg/Optionfields
        '*************************************************************************************************
        For Each triControl In grp31.Controls

            If TypeOf triControl Is RadioButton Then
                Dim myRadio As RadioButton = CType(triControl, RadioButton)
                AddHandler myRadio.CheckedChanged, AddressOf optEigenlast_Changed
            End If

        Next

        opt_g1.Checked = True
        txt_optg.Text = "opt_g1"

        '*************************************************************************************************
        'Schneelast/opts/Optionfields
        '*************************************************************************************************
        For Each triControl In grp32.Controls

            If TypeOf triControl Is RadioButton Then
                Dim myRadio As RadioButton = CType(triControl, RadioButton)
                AddHandler myRadio.CheckedChanged, AddressOf optSchneelast_Changed
            End If

        Next

        ' Default snow option; get_ParameterSchnee reads the Tag of the checked grp32 button as
        ' the snow zone.
        opt_s1.Checked = True
        txt_opts.Text = "opt_s1"

        '*************************************************************************************************
        'Daemmstoff/opt4/Optionfields
        '*************************************************************************************************
        For Each triControl In grp41.Controls

            If TypeOf triControl Is RadioButton Then
                Dim myRadio As RadioButton = CType(triControl, RadioButton)
                AddHandler myRadio.CheckedChanged, AddressOf optDaemmstoff_Changed
            End If

        Next

        ' opt41 is the default insulation choice; in get_EingabeParameter it selects the branch
        ' for insulation that is not pressure-resistant.
        opt41.Checked = True
        txt_opt4.Text = "opt41"

        '*********************************************************
        '*Gurtlänge
        '*********************************************************
        For Each triControl In P_GL_NH.Controls
            If TypeOf triControl Is RadioButton Then
                Dim myRadio As RadioButton = CType(triControl, RadioButton)
                AddHandler myRadio.CheckedChanged, AddressOf optGL1_Changed
            End If
        Next

        opt_GL11.Checked = True
        txt_optGL1.Text = "opt_GL11"

        ' The OSB belt-length panel gets its own handler and default, separate from the NH panel
        ' it sits over.
        For Each triControl In P_GL_OSB.Controls
            If TypeOf triControl Is RadioButton Then
                Dim myRadio As RadioButton = CType(triControl, RadioButton)
                AddHandler myRadio.CheckedChanged, AddressOf optGL2_Changed
            End If
        Next

        opt_GL21.Checked = True
        txt_optGL2.Text = "opt_GL21"


        '********************************************************
        '*Gurtmaterial
        '********************************************************
        For Each triControl In grp43.Controls

            If TypeOf triControl Is RadioButton Then
                Dim myRadio As RadioButton = CType(triControl, RadioButton)
                AddHandler myRadio.CheckedChanged, AddressOf optMatGL_Changed
            End If

        Next

        ' Default belt material is opt_Mat1GL, which makes get_EingabeParameter read from the
        ' P_GL_NH panel.
        opt_Mat1GL.Checked = True
        txt_optGLMat.Text = "opt_Mat1GL"

        For Each triControl In Me.Controls
            ' Runs after all group-specific handlers are attached and only for the form's direct
            ' child controls.
            Call DEFINE_LokalHandler(triControl)
        Next

        ' Builds the tree for the current module's key; this needs VM_TreeVerwaltenObj to be
        ' assigned before Load.
        VM_TreeVerwaltenObj.VM_TreeInitialisieren(Tree_VM,
                                                  ModulInitialisierenClass.CurCalModul.Key, "")

        Me.dd_SelVM.Items.Clear()
        ' Entry 0 is a localized placeholder text; PanelButtonClick turns selected index 0 into an
        ' empty string for the calculation.
        Call Me.dd_SelVM.Items.Add(DBCom.TextByTextID("01ddSelVM0001", Sprache.LandesKennungInput))

        ' Only the tree's top-level nodes are listed, in tree order, after the placeholder.
        For Each MyNode In Tree_VM.Nodes
            Call Me.dd_SelVM.Items.Add(MyNode.Text)
        Next MyNode

        dd_SelVM.SelectedIndex = 0

        Call ColOfPanels.Add(P01)
        Call ColOfPanels.Add(P02)
        Call ColOfPanels.Add(P03)
        Call ColOfPanels.Add(P04)
        Call ColOfPanels.Add(P05)
        Call ColOfPanels.Add(P06)

        ' Panel 1 is placed up with Tag 0 at top 80; the others are placed down with Tag 1, 420
        ' lower, e.g. i = 1 gives 5 + 30 + 420 + 75 = 530 and i = 5 gives 650.
        For i = 0 To ColOfPanels.Count - 1

            CurPanel = CType(ColOfPanels(i), Panel)

            With CurPanel
                If i = 0 Then
                    .Top = 5 + 30 * i + 75
                    .Tag = 0
                Else
                    .Top = 5 + 30 * i + 420 + 75
                    .Tag = 1
                End If
                .Left = 5
            End With
        Next i

        Call ColOfPanelButtons.Add(Me.btn_P01)
        Call ColOfPanelButtons.Add(Me.btn_P02)
        Call ColOfPanelButtons.Add(Me.btn_P03)
        Call ColOfPanelButtons.Add(Me.btn_P04)
        Call ColOfPanelButtons.Add(Me.btn_P05)
        Call ColOfPanelButtons.Add(Me.btn_P06)

        For j = 0 To ColOfPanelButtons.Count - 1
            CurButton = CType(ColOfPanelButtons(j), Button)

            ' All six buttons share PanelButtonClick, which finds the target panel from the last
            ' two characters of the button name.
            AddHandler CurButton.Click, AddressOf PanelButtonClick

            CurButton.ImageList = frmMainMDI.imgList_TreeViewVM
            CurButton.ImageIndex = 0
        Next

        PicSystemImage.Left = 325
        PicSystemImage.Top = 0
        PicSystemImage.Height = frmMainMDI.MainMDI_Panel1.Height
        ' The system picture fills the main panel to the right of x = 325, next to the 310-wide
        ' logo strip that starts at x = 5.
        PicSystemImage.Width = frmMainMDI.MainMDI_Panel1.Width - 325
        PicSystemImage.Visible = True
        PicSystemImage.BackColor = Color.White

        txt_Projekt.Text = ProjekteVerwaltenOberklasse.CurProject.ProjectName

        ' The drawing bitmap takes the size of the picbox_V1 image, so that picture box must
        ' already hold an image here.
        Me.CurSysBMP = New Bitmap(Me.picbox_V1.Image.Width, Me.picbox_V1.Image.Height)
        ' Slot order is fixed: 0 logo, 1 roof-region sketch, 2 to 4 the V0 to V2 images, 5 the
        ' drawing bitmap; PanelButtonClick overwrites slot 1 by index.
        Me.BMPCollection.Clear()
        Me.BMPCollection.Add(Me.LogoBMP)
        Me.BMPCollection.Add(Me.picbox_BereicheSattel.Image)
        Me.BMPCollection.Add(Me.picbox_V0.Image)
        Me.BMPCollection.Add(Me.picbox_V1.Image)
        Me.BMPCollection.Add(Me.picbox_V2.Image)
        Me.BMPCollection.Add(Me.CurSysBMP)

        ' PrintArea draws into CurSysBMP in point units; PanelButtonClick clears it before each
        ' results view.
        Me.PrintArea = Graphics.FromImage(Me.CurSysBMP)

        Me.PrintArea.PageUnit = GraphicsUnit.Point

        ' Result bitmap sized to the result box's client area and shown there directly.
        Me.SoluBMP = New Bitmap(Me.PicErgebnis.ClientSize.Width, Me.PicErgebnis.ClientSize.Height)
        Me.PicErgebnis.Image = CType(Me.SoluBMP, Image)

    End Sub

#End Region 'Form

#Region "Panel"

    Private Sub PanelButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only Button senders are handled; any other sender is ignored.
        If TypeOf sender Is Button Then
            Dim CurButton As Button
            Dim i As Integer, j As Integer
            Dim myButton As Button = CType(sender, Button)
            Dim DontChange As Boolean
            ' Buttons are matched by Name: the clicked button is passed with DontChange True and
            ' every other button with False to set the selection font.
            For j = 0 To ColOfPanelButtons.Count - 1
                CurButton = CType(ColOfPanelButtons(j), Button)
                If CurButton.Name = myButton.Name Then
                    DontChange = True
                Else
                    DontChange = False
                End If

                SteuerelementeVerwalten.RadioButtonsVerwalten.set_FontSelectedControl(CurButton, DontChange)
            Next j

            ' "btn_P05" gives 5; a button name that does not end in two digits makes CInt raise an
            ' exception.
            CurPanelNr = CInt(Strings.Right(myButton.Name, 2))

            If CurPanelNr = 6 Then PicErgebnis.Visible = True Else PicErgebnis.Visible = False

            Dim CurStep As Integer
            Dim CurPanel As Panel

            ' 60 steps of 7 pixels move a panel 420 pixels, the gap set in Load. Panels up to the
            ' clicked number that are still down move up, later panels that are up move down, and
            ' Tag flips on the last step; e.g. P03 goes from 560 to 140.
            For CurStep = 1 To 60
                For i = 1 To ColOfPanels.Count
                    ' P01 starts with Tag 0 and every button number is at least 1, so P01 always
                    ' stays in place.
                    If i <= CurPanelNr Then
                        CurPanel = CType(ColOfPanels(i - 1), Panel)
                        If Not CurPanel.Tag = 0 Then
                            CurPanel.Top = CurPanel.Top - 7
                            If CurStep = 60 Then CurPanel.Tag = 0
                        End If
                    Else
                        CurPanel = CType(ColOfPanels(i - 1), Panel)
                        If CurPanel.Tag = 0 Then
                            CurPanel.Top = CurPanel.Top + 7
                            If CurStep = 60 Then CurPanel.Tag = 1
                        End If

                    End If
                Next i
            Next

            If CurPanelNr = 5 Then
                ' While CalculationDone stays True, later clicks on panel 5 or 6 reuse the earlier
                ' result instead of calculating again.
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor
                    ' get_EingabeParameter returns a new record without the text fields, so
                    ' get_TextEingabeParameter has to run again afterwards to write them into the
                    ' record now held by Eingabe.
                    NachweisM01.Eingabe = get_EingabeParameter()
                    get_TextEingabeParameter()
                    ' The calculation receives the current module form's Top and Left and the
                    ' selected tree entry text, or an empty string while the placeholder at index
                    ' 0 is selected.
                    StatikM_Berechnung_Obj.Nachweis_M01_ForAllScrews(NachweisM01, ModulInitialisierenClass.CurCalModul.CurForm.Top,
                                                                   ModulInitialisierenClass.CurCalModul.CurForm.Left, CStr(IIf(Me.dd_SelVM.SelectedIndex = 0, "", Me.dd_SelVM.SelectedItem)))

                    CalculationDone = True

                    VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                    Me.Cursor = Cursors.Default
                End If

            ElseIf CurPanelNr = 6 Then
                ' Panel 6 runs the same calculation guard as panel 5, so jumping straight to the
                ' results still calculates first.
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor
                    NachweisM01.Eingabe = get_EingabeParameter()
                    get_TextEingabeParameter()
                    StatikM_Berechnung_Obj.Nachweis_M01_ForAllScrews(NachweisM01, ModulInitialisierenClass.CurCalModul.CurForm.Top,
                                                                   ModulInitialisierenClass.CurCalModul.CurForm.Left, CStr(IIf(Me.dd_SelVM.SelectedIndex = 0, "", Me.dd_SelVM.SelectedItem)))
                    CalculationDone = True
                    VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                    Me.Cursor = Cursors.Default
                End If

                ' Pressure-resistant insulation always uses variant 0; otherwise the Tag of the
                ' checked option in P05 is used, e.g. a Tag of "2" gives 2.
                If NachweisM01.Eingabe.DaeDruckfest Then
                    NachweisM01.VarId = 0
                Else
                    NachweisM01.VarId = CInt(Val(RadioButtonsVerwalten.SelectedRadioButton(P05).Tag))
                    ' Without optimizing, the variant is fixed by firm; of the firms, Load sets
                    ' Optimieren False only for GALDETRA.
                    If NachweisM01.Optimieren = False Then
                        Select Case FIRM
                            Case "SOLLAVO"
                                NachweisM01.VarId = 2
                            Case "TORDETRO"
                                NachweisM01.VarId = 1
                            Case "GALDETRA"
                                NachweisM01.VarId = 2
                        End Select
                    End If
                End If

                ' Reads the selected node's Tag as an integer; with no node selected, reading Tag
                ' from Nothing raises an exception.
                Dim GAUBE_Kind As Integer = CInt(Tree_VM.SelectedNode.Tag)

                PrintArea.Clear(Color.White)

                ' Slot 1 of the shared image list gets the saddle-roof regions when opt24 is
                ' checked and the mono-pitch regions otherwise, before ShowSolutions draws.
                If opt24.Checked Then
                    BMPCollection.Item(1) = picbox_BereicheSattel.Image

                Else
                    BMPCollection.Item(1) = picbox_BereichePult.Image
                End If
                ShowSolutions()
            End If

            ' Menu items 0401 and 0402 are enabled only while the results panel 6 is shown.
            If CurPanelNr < 6 Then
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
            End If
        End If

    End Sub

#End Region 'Panel

#Region "Sub/Func"

    ''' <summary>
    ''' Builds a new input record from the controls, dividing or multiplying several values by
    ''' powers of ten. It refreshes the text fields and the snow data in NachweisM01 first. Val
    ''' reads only a leading number and always uses '.' as the decimal separator, so "2,5" gives 2
    ''' and an empty box gives 0.
    ''' </summary>
    Private Function get_EingabeParameter() As StatikM01.StatikM01_Berechnung.StatikEingabeM01
        Dim myEingabeM01 As New StatikM01.StatikM01_Berechnung.StatikEingabeM01

        Dim MatNameGL As String
        Dim idGL As String

        get_TextEingabeParameter()
        get_ParameterSchnee()
        With NachweisM01.Berechnung

            ' Zone "0" replaces sk with the value typed in txt_s, e.g. 750 gives 0.000075; other
            ' zones keep the sk left in the Schnee record.
            If .Schnee.Zone = "0" Then .Schnee.sk = CSng(Val(txt_s.Text) / 10000000.0#)

            myEingabeM01.hFirst = CSng(Val(txt_optHoehe.Text))
            ' Ridge height bands: up to 10 gives 1, up to 18 gives 2, anything higher gives 3. For
            ' example, 12 gives hID 2.
            Select Case myEingabeM01.hFirst
                Case Is <= 10
                    myEingabeM01.hID = 1
                Case Is <= 18
                    myEingabeM01.hID = 2
                Case Else
                    myEingabeM01.hID = 3
            End Select

            ' Exactly 1000 still counts as HuNN1000 True, and so does an empty box, because it
            ' reads as 0.
            If Val(txt_HueNN.Text) > 1000.0# Then
                myEingabeM01.HuNN1000 = False
            Else
                myEingabeM01.HuNN1000 = True
            End If


            myEingabeM01.WLZ = CInt(Val(RadioButtonsVerwalten.SelectedRadioButton(grp24).Tag))
            myEingabeM01.NorddtTiefebene = IIf(chk_31.Checked, True, False)
            ' With no site entries, the wind value comes from txt_qWind and StandortID is 0;
            ' otherwise the ID is the 1-based index, so with no selection (-1) it is also 0, and
            ' qWindDef is 0.
            If Me.dd_Standort.Items.Count = 0 Then
                myEingabeM01.StandortID = 0
                myEingabeM01.StandortText = ""
                myEingabeM01.qWindDef = CSng(Val(txt_qWind.Text))
            Else
                myEingabeM01.StandortID = Me.dd_Standort.SelectedIndex + 1
                myEingabeM01.StandortText = CStr(Me.dd_Standort.SelectedItem)
                myEingabeM01.qWindDef = 0.0#
            End If


            myEingabeM01.DN_Grad = CSng(Val(txt_DN.Text))
            myEingabeM01.e_Sp = CSng(Val(txt_eSp.Text))
            ' Scaled by 100 (e.g. 4.5 gives 450), as the roof area below is scaled by 10000 and
            ' the loads are divided by 1000.
            myEingabeM01.L_Sp = CSng(Val(txt_lSp.Text) * 100.0#)
            myEingabeM01.L_Gl = 0.0#
            myEingabeM01.LFirst = 0.0#
            myEingabeM01.LOrtgang = 0.0#
            myEingabeM01.A_Dach = CSng(Val(txt_A.Text) * 10000.0#)
            myEingabeM01.SattelDach = opt24.Checked
            ' The roof-form name is the caption of whichever of opt24 and opt25 applies.
            myEingabeM01.Dachform = CStr(IIf(opt24.Checked, Me.opt24.Text, Me.opt25.Text))
            myEingabeM01.g = CSng(Val(txt_g.Text) / 1000.0#)
            myEingabeM01.s_0 = CSng(Val(txt_s.Text) / 1000.0#)

            ' opt41 means insulation that is not pressure-resistant, with both stiffness values 0;
            ' any other choice reads E_Dae and Sima10 divided by 10.
            If Me.opt41.Checked Then
                myEingabeM01.DaeDruckfest = False
                myEingabeM01.E_Dae = 0.0#
                myEingabeM01.Sima10 = 0.0#
                myEingabeM01.SrAnordnung = Me.lab_t46head.Text
            Else
                myEingabeM01.DaeDruckfest = True
                myEingabeM01.E_Dae = CSng(Val(txt_E_Dae.Text) / 10.0#)
                myEingabeM01.Sima10 = CSng(Val(txt_Sig10.Text) / 10.0#)
                myEingabeM01.SrAnordnung = Me.lab_t47head.Text
            End If

            ' Insulation thickness and the thickness from txt_t1UK are divided by 10 whichever
            ' insulation branch was taken.
            myEingabeM01.d_Dae = CSng(Val(txt_d_Dae.Text) / 10.0#)
            myEingabeM01.tUK1 = CSng(Val(txt_t1UK.Text) / 10.0#)

            myEingabeM01.EinSchraubWinkel_GRAD = CInt(Val(txt_AlfaSr.Text))

            If opt_Mat1GL.Checked Then
                myEingabeM01.MatGLisNH = True
                myEingabeM01.MatName = opt_Mat1GL.Text
                MatNameGL = CStr(RadioButtonsVerwalten.SelectedRadioButton(P_GL_NH).Tag)
                myEingabeM01.bGL = CSng(Val(Me.txt_hGL.Text) / 10.0#)
                myEingabeM01.hGL = CSng(Val(Me.txt_bGL.Text) / 10.0#)
                myEingabeM01.MatIndexGL = 5

            Else
                ' For the OSB belt, the width is fixed at 20 and the height comes from the checked
                ' OSB option's Tag divided by 10, e.g. "220" gives 22.
                myEingabeM01.MatGLisNH = False
                myEingabeM01.MatName = opt_Mat2GL.Text
                idGL = CStr(RadioButtonsVerwalten.SelectedRadioButton(P_GL_OSB).Tag)
                myEingabeM01.bGL = 20.0#
                myEingabeM01.hGL = CSng(Val(idGL) / 10.0#)
                myEingabeM01.MatIndexGL = 136
            End If

            ' The rafter material index is 5 for both belt materials.
            myEingabeM01.MatIndexSp = 5

        End With

        Return myEingabeM01

    End Function

    ''' <summary>
    ''' Copies the project, address and contact texts into whatever record NachweisM01.Eingabe holds
    ''' at the moment of the call.
    ''' </summary>
    Private Sub get_TextEingabeParameter()
        With NachweisM01.Eingabe
            .txt1 = Me.txt_Projekt.Text
            .txt2 = Me.txt_Auftrag.Text
            .txt3 = Me.txt_Strasse.Text
            .txt4 = Me.txt_Ort.Text
            .txt5 = Me.txt_Tel.Text
            .txt6 = Me.txt_Fax.Text
            .txt7 = Me.txt_Mail.Text
            .EindeckungText = Me.txt_gText.Text
            .NameDae = txt_DaeName.Text
        End With
    End Sub

    ''' <summary>
    ''' Fills the snow record with the roof pitch, no snow guard, the altitude and the zone Tag from
    ''' grp32, then passes it to the DIN 1055-5 (2005) snow-load routine.
    ''' </summary>
    Private Sub get_ParameterSchnee()
        NachweisM01.Berechnung.Schnee.DF_1.ALFA_Grad = CSng(Val(txt_DN.Text))
        NachweisM01.Berechnung.Schnee.DF_1.Schneefanggitter = False

        NachweisM01.Berechnung.Schnee.A = CSng(Val(txt_HueNN.Text))

        NachweisM01.Berechnung.Schnee.Zone = CStr(RadioButtonsVerwalten.SelectedRadioButton(grp32).Tag)
        StatikDIN1055.Statik_DIN1055_T5.get_Schneelast_DIN1055T5_2005(NachweisM01.Berechnung.Schnee)
    End Sub

#End Region 'Sub/Func

#End Region 'Methods

End Class

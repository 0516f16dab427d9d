' Collects the input for the timber-concrete composite calculation of module 0601 and hands it to
' MyStatikM0601_Berechnung_Obj. The Load handler wires the radio buttons, dropdowns and text
' boxes, then stacks six panels that are switched by a column of radio buttons. Each support's
' settings live as one "##"-separated record string in ColTBoxLagerDaten, selected through
' CurLagerNr. Entering a support box loads that record into the radio buttons and eccentricity
' boxes, and changing those controls writes it back. Any input change clears CalculationDone, so
' the next visit to panel 5 reruns get_EingabeParameter and StartCalculation.
Imports MainForms.ModGlobalConst
Imports ModGlobalConst
Imports BaseDataDefinition.MaterialRelated

Partial Public Class frm_Modul0601
    Inherits System.Windows.Forms.Form

#Region "Formhandler"
    ''' <summary>
    ''' Order matters here: the handlers are wired before the material lists are filled, so filling
    ''' dd_MatBauteil1/2 can already refill the strength class lists through MatBauteil_Selected.
    ''' PanelButtonClick must run last so panel 1 is shown and CurPanelNr is set.
    ''' </summary>
    Private Sub frm_Modul0601_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


#Region "1. Festlegen des Eingabefensters"
        ' All three option pairs end in LagerDatensatzInTBoxSchreiben, so toggling any of them
        ' rewrites the record of the support selected by CurLagerNr.
        AddHandler opt101a.CheckedChanged, AddressOf LagerSituationBetonplatte
        AddHandler opt101b.CheckedChanged, AddressOf LagerSituationBetonplatte
        AddHandler opt102a.CheckedChanged, AddressOf LagerungsartDirktIndirekt
        AddHandler opt102b.CheckedChanged, AddressOf LagerungsartDirktIndirekt
        AddHandler opt103a.CheckedChanged, AddressOf AufgehendeBauteile
        AddHandler opt103b.CheckedChanged, AddressOf AufgehendeBauteile

        ' The four composite options only store the chosen button's name in txt_VerbundSys;
        ' get_EingabeParameter maps that name to VerbundVar.
        AddHandler opt22A.CheckedChanged, AddressOf SetVerbundVariante
        AddHandler opt22B.CheckedChanged, AddressOf SetVerbundVariante
        AddHandler opt22C.CheckedChanged, AddressOf SetVerbundVariante
        AddHandler opt22D.CheckedChanged, AddressOf SetVerbundVariante

#End Region
#Region "Material und Festigkeitsklassen Initialisieren"
        ' Both dropdown pairs share one handler each, which tells them apart by control name.
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        ' The second argument is a list key; the two dropdowns use different keys, "Modul0601-1"
        ' and "Modul0601-2".
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul0601-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul0601-2")


#End Region
#Region "2. Handler für TextBoxen erzeugen"
        ' Each call registers the box and any MyTextBox nested in it. Registration adds handlers,
        ' so a box must be listed only once or its events would run twice.
        DEFINE_LokalHandler(TBox_L1)
        DEFINE_LokalHandler(TBox_L2)
        DEFINE_LokalHandler(TBox_L3)
        DEFINE_LokalHandler(TBox_L4)
        DEFINE_LokalHandler(TBox_L5)
        DEFINE_LokalHandler(TBox_L6)
        DEFINE_LokalHandler(TBox_LLager1)
        DEFINE_LokalHandler(TBox_LLager2)
        DEFINE_LokalHandler(TBox_LLager3)
        DEFINE_LokalHandler(TBox_LLager4)
        DEFINE_LokalHandler(TBox_LLager5)
        DEFINE_LokalHandler(TBox_Lager1)
        DEFINE_LokalHandler(TBox_Lager2)
        DEFINE_LokalHandler(TBox_Lager3)
        DEFINE_LokalHandler(TBox_Lager4)
        DEFINE_LokalHandler(TBox_Lager5)
        DEFINE_LokalHandler(TBox_e_cL)
        DEFINE_LokalHandler(TBox_e_cR)
        DEFINE_LokalHandler(TBox_eM)
        DEFINE_LokalHandler(txt_bT1)
        DEFINE_LokalHandler(txt_hT1)
        DEFINE_LokalHandler(txt_bT2)
        DEFINE_LokalHandler(txt_hT2)
        DEFINE_LokalHandler(txt_hBeton)

#End Region

#Region "3. Festlegen der Bedienoberfläche"
        Dim i As Integer
        Dim CurButton As RadioButton
        Dim CurPanel As Panel

        MainPanelM0601.Left = 0                                 'Mainpanel links oben
        ' The panel strip fills the lowest 270 pixels of the client area, and PicSystemImage takes
        ' the rest above it.
        MainPanelM0601.Top = Me.ClientSize.Height - 270          ' soll untere 270 Pixel belegen
        MainPanelM0601.Height = 270                             'Höhe von 270 Pixel
        MainPanelM0601.Width = 765                              'Breite gleich Beitefenster
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ColOfPanels.Add(P06)
        ' All six panels share the same position at Top 0 and Left 125, so only the one made
        ' visible is seen.
        For i = 0 To ColOfPanels.Count - 1
            CurPanel = CType(ColOfPanels.Item(i), Panel)
            With CurPanel
                .Top = 0        'Alle Controls übereinander plazieren
                .Left = 125     'und Vom Rand bischen abstand lassen
                .Visible = False
            End With
        Next

        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)
        ColOfPanelButtons.Add(btn_P06)

#Region "3a. Festlegen der Bedienoberfläche"
        ' The buttons are stacked 45 pixels apart, so button i sits at i*45, e.g. the fourth
        ' button (i = 3) at 135.
        For i = 0 To ColOfPanelButtons.Count - 1                'Buttons nach unten plazieren
            CurButton = CType(ColOfPanelButtons.Item(i), RadioButton)
            With CurButton
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave
                .ImageList = frmMainMDI.imgList_Buttons
                ' Tag holds the image index for the "OK" state, and Tag+1 is the error image that
                ' continueCheck switches to. "NONE" leaves the image unset.
                If Not CurButton.Tag = "NONE" Then .ImageIndex = CInt(Val(CurButton.Tag))
                .Top = i * 45
                .Left = 0
            End With
        Next i

        P01.Visible = True
        ' PanelButtonClick is called directly, so the first panel is highlighted and CurPanelNr is
        ' set at start.
        btn_P01.Checked = True
        PanelButtonClick(btn_P01, EventArgs.Empty)

#End Region
#End Region

        ' The sketch box fills exactly the area above the 270-pixel panel strip.
        With PicSystemImage                             'Graphik-Box als Mainpanel für grafische Elemente
            .Left = 0                                   'unten links im Fenster
            .Width = Me.ClientSize.Width                'den Bereich bedecken (beim Wachsen des Fensters weiter anpassen)
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With

    End Sub

#End Region

    ''' <summary>
    ''' Copies every form input into MyStatikM0601_Berechnung_Obj and must run before
    ''' StartCalculation. Val reads only the leading number with a period as decimal separator, so
    ''' "3,5" gives 3 and an empty box gives 0.
    ''' </summary>
    Private Sub get_EingabeParameter()
        With MyStatikM0601_Berechnung_Obj
            .StatSystem = StringStatSys


            ' Span lengths are scaled by 100, e.g. "4.5" becomes 450. Support lengths below are
            ' taken unscaled.
            .LBeam(0) = CSng(100 * Val(TBox_L1.Text))         ' Ta. 6.6-1
            .LBeam(1) = CSng(100 * Val(TBox_L2.Text))         ' Ta. 6.6-1
            .LBeam(2) = CSng(100 * Val(TBox_L3.Text))         ' Ta. 6.6-1
            .LBeam(3) = CSng(100 * Val(TBox_L4.Text))         ' Ta. 6.6-1
            .LBeam(4) = CSng(100 * Val(TBox_L5.Text))         ' Ta. 6.6-1
            .LBeam(5) = CSng(100 * Val(TBox_L6.Text))         ' Ta. 6.6-1
            ' Five support lengths for six spans: support k lies between span k and span k+1.
            .LSup(0) = Val(TBox_LLager1.Text)                 ' Ta. 6.6-1
            .LSup(1) = Val(TBox_LLager2.Text)                 ' Ta. 6.6-1
            .LSup(2) = Val(TBox_LLager3.Text)                 ' Ta. 6.6-1
            .LSup(3) = Val(TBox_LLager4.Text)                 ' Ta. 6.6-1
            .LSup(4) = Val(TBox_LLager5.Text)                 ' Ta. 6.6-1
            ' LagerSituationUebertragen only writes dX_Plate_ri(0..4) and dX_Plate_le(1..5), so
            ' these two outer ends keep the 0 set here.
            .dX_Plate_le(0) = 0                             ' Überstand am linken Anfang gleich 0
            .dX_Plate_ri(5) = 0                             ' überstand am rechten Ende Gleich 0

            '########################## Übernahme der Lagerpositionen
            LagerSituationUebertragen(TBox_Lager1.Text, 0)
            ' Support k fills the right end of span k and the left end of span k+1. Each record
            ' must therefore split into at least five fields.
            LagerSituationUebertragen(TBox_Lager2.Text, 1)
            LagerSituationUebertragen(TBox_Lager3.Text, 2)
            LagerSituationUebertragen(TBox_Lager4.Text, 3)
            LagerSituationUebertragen(TBox_Lager5.Text, 4)

            '############################### Definieren der Querschnittswerte für das
            '                   Zugbelastete Holzbauteil
            .TimberElement.Querschnittswerte.b = CSng(Val(txt_bT1.Text))
            ' The fastener width and thickness reuse the same two boxes as the section width and
            ' height.
            .TimberElement.Querschnittswerte.h = CSng(Val(txt_hT1.Text))
            .TimberElement.Querschnittswerte.b_Fastener = CSng(Val(txt_bT1.Text))
            .TimberElement.Querschnittswerte.t_Fastener = CSng(Val(txt_hT1.Text))
            ' The material key is found by the dropdown's item text, while the strength class key
            ' is found by its list position. Both are stored as strings.
            .MatKeyBeam = CStr(MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index)
            .FKLKeyBeam = CStr(MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index)


            ' txt_bT2 sets e_Beam, which also serves as the interlayer width in the rectangle
            ' section below.
            .e_Beam = Val(txt_bT2.Text)

            '############################### Definieren der Querschnittswerte für den
            '                  Betonquerschnitt
            .ConcreteElement.Querschnittswerte.h = CSng(Val(txt_hBeton.Text))
            ' This stiffness is a fixed value, not read from any input on this form.
            .ConcreteElement.E_cm = 2880
            .InterlayerElement.Querschnittswerte.Set_RechteckQuerschnitt(.e_Beam, CSng(Val(txt_hT2.Text)))
            '############################### Definieren der Querschnittswerte für das
            '                   Druckbelastete Holzbauteil
            .MatKeyBoarding = CStr(MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Index)
            ' The boarding uses Liste2FKL, which MatBauteil_Selected refills for the second
            ' dropdown.
            .FKLKeyBoarding = CStr(MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index)


            .TextLastTyp11 = txt_LastTyp11.Text                               'Schreiben des Lasttextes
            .TextLastTyp21 = txt_LastTyp21.Text
            .TextLastTyp31 = txt_LastTyp31.Text

            ' Any other text, including an empty one when no option was chosen, leaves VerbundVar
            ' unchanged.
            Select Case txt_VerbundSys.Text
                Case "opt22A" : .VerbundVar = 0
                Case "opt22B" : .VerbundVar = 1
                Case "opt22C" : .VerbundVar = 2
                Case "opt22D" : .VerbundVar = 3
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Decodes one support record into the plate gaps, the direct/indirect flag and the wall
    ''' offsets on both sides of support MyLagerIndex. Field 0 selects the plate gaps, fields 1 and
    ''' 2 give them, field 3 gives the support type and field 4 gives the rising elements.
    ''' </summary>
    Private Sub LagerSituationUebertragen(ByVal MyLagerDaten As String,
                                          ByVal MyLagerIndex As Integer)
        Dim MytempArray() As String

        With MyStatikM0601_Berechnung_Obj
            ' A record written by LagerDatensatzInTBoxSchreiben ends in "##", so it splits into
            ' six parts with an empty last one. The default "A##0.0##0.0##A##A" splits into five
            ' parts.
            MytempArray = Split(MyLagerDaten, "##")
            ' With "A##1.5##2##..." the right gap of span k becomes 1.5 and the left gap of span
            ' k+1 becomes 2. Otherwise both are marked with -1.
            If MytempArray(0) = "A" Then
                .dX_Plate_ri(MyLagerIndex) = CSng(Val(MytempArray(1)))
                .dX_Plate_le(MyLagerIndex + 1) = CSng(Val(MytempArray(2)))
            Else
                .dX_Plate_ri(MyLagerIndex) = -1
                .dX_Plate_le(MyLagerIndex + 1) = -1
            End If

            ' Field 3 is "A" for a direct support; anything else counts as indirect.
            If MytempArray(3) = "A" Then
                .SupDirekt(MyLagerIndex) = True
            Else
                .SupDirekt(MyLagerIndex) = False
            End If

            ' With rising elements ("A"), both sides of the support get the calculation object's
            ' own dxWall value rather than any form input.
            If MytempArray(4) = "A" Then
                .dX_Con_ri(MyLagerIndex) = .dxWall
                .dX_Con_le(MyLagerIndex + 1) = .dxWall
            Else
                .dX_Con_ri(MyLagerIndex) = 0
                .dX_Con_le(MyLagerIndex + 1) = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Refills the matching strength class list for the chosen material. The selected index is also
    ''' kept in a hidden text box, txt_MatBauteil1 or 2.
    ''' </summary>
    Private Sub MatBauteil_Selected(sender As Object, e As EventArgs)
        If Not TypeOf (sender) Is ComboBox Then Exit Sub
        Dim myCurControl As ComboBox = CType(sender, ComboBox)

        ' Any ComboBox not named dd_MatBauteil1 is treated as the second component.
        If myCurControl.Name = "dd_MatBauteil1" Then
            MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1,
                                                   MaterialVerwObj.get_MaterialListIndex(CStr(myCurControl.SelectedItem)), 1)
            txt_MatBauteil1.Text = CStr(myCurControl.SelectedIndex)
        Else
            MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2,
                                                   MaterialVerwObj.get_MaterialListIndex(CStr(myCurControl.SelectedItem)), 2)
            txt_MatBauteil2.Text = CStr(myCurControl.SelectedIndex)
        End If
        ' A new material invalidates earlier results, so panel 5 will recalculate.
        CalculationDone = False
    End Sub

    ''' <summary>
    ''' Only mirrors the selected strength class index into its hidden text box and invalidates the
    ''' results.
    ''' </summary>
    Private Sub FKLBauteil_Selected(sender As Object, e As EventArgs)
        If Not TypeOf (sender) Is ComboBox Then Exit Sub
        Dim myCurControl As ComboBox = CType(sender, ComboBox)

        If myCurControl.Name = "dd_FKLBauteil1" Then
            txt_FKLBauteil1.Text = CStr(myCurControl.SelectedIndex)
        Else
            txt_FKLBauteil2.Text = CStr(myCurControl.SelectedIndex)
        End If
        CalculationDone = False
    End Sub

    ''' <summary>
    ''' The eccentricity boxes are enabled only when the event comes from opt101a. The record is
    ''' then rewritten from the current control states.
    ''' </summary>
    Private Sub LagerSituationBetonplatte(sender As Object, e As EventArgs)
        Dim myCurRadioButton As RadioButton = CType(sender, RadioButton)
        Dim myState As Boolean

        ' The decision depends on which button raised the event, not on its Checked value.
        If myCurRadioButton Is opt101a Then
            myState = True
        Else
            myState = False
        End If

        TBox_e_cL.Enabled = myState
        TBox_e_cR.Enabled = myState

        LagerDatensatzInTBoxSchreiben()
    End Sub

    ''' <summary>
    ''' Besides updating the record, the sketch is redrawn because the support type is drawn in it.
    ''' </summary>
    Private Sub LagerungsartDirktIndirekt(sender As Object, e As EventArgs)
        LagerDatensatzInTBoxSchreiben()
        SystemSkizzeZeichnen()
    End Sub

    Private Sub AufgehendeBauteile(sender As Object, e As EventArgs)
        LagerDatensatzInTBoxSchreiben()
    End Sub

    ''' <summary>
    ''' The radio button's own name, e.g. "opt22C", is the stored value; get_EingabeParameter turns
    ''' it into 2.
    ''' </summary>
    Private Sub SetVerbundVariante(sender As Object, e As EventArgs)
        Dim myRadioButton As RadioButton = CType(sender, RadioButton)

        txt_VerbundSys.Text = myRadioButton.Name
        CalculationDone = False
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, so children are registered before their parent. Every
    ''' MyTextBox found gets the Enter, TextChanged and Leave handlers and is added to
    ''' ColOfMyControlInM0601.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        'Alle untergeordneten Controlls Suchen
        If Not CurControl.Controls.Count = 0 Then               'Untergeordente Steuerelemente suchen beginnt
            Dim S As Control
            ' The recursion stops at controls without children.
            For Each S In CurControl.Controls
                DEFINE_LokalHandler(S)
            Next
        End If

        If TypeOf CurControl Is MyControls.MyTextBox Then           'Hier werden die unterschiedlcihen
            Dim CurTextBox As MyControls.MyTextBox = CType(CurControl, MyControls.MyTextBox)
            AddHandler CurTextBox.Enter, AddressOf TBoxM06Enter
            AddHandler CurTextBox.TextChanged, AddressOf TBoxM0601TextChanged
            AddHandler CurTextBox.Leave, AddressOf TBoxM06Leave
            ' This collection is what check_IfIndexGrpIsOK inspects when continueCheck validates a
            ' group.
            ColOfMyControlInM0601.Add(CurTextBox)
        End If
    End Sub

#Region "TBoxHandler M0601"

    ''' <summary>
    ''' Decides whether the entered box belongs to the support input and, if so, which support is
    ''' edited. The support option groups are enabled only for those boxes.
    ''' </summary>
    Private Sub TBoxM06Enter(sender As Object, e As EventArgs)
        Dim CurTextBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        Dim myChecNr As Integer
        Dim CheckBool As Boolean

        CheckBool = False
        NameOfCurTBox = CurTextBox.Name

        ' The eccentricity boxes keep the current CurLagerNr, so editing them stays on the support
        ' chosen last.
        If CurTextBox.Name = "TBox_e_cL" Or
            CurTextBox.Name = "TBox_e_cR" Or
            CurTextBox.Name = "TBox_eM" Then
            CheckBool = True
        Else
            CurLagerNr = -1
            ' A support length box at position k sets CurLagerNr to k+1, e.g. the first box gives
            ' 1. Any other box sets it to -1, so no support is selected.
            For myChecNr = 0 To UBound(ColTBoxLagerLaengen)
                If CurTextBox Is ColTBoxLagerLaengen(myChecNr) Then
                    CheckBool = True
                    CurLagerNr = myChecNr + 1
                    Exit For
                End If
            Next
        End If
        '############### Check if Element is between

        grp11.Enabled = CheckBool
        ' Disabled groups stop the support option handlers from writing a record while CurLagerNr
        ' is -1.
        grp13.Enabled = CheckBool
        grp14.Enabled = CheckBool

        ' Loads the selected support's record into the options and eccentricity boxes before the
        ' sketch is drawn with it.
        If CheckBool Then LagerDatensatzAusTBoxLesen()
        SystemSkizzeZeichnen()

        '############################## Alte Grafik
        If Einsetze3DGrafik Then
            '################ Kein Refresh erforderli da kein Grafische Element
        Else
            PicSystemImage.Invalidate()
        End If


        ' The shared text box manager is told last, after the form state has been updated.
        TextBoxVerwaltungObj.TextBoxesEnter(CurTextBox)
    End Sub

    ''' <summary>
    ''' Runs for every change of a registered box, typed or set by code. It invalidates results,
    ''' refreshes the error marker and rechecks the box's panel group.
    ''' </summary>
    Private Sub TBoxM0601TextChanged(sender As Object, e As EventArgs)
        Dim CurTextBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)

        TextBoxVerwaltungObj.TextBoxesChange(CurTextBox)
        CalculationDone = False

        ' The static system string is passed on to the load configuration control before the
        ' sketch is redrawn.
        If CurTextBox.Name = "txt_StSys" Then
            MyLoadConfigControlGSL.MyStaticSystem = StringStatSys
            StabFelderSchalten()
        End If


        ' Eccentricity edits are written straight into the current support's record; a text
        ' set while the box is not being edited (a support's record read, a position opened or
        ' reset) is not.
        If (CurTextBox.Name = "TBox_e_cL" Or
            CurTextBox.Name = "TBox_e_cR") And CurTextBox.Name = NameOfCurTBox Then
            LagerDatensatzInTBoxSchreiben()
        End If

        ' ErrorNr comes from the box itself and sets or clears its error marker.
        frmMainMDI.SET_ErrorProvider(CurTextBox, CurTextBox.ErrorNr)

        With CurTextBox
            ' GrpIndex is the 1-based number of the panel button that the box belongs to.
            continueCheck(.GrpIndex)
        End With

        PicSystemImage.Invalidate()

    End Sub

    ''' <summary>
    ''' Clearing NameOfCurTBox here is what stops later code-driven text changes from writing into a
    ''' support record.
    ''' </summary>
    Private Sub TBoxM06Leave(sender As Object, e As EventArgs)
        Dim CurTextBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)

        TextBoxVerwaltungObj.TextBoxesLeave(CurTextBox)

        NameOfCurTBox = ""
        '############################## Alte Grafik
        If Einsetze3DGrafik Then
            ' With the 3D view the parameters are pushed to the calculation object on each leave;
            ' otherwise only the sketch is repainted.
            get_EingabeParameter()
        Else
            PicSystemImage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Sets the group's button to its OK or error image, then gates the later buttons by those
    ''' images. btn_P05 requires buttons 1-4 to be OK, and btn_P06 also requires button 5.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        Dim CurButton As RadioButton

        Dim i As Integer
        Dim myCheckIsOK As Boolean
        Dim myContinueIsOK As Boolean

        ' A group index with no button, e.g. 0, ends the check without changing anything.
        Try
            CurButton = CType(ColOfPanelButtons(CurGrpindex - 1), RadioButton)
        Catch
            Exit Sub
        End Try

        ' With Tag "12", a valid group shows image 12 and an invalid group shows 13.
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM0601) Then
            CurButton.ImageIndex = CInt(Val(CurButton.Tag))
        Else
            CurButton.ImageIndex = CInt(Val(CurButton.Tag) + 1)
        End If

        ' The gating reads the images, so a group counts as faulty only if it was last checked
        ' with an error.
        myCheckIsOK = True
        myContinueIsOK = True
        For i = 1 To 4
            CurButton = CType(ColOfPanelButtons(i - 1), RadioButton)
            If CurButton.ImageIndex = Val(CurButton.Tag) + 1 Then
                myCheckIsOK = False
                myContinueIsOK = False
                Exit For
            End If
        Next
        ' Button 5 blocks only btn_P06, not btn_P05.
        CurButton = CType(ColOfPanelButtons(4), RadioButton)
        If CurButton.ImageIndex = Val(CurButton.Tag) + 1 Then
            myContinueIsOK = False
        End If

        btn_P05.Enabled = myCheckIsOK
        btn_P06.Enabled = myContinueIsOK
    End Sub

#End Region
#Region "Handelt sind zur Visuellen Darstellung der BedienElemente"
    ''' <summary>
    ''' Hover highlight: OldButton remembers the last hovered button, which is reset to plain when
    ''' unchecked or to the checked cyan otherwise.
    ''' </summary>
    Private Sub btn_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim CurButton As RadioButton = CType(sender, RadioButton)

        ' Repeated moves over the same button do nothing.
        If CurButton Is OldButton Then Exit Sub

        If Not IsNothing(OldButton) Then
            If OldButton.Checked = False Then
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = System.Drawing.Color.FromArgb(0, 255, 255)
            End If
        End If
        If CurButton.Checked = False Then
            CurButton.BackColor = Color.FromArgb(192, 255, 255)
        End If
        OldButton = CurButton
    End Sub

    ''' <summary>
    ''' Restores the last hovered button's colour and forgets it, so the next move starts fresh.
    ''' </summary>
    Private Sub btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsNothing(OldButton) Then Exit Sub
        If OldButton.Checked = False Then
            OldButton.BackColor = SystemColors.Control
        Else
            OldButton.BackColor = System.Drawing.Color.FromArgb(0, 255, 255)
        End If
        OldButton = Nothing
    End Sub

    ''' <summary>
    ''' Switches to the panel named by the clicked button. It also runs the calculation on panel 5
    ''' and shows results on panel 6.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Not TypeOf sender Is RadioButton Then Exit Sub

        Dim MyPanelButton As RadioButton = CType(sender, RadioButton)
        Dim i As Integer

        If Not IsNothing(CheckedButton) Then
            CheckedButton.BackColor = SystemColors.Control
        End If
        MyPanelButton.BackColor = System.Drawing.Color.FromArgb(0, 255, 255)


        CheckedButton = MyPanelButton

        ' The panel number comes from the last two characters of the button name, e.g. "btn_P05"
        ' gives 5. Names must end in two digits.
        CurPanelNr = CInt(Strings.Right(MyPanelButton.Name, 2))

        Dim PanelInStuetzung As Panel
        PanelInStuetzung = CType(ColOfPanels(CurPanelNr - 1), Panel)
        PanelInStuetzung.Visible = True

        ' Every other panel is hidden, so exactly one stays visible.
        For i = 0 To ColOfPanels.Count - 1
            If Not i = CurPanelNr - 1 Then
                PanelInStuetzung = CType(ColOfPanels(i), Panel)
                PanelInStuetzung.Visible = False
            End If
        Next

        ' The calculation runs only while CalculationDone is false and is marked done after the
        ' run, so later clicks only show the panel until an input clears the flag.
        If CurPanelNr = 5 Then
            If Not CalculationDone Then
                Me.Cursor = Cursors.WaitCursor
                ' The input is collected right before calculating, so the run uses the current
                ' form values.
                get_EingabeParameter()
                MyStatikM0601_Berechnung_Obj.StartCalculation()
                CalculationDone = True
                VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                With MyStatikM0601_Berechnung_Obj.Connector
                    txt_SrTyp.Text = .VM_Typ
                    txt_Kopfform.Text = .Kopfform
                    ' The connector's diameter and length are scaled by 10 for display, e.g. d_1 =
                    ' 0.8 shows "8.0".
                    txt_dSr.Text = (.d_1 * 10).ToString("0.0")
                    txt_lSr.Text = (.l_s * 10).ToString("0")
                End With
                Me.Cursor = Cursors.Default
            End If
        ElseIf CurPanelNr = 6 Then
            ' Panel 6 shows solutions only after a calculation; otherwise it opens unchanged.
            If Not CalculationDone Then
            Else
                ShowSolutions()
            End If

        End If

        ' Auschecken der Button Druck und Ausgabe: the report prints what panel 6 shows.
        If CurPanelNr = 6 And CalculationDone Then
            frmMainMDI.MenuItem_0401.Enabled = True
            frmMainMDI.MenuItem_0402.Enabled = True
        Else
            frmMainMDI.MenuItem_0401.Enabled = False
            frmMainMDI.MenuItem_0402.Enabled = False
        End If

    End Sub

#End Region

#Region "LokalEventHandler für Grundeinstellung Stabstruktur"
    ''' <summary>
    ''' Lets the user pick the static system in a dialog, seeded with the current string, then
    ''' clears the inputs of parts set to "0".
    ''' </summary>
    Private Sub btn_StSys_Click(sender As Object, e As EventArgs) Handles btn_StSys.Click
        Dim i As Integer
        Dim StatSysAuswahlfrm As New Form_SelStatSys.frm_SelStatSys
        StatSysAuswahlfrm.MyStaticSystem = txt_StSys.Text

        StatSysAuswahlfrm.ShowDialog()

        StringStatSys = StatSysAuswahlfrm.MyStaticSystem
        StatSysAuswahlfrm.Dispose()
        txt_StSys.Text = StringStatSys

        ' Position 1 clears the first span; position 2 is not checked.
        If Mid(StringStatSys, 1, 1) = "0" Then
            ColTBoxStab(0).Text = ""
        End If

        ' Positions 3 to 5 each clear a span, reset the support at the same index to the default
        ' record and empty its length. For example, "0" at position 4 resets index 3 of all three
        ' collections.
        For i = 3 To 5
            If Mid(StringStatSys, i, 1) = "0" Then
                ColTBoxStab(i - 1).Text = ""
                ColTBoxLagerDaten(i - 1).Text = "A##0.0##0.0##A##A"
                ColTBoxLagerLaengen(i - 1).Text = ""
            End If
        Next
        If Mid(StringStatSys, 6, 1) = "0" Then
            ColTBoxStab(5).Text = ""
        End If


    End Sub

#Region "VarianceHandler"
    ''' <summary>
    ''' Redraws the sketch; nothing else happens, whether or not txt_StSys is empty.
    ''' </summary>
    Private Sub StabFelderSchalten()
        SystemSkizzeZeichnen()
        If txt_StSys.Text = "" Then Exit Sub

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Each load text invalidates results. It is copied into its load configuration control only
    ''' while that control's echo is on.
    ''' </summary>
    Private Sub txt_LastTyp11_TextChanged(sender As Object, e As EventArgs) Handles txt_LastTyp11.TextChanged
        CalculationDone = False
        If Not MyLoadConfigControlGSL.MyEchoOn Then Exit Sub
        MyLoadConfigControlGSL.MyValueString = txt_LastTyp11.Text
    End Sub

    Private Sub txt_LastTyp21_TextChanged(sender As Object, e As EventArgs) Handles txt_LastTyp21.TextChanged
        CalculationDone = False
        If Not MyLoadConfigControlTPL.MyEchoOn Then Exit Sub
        MyLoadConfigControlTPL.MyValueString = txt_LastTyp21.Text
    End Sub

    Private Sub txt_LastTyp31_TextChanged(sender As Object, e As EventArgs) Handles txt_LastTyp31.TextChanged
        CalculationDone = False
        If Not MyLoadConfigControlEZL.MyEchoOn Then Exit Sub
        MyLoadConfigControlEZL.MyValueString = txt_LastTyp31.Text
    End Sub


    ''' <summary>
    ''' Builds the record "plate##eL##eR##support##rising##" for the support in CurLagerNr, which
    ''' must be at least 1. With opt101a, opt102b, opt103a and eccentricities 1 and 2 the record is
    ''' "A##1##2##B##A##".
    ''' </summary>
    Private Sub LagerDatensatzInTBoxSchreiben()
        Dim myTempString As String

        If opt101a.Checked Then
            myTempString = "A##"
        Else
            myTempString = "B##"
        End If

        ' The eccentricity texts are stored as typed, so they must not contain "##" or the fields
        ' would shift.
        myTempString = myTempString + TBox_e_cL.Text + "##" + TBox_e_cR.Text + "##"


        If opt102a.Checked Then
            myTempString = myTempString + "A##"
        Else
            myTempString = myTempString + "B##"
        End If

        If opt103a.Checked Then
            myTempString = myTempString + "A##"
        Else
            myTempString = myTempString + "B##"
        End If

        ' CurLagerNr is 1-based, hence the -1.
        ColTBoxLagerDaten(CurLagerNr - 1).Text = myTempString

    End Sub

    ''' <summary>
    ''' Reverse of LagerDatensatzInTBoxSchreiben: sets the options and eccentricity boxes from the
    ''' selected support's record. The record needs at least five fields.
    ''' </summary>
    Private Sub LagerDatensatzAusTBoxLesen()
        Dim myTempArray() As String
        myTempArray = Split(ColTBoxLagerDaten(CurLagerNr - 1).Text, "##")
        ' Checking an option raises its CheckedChanged handler, which writes the record again from
        ' the controls.
        If myTempArray(0) = "A" Then
            opt101a.Checked = True
        Else
            opt101b.Checked = True
        End If

        ' These are code-driven text changes; they write to the record only if the same box is the
        ' one being edited.
        TBox_e_cL.Text = myTempArray(1)
        TBox_e_cR.Text = myTempArray(2)

        If myTempArray(3) = "A" Then
            opt102a.Checked = True
        Else
            opt102b.Checked = True
        End If
        If myTempArray(4) = "A" Then
            opt103a.Checked = True
        Else
            opt103b.Checked = True
        End If


    End Sub

End Class

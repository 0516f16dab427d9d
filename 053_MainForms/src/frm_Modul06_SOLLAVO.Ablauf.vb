' Runs a screw-connection check between two timber members, one with HT properties and one with NT
' properties, inside a form built from five sliding panels. Load wires up the radio-button groups,
' the material lists and the text-box handlers, builds the calculation and graphics objects, and
' opens panel 1; it must run before any panel button is used, because those objects are created
' there. Each radio group records the name of its checked button in a text box, and
' get_EingabeParameter later looks the control up by that name to read its Tag and Text. Opening
' panel 4 or 5 copies all inputs into M06_Object and runs the check once, guarded by
' CalculationDone. Panel 5 also draws the connector selected in Tree_VM into the 800 x 450 system
' bitmap.
Option Explicit On

Imports System.Math
Imports System.Windows.Forms
Imports Ausgabe
Imports DateiVerwaltung
Imports GrafikGrundeinstellungen
Imports StatikM06
Imports MyControls
Imports NormEinstellungen
Imports SteuerelementeVerwalten
Imports StatikVerbindungsmittelAllgemein
Imports UpdateVerwalten
Imports VMTreeVerwalten
Imports SteuerelementeIdentifizieren

Partial Public Class frm_Modul06_SOLLAVO
    Inherits System.Windows.Forms.Form

#Region "Eigenschaften, die von Ober- bzw. Unterfenster(n) geerbt sind"
    Public Property StatikM_Ausgabe_Obj() As StatikM06.StatikM06_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM06.StatikM06_Ausgabe)
            ' The setter dereferences value to cache its AusgabeFormelObj, so assigning Nothing
            ' raises a NullReferenceException, and the cached formula object stays stale if the
            ' output object's AusgabeFormelObj is replaced later.
            _StatikM_Ausgabe_Obj = value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj

        End Set
    End Property

    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
        End Set
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    Public ReadOnly Property AusgabeFormelObj() As AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    ''' <summary>
    ''' Returns the list held by frm_MainMDI rather than a copy, so the Clear and Add in Load change
    ''' the main window's list directly.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property LogoBMP() As Image
        Get
            Return frm_Structure.LogoBMP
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

    Public Property VM_TreeVerwaltenObj() As VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VM_TreeVerwaltenClass)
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

    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property



#End Region


#Region "Load und Resize der Form "

    ''' <summary>
    ''' The order matters: radio handlers are attached before the defaults are checked, the
    ''' calculation object is created before the tree management that takes its connector list, and
    ''' the panels are positioned before btn_P01 is clicked to slide them.
    ''' </summary>
    Private Sub frm_Modul06_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim c_NW As Control
        Dim x As Integer
        Dim y As Integer
        Dim chb As RadioButton

        M06_GrafikObj = New StatikM06_GrafikIso("SOLLAVO")

        ' For the firm value "TORDETRO", the vertical-angle box and Panel21 are hidden. Panel21's
        ' handlers are still attached below and opt23A is still checked, so the input reading
        ' still sees SrVar = 1.
        If FIRM = "TORDETRO" Then

            'Die Frage, ob Ver- oder Zugschrauben mit passenden Unterlagsscheiben verwendet werden,
            ' wird je nach Firma unterschiedlich beantwortet --> hier gibt es das Unterlagsscheibensteuerelement nicht,
            ' daher muß es für diese Firma unsichtbar gemacht werden
            txt_AlfaV.Visible = False
            Panel21.Visible = False
        ElseIf FIRM = "SOLLAVO" Then

        End If
        Me.BackColor = GlobalBackroundColor

        'RadioButtonVerwalten initialisieren
        For Each c_NW In Me.grp_NKL.Controls
            If TypeOf c_NW Is RadioButton Then
                chb = DirectCast(c_NW, RadioButton)
                AddHandler chb.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        opt_NKL1.Checked = True
        ' txt_NKL holds the Name of the checked button, not its caption, because
        ' get_EingabeParameter resolves the control from this name.
        txt_NKL.Text = "opt_NKL1"

        ' Anonyme Steuerelemente initialisieren
        For Each c_NW In Me.grp_LED.Controls
            If TypeOf c_NW Is RadioButton Then
                chb = DirectCast(c_NW, RadioButton)
                AddHandler chb.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"

        For Each c_NW In Me.grp11.Controls
            If TypeOf c_NW Is RadioButton Then
                chb = DirectCast(c_NW, RadioButton)
                AddHandler chb.CheckedChanged, AddressOf optVarHT_Changed
            End If
        Next
        opt11A.Checked = True
        txt_VarHT.Text = "opt11A"

        ' The handler names and group names do not line up: Panel21 holds opt23A/opt23B, which
        ' drive SrVar, and grp23 holds opt21A/opt21B, which drive SrPaare.
        For Each c_NW In Me.Panel21.Controls
            If TypeOf c_NW Is RadioButton Then
                chb = DirectCast(c_NW, RadioButton)
                AddHandler chb.CheckedChanged, AddressOf optSchraubenAusrichtung_Changed
            End If
        Next
        opt23A.Checked = True
        txt_AlfaSr.Text = "opt23A"

        For Each c_NW In Me.grp23.Controls
            If TypeOf c_NW Is RadioButton Then
                chb = DirectCast(c_NW, RadioButton)
                AddHandler chb.CheckedChanged, AddressOf optSchraubenbild_Changed
            End If
        Next
        opt21B.Checked = True
        txt_SrBild.Text = "opt21B"

        For Each c_NW In Me.grp24.Controls
            If TypeOf c_NW Is RadioButton Then
                chb = DirectCast(c_NW, RadioButton)
                AddHandler chb.CheckedChanged, AddressOf optTrosionsLagerung_Changed
            End If
        Next
        opt22A.Checked = True
        txt_HTLager.Text = "opt22A"

        'Material- und Festigkeitsklassen-Listen initialisieren                
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected

        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul06-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul06-2")

        'Anonyme Handler initialisieren
        For Each c_NW In Me.Controls
            DEFINE_LokalHandler(c_NW)
        Next

        ' Passes the input and output language codes and the current norm's timber, NAD-EC5, loads
        ' and NAD-EC1 keys; the "D" argument is passed as it stands.
        M06_Object = New StatikM06_BerechnungIso("SOLLAVO", frmMainMDI.Sprache.LandesKennungInput,
                                                                       frmMainMDI.Sprache.LandesKennungOutput, "D",
                                                                       NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER,
                                                                       NormEinstellungenClass.CurrentNorm.KennungNAD_EC5,
                                                                       NormEinstellungenClass.CurrentNorm.NormKennung_LOADS,
                                                                       NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)
        Tree_VM.ImageList = frmMainMDI.imgList_TreeViewVM

        ' The tree management is bound to M06_Object's connector list, so it must be created after
        ' M06_Object.
        Me.MyTreeViewManagement = New FastenerTreeViewManagement(
    Tree_VM, M06_Object.MyConnectorListHTNT)

        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)

        Dim curPanel As Panel

        'Panel Record festlegen            

        For x = 0 To ColOfPanels.Count - 1
            ' Stacks the collapsed panels 25 px apart: P01 at Top 5, P02 at 30, up to P05 at 105.
            ' Tag 0 marks each panel as being in its upper position.
            curPanel = DirectCast(ColOfPanels(x), Panel)
            With curPanel
                .Top = 5 + (25 * x)
                .Left = 5
                .Tag = 0
            End With
        Next

        'Button Record festlegen
        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)

        Dim CurButton As Button

        ' All five buttons share PanelButtonClick, which takes the panel number from the last two
        ' characters of the button name.
        For y = 0 To ColOfPanelButtons.Count - 1
            CurButton = DirectCast(ColOfPanelButtons(y), Button)
            AddHandler CurButton.Click, AddressOf PanelButtonClick
            CurButton.ImageList = frmMainMDI.imgList_TreeViewVM
            CurButton.ImageIndex = 0
        Next

        ' Opens panel 1. With CurPanelNr = 1, panels 2 to 5 slide down 270 px, for example P02
        ' from 30 to 300, and get Tag 1.
        btn_P01.PerformClick()


        PicSystemImage.Left = 5
        PicSystemImage.Top = 405

        ' The system drawing is made on a fixed 800 x 450 bitmap, registered as the only entry in
        ' the shared bitmap list, and drawn on through PrintArea in point units instead of pixels.
        CurSysBMP = New Bitmap(800, 450)
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)

        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = Drawing.GraphicsUnit.Point

        M06_Object.AddText = lab_t01head.Text
        ' The result bitmap is sized once to PicErgebnis's client area as it is during Load; later
        ' resizing does not recreate it.
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP

    End Sub


#End Region

#Region "Panel- und Button-Click-Event"
    ''' <summary>
    ''' Animates the accordion in 54 steps of 5 px, so each moving panel travels 270 px. Panels up
    ''' to the clicked number move up if they are down (Tag not 0); later panels move down if they
    ''' are up. Tags change only on the last step, so the test stays constant during the loop. For
    ''' example, with P01 open, clicking btn_P03 lifts P02 from 300 to 30 and P03 from 325 to 55,
    ''' while P04 and P05 stay down.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim nr As Integer
        Dim ix As Integer
        Dim CurPanel As Panel
        Dim conListIndex As Integer

        If TypeOf sender Is Button Then
            Dim btn As Button = CType(sender, Button)
            ' The button name must end in two digits; "btn_P03" gives 3, and any other ending
            ' makes CInt throw.
            CurPanelNr = CInt(Microsoft.VisualBasic.Right(btn.Name, 2))

            For nr = 1 To 54
                For ix = 1 To ColOfPanels.Count
                    If ix <= CurPanelNr Then
                        CurPanel = DirectCast(ColOfPanels(ix - 1), Panel)
                        If Not CurPanel.Tag = 0 Then
                            CurPanel.Top = CurPanel.Top - 5
                            If nr = 54 Then CurPanel.Tag = 0
                        End If
                    Else
                        CurPanel = DirectCast(ColOfPanels(ix - 1), Panel)
                        If CurPanel.Tag = 0 Then
                            CurPanel.Top = CurPanel.Top + 5
                            If nr = 54 Then CurPanel.Tag = 1
                        End If
                    End If
                    'Tag = 1 bedeutet, Panel ist unten
                    'Tag = 0 bedeutet, Panel ist oben

                Next ix
            Next nr

            'Schritt 4: Nachweis der Verbindung bzw. aller Schrauben durchführen
            If CurPanelNr = 4 Then
                ' The check runs only while CalculationDone is False. Once it is set, reopening
                ' panel 4 or 5 reuses the existing results and the tree without reading the inputs
                ' again.
                If Not CalculationDone Then
                    Me.Cursor = Cursors.WaitCursor
                    get_EingabeParameter()
                    M06_Object.Nachweis_M06_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Tree_VM, M06_Object.MyConnectorListHTNT)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If
            ElseIf CurPanelNr = 5 Then
                If Not CalculationDone Then
                    Me.Cursor = Cursors.WaitCursor
                    get_EingabeParameter()
                    M06_Object.Nachweis_M06_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Tree_VM, M06_Object.MyConnectorListHTNT)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default
                End If

                ' Tree_VM must have a selected node here. Its Tag indexes NodeList, and
                ' FastenerListID gives the position in the connector list that the drawing
                ' uses.
                ' Without a selected node nothing is drawn.
                If Tree_VM.SelectedNode IsNot Nothing Then
                    conListIndex = MyTreeViewManagement.NodeList(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID
                    ' The graphics settings and the printer display are reinitialised, and the
                    ' bitmap is cleared to white before each repaint, so no earlier drawing shows
                    ' through.
                    GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
                    AusgabeTabulator.InitialisierePrinterPicDisplay(CType(CurSysBMP, Bitmap))
                    PrintArea.Clear(Color.White)

                    Call M06_GrafikObj.PaintGraphikM06(PrintArea, M06_Object, NameOfCurTBox, True, True, conListIndex, True)
                    ShowSolutions()
                End If
            End If

            'contextuelles Menü einschalten für Bericht drucken und Script anzeigen + weitere berechnungen       
            If CurPanelNr < 5 Then
                ' The report and script menu items are enabled only on panel 5, where results have
                ' been computed and drawn.
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
            End If

        End If
    End Sub
#End Region

    ''' <summary>
    ''' Copies every form input into M06_Object before the check. Val reads the leading number with
    ''' a '.' decimal point regardless of culture, so "12.5cm" gives 12.5 and "abc" gives 0. Both
    ''' strength-class lists need a selection, because their SelectedIndex indexes Liste1FKL and
    ''' Liste2FKL directly.
    ''' </summary>
    Private Sub get_EingabeParameter()
        Dim SteuerElement As Control


        ' The names mark these angles as degrees; they are set to 90 and 0 and locked whenever
        ' opt11A is not checked.
        M06_Object.ALFA_Horizontal_GRAD = CSng(Val(txt_AlfaH.Text))
        M06_Object.ALFA_Vertical_GRAD = CSng(Val(txt_AlfaV.Text))
        M06_Object.TimberElementHT.Querschnittswerte.b = CSng(Val(txt_bHT.Text))
        M06_Object.TimberElementHT.Querschnittswerte.h = CSng(Val(txt_hHT.Text))
        M06_Object.TimberElementNT.Querschnittswerte.b = CSng(Val(txt_bNT.Text))
        M06_Object.TimberElementNT.Querschnittswerte.h = CSng(Val(txt_hNT.Text))

        M06_Object.MatKeyTimberElementHT = CStr(MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index)
        M06_Object.FKLKeyTimberElementHT = CStr(MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index)
        M06_Object.TimberElementHT.Predrilled = False

        M06_Object.MatKeyTimberElementNT = CStr(MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Index)
        M06_Object.FKLKeyTimberElementNT = CStr(MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index)
        M06_Object.TimberElementNT.Predrilled = False

        ' The mirror text box gives the name of the checked load-duration button; its Tag must
        ' hold an integer ID, and its Text is passed on as the label.
        SteuerElement = SteuerelementIdentifizierenClass.Get_Control(Me, txt_LED.Text)
        M06_Object.KLED_ID = CInt(SteuerElement.Tag)
        M06_Object.LED_Text = SteuerElement.Text

        SteuerElement = SteuerelementIdentifizierenClass.Get_Control(Me, txt_NKL.Text)
        M06_Object.NKL_ID = CInt(SteuerElement.Tag)
        M06_Object.NKL_Text = SteuerElement.Text

        M06_Object.V_d = CSng(Val(txt_V_d.Text))

        ' The maximum number of screw groups comes from the selected dropdown item, read through
        ' Val like the numeric text boxes.
        M06_Object.Max_nSrGrp = CInt(Val(dd_nVMGrp.SelectedItem))
        ' opt23A gives SrVar 1 and any other state gives 2; forcing opt23A in optVarHT therefore
        ' also forces SrVar to 1.
        If opt23A.Checked = True Then 'prüfen der Schraubenanordnung variable anzahl und einreihig senkrecht zur Kraft
            M06_Object.SrVar = 1

        Else
            M06_Object.SrVar = 2
        End If

        'prüfen der Schraubenanordnung Salenschrauben oder Einzelschrauben
        If opt21A.Checked = True Then
            M06_Object.SrPaare = False
        Else
            M06_Object.SrPaare = True
        End If

        'prüfen ob Elemente trotorsiongsssteif gelagert sind
        If opt22A.Checked = True Then
            M06_Object.Torsionssteif = True
        Else
            M06_Object.Torsionssteif = False
        End If


        'prüfen ob Elemente im haupttragrichtung
        M06_Object.HtRiegel = opt11A.Checked

        'Mindestschraubenanzahl oben und unten
        M06_Object.Min_sSchrOK = 0
        ' The minimum screw counts are fixed here at 0 for the top and 1 for the bottom rather
        ' than taken from the form.
        M06_Object.Min_sSchrUK = 1

        'QuerZugNW druckspannungen überprüfen ,in der Berechnung K1052 alwayes =True
        M06_Object.QuerZugNW = True


    End Sub
#Region "Radiobutton- und TextBox-Events"        
    ''' <summary>
    ''' Both the button that becomes checked and the one that becomes unchecked raise this event.
    ''' Only the checked one updates the mirror text box, but both are passed to
    ''' RadioButtonsVerwalten.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim opt As RadioButton
        If TypeOf sender Is RadioButton Then
            opt = CType(sender, RadioButton)
            If opt.Checked = True And Not txt_NKL.Text = opt.Name Then
                txt_NKL.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
        End If
    End Sub

    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim opt As RadioButton
        If TypeOf sender Is RadioButton Then
            opt = CType(sender, RadioButton)
            If opt.Checked = True And Not txt_LED.Text = opt.Name Then
                txt_LED.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
        End If
    End Sub
    Private Sub optVarHT_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim opt As RadioButton
        If TypeOf sender Is RadioButton Then
            opt = CType(sender, RadioButton)
            If opt.Checked = True And Not txt_VarHT.Text = opt.Name Then
                txt_VarHT.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)

            ' When opt11A is checked, the angles and the screw-arrangement options are editable.
            ' Otherwise the angles are fixed at AlfaH 90 and AlfaV 0, and opt23A is checked and
            ' locked, so the input reading gets SrVar 1.
            If opt11A.Checked Then
                ' opt11A steht in Zusammenhang: Durchlauftragender Balken oder Rahmen

                ' falls durchlauftragender Balken oder Rahmen: die Berechnung erfolgt mit ALFA-H und ALFA-V
                txt_AlfaH.Enabled = True
                txt_AlfaV.Enabled = True

                'Option "senkrecht angeschlossene Elemente besser machen
                opt23A.Enabled = True
                opt23B.Enabled = True

            Else
                ' ansonsten: Elemente verlaufen horizontal bzw. parallel zur Y-Achse im dreidimensionalen System

                'Winkel ALFA-H von 0 auf 90 GRAD und und ALFA-V von 90 auf 0 stellen 
                txt_AlfaH.Text = "90.0"
                txt_AlfaH.Enabled = False

                txt_AlfaV.Text = "0.0"
                txt_AlfaV.Enabled = False

                'Option "senkrecht angeschlossene Elemente besser machen
                opt23A.Checked = True

                opt23A.Enabled = False
                opt23B.Enabled = False

            End If

            'Zeichnung neu starten
            PicSystemImage.Invalidate()

        End If
    End Sub
    Private Sub optSchraubenAusrichtung_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim opt As RadioButton
        If TypeOf sender Is RadioButton Then
            opt = CType(sender, RadioButton)
            If opt.Checked = True And Not txt_AlfaSr.Text = opt.Name Then
                txt_AlfaSr.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)

            'Zeichnung neu starten
            PicSystemImage.Invalidate()

        End If
    End Sub
    Private Sub optSchraubenbild_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim opt As RadioButton
        If TypeOf sender Is RadioButton Then
            opt = CType(sender, RadioButton)
            If opt.Checked = True And Not txt_SrBild.Text = opt.Name Then
                txt_SrBild.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)

            'Zeichnung neu starten
            PicSystemImage.Invalidate()

        End If
    End Sub
    Private Sub optTrosionsLagerung_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim opt As RadioButton
        If TypeOf sender Is RadioButton Then
            opt = CType(sender, RadioButton)
            If opt.Checked = True And Not txt_HTLager.Text = opt.Name Then
                txt_HTLager.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)

        End If
    End Sub
#End Region

#Region "Schnittstelle Steuerelemente TBox, PBox und RBtn"

    ''' <summary>
    ''' Recurses depth-first, so children are wired before their container. Every MyTextBox found at
    ''' any depth gets the Enter, TextChanged and Leave handlers and is added to
    ''' ColOfMyControlInM06; calling it twice on one control would attach the handlers twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim CurMyTBox As MyTextBox
        Dim SubCurControl As Control

        If CurControl.Controls.Count <> 0 Then
            For Each SubCurControl In CurControl.Controls
                DEFINE_LokalHandler(SubCurControl)
            Next SubCurControl
        End If

        If TypeOf CurControl Is MyTextBox Then
            CurMyTBox = CType(CurControl, MyTextBox)
            AddHandler CurMyTBox.Enter, AddressOf TBoxM06Enter
            AddHandler CurMyTBox.TextChanged, AddressOf TBoxM06TextChanged
            AddHandler CurMyTBox.Leave, AddressOf TBoxM06Leave
            ColOfMyControlInM06.Add(CurMyTBox)
        End If

    End Sub


#End Region

#Region "Material und Festigkeitsklassen Auswahl"

    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cbo As ComboBox
        If TypeOf sender Is ComboBox Then
            cbo = CType(sender, ComboBox)

            ' Selecting a material refills the matching strength-class list. The third argument, 1
            ' or 2, is the component number, matching get_EingabeParameter's use of Liste1FKL and
            ' Liste2FKL. The chosen index is also stored as text in a hidden box.
            If cbo.Name = "dd_MatBauteil1" Then
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CStr(cbo.SelectedItem)), 1)
                txt_MatBauteil1.Text = CStr(cbo.SelectedIndex)
            Else
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CStr(cbo.SelectedItem)), 2)
                txt_MatBauteil2.Text = CStr(cbo.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cbo As ComboBox
        If TypeOf sender Is ComboBox Then
            cbo = CType(sender, ComboBox)

            ' Only the selected index is stored as text here; get_EingabeParameter reads the
            ' list's SelectedIndex directly, not this box.
            If cbo.Name = "dd_FKLBauteil1" Then
                txt_FKLBauteil1.Text = CStr(cbo.SelectedIndex)
            Else
                txt_FKLBauteil2.Text = CStr(cbo.SelectedIndex)
            End If
        End If
    End Sub

#End Region

#Region "Tree-View"

    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        ' Nodes with image index 1 or 3 clear the four info boxes instead of filling them from the
        ' node.
        If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
            txt_dSr.Text = ""
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
        Else
            MyTreeViewManagement.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode,
                                       txt_SrTyp, txt_Kopfform,
                                       txt_dSr, txt_lSr, CheckCurrentTextBox)
        End If

        PicSystemImage.Invalidate()

    End Sub

    ''' <summary>
    ''' The static lastNode keeps the last hovered node between calls, so the tooltip is updated
    ''' only when the pointer moves onto a different node. It is set to Nothing off the nodes, so
    ''' returning to the same node shows its tooltip again.
    ''' </summary>
    Private Sub tree_VM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove
        Static lastNode As TreeNode
        Dim Index As Integer


        Dim node As TreeNode = Tree_VM.GetNodeAt(Tree_VM.PointToClient(Control.MousePosition))
        If IsNothing(node) = True Then
            If Not node Is lastNode Then
                lastNode = node
            End If
            Exit Sub
        End If

        If Not node Is lastNode Then

            ' The node's Tag indexes NodeList, and that entry's FastenerListID gives the index
            ' into the calculation's connector list for the tooltip text.
            If Not IsNothing(MyTreeViewManagement.NodeList(CInt(node.Tag)).FastenerToolTip) Then

                Index = MyTreeViewManagement.NodeList(CInt(node.Tag)).FastenerListID

                ' An empty tooltip text removes all tooltips instead of setting a blank one.
                If Not M06_Object.MyConnectorListHTNT.ConnectorList(Index).ToolTipText = "" Then
                    frmMainMDI.ToolTip.SetToolTip(Tree_VM, M06_Object.MyConnectorListHTNT.ConnectorList(Index).ToolTipText)
                Else
                    frmMainMDI.ToolTip.RemoveAll()
                End If
                lastNode = node

            Else
                frmMainMDI.ToolTip.RemoveAll()
            End If
        End If
    End Sub

#End Region

    Private Sub frm_Modul06_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Picturebox mit dem Ersatzstabsystem bzw. mit dem gedrehten Handzeichen dynamisch in ihrer Höhe
        'anpassen
        If Me.Height < 650 Then
            PicSystemImage.Height = 240
        Else
            PicSystemImage.Height = Me.Height - 405 - 5
        End If
    End Sub

    Private Sub TBoxM06Enter(ByVal sender As System.Object, ByVal e As EventArgs)

        Dim CurMyTBox As MyTextBox = CType(sender, MyTextBox)
        ' The name of the focused box is passed to PaintGraphikM06 when panel 5 draws.
        NameOfCurTBox = CurMyTBox.Name

        'Zeichnung neu starten
        PicSystemImage.Invalidate()

        Me.TextBoxVerwaltungObj.TextBoxesEnter(CurMyTBox)

    End Sub

End Class

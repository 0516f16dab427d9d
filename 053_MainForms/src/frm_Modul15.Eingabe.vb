' Collects the input for a two-part composite cross-section (timber part 1, concrete part 2, with
' formwork between them), runs the calculation and shows its graphic and results. Assigning
' StatikM13_Berechnung_Obj and StatikM15_Ausgabe_Obj copies their database, language, firm,
' load-combination and formula references into this form's fields. MaterialVerwObj,
' VM_TreeVerwaltenObj and frmMainMDI must also be assigned before the form loads. Load wires the
' radio-button groups, material combos and panel buttons, and creates the drawing bitmaps.
' PanelButtonClick switches among five stacked panels. On panels 4 and 5 it calls
' get_EingabeParameter to fill NachweisM15 and then runs the calculation once, guarded by
' CalculationDone.
#Region "Imports"
Imports System.ComponentModel
Imports MainForms.ModulInitialisierenClass
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports LastfallKombination
Imports StatikElemente
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports SteuerelementeVerwalten.ComboBoxVerwalten
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports SteuerelementeVerwalten.CheckBoxVerwalten
Imports SteuerelementeVerwalten.LabelVerwalten
Imports SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass
Imports NachweisE1
Imports Ausgabe.AusgabeTabulator
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports StaticDateiFunktionen
Imports StatikElemente.Tastaturabfrage
Imports StatikM01.StatikM01_Grafik
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass

Imports EingabeControls = MyControls.Controls.InputControls
Imports System.ComponentModel.Design.Serialization

#End Region

Partial Public Class frm_Modul15
    Inherits System.Windows.Forms.Form

#Region "Klassen deklarationen"

    Public Property StatikM13_Berechnung_Obj As StatikM13.StatikM13_Berechnung
        Get
            Return _StatikM13_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM13.StatikM13_Berechnung)
            ' The setter dereferences the new value at once, so assigning Nothing throws. The
            ' read-only DBCom, Sprache, FIRM and LastfallKombinationObj properties return only
            ' what was copied at this moment.
            _StatikM13_Berechnung_Obj = value
            _DBCom = _StatikM13_Berechnung_Obj.DBCom
            _Sprache = _StatikM13_Berechnung_Obj.Sprache
            _FIRM = _StatikM13_Berechnung_Obj.FIRM
            _LastfallKombinationObj = _StatikM13_Berechnung_Obj.LastfallKombinationObj
        End Set
    End Property


    Public Property StatikM15_Ausgabe_Obj As StatikM15.StatikM15_Ausgabe
        Get
            Return _StatikM15_Ausgabe_Obj
        End Get
        Set(Value As StatikM15.StatikM15_Ausgabe)
            ' AusgabeFormelObj is cached here in the same way, so it reflects the output object
            ' assigned last.
            _StatikM15_Ausgabe_Obj = value
            _AusgabeFormelObj = _StatikM15_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property


    Public Property StatikM13_Grafik_Obj As StatikM13.StatikM13_Grafik
        Get
            Return _StatikM13_Grafik_Obj
        End Get
        Set(ByVal value As StatikM13.StatikM13_Grafik)
            _StatikM13_Grafik_Obj = value
        End Set
    End Property

    '1= "2-schnittig", 2= "4-schnittig", 3= "6-schnittig", 4= "8-schnittig"
    Public ReadOnly Property AnzIntervalle() As Integer
        Get
            ' Delegates to the calculation object and is not cached, so reading it before
            ' StatikM13_Berechnung_Obj is set throws. get_EingabeParameter uses it as the upper
            ' bound of the section-force arrays.
            Return _StatikM13_Berechnung_Obj.AnzIntervalle
        End Get
    End Property

    Public ReadOnly Property LastfallKombinationObj As LastfallKombinationClass
        Get
            Return _LastfallKombinationObj
        End Get
    End Property

    Public ReadOnly Property DBCom As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
    End Property

    Public ReadOnly Property Sprache As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
    End Property

    Public ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property

    Public ReadOnly Property AusgabeFormelObj As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    Public ReadOnly Property BMPCollection As ArrayList
        Get
            ' Returns the MDI form's shared collection; Load clears and refills it, which affects
            ' every other reader of that collection.
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property LogoBMP As Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property


    Public Property GlobalBackroundColor() As Color
        Get
            ' Load applies this to BackColor, so it must be set before the form is shown.
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property

    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property

    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            ' Load uses this to fill Tree_VM for the current module key.
            _VM_TreeVerwaltenObj = value
        End Set
    End Property

    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            ' Supplies the button image list, the two result menu items toggled by
            ' PanelButtonClick and the error provider used by Check_CurrentTextBox.
            _frmMainMDI = value
        End Set
    End Property

    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            ' Used by Check_CurrentTextBox to validate an input box.
            _TextBoxVerwaltungObj = value
        End Set
    End Property

    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            ' Load fills both material combos through this object, and get_EingabeParameter
            ' resolves materials and FKL entries through it, so it must be set before Load.
            _MaterialVerwObj = value
        End Set
    End Property


#End Region

#Region "Form EventProzeduren"
    Private Sub frm_Modul15_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' An upper bound of 1 gives two entries. get_EingabeParameter fills index 1 from the
        ' Bauteil-1 (timber) boxes and index 0 from the Bauteil-2 (concrete) boxes, for both the
        ' t0 and tX states.
        NachweisM15.QuerschnittsWerte_t0.TQS = New PrivateParameterVerbundTeilquerschnitt2(1) {} '1= "Bauteil-1", 2= "Bauteil-2"
        NachweisM15.QuerschnittsWerte_tX.TQS = New PrivateParameterVerbundTeilquerschnitt2(1) {} '1= "Bauteil-1", 2= "Bauteil-2"

        ' One stress record per part for each state; these arrays are replaced on every load.
        NachweisM15.Spannungen_t0 = New StatikSpannungenVerbundQuerschnitt(1) {}
        NachweisM15.Spannungen_tX = New StatikSpannungenVerbundQuerschnitt(1) {}

        Dim c As Control

#Region "Globale Einstellungen"      '(von MainMDI in Child-Dlgs kopiert)------------------------------------------------------------------------------------------
        'allgemeine Einstellungen
        Me.BackColor = GlobalBackroundColor

#End Region

#Region "Userkontrolle - Status INIT & NKL & LED"
        '########################################################################################################################################################
        'NKL-OPTMEN-Button auf neue Werte prüfen
        For Each c In grp_NKL.Controls
            ' Only radio buttons in the group get the handler; other controls in the group are
            ' skipped.
            If TypeOf c Is System.Windows.Forms.RadioButton Then
                Dim OptMen As System.Windows.Forms.RadioButton = DirectCast(c, Windows.Forms.RadioButton)
                AddHandler OptMen.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next

        ' Checking the button fires the handler just attached, which writes the name into txt_NKL.
        ' The explicit assignment also covers the case where opt_NKL1 was already checked and no
        ' event fires. get_EingabeParameter later resolves this stored name back into the NKL
        ' index and text.
        opt_NKL1.Checked = True
        txt_NKL.Text = "opt_NKL1"
        '########################################################################################################################################################
        'LED-OPTMEN-Button auf neue Werte prüfen
        For Each c In grp_LED.Controls
            If TypeOf c Is System.Windows.Forms.RadioButton Then
                Dim OptMen As System.Windows.Forms.RadioButton = DirectCast(c, Windows.Forms.RadioButton)
                AddHandler OptMen.CheckedChanged, AddressOf optLED_Changed
            End If
        Next

        ' Same pattern as NKL: txt_LED holds the name of the checked LED button for
        ' get_EingabeParameter.
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"
        '########################################################################################################################################################
        'Einschraubwinkel-OPTMEN-Button auf neue Werte prüfen
        For Each c In grp22.Controls
            If TypeOf c Is System.Windows.Forms.RadioButton Then
                Dim OptMen As System.Windows.Forms.RadioButton = DirectCast(c, Windows.Forms.RadioButton)
                AddHandler OptMen.CheckedChanged, AddressOf VarianteEinschraubWinkel_Changed
            End If
        Next

        ' Checking opt22A runs VarianteEinschraubWinkel_Changed, which writes the name into
        ' txt_AlfaSrVar and locks txt_AlfaSr to the button's Tag.
        opt22A.Checked = True
        txt_sSrVar.Text = "opt22A"
#End Region

        ' Both material combos share one handler and both FKL combos share another. They are
        ' attached before the lists are filled, so any selection made while filling already
        ' reaches them.
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        ' get_EingabeParameter reads part 1's FKL through Liste1FKL and part 2's through
        ' Liste2FKL, so each combo must stay paired with its list.
        With MaterialVerwObj
            .ListeMaterialItialisieren(dd_MatBauteil1, "Modul15-1")
            .ListeMaterialItialisieren(dd_MatBauteil2, "Modul15-2")
        End With

        'LostFocus bzw. KeyDown Ereignis der Usercontrols zuweisen.
        Dim Pic As System.Windows.Forms.Control
        ' Each direct child control of the form is passed to DEFINE_LokalHandler.
        For Each Pic In Me.Controls
            DEFINE_LokalHandler(Pic)
        Next

        ' Panel 5 later reads Tree_VM.SelectedNode.Tag as the proof number, so the tree built here
        ' must have a selected node by then.
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)

#Region "Panel Button Initial"
        '#####################################################################
        'Panel+Buttons initialisieren
        MainPanelM15.Left = 0
        ' The panel takes the bottom 270 pixels and PicSystemImage gets the remaining height, so
        ' both 270s must change together. With ClientSize.Height 720, the panel top and the image
        ' height are both 450.
        MainPanelM15.Top = Me.ClientSize.Height - 270
        MainPanelM15.Height = 270
        MainPanelM15.Width = 765

        ' The order of adding fixes the panel numbers. PanelButtonClick maps the last two digits
        ' of a button name to index CurPanelNr - 1, so btn_P03 shows ColOfPanels(2), which is P03.
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)


        ' All panels share one position to the right of the button column, and only their
        ' visibility decides which one is shown.
        For I = 0 To ColOfPanels.Count - 1
            Dim element As Panel = ColOfPanels.Item(I)
            With element
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next

        'Collection von Panel-Buttons mit IMG aufbauen und
        'benötigte EventHandler zuweisen
        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)

        Dim btn As System.Windows.Forms.RadioButton
        Dim Bildnr As Integer
        ' Buttons stack 45 pixels apart, so the button at index 2 sits at Top 90. A Tag of "NONE"
        ' keeps the button without an image; any other Tag is read numerically as the image index.
        For Bildnr = 0 To ColOfPanelButtons.Count - 1
            btn = CType(ColOfPanelButtons.Item(Bildnr), System.Windows.Forms.RadioButton)
            With btn
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave
                .ImageList = frmMainMDI.imgList_Buttons  '!!DIE BILDER KOMMEN IN NUR VON DER ERSTEN INITIALISATION!!
                If Not (.Tag = "NONE") Then
                    .ImageIndex = Val(.Tag)
                End If
                .Top = Bildnr * 45
                .Left = 0
            End With
        Next

        btn_P01.PerformClick()

#End Region

#Region "SystemImage Einstellungen"

        With PicSystemImage
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With

        ' The drawing bitmap has a fixed 800x450 size that does not depend on PicSystemImage.
        ' Entry 0 of the shared collection is this bitmap and entry 1 is the sketch image.
        CurSysBMP = New Bitmap(800, 450)       'Bitmap für Grafik erzeugen
        'begrenze Anzahl BMP in Collection
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        BMPCollection.Add(picbox_Skizze.Image)

        PrintArea = Graphics.FromImage(CurSysBMP)
        ' Points make later drawing coordinates 1/72 inch, scaled by the bitmap's resolution.
        PrintArea.PageUnit = GraphicsUnit.Point

        ' Sized once to PicErgebnis at load time; later resizing of the box does not resize this
        ' bitmap.
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)       'Bitmap für Grafik erzeugen
        PicErgebnis.Image = SoluBMP
#End Region

    End Sub


    ''' <summary>
    ''' Shared Click handler of the five panel buttons; senders that are not radio buttons are
    ''' ignored.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is System.Windows.Forms.RadioButton Then
            Dim elem As System.Windows.Forms.RadioButton = CType(sender, Windows.Forms.RadioButton)

            ' CheckedButton is Nothing on the first click; after that, the previously highlighted
            ' button is reset to the system colour.
            If Not (IsNothing(CheckedButton)) Then
                CheckedButton.BackColor = SystemColors.Control
            End If
            elem.BackColor = Color.FromArgb(0, 255, 255)
            CheckedButton = elem
            ' The panel number comes from the last two characters of the button name, so "btn_P04"
            ' gives 4. A name not ending in two digits within 1 to 5 makes CInt or the collection
            ' index fail.
            CurPanelNr = CInt(Strings.Right(elem.Name, 2))
            Dim ShownPanel As Panel = ColOfPanels.Item(CurPanelNr - 1)
            ShownPanel.Visible = True
            For K = 0 To ColOfPanels.Count - 1
                If K <> CurPanelNr - 1 Then
                    Dim elem2 As Panel = ColOfPanels.Item(K)
                    elem2.Visible = False
                End If
            Next

            ' get_EingabeParameter must run before the calculation so NachweisM15 holds the
            ' current input. CalculationDone makes a later visit to panel 4 or 5 reuse the result,
            ' and nothing in this method sets it back to False.
            If CurPanelNr = 4 Then
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor
                    get_EingabeParameter()
                    '****************************************************************************
                    StatikM13_Berechnung_Obj.Nachweis_M13_ForAllScrews(NachweisM15, ModulInitialisierenClass.CurCalModul.Key)
                    '****************************************************************************
                    CalculationDone = True
                    ' Runs only right after a calculation, not on later clicks.
                    CheckMainNodes(Tree_VM)
                    Me.Cursor = Cursors.Default
                End If

            ElseIf CurPanelNr = 5 Then
                If CalculationDone = False Then
                    Me.Cursor = Cursors.WaitCursor
                    get_EingabeParameter()
                    '****************************************************************************
                    StatikM13_Berechnung_Obj.Nachweis_M13_ForAllScrews(NachweisM15, ModulInitialisierenClass.CurCalModul.Key)
                    '****************************************************************************
                    CalculationDone = True
                    CheckMainNodes(Tree_VM)
                    Me.Cursor = Cursors.Default
                End If
                ' The selected node's Tag is converted to the proof number passed to the graphic;
                ' with no selected node this line throws.
                Dim NachweisNr As Integer = Tree_VM.SelectedNode.Tag
                ' The order matters: set up the graphic defaults, bind the display to CurSysBMP,
                ' clear it to white, paint, and only then show the results.
                ModulGrafikInitialisieren(PrintArea)
                InitialisierePrinterPicDisplay(CurSysBMP)
                PrintArea.Clear(Color.White)

                'Grafikfunktion abrufen
                StatikM13_Grafik_Obj.PaintGraphikM13(PrintArea, NachweisM15, NameOfCurTBox, True, True, _
                                          NachweisNr, True, True, False)

                ShowSolutions()
            End If

            ' The two MDI menu items are enabled only while panel 5, whose graphic has just been
            ' drawn, is shown.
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
    ''' Copies every input into NachweisM15 and rebuilds the load cases in LastfallKombinationObj.
    ''' The order of steps matters where later values reuse earlier ones, such as t_Schalung and the
    ''' timber height used in the concrete z0i.
    ''' </summary>
    Private Sub get_EingabeParameter()

        With NachweisM15
            .ScherVerbindung.Connection.V_Typ = "HH"
            .Eingabe.t_Schalung = ValSng(txt_hT2.Text)

            ' The formwork material and FKL are taken from the part 2 combos, while the part 2
            ' section entries below only receive geometry.
            .MatSchalung.Material = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil2.SelectedItem)
            .MatSchalung.FKL = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex)


            '************************************************************************************************************************
            Dim index = 1
            ' Index 1 is the timber part, with its centroid at half its height. For example, hT1 =
            ' 20 gives z0i = 10.
            .QuerschnittsWerte_t0.TQS(index).QGeo.b = ValSng(txt_bT1.Text) 'Holz ~ z0i liegt rechts
            .QuerschnittsWerte_t0.TQS(index).QGeo.h = ValSng(txt_hT1.Text)
            .QuerschnittsWerte_t0.TQS(index).QGeo.QuerschnittsID = index
            .QuerschnittsWerte_t0.TQS(index).z0i = .QuerschnittsWerte_t0.TQS(index).QGeo.h / 2
            .QuerschnittsWerte_t0.TQS(index).SelMat.Mat = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil1.SelectedItem)
            .QuerschnittsWerte_t0.TQS(index).SelMat.FKL_ID = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index
            .QuerschnittsWerte_t0.TQS(index).SelMat.NameFKL = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Name
            ' The t0 and tX entries receive identical geometry, material and fastener values, so
            ' any change here must be made in both blocks.
            .QuerschnittsWerte_t0.TQS(index).VM.VM_ParaM03.ALFA_VM_GRAD = ValSng(txt_AlfaSr.Text)
            .QuerschnittsWerte_t0.TQS(index).VM.VM_ParaM03.VMKopf.ParaWT.ALFA_Grad = 0 'Kopfbolzen
            .QuerschnittsWerte_t0.TQS(index).VM.VM_ParaM03.VMSchaft.ParaWT.ALFA_Grad = 0 'Schaft

            .QuerschnittsWerte_t0.TQS(index).VM.eVM = 0
            .QuerschnittsWerte_t0.TQS(index).VM.VM_ParaM03.Setztiefe = 0
            '************************************************************************************************************************
            .QuerschnittsWerte_t0.TQS(index).VM.VM_ParaM03.VM_Grp = 5
            .QuerschnittsWerte_t0.TQS(index).VM.VM_ParaM03.MainParas.VM_ID = 648
            '************************************************************************************************************************
            .QuerschnittsWerte_t0.TQS(index).VM.VM_ParaM03.von1zu2 = True

            '************************************************************************************************************************
            Dim index2 = 1
            ' Mirror of the t0 timber block for the tX state.
            .QuerschnittsWerte_tX.TQS(index2).QGeo.b = ValSng(txt_bT1.Text) 'Holz ~ z0i liegt rechts
            .QuerschnittsWerte_tX.TQS(index2).QGeo.h = ValSng(txt_hT1.Text)
            .QuerschnittsWerte_tX.TQS(index2).QGeo.QuerschnittsID = index2
            .QuerschnittsWerte_tX.TQS(index2).z0i = .QuerschnittsWerte_tX.TQS(index2).QGeo.h / 2
            .QuerschnittsWerte_tX.TQS(index2).SelMat.Mat = MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil1.SelectedItem)
            .QuerschnittsWerte_tX.TQS(index2).SelMat.FKL_ID = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index
            .QuerschnittsWerte_tX.TQS(index2).SelMat.NameFKL = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Name
            .QuerschnittsWerte_tX.TQS(index2).VM.VM_ParaM03.ALFA_VM_GRAD = ValSng(txt_AlfaSr.Text)
            .QuerschnittsWerte_tX.TQS(index2).VM.VM_ParaM03.VMKopf.ParaWT.ALFA_Grad = 0 'Kopfbolzen
            .QuerschnittsWerte_tX.TQS(index2).VM.VM_ParaM03.VMSchaft.ParaWT.ALFA_Grad = 0 'Schaft

            .QuerschnittsWerte_tX.TQS(index2).VM.eVM = 0
            .QuerschnittsWerte_tX.TQS(index2).VM.VM_ParaM03.Setztiefe = 0
            '************************************************************************************************************************
            .QuerschnittsWerte_tX.TQS(index2).VM.VM_ParaM03.VM_Grp = 5
            .QuerschnittsWerte_tX.TQS(index2).VM.VM_ParaM03.MainParas.VM_ID = 648
            '************************************************************************************************************************
            .QuerschnittsWerte_tX.TQS(index2).VM.VM_ParaM03.von1zu2 = True


            '************************************************************************************************************************
            Dim index4 As Integer = 0
            ' Index 0 is the concrete part. Its QuerschnittsID is written as 1, the same value the
            ' timber entry gets.
            .QuerschnittsWerte_t0.TQS(index4).QGeo.b = ValSng(txt_bT2.Text) 'Beton ~ z0i liegt links
            .QuerschnittsWerte_t0.TQS(index4).QGeo.h = ValSng(txt_hBeton.Text)
            .QuerschnittsWerte_t0.TQS(index4).QGeo.QuerschnittsID = 1

            ' The concrete centroid lies above the timber and the formwork: timber height plus
            ' formwork thickness plus half the concrete height. For example, 20 + 2.5 + 10/2 gives
            ' 27.5.
            .QuerschnittsWerte_t0.TQS(index4).z0i = .QuerschnittsWerte_t0.TQS(1).QGeo.h + .Eingabe.t_Schalung + .QuerschnittsWerte_t0.TQS(index4).QGeo.h / 2
            .QuerschnittsWerte_t0.TQS(index4).VM.VM_ParaM03.ALFA_VM_GRAD = ValSng(txt_AlfaSr.Text)
            .QuerschnittsWerte_t0.TQS(index4).VM.VM_ParaM03.VMKopf.ParaWT.ALFA_Grad = 0 'Kopfbolzen
            .QuerschnittsWerte_t0.TQS(index4).VM.VM_ParaM03.VMSchaft.ParaWT.ALFA_Grad = 0 'Schaft

            .QuerschnittsWerte_t0.TQS(index4).VM.eVM = 0
            .QuerschnittsWerte_t0.TQS(index4).VM.VM_ParaM03.Setztiefe = 0
            '************************************************************************************************************************
            .QuerschnittsWerte_t0.TQS(index4).VM.VM_ParaM03.VM_Grp = 5
            .QuerschnittsWerte_t0.TQS(index4).VM.VM_ParaM03.MainParas.VM_ID = 648
            '************************************************************************************************************************
            .QuerschnittsWerte_t0.TQS(index4).VM.VM_ParaM03.von1zu2 = True

            '************************************************************************************************************************
            Dim index3 = 0
            .QuerschnittsWerte_tX.TQS(index3).QGeo.b = ValSng(txt_bT2.Text) 'Beton ~ z0i liegt links
            .QuerschnittsWerte_tX.TQS(index3).QGeo.h = ValSng(txt_hBeton.Text)
            .QuerschnittsWerte_tX.TQS(index3).QGeo.QuerschnittsID = 1

            ' Uses the t0 timber height, which equals the tX one because both come from txt_hT1.
            .QuerschnittsWerte_tX.TQS(index3).z0i = .QuerschnittsWerte_t0.TQS(1).QGeo.h + .Eingabe.t_Schalung + .QuerschnittsWerte_tX.TQS(index3).QGeo.h / 2
            .QuerschnittsWerte_tX.TQS(index3).VM.VM_ParaM03.ALFA_VM_GRAD = ValSng(txt_AlfaSr.Text)
            .QuerschnittsWerte_tX.TQS(index3).VM.VM_ParaM03.VMKopf.ParaWT.ALFA_Grad = 0 'Kopfbolzen
            .QuerschnittsWerte_tX.TQS(index3).VM.VM_ParaM03.VMSchaft.ParaWT.ALFA_Grad = 0 'Schaft

            .QuerschnittsWerte_tX.TQS(index3).VM.eVM = 0
            .QuerschnittsWerte_tX.TQS(index3).VM.VM_ParaM03.Setztiefe = 0
            '************************************************************************************************************************
            .QuerschnittsWerte_tX.TQS(index3).VM.VM_ParaM03.VM_Grp = 5
            .QuerschnittsWerte_tX.TQS(index3).VM.VM_ParaM03.MainParas.VM_ID = 648
            '************************************************************************************************************************
            .QuerschnittsWerte_tX.TQS(index3).VM.VM_ParaM03.von1zu2 = True

            .Eingabe.Var_sVM = 2
            ' The angle variant is read from the Tag of whichever grp22 radio button is checked.
            .Eingabe.Var_AlfaVM = ValSng(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(grp22).Tag)
            .Eingabe.Var_eVM = 0
            .Eingabe.e0_VM = 0

            .Eingabe.Var_Bem = 0
            .Eingabe.TopToBottom = True
            ' The angle is converted from degrees to radians. For example, hBeton 10 at 45° gives
            ' 10 / 0.7071 - 5 = 9.14. An angle of 0 divides by zero and yields infinity rather
            ' than an error.
            .Eingabe.sVM = ValSng(txt_hBeton.Text) / Math.Sin(ValSng(txt_AlfaSr.Text) / 180 * Math.PI) - 5

            ' The entered length is multiplied by 100, so 5 becomes 500.
            .Eingabe.L_Sys = ValSng(txt_LSys.Text) * 100
            ' Both loads are divided by 10000 and multiplied by the part 2 width. For example, g =
            ' 5 with bT2 = 100 gives 0.05.
            .Eingabe.g = ValSng(txt_g.Text) / 10000 * ValSng(txt_bT2.Text) 'da namenstechnisch nicht einsehbar das ein t_Rand vorhanden ist, wird hier der Wert vorgezogen und muss somit hier kw/cm2 eingegeben werden!!!
            .Eingabe.q1 = ValSng(txt_q.Text) / 10000 * ValSng(txt_bT2.Text)

            ' txt_NKL holds the name of the checked NKL button. An index of 0 leaves the text
            ' empty; otherwise the text is that button's Tag, while the LED text below uses the
            ' button's Text instead.
            .Eingabe.IndexNKL = StatikM13_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            'Wert der Textbox mit Index versehen
            If .Eingabe.IndexNKL = 0 Then
                .Eingabe.NKL_Text = ""
            Else
                'Wert der Textbox als Nachweistext übernehmen - aus Tag 
                .Eingabe.NKL_Text = Get_Control(Me, txt_NKL.Text).Tag
            End If

            .Eingabe.IndexLED = StatikM13_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            'Wert der Textbox mit Index versehen
            If .Eingabe.IndexLED = 0 Then
                .Eingabe.LED_Text = ""
            Else
                'Wert der Textbox als Nachweistext übernehmen - aus Text
                .Eingabe.LED_Text = Get_Control(Me, txt_LED.Text).Text
            End If

            ' The start number is set on the t0 values only.
            .QuerschnittsWerte_t0.QuerschnittID = 103 'Start der Querschnittsnummer

            ' Each call replaces all load cases with three entries. Entries 1 and 2 are filled,
            ' and entry 0 keeps its defaults.
            LastfallKombinationObj.EinzelLastfall = New StatikPropertiesLastfall(2) {}

            With LastfallKombinationObj
                Dim i As Integer = 1
                .EinzelLastfall(i).ID_LF = 0 'dummy
                .EinzelLastfall(i).KLED = 1 'dummy
                .EinzelLastfall(i).LGrp = 0 'Allgemein
                .EinzelLastfall(i).Beschreibung = lab_t31head.Text
                ' The section forces are sized (0 to 1, 0 to AnzIntervalle), so the calculation
                ' object must already be set.
                .EinzelLastfall(i).SG = New StatikVVStabSchnittgroessen(1, AnzIntervalle) {}
                .EinzelLastfall(i).Aussergew = False

                i = 2
                .EinzelLastfall(i).ID_LF = 1
                ' Only the second case takes the selected LED index and receives combination
                ' factors; the first keeps KLED 1 and no PSI values.
                .EinzelLastfall(i).KLED = NachweisM15.Eingabe.IndexLED
                .EinzelLastfall(i).LGrp = 0 'Allgemein
                .EinzelLastfall(i).Beschreibung = lab_t32head.Text 'Stammvariable
                .EinzelLastfall(i).SG = New StatikVVStabSchnittgroessen(1, AnzIntervalle) {}
                .EinzelLastfall(i).Aussergew = False

                .EinzelLastfall(i).PSI_0 = 0.7
                .EinzelLastfall(i).PSI_1 = 0.5
                .EinzelLastfall(i).PSI_2 = 0.3
            End With

            ' Replaces the global member array with two empty entries on every call, so every user
            ' of StatischesSystem sees this reset.
            StatikVV.Statik_SystemDefinition.StatischesSystem.Staebe = New StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikVVStabParameter(1) {}

            ' Both states use the system length converted above as their effective length.
            .QuerschnittsWerte_t0.L_ef = .Eingabe.L_Sys
            .QuerschnittsWerte_tX.L_ef = .Eingabe.L_Sys

        End With

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button losing its check and for the one gaining it. Only
    ''' the checked button writes its name, but RadioButtonCheckedChanced runs for both.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        'alle Steuerelemente durchlaufen und den Tag vom aufgerufenen 
        'Steuerelement vergleichen

        If TypeOf sender Is System.Windows.Forms.RadioButton Then
            Dim optElem As System.Windows.Forms.RadioButton = CType(sender, Windows.Forms.RadioButton)
            If optElem.Checked And txt_NKL.Text <> optElem.Name Then
                txt_NKL.Text = optElem.Name
            End If
            RadioButtonCheckedChanced(optElem)
        End If
    End Sub

    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        'alle Steuerelemente durchlaufen und den Tag vom aufgerufenen 
        'Steuerelement vergleichen
        If TypeOf sender Is System.Windows.Forms.RadioButton Then
            Dim optElem As System.Windows.Forms.RadioButton = CType(sender, Windows.Forms.RadioButton)
            If optElem.Checked And txt_LED.Text <> optElem.Name Then
                txt_LED.Text = optElem.Name
            End If
            RadioButtonCheckedChanced(optElem)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the angle box in step with the chosen variant and repaints the system image through
    ''' Invalidate.
    ''' </summary>
    Private Sub VarianteEinschraubWinkel_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then
            Dim optElem As System.Windows.Forms.RadioButton = CType(sender, Windows.Forms.RadioButton)
            If optElem.Checked And txt_AlfaSrVar.Text <> optElem.Name Then
                txt_AlfaSrVar.Text = optElem.Name
            End If
            RadioButtonCheckedChanced(optElem)

            ' opt22C unlocks the box and clears it for free entry; every other variant locks it
            ' and copies that button's Tag as the fixed angle.
            If opt22C.Checked Then 'Einschraubwinkel nicht starr
                txt_AlfaSr.Enabled = True
                txt_AlfaSr.Text = "" 'Eingabe vom Anwender
            Else 'starrer Einschraubwinkel
                txt_AlfaSr.Enabled = False
                txt_AlfaSr.Text = optElem.Tag
            End If

            PicSystemImage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Check_InputTextBox stores its result on the box, and ErrorNr is read only afterwards, so
    ''' this order must be kept.
    ''' </summary>
    Private Sub Check_CurrentTextBox(ByVal TBox As MyControls.MyTextBox)
        TextBoxVerwaltungObj.Check_InputTextBox(TBox)
        'beim Check wird das Ergebnis des Prüfung im Tag eingetragen. Falls != OK wird das Steuerelement
        'rot eingefärbt, somit kann die Prüfung nur beim Click Ereignis ausgewertet werden
        'ansonsten ist die TEXTCHANGED Methode zu umfangreich
        frmMainMDI.SET_ErrorProvider(TBox, TBox.ErrorNr)
    End Sub

#End Region


End Class

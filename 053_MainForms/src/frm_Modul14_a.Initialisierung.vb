' Initialises and drives a six-page input form for a structural calculation. Assigning
' StatikM_Berechnung_Obj copies its database connection, language, FIRM value and load-case object
' into this form, so that assignment must come before Load, which reads all of them. Load fills
' the steel profile list, wires the radio-button groups and lookup lists to their handlers, lays
' out the panels with their selector buttons, creates the drawing bitmaps and opens page 1.
' PanelButtonClick switches pages. On pages 5 and 6 it first runs the calculation once through
' get_EingabeParameter and Nachweis_M14a_ForAllScrews, and page 6 then also draws the graphic and
' shows the solutions.
Imports OleDb
Imports System.Windows.Forms
Imports SteuerelementeVerwalten
Imports StatikStructurenDefinieren
Imports StatikStrukturenDefinieren.StatikStructurenDefClass
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports StatikElemente
Imports MyDBCom.DBCommands
Imports System.Windows.Forms.CheckedListBox
Imports MySelectionList
Imports NormEinstellungen
Imports MyTextBox
Imports StatikM14_a
Imports GlobalEinstellungen
Imports DatenbankZugriff
Imports SteuerelementeIdentifizieren
Imports VersionsKonverter
Imports GrafikGrundeinstellungen
Imports MyDBCom
Imports Ausgabe
Imports MyEinstellungen
Imports AllgemeineRoutinen
Imports System.Enum
Imports System.Math
Imports StatikM14_a.StatikM14a_Berechnung
Imports StatikQuerschnittswerte.StatikM14a_Querschnittswerte
Imports StatikDIN1052
Imports Statik_DIN

Partial Public Class frm_Modul14_a

    Inherits System.Windows.Forms.Form


    'Objekte
    Public Property StatikM_Berechnung_Obj() As StatikM14a_Berechnung

        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal Value As StatikM14a_Berechnung)

            ' The setter dereferences Value at once, so assigning Nothing throws here. It copies
            ' four members of the calculation object into this form's fields, so DBCom, Sprache,
            ' FIRM and LastfallKombinationObj show what that object held when it was assigned.
            _StatikM_Berechnung_Obj = Value
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = _StatikM_Berechnung_Obj.Sprache
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _LastfallKombinationObj = _StatikM_Berechnung_Obj.LastfallKombinationObj

        End Set

    End Property

    Public Property StatikM_Ausgabe_Obj() As StatikM14a_Ausgabe

        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal Value As StatikM14a_Ausgabe)

            ' The formula object is copied from the output object when it is assigned, so
            ' AusgabeFormelObj stays empty until this setter runs.
            _StatikM_Ausgabe_Obj = Value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj

        End Set

    End Property

    Public Property StatikM_Grafik_Obj() As StatikM14a_Grafik

        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(ByVal Value As StatikM14a_Grafik)

            _StatikM_Grafik_Obj = Value

        End Set

    End Property

    ''' <summary>
    ''' Read-only here. The value is set only through the StatikM_Berechnung_Obj setter.
    ''' </summary>
    Public ReadOnly Property LastfallKombinationObj() As LastfallKombination.LastfallKombinationClass

        Get
            Return _LastfallKombinationObj
        End Get

    End Property

    Public ReadOnly Property DBCom() As DBCommands

        Get
            Return _DBCom
        End Get

    End Property

    Public ReadOnly Property Sprache() As Spracheinstellungen
        Get
            Return _Sprache
        End Get
    End Property

    Public ReadOnly Property FIRM() As String

        Get
            Return _FIRM
        End Get
    End Property

    Public Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal Value As Color)
            _GlobalBackroundColor = Value
        End Set
    End Property


    Public Property ComboBoxVerwaltenObj() As ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal Value As ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = Value
        End Set
    End Property

    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal Value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = Value
        End Set
    End Property

    Public ReadOnly Property AusgabeFormelObj() As AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property


    Public ReadOnly Property BMPCollection() As ArrayList
        Get

            ' Returns the list held by frm_MainMDI rather than one owned by this form. Because an
            ' ArrayList is a reference type, the Clear and Add calls in Load change the same list
            ' that other readers of frm_MainMDI.BMPCollection see.
            Return (frm_MainMDI.BMPCollection)

        End Get

    End Property

    Public ReadOnly Property LogoBMP() As Image
        Get

            Return (frm_Structure.LogoBMP)

        End Get

    End Property

    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal Value As frm_MainMDI)
            _frmMainMDI = Value

        End Set
    End Property


    Public Property TextBoxVerwaltungObj() As TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal Value As TextBoxVerwaltung)
            _TextBoxVerwaltungObj = Value
        End Set
    End Property

    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal Value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = Value
        End Set
    End Property

    Public Property MovingButtonColor() As Color
        Get
            Return _MovingButtonColor
        End Get
        Set(ByVal Value As Color)
            _MovingButtonColor = Value
        End Set
    End Property

    Public Property ActivatedButtonColor() As Color
        Get
            Return _ActivatedButtonColor
        End Get
        Set(ByVal Value As Color)
            _ActivatedButtonColor = Value
        End Set
    End Property

    Public Property Statik_DIN1052_Abs7_1_2_Tab4_Obj() As Statik_DIN1052_Abs7_1_2_Tab4
        Get
            Return _Statik_DIN1052_Abs7_1_2_Tab4_Obj
        End Get
        Set(ByVal Value As Statik_DIN1052_Abs7_1_2_Tab4)
            _Statik_DIN1052_Abs7_1_2_Tab4_Obj = Value
        End Set
    End Property


#Region "Berechnung"

    ''' <summary>
    ''' Reads FIRM, DBCom, LastfallKombinationObj, MaterialVerwObj, VM_TreeVerwaltenObj and
    ''' frmMainMDI, so each of these must be assigned before the form is loaded.
    ''' </summary>
    Private Sub frm_Modul14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'temporäre Definition: 2.Feld durch Eingabe von q gefüllt, 3. Feld durch Eingabe von LEG gefüllt 
        LastfallKombinationObj.EinzelLastfall = New StatikPropertiesLastfall(2) {}
        'temporäre Definition: 0.Feld durch Einstellung Gebäudeklasse, 1.Feld durch Eingabe von g gefüllt
        NachweisM14a.Ergebnisse.EinwirkungenM14 = New ErgebnisseLastfallkombinationienM14a(1) {}
        'temporäre Definition: max. 2 Kombinationen, Reihenfolge in Tab. 1 siehe StatikM14a_Berechnung repräsentiert durch LKx


        If FIRM = "ELBETIA" Then

            ' For this one FIRM value, btn_31 is shown and the g load group moves to grp_LED's
            ' place. The q group is then stacked 8 pixels below it. For example, if the g group
            ' has Top 100 and Height 60, the q group gets Top 168.
            btn_31.Visible = True
            grp_Belastung_g.Location = grp_LED.Location
            grp_Belastung_q.Top = grp_Belastung_g.Top + grp_Belastung_g.Height + 8
            PicLogoTordetroP4.Visible = True
            PicLogoTordetroP5.Visible = True
        Else
            btn_31.Visible = False
            PicLogoTordetroP4.Visible = False
            PicLogoTordetroP5.Visible = False
        End If


        ' Hands the form's Tab4 object to the main window so the main window uses the same
        ' instance.
        frmMainMDI.Statik_DIN1052_Abs7_1_2_Tab4_Obj = Statik_DIN1052_Abs7_1_2_Tab4_Obj


        'Füllen der Combobox Stahlprofile
        Dim TabVerbindungsmittel As System.Data.DataTable = getDataTableFromDB("SELECT * FROM Tab_StahlbauProfile WHERE ProfilGrpID=11 ORDER BY h", _
                                                                               DBCom.ConNormDB)
        ' Each profile name from group 11 is added in ascending order of h.
        Dim CurDR As System.Data.DataRow
        For Each CurDR In TabVerbindungsmittel.Rows
            dd_ProfilStahl.Items.Add(CurDR("ProfilName"))
        Next

        ' The first profile is preselected only when the query returns rows. An empty table leaves
        ' dd_ProfilStahl with no selection.
        If TabVerbindungsmittel.Rows.Count > 0 Then
            dd_ProfilStahl.SelectedIndex = 0

        End If

        ' Applies the shared background colour. GlobalBackroundColor must be set beforehand, or
        ' the colour stays at its default.
        Me.BackColor = GlobalBackroundColor

        'Hinzufügen Handler für DD_NKL_CHanged - Ereignis zu allen radiobuttons auf Panel2
        Dim Obj As Control
        ' Only direct children of grp_NKL are scanned, so a radio button nested inside another
        ' container gets no handler. The same holds for every group loop below.
        For Each Obj In grp_NKL.Controls
            If TypeOf Obj Is RadioButton Then
                Dim radBtn As RadioButton = CType(Obj, RadioButton)
                AddHandler radBtn.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next Obj
        ' The handler is attached before the default is checked. Checking opt_NKL1 therefore
        ' raises optNKL_Changed if it was not already checked. The text box then records the
        ' chosen button's name as the current selection.
        Me.opt_NKL1.Checked = True
        txt_NKL.Text = "opt_NKL1"

        'Hinzufügen Handler für DD_EKL_CHanged - Ereignis zu allen radiobuttons auf Panel2
        For Each Obj In grp_LED.Controls
            If TypeOf Obj Is RadioButton Then
                Dim radBtn As RadioButton = CType(Obj, RadioButton)
                AddHandler radBtn.CheckedChanged, AddressOf optLED_Changed
            End If
        Next Obj
        ' Same pattern as above: the default radio button is set after wiring, and the companion
        ' text box stores its control name.
        Me.opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"


        'Hinzufügen Handler für VerstaerkungMaterial_Changed - Ereignis zu allen radiobuttons auf grp22
        For Each Obj In grp22.Controls
            If TypeOf Obj Is RadioButton Then
                Dim radBtn As RadioButton = CType(Obj, RadioButton)
                AddHandler radBtn.CheckedChanged, AddressOf VerstaerkungsMaterial_Changed
            End If
        Next Obj
        ' The default reinforcement material is stored by control name in txt_MatVerstaerkung.
        Me.opt22A.Checked = True
        txt_MatVerstaerkung.Text = "opt22A"


        'Hinzufügen Handler für VarianteStahlQuerschnitt_Changed - Ereignis zu allen radiobuttons auf grp23
        For Each Obj In grp23.Controls
            If TypeOf Obj Is RadioButton Then
                Dim radBtn As RadioButton = CType(Obj, RadioButton)
                AddHandler radBtn.CheckedChanged, AddressOf VarianteStahlQuerschnitt_Changed
            End If
        Next Obj
        ' The default steel section variant is stored by control name in txt_VarStahlQuerschnitt.
        Me.opt23A.Checked = True
        txt_VarStahlQuerschnitt.Text = "opt23A"


        'Hinzufügen Handler für WahlStahlQuerschnitt_Changed - Ereignis zu allen radiobuttons auf grp25
        For Each Obj In grp25.Controls
            If TypeOf Obj Is RadioButton Then
                Dim radBtn As RadioButton = CType(Obj, RadioButton)
                AddHandler radBtn.CheckedChanged, AddressOf StahlGuete_Changed
            End If
        Next Obj
        ' grp25 is wired to StahlGuete_Changed, and opt24A is the button checked as the default.
        ' Its name is stored in txt_StahlGuete.
        Me.opt24A.Checked = True
        txt_StahlGuete.Text = "opt24A"

        'Hinzufügen Handler für SWahlVerbindungsmittel_Changed - Ereignis zu allen radiobuttons auf grp31
        For Each Obj In grp31.Controls
            If TypeOf Obj Is RadioButton Then
                Dim radBtn As RadioButton = CType(Obj, RadioButton)
                AddHandler radBtn.CheckedChanged, AddressOf WahlVerbindungsmittel_Changed
            End If
        Next Obj
        ' The default fastener choice is opt31E, and its name goes into txt_VM.
        Me.opt31E.Checked = True
        txt_VM.Text = "opt31E"

        'Hinzufügen Handler für AnordnungVM_Changed - Ereignis zu allen radiobuttons auf grp32
        For Each Obj In grp32.Controls
            If TypeOf Obj Is RadioButton Then
                Dim radBtn As RadioButton = CType(Obj, RadioButton)
                AddHandler radBtn.CheckedChanged, AddressOf AnordnungVM_Changed
            End If
        Next Obj
        ' The default fastener arrangement is opt32A, and its name goes into txt_VMAnordnung.
        Me.opt32A.Checked = True
        txt_VMAnordnung.Text = "opt32A"


        'Hinzufügen Handler für T21 KLED-Abfrage-Button
        AddHandler btn_31.Click, AddressOf btnKLED_Click
        ' Both btn_31 handlers are attached whatever the FIRM value, even when the button is
        ' hidden.
        AddHandler btn_31.TextChanged, AddressOf btnKLED_TextChanged


        'Hinzufügen Handler für KERTO-Breite -Auswahl 
        AddHandler dd_KERTO.SelectedIndexChanged, AddressOf KertoBreite_Selected


        'Hinzufügen Handler für Materialauswahl
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        ' Both material lists share one handler, which must tell them apart through its sender.
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected

        'Hinzufügen Handler für Lastfallbstimmung
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        ' Both FKL lists likewise share FKLBauteil_Selected.
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        ' The material lists are filled only after their SelectedIndexChanged handlers are
        ' attached, so any selection change made while filling reaches MatBauteil_Selected. Each
        ' list gets its own key string.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul14a-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul14a-2")

        'Hinzufügen LAbel-Textboxen
        Dim Obj2 As Control
        For Each Obj2 In Me.Controls
            ' Only the form's top-level controls are passed to DEFINE_LokalHandler.
            DEFINE_LokalHandler(Obj2)
        Next

        ' Builds the fastener tree for the module held in ModulInitialisierenClass.CurCalModul.
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)

        'Hauptpanel auf- und nebeneinander positionieren
        MainPanelM14a.Left = 0
        ' The main panel takes a 270-pixel strip at the bottom of the client area. For example,
        ' with a client height of 720 it starts at 450. PicSystemImage below fills the 450 pixels
        ' above it.
        MainPanelM14a.Top = Me.ClientSize.Height - 270
        MainPanelM14a.Height = 270
        MainPanelM14a.Width = 765


        'Collection of Panels (container) füllen
        ColOfPanels.Add(P01)
        ' The order of ColOfPanels must match the two-digit suffix of the selector buttons.
        ' PanelButtonClick uses that suffix minus one as the index, so P01 must sit at index 0.
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ColOfPanels.Add(P06)

        'Alle Panels unsichtbar
        Dim i As Integer
        Dim curPanel As Panel
        ' Every page starts hidden at Left 125, which leaves room for the selector buttons in the
        ' column to their left.
        For i = 0 To ColOfPanels.Count - 1
            curPanel = ColOfPanels.Item(i)
            With curPanel
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next i

        'Collection of all puttons to select the different Panels füllen
        ColOfPanelButtons.Add(btn_P01)
        ' The button order here sets their vertical position in the loop below.
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)
        ColOfPanelButtons.Add(btn_P06)

        Dim curButton As System.Windows.Forms.RadioButton
        'Buttons positionieren und Eigenschaften zuweisen
        For i = 0 To ColOfPanelButtons.Count - 1
            curButton = ColOfPanelButtons.Item(i)
            With curButton
                AddHandler curButton.Click, AddressOf PanelButtonClick
                AddHandler curButton.MouseMove, AddressOf btn_MouseMove
                AddHandler curButton.MouseLeave, AddressOf btn_MouseLeave
                ' Two FIRM values use a different button image list from the main window.
                If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                    .ImageList = frmMainMDI.imgList_ButtonsMELLENIA
                Else
                    .ImageList = frmMainMDI.imgList_Buttons
                End If
                ' The Tag holds the button's image index as text, and "NONE" means no image.
                ' PanelButtonClick relies on the same Tag convention.
                If Not .Tag = "NONE" Then .ImageIndex = CInt(Val(.Tag))

                ' The buttons stack 45 pixels apart, so btn_P06 ends up at Top 225.
                .Top = i * 45
                .Left = 0
            End With
        Next i
        ' Simulates a click on the first button, so PanelButtonClick shows P01 and marks its
        ' button active.
        btn_P01.PerformClick()


        'Systemgrafik definieren
        With PicSystemImage
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With


        'Systemgrafik anzeigen
        CurSysBMP = New Bitmap(800, 450)
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        PrintArea = Graphics.FromImage(CurSysBMP)
        PrintArea.PageUnit = GraphicsUnit.Point

        ' Bitmap for Solutions:
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP


        If FIRM = "TORDETRO" Or FIRM = "ELBETIA" Then
            ' For two FIRM values, the legend window's visibility follows the pressed state of the
            ' main window's legend toolbar button.
            frmMainMDI.MainLegendForm.Visible = frmMainMDI.Legende.Pushed 'Legende-Toolbar anzeigen
            frmMainMDI.MainLegendForm.BringToFront()
        End If

    End Sub


    ''' <summary>
    ''' Handles clicks on the page selector buttons. It moves the highlight, shows one page and
    ''' hides the others, runs the calculation when page 5 or 6 is first opened, and enables the
    ''' solution menu items only on page 6.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As EventArgs)

        ' Deklarierung 
        Dim RadioButtonObject As System.Windows.Forms.RadioButton
        Dim CurPanel As Panel
        Dim i, selectedRadioButton As Integer

        ' Any sender that is not a RadioButton is ignored.
        If Not TypeOf sender Is RadioButton Then Exit Sub
        RadioButtonObject = CType(sender, System.Windows.Forms.RadioButton)

        If Not IsNothing(CheckedButton) Then
            'Die Farbe des zuvor gedrückten Button auf "normal" zurücksetzen
            CheckedButton.BackColor = SystemColors.Control
            CheckedButton.ForeColor = SystemColors.ControlText
            ' Undoes the highlight of the previous button. Its image index goes back to the Tag
            ' value when it is at or below that value, which reverses the minus-one shift applied
            ' on activation.
            If Not CheckedButton.Tag = "NONE" AndAlso CheckedButton.ImageIndex <= Val(CheckedButton.Tag) Then CheckedButton.ImageIndex = CInt(Val(CheckedButton.Tag))
        End If

        'Den der Sub als Parameter mitgegeben Button auf aktiviert setzen
        RadioButtonObject.BackColor = ActivatedButtonColor
        If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
            RadioButtonObject.ForeColor = Color.White
            ' For two FIRM values the active button gets white text and, when its image index
            ' equals its Tag, the image one below it.
            If RadioButtonObject.ImageIndex = Val(RadioButtonObject.Tag) Then RadioButtonObject.ImageIndex = CInt(Val(RadioButtonObject.Tag) - 1)
        End If

        ' Die Variable, welche den aktuell ausgewählten radioButton definiert
        CheckedButton = RadioButtonObject

        ' The page number comes from the last two characters of the button name. For example,
        ' "btn_P05" gives "05", and the subtraction below turns that into index 4, which is P05.
        ' This relies on every button name ending in two digits.
        CurPanelNr = Microsoft.VisualBasic.Right(RadioButtonObject.Name, 2)

        'Das ausgewählte Panel sichtbar machen
        CurPanel = ColOfPanels.Item(CurPanelNr - 1)
        CurPanel.Visible = True

        ' Alle anderen Panels ausblenden
        For i = 0 To ColOfPanels.Count - 1
            If i <> CurPanelNr - 1 Then
                CType(ColOfPanels.Item(i), Panel).Visible = False
            End If
        Next i


        ' Wenn das Lösungs-Panel ausgewählt ist, dann neu berechnen
        If CurPanelNr = 5 Then

            ' The calculation runs only while CalculationDone is False. It first collects the
            ' inputs and then checks all screws. Later visits to page 5 or 6 reuse the results as
            ' long as the flag stays True.
            If Not CalculationDone Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                'Dabei die Werte aus Panel 1/Tab1 holen
                get_EingabeParameter()

                StatikM_Berechnung_Obj.Nachweis_M14a_ForAllScrews(NachweisM14a)
                CalculationDone = True
                ' Refreshes the main nodes of the fastener tree after the results exist.
                VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End If

            ' Wenn das Ausgabe/Grafik-Panel ausgewählt ist, dann ...
        ElseIf CurPanelNr = 6 Then

            If Not CalculationDone Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                get_EingabeParameter()

                StatikM_Berechnung_Obj.Nachweis_M14a_ForAllScrews(NachweisM14a)
                CalculationDone = True
                VMTreeVerwalten.VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End If

            ' Reads the selected fastener from the Tag of the selected tree node, so page 6 needs
            ' a node selected in Tree_VM.
            selectedRadioButton = Tree_VM.SelectedNode.Tag


            'Grafischen Editor aufrufen 
            GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
            AusgabeTabulator.InitialisierePrinterPicDisplay(CurSysBMP)
            PrintArea.Clear(Color.White)

            ' Draws the check for the current text box and the selected fastener into CurSysBMP.
            StatikM_Grafik_Obj.PaintGraphikM14a(PrintArea, NachweisM14a, NameOfCurTBox, True, True, selectedRadioButton, True)

            ' Displays the results after the graphic has been drawn.
            ShowSolutions()

        End If


        ' Den Lösungs-Menupunkt freigeben, wenn ein Nachweis gewählt wurde 
        If CurPanelNr < 6 Then
            ' Lösungsmenu-Punkt einschränken
            frmMainMDI.MenuItem_0401.Enabled = False
            ' Pages 1 to 5 disable both solution menu items. Only page 6 enables them.
            frmMainMDI.MenuItem_0402.Enabled = False
        Else
            ' Lösungsmenu-Punkt freigeben
            frmMainMDI.MenuItem_0401.Enabled = True
            frmMainMDI.MenuItem_0402.Enabled = True
        End If


    End Sub


#End Region


End Class

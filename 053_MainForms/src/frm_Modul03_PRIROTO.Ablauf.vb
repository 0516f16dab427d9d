' Sets up an input form for one calculation module with option groups, material lists and a column
' of buttons that switch between seven stacked panels. Load registers the handlers, sets default
' choices and writes each choice's control name into a text box. It also fills the image
' collection owned by the main MDI window and creates the bitmaps and Graphics surfaces used for
' drawing. PanelButtonClick shows the chosen panel and runs the check calculation when panel 5 or
' 6 is first opened, storing the result in NachweisM03. Load reads MaterialVerwObj,
' VM_TreeVerwaltenObj and frmMainMDI, so these must be assigned before the form loads, or it
' throws.
Imports Ausgabe
Imports VMTreeVerwalten
Imports MaterialVerwalten
Imports MyColorEinstellungen


Partial Public Class frm_Modul03_PRIROTO
    Inherits System.Windows.Forms.Form

#Region " Deklaration der Variablen "

    'Nachweis-Variablen



    'Systemim

    'Info-Bilder einer eingebetteten Malfläche

    'Flag für Texte in der Lösung


#End Region 'Deklaration der Variablen abgeschlossen

#Region " Steuerelemente "

    ''' <summary>
    ''' Its images are indexed by the ImgIndex of the selected tree entry when panel 6 is shown.
    ''' Load also appends them to BMPCollection after the five module pictures.
    ''' </summary>
    Friend WithEvents ImgList_ITW As System.Windows.Forms.ImageList

#End Region 'Steuerelemente abgeschlossen

#Region " Eigenschaften "
    Public Property StatikM_Berechnung_Obj() As StatikM03.StatikM03_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal Value As StatikM03.StatikM03_Berechnung)
            _StatikM_Berechnung_Obj = Value
        End Set
    End Property

    ''' <summary>
    ''' Besides storing the output object, the setter caches that object's AusgabeFormelObj, which
    ''' the read-only AusgabeFormelObj property then returns. Assigning Nothing throws here because
    ''' of that dereference.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj() As StatikM03.StatikM03_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal Value As StatikM03.StatikM03_Ausgabe)
            _StatikM_Ausgabe_Obj = Value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Public Property StatikM_Grafik_Obj() As StatikM03.StatikM03_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(ByVal Value As StatikM03.StatikM03_Grafik)
            _StatikM_Grafik_Obj = Value
        End Set
    End Property

    ''' <summary>
    ''' FIRM is read from the command object only once, at assignment. A later change to DBCom.FIRM
    ''' is not reflected until DBCom is assigned again.
    ''' </summary>
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
            _FIRM = _DBCom.FIRM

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
    ''' Returns the ArrayList held by frm_MainMDI, not a list owned by this form. The Clear and Add
    ''' calls in Load therefore change the list every other reader of frm_MainMDI.BMPCollection
    ''' sees.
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
        Set(ByVal Value As Color)
            _GlobalBackroundColor = Value
        End Set
    End Property

    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal Value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = Value
        End Set
    End Property

    Public Property VM_TreeVerwaltenObj() As VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal Value As VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = Value
        End Set
    End Property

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

    Public Property MaterialVerwObj() As MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal Value As MaterialVerwaltenClass)
            _MaterialVerwObj = Value
        End Set
    End Property

    Public Property MBox() As MyMsgBox.ClassMyMsgBox
        Get
            Return _MBox
        End Get
        Set(ByVal Value As MyMsgBox.ClassMyMsgBox)
            _MBox = Value
        End Set
    End Property

#End Region 'Eigenschaften abgeschlossen


#Region " Form-Events "

    ''' <summary>
    ''' Runs when the main window raises MDIFormReset. Re-clicking btn_P01 goes through
    ''' PanelButtonClick, so panel 1 is shown again and the print menu items are disabled because
    ''' CurPanelNr is below 6.
    ''' </summary>
    Private Sub frmMainMDI_MDIFormReset()
        btn_P01.PerformClick()
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Order matters in Load: handlers are attached before the defaults are checked, and the panel
    ''' and button lists are filled before btn_P01 is clicked. PicSystemImage is sized before the
    ''' bitmap that matches its size is created.
    ''' </summary>
    Private Sub frm_Modul03_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, ii As Integer
        Dim tmp_Control As Control
        Dim tmp_Button As RadioButton
        Dim tmp_btn_Control As Control
        Dim tmp_Panel As Panel
        Dim tmp_Radio As RadioButton
        Dim tmp_IMG As Image


        ' The timber norm decides whether grp16 or lab_11 is visible. With SIA265 both keep their
        ' designer visibility, and any norm other than the two named ones hides grp16 and shows
        ' lab_11.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            Me.grp16.Visible = True
            Me.lab_11.Visible = False
        ElseIf NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then

        Else
            Me.grp16.Visible = False
            Me.lab_11.Visible = True
        End If

        Me.BackColor = GlobalBackroundColor


        'Alle RadioButtons der GroupBox "Verbindungskategorie" mit dem selben Kontrollnamen definieren,
        'und in ein Textfeld speichern; Ebenso für die GroupBox "LVL-Kategorie"
        For Each tmp_Control In grp_NKL.Controls
            ' Each radio button in the group gets the shared handler before the default is
            ' checked. Checked = True raises CheckedChanged only if the button was not already
            ' checked, so the text box is also set explicitly to the default control name.
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optNKL_Changed
            End If
        Next
        opt_NKL1.Checked = True
        txt_NKL.Text = "opt_NKL1"

        For Each tmp_Control In grp_LED.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optLED_Changed
            End If
        Next
        opt_LED1.Checked = True
        txt_LED.Text = "opt_LED1"

        'Beim Ändern von MDI_Child-Fenster die Buttons auf den anfängliche Zustand setzen (btn_P01=Gechecked)
        AddHandler frmMainMDI.MDIFormReset, AddressOf frmMainMDI_MDIFormReset

        ' All three material lists share one handler, and the three FKL lists below share another,
        ' so the handlers must use the sender to tell the lists apart.
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil3.SelectedIndexChanged, AddressOf MatBauteil_Selected

        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil3.SelectedIndexChanged, AddressOf FKLBauteil_Selected


        'ComboBoxen für das HBV-04 definieren       
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul_HB03-1")
        ' Only the first two material lists are filled here; dd_MatBauteil3 gets a handler but no
        ' list initialisation in this method.
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul_HB03-2")

        For Each tmp_Control In grp11.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optSchnittigkeit_CheckedChanged
            End If
        Next
        opt11A.Checked = True
        Me.txt_Schnittigkeit.Text = "opt11A"


        For Each tmp_Control In grp14.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optScherfugen_CheckedChanged
            End If
        Next
        opt12A.Checked = True
        Me.txt_Scherfugen.Text = "opt12A"

        For Each tmp_Control In grp12.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optSchichtfolge_CheckedChanged
            End If
        Next
        opt13.Checked = True
        Me.txt_Schichtfolge.Text = "opt13"


        For Each tmp_Control In grp13.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optVorgebohrt_CheckedChanged
            End If
        Next
        opt16A.Checked = True
        Me.txt_Vorgebohrt.Text = "opt16A"

        For Each tmp_Control In grp15.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optZwischenschicht_CheckedChanged
            End If
        Next
        opt17A.Checked = True
        Me.txt_ZS.Text = "opt17A"

        For Each tmp_Control In grp16.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optKlammerWinkel_CheckedChanged
            End If
        Next
        opt18A.Checked = True
        Me.txt_Klammer.Text = "opt18A"


        For Each tmp_Control In grp23.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optStahlguete_CheckedChanged
            End If
        Next
        opt21.Checked = True
        Me.txt_Stahlguete.Text = "opt21"


        For Each tmp_Control In grp31.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optStarreZwischenschicht_CheckedChanged
            End If
        Next
        opt31A.Checked = True
        Me.txt_starr.Text = "opt31A"

        For Each tmp_Control In grp71.Controls
            If TypeOf (tmp_Control) Is RadioButton Then
                tmp_Radio = CType(tmp_Control, RadioButton)
                AddHandler tmp_Radio.CheckedChanged, AddressOf optVMFormEinstellen_CheckedChanged
            End If
        Next
        opt71A.Checked = True
        Me.txt_VMGeo.Text = "opt71A"


        ' The steel-grade group is hidden and moved onto grp21's position, so both groups occupy
        ' the same spot and only visibility decides which one shows.
        With Me.grp23
            .Visible = False
            .Location = Me.grp21.Location
        End With




        'Selektierte Steuerelement-Container auflisten
        For Each tmp_Control In Me.Controls
            ' Only the form's direct child controls are passed to DEFINE_LokalHandler here.
            DEFINE_LokalHandler(tmp_Control)
        Next

        ' The tree of fasteners is built for the module currently selected in
        ' ModulInitialisierenClass. Panel 6 later reads the selected node's Tag as an index into
        ' SrListe.
        VM_TreeVerwaltenObj.VM_TreeInitialisierenNEW(Tree_VM, ModulInitialisierenClass.CurCalModul.Key)


#Region " Dimensionen der Panels definieren "

        'Dimension der Panels definieren
        MainPanelM03.Left = 0
        ' The panel area is a fixed 270-pixel band at the bottom of the client area. For a client
        ' height of 700 it starts at y = 430, and PicSystemImage below then fills y = 90 to 430
        ' with a height of 340.
        MainPanelM03.Top = Me.ClientSize.Height - 270
        MainPanelM03.Height = 270
        MainPanelM03.Width = 765

        ' List position i holds the panel shown by button number i + 1, because PanelButtonClick
        ' indexes this list with CurPanelNr - 1. There are seven panels but only six buttons, so
        ' no button in this file selects P07.
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ColOfPanels.Add(P06)
        ColOfPanels.Add(P07)

        'Alle Panels auf unsichtbar stellen
        For i = 0 To ColOfPanels.Count - 1
            ' Every panel gets the same origin (125, 0) and starts hidden, so only the Visible
            ' flag set in PanelButtonClick decides which one shows.
            tmp_Panel = CType(ColOfPanels(i), Panel)
            With tmp_Panel
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next

#End Region 'Dimension der Panels definieren abgeschlossen

#Region " Dimensionen und Positionen der Panel-Buttons definieren "

        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)
        ColOfPanelButtons.Add(btn_P06)

        For i = 0 To ColOfPanelButtons.Count - 1
            tmp_Button = ColOfPanelButtons(i)

            With tmp_Button
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf Me.btn_MouseMove
                AddHandler .MouseLeave, AddressOf Me.btn_MouseLeave

                .ImageList = frmMainMDI.imgList_Buttons
                ' The Tag holds the button's image index as text, and "NONE" leaves the button
                ' without an image. Val returns 0 for text that does not start with a number.
                If Not .Tag = "NONE" Then
                    .ImageIndex = Val(.Tag)
                End If

                ' Buttons are stacked 45 pixels apart from the top: btn_P01 is at 0 and btn_P06 at
                ' 225.
                .Top = i * 45
                .Left = 0

            End With

        Next

        ' PerformClick raises Click and so runs PanelButtonClick, which shows P01, highlights the
        ' button and sets CheckedButton before the user does anything.
        btn_P01.PerformClick()

#End Region 'Dimensionen und Positionen der Panel-Buttons definieren abgeschlossen

#Region " Dimension und Position des Statik-Bildfeldes definieren "

        'Png-Bild einbinden (freies Format) und passend skalieren und positionieren
        With PicSystemImage
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 90
            .Height = Me.ClientSize.Height - 270 - 90
        End With

#End Region 'Dimension und Position des Statik-Bildfeldes definieren abgeschlossen

#Region " Solu-Bildfeld für die Info-Ausgabe definieren "

        'Positions-, Flächen- und Seitenbezug, sowie Ausgabebildfeld definieren
        CurInfoBMP = New Bitmap(picBox_VM_Data.Width, picBox_VM_Data.Height)
        ' The info bitmap is sized to the picture box at load time and assigned as its image.
        ' Drawing through InfoArea therefore changes what the box displays, and with PageUnit
        ' Point its coordinates are in points, not pixels.
        picBox_VM_Data.Image = CurInfoBMP
        InfoArea = Graphics.FromImage(CurInfoBMP)
        InfoArea.PageUnit = GraphicsUnit.Point

#End Region

#Region " Haupt-Zeichenfläche (Statik-Bild) definieren "

        ' Created after PicSystemImage has been resized above, so the bitmap matches the final
        ' picture size.
        CurSysBMP = New Bitmap(PicSystemImage.Width, PicSystemImage.Height)

        'Collection mit allen Bildern erstellen, welch im gesamten Modul verwendet werden
        BMPCollection.Clear()
        ' Collection order is fixed: index 0 is the system bitmap, 1 to 5 are the module pictures
        ' and the ImgList_ITW images follow from index 6. The list is passed to
        ' SendOutputToDisplay, so its positions matter to whatever output references them.
        BMPCollection.Add(CurSysBMP)
        BMPCollection.Add(pic_M03_1.Image)
        BMPCollection.Add(pic_M03_2.Image)
        BMPCollection.Add(pic_M03_3.Image)
        BMPCollection.Add(pic_M03_4.Image)
        BMPCollection.Add(pic_M03_5.Image)
        For Each tmp_IMG In ImgList_ITW.Images
            BMPCollection.Add(tmp_IMG)
        Next

        'Bilder-Variable referenzieren
        PrintArea = Graphics.FromImage(CurSysBMP)

        'Positions-, Flächen- und Seitenbezug, sowie Ausgabebildfeld definieren
        PrintArea.PageUnit = GraphicsUnit.Point

        '--------------------------
        'Solu-Bildfeld definieren
        '--------------------------
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        ' The solution bitmap takes the client size of PicErgebnis, so any border of the control
        ' is excluded.
        PicErgebnis.Image = SoluBMP


        PicSystemImage.Invalidate()

#End Region 'Haupt-Zeichenfläche (Statik-Bild) definieren abgeschlossen

        ' Keeps the design-time caption of grp71 in Text_DefVM.
        Text_DefVM = grp71.Text

    End Sub

#End Region 'Form-Events abgeschlossen


#Region " Eigene Sub / Function "
#End Region 'Eigene Sub / Function abgeschlossen


#Region " Propertie-Eingaben (Änderungs-Events) "

    ''' <summary>
    ''' Handles clicks on the panel buttons: it highlights the clicked button, shows its panel and
    ''' hides the others. Panels 5 and 6 run the calculation if it has not been done, and panel 6
    ''' also draws the selected fastener's data and picture. Senders that are not RadioButtons are
    ''' ignored.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tmp_Option As RadioButton
        Dim tmp_Panel As Panel
        Dim i, ID_Node As Integer
        Dim tmp_Text As String
        Dim tmp_List As ArrayList

        If TypeOf sender Is RadioButton Then
            tmp_Option = CType(sender, RadioButton)

            ' CheckedButton is Nothing only before the first click, so the previous highlight is
            ' reset only when there is one to reset.
            If Not IsNothing(CheckedButton) Then
                CheckedButton.BackColor = SystemColors.Control
            End If
            tmp_Option.BackColor = ColorEinstellungen.ActivatedButtonColor
            CheckedButton = tmp_Option
            ' The panel number comes from the last two characters of the button name: "btn_P05"
            ' gives "05", then 5, and ColOfPanels index 4. A name that does not end in two digits
            ' makes CInt throw.
            CurPanelNr = CInt(Strings.Right(tmp_Option.Name, 2))

            tmp_Panel = CType(ColOfPanels(CurPanelNr - 1), Panel)
            tmp_Panel.Visible = True

            For i = 0 To ColOfPanels.Count - 1
                If Not i = CurPanelNr - 1 Then
                    CType(ColOfPanels(i), Panel).Visible = False
                End If
            Next

            ' Panels 5 and 6 need results. The inputs are collected into NachweisM03 and the check
            ' is run for all screws only while CalculationDone is False, so later visits reuse the
            ' stored result.
            If CurPanelNr = 5 Then
                If CalculationDone = True Then

                Else
                    Me.Cursor = Cursors.WaitCursor
                    NachweisM03 = EingabeParameter
                    'Berechnung für alle Schrauben durchführen:
                    StatikM_Berechnung_Obj.Nachweis_M03_ForAllScrews(NachweisM03, False)
                    CalculationDone = True

                    ' The tree's main nodes are checked only on this panel 5 path, not when the
                    ' calculation is first triggered from panel 6.
                    Call VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)

                    Me.Cursor = Cursors.Default


                End If

            ElseIf CurPanelNr = 6 Then

                If CalculationDone = True Then

                Else
                    Me.Cursor = Cursors.WaitCursor
                    NachweisM03 = EingabeParameter
                    'Berechnung für alle Schrauben durchführen:
                    StatikM_Berechnung_Obj.Nachweis_M03_ForAllScrews(NachweisM03, False)
                    CalculationDone = True
                    Me.Cursor = Cursors.Default

                End If

                'Ausgabe je nach dem, welches VM selektiert wird
                '-------------------------------------------------

                ''Die Steuerelemente des untersch. Panels initialisieren
                ID_Node = CInt(Me.Tree_VM.SelectedNode.Tag)

                'Bild, Beiwertspalten, usw. initialisieren
                Me.picBox_VM.Image = ImgList_ITW.Images(VM_TreeVerwaltenClass.SrListe(ID_Node).ImgIndex)

                'Schraubendaten ausgeben
                Call AusgabeTabulator.InitialisiereBITMAP(CType(CurInfoBMP, Bitmap))

                ' The info text is markup for AusgabeFormel: a [TAB][COL] block defines five
                ' columns, and each [LINE] row splits its cells at "|". Stored dimensions are
                ' multiplied by 10 and printed with the unit mm, so a d_1 of 0.6 prints as 6.00.
                tmp_Text = "[PARA]"


                ' The column spec lists width and alignment per column: 20 left, 10 centred, 20
                ' right, 3 left and 27 left, matching the cells name, "=", value and unit.
                tmp_Text &= "[TAB][COL]20/L,10/C,20/R,3/L,27/L[/COL][/TAB]"
                tmp_Text &= "[LINE][FONT]NAME=Arial,SIZE=10[/FONT][FIXLH]1.2[/FIXLH]d|=|" & (10 * VM_TreeVerwaltenClass.SrListe(ID_Node).d_1).ToString("0.00") & "|mm[/LINE]"

                ' The fastener's ImgIndex decides which rows appear. For ImgIndex 25, for example,
                ' the d2, dh, l, lg and k rows are written but not lg,h, which only 19 and 31 get.
                Select Case VM_TreeVerwaltenClass.SrListe(ID_Node).ImgIndex
                    Case 19 To 33
                        tmp_Text &= "[LINE]d" & "[TIEF]1[/TIEF]|=|" & (10 * VM_TreeVerwaltenClass.SrListe(ID_Node).d_2).ToString("0.00") & "|mm[/LINE]"
                End Select
                Select Case VM_TreeVerwaltenClass.SrListe(ID_Node).ImgIndex
                    Case 0, 1, 3, 4, 6, 10, 11, 12, 13, 14, 15, 17, 18, 19 To 33
                        tmp_Text &= "[LINE]d" & "[TIEF]h[/TIEF]|=|" & (10 * VM_TreeVerwaltenClass.SrListe(ID_Node).d_k).ToString("0.00") & "|mm[/LINE]"
                    ' These image types get two head rows, with the second head value taken from k
                    ' rather than d_k.
                    Case 2, 5, 7, 16
                        tmp_Text &= "[LINE]d" & "[TIEF]h1[/TIEF]|=|" & (10 * VM_TreeVerwaltenClass.SrListe(ID_Node).d_k).ToString("0.00") & "|mm[/LINE]"
                        tmp_Text &= "[LINE]d" & "[TIEF]h2[/TIEF]|=|" & (10 * VM_TreeVerwaltenClass.SrListe(ID_Node).k).ToString("0.00") & "|mm[/LINE]"
                    Case 8, 9
                        tmp_Text &= "[LINE]b" & "[TIEF]h[/TIEF]|=|" & (10 * VM_TreeVerwaltenClass.SrListe(ID_Node).d_k).ToString("0.00") & "|mm[/LINE]"

                End Select
                ' Lengths are rounded to whole millimetres ("0"), while the k row below keeps one
                ' decimal ("0.0").
                tmp_Text &= "[LINE]l" & "|=|" & (10 * VM_TreeVerwaltenClass.SrListe(ID_Node).l_s).ToString("0") & "|mm[/LINE]"

                Select Case VM_TreeVerwaltenClass.SrListe(ID_Node).ImgIndex
                    Case 3, 4, 5, 6, 7, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19 To 33
                        tmp_Text &= "[LINE]l" & "[TIEF]g[/TIEF]|=|" & (10 * VM_TreeVerwaltenClass.SrListe(ID_Node).b).ToString("0") & "|mm[/LINE]"
                End Select
                Select Case VM_TreeVerwaltenClass.SrListe(ID_Node).ImgIndex
                    Case 19, 31
                        ' This row shows the difference bKopf - k, scaled by 10. For bKopf = 1.5
                        ' and k = 0.3 it prints 12.
                        tmp_Text &= "[LINE]l" & "[TIEF]g,h[/TIEF]|=|" & (10 * (VM_TreeVerwaltenClass.SrListe(ID_Node).bKopf - VM_TreeVerwaltenClass.SrListe(ID_Node).k)).ToString("0") & "|mm[/LINE]"
                End Select
                Select Case VM_TreeVerwaltenClass.SrListe(ID_Node).ImgIndex
                    Case 19, 23, 24, 25, 31, 33
                        tmp_Text &= "[LINE]k|=|" & (10 * VM_TreeVerwaltenClass.SrListe(ID_Node).k).ToString("0.0") & "|mm[/LINE]"
                End Select

                tmp_Text &= "[/PARA]"

                ' The surface is cleared to the picture box's own background colour before
                ' drawing. The Refresh call then makes the box redraw the same bitmap object that
                ' InfoArea has just changed.
                Me.InfoArea.Clear(Me.picBox_VM_Data.BackColor)

                AusgabeFormelObj.SendOutputToDisplay(InfoArea, tmp_Text, BMPCollection, LogoBMP)

                Me.picBox_VM_Data.Refresh()

                'Grafikanordnung initialisieren
                Call GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)


                'Bildfeld
                '--------
                Call AusgabeTabulator.InitialisierePrinterPicDisplay(CType(CurSysBMP, Bitmap))
                'Zeichenfläche löschen
                PrintArea.Clear(Color.White)

                ''Bildausgabe
                StatikM_Grafik_Obj.PaintGraphikM03(PrintArea, NachweisM03, NameOfCurTBox, True, True, ID_Node, True)
                Call ShowSolutions()
            End If

            ' Print menu items and the print toolbar button are enabled only from panel 6, the
            ' highest number these buttons produce, when results and drawings are ready; lower
            ' panels disable them.
            If CurPanelNr < 6 Then
                frmMainMDI.MenuItem_0401.Enabled = False
                frmMainMDI.MenuItem_0402.Enabled = False
                frmMainMDI.ToolBarBtn_Print.Enabled = False
            Else
                frmMainMDI.MenuItem_0401.Enabled = True
                frmMainMDI.MenuItem_0402.Enabled = True
                frmMainMDI.ToolBarBtn_Print.Enabled = True
            End If
        End If



    End Sub


#End Region 'Propertie-Eingaben (Änderungs-Events) abgeschlossen


End Class

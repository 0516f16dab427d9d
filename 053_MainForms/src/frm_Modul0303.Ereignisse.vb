' Event code for the input form of frame-corner design module M0303, with its two members Binder
' and Stuetze. On load it builds a nine-row load-case grid at run time: six value cells per row
' plus a load-duration combo box. Each row is mirrored as a "|"-joined string into a hidden text
' box, txt_51_1 to txt_51_9, and that text is read back into the row when it changes. Six panel
' buttons switch between stacked input panels, and their image index shows whether a panel's boxes
' have errors. Selecting panel 6 copies all inputs into the shared record M0303, runs
' RahmenEckeDimensionieren, then draws the sketch and the result text. CellMatrix,
' TabComboBoxMatrix, TabLineMatrix and ColOfPanels are filled in the Load handler, so the change
' handlers may only fire after it has run.
#Region "Imports"
Imports Wpf3DGrafik.ContainerForWpf3DGrafik
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows.Media.Media3D
Imports StatikM0303.StatikM0303_Berechnung
#End Region


Partial Public Class frm_Modul0303
    Inherits System.Windows.Forms.Form

#Region "Form Events"

    ''' <summary>
    ''' Builds the form's run-time controls and wires their handlers before the first panel is
    ''' shown. The WPF host is created last, and only when 3D output is enabled.
    ''' </summary>
    Private Sub frm_Modul0303_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Integer

        Dim N5_0 As Boolean = True

        ' Nine load cases (0 to 8) match the nine grid rows, and each member gets one proof entry
        ' per load case.
        ReDim M0303.LF(0 To 8)
        ReDim M0303.Binder.Nachweise(0 To 8)
        ReDim M0303.Stuetze.Nachweise(0 To 8)

        ' N5_0 is always True here, so the flag simply follows the main window's 3D setting.
        Einsetze3DGrafik = N5_0 And frmMainMDI.DarstellungMitWpf3DGrafik

        '--------------------------------------------------------------------------
        'Objektarray mit rechten Textboxen mit Input Lastfälle
        ReDim TabLineMatrix(0 To 8)
        TabLineMatrix(0) = txt_51_1
        TabLineMatrix(1) = txt_51_2
        TabLineMatrix(2) = txt_51_3
        TabLineMatrix(3) = txt_51_4
        TabLineMatrix(4) = txt_51_5
        TabLineMatrix(5) = txt_51_6
        TabLineMatrix(6) = txt_51_7
        TabLineMatrix(7) = txt_51_8
        TabLineMatrix(8) = txt_51_9

        '--------------------------------------------------------------------------
        'Zellen der Tabelle on the fly programmieren !!!
        '--------------------------------------------------------------------------
        Dim NewCell As TabCell.TabCell
        Dim NewComboBox As ComboBox
        Dim ConstMyErrList As String = ""
        Dim statstr() As String
        Dim MyDataTable As DataTable

        'Zahl der Fehlerqellen ermitteln
        MyDataTable = MyDBCom.DBCommands.getDataTableFromDB("SELECT " & Sprache.LandesKennungInput & " FROM Tab_ErrProvider WHERE TextIndex<=3 ORDER BY TextIndex;", DBCom.ConProgrDB)
        For i = 1 To MyDataTable.Rows.Count
            ConstMyErrList = ConstMyErrList & "|" & MyDataTable.Rows(i - 1).Item(Sprache.LandesKennungInput)
        Next

        'Statische Text für ComboBox einlesen
        '#############################################
        'Grundgebilde_Nr laden -> to (9+X) !!!
        '#############################################
        MyDataTable = MyDBCom.DBCommands.getDataTableFromDB("SELECT * FROM Tab_Language WHERE TextIndex Like '000KLED%' ORDER BY TextIndex;", DBCom.ConProgrDB)
        ReDim statstr(MyDataTable.Rows.Count - 1)
        For i = 0 To MyDataTable.Rows.Count - 1
            statstr(i) = MyDataTable.Rows(i).Item(Sprache.LandesKennungInput)
        Next

        'TextCellMatrix beschreiben
        ReDim CellMatrix(5, 8)
        ReDim TabComboBoxMatrix(8)
        For i = 1 To 9
            For j = 1 To 6
                NewCell = New TabCell.TabCell()
                With NewCell
                    ' Cell position follows from the column j and row i. For example, j=3 and i=2
                    ' give Left 155 and Top 91.
                    .Left = 35 + (j - 1) * 60
                    .Width = 60
                    .Top = 70 + (i - 1) * 21
                    .Height = 20

                    .MyErrList = ConstMyErrList

                    .MyFormat = "0.00"
                    .MyMustInput = False
                    .MyText = ""
                    .MyInputType = 0
                    .MyTextAlign = HorizontalAlignment.Right
                    .FocusEnabled = True
                    .Highlight = False
                    ' The name ends with the row digit, for example CELL_BEAM32 for column 3 of
                    ' row 2. DatenAusTabellenZeileLesen takes the row from that last character,
                    ' which works only because rows stay single-digit.
                    .Name = "CELL_BEAM" & j & i
                End With
                CellMatrix(j - 1, i - 1) = NewCell
                grp51.Controls.Add(NewCell)
                ' Any cell edit rewrites the whole row into that row's hidden text box.
                AddHandler NewCell.MyValueChanged, AddressOf ZellInhaltTabelle_Changed
            Next

            'ComboBox in Spalte lastfallspezifische Nutzungsklasse
            '-------------------------------
            NewComboBox = New ComboBox()
            With NewComboBox
                .Name = "dd_51_" & i
                .DropDownStyle = ComboBoxStyle.DropDownList
                ' j is 7 here because the inner loop has just finished, so the combo starts at 35
                ' + 6·60 = 395. That is exactly where the sixth cell ends.
                .Left = 35 + (j - 1) * 60
                .Width = 70
                .Top = 70 + (i - 1) * 21
                .Height = 20
                .BackColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
                ' Reusing j as the item counter does no harm, because the cell loop resets j for
                ' the next row.
                For j = 0 To UBound(statstr)
                    .Items.Add(statstr(j))
                Next
                ' The first duration is selected before the change handler is attached. Building
                ' the form therefore writes nothing into the row boxes.
                .SelectedIndex = 0
            End With
            TabComboBoxMatrix(i - 1) = NewComboBox
            grp51.Controls.Add(NewComboBox)
            AddHandler NewComboBox.SelectedIndexChanged, AddressOf KLEDTabelle_Changed
        Next

        Me.BackColor = GlobalBackroundColor

        AddHandler opt11A.CheckedChanged, AddressOf optVairante_CheckedChanged
        AddHandler opt11B.CheckedChanged, AddressOf optVairante_CheckedChanged
        AddHandler opt11C.CheckedChanged, AddressOf optVairante_CheckedChanged
        AddHandler opt11D.CheckedChanged, AddressOf optVairante_CheckedChanged
        AddHandler opt_NKL1.CheckedChanged, AddressOf optNKL_CheckedChanged
        AddHandler opt_NKL2.CheckedChanged, AddressOf optNKL_CheckedChanged
        AddHandler opt_NKL3.CheckedChanged, AddressOf optNKL_CheckedChanged

        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_MatBauteil2.SelectedIndexChanged, AddressOf MatBauteil_Selected
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        AddHandler dd_FKLBauteil2.SelectedIndexChanged, AddressOf FKLBauteil_Selected

        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "Modul0303-1")
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil2, "Modul0303-2")

        '=======================================================================
        ' Buttonbar initialisieren
        '-----------------------------------------------------------------------
        '#######################################################################
        'Für dieses Statikmodul anzupassen!!!!
        '#######################################################################

        'Lage des Hauptpanels
        MainPanelM0303.Left = 0
        ' The button panel takes the bottom 270 pixels. The 2D and 3D pictures fill the client
        ' area above it.
        MainPanelM0303.Top = Me.ClientSize.Height - 270
        MainPanelM0303.Height = 270
        MainPanelM0303.Width = 765

        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ColOfPanels.Add(P06)

        ' All six input panels share one position to the right of the 125-pixel button column, and
        ' start hidden until a button shows one of them.
        For j = 0 To ColOfPanels.Count - 1
            With DirectCast(ColOfPanels(j), Panel)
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

        For j = 0 To ColOfPanelButtons.Count - 1
            With DirectCast(ColOfPanelButtons(j), RadioButton)
                'Click Event initialisieren
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf btn_MouseMove
                AddHandler .MouseLeave, AddressOf btn_MouseLeave

                'Imagelist für Buttonbar setzen
                If FIRM = "MELLENIA" Then
                    .ImageList = frmMainMDI.imgList_ButtonsMELLENIA
                ElseIf FIRM = "VELRETIX" Then
                    .ImageList = frmMainMDI.imgList_ButtonsVELRETIX
                Else
                    .ImageList = frmMainMDI.imgList_Buttons
                End If
                ' A button's Tag holds its normal image index. Tag+1 is used as its error image in
                ' continueCheck, and Tag-1 as its active image in PanelButtonClick. "NONE" means
                ' the button has no image.
                If Not .Tag = "NONE" Then
                    .ImageIndex = Val(.Tag)
                End If
                ' Buttons are stacked 45 pixels apart, so the sixth one sits at Top 225.
                .Top = j * 45
                .Left = 0
            End With
        Next j
        '=======================================================================

        'Click Event des ersten Buttons auslösen
        btn_P01.PerformClick()

        '---------------------------------------------------------------------------
        '2D-Grafik
        '---------------------------------------------------------------------------
        With PicSystemImage
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With

        ' Skizze für den Ausdruck (BMPCollection) und Bild der Ergebnisse
        CurSysBMP = New Bitmap(PicSystemImage.Width, PicSystemImage.Height)
        ' The sketch bitmap is the first entry of BMPCollection, which is passed to the output
        ' routine together with the result text.
        BMPCollection.Clear()
        BMPCollection.Add(CurSysBMP)
        PrintArea = Graphics.FromImage(CurSysBMP)
        SoluBMP = New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        PicErgebnis.Image = SoluBMP

        ' Handler der Textboxen in den Eingabepanels P01 bis P04
        ColOfMyControlInM0303 = New ArrayList
        ' Only panels P01 to P04 get the text-box handlers. Their boxes make up
        ' ColOfMyControlInM0303, the list continueCheck checks per group.
        For j = 0 To 3
            DEFINE_LokalHandler(DirectCast(ColOfPanels(j), Panel))
        Next

        '---------------------------------------------------------------------------
        'WPF 3D-Grafik
        '---------------------------------------------------------------------------
        If Not Einsetze3DGrafik Then Exit Sub
        With PicSystemImage3D
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With

        ' Runs only when 3D output is enabled, because the WPF types are touched only inside these
        ' routines.
        Wpf3DGrafikErzeugen()
    End Sub

    ''' <summary>
    ''' WPF-Teil der 3D-Grafik. Die WPF-Typen stehen nur in diesen Routinen, die allein bei
    ''' Einsetze3DGrafik laufen; so lädt die Form auch ohne WPF.
    ''' </summary>
    Private Sub Wpf3DGrafikErzeugen()
        ' The host copies the placeholder's bounds, name and tab order and starts hidden, so it
        ' takes the placeholder's place unchanged.
        Dim Host As New System.Windows.Forms.Integration.ElementHost With {.BackColor = PicSystemImage3D.BackColor, .Bounds = PicSystemImage3D.Bounds, .Name = PicSystemImage3D.Name, .TabIndex = PicSystemImage3D.TabIndex, .Visible = False}
        UserControl11 = New Pic3DErgebnis.UserControl1
        Host.Child = UserControl11
        ' The placeholder is swapped for the host. Assigning the host to the WithEvents field
        ' moves the VisibleChanged handler to it, so later Visible changes act on the host.
        Me.Controls.Remove(PicSystemImage3D)
        Me.Controls.Add(Host)
        PicSystemImage3D = Host

        'Load-Event der Maske manuell auslösen!
        UserControl11.RaiseEvent(New System.Windows.RoutedEventArgs(System.Windows.FrameworkElement.LoadedEvent))

        'Namen der Viewport3D aus dem UserControl erziehen
        MainViewport3D = UserControl11.mainViewport3D

        'WpfVieport3D der Grafikklasse zuweisen
        StatikM_Grafik_Obj.MainViewport = MainViewport3D
    End Sub

    ''' <summary>
    ''' Places an orthographic camera at (9, 8, 10) looking along the opposite vector, i.e. toward
    ''' the origin, with the given depth.
    ''' </summary>
    Private Sub Wpf3DKameraSetzen(ByVal Depth As Integer)
        'Initialisierung von Orthographic-Camera
        SetOrthographicCamera((New Point3D(9.0, 8.0, 10.0)), (New Vector3D(-9.0, -8.0, -10.0)), Depth, MainViewport3D)
    End Sub

    ''' <summary>
    ''' Passes the drawing object's extents to the user control and sets the camera from them.
    ''' </summary>
    Private Sub Wpf3DAnsichtEinstellen()
        UserControl11.GroessteDimensionen = StatikM_Grafik_Obj.GroessteDimensionen
        UserControl11.MaxVonDimensionen = StatikM_Grafik_Obj.MaxVonDimensionen
        ' The view centre is lowered by 5 along Y relative to the geometry's midpoint.
        UserControl11.MittelPunkt = StatikM_Grafik_Obj.MittelPunkt - New Point3D(0.0, 5.0, 0.0)
        ' The depth is 2.7 times the largest dimension, converted to Integer. For example, 80
        ' gives 216.
        Dim Depth As Integer = UserControl11.MaxVonDimensionen * 2.7
        Wpf3DKameraSetzen(Depth)
    End Sub

#End Region


#Region "Sub Menus"

    ''' <summary>
    ''' Shows the panel for the clicked button and hides the others. Panel 6 also assigns the data,
    ''' runs the calculation and draws the results. Menu items 0401/0402 are enabled only on panels
    ''' 5 and 6.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not TypeOf sender Is RadioButton Then Exit Sub
        Dim CurButton As RadioButton = DirectCast(sender, RadioButton)
        Dim i As Integer

        'Nach der Buttonauswahl alle Panels ausschalten
        With CheckedButton
            ' Restores the previously active button's colours. Its active image (Tag-1) is reset
            ' to Tag, but an error image (Tag+1) is kept because it is larger than Tag.
            If Not IsNothing(CheckedButton) Then
                CheckedButton.BackColor = Drawing.SystemColors.Control
                CheckedButton.ForeColor = Drawing.SystemColors.ControlText
                If Not CheckedButton.Tag = "NONE" AndAlso CheckedButton.ImageIndex <= Val(CheckedButton.Tag) Then CheckedButton.ImageIndex = Val(CheckedButton.Tag)
            End If
        End With

        'Alle anderen Buttons deaktivieren und nur gerade ausgewählten Button und Panel aktivieren
        CurButton.BackColor = ActivatedButtonColor
        ' For the two firm values, the active button gets white text and its image moves from Tag
        ' to Tag-1. An error image stays as it is.
        If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
            CurButton.ForeColor = System.Drawing.Color.White
            If CurButton.ImageIndex = Val(CurButton.Tag) Then CurButton.ImageIndex = Val(CurButton.Tag) - 1
        End If
        CheckedButton = CurButton
        'Aktuelle Panelnummer ermitteln
        '---------------------------------------------
        CurPanelNr = Microsoft.VisualBasic.Right(CurButton.Name, 2)
        '---------------------------------------------
        Dim CurPanel As Panel = DirectCast(ColOfPanels(CurPanelNr - 1), Panel)
        ' The panel number comes from the button name's last two characters; for example, btn_P03
        ' gives 3 and shows ColOfPanels(2).
        CurPanel.Visible = True
        For i = 0 To ColOfPanels.Count - 1
            If i <> (CurPanelNr - 1) Then
                DirectCast(ColOfPanels(i), Panel).Visible = False
            End If
        Next

        'Button für Planung oder Kontrolle checken
        If CurPanelNr = 6 Then
            ' CalculationDone is only a flag here; the dimensioning itself runs below every time
            ' panel 6 is opened.
            If Not CalculationDone Then
                Me.Cursor = Cursors.WaitCursor
                CalculationDone = True
                Me.Cursor = Cursors.Default
            End If

            'Viewport für WPF_3D Grafik einstellen
            '********************************************************************************************
            If Einsetze3DGrafik Then
                ' With 3D enabled, the host becomes visible and the camera is set from a fresh
                ' Draw. The 2D sketch is hidden.
                Me.PicSystemImage3D.Visible = True
                Me.PicSystemImage.Visible = False
                Dim Depth As Integer
                ' Draw must run before MaxVonDimensionen is read, because the depth depends on it.
                StatikM_Grafik_Obj.Draw(False, 50, 50)
                Depth = StatikM_Grafik_Obj.MaxVonDimensionen * 2.7 'Evtl. ein bischen kleiner machen
                Wpf3DKameraSetzen(Depth)
            Else
                Me.PicSystemImage3D.Visible = False
                Me.PicSystemImage.Visible = True
            End If

            '####################################################################################
            DatenSatzZuweisen()
            ' The record must be filled from the controls before dimensioning, otherwise the
            ' calculation would use stale inputs.
            _StatikM_Berechnung_Obj.RahmenEckeDimensionieren(M0303)
            '####################################################################################

            ' Skizze für den Ausdruck und Ergebnisse der fertigen Berechnung
            GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(PrintArea)
            ' Redraws the print sketch from the calculated record. NameOfCurTBox is cleared so no
            ' input box is highlighted in the printout.
            Ausgabe.AusgabeTabulator.InitialisierePrinterPicDisplay(CType(CurSysBMP, Bitmap))
            PrintArea.Clear(Color.White)
            StatikM_Grafik_Obj.NachweisM0303 = M0303
            StatikM_Grafik_Obj.NameOfCurTBox = ""
            StatikM_Grafik_Obj.PaintGraphikM0303(PrintArea)
            ' Writes the result text into PicErgebnis through SoluBMP.
            ShowSolutions()

        End If

        ' Panels 1 to 4 are input panels, where menu items 0401 and 0402 stay disabled.
        If CurPanelNr < 5 Then
            frmMainMDI.MenuItem_0401.Enabled = False
            frmMainMDI.MenuItem_0402.Enabled = False
        Else
            frmMainMDI.MenuItem_0401.Enabled = True
            frmMainMDI.MenuItem_0402.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies every input control into M0303: the corner variant, material and strength class,
    ''' geometry and service class of both members, and the nine load cases with their k_mod values.
    ''' </summary>
    Public Sub DatenSatzZuweisen()

        Dim i As Integer

        'Eckvariante setzen
        For Each ctr As Control In Me.grp11.Controls
            ' The variant is the Tag of the checked radio button in grp11. If none is checked, the
            ' previous value stays.
            If TypeOf ctr Is RadioButton Then
                With DirectCast(ctr, RadioButton)
                    If .Checked Then
                        M0303.bRe_VarianteEcke = .Tag
                    End If
                End With
            End If
        Next

        'Material- und Festigkeitsklassen
        If dd_MatBauteil1.SelectedIndex = -1 Then
            M0303.Binder.MatProp.Material.Name = ""
        Else
            M0303.Binder.MatProp.Material.Name = dd_MatBauteil1.SelectedItem
        End If
        ' The whole Material entry is then taken from the material list for the selected item,
        ' replacing the Name set just above.
        M0303.Binder.MatProp.Material = _
            MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil1.SelectedItem)

        If dd_FKLBauteil1.SelectedIndex = -1 Then
            M0303.Binder.MatProp.FKL.Name = ""
        Else
            M0303.Binder.MatProp.FKL.Name = dd_FKLBauteil1.SelectedItem
        End If
        ' The strength class is looked up by the combo's position in the class list for member 1.
        M0303.Binder.MatProp.FKL = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex)

        'Binder
        '##########################################################################################
        '##########################################################################################
        M0303.Binder.GeoProp.b = Val(txt_bBinder.Text)
        M0303.Binder.GeoProp.h_Rand = Val(txt_hBinder.Text)

        M0303.Binder.GeoProp.ALFA_GRAD_ACHSE = Val(txt_AlfaFaserBinder.Text)
        ' Converts degrees to radians. For example, 30 becomes 30/180·π ≈ 0.5236.
        M0303.Binder.GeoProp.ALFA_RAD_ACHSE = M0303.Binder.GeoProp.ALFA_GRAD_ACHSE / 180 * Math.PI
        M0303.Binder.GeoProp.ALFA_GRAD_AUSSEN = Val(txt_AlfaAussenBinder.Text)
        M0303.Binder.GeoProp.ALFA_RAD_AUSSEN = M0303.Binder.GeoProp.ALFA_GRAD_AUSSEN / 180 * Math.PI
        M0303.Binder.GeoProp.ALFA_GRAD_INNEN = Val(txt_AlfaInnenBinder.Text)
        M0303.Binder.GeoProp.ALFA_RAD_INNEN = M0303.Binder.GeoProp.ALFA_GRAD_INNEN / 180 * Math.PI
        '##########################################################################################
        '##########################################################################################

        'Stütze
        '##########################################################################################
        '##########################################################################################
        'Material und Festigkeitsklassen
        If dd_MatBauteil2.SelectedIndex = -1 Then
            M0303.Stuetze.MatProp.Material.Name = ""
        Else
            M0303.Stuetze.MatProp.Material.Name = dd_MatBauteil2.SelectedItem
        End If
        M0303.Stuetze.MatProp.Material = _
            MaterialVerwObj.get_MaterialListIndex(dd_MatBauteil2.SelectedItem)

        If dd_FKLBauteil2.SelectedIndex = -1 Then
            M0303.Stuetze.MatProp.FKL.Name = ""
        Else
            M0303.Stuetze.MatProp.FKL.Name = dd_FKLBauteil2.SelectedItem
        End If
        ' Member 2 uses its own class list, Liste2FKL, filled with list number 2 in
        ' MatBauteil_Selected.
        M0303.Stuetze.MatProp.FKL = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex)

        'Geometrische Eigenschaften
        M0303.Stuetze.GeoProp.b = Val(txt_bStuetze.Text)
        M0303.Stuetze.GeoProp.h_Rand = Val(txt_hStuetze.Text)

        M0303.Stuetze.GeoProp.ALFA_GRAD_ACHSE = Val(txt_AlfaFaserStuetze.Text)
        M0303.Stuetze.GeoProp.ALFA_RAD_ACHSE = M0303.Stuetze.GeoProp.ALFA_GRAD_ACHSE / 180 * Math.PI
        M0303.Stuetze.GeoProp.ALFA_GRAD_AUSSEN = Val(txt_AlfaAussenStuetze.Text)
        M0303.Stuetze.GeoProp.ALFA_RAD_AUSSEN = M0303.Stuetze.GeoProp.ALFA_GRAD_AUSSEN / 180 * Math.PI
        M0303.Stuetze.GeoProp.ALFA_GRAD_INNEN = Val(txt_AlfaInnenStuetze.Text)
        M0303.Stuetze.GeoProp.ALFA_RAD_INNEN = M0303.Stuetze.GeoProp.ALFA_GRAD_INNEN / 180 * Math.PI
        '##########################################################################################
        '##########################################################################################

        'Nutzungsklasse
        M0303.NKL = 0
        ' NKL stays 0 with an empty text unless a radio button in grp_NKL is checked. Otherwise it
        ' takes that button's Tag and caption.
        M0303.NKL_Text = ""
        For Each ctr As Control In Me.grp_NKL.Controls
            If TypeOf ctr Is RadioButton Then
                With DirectCast(ctr, RadioButton)
                    If .Checked Then
                        M0303.NKL = .Tag
                        M0303.NKL_Text = .Text
                    End If
                End With
            End If
        Next

        'Lastfälle
        For i = 0 To UBound(M0303.LF)
            ' Row i of the grid becomes load case i. Columns 0 to 2 hold N, V and M on the left
            ' side, and columns 3 to 5 the same on the right side.
            With M0303.LF(i)
                .N_Links = Val(CellMatrix(0, i).MyText)
                .V_Links = Val(CellMatrix(1, i).MyText)
                ' kNm from the table, kNcm for the calculation (sizes in cm): 1.5 becomes 150.
                .M_Links = Val(CellMatrix(2, i).MyText) * 100

                .N_Rechts = Val(CellMatrix(3, i).MyText)
                .V_Rechts = Val(CellMatrix(4, i).MyText)
                .M_Rechts = Val(CellMatrix(5, i).MyText) * 100

                ' KLED is 1-based: the first combo entry (index 0) gives KLED 1.
                .KLED = TabComboBoxMatrix(i).SelectedIndex + 1
                ' k_mod depends on the member's material index, the service class and the load
                ' duration. NKL and the materials must therefore be set before this loop.
                .k_mod_Binder = _
                    StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_kMod(M0303.Binder.MatProp.Material.Index, M0303.NKL, .KLED)
                .k_mod_Stuetze = _
                    StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_kMod(M0303.Stuetze.MatProp.Material.Index, M0303.NKL, .KLED)
            End With
        Next
        ' Fixed at 1.0 for every calculation.
        M0303.d1_Binder = 1.0# 'notwendig zur Berechnung der Verbindungsmittel

    End Sub

    ''' <summary>
    ''' Shows the results of the last calculation in PicErgebnis, through the output variables
    ''' and the module's text code.
    ''' </summary>
    Private Sub ShowSolutions()
        ' gr3 draws on SoluBMP, which is PicErgebnis's image, so the Refresh at the end shows the
        ' new text.
        Dim gr3 As Graphics = Graphics.FromImage(SoluBMP)
        Ausgabe.AusgabeTabulator.InitialisiereBITMAP(SoluBMP)

        ' The output variables must be set from M0303 before the text code is rendered.
        StatikM_Ausgabe_Obj.set_OutputVariablesM0303(M0303)

        Dim StrSql As String
        ' The norm selects which stored text code is used: the DIN1052:2008-12 one or the EC one.
        ' The query expects at least one matching row.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            StrSql = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M0303-D-DIN1052-08';"
        Else
            StrSql = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M0303-D-EC';"
        End If
        Dim OutputText As String = CStr(MyDBCom.DBCommands.getDataTableFromDB(StrSql, DBCom.ConProgrDB).Rows(0).Item("TextCode"))
        gr3.Clear(PicErgebnis.BackColor)
        ' Renders the text code with the current output variables onto the display. BMPCollection
        ' supplies the sketch and LogoBMP the logo.
        AusgabeFormelObj.SendOutputToDisplay(gr3, OutputText, BMPCollection, LogoBMP)

        PicErgebnis.Refresh()
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first. Children are handled before their parent, so text boxes
    ''' nested in group boxes inside a panel are also found.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        'Rekursive DEFINE der Handler für Textboxen
        For Each FormControl As Control In CurControl.Controls
            DEFINE_LokalHandler(FormControl)
        Next

        If TypeOf CurControl Is MyControls.MyTextBox Then
            AddHandler CurControl.Enter, AddressOf TBoxM0303Enter
            AddHandler CurControl.TextChanged, AddressOf TBoxM0303TextChanged
            AddHandler CurControl.Leave, AddressOf TBoxM0303Leave
            ' Each wired box is also collected for the group check in continueCheck.
            ColOfMyControlInM0303.Add(CurControl)
        End If
    End Sub

    ''' <summary>
    ''' The box name is kept so the 2D sketch can mark the value being edited. Invalidate triggers
    ''' that repaint.
    ''' </summary>
    Private Sub TBoxM0303Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ipTextBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        NameOfCurTBox = ipTextBox.Name
        PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(ipTextBox)
    End Sub

    Private Sub TBoxM0303TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ipTextBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesChange(ipTextBox)
        ' Shows or clears the error mark using the box's ErrorNr after TextBoxesChange has run.
        frmMainMDI.SET_ErrorProvider(ipTextBox, ipTextBox.ErrorNr)
        ' Boxes with GrpIndex 0 belong to no panel group and do not affect the panel buttons.
        If ipTextBox.GrpIndex <> 0 Then
            Call continueCheck(ipTextBox.GrpIndex)
        End If
        PicSystemImage.Invalidate()
    End Sub

    Private Sub TBoxM0303Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ipTextBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(ipTextBox)
        ' Clearing the name removes the highlight on the next repaint.
        NameOfCurTBox = ""
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Marks the panel button of CurGrpindex with its error image (Tag + 1) while a box of that
    ''' panel has an error, and enables each later panel button only while all panels before it
    ''' are free of errors.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)
        ' Group n belongs to button n, at collection index n-1.
        Dim CurPanelButton As RadioButton = CType(ColOfPanelButtons.Item(CurGrpindex - 1), RadioButton)
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM0303) Then
            CurPanelButton.ImageIndex = CInt(Val(CurPanelButton.Tag))
        Else
            CurPanelButton.ImageIndex = CInt(Val(CurPanelButton.Tag) + 1)
        End If

        ' Works like a chain. For example, if button 2 shows its error image, button 3 is
        ' disabled, and Freigabe stays False so buttons 4 to 6 are disabled as well. Button 1 is
        ' always left enabled.
        Dim Freigabe As Boolean = True
        For i As Integer = 1 To ColOfPanelButtons.Count - 1
            CurPanelButton = CType(ColOfPanelButtons.Item(i - 1), RadioButton)
            ' Disables every later button as soon as an earlier one shows its error image.
            If CurPanelButton.ImageIndex = Val(CurPanelButton.Tag) + 1 Then Freigabe = False
            CType(ColOfPanelButtons.Item(i), RadioButton).Enabled = Freigabe
        Next
    End Sub

    ''' <summary>
    ''' Any cell change rewrites the hidden box of the cell's row.
    ''' </summary>
    Private Sub ZellInhaltTabelle_Changed(ByVal CurTabCell As TabCell.TabCell)
        DatenAusTabellenZeileLesen(CurTabCell)
    End Sub

    Private Sub KLEDTabelle_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The combo's position in TabComboBoxMatrix is its row. The first cell of that row is
        ' passed on, since its name ends in the row digit.
        DatenAusTabellenZeileLesen(CellMatrix(0, Array.IndexOf(TabComboBoxMatrix, sender)))
    End Sub

    ''' <summary>A row box's text (a saved position's load case) goes back into its table row.</summary>
    Private Sub TabellenZeile_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_51_1.TextChanged, txt_51_2.TextChanged, txt_51_3.TextChanged, txt_51_4.TextChanged, txt_51_5.TextChanged, txt_51_6.TextChanged, txt_51_7.TextChanged, txt_51_8.TextChanged, txt_51_9.TextChanged
        ' A text change in a row box, such as loading a saved position, is pushed back into the
        ' visible cells and combo.
        DatenInTabellenZeileSchreiben(CType(sender, MyControls.MyTextBox))
    End Sub

    ''' <summary>
    ''' Joins the row's six cell texts and its combo index with "|". For example,
    ''' "10|5|1.5|0|0|0|2", where the last field is the 0-based duration index.
    ''' </summary>
    Private Sub DatenAusTabellenZeileLesen(ByVal CurTabCell As TabCell.TabCell)
        Dim c As Integer
        Dim i As Integer
        Dim strWerte As String = ""

        'Zeile ermitteln
        i = Mid(CurTabCell.Name, Len(CurTabCell.Name), 1) - 1

        ' The row index comes from the cell name's last digit minus one, so CELL_BEAM35 gives row
        ' 4.
        For c = 0 To 5
            strWerte = strWerte & CellMatrix(c, i).MyText & "|"
        Next

        strWerte = strWerte & TabComboBoxMatrix(i).SelectedIndex

        ' Writing the hidden box raises its TextChanged, which writes the row back into the cells
        ' through TabellenZeile_Changed.
        TabLineMatrix(i).Text = strWerte
    End Sub

    ''' <summary>
    ''' Reverses DatenAusTabellenZeileLesen. The row comes from the box name's last digit, so
    ''' txt_51_9 fills row 8.
    ''' </summary>
    Private Sub DatenInTabellenZeileSchreiben(ByVal CurLineTextBox As MyControls.MyTextBox)
        Dim c As Integer
        Dim i As Integer
        Dim strWerte() As String

        ' The text holds seven fields joined by "|": six cell values, then the combo index. Missing
        ' fields (an empty box) leave the cells empty and select the first load duration.
        strWerte = Split(CurLineTextBox.Text, "|")
        ReDim Preserve strWerte(6)

        'Zeile ermitteln
        i = Mid(CurLineTextBox.Name, Len(CurLineTextBox.Name), 1) - 1

        For c = 0 To 5
            CellMatrix(c, i).MyText = strWerte(c)
        Next

        ' The seventh field is converted to the combo's SelectedIndex. An empty field yields 0,
        ' the first load duration.
        TabComboBoxMatrix(i).SelectedIndex = strWerte(6)
    End Sub

    ''' <summary>
    ''' A material change refills the matching strength-class list (list 1 or 2). The material's
    ''' index is stored in a hidden box.
    ''' </summary>
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not TypeOf sender Is ComboBox Then Exit Sub
        Dim CurCombo As ComboBox = DirectCast(sender, ComboBox)

        If CurCombo.Name = "dd_MatBauteil1" Then
            MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, _
                    MaterialVerwObj.get_MaterialListIndex(CurCombo.SelectedItem), 1)
            ' The hidden boxes hold the combo index, not the material name.
            txt_MatBauteil1.Text = CurCombo.SelectedIndex
        Else
            MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, _
                    MaterialVerwObj.get_MaterialListIndex(CurCombo.SelectedItem), 2)
            txt_MatBauteil2.Text = CurCombo.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Stores the selected strength-class index of each member in its hidden box.
    ''' </summary>
    Private Sub FKLBauteil_Selected(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not TypeOf sender Is ComboBox Then Exit Sub
        Dim CurCombo As ComboBox = DirectCast(sender, ComboBox)

        If CurCombo.Name = "dd_FKLBauteil1" Then
            txt_FKLBauteil1.Text = CurCombo.SelectedIndex
        Else
            txt_FKLBauteil2.Text = CurCombo.SelectedIndex
        End If
    End Sub

#End Region


#Region "Methods"

    ''' <summary>
    ''' Draws the 2D sketch from the current inputs, unless 3D output is enabled. In that case it
    ''' only makes sure the 3D host is the visible one.
    ''' </summary>
    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint

        If Einsetze3DGrafik Then
            Me.PicSystemImage3D.Visible = True
            Me.PicSystemImage.Visible = False
        Else
            Me.PicSystemImage3D.Visible = False
            Me.PicSystemImage.Visible = True

            '2D-Skizze aus den aktuellen Eingaben
            GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.ModulGrafikInitialisieren(e.Graphics)
            Ausgabe.AusgabeTabulator.InitialisiereDisplay(PicSystemImage)
            e.Graphics.Clear(Color.FromName("Control"))
            ' Only the heights and Binder's fibre angle are read from the boxes here. The sketch
            ' follows typing without a full DatenSatzZuweisen.
            M0303.Binder.GeoProp.h_Rand = Val(txt_hBinder.Text)
            M0303.Binder.GeoProp.ALFA_GRAD_ACHSE = Val(txt_AlfaFaserBinder.Text)
            M0303.Stuetze.GeoProp.h_Rand = Val(txt_hStuetze.Text)
            StatikM_Grafik_Obj.NachweisM0303 = M0303
            ' Passes the focused box's name so the sketch can mark the value being edited.
            StatikM_Grafik_Obj.NameOfCurTBox = NameOfCurTBox
            StatikM_Grafik_Obj.PaintGraphikM0303(e.Graphics)
        End If
    End Sub


    ''' <summary>
    ''' When the 3D host becomes visible, the model is redrawn and the camera is set to the new
    ''' extents.
    ''' </summary>
    Private Sub PicSystemImage3D_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage3D.VisibleChanged
        ' The flag check stops this from running on hosts created without 3D output.
        If Me.PicSystemImage3D.Visible = True And Einsetze3DGrafik Then
            Me.PicSystemImage.Visible = False
            StatikM_Grafik_Obj.Draw(False, 50, 50)
            Wpf3DAnsichtEinstellen()
        End If
    End Sub

    ''' <summary>
    ''' Hover colouring for panel buttons. OldButton remembers the last hovered button, so repeated
    ''' moves over the same button do nothing.
    ''' </summary>
    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim CurButton As RadioButton = sender
        If CurButton Is OldButton Then
            Exit Sub
        Else
            ' The previously hovered button gets back its normal or active colour before the new
            ' one is marked.
            If Not IsNothing(OldButton) Then
                If Not OldButton.Checked Then
                    OldButton.BackColor = Drawing.SystemColors.Control
                Else
                    OldButton.BackColor = ActivatedButtonColor
                End If
            End If
            ' A checked button keeps its active colour while hovered.
            If Not CurButton.Checked Then
                CurButton.BackColor = MovingButtonColor
            End If
        End If
        OldButton = CurButton
    End Sub

    ''' <summary>
    ''' Leaving a button restores its colour and clears OldButton, so the next move starts fresh.
    ''' </summary>
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(OldButton) Then Exit Sub
        If Not OldButton.Checked Then
            OldButton.BackColor = Drawing.SystemColors.Control
        Else
            OldButton.BackColor = ActivatedButtonColor
        End If
        OldButton = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Flat style marks the chosen corner variant in grp11. All other radio buttons there are set
    ''' back to standard.
    ''' </summary>
    Private Sub optVairante_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctr As Control
        Dim tempRadio As RadioButton

        If TypeOf sender Is RadioButton Then

            Dim ctrRadio As RadioButton = DirectCast(sender, RadioButton)
            ' The hidden box keeps the chosen variant for the position.
            If ctrRadio.Checked Then txt_Variante.Text = ctrRadio.Name
            For Each ctr In Me.grp11.Controls
                If TypeOf ctr Is RadioButton Then
                    tempRadio = DirectCast(ctr, RadioButton)
                    If tempRadio Is ctrRadio Then
                        tempRadio.FlatStyle = FlatStyle.Flat
                    Else
                        tempRadio.FlatStyle = FlatStyle.Standard
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Handles the three service-class buttons.
    ''' </summary>
    Private Sub optNKL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The hidden box keeps the chosen service class for the position.
        If DirectCast(sender, RadioButton).Checked Then txt_NKL.Text = DirectCast(sender, RadioButton).Name
    End Sub

End Class

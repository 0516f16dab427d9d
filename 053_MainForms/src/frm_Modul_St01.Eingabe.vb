' Builds and drives an input form that collects section, material, member-length and load-option
' inputs on six pages P01 to P06, switched by a column of radio-style page buttons. On load it
' creates the member-length cells, attaches handlers to the radio-button groups, to every
' MyTextBox in the control tree and to the page buttons, and then opens page 1. Every text change
' is validated and runs continueCheck, which sets each page button's status image and enables
' btn_P06 only when pages 1 to 5 are all valid. Opening page 6 runs BauteilRechnen. It copies the
' inputs into NachweisSt01.BeamProperties, generates the system and member loads, and builds the
' stiffness matrix. CalculationDone prevents this from running again until an input page has been
' opened.
Imports StatikStrukturenDefinieren
Imports Statik_DIN
Imports StatikVV.Statik_VV
Imports VMTreeVerwalt
Imports ProjektDateiLesenSchreibenMitXml
Imports MaterialVerwalten
Imports SteuerelementeVerwalten
Imports TabCell

Partial Public Class frm_Modul_St01
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"
    ''' <summary>
    ''' These are all assigned from outside. Load already uses DBCom, Sprache, ComboBoxVerwaltenObj,
    ''' MaterialVerwObj and frmMainMDI, so they must be set before the form is shown, or Load fails
    ''' on a null reference.
    ''' </summary>
    Public Property DBCom As MyDBCom.DBCommands
    Public Property Sprache As MyDBCom.Spracheinstellungen
    Public Property ComboBoxVerwaltenObj As ComboBoxVerwalten
    Public Property frmMainMDI As frm_MainMDI
    Public Property TextBoxVerwaltungObj As TextBoxVerwaltung
    Public Property MaterialVerwObj As MaterialVerwaltenClass
    Public Property Statik_DIN_AnhangF_Obj As Statik_DIN_AnhangF

#End Region


#Region "Loadroutine"

    Private Sub frm_Modul_St01_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, k As Integer, n As Integer


        Dim CurControl As System.Windows.Forms.Control
        Dim CurPanel As Panel
        Dim CurRadioButton As RadioButton

        ' Six slots, indices 0 to 5, matching the six member cells that get_EingabeParameter reads
        ' in its fixed 0 to 5 loop.
        ReDim NachweisSt01.BeamProperties.LxStab(5)

        ' Initial static-system string. It is handed to the load configuration control here and
        ' replaced whenever txt_StSys changes.
        StringStatSys = "010000"


        '++++++++++++++++
        'Lastkonfiguration auf panel_LoadConfig integrieren
        P04.Controls.Add(LoadConfigControl1)
        LoadConfigControl1.Width = 630
        LoadConfigControl1.Height = 260
        LoadConfigControl1.Top = 5
        LoadConfigControl1.Left = 5

        LoadConfigControl1.MyMaxL = 5     'maximale Gelenkposit.[m]

        LoadConfigControl1.InitializeControl(1, 11, StringStatSys)

        '+++++++++++++++++++++

        '++++++++++++++
        'Sprungkoordinaten eingeben
        Dim MyErrList As String = ""
        Dim liste16 As DataTable
        ' Error texts with TextIndex up to 3, in the current input language, are joined with each
        ' one prefixed by "|", and every member cell receives the same list.
        liste16 = MyDBCom.DBCommands.getDataTableFromDB("SELECT " & Me.Sprache.LandesKennungInput & " FROM Tab_ErrProvider WHERE TextIndex<=3 ORDER BY TextIndex;", Me.DBCom.ConProgrDB)
        For i = 1 To liste16.Rows.Count
            MyErrList = MyErrList & "|" & liste16.Rows(i - 1)(Sprache.LandesKennungInput)
        Next

        'MessageBoxen eingeben
        For i = 0 To UBound(ColTabStab, 1)
            ' One cell per ColTabStab slot, placed left to right 50 pixels apart from x = 320, so
            ' slot 2 sits at 420. get_EingabeParameter reads slots 0 to 5, so the array needs at
            ' least six entries.
            Dim CurTab As New TabCell.TabCell
            With CurTab
                .Left = 320 + i * 50
                .Width = 50
                .Top = 65
                .Height = 20

                .MyErrList = MyErrList

                .MyFormat = "0.00"
                .MyMustInput = True
                .MyText = ""

                .MyInputType = MyInputs.Doubleneg
                .MyTextAlign = HorizontalAlignment.Right

                .FocusEnabled = True
                .Highlight = False

                .Name = "Tab_Stab" & CStr(i)
            End With
            ColTabStab(i) = CurTab

            Me.grp11.Controls.Add(CurTab)
        Next

        'Handler zuweisen
        AddHandler dd_MatBauteil1.SelectedIndexChanged, AddressOf MatBauteil_Selected
        ' Both handlers are attached before ListeMaterialItialisieren fills dd_MatBauteil1, so a
        ' selection made while filling already reaches MatBauteil_Selected and fills the
        ' strength-class list.
        AddHandler dd_FKLBauteil1.SelectedIndexChanged, AddressOf FKLBauteil_Selected
        'Liste initialsieren
        MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil1, "ModulSt01")

        'Checked Handler für RadioButtons zuweisen

        'DachForm
        Dim contrl As System.Windows.Forms.Control
        ' Each radio group follows the same order. The CheckedChanged handler is attached to every
        ' RadioButton in the group first. The default button is then checked, so the handler runs
        ' for it if its state changes, and its name is recorded in the group's companion text box.
        For Each contrl In grp21.Controls
            If TypeOf contrl Is RadioButton Then
                Dim CR As RadioButton = CType(contrl, RadioButton)
                AddHandler CR.CheckedChanged, AddressOf optDachForm_CheckedChanged
            End If
        Next
        opt21a.Checked = True
        txt_optDachForm.Text = "opt21a"

        'Schnee- Ansammlung
        For Each contrl In grp32.Controls
            If TypeOf contrl Is RadioButton Then
                Dim CR As RadioButton = CType(contrl, RadioButton)
                AddHandler CR.CheckedChanged, AddressOf optSchneeAnsammlung_CheckedChanged
            End If
        Next
        opt31a.Checked = True
        txt_optsAdd.Text = "opt31a"

        'Windzone-Standort
        ListeStandortSituation(0) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-0")
        ' The four location lists are loaded before the wind-zone handlers are attached, because
        ' optWLZ_Changed reads list Tag - 1 as soon as a button with a Tag of 1 or more is
        ' checked.
        ListeStandortSituation(1) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-1")
        ListeStandortSituation(2) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-2")
        ListeStandortSituation(3) = Me.ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-3")

        For Each contrl In grp22.Controls
            If TypeOf contrl Is RadioButton Then
                Dim CR As RadioButton = CType(contrl, RadioButton)
                AddHandler CR.CheckedChanged, AddressOf optWLZ_Changed
            End If
        Next
        opt_WLZ1.Checked = True
        txt_optWLZ.Text = "opt_WLZ1"

        'Combobox Standort 
        Call SteuerelementeVerwalten.ComboBoxVerwalten.set_ListContent(dd_Standort, ListeStandortSituation(0) & "0")

        'Radiobutton Schneelast
        For Each contrl In grp31.Controls
            If TypeOf contrl Is RadioButton Then
                Dim CR As RadioButton = CType(contrl, RadioButton)
                AddHandler CR.CheckedChanged, AddressOf optSchneelast_Changed
            End If
        Next
        opt_s1.Checked = True
        txt_opts.Text = "opt_s1"

        'Handler der Textboxen
        For Each CurControl In Me.Controls
            ' The call walks the whole control tree recursively, so text boxes inside panels and
            ' group boxes also get their handlers and are collected in ColOfMyControlInSt01 for
            ' continueCheck.
            Call DEFINE_LokalHandler(CurControl)
        Next

        MainPanelSt01.Left = 0
        ' The page area takes the bottom 270 pixels of the client area, and PicSystemImage is
        ' sized further down to fill the space above it.
        MainPanelSt01.Top = Me.ClientSize.Height - 270
        MainPanelSt01.Height = 270
        MainPanelSt01.Width = 765

        ' Insertion order matters: panel Pnn sits at index nn - 1, which PanelButtonClick relies
        ' on when it turns a button name into a panel index.
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ColOfPanels.Add(P06)

        ' All pages share one position to the right of the 125-pixel button column and start
        ' hidden. Only the page chosen by a button is shown.
        For k = 0 To ColOfPanels.Count - 1
            CurPanel = ColOfPanels(k)
            With CurPanel
                .Top = 0
                .Left = 125
                .Visible = False
            End With
        Next

        ' Same order as ColOfPanels, and continueCheck addresses button n at index n - 1.
        ColOfPanelButtons.Add(btn_P01)
        ColOfPanelButtons.Add(btn_P02)
        ColOfPanelButtons.Add(btn_P03)
        ColOfPanelButtons.Add(btn_P04)
        ColOfPanelButtons.Add(btn_P05)
        ColOfPanelButtons.Add(btn_P06)

        For n = 0 To ColOfPanelButtons.Count - 1
            CurRadioButton = ColOfPanelButtons.Item(n)
            With CurRadioButton
                AddHandler .Click, AddressOf PanelButtonClick
                AddHandler .MouseMove, AddressOf Me.btn_MouseMove
                AddHandler .MouseLeave, AddressOf Me.btn_MouseLeave

                .ImageList = frmMainMDI.imgList_Buttons
                ' Tag holds the image index shown for a valid page, and continueCheck uses Tag + 1
                ' for an invalid one. A Tag of "NONE" leaves the image unset.
                If Not CurRadioButton.Tag = "NONE" Then
                    .ImageIndex = Val(CurRadioButton.Tag)
                End If

                ' Buttons are stacked 45 pixels apart, so btn_P04 sits at y = 135.
                .Top = n * 45
                .Left = 0
            End With
        Next
        P01.Visible = True

        ' A programmatic click runs PanelButtonClick, which highlights btn_P01, stores it as
        ' CheckedButton and sets CalculationDone to False.
        btn_P01.PerformClick()

        With PicSystemImage
            .Left = 0
            .Width = Me.ClientSize.Width
            .Top = 0
            .Height = Me.ClientSize.Height - 270
        End With



    End Sub


#End Region

#Region "Berechnung"

    ''' <summary>
    ''' Copies the form inputs into NachweisSt01.BeamProperties and then builds the structural
    ''' system and member loads from them. It must run before Steifigkeitsmatrix, which reads the
    ''' SystemDlt data filled here.
    ''' </summary>
    Private Sub get_EingabeParameter()
        Dim i As Integer
        Dim nStab As Integer

        NachweisSt01.BeamProperties.MyLastStabNr = ""
        NachweisSt01.BeamProperties.MyStatSys = StringStatSys
        NachweisSt01.BeamProperties.Querschnitt.QuerschnittsID = 1
        NachweisSt01.BeamProperties.Querschnitt.b = Val(txt_bSp.Text)
        ' Height is fixed at twice the width, so b = 8 gives h = 16. h is also passed to
        ' get_charFestigkeiten further down.
        NachweisSt01.BeamProperties.Querschnitt.h = 2 * NachweisSt01.BeamProperties.Querschnitt.b
        NachweisSt01.BeamProperties.eSp = Val(txt_eSp.Text)
        NachweisSt01.BeamProperties.tV = Val(txt_tvSp.Text)
        NachweisSt01.BeamProperties.DN1_Grad = Val(txt_DN.Text)
        ' Degrees to radians, so 30 becomes about 0.5236.
        NachweisSt01.BeamProperties.DN1_Rad = NachweisSt01.BeamProperties.DN1_Grad * Math.PI / 180

        ' Builds one character per cell into MyLastStabNr: "0" for an empty cell, "1" for cell 0,
        ' and a running counter for cells 1 to 4. Cell 5 appends the counter's current value
        ' without incrementing it. nStab is a fresh local starting at 0. Example: texts "4", "",
        ' "3", "", "", "2" give "101001".
        For i = 0 To 5
            If ColTabStab(i).MyText = "" Then
                NachweisSt01.BeamProperties.LxStab(i) = 0
                NachweisSt01.BeamProperties.MyLastStabNr = NachweisSt01.BeamProperties.MyLastStabNr & "0"
            Else
                ' The entry is multiplied by 100 and divided by the cosine of the roof pitch,
                ' giving the length along the slope. An entry of 4 at 30 degrees gives 400 / 0.866
                ' = 461.9.
                NachweisSt01.BeamProperties.LxStab(i) = Val(ColTabStab(i).MyText) * 100 / Math.Cos(NachweisSt01.BeamProperties.DN1_Rad)
                If i = 0 Then
                    NachweisSt01.BeamProperties.MyLastStabNr = "1"
                ElseIf i = 5 Then
                    NachweisSt01.BeamProperties.MyLastStabNr = NachweisSt01.BeamProperties.MyLastStabNr & nStab.ToString("0")
                Else
                    nStab = nStab + 1
                    NachweisSt01.BeamProperties.MyLastStabNr = NachweisSt01.BeamProperties.MyLastStabNr & nStab.ToString("0")
                End If
            End If
        Next

        ' The material index comes from the selected item text, while the strength class comes
        ' from the selected position in Liste1FKL, so both combos need a selection.
        NachweisSt01.BeamProperties.MatProp.Material = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem))
        NachweisSt01.BeamProperties.MatProp.FKL = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex)
        NachweisSt01.BeamProperties.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(NachweisSt01.BeamProperties.MatProp.FKL.Index, NachweisSt01.BeamProperties.Querschnitt.h)

        ' Order matters here. Section values are completed first, then the system is generated
        ' from the filled BeamProperties, and only then are loads generated against that system.
        StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_StandardQuerschnittsParameter(NachweisSt01.BeamProperties.Querschnitt)
        StatikSt01.StatikStDlt.SystemDltGenerieren(NachweisSt01.BeamProperties)

        ' ReDim without Preserve resets BeamLoads to a single fresh slot, so loads from an earlier
        ' run are dropped before StablastenGenerieren fills it.
        ReDim NachweisSt01.BeamLoads(0)
        StatikSt01.StatikStDlt.StablastenGenerieren(NachweisSt01.BeamProperties, LoadConfigControl1, NachweisSt01.BeamLoads)
    End Sub

    Private Sub BauteilRechnen()
        Me.Cursor = Cursors.WaitCursor

        get_EingabeParameter()

        ' Uses the member list, member count and node count that SystemDltGenerieren produced
        ' inside get_EingabeParameter.
        StatikVV.Statik_VV.Steifigkeitsmatrix(NachweisSt01.BeamProperties.SystemDlt.vvStaebe, NachweisSt01.BeamProperties.SystemDlt.nStaebe, NachweisSt01.BeamProperties.SystemDlt.nKnoten)

        ' CalculationDone is set only after the calculation finishes, so opening page 6 again
        ' without visiting another page does not recalculate.
        CalculationDone = True
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Panel-Buttons"

    ''' <summary>
    ''' Hover highlight for the page buttons, with OldButton remembering the button under the mouse.
    ''' MouseMove fires repeatedly, so an unchanged button exits early. The previous button returns
    ''' to cyan if checked or to the control colour if not, and an unchecked hovered button gets a
    ''' light cyan tint.
    ''' </summary>
    Private Sub btn_MouseMove(sender As Object, e As MouseEventArgs)
        Dim CurButton As RadioButton = CType(sender, RadioButton)

        If CurButton Is OldButton Then Exit Sub

        If Not IsNothing(OldButton) Then
            If Not OldButton.Checked Then
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = Color.FromArgb(0, 255, 255)
            End If
        End If

        If Not CurButton.Checked Then
            CurButton.BackColor = Color.FromArgb(192, 255, 255)
        End If

        OldButton = CurButton
    End Sub

    ''' <summary>
    ''' Restores the last hovered button to its normal colour and clears OldButton, so the next
    ''' MouseMove treats any button as new.
    ''' </summary>
    Private Sub btn_MouseLeave(sender As Object, e As EventArgs)
        If IsNothing(OldButton) Then Exit Sub

        If Not OldButton.Checked Then
            OldButton.BackColor = SystemColors.Control
        Else
            OldButton.BackColor = Color.FromArgb(0, 255, 255)
        End If

        OldButton = Nothing
    End Sub

    ''' <summary>
    ''' Only one page button is highlighted at a time: the previous CheckedButton returns to the
    ''' control colour before the clicked one turns cyan.
    ''' </summary>
    Private Sub PanelButtonClick(sender As Object, e As EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim i As Integer
            Dim CurButton As RadioButton = CType(sender, RadioButton)

            If Not IsNothing(CheckedButton) Then
                CheckedButton.BackColor = SystemColors.Control
            End If
            CurButton.BackColor = Color.FromArgb(0, 255, 255)
            CheckedButton = CurButton

            ' The last two characters of the button name give the page number. For "btn_P03" that
            ' is 3, so ColOfPanels(2) is shown and every other page is hidden.
            CurPanelNr = CInt(Strings.Right(CurButton.Name, 2))

            Dim CurPanel As Panel = CType(ColOfPanels(CurPanelNr - 1), Panel)
            CurPanel.Visible = True

            For i = 0 To ColOfPanels.Count - 1
                If i <> CurPanelNr - 1 Then
                    CType(ColOfPanels(i), Panel).Visible = False
                End If
            Next

            ' Opening an input page may change the inputs, so the result is calculated again.
            If CurPanelNr <> 6 Then
                CalculationDone = False
            End If

            ' Page 6 calculates only when no calculation has run since an input page was last
            ' opened.
            If CurPanelNr = 6 AndAlso Not CalculationDone Then
                BauteilRechnen()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the status image of the page button for the 1-based CurGrpIndex, then enables
    ''' btn_P06 only if none of buttons 1 to 5 shows its invalid image. An index with no matching
    ''' button raises an exception inside the Try, and the method returns without changes.
    ''' </summary>
    Private Sub continueCheck(CurGrpIndex As Integer)
        Dim AllOK As Boolean
        Dim i As Integer
        Dim CurButton As RadioButton

        Try
            CurButton = CType(ColOfPanelButtons(CurGrpIndex - 1), RadioButton)
        Catch ex As Exception
            Exit Sub
        End Try

        ' With Tag "4", for instance, the button shows image 4 when check_IfIndexGrpIsOK passes
        ' and image 5 when it fails.
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpIndex, ColOfMyControlInSt01) Then
            CurButton.ImageIndex = CInt(Val(CurButton.Tag))
        Else
            CurButton.ImageIndex = CInt(Val(CurButton.Tag) + 1)
        End If

        AllOK = True
        ' Page 6 is the result page and is not checked itself. A single invalid page among 1 to 5
        ' disables it.
        For i = 1 To 5
            CurButton = CType(ColOfPanelButtons(i - 1), RadioButton)
            If CurButton.ImageIndex = Val(CurButton.Tag) + 1 Then
                AllOK = False
                Exit For
            End If
        Next

        btn_P06.Enabled = AllOK
    End Sub

#End Region

#Region "Material"

    ''' <summary>
    ''' Refills the strength-class list for the chosen material and mirrors the selected index as
    ''' text into txt_MatBauteil1. FKLBauteil_Selected does the same mirroring for the strength
    ''' class.
    ''' </summary>
    Private Sub MatBauteil_Selected(sender As Object, e As EventArgs)
        If TypeOf sender Is ComboBox Then
            Dim CurCombo As ComboBox = CType(sender, ComboBox)
            MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CStr(CurCombo.SelectedItem)), 1)
            txt_MatBauteil1.Text = CStr(CurCombo.SelectedIndex)
        End If
    End Sub

    Private Sub FKLBauteil_Selected(sender As Object, e As EventArgs)
        If TypeOf sender Is ComboBox Then
            Dim CurCombo As ComboBox = CType(sender, ComboBox)
            txt_FKLBauteil1.Text = CStr(CurCombo.SelectedIndex)
        End If
    End Sub

#End Region

#Region "Textboxen"

    ''' <summary>
    ''' Recurses into the children first, then handles the control itself. Every MyTextBox found
    ''' gets Enter, TextChanged and Leave handlers and is added to ColOfMyControlInSt01. Calling
    ''' this twice for the same control would attach the handlers twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(CurControl As System.Windows.Forms.Control)
        Dim CurTBox As MyControls.MyTextBox
        Dim SubControl As System.Windows.Forms.Control

        If CurControl.Controls.Count <> 0 Then
            For Each SubControl In CurControl.Controls
                DEFINE_LokalHandler(SubControl)
            Next
        End If

        If TypeOf CurControl Is MyControls.MyTextBox Then
            CurTBox = CType(CurControl, MyControls.MyTextBox)
            AddHandler CurTBox.Enter, AddressOf TBoxSt01Enter
            AddHandler CurTBox.TextChanged, AddressOf TBoxSt01TextChanged
            AddHandler CurTBox.Leave, AddressOf TBoxSt01Leave
            ColOfMyControlInSt01.Add(CurTBox)
        End If
    End Sub

    Private Sub TBoxSt01TextChanged(sender As Object, e As EventArgs)
        Dim CurTBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)

        TextBoxVerwaltungObj.TextBoxesChange(CurTBox)

        ' An empty static-system box selects image 0; otherwise the text is taken as the image
        ' index. That index is turned into the system string, which is stored in BeamProperties,
        ' StringStatSys and the load configuration control before StabFelderSchalten runs.
        If CurTBox.Name = "txt_StSys" Then
            If CurTBox.Text = "" Then
                btn_StSys.ImageIndex = 0
            Else
                btn_StSys.ImageIndex = CInt(CurTBox.Text)
            End If
            NachweisSt01.BeamProperties.MyStatSys = StatikDurchlauftraeger.StatikDurchlauftraegerClass.get_StringStatischesSystem(btn_StSys.ImageIndex)
            StringStatSys = NachweisSt01.BeamProperties.MyStatSys
            LoadConfigControl1.MyStaticSystem = StringStatSys
            StabFelderSchalten()
        End If

        ' These run after TextBoxesChange, so the error marker and the page status reflect the box
        ' state after that call. Invalidate then repaints the system picture with the new value.
        frmMainMDI.SET_ErrorProvider(CurTBox, CurTBox.ErrorNr)
        continueCheck(CurTBox.GrpIndex)
        PicSystemImage.Invalidate()
    End Sub

    Private Sub TBoxSt01Enter(sender As Object, e As EventArgs)
        Dim CurTBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        ' The name is stored before Invalidate so the repaint can tell which box has focus.
        ' TBoxSt01Leave resets it to an empty string.
        NameOfCurTBox = CurTBox.Name
        PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(CurTBox)
    End Sub

    Private Sub TBoxSt01Leave(sender As Object, e As EventArgs)
        Dim CurTBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(CurTBox)
        NameOfCurTBox = ""
    End Sub

#End Region

#Region "Statisches System"

    ''' <summary>
    ''' Opens the selection dialog modally with the current system, then writes the result back into
    ''' txt_StSys. If the text differs, that assignment raises TextChanged and runs the
    ''' static-system branch of TBoxSt01TextChanged.
    ''' </summary>
    Private Sub btn_StSys_Click(sender As Object, e As EventArgs) Handles btn_StSys.Click
        Dim SelForm As New Form_SelStatSys.frm_SelStatSys
        SelForm.MyImageList = imgListSys
        SelForm.MyStaticSystem = txt_StSys.Text
        SelForm.ShowDialog()
        txt_StSys.Text = SelForm.MyStaticSystem
        SelForm.Dispose()
    End Sub

#End Region

#Region "RadioButtons"

    Private Sub optDachForm_CheckedChanged(sender As Object, e As EventArgs)
        Dim CurButton As RadioButton = CType(sender, RadioButton)

        ' A Tag of "0" to "3" shows exactly one of the four roof pictures, and any other Tag
        ' leaves the pictures as they are. The handler does not test Checked, so it also runs for
        ' the button being unchecked.
        Select Case CurButton.Tag
            Case "0"
                picBox_Sattel.Visible = True
                picBox_Pult.Visible = False
                picBox_Walm.Visible = False
                picBox_Flach.Visible = False
            Case "1"
                picBox_Sattel.Visible = False
                picBox_Pult.Visible = True
                picBox_Walm.Visible = False
                picBox_Flach.Visible = False
            Case "2"
                picBox_Sattel.Visible = False
                picBox_Pult.Visible = False
                picBox_Walm.Visible = True
                picBox_Flach.Visible = False
            Case "3"
                picBox_Sattel.Visible = False
                picBox_Pult.Visible = False
                picBox_Walm.Visible = False
                picBox_Flach.Visible = True
        End Select

        SteuerelementeVerwalten.RadioButtonsVerwalten.RadioButtonCheckedChanced(CurButton)
    End Sub

    Private Sub optWLZ_Changed(sender As Object, e As EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurButton As RadioButton = CType(sender, RadioButton)

            ' The companion box records the checked button's name, and it is written only when it
            ' differs.
            If CurButton.Checked And Not txt_optWLZ.Text = CurButton.Name Then
                txt_optWLZ.Text = CurButton.Name
            End If

            ' Tag 0 means the pressure is typed by hand: the location list is cleared and
            ' disabled, and txt_qWind becomes mandatory. Other Tags pick location list Tag - 1
            ' (Tag 2 uses ListeStandortSituation(1)), lock txt_qWind and fill it through
            ' qWind_schreiben.
            If CInt(CurButton.Tag) = 0 Then
                dd_Standort.Items.Clear()
                dd_Standort.Enabled = False
                txt_qWind.Enabled = True
                txt_qWind.MustInput = True
            Else
                dd_Standort.Enabled = True
                txt_qWind.Enabled = False
                txt_qWind.MustInput = False
                SteuerelementeVerwalten.ComboBoxVerwalten.set_ListContent(dd_Standort, ListeStandortSituation(CInt(CurButton.Tag) - 1) & "0")
                qWind_schreiben()
            End If

            ' txt_qWind's mandatory flag or text may have changed in either branch, so its
            ' validation, error marker and page status are refreshed here.
            TextBoxVerwaltungObj.TextBoxesChange(txt_qWind)
            frmMainMDI.SET_ErrorProvider(txt_qWind, txt_qWind.ErrorNr)
            continueCheck(txt_qWind.GrpIndex)
            SteuerelementeVerwalten.RadioButtonsVerwalten.RadioButtonCheckedChanced(CurButton)
        End If
    End Sub

    ''' <summary>
    ''' Derives a height zone from txt_H, so a height of 12 gives zone 2. It then writes the
    ''' pressure from Statik_DIN1055_T4 into txt_qWind, using the checked wind-zone button's Tag and
    ''' the location index. For any other norm setting the text box is left untouched.
    ''' </summary>
    Private Sub qWind_schreiben()
        Dim HoehenZone As Integer
        Dim Hoehe As Double = Val(txt_H.Text)

        ' Height bands: up to 10 is zone 1, up to 18 is zone 2, above is zone 3. An empty or
        ' non-numeric txt_H gives 0 and zone 1.
        If Hoehe <= 10 Then
            HoehenZone = 1
        ElseIf Hoehe <= 18 Then
            HoehenZone = 2
        Else
            HoehenZone = 3
        End If

        ' dd_Standort.SelectedIndex + 1 turns the 0-based list position into the 1-based index
        ' passed on, so with no selection the index is 0.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            txt_qWind.Text = AllgemeineRoutinen.AllgemeineRoutinenClass.KommaInPunkt(StatikDIN1055.Statik_DIN1055_T4.get_Geschwindigkeitsdruck(CInt(Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(grp22).Tag)), dd_Standort.SelectedIndex + 1, HoehenZone).ToString("0.00"))
        End If
    End Sub

    ''' <summary>
    ''' Each Tag enables a fixed subset of txt_DN2, txt_b1 and txt_dH and shows the matching
    ''' picture. Tag 0 enables none, 1 only txt_DN2, 2 none with the second picture, and 3 all
    ''' three. A Tag outside 0 to 3 leaves all three disabled and the pictures unchanged.
    ''' </summary>
    Private Sub optSchneeAnsammlung_CheckedChanged(sender As Object, e As EventArgs)
        Dim Enable_b1 As Boolean
        Dim CurButton As RadioButton = CType(sender, RadioButton)
        Dim Enable_dH As Boolean, Enable_DN2 As Boolean

        Select Case CInt(CurButton.Tag)
            Case 0
                Enable_DN2 = False
                Enable_b1 = False
                Enable_dH = False
                picBox_SamSattel.Visible = False
                picBox_SamShed.Visible = False
                picBox_SamSprung.Visible = False
            Case 1
                Enable_DN2 = True
                Enable_b1 = False
                Enable_dH = False
                picBox_SamSattel.Visible = True
                picBox_SamShed.Visible = False
                picBox_SamSprung.Visible = False
            Case 2
                Enable_DN2 = False
                Enable_b1 = False
                Enable_dH = False
                picBox_SamSattel.Visible = False
                picBox_SamShed.Visible = True
                picBox_SamSprung.Visible = False
            Case 3
                Enable_DN2 = True
                Enable_b1 = True
                Enable_dH = True
                picBox_SamSattel.Visible = False
                picBox_SamShed.Visible = False
                picBox_SamSprung.Visible = True
        End Select

        ' Disabled boxes are also made optional and emptied, so an old hidden value neither blocks
        ' continueCheck nor stays in the input. Each box is then revalidated and its error marker
        ' refreshed.
        With txt_DN2
            .Enabled = Enable_DN2
            .MustInput = Enable_DN2
            If Not Enable_DN2 Then
                .Text = ""
            End If
            TextBoxVerwaltungObj.TextBoxesChange(txt_DN2)
            frmMainMDI.SET_ErrorProvider(txt_DN2, txt_DN2.ErrorNr)
        End With

        With txt_b1
            .Enabled = Enable_b1
            .MustInput = Enable_b1
            If Not Enable_b1 Then
                .Text = ""
            End If
            TextBoxVerwaltungObj.TextBoxesChange(txt_b1)
            frmMainMDI.SET_ErrorProvider(txt_b1, txt_b1.ErrorNr)
        End With

        With txt_dH
            .Enabled = Enable_dH
            .MustInput = Enable_dH
            If Not Enable_dH Then
                .Text = ""
            End If
            TextBoxVerwaltungObj.TextBoxesChange(txt_dH)
            frmMainMDI.SET_ErrorProvider(txt_dH, txt_dH.ErrorNr)
        End With

        ' The page status is recomputed once, using the group of txt_DN2, after all three boxes
        ' have been updated.
        continueCheck(txt_DN2.GrpIndex)
        SteuerelementeVerwalten.RadioButtonsVerwalten.RadioButtonCheckedChanced(CurButton)
    End Sub

#End Region

 End Class

' A composite input row that owns eight TabCell cells (tc_0 to tc_7), a lock check box (chk_A), a
' multi-edit check box (chk_C) and three buttons that raise events to the host. The load type
' (LoadTyp) and a six-character flag string (MySystemTabCell, one character per cell tc_1 to tc_6)
' decide which cells are open, which can take focus and what value range each accepts. Cell value
' and error changes all run through shared handlers. These handlers copy the driving value in
' multi-edit, adjust ranges, recolor lab_ID and re-raise the change as this control's own events.
' An owner-drawn direction menu picks a load type within the current band. Setting LoadTyp
' reapplies chk_C state, cell visibility, focus, ranges and the direction image in one pass, while
' MySystemTabCell reapplies visibility and focus only for load types up to 20.
Partial Public Class LoadControl

    Private _ToolTipText As Collections.Specialized.StringCollection
    Private _MySystemTabCell As String
    Private _ID As Integer
    Private _DB_ID As String
    Private _LoadTyp As Integer
    Private _KLED_ID As Integer
    Private _KLED_Text As String
    Private _KLED_ListID As Integer
    Private _KLED_ListText As String
    Private _GrpID As Integer = 0
    Private _GrpText As String
    Private _EditLocked As Boolean = False
    Private _SingleEdit As Boolean = True
    ''' <summary>
    ''' Pushed to every cell by MyErrList and split on "|"; the default "|||" splits into four empty
    ''' strings.
    ''' </summary>
    Private _MyErrList As String = "|||"
    Private ErrList() As String
    Private _T(7) As String
    ''' <summary>
    ''' These four defaults are what DefBereichZuruecksetzen writes into a cell: an inclusive range
    ''' from -999.99 to 999.99.
    ''' </summary>
    Private _MyMaxDef As Single = 999.99
    Private _MyMaxDefInclude As Boolean = True
    Private _MyMinDef As Single = -999.99
    Private _MyMinDefInclude As Boolean = True
    ''' <summary>
    ''' Upper bound used for tc_1 and tc_4 by DefBereicheJeLoadTyp when the load type is above 20.
    ''' </summary>
    Private _MyMaxL As Single
    ''' <summary>
    ''' Gates only the error check at the end of DefBereicheAnpassen; the error-number path checks
    ''' regardless.
    ''' </summary>
    Private _MyActivateChecking As Boolean = True

    Private _Highlight As Boolean

    Private CurLabID As Integer

    Private ActiveLab As Label

    Private ActivTBox As MyControls.MyTextBox

    ''' <summary>
    ''' Last child whose Validating fired; SetFocusIntoCurCuntrol returns focus to it.
    ''' </summary>
    Private CurControl As Control

    ''' <summary>
    ''' xPos is the button's right edge in this control's coordinates, so the host can place a popup
    ''' beside it.
    ''' </summary>
    Public Event MyBtnKLED(ByVal CurLoadControl As LoadControl, _
                           ByVal xPos As Integer)
    Public Event MyBtnGrp(ByVal CurLoadControl As LoadControl, _
                         ByVal xPos As Integer)
    Public Event MyBtnDirection(ByVal CurLoadControl As LoadControl, _
                         ByVal xPos As Integer)
    Public Event MyCeckBoxValueChanged(ByVal CurLoadControl As LoadControl)
    Public Event MyCellValueChanged(ByVal CurCell As TabCell.TabCell)
    Public Event MyCellErrNrChanged(ByVal CurCell As TabCell.TabCell)
    Public Event MyLoadControlGotFocus(ByVal CurLoadControl As LoadControl)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Only tc_1 to tc_6 get the default ranges; tc_0 and tc_7 keep whatever the cell itself
        ' starts with.
        DefBereichZuruecksetzen(tc_1)
        DefBereichZuruecksetzen(tc_2)
        DefBereichZuruecksetzen(tc_3)
        DefBereichZuruecksetzen(tc_4)
        DefBereichZuruecksetzen(tc_5)
        DefBereichZuruecksetzen(tc_6)
        ' All eight cells report to the same two handlers, which cast the sender back to TabCell
        ' to know which cell changed.
        AddHandler tc_0.MyErrNrChanged, AddressOf CurCell_MyErrNrChanged
        AddHandler tc_1.MyErrNrChanged, AddressOf CurCell_MyErrNrChanged
        AddHandler tc_2.MyErrNrChanged, AddressOf CurCell_MyErrNrChanged
        AddHandler tc_3.MyErrNrChanged, AddressOf CurCell_MyErrNrChanged
        AddHandler tc_4.MyErrNrChanged, AddressOf CurCell_MyErrNrChanged
        AddHandler tc_5.MyErrNrChanged, AddressOf CurCell_MyErrNrChanged
        AddHandler tc_6.MyErrNrChanged, AddressOf CurCell_MyErrNrChanged
        AddHandler tc_7.MyErrNrChanged, AddressOf CurCell_MyErrNrChanged
        AddHandler tc_0.MyValueChanged, AddressOf CurCell_MyValueChanged
        AddHandler tc_1.MyValueChanged, AddressOf CurCell_MyValueChanged
        AddHandler tc_2.MyValueChanged, AddressOf CurCell_MyValueChanged
        AddHandler tc_3.MyValueChanged, AddressOf CurCell_MyValueChanged
        AddHandler tc_4.MyValueChanged, AddressOf CurCell_MyValueChanged
        AddHandler tc_5.MyValueChanged, AddressOf CurCell_MyValueChanged
        AddHandler tc_6.MyValueChanged, AddressOf CurCell_MyValueChanged
        AddHandler tc_7.MyValueChanged, AddressOf CurCell_MyValueChanged
        ' Every focusable child records itself in CurControl as focus leaves it.
        AddHandler tc_0.Validating, AddressOf FocusIsLeavingControl
        AddHandler tc_1.Validating, AddressOf FocusIsLeavingControl
        AddHandler tc_2.Validating, AddressOf FocusIsLeavingControl
        AddHandler tc_3.Validating, AddressOf FocusIsLeavingControl
        AddHandler tc_4.Validating, AddressOf FocusIsLeavingControl
        AddHandler tc_5.Validating, AddressOf FocusIsLeavingControl
        AddHandler tc_6.Validating, AddressOf FocusIsLeavingControl
        AddHandler tc_7.Validating, AddressOf FocusIsLeavingControl
        AddHandler chk_A.Validating, AddressOf FocusIsLeavingControl
        AddHandler chk_C.Validating, AddressOf FocusIsLeavingControl
        AddHandler btn_KLED.Validating, AddressOf FocusIsLeavingControl
        AddHandler btn_Grp.Validating, AddressOf FocusIsLeavingControl
        AddHandler btn_direction.Validating, AddressOf FocusIsLeavingControl
        ' Enter on the check boxes and buttons is turned into a Tab by txtLabKeyPress.
        AddHandler chk_A.KeyPress, AddressOf txtLabKeyPress
        AddHandler chk_C.KeyPress, AddressOf txtLabKeyPress
        AddHandler btn_KLED.KeyPress, AddressOf txtLabKeyPress
        AddHandler btn_Grp.KeyPress, AddressOf txtLabKeyPress
        AddHandler btn_direction.KeyPress, AddressOf txtLabKeyPress
        ' The direction menu items are owner-drawn, so each needs both MeasureItem and DrawItem
        ' handlers.
        AddHandler MenuItem1.MeasureItem, AddressOf ContextMenu_MeasureItem
        AddHandler MenuItem2.MeasureItem, AddressOf ContextMenu_MeasureItem
        AddHandler MenuItem3.MeasureItem, AddressOf ContextMenu_MeasureItem
        AddHandler MenuItem4.MeasureItem, AddressOf ContextMenu_MeasureItem
        AddHandler MenuItem5.MeasureItem, AddressOf ContextMenu_MeasureItem
        AddHandler MenuItem1.DrawItem, AddressOf ContextMenu_DrawItem
        AddHandler MenuItem2.DrawItem, AddressOf ContextMenu_DrawItem
        AddHandler MenuItem3.DrawItem, AddressOf ContextMenu_DrawItem
        AddHandler MenuItem4.DrawItem, AddressOf ContextMenu_DrawItem
        AddHandler MenuItem5.DrawItem, AddressOf ContextMenu_DrawItem
        AddHandler MenuItem1.Click, AddressOf ContextMenu_Click
        AddHandler MenuItem2.Click, AddressOf ContextMenu_Click
        AddHandler MenuItem3.Click, AddressOf ContextMenu_Click
        AddHandler MenuItem4.Click, AddressOf ContextMenu_Click
        AddHandler MenuItem5.Click, AddressOf ContextMenu_Click
    End Sub

#Region "Private Variables\Methods"
    Private Sub LoadControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub MyLoadControlSetFocus()

        tc_0.Focus()

    End Sub

    Private Sub LoadControl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        ' Enter fires when focus moves into any child from outside this control, so the host
        ' learns which row became active.
        RaiseEvent MyLoadControlGotFocus(Me)
    End Sub
#End Region

#Region "Properties"
    Public Property MyActivateChecking() As Boolean
        Get
            Return _MyActivateChecking
        End Get
        Set(ByVal Value As Boolean)
            _MyActivateChecking = Value
            ' Recolors lab_ID right away whatever the new value is; the flag only affects later
            ' value-change checks.
            CheckControlForError()
        End Set
    End Property
    Public Property MyErrList() As String
        Get
            Return _MyErrList
        End Get
        Set(ByVal Value As String)
            _MyErrList = Value
            tc_0.MyErrList = Value
            tc_1.MyErrList = Value
            tc_2.MyErrList = Value
            tc_3.MyErrList = Value
            tc_4.MyErrList = Value
            tc_5.MyErrList = Value
            tc_6.MyErrList = Value
            tc_7.MyErrList = Value
            ' Keeps a split copy locally; the same string goes unsplit to each cell above.
            ErrList = Split(Value, "|")
        End Set
    End Property
    ''' <summary>
    ''' Indexes 0 to 7 map to tc_0 to tc_7; e.g. Me(3) = "1.5" writes tc_3. Any other index returns
    ''' Nothing and the setter does nothing.
    ''' </summary>
    Default Public Property T(ByVal CurIndex As Integer) As String
        Get
            Select Case CurIndex
                Case 0
                    Return tc_0.MyText
                Case 1
                    Return tc_1.MyText
                Case 2
                    Return tc_2.MyText
                Case 3
                    Return tc_3.MyText
                Case 4
                    Return tc_4.MyText
                Case 5
                    Return tc_5.MyText
                Case 6
                    Return tc_6.MyText
                Case 7
                    Return tc_7.MyText
            End Select
        End Get
        Set(ByVal Value As String)
            Select Case CurIndex
                Case 0
                    tc_0.MyText = Value
                Case 1
                    tc_1.MyText = Value
                Case 2
                    tc_2.MyText = Value
                Case 3
                    tc_3.MyText = Value
                Case 4
                    tc_4.MyText = Value
                Case 5
                    tc_5.MyText = Value
                Case 6
                    tc_6.MyText = Value
                Case 7
                    tc_7.MyText = Value
            End Select
        End Set
    End Property

    Public Property LoadTyp() As Integer
        Get
            Return _LoadTyp
        End Get
        Set(ByVal Value As Integer)
            _LoadTyp = Value
            ' Above 20 the multi-edit box is forced off and locked; clearing a checked box fires
            ' chk_all_CheckedChanged, which sets _SingleEdit back to True first.
            If Value > 20 Then
                chk_C.Checked = False
                chk_C.Enabled = False
            Else
                chk_C.Enabled = True
            End If
            ' Each step reads _LoadTyp, so the field must be assigned before them; the ranges
            ' reset here also clear MyMustInput until the next value change.
            Set_SystemTabCellVisible()
            Set_SystemTabCellsEnabled()
            DefBereicheJeLoadTyp()
            DirectionIndex()

        End Set
    End Property
    Public Property ID() As Integer

        Get
            Return _ID
        End Get
        Set(ByVal Value As Integer)
            _ID = Value
            ' The integer is shown through VB's implicit conversion to String.
            lab_ID.Text = Value
        End Set
    End Property
    Public Property Highlight() As Boolean

        Get
            Return _Highlight
        End Get
        Set(ByVal Value As Boolean)
            Dim BackColor As Color
            If Value = True Then
                ' Picks one of two fixed RGB colors for the row and hands the same flag to every
                ' cell.
                BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer))
            Else
                BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
            End If
            Me.BackColor = BackColor

            tc_0.Highlight = Value
            tc_1.Highlight = Value
            tc_2.Highlight = Value
            tc_3.Highlight = Value
            tc_4.Highlight = Value
            tc_5.Highlight = Value
            tc_6.Highlight = Value
            tc_7.Highlight = Value
            _Highlight = Value
            Set_SystemTabCellsEnabled()
        End Set
    End Property
    Public Property MyMaxL() As Single
        Get
            Return _MyMaxL
        End Get
        Set(ByVal Value As Single)
            _MyMaxL = Value
            ' Only load types above 20 use _MyMaxL, so setting it reapplies the ranges at once.
            DefBereicheJeLoadTyp()
        End Set
    End Property
    Public Property DB_ID() As String

        Get
            Return _DB_ID
        End Get
        Set(ByVal Value As String)
            _DB_ID = Value
        End Set
    End Property
    Public Property GrpID() As Integer

        Get
            Return _GrpID
        End Get
        Set(ByVal Value As Integer)
            _GrpID = Value
            ' Shown with two digits, e.g. 7 becomes "07". This fires btn_Grp_TextChanged, which
            ' re-reads _GrpID and replaces the tooltip with btn_Grp.Tag, so set GrpText after
            ' GrpID to keep its tooltip.
            btn_Grp.Text = Value.ToString("00")
        End Set
    End Property
    Public Property GrpText() As String

        Get
            Return _GrpText
        End Get
        Set(ByVal Value As String)
            _GrpText = Value
            ' The group text appears only as the button tooltip; the caption shows the number.
            MyToolTip.SetToolTip(btn_Grp, Value)
        End Set
    End Property
    Public Property KLED_ListID() As Integer

        Get
            Return _KLED_ListID
        End Get
        Set(ByVal Value As Integer)
            _KLED_ListID = Value
        End Set
    End Property
    Public Property KLED_ListText() As String

        Get
            Return _KLED_ListText
        End Get
        Set(ByVal Value As String)
            _KLED_ListText = Value
            ' The list text appears only as the KLED button's tooltip, while KLED_Text sets its
            ' caption.
            MyToolTip.SetToolTip(btn_KLED, Value)
        End Set
    End Property
    Public Property KLED_ID() As Integer

        Get
            Return _KLED_ID
        End Get
        Set(ByVal Value As Integer)
            _KLED_ID = Value
        End Set
    End Property
    Public Property KLED_Text() As String

        Get
            Return _KLED_Text
        End Get
        Set(ByVal Value As String)
            _KLED_Text = Value
            btn_KLED.Text = Value
        End Set
    End Property
    Public WriteOnly Property MySystemTabCell() As String
        Set(ByVal Value As String)
            ' Position n (1 to 6) belongs to tc_n, and "0" closes the cell. Above load type 20 the
            ' string is stored but not reapplied here; focus rules and ZellenInhaltAbgleich still
            ' read it.
            _MySystemTabCell = Value
            If _LoadTyp <= 20 Then
                Set_SystemTabCellVisible()
                Set_SystemTabCellsEnabled()
            End If
        End Set
    End Property
    Public Property EditLocked() As Boolean

        Get
            Return _EditLocked
        End Get
        Set(ByVal Value As Boolean)
            ' Sets the field only through chk_locked_CheckedChanged, which fires only if the check
            ' state really changes.
            chk_A.Checked = Value
        End Set
    End Property
    Public Property SingleEdit() As Boolean
        Get
            Return _SingleEdit
        End Get
        Set(ByVal Value As Boolean)
            ' Inverted: SingleEdit True unchecks chk_C, and chk_all_CheckedChanged then stores the
            ' field.
            chk_C.Checked = Not Value
        End Set
    End Property
#End Region

#Region "Private Sub's\Function's"

    ''' <summary>
    ''' Opens or closes tc_1 to tc_6. For types up to 20, each cell follows its flag; e.g. type 12
    ''' with "101100" opens tc_1, tc_3 and tc_4 and closes the rest. For 21 to 30, tc_1 to tc_5 are
    ''' open and tc_6 is closed. Above 30, tc_1 and tc_2 are open and tc_3 to tc_6 are closed. A
    ''' flag position past the string's end gives "", which is not "0", so that cell opens.
    ''' </summary>
    Private Sub Set_SystemTabCellVisible()
        If _LoadTyp > 20 Then
            ZelleSchalten(tc_1, True)
            ZelleSchalten(tc_2, True)
        Else
            If Mid(_MySystemTabCell, 1, 1) = "0" Then
                ZelleSchalten(tc_1, False)
            Else
                ZelleSchalten(tc_1, True)
            End If
            If Mid(_MySystemTabCell, 2, 1) = "0" Then
                ZelleSchalten(tc_2, False)
            Else
                ZelleSchalten(tc_2, True)
            End If
        End If
        If _LoadTyp > 30 Then
            ZelleSchalten(tc_3, False)
            ZelleSchalten(tc_4, False)
            ZelleSchalten(tc_5, False)
        ElseIf _LoadTyp > 20 Then
            ZelleSchalten(tc_3, True)
            ZelleSchalten(tc_4, True)
            ZelleSchalten(tc_5, True)
        Else
            If Mid(_MySystemTabCell, 3, 1) = "0" Then
                ZelleSchalten(tc_3, False)
            Else
                ZelleSchalten(tc_3, True)
            End If
            If Mid(_MySystemTabCell, 4, 1) = "0" Then
                ZelleSchalten(tc_4, False)
            Else
                ZelleSchalten(tc_4, True)
            End If
            If Mid(_MySystemTabCell, 5, 1) = "0" Then
                ZelleSchalten(tc_5, False)
            Else
                ZelleSchalten(tc_5, True)
            End If
        End If
        If _LoadTyp > 20 Then
            ZelleSchalten(tc_6, False)
        ElseIf Mid(_MySystemTabCell, 6, 1) = "0" Then
            ZelleSchalten(tc_6, False)
        Else
            ZelleSchalten(tc_6, True)
        End If
    End Sub
    ''' <summary>
    ''' Open means input type 0, right-aligned. Closed means input type 1 with "---" centered, and
    ''' closing overwrites any value. Reopening clears only the exact placeholder, so typed values
    ''' survive.
    ''' </summary>
    Private Sub ZelleSchalten(ByVal CurCell As TabCell.TabCell, ByVal FreiSchalten As Boolean)
        If FreiSchalten = True Then
            CurCell.MyInputType = 0
            If CurCell.MyText = "---" Then
                CurCell.MyText = ""
            End If
            CurCell.MyTextAlign = HorizontalAlignment.Right
        Else
            CurCell.MyInputType = 1
            CurCell.MyText = "---"
            CurCell.MyTextAlign = HorizontalAlignment.Center
        End If
    End Sub
    Private Sub Set_SystemTabCellsEnabled()
        If _EditLocked Then
            tc_0.FocusEnabled = False
            tc_1.FocusEnabled = False
            tc_2.FocusEnabled = False
            tc_3.FocusEnabled = False
            tc_4.FocusEnabled = False
            tc_5.FocusEnabled = False
            tc_6.FocusEnabled = False
            tc_7.FocusEnabled = False
        Else
            tc_0.FocusEnabled = True
            If Mid(_MySystemTabCell, 1, 1) = "1" Or _LoadTyp > 20 Then
                tc_1.FocusEnabled = True
            Else
                tc_1.FocusEnabled = False
            End If
            ' tc_2 is editable in single edit, or when it is the driving cell because flag 1 is
            ' "0".
            If _SingleEdit Or Mid(_MySystemTabCell, 1, 1) = "0" Or _LoadTyp > 20 Then
                tc_2.FocusEnabled = True
            Else
                tc_2.FocusEnabled = False
            End If
            If _SingleEdit And Mid(_MySystemTabCell, 3, 1) = "1" Or _LoadTyp > 20 Then
                tc_3.FocusEnabled = True
            Else
                tc_3.FocusEnabled = False
            End If
            If _SingleEdit And Mid(_MySystemTabCell, 4, 1) = "1" Or (_LoadTyp > 20 And _LoadTyp < 31) Then
                tc_4.FocusEnabled = True
            Else
                tc_4.FocusEnabled = False
            End If
            If _SingleEdit And Mid(_MySystemTabCell, 5, 1) = "1" Or (_LoadTyp > 20 And _LoadTyp < 31) Then
                tc_5.FocusEnabled = True
            Else
                tc_5.FocusEnabled = False
            End If
            If _SingleEdit And Mid(_MySystemTabCell, 6, 1) = "1" Then
                tc_6.FocusEnabled = True
            Else
                tc_6.FocusEnabled = False
            End If
            tc_7.FocusEnabled = True
        End If
    End Sub
    Private Sub Set_ControlButtons()
        ' Only the KLED button follows the lock; the group and direction buttons stay enabled.
        btn_KLED.Enabled = Not _EditLocked
    End Sub
    Private Sub txtLabKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Handled stops the Enter from reaching the control; the sent Tab then moves focus to the
        ' next control in order.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send(ChrW(9))
        End If
    End Sub
    ''' <summary>
    ''' Checked means multi-edit. _SingleEdit must be updated before the focus rules and the copy,
    ''' because both read it. The event goes out last, so the host sees the final state.
    ''' </summary>
    Private Sub chk_all_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_C.CheckedChanged
        If chk_C.Checked = True Then
            chk_C.ImageIndex = 3
        Else
            chk_C.ImageIndex = 2
        End If
        _SingleEdit = Not chk_C.Checked
        Set_SystemTabCellsEnabled()
        ZellenInhaltAbgleich()
        RaiseEvent MyCeckBoxValueChanged(Me)
    End Sub

    ''' <summary>
    ''' In multi-edit, copies the driving cell (tc_1 for flag "1", else tc_2) into every other open
    ''' cell of tc_1 to tc_6, so all positions carry the same value.
    ''' </summary>
    Private Sub ZellenInhaltAbgleich()
        If _SingleEdit Then Exit Sub
        Dim Zellen() As TabCell.TabCell = {tc_1, tc_2, tc_3, tc_4, tc_5, tc_6}
        ' The driving cell is tc_1 when flag 1 is "1", else tc_2. Example: flags "011010" make
        ' tc_2 the source and copy it into tc_3 and tc_5 only.
        Dim Quelle As TabCell.TabCell = IIf(Mid(_MySystemTabCell, 1, 1) = "1", tc_1, tc_2)
        For i As Integer = 0 To 5
            If Zellen(i) IsNot Quelle And Mid(_MySystemTabCell, i + 1, 1) <> "0" Then Zellen(i).MyText = Quelle.MyText
        Next
    End Sub

    Private Sub txtLabEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub txtLabLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ActivTBox = sender
        ActivTBox.SendToBack()
        If ActivTBox.Name <> "txt_Input" Then
            ActivTBox.Text = KommaInPunkt(Val(ActivTBox.Text).ToString(ActivTBox.Format))
        End If
        Select Case _LoadTyp
            Case 21 To 30
                If ActivTBox.Name = "tc_1" Then
                    tc_4.MyMinDef = Val(tc_1.Text)
                    tc_4.MyMinDefInclude = False
                End If
        End Select
    End Sub

    Private Sub btn_KLED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KLED.Click
        ' The button's right edge is sent as xPos.
        RaiseEvent MyBtnKLED(Me, btn_KLED.Left + btn_KLED.Width)
    End Sub
    Private Sub btn_Grp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Grp.Click
        RaiseEvent MyBtnGrp(Me, btn_Grp.Left + btn_Grp.Width)
    End Sub
    Private Sub btn_Grp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Grp.TextChanged
        MyToolTip.SetToolTip(btn_Grp, btn_Grp.Tag)
        ' Val reads the leading number, so "07" gives 7 and text without a leading number gives 0.
        _GrpID = Val(btn_Grp.Text)
    End Sub
    Private Sub chk_locked_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_A.CheckedChanged
        ' Image 1 shows locked and image 0 unlocked. The field is stored before the button and
        ' focus rules read it.
        If chk_A.Checked = True Then
            chk_A.ImageIndex = 1
        Else
            chk_A.ImageIndex = 0
        End If
        _EditLocked = chk_A.Checked
        Set_ControlButtons()
        Set_SystemTabCellsEnabled()
        RaiseEvent MyCeckBoxValueChanged(Me)
    End Sub
    ''' <summary>
    ''' Replaces every comma, e.g. "1,5" becomes "1.5".
    ''' </summary>
    Private Function KommaInPunkt(ByVal TXT As String) As String
        Return TXT.Replace(",", ".")
    End Function
    Private Sub btn_direction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_direction.Click
        Dim CurBtn As Button = sender
        ' The host hears of the click first; the menu then opens at the button's top right corner.
        RaiseEvent MyBtnDirection(Me, btn_direction.Left + btn_direction.Width)
        ContextMenuLoadDirection.Show(CurBtn, New Point(CurBtn.Width, 0))
    End Sub

    Private Sub CurCell_MyErrNrChanged(ByVal Obj As Object)
        Dim CurCell As TabCell.TabCell = Obj
        ' Recolors lab_ID before relaying, so a host handler already sees the updated marker.
        Me.CheckControlForError()
        RaiseEvent MyCellErrNrChanged(CurCell)
    End Sub
    ''' <summary>
    ''' Only tc_1 to tc_6 count; errors in tc_0 or tc_7 never turn lab_ID red. Returns True and
    ''' shows lime when no error number is above 0, else False and red.
    ''' </summary>
    Public Function CheckControlForError() As Boolean
        Dim RetVal As Boolean = True
        If tc_1.MyErrNr > 0 Or tc_2.MyErrNr > 0 Or tc_3.MyErrNr > 0 Or tc_4.MyErrNr > 0 Or tc_5.MyErrNr > 0 Or tc_6.MyErrNr > 0 Then
            RetVal = False
        End If
        If RetVal = True Then
            lab_ID.BackColor = Color.Lime
        Else
            lab_ID.BackColor = Color.Red
        End If
        Return RetVal
    End Function

    Private Sub CurCell_MyValueChanged(ByVal Obj As Object)
        Dim CurCell As TabCell.TabCell = Obj
        If _SingleEdit = False Then
            ' In multi-edit only a change in the driving cell is copied onward, so the copies made
            ' by ZellenInhaltAbgleich do not start it again.
            If (Mid(_MySystemTabCell, 1, 1) = "1" And CurCell.Name = "tc_1") Or (Mid(_MySystemTabCell, 1, 1) = "0" And CurCell.Name = "tc_2") Then
                ZellenInhaltAbgleich()
            End If
        End If
        DefBereicheAnpassen(CurCell)
        RaiseEvent MyCellValueChanged(CurCell)
    End Sub
    ''' <summary>
    ''' Above 30, tc_1 and tc_2 become mandatory together once either has text: both or neither.
    ''' From 21 to 30 the same all-or-nothing rule covers tc_1 to tc_4. Up to 20 only the error
    ''' check runs.
    ''' </summary>
    Private Sub DefBereicheAnpassen(ByVal CurCell As TabCell.TabCell)
        Dim Yes As Boolean
        Select Case _LoadTyp
            Case Is > 30
                If Not tc_1.MyText = "" Or Not tc_2.MyText = "" Then
                    Yes = True
                Else
                    Yes = False
                End If
                tc_1.MyMustInput = Yes
                tc_2.MyMustInput = Yes
            Case Is > 20
                If CurCell.Name = "tc_1" Then
                    ' The lower bound of tc_4 follows tc_1 and excludes it; e.g. tc_1 "2.5" means
                    ' tc_4 must exceed 2.5. Val uses a period as the decimal separator.
                    tc_4.MyMinDef = Val(tc_1.MyText)
                    tc_4.MyMinDefInclude = False
                End If
                If Not tc_1.MyText = "" Or Not tc_2.MyText = "" _
                    Or Not tc_3.MyText = "" Or Not tc_4.MyText = "" Then
                    Yes = True
                Else
                    Yes = False
                End If
                tc_1.MyMustInput = Yes
                tc_2.MyMustInput = Yes
                tc_3.MyMustInput = Yes
                tc_4.MyMustInput = Yes
        End Select
        If _MyActivateChecking Then
            CheckControlForError()
        End If
    End Sub
    Private Sub DefBereichZuruecksetzen(ByVal CurCell As TabCell.TabCell)

        CurCell.MyMaxDef = _MyMaxDef
        CurCell.MyMaxDefInclude = _MyMaxDefInclude
        CurCell.MyMinDef = _MyMinDef
        CurCell.MyMinDefInclude = _MyMinDefInclude
        CurCell.MyMustInput = False
    End Sub
    ''' <summary>
    ''' Example with MyMaxL 10: for 21 to 30, tc_1 takes 0 up to but not 10, and tc_4 takes above 0
    ''' up to 10 (later raised by tc_1). Above 30, tc_1 takes 0 to 10 inclusive and tc_4 gets
    ''' defaults. tc_2 and tc_3 always get defaults; tc_5 and tc_6 keep the constructor's.
    ''' </summary>
    Private Sub DefBereicheJeLoadTyp()
        Select Case _LoadTyp
            Case Is > 30
                tc_1.MyMinDef = 0
                tc_1.MyMinDefInclude = True
                tc_1.MyMaxDef = _MyMaxL
                tc_1.MyMaxDefInclude = True
                tc_1.MyMustInput = False
                DefBereichZuruecksetzen(tc_4)
            Case Is > 20
                tc_1.MyMinDef = 0
                tc_1.MyMinDefInclude = True
                tc_1.MyMaxDef = _MyMaxL
                tc_1.MyMaxDefInclude = False
                tc_1.MyMustInput = False
                tc_4.MyMinDef = 0
                tc_4.MyMinDefInclude = False
                tc_4.MyMaxDef = _MyMaxL
                tc_4.MyMaxDefInclude = True
                tc_4.MyMustInput = False
            Case Else
                DefBereichZuruecksetzen(tc_1)
                DefBereichZuruecksetzen(tc_4)
        End Select
        DefBereichZuruecksetzen(tc_2)
        DefBereichZuruecksetzen(tc_3)
    End Sub

    Private Sub ContextMenu_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)

        Dim CurMenuItem As MenuItem = sender
        ' Items are 25 high. For types up to 30, MenuItem4 and MenuItem5 get height 0, so only the
        ' first three choices show. MenuItem3 is always disabled.
        e.ItemWidth = 15
        If _LoadTyp <= 30 And (CurMenuItem Is MenuItem4 Or CurMenuItem Is MenuItem5) Then
            e.ItemHeight = 0
        Else
            e.ItemHeight = 25
        End If
        If CurMenuItem Is MenuItem3 Then
            CurMenuItem.Enabled = False
        Else
            CurMenuItem.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Paints a 30-pixel strip and the item's image. Images 4 to 8 match btn_direction.ImageIndex 4
    ''' + index. The image y values 5, 30, 55, 80 and 105 are counted from the menu top in 25-pixel
    ''' steps, not from e.Bounds.
    ''' </summary>
    Private Sub ContextMenu_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim CurMenuItem As MenuItem = sender
        Dim Gr As Graphics = e.Graphics
        Dim StartBounds As Point = New Point(5, 5)
        Dim EndBounds As RectangleF = CType(e.Bounds, RectangleF)
        Dim Brush As Brush

        EndBounds.Width = 30
        If CurMenuItem Is MenuItem3 Then
            Brush = New SolidBrush(SystemColors.ControlDark)
        ElseIf e.BackColor.Equals(SystemColors.Window) Then
            ' The Window color is swapped for Control so unselected items match the button face.
            Brush = New SolidBrush(SystemColors.Control)
        Else
            Brush = New SolidBrush(e.BackColor)
        End If
        Gr.FillRectangle(Brush, EndBounds)
        Brush.Dispose()
        Gr.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        If CurMenuItem Is MenuItem1 Then
            StartBounds.Y = 5
            Gr.DrawImageUnscaled(ImageList.Images.Item(4), StartBounds)
        ElseIf CurMenuItem Is MenuItem2 Then
            StartBounds.Y += 25
            Gr.DrawImageUnscaled(ImageList.Images.Item(5), StartBounds)
        ElseIf CurMenuItem Is MenuItem3 Then
            StartBounds.Y += 50
            Gr.DrawImageUnscaled(ImageList.Images.Item(6), StartBounds)
        ElseIf CurMenuItem Is MenuItem4 Then
            StartBounds.Y += 75
            Gr.DrawImageUnscaled(ImageList.Images.Item(7), StartBounds)
        Else
            StartBounds.Y += 100
            Gr.DrawImageUnscaled(ImageList.Images.Item(8), StartBounds)
        End If
        If (e.State And DrawItemState.HotLight) = DrawItemState.HotLight Then
        End If
    End Sub

    Private Sub ContextMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurMenuItem As MenuItem = sender
        ' The item's position in the menu is the choice index.
        ContextMenuAuswerten(CurMenuItem.Index)
    End Sub
    ''' <summary>
    ''' Maps the index within the current band, e.g. type 22 with index 0 gives 21, and type 35 with
    ''' index 3 gives 41. It writes the field directly, so chk_C, visibility, focus and ranges are
    ''' not recomputed here. An index outside the band's list leaves the type as it was but still
    ''' changes the image.
    ''' </summary>
    Private Sub ContextMenuAuswerten(ByVal IndexNr As Integer)
        Select Case _LoadTyp
            Case Is > 30
                Select Case IndexNr
                    Case 0
                        _LoadTyp = 31
                    Case 1
                        _LoadTyp = 32

                    Case 2
                        _LoadTyp = 33
                    Case 3
                        _LoadTyp = 41
                    Case 4
                        _LoadTyp = 42
                End Select
            Case Is > 20
                Select Case IndexNr
                    Case 0
                        _LoadTyp = 21

                    Case 1
                        _LoadTyp = 22
                    Case 2
                        _LoadTyp = 23
                End Select
            Case Else
                Select Case IndexNr
                    Case 0
                        _LoadTyp = 11

                    Case 1
                        _LoadTyp = 12
                    Case 2
                        _LoadTyp = 13
                End Select
        End Select
        btn_direction.ImageIndex = 4 + IndexNr
    End Sub
    ''' <summary>
    ''' Inverse of ContextMenuAuswerten for the image only; a type not listed leaves IndexNr 0, so
    ''' image 4 is shown.
    ''' </summary>
    Private Sub DirectionIndex()
        Dim IndexNr As Integer
        Select Case _LoadTyp
            Case 11, 21, 31
                IndexNr = 0
            Case 12, 22, 32
                IndexNr = 1
            Case 13, 23, 33
                IndexNr = 2
            Case 41
                IndexNr = 3
            Case 42
                IndexNr = 4
        End Select
        btn_direction.ImageIndex = 4 + IndexNr

    End Sub

    Private Sub FocusIsLeavingControl(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        CurControl = sender
    End Sub
    Public Sub SetFocusIntoCurCuntrol()
        ' Before any child has validated, CurControl is Nothing and this does nothing.
        If Not IsNothing(CurControl) Then
            CurControl.Focus()
        End If
    End Sub
    Public Sub SetMarked(ByVal Marking As Boolean)
        Dim CurColor As Color
        Dim CurFont As Font
        ' Marked shows lab_ID in bold italic white, unmarked in regular ControlText, both at 8.25
        ' pt; a new Font is built on each call.
        If Marking Then
            CurFont = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
            CurColor = Color.FromKnownColor(KnownColor.White)
        Else
            CurFont = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
            CurColor = SystemColors.ControlText
        End If
        lab_ID.Font = CurFont
        lab_ID.ForeColor = CurColor
    End Sub
#End Region

End Class

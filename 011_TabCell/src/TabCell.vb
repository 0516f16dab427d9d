' Implements a table cell that shows its value in a label and edits it in a textbox placed at the
' same spot. On entry the textbox is brought to the front, and on leave it is sent back and the
' label text is refreshed. Keystrokes are filtered for numeric input types. Text changes and
' leaving run Check_InputTextBox, which sets an error code for required, type and range rules,
' colours the label and uses SET_ErrorProvider to pick the tool tip text by index from a
' pipe-separated error list. The host learns of changes through MyValueChanged, MyTextBoxChanged
' and MyErrNrChanged, and most configuration setters copy their value into txt_Cell and validate
' again.
Imports MyControls


Partial Public Class TabCell

    'Declare Variables
    Public ERR_TBox As Integer 'ERR_TBox=0 Kein Fehler
    'ERR_TBox=1 Fehlerhafte oder nichtvorhandene Eingabe
    'ERR_TBox=2 Zahleneingabe liegt außerhalb des definierten Bereichs
    Private Const EINGABE_ZAHL As Integer = 0
    ''' <summary>
    ''' Input types are compared with "&lt; EINGABE_TEXT", so only values below 1 get numeric
    ''' filtering and range checks; every value of 1 or more takes the text path with no validation
    ''' beyond the must-input rule.
    ''' </summary>
    Private Const EINGABE_TEXT As Integer = 1
    Private Const EINGABE_PARA As Integer = 2
    ''' <summary>
    ''' Error codes double as indexes into ErrList, so the tool tip for code n is the n-th
    ''' pipe-separated entry of MyErrList.
    ''' </summary>
    Private Const ERR_TBOX_NONE As Integer = 0
    Private Const ERR_TBOX_TYP As Integer = 1
    Private Const ERR_TBOX_DEF As Integer = 2
    Private Const ERR_TBOX_INPUTISMISSING As Integer = 3
    ''' <summary>
    ''' With TBOX_CHANGE the value is only validated; with TBOX_LEAVE Check_InputTextBox also
    ''' rewrites the text in MyFormat.
    ''' </summary>
    Private Const TBOX_CHANGE As Integer = 0
    Private Const TBOX_LEAVE As Integer = 1

    ''' <summary>
    ''' Keeps the last event kind; property setters call Check_InputTextBox without setting it, so
    ''' after a leave that left the text unchanged, a setter call reformats the text too.
    ''' </summary>
    Private CurEvent As Integer 'Curent Event Variable
    ''' <summary>
    ''' Records whether the left mouse button was down when the textbox got focus.
    ''' </summary>
    Private CursorClickEntry As Boolean 'Ist an der Textbox der Focus durch Mausklick gesetzt
    Private CurTextBox As MyControls.MyTextBox
    Private _ControlToolTip As ToolTip
    ''' <summary>
    ''' For numbers this is a .NET format string; for text input its Val becomes a display length,
    ''' and Val("0.00") is 0, which turns truncation off.
    ''' </summary>
    Private _MyFormat As String = "0.00"
    ''' <summary>
    ''' Only its length and the position of its dot are used, to derive the three length limits
    ''' below; the defaults at 47-49 match "000.00".
    ''' </summary>
    Private _MyMaxNumFormat As String = "000.00"
    Private _MyMaxDef As Single = 999.99
    Private _MyMaxDefInclude As Boolean = True
    Private _MyMinDef As Single = 0
    Private _MyMinDefInclude As Boolean = True
    Private _MyMustInput As Boolean = False
    Private _MyTextAlign As System.Windows.Forms.HorizontalAlignment
    Private _MyInputType As Integer
    Private _LockedForeColor As System.Drawing.Color = System.Drawing.Color.Black
    Private _MyShowError As Boolean = True
    ''' <summary>
    ''' "|||" splits into four empty entries, one for each error code 0 to 3.
    ''' </summary>
    Private _MyErrList As String = "|||"
    Private MyToolTipText As String = ""
    Private ErrList As String()
    Private _MySize As System.Drawing.Size
    Private _MyLocation As System.Drawing.Point
    Private _MyIndex As Integer
    Private _MyText As String
    Private _FocusEnabled As Boolean = True
    Private _CellVisible As Boolean = True
    Private _MyErrNr As Integer
    Private _Highlight As Boolean = False
    Private MaxTextLength As Integer = 6
    Private MaxSuffixLength As Integer = 2
    Private MaxPrefixLength As Integer = 3
    Public Event MyValueChanged(ByVal Obj As Object)
    Public Event MyTextBoxChanged(ByVal Obj As Object)
    Public Event MyErrNrChanged(ByVal Obj As Object)
    ''' <summary>
    ''' Only the label background changes; the textbox keeps its own colour.
    ''' </summary>
    Public Property Highlight() As Boolean
        Get
            Return _Highlight
        End Get
        Set(ByVal Value As Boolean)
            Dim TempColor As Color
            If Value Then
                TempColor = Color.FromArgb(255, 255, 225)
            Else
                TempColor = Color.FromArgb(236, 233, 216)

            End If
            Me.lab_Cell.BackColor = TempColor
            _Highlight = Value
        End Set
    End Property

    ''' <summary>
    ''' In both branches the control itself stays enabled, so a click on the label still reaches
    ''' lab_Cell_Click, which passes focus on with Tab when the cell is locked. LockedForeColor is
    ''' read only here, so set it before locking.
    ''' </summary>
    Public Property FocusEnabled() As Boolean
        Get
            Return _FocusEnabled
        End Get
        Set(ByVal Value As Boolean)
            _FocusEnabled = Value
            If Value Then
                Me.lab_Cell.ForeColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.WindowText)
                If _Highlight Then
                    Me.lab_Cell.BackColor = Color.FromArgb(255, 255, 225)
                Else
                    Me.lab_Cell.BackColor = Color.FromArgb(236, 233, 216)
                End If
                Me.txt_Cell.Enabled = True
                Me.Enabled = True
            Else
                ' The locked state uses its own colours and disables only the textbox.
                Me.lab_Cell.ForeColor = _LockedForeColor
                If _Highlight Then
                    Me.lab_Cell.BackColor = Color.FromArgb(255, 255, 192)
                Else
                    Me.lab_Cell.BackColor = Color.FromArgb(212, 208, 200)
                End If
                Me.txt_Cell.Enabled = False
                Me.Enabled = True
            End If

        End Set
    End Property
    ''' <summary>
    ''' Clearing MyText also empties the textbox, which fires TextChanged and so runs validation and
    ''' raises the value events.
    ''' </summary>
    Public Property CellVisible() As Boolean
        Get
            Return _CellVisible
        End Get
        Set(ByVal Value As Boolean)
            _CellVisible = Value
            Me.Visible = Value
            MyText = ""

        End Set
    End Property
    Public Property MyIndex() As Integer
        Get
            Return _MyIndex
        End Get
        Set(ByVal Value As Integer)
            _MyIndex = Value
        End Set
    End Property
    Public Property MyInputType() As Integer
        Get
            Return _MyInputType
        End Get
        Set(ByVal Value As Integer)
            _MyInputType = Value
            Check_InputTextBox()
        End Set
    End Property
    ''' <summary>
    ''' Does not validate again; the new format takes effect at the next leave.
    ''' </summary>
    Public Property MyFormat() As String
        Get
            Return _MyFormat
        End Get
        Set(ByVal Value As String)
            txt_Cell.Format = Value
            _MyFormat = Value
        End Set
    End Property
    ''' <summary>
    ''' InStr is 1-based and returns 0 when there is no dot. "000.00" gives a dot at 4, so prefix 3,
    ''' suffix 6-4=2 and total 6; "0000" gives prefix 4, suffix 0 and total 4.
    ''' </summary>
    Public Property MyMaxNumFormat() As String
        Get
            Return _MyMaxNumFormat
        End Get
        Set(ByVal Value As String)
            _MyMaxNumFormat = Value
            MaxTextLength = Len(Value)
            If InStr(Value, ".") = 0 Then
                MaxPrefixLength = Len(Value)
                MaxSuffixLength = 0
            Else
                MaxPrefixLength = InStr(Value, ".") - 1
                MaxSuffixLength = Len(Value) - InStr(Value, ".")
            End If

        End Set
    End Property
    ''' <summary>
    ''' Each bound setter copies the value into txt_Cell and then validates the current text against
    ''' the new rule.
    ''' </summary>
    Public Property MyMaxDef() As Single
        Get
            Return _MyMaxDef
        End Get
        Set(ByVal Value As Single)
            txt_Cell.MaxDef() = Value
            _MyMaxDef = Value
            Check_InputTextBox()
        End Set
    End Property
    ''' <summary>
    ''' True means the bound value itself is allowed; false makes the limit exclusive.
    ''' </summary>
    Public Property MyMaxDefInclude() As Boolean
        Get
            Return _MyMaxDefInclude
        End Get
        Set(ByVal Value As Boolean)
            txt_Cell.MaxDefInclude = Value
            _MyMaxDefInclude = Value
            Check_InputTextBox()
        End Set
    End Property
    Public Property MyMinDef() As Single
        Get
            Return _MyMinDef
        End Get
        Set(ByVal Value As Single)
            txt_Cell.MinDef() = Value
            _MyMinDef = Value
            Check_InputTextBox()
        End Set
    End Property
    Public Property MyMinDefInclude() As Boolean
        Get
            Return _MyMinDefInclude
        End Get
        Set(ByVal Value As Boolean)
            txt_Cell.MinDefInclude = Value
            _MyMinDefInclude = Value
            Check_InputTextBox()
        End Set
    End Property
    Public Property MyMustInput() As Boolean
        Get
            Return _MyMustInput
        End Get
        Set(ByVal Value As Boolean)
            txt_Cell.MustInput() = Value
            _MyMustInput = Value
            Check_InputTextBox()
        End Set
    End Property
    ''' <summary>
    ''' Assigning txt_Cell.Text fires TextChanged when the text differs, which runs validation and
    ''' raises events. For example, with a text input type, format "10" and a 15-character value,
    ''' the label shows the first 10 characters plus "[...]" and the full text as its tool tip.
    ''' </summary>
    Public Property MyText() As String
        Get
            Return _MyText
        End Get
        Set(ByVal Value As String)
            _MyText = Value
            txt_Cell.Text = Value
            If _MyInputType = EINGABE_TEXT And Val(_MyFormat) > 0 And Len(txt_Cell.Text) > Val(_MyFormat) Then
                lab_Cell.Text = Mid(txt_Cell.Text, 1, CInt(Val(_MyFormat))) & "[...]"
                'MyToolTip
                Me.MyToolTip.SetToolTip(lab_Cell, txt_Cell.Text)
            Else
                lab_Cell.Text = txt_Cell.Text
            End If
        End Set
    End Property
    ''' <summary>
    ''' Assigning Me.Size first runs the resize handlers, which stretch the textbox; the vertical
    ''' centring then uses the textbox's resulting height.
    ''' </summary>
    Public Property MySize() As System.Drawing.Size
        Get
            Return _MySize
        End Get
        Set(ByVal Value As System.Drawing.Size)
            Me.Size = Value
            lab_Cell.Size = Value
            Me.txt_Cell.Top = CInt((Value.Height - txt_Cell.Height) / 2)
            _MySize = Value
        End Set
    End Property
    ''' <summary>
    ''' The label and textbox get the same location so that the textbox covers the label while
    ''' editing.
    ''' </summary>
    Public Property MyLocation() As System.Drawing.Point
        Get
            Return _MyLocation
        End Get
        Set(ByVal Value As System.Drawing.Point)
            lab_Cell.Location = Value
            txt_Cell.Location = Value
            _MyLocation = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores the value only; it neither validates nor raises MyErrNrChanged.
    ''' </summary>
    Public Property MyErrNr() As Integer
        Get
            Return _MyErrNr
        End Get
        Set(ByVal Value As Integer)
            _MyErrNr = Value
        End Set
    End Property
    Public Property MyShowError() As Boolean
        Get
            Return _MyShowError
        End Get
        Set(ByVal Value As Boolean)
            _MyShowError = Value

        End Set
    End Property
    ''' <summary>
    ''' Entry i becomes the tool tip for error code i. A list with fewer than four entries leaves
    ''' codes at the end with no index to use in SET_ErrorProvider.
    ''' </summary>
    Public Property MyErrList() As String
        Get
            Return _MyErrList
        End Get
        Set(ByVal Value As String)
            _MyErrList = Value
            ErrList = Split(Value, "|")
            Check_InputTextBox()
        End Set
    End Property
    Public Property LockedForeColor() As System.Drawing.Color
        Get
            Return _LockedForeColor
        End Get
        Set(ByVal Color As System.Drawing.Color)
            _LockedForeColor = Color
        End Set
    End Property
    ''' <summary>
    ''' Each horizontal alignment is mapped to the vertically centred ContentAlignment for the
    ''' label; the textbox takes the value directly.
    ''' </summary>
    Public Property MyTextAlign() As HorizontalAlignment
        Get
            Return _MyTextAlign
        End Get
        Set(ByVal align As HorizontalAlignment)
            _MyTextAlign = align
            Select Case align
                Case HorizontalAlignment.Center
                    lab_Cell.TextAlign = ContentAlignment.MiddleCenter
                Case HorizontalAlignment.Left
                    lab_Cell.TextAlign = ContentAlignment.MiddleLeft
                Case HorizontalAlignment.Right
                    lab_Cell.TextAlign = ContentAlignment.MiddleRight
            End Select
            txt_Cell.TextAlign = align
        End Set
    End Property
    Public WriteOnly Property ControlToolTip() As ToolTip
        Set(ByVal value As ToolTip)
            _ControlToolTip = value
        End Set
    End Property
    ''' <summary>
    ''' Enter is consumed and turned into a Tab, and then exits through the control-character check
    ''' below; other control keys such as Backspace pass through unfiltered.
    ''' </summary>
    Private Sub txtLabKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim MyLocBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        If e.KeyChar = Chr(13) Then
            e.Handled() = True
            SendKeys.Send(vbTab)
        End If
        If e.KeyChar < " "c Then
            Exit Sub
        End If

        If _MyInputType < EINGABE_TEXT Then
            Dim MyLocStr As String  'Kompletter String Inhalt + Eingabe
            Dim MyPrefixLength As Integer 'Vor-Komma-Stellen
            Dim MyLocLength As Integer
            ' Comma and dot both insert "." so Val can parse the text later. These inserts and "-"
            ' replace the selection and skip the length checks.
            If e.KeyChar = "," Or e.KeyChar = "." Then
                MyLocBox.SelectedText = "."
                e.Handled() = True
            ElseIf e.KeyChar = "-" Then
                MyLocBox.SelectedText = "-"
                e.Handled() = True
            Else
                ' Any other non-digit is dropped and also clears the current selection.
                If Not IsNumeric(e.KeyChar) Then
                    MyLocBox.SelectedText = ""
                    e.Handled() = True
                Else
                    ' Builds the text as it would be after the key. For example, "12.5" with the
                    ' caret at 2 and key "3" gives "123.5": the dot is at 4, so 3 digits before it
                    ' and 5 characters in all, which is accepted against 3 and 6, while "1234"
                    ' with no dot is rejected.
                    MyLocStr = Mid(MyLocBox.Text, 1, MyLocBox.SelectionStart) & e.KeyChar & Mid$(MyLocBox.Text, MyLocBox.SelectionStart + MyLocBox.SelectionLength + 1, Len(MyLocBox.Text) - MyLocBox.SelectionStart - MyLocBox.SelectionLength)
                    'Ist Dezimalzeichen im String und liegt es vor oder hinter Maximalanzahl (oder ist keins vorhanden)
                    MyPrefixLength = InStr(MyLocStr, ".")
                    If MyPrefixLength = 0 Then
                        MyLocLength = Len(MyLocStr)
                    Else
                        MyLocLength = MyPrefixLength - 1
                    End If
                    ' A leading minus is counted in both lengths, so each limit gets one extra
                    ' character.
                    If Mid(MyLocStr, 1, 1) = "-" Then
                        If MyLocLength > MaxPrefixLength + 1 Or Len(MyLocStr) > MaxTextLength + 1 Then
                            e.Handled() = True
                        End If
                    Else
                        'Zeichenlängen checken
                        If MyLocLength > MaxPrefixLength Or Len(MyLocStr) > MaxTextLength Then
                            e.Handled() = True
                        End If

                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores and validates before raising events, so handlers see the updated MyText and MyErrNr.
    ''' </summary>
    Private Sub txtLabChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MyLocBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        'Set the new Text to the internal Variable
        _MyText = MyLocBox.Text
        CurEvent = TBOX_CHANGE
        Check_InputTextBox()
        RaiseEvent MyValueChanged(Me)
        RaiseEvent MyTextBoxChanged(Me)
    End Sub
    ''' <summary>
    ''' BringToFront puts the textbox over the label, and the error tool tip moves from the label to
    ''' the textbox. The cyan background marks the cell being edited.
    ''' </summary>
    Private Sub txtLabEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MyLocBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        MyLocBox.BringToFront()
        'Clear the Tooltip Text of the Label
        MyToolTip.SetToolTip(Me.lab_Cell, "")
        MyToolTip.SetToolTip(Me.txt_Cell, MyToolTipText)
        If System.Windows.Forms.Control.MouseButtons = MouseButtons.Left Then
            CursorClickEntry = True
        Else
            CursorClickEntry = False
        End If
        CurTextBox = MyLocBox
        With MyLocBox
            'Select the Whole Text
            .SelectAll()
            .BackColor = Color.FromArgb(0, 255, 255)
        End With
    End Sub

    ''' <summary>
    ''' Reverses the enter steps, and completes a leading-dot value such as ".5" to "0.5" before
    ''' validation formats it.
    ''' </summary>
    Private Sub txtLabLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MyLocBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        MyLocBox.SendToBack()
        MyToolTip.SetToolTip(Me.lab_Cell, MyToolTipText)
        MyToolTip.SetToolTip(Me.txt_Cell, "")
        With MyLocBox
            If .Text <> "" Then
                ' Mid from position 2 with length Len-1 is everything after the first character.
                If Mid(.Text, 1, 1) = "." And IsNumeric(Mid(.Text, 2, Len(.Text) - 1)) Then
                    .Text = "0" & .Text
                End If
            End If
            .BackColor = Color.FromArgb(255, 255, 255)
        End With
        CurEvent = TBOX_LEAVE
        Check_InputTextBox()
        ' Repeats the text truncation of MyText, because validation may have just rewritten the
        ' text.
        If _MyInputType = EINGABE_TEXT And Val(_MyFormat) > 0 And Len(txt_Cell.Text) > Val(_MyFormat) Then
            lab_Cell.Text = Mid(txt_Cell.Text, 1, CInt(Val(_MyFormat))) & "[...]"
            MyToolTip.SetToolTip(lab_Cell, txt_Cell.Text)
        Else
            lab_Cell.Text = txt_Cell.Text
        End If
    End Sub

    ''' <summary>
    ''' A locked cell does not take focus and passes it on to the next control with Tab.
    ''' </summary>
    Private Sub lab_Cell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lab_Cell.Click
        If _FocusEnabled Then
            txt_Cell.Focus()
        Else
            SendKeys.Send(vbTab)
        End If
    End Sub
    'This sub checks the Textfield and sets the error state
    Public Sub Check_InputTextBox()
        ' if INPUT_NUM  Check if numeric, then Check if between min and max
        Dim MyLocVal As Double
        ' The checks run in this order: missing required input gives 3, text types give 0, empty
        ' numeric text gives 0, unparsable text gives 1 and out-of-range values give 2.
        With txt_Cell
            If _MyMustInput = True And .Text = "" Then
                ERR_TBox = ERR_TBOX_INPUTISMISSING
            Else
                If _MyInputType < EINGABE_TEXT Then '**EINGABE_ZAHL** we need datacheck for numeric
                    If .Text = "" Then
                        ERR_TBox = ERR_TBOX_NONE
                    Else
                        ' Accepts anything IsNumeric accepts, and also a leading dot followed by a
                        ' number.
                        If IsNumeric(.Text) Or (IsNumeric(Mid(.Text, 2, Len(.Text) - 1)) And Mid(.Text, 1, 1) = ".") Then
                            ' On leave, with format "0.00", "3.456" becomes "3.46", and commas
                            ' written by the current culture turn into dots so Val can read them.
                            ' The assignment fires TextChanged, which validates again from inside
                            ' this call.
                            If CurEvent = TBOX_LEAVE And Not .Text = "" Then
                                'Format the Value
                                .Text() = String.Format("{0:" & _MyFormat & "}", Val(.Text)).Replace(",", ".")
                            End If
                            ' Val reads only "." as the decimal point and stops at other
                            ' characters.
                            MyLocVal = Val(.Text)
                            ERR_TBox = ERR_TBOX_NONE 'Keine Fehler
                            ' Both bounds are always tested. With min 0, the value 0 passes when
                            ' the bound is inclusive and gives code 2 when it is exclusive.
                            If _MyMinDefInclude Then
                                If MyLocVal < _MyMinDef Then
                                    ERR_TBox = ERR_TBOX_DEF
                                End If
                            Else
                                If MyLocVal <= _MyMinDef Then
                                    ERR_TBox = ERR_TBOX_DEF
                                End If
                            End If
                            If _MyMaxDefInclude Then
                                If MyLocVal > _MyMaxDef Then
                                    ERR_TBox = ERR_TBOX_DEF
                                End If
                            Else
                                If MyLocVal >= _MyMaxDef Then
                                    ERR_TBox = ERR_TBOX_DEF
                                End If
                            End If

                        Else
                            ERR_TBox = ERR_TBOX_TYP
                        End If

                    End If
                Else
                    ERR_TBox = ERR_TBOX_NONE
                End If
            End If

            ' The code goes to the textbox, the field and the label colour, and then the tool tip.
            ' SET_ErrorProvider raises MyErrNrChanged on every call, even when the code is the
            ' same.
            .ErrorNr = ERR_TBox
            _MyErrNr = ERR_TBox
            If ERR_TBox = ERR_TBOX_NONE Then
                lab_Cell.ForeColor = Color.FromKnownColor(System.Drawing.KnownColor.ControlText)
            Else
                lab_Cell.ForeColor = Color.Red
            End If
            'Set the Error Provider
            SET_ErrorProvider(ERR_TBox)
        End With

    End Sub
    ''' <summary>
    ''' Can be called directly with any code, which updates _MyErrNr and the tool tip but not
    ''' ERR_TBox, txt_Cell.ErrorNr or the label colour. TextID must lie between 0 and ErrList's
    ''' upper bound; the list is split lazily if MyErrList was never set.
    ''' </summary>
    Public Sub SET_ErrorProvider(ByVal TextID As Integer)
        _MyErrNr = TextID
        If ErrList Is Nothing Then
            ErrList = Split(_MyErrList, "|")
        End If
        MyToolTipText = ErrList(TextID)
        MyToolTip.SetToolTip(txt_Cell, MyToolTipText)
        RaiseEvent MyErrNrChanged(Me)
    End Sub
    ''' <summary>
    ''' Only casts the sender and has no other effect.
    ''' </summary>
    Private Sub Lab_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim MyLocLab As Label = CType(sender, Label)

    End Sub

    Private Sub TabCell_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Keeps the label, textbox and _MySize equal to the control's size; SizeChanged below does the
    ''' same.
    ''' </summary>
    Private Sub TabCell_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        lab_Cell.Size = Me.Size
        txt_Cell.Size = Me.Size
        _MySize = Me.Size
    End Sub

    Private Sub TabCell_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        lab_Cell.Size = Me.Size
        txt_Cell.Size = Me.Size
        _MySize = Me.Size
    End Sub

    ''' <summary>
    ''' The handlers are attached here rather than through Handles clauses, after
    ''' InitializeComponent has created txt_Cell and lab_Cell.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler txt_Cell.Enter, AddressOf txtLabEnter
        AddHandler txt_Cell.TextChanged, AddressOf txtLabChanged
        AddHandler txt_Cell.Leave, AddressOf txtLabLeave
        AddHandler txt_Cell.KeyPress, AddressOf txtLabKeyPress
        AddHandler lab_Cell.MouseMove, AddressOf Lab_MouseMove

    End Sub

End Class

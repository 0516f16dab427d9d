' A WinForms dialog for viewing and editing a k_mod table and four partial safety factors (GAMMA)
' stored in an XML file under MyDBConnect.MyCurPath. The constructor loads the XDocument once, and
' all reads and writes go through that in-memory copy. Load translates the captions, fills the
' GAMMA boxes, attaches the text box handlers and sets the origin mode. Choosing a material in
' dd_kmod fills a 3×5 grid of boxes through set_kmodList. Edits are tracked by MemContent and two
' flags, and SaveContent writes the grid and GAMMA values back before saving the file.
Imports MyDBCom
Imports MyControls
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Linq

Public Class frm_kmodManagement
    Private MyDBConnect As DBManagement
    Private xmlDoc As XDocument

    ''' <summary>
    ''' Text of the most recently entered text box, captured in TBoxEnter. TBoxTextChanged compares
    ''' against it to decide whether a real edit happened. It is one field shared by every box.
    ''' </summary>
    Private MemContent As String
    ''' <summary>
    ''' Set by edits in the grid boxes. A set flag makes set_kmodList and btn_Cancel ask whether to
    ''' save.
    ''' </summary>
    Private kmod_Changed As Boolean = False
    ''' <summary>
    ''' Set by edits in the four GAMMA boxes. btn_Cancel checks it together with kmod_Changed.
    ''' </summary>
    Private GAMMA_Changed As Boolean = False

    ''' <summary>
    ''' Material index whose rows are currently shown. SaveContent writes back to this index, not to
    ''' the current combo selection.
    ''' </summary>
    Private MemMatIndex As Integer


    Public Sub New(ByVal DBConnection As DBManagement)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        MyDBConnect = DBConnection
        ' The file path is built by plain string concatenation, so MyCurPath must already end with
        ' a separator.
        xmlDoc = XDocument.Load(MyDBConnect.MyCurPath & "k_modDIN.xml")
    End Sub

    Private Sub frm_kmodManagement_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim MyCurControl As Control
        grp_Origin.Text = ""
        opt_OriginTimberCode.Text = MyDBConnect.TextByTextID("Mxx-0013", MyDBConnect.KennungSpracheInput)
        opt_ManuelValues.Text = MyDBConnect.TextByTextID("Mxx-0014", MyDBConnect.KennungSpracheInput)
        grp_kmod.Text = MyDBConnect.TextByTextID("M06-P-0007", MyDBConnect.KennungSpracheInput)
        lab_mat_kmod.Text = MyDBConnect.TextByTextID("03labMat", MyDBConnect.KennungSpracheInput)
        lab_kled.Text = MyDBConnect.TextByTextID("grpLED", MyDBConnect.KennungSpracheInput)
        lab_kled1.Text = MyDBConnect.TextByTextID("000KLED1", MyDBConnect.KennungSpracheInput)
        lab_kled2.Text = MyDBConnect.TextByTextID("000KLED2", MyDBConnect.KennungSpracheInput)
        lab_kled3.Text = MyDBConnect.TextByTextID("000KLED3", MyDBConnect.KennungSpracheInput)
        lab_kled4.Text = MyDBConnect.TextByTextID("000KLED4", MyDBConnect.KennungSpracheInput)
        lab_kled5.Text = MyDBConnect.TextByTextID("000KLED5", MyDBConnect.KennungSpracheInput)
        lab_nkl.Text = MyDBConnect.TextByTextID("grpNKL", MyDBConnect.KennungSpracheInput)
        grp_GAMMA.Text = MyDBConnect.TextByTextID("Mxx-0000", MyDBConnect.KennungSpracheInput)
        lab_gamma_timber.Text = MyDBConnect.TextByTextID("Mxx-0001", MyDBConnect.KennungSpracheInput)
        lab_gamma_steelbending.Text = MyDBConnect.TextByTextID("Mxx-0002", MyDBConnect.KennungSpracheInput)
        lab_gamma_steeltension.Text = MyDBConnect.TextByTextID("Mxx-0003", MyDBConnect.KennungSpracheInput)
        lab_gamma_steelconstruction.Text = MyDBConnect.TextByTextID("Mxx-0004", MyDBConnect.KennungSpracheInput)

        dd_kmod.Items.Add(MyDBConnect.TextByTextID("Mxx-0005", MyDBConnect.KennungSpracheInput))
        dd_kmod.Items.Add(MyDBConnect.TextByTextID("Mxx-0006", MyDBConnect.KennungSpracheInput))
        dd_kmod.Items.Add(MyDBConnect.TextByTextID("Mxx-0007", MyDBConnect.KennungSpracheInput))
        dd_kmod.Items.Add(MyDBConnect.TextByTextID("Mxx-0008", MyDBConnect.KennungSpracheInput))


        btn_Save.Text = MyDBConnect.TextByTextID("Mxx-0009", MyDBConnect.KennungSpracheInput)
        btn_SaveAndQuit.Text = MyDBConnect.TextByTextID("Mxx-0010", MyDBConnect.KennungSpracheInput)
        btn_Cancel.Text = MyDBConnect.TextByTextID("Mxx-0011", MyDBConnect.KennungSpracheInput)

        ' Only the first GAMMA element under DATA is read. These boxes are filled before
        ' DEFINE_LokalHandler runs, so this fill does not reach TBoxTextChanged.
        Me.txt_GAMMA_Timber.Text = (From Elem In xmlDoc.<DATA>.<GAMMA>
                                    Select Elem).ElementAtOrDefault(0).<GAMMA_Timber>.Value
        Me.txt_GAMMA_Bending.Text = (From Elem In xmlDoc.<DATA>.<GAMMA>
                                    Select Elem).ElementAtOrDefault(0).<GAMMA_Bending>.Value
        Me.txt_GAMMA_Tension.Text = (From Elem In xmlDoc.<DATA>.<GAMMA>
                                    Select Elem).ElementAtOrDefault(0).<GAMMA_Tension>.Value
        Me.txt_GAMMA_EC3.Text = (From Elem In xmlDoc.<DATA>.<GAMMA>
                                    Select Elem).ElementAtOrDefault(0).<GAMMA_Steel>.Value


        ' Only controls reached from Me.Controls get handlers; DEFINE_LokalHandler descends into
        ' nested containers.
        For Each MyCurControl In Me.Controls
            DEFINE_LokalHandler(MyCurControl)
        Next


        ' Any Origin value other than "Code", including a missing one, selects manual mode.
        ' Setting the options raises CheckedChanged, which runs set_Origin and rewrites the file.
        If (From Elem In xmlDoc.<DATA>.<TimberCode>
           Select Elem).ElementAtOrDefault(0).<Origin>.Value = "Code" Then
            opt_OriginTimberCode.Checked = True
            opt_ManuelValues.Checked = False
        Else
            opt_OriginTimberCode.Checked = False
            opt_ManuelValues.Checked = True
        End If

        ' Ensures a material is selected. Assigning 0 raises SelectedIndexChanged only if the
        ' index actually changes.
        Me.dd_kmod.SelectedIndex = 0


    End Sub

    Private Sub dd_kmod_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles dd_kmod.SelectedIndexChanged
        Dim MyDD As ComboBox
        MyDD = DirectCast(sender, ComboBox)


        set_kmodList(MyDD.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Fills the grid for the material at combo position Index. The save prompt comes before
    ''' MemMatIndex is updated, so pending edits are saved to the material that was shown, not the
    ''' new one.
    ''' </summary>
    Private Sub set_kmodList(ByVal Index As Integer)
        Dim SearchList As System.Collections.Generic.IEnumerable(Of System.Xml.Linq.XElement)
        If kmod_Changed Then CheckToSave()

        ' IndexTabM1 is 1-based while the combo index is 0-based, so combo index 0 matches
        ' IndexTabM1 = 1. Elements whose IndexTabM1 or NKL are not integers make CInt throw.
        SearchList = From Elem In xmlDoc.<DATA>.<k_modDIN_SOLLAVO> _
                     Where CInt(Elem.<IndexTabM1>.Value) = Index + 1 _
                     Order By CInt(Elem.<NKL>.Value)

        ' NKL picks the grid row and LED_1..LED_5 pick the columns. For example, NKL=2, LED_3 goes
        ' to txt_23. Every NKL other than 1 or 2 goes to row 3, so a later such element overwrites
        ' an earlier one.
        For Each newElem In SearchList
            Select Case CInt(newElem.<NKL>.Value)
                Case 1

                    Me.txt_11.Text = newElem.<LED_1>.Value
                    Me.txt_12.Text = newElem.<LED_2>.Value
                    Me.txt_13.Text = newElem.<LED_3>.Value
                    Me.txt_14.Text = newElem.<LED_4>.Value
                    Me.txt_15.Text = newElem.<LED_5>.Value

                Case 2
                    Me.txt_21.Text = newElem.<LED_1>.Value
                    Me.txt_22.Text = newElem.<LED_2>.Value
                    Me.txt_23.Text = newElem.<LED_3>.Value
                    Me.txt_24.Text = newElem.<LED_4>.Value
                    Me.txt_25.Text = newElem.<LED_5>.Value
                Case Else
                    Me.txt_31.Text = newElem.<LED_1>.Value
                    Me.txt_32.Text = newElem.<LED_2>.Value
                    Me.txt_33.Text = newElem.<LED_3>.Value
                    Me.txt_34.Text = newElem.<LED_4>.Value
                    Me.txt_35.Text = newElem.<LED_5>.Value

            End Select
        Next

        ' Filling the boxes raises TextChanged and can set kmod_Changed, so the flag is cleared
        ' only after loading.
        MemMatIndex = Index
        kmod_Changed = False
    End Sub

    ''' <summary>
    ''' Writes the grid back into the XML elements of MemMatIndex, writes the four GAMMA values and
    ''' saves the file. It then clears both change flags.
    ''' </summary>
    Private Sub SaveContent()
        Dim CurDD As ComboBox
        Dim CurIndex As Integer
        Dim SearchList As System.Collections.Generic.IEnumerable(Of System.Xml.Linq.XElement)


        CurDD = Me.dd_kmod
        CurIndex = CurDD.SelectedIndex

        SearchList = From Elem In xmlDoc.<DATA>.<k_modDIN_SOLLAVO> _
                     Where CInt(Elem.<IndexTabM1>.Value) = MemMatIndex + 1 _
                     Order By CInt(Elem.<NKL>.Value)

        For Each newElem In SearchList
            Select Case CInt(newElem.<NKL>.Value)
                Case 1

                    newElem.<LED_1>.Value = Me.txt_11.Text
                    newElem.<LED_2>.Value = Me.txt_12.Text
                    newElem.<LED_3>.Value = Me.txt_13.Text
                    newElem.<LED_4>.Value = Me.txt_14.Text
                    newElem.<LED_5>.Value = Me.txt_15.Text

                Case 2
                    newElem.<LED_1>.Value = Me.txt_21.Text
                    newElem.<LED_2>.Value = Me.txt_22.Text
                    newElem.<LED_3>.Value = Me.txt_23.Text
                    newElem.<LED_4>.Value = Me.txt_24.Text
                    newElem.<LED_5>.Value = Me.txt_25.Text
                Case Else
                    newElem.<LED_1>.Value = Me.txt_31.Text
                    newElem.<LED_2>.Value = Me.txt_32.Text
                    newElem.<LED_3>.Value = Me.txt_33.Text
                    newElem.<LED_4>.Value = Me.txt_34.Text
                    newElem.<LED_5>.Value = Me.txt_35.Text

            End Select
        Next


        ' Assigning Value on an element sequence sets the first matching element, the same one
        ' Load reads.
        xmlDoc.<DATA>.<GAMMA>.<GAMMA_Timber>.Value = Me.txt_GAMMA_Timber.Text
        xmlDoc.<DATA>.<GAMMA>.<GAMMA_Bending>.Value = Me.txt_GAMMA_Bending.Text
        xmlDoc.<DATA>.<GAMMA>.<GAMMA_Tension>.Value = Me.txt_GAMMA_Tension.Text
        xmlDoc.<DATA>.<GAMMA>.<GAMMA_Steel>.Value = Me.txt_GAMMA_EC3.Text

        ' Saves the whole document, including any Origin value set earlier by set_Origin.
        xmlDoc.Save(MyDBConnect.MyCurPath & "k_modDIN.xml")

        kmod_Changed = False
        GAMMA_Changed = False
    End Sub

    ''' <summary>
    ''' Asks the user whether to save. Yes runs SaveContent, No discards nothing from the text
    ''' boxes. kmod_Changed ends up True either way, and set_kmodList clears it again after loading.
    ''' </summary>
    Private Sub CheckToSave()
        Dim myResult As MsgBoxResult

        myResult = MsgBox(MyDBConnect.TextByTextID("MSG1002_02", MyDBConnect.KennungSpracheInput), MsgBoxStyle.YesNo, MyDBConnect.TextByTextID("MSG1002_01", MyDBConnect.KennungSpracheInput))
        If myResult = MsgBoxResult.Yes Then SaveContent()
        kmod_Changed = True

    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, children before the control itself. It attaches the edit
    ''' handlers to every MyTextBox found. Calling it twice on the same control would attach each
    ''' handler twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim MyEleCont As Control
        If CurControl.Controls.Count <> 0 Then

            'Ist selber ein Container
            For Each MyEleCont In CurControl.Controls
                DEFINE_LokalHandler(MyEleCont)
            Next
        End If

        'Handler zuweisen
        If TypeOf CurControl Is MyControls.MyTextBox Then

            ' KeyPress is added with an explicit delegate; the other three events use AddressOf
            ' directly.
            Dim CurTextBox As MyControls.MyTextBox = DirectCast(CurControl, MyControls.MyTextBox)
            AddHandler CurTextBox.Enter, AddressOf TBoxEnter
            AddHandler CurTextBox.TextChanged, AddressOf TBoxTextChanged
            AddHandler CurTextBox.Leave, AddressOf TBoxLeave
            AddHandler CurTextBox.KeyPress, New KeyPressEventHandler(AddressOf TextBoxesKeySend)
        End If

    End Sub


    ''' <summary>
    ''' Turns a typed comma into a period at the caret or over the selection. This keeps the input
    ''' in the period-decimal form that IsSngNumeric accepts.
    ''' </summary>
    Public Sub TextBoxesKeySend(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim TextBox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)

        ' Handled suppresses the comma itself, so only the period is inserted.
        If e.KeyChar = "," Then
            e.Handled = True
            TextBox.SelectedText = "."
        End If
    End Sub
    Private Sub TBoxEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurTextBox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)
        With CurTextBox
            .SelectAll()
            .BackColor = Color.FromArgb(0, 255, 255)
        End With
        ' Captured after SelectAll so later TextChanged events compare against the text as it was
        ' on entry.
        MemContent = CurTextBox.Text
    End Sub
    ''' <summary>
    ''' Normalises the text on exit. A leading "." gets a "0" prefix, so ".5" becomes "0.5". A lone
    ''' "." becomes "0." because IsSngNumeric("") is True.
    ''' </summary>
    Private Sub TBoxLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyTBox As MyControls.MyTextBox

        MyTBox = DirectCast(sender, MyControls.MyTextBox)

        'Nachkommastellen immer auf 2 ergänzen
        If MyTBox.Text <> "" Then
            If MyTBox.Text.StartsWith(".") And Me.IsSngNumeric(MyTBox.Text.Substring(1, Len(MyTBox.Text) - 1)) Then
                MyTBox.Text = "0" + MyTBox.Text
            End If
        End If

        MyTBox.BackColor = Color.FromArgb(255, 255, 255)

        ' Val parses with a period decimal and stops at the first invalid character; an empty box
        ' gives 0. ToString(Format) follows the current culture, so any comma it produces is
        ' changed back to a period. Assigning Text here raises TextChanged, so a result that
        ' differs from the text at entry counts as an edit.
        MyTBox.Text = Val(MyTBox.Text).ToString(MyTBox.Format).Replace(",", ".")

    End Sub

    ''' <summary>
    ''' Validates the box and sets its ErrorNr: 0 for empty or in range, 1 for non-numeric, 2 above
    ''' maximum, 3 below minimum. It then sets the matching change flag.
    ''' </summary>
    Private Sub TBoxTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ChangeTextBox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)
        Dim fVal As Single
        With ChangeTextBox
            Const NoError As Integer = 0
            Const numError As Integer = 1
            Const maxError As Integer = 2
            Const minError As Integer = 3
            Dim ErrNumber As Integer
            If .Text = "" Then
                ErrNumber = NoError
            Else
                If IsSngNumeric(.Text) Then
                    fVal = SteuerelementeVerwalten.TextBoxVerwaltung.ValSng(.Text)
                    ErrNumber = NoError
                    ' MinDefInclude decides whether MinDef itself is allowed. For example, with
                    ' MinDef 0 and MinDefInclude False, "0" gives minError.
                    If .MinDefInclude Then
                        If fVal < .MinDef Then ErrNumber = minError
                    Else
                        If fVal <= .MinDef Then ErrNumber = minError
                    End If

                    ' The maximum check runs after the minimum check, so if both fail the result
                    ' is maxError.
                    If .MaxDefInclude Then
                        If fVal > .MaxDef Then ErrNumber = maxError
                    Else
                        If fVal >= .MaxDef Then ErrNumber = maxError
                    End If
                Else
                    ErrNumber = numError
                End If
            End If

            .ErrorNr = ErrNumber

            ' The GAMMA boxes are recognised by control name. Renaming them in the designer would
            ' make their edits set kmod_Changed instead.
            If (.Name = "txt_GAMMA_Timber" Or _
                .Name = "txt_GAMMA_Bending" Or _
                .Name = "txt_GAMMA_Tension" Or _
                .Name = "txt_GAMMA_EC3") Then
                ' Only a difference from MemContent counts, and the flag is only ever raised here,
                ' not cleared.
                If (MemContent <> .Text) And (Not GAMMA_Changed) Then
                    'Änderung an eienm der User-Values wurde durchgeführt
                    GAMMA_Changed = True
                End If
            Else
                If (MemContent <> .Text) And (Not kmod_Changed) Then
                    'Änderung an eienm der User-Values wurde durchgeführt
                    kmod_Changed = True
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Accepts digits, at most one ".", and a "+" or "-" only as the first character. For example,
    ''' "-1.25" and "+.5" pass, while "1,5", "1.2.3" and "1-2" fail. The empty string and a lone
    ''' sign also pass, because nothing fails the scan.
    ''' </summary>
    Public Function IsSngNumeric(ByVal CurText As String) As Boolean
        Dim i As Integer
        'Darf nur einen Punkt haben
        Dim ContainsDecimalSeparater As Boolean = False


        ' Mid is 1-based, so i = 1 is the first character, where a sign is allowed.
        For i = 1 To Len(CurText)
            Select Case Mid(CurText, i, 1)
                Case "."
                    If ContainsDecimalSeparater = True Then
                        Return False
                    Else
                        ContainsDecimalSeparater = True
                    End If

                Case "-", "+"
                    If i > 1 Then
                        Return False
                    End If
                Case Else
                    If Char.IsDigit(CChar(Mid(CurText, i, 1))) Then
                        'alles ok
                    Else
                        Return False
                    End If
            End Select

        Next

        Return True
    End Function

    ''' <summary>
    ''' Converts a string that passes IsSngNumeric to Single by adding the whole part and the
    ''' fraction separately. Any other input returns 0.
    ''' </summary>
    Public Function ValSng(ByVal CurText As String) As Single
        Dim PosInt, FirstNumber, LastNumber As String
        Dim PointIndex As Integer
        Dim BackValue As Single
        'if text is not in Sng format than return 0

        If ((Not IsSngNumeric(CurText))) Then Return 0

        'get position of decimal separator
        PointIndex = InStr(CurText, ".")

        'extract 1. number
        FirstNumber = "0"
        ' With no period the whole text is the integer part, and the fraction stays "0". For
        ' example, "12" gives 12 + 0/10 = 12. A period in first position leaves the whole part at
        ' "0".
        If PointIndex = 0 And IsNumeric(CurText) Then
            FirstNumber = CurText
        ElseIf PointIndex > 1 Then
            FirstNumber = Mid(CurText, 1, PointIndex - 1)
        End If
        If (IsNumeric(FirstNumber) = False) Then Return 0

        'extract 2. number
        LastNumber = "0"
        ' The fraction is the text after the period. For "7." nothing follows, so it stays "0" and
        ' the result is 7.
        If (PointIndex > 0 And Len(CurText) > PointIndex) Then
            LastNumber = Mid(CurText, PointIndex + 1, Len(CurText) - PointIndex)

        End If
        If (IsNumeric(LastNumber) = False) Then Return 0

        'Calculate Back Value
        BackValue = CSng(Val(FirstNumber) + Val(LastNumber) / 10 ^ Len(LastNumber))
        ' For negative input the whole part already carries the sign, so the fraction is
        ' subtracted. For example, "-2.25" gives -2 - 25/10^2 = -2.25, and "3.05" gives 3 + 5/100
        ' = 3.05.
        If CurText.StartsWith("-") Then BackValue = CSng(Val(FirstNumber) - Val(LastNumber) / 10 ^ Len(LastNumber))

        Return BackValue

    End Function

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        SaveContent()
    End Sub

    ''' <summary>
    ''' Close follows the save, so a failing save leaves the dialog open.
    ''' </summary>
    Private Sub btn_SaveAndQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveAndQuit.Click
        SaveContent()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Offers to save only when a flag is set. Otherwise unsaved edits are dropped with the dialog,
    ''' and the file keeps its last saved state.
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        If kmod_Changed Or GAMMA_Changed Then
            CheckToSave()
        End If
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Both option handlers run the same routine, which reads the current Checked state rather than
    ''' the sender.
    ''' </summary>
    Private Sub opt_OriginTimberCode_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles opt_OriginTimberCode.CheckedChanged
        set_Origin()
    End Sub

    Private Sub opt_ManuelValues_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles opt_ManuelValues.CheckedChanged
        set_Origin()
    End Sub


    ''' <summary>
    ''' In code mode, the grid and GAMMA groups are disabled and refilled from the in-memory XML.
    ''' The flags are cleared first so set_kmodList does not prompt. In manual mode the groups are
    ''' enabled. Either branch stores the mode as Origin and saves the file at once.
    ''' </summary>
    Private Sub set_Origin()
        If opt_OriginTimberCode.Checked = True Then
            Me.grp_kmod.Enabled = False
            Me.grp_GAMMA.Enabled = False
            kmod_Changed = False
            GAMMA_Changed = False

            ' Assigning the same index does not raise SelectedIndexChanged, so when index 0 is
            ' already selected the list is loaded directly.
            If Me.dd_kmod.SelectedIndex = 0 Then
                set_kmodList(0)
            Else
                Me.dd_kmod.SelectedIndex = 0
            End If

            '*** Read Gamma Values ********************************
            Me.txt_GAMMA_Timber.Text = (From Elem In xmlDoc.<DATA>.<GAMMA>
                                        Select Elem).ElementAtOrDefault(0).<GAMMA_Timber>.Value
            Me.txt_GAMMA_Bending.Text = (From Elem In xmlDoc.<DATA>.<GAMMA>
                                        Select Elem).ElementAtOrDefault(0).<GAMMA_Bending>.Value
            Me.txt_GAMMA_Tension.Text = (From Elem In xmlDoc.<DATA>.<GAMMA>
                                        Select Elem).ElementAtOrDefault(0).<GAMMA_Tension>.Value
            Me.txt_GAMMA_EC3.Text = (From Elem In xmlDoc.<DATA>.<GAMMA>
                                        Select Elem).ElementAtOrDefault(0).<GAMMA_Steel>.Value


            ' Only Origin and the reloaded values change here, and the in-memory document reflects
            ' the last save. This write also stores any other pending in-memory changes to the
            ' file.
            xmlDoc.<DATA>.<TimberCode>.<Origin>.Value = "Code"

            xmlDoc.Save(MyDBConnect.MyCurPath & "k_modDIN.xml")

        Else
            ' Manual mode leaves the displayed values and flags as they are; only editing is
            ' enabled.
            Me.grp_kmod.Enabled = True
            Me.grp_GAMMA.Enabled = True

            xmlDoc.<DATA>.<TimberCode>.<Origin>.Value = "Manuel"

            xmlDoc.Save(MyDBConnect.MyCurPath & "k_modDIN.xml")
        End If

    End Sub
End Class

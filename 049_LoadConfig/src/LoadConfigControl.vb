' Edits a list of load rows as a scrollable table of LoadControl rows and keeps it in step with a
' text form, in which each row is a "##"-separated string of 13 fields and rows are joined by
' "§§". InitializeControl must run first, after DBCom is set. It loads captions, tooltips and an
' error list from the database, sets the default load type and creates the first rows; until then
' the row and value properties return "" and ignore writes. MyTabLoadRows holds the rows from
' index 1, each row's ID equals its index, and _MyCurRow names the marked row that the buttons and
' both context menus act on. Deletes, moves, cell edits, check box changes and menu choices end in
' SetMyValueString, which writes the whole text into the attached text box.
Imports LoadCombi
Imports AllgemeineRoutinen.AllgemeineRoutinenClass

Public Class LoadConfigControl

    Private ParentEchoOn As Boolean = True  'Freigabe für ValueChanged - Eventauslösung, wenn Wert durch Funktion geändert wurde und nicht durch User

    Public Delegate Sub MyBtnSourceSelectEventHandler(ByVal CurLoadConfigControl As LoadConfigControl)
    Public Event MyBtnSourceSelect As MyBtnSourceSelectEventHandler

    ''' <summary>
    ''' Exposes ParentEchoOn, which SetMyValueString sets False while it writes the text box, so a
    ''' handler of that box can tell a write made here (False) from a user edit (True).
    ''' </summary>
    Public Property MyEchoOn() As Boolean
        Get
            MyEchoOn = ParentEchoOn
        End Get
        Set(ByVal Value As Boolean)
            ParentEchoOn = Value
        End Set
    End Property

    ''' <summary>
    ''' Target of the text form; while it is Nothing, SetMyValueString writes nowhere.
    ''' </summary>
    Dim MyDataTextBox As MyControls.MyTextBox
    Public WriteOnly Property SetMyDataTextBox() As MyControls.MyTextBox
        Set(ByVal Value As MyControls.MyTextBox)
            MyDataTextBox = Value
        End Set
    End Property

    ''' <summary>
    ''' Load type of new rows; MyDefaultRowString is the row string AddNewLine writes into a row
    ''' created without text.
    ''' </summary>
    Dim MyGlobalLoadTyp As Integer = 11
    ''' <summary>
    ''' Splits on "##" into 13 fields: type 11, not locked, list ID 201, group 1, single edit 1,
    ''' seven empty cells for T(0) to T(6), and "1.00" for T(7).
    ''' </summary>
    Dim MyDefaultRowString As String = MyGlobalLoadTyp & "##0##201##1##1################1.00"
    Public Property Edit_MyGlobalLoadTyp() As Integer
        Get
            Edit_MyGlobalLoadTyp = MyGlobalLoadTyp
        End Get
        Set(ByVal Value As Integer)
            MyGlobalLoadTyp = Value
            ' Only 11, 21 and 31 set a default row of their own; any other value, listed or not,
            ' keeps the default row of the type set before.
            Select Case MyGlobalLoadTyp
                Case 11
                    MyDefaultRowString = "11##0##201##1##1################1.00"
                Case 12

                Case 13

                Case 21
                    MyDefaultRowString = "21##0##201##1##1################1.00"
                Case 22

                Case 23

                Case 31
                    MyDefaultRowString = "31##0##201##1##1################1.00"
                Case 32

                Case 33

                Case 34

                Case 35

                Case 36

                Case 37

                Case 38

                Case 39

                Case 40

                Case 41

                Case 42

            End Select
        End Set
    End Property

    ''' <summary>
    ''' Default property: Me(n) reads or writes row n as its text form. The fields in order are
    ''' LoadTyp, EditLocked as 1/0, KLED_ListID, GrpID, SingleEdit as 1/0, then T(0) to T(7).
    ''' </summary>
    Default Public Property MyRowString(ByVal CurLineNr As Integer) As String
        Get
            Dim MyVal As String
            Dim MyCounter As Integer

            If Not InitialisationDone Then
                Return ""
            End If

            ' Index 0 never holds a row, so 0 and below give an empty string.
            If CurLineNr > 0 Then
                'KLED_ListID, KLED_ListText, KLED_ID, KLED_Text
                'GrpID, GrpText
                'T(0 - 7)

                MyVal = MyTabLoadRows(CurLineNr).LoadTyp & "##"
                If MyTabLoadRows(CurLineNr).EditLocked = True Then
                    MyVal = MyVal & "1" & "##"
                Else
                    MyVal = MyVal & "0" & "##"
                End If
                MyVal = MyVal & MyTabLoadRows(CurLineNr).KLED_ListID & "##" & _
                                MyTabLoadRows(CurLineNr).GrpID & "##"
                If MyTabLoadRows(CurLineNr).SingleEdit = True Then
                    MyVal = MyVal & "1" & "##"
                Else
                    MyVal = MyVal & "0" & "##"
                End If
                ' T(0) to T(6) are each followed by the separator and T(7) ends the string, which
                ' gives the 13 fields the setter reads as indexes 0 to 12.
                For MyCounter = 0 To 6
                    MyVal = MyVal & MyTabLoadRows(CurLineNr).T(MyCounter) & "##"
                Next
                MyVal = MyVal & MyTabLoadRows(CurLineNr).T(7)

                Return MyVal
            Else
                Return ""
            End If
        End Get
        Set(ByVal Value As String)
            Dim MyValString() As String
            Dim z1 As Integer
            Dim MyLoadControl As LoadControl

            If Not InitialisationDone Then
                Exit Property
            End If

            ' The index must lie within 1 to MyRowsCounter; an empty Value leaves the row as it
            ' is.
            MyLoadControl = MyTabLoadRows(CurLineNr)
            If IsNothing(MyLoadControl) Or Value = "" Then
                Exit Property
            End If

            ' At least 13 fields are needed, as the steps below read MyValString(0) to
            ' MyValString(12).
            MyValString = Split(Value, "##")

            'Laststruktur-Element Nr.i
            MyLoadControl.LoadTyp = CInt(MyValString(0))

            ' Val turns any text into a number, so any nonzero value locks the row and an empty or
            ' non-numeric field unlocks it.
            If Val(MyValString(1)) = 0 Then
                MyLoadControl.EditLocked = False
            Else
                MyLoadControl.EditLocked = True
            End If

            ' Field 2 is the KLED list ID and field 3 the group ID; the text form holds no KLED_ID
            ' or texts, so the setter takes them only from these two context menu calls, which
            ' receive the row's fields.
            MyContextMenu_KLED.ExternSelectionKLED_byListID(CInt(Val(MyValString(2))), MyLoadControl.KLED_ID, MyLoadControl.KLED_Text, MyLoadControl.KLED_ListID, MyLoadControl.KLED_ListText, MyLoadControl.GrpID, MyLoadControl.GrpText)

            MyContextMenuGrp.ExternSelectionGrp(CInt(Val(MyValString(3))), MyLoadControl.GrpID, MyLoadControl.GrpText)

            If Val(MyValString(4)) = 0 Then
                MyLoadControl.SingleEdit = False
            Else
                MyLoadControl.SingleEdit = True
            End If

            MyLoadControl.T(0) = MyValString(5)
            For z1 = 1 To 6
                ' Character z1 of _MyStaticSystem flags span z1: "1" keeps the stored value and
                ' any other digit blanks the span. For example, "110000" keeps T(1) and T(2). The
                ' character is converted to a number for the comparison, so positions 1 to 6 must
                ' hold digits. T(0) and T(7) are always taken. Above 20 (trapezoid and point loads)
                ' the cells hold the load's data, not spans, and LoadControl ignores the string, so
                ' all six are taken.
                If Mid(_MyStaticSystem, z1, 1) = 1 Or MyLoadControl.LoadTyp > 20 Then
                    MyLoadControl.T(z1) = MyValString(5 + z1)
                Else
                    MyLoadControl.T(z1) = ""
                End If
            Next

            MyLoadControl.T(7) = MyValString(12)
        End Set
    End Property

    ''' <summary>
    ''' Text form of the whole table: the row strings of rows 1 to MyRowsCounter joined by "§§". Two
    ''' rows give "row1§§row2"; an empty table gives "".
    ''' </summary>
    Public Property MyValueString() As String
        Get
            Dim MyVar As String
            Dim MyC As Integer

            If Not InitialisationDone Then
                Return ""
            End If
            MyVar = ""

            For MyC = 1 To UBound(MyTabLoadRows)
                If MyVar = "" Then
                    MyVar = MyRowString(MyC)
                Else
                    MyVar = MyVar & "§§" & MyRowString(MyC)
                End If
            Next
            Return MyVar
        End Get
        Set(ByVal Value As String)
            ' Rebuilds the table from the text form: one row per "§§"-separated row string. A
            ' text without a row (no "##", as "" or "0") leaves the table without rows.
            If Not InitialisationDone Then Exit Property
            ' Each element becomes one row, so "a§§b" gives rows 1 and 2.
            Dim Zeilen() As String = Split(Value, "§§")
            For CurIndex As Integer = 1 To UBound(MyTabLoadRows)
                ' The old rows leave the panel as well, since DelCurLine rebuilds the table from
                ' the panel's LoadControls and would otherwise pick them up.
                ScrollPanel.Controls.Remove(MyTabLoadRows(CurIndex))
            Next
            ReDim MyTabLoadRows(0)
            _MyCurRow = 0
            ScrollPanel.Height = 0
            If InStr(Value, "##") = 0 Then Exit Property
            For CurIndex As Integer = 1 To Zeilen.Length
                AddNewLine(CurIndex, Zeilen(CurIndex - 1))
            Next
            ' Row 1 becomes current and marked, then the new text goes to the text box with the
            ' echo flag down.
            _MyCurRow = 1
            MyTabLoadRows(_MyCurRow).SetMarked(True)
            SetMyValueString()
        End Set
    End Property

    Dim _AllowSourceSelect As Boolean = False
    ''' <summary>
    ''' Also enables or disables btn_SourceSelect to match.
    ''' </summary>
    Public Property AllowSourceSelect() As Boolean
        Get
            AllowSourceSelect = _AllowSourceSelect
        End Get
        Set(ByVal Value As Boolean)
            _AllowSourceSelect = Value
            btn_SourceSelect.Enabled = _AllowSourceSelect
        End Set
    End Property

    Dim _DBCom As MyDBCom.DBManagement
    ''' <summary>
    ''' Must be set before InitializeControl, which reads texts, menus and the error list through
    ''' it.
    ''' </summary>
    Public Property DBCom() As MyDBCom.DBManagement
        Get
            DBCom = _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBManagement)
            _DBCom = Value
        End Set
    End Property

    ''' <summary>
    ''' Index of the marked row in MyTabLoadRows; 0 means no row is current, as after MyValueString
    ''' is given a text without rows.
    ''' </summary>
    Dim _MyCurRow As Integer
    Public ReadOnly Property MyCurRow() As Integer
        Get
            MyCurRow = _MyCurRow
        End Get
    End Property

    ''' <summary>
    ''' Rows by 1-based index; element 0 never holds a row. Each row's ID equals its index, which
    ''' LineSelect, DelCurLine and MoveLine keep and rely on.
    ''' </summary>
    Dim MyTabLoadRows(0) As LoadControl
    Public ReadOnly Property getMyTabLoadRows(ByVal CurIndex As Integer) As LoadControl
        Get
            getMyTabLoadRows = MyTabLoadRows(CurIndex)
        End Get
    End Property

    ''' <summary>
    ''' UBound is the row count because index 0 is unused: rows 1 to 5 give UBound 5.
    ''' </summary>
    Dim _MyRowsCounter As Integer
    Public ReadOnly Property MyRowsCounter() As Integer
        Get
            _MyRowsCounter = UBound(MyTabLoadRows)
            MyRowsCounter = _MyRowsCounter
        End Get
    End Property

    ''' <summary>
    ''' Passed to every existing row on write and to each new row in AddNewLine.
    ''' </summary>
    Dim _MyMaxL As Single = 1
    Public Property MyMaxL() As Single
        Get
            MyMaxL = _MyMaxL
        End Get
        Set(ByVal Value As Single)
            Dim CurIndex As Integer

            _MyMaxL = Value

            For CurIndex = 1 To UBound(MyTabLoadRows)
                MyTabLoadRows(CurIndex).MyMaxL = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Span mask that the row-string setter applies to T(1) to T(6), also given to each row as
    ''' MySystemTabCell. Changing it leaves cells already stored as they are; it acts on row strings
    ''' written afterwards.
    ''' </summary>
    Dim _MyStaticSystem As String
    Public WriteOnly Property MyStaticSystem() As String
        Set(ByVal Value As String)
            Dim CurIndex As Integer
            _MyStaticSystem = Value
            For CurIndex = 1 To UBound(MyTabLoadRows)
                MyTabLoadRows(CurIndex).MySystemTabCell = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Takes up to seven "|"-separated tooltips in the order source select, line up, add before,
    ''' add after, remove, clear, line down; a shorter list leaves the remaining buttons' tooltips
    ''' as they were.
    ''' </summary>
    Dim _ToolTipList As String
    Public WriteOnly Property ToolTipList() As String
        Set(ByVal Value As String)
            Dim MyVar() As String

            MyVar = Split(Value, "|")
            _ToolTipList = Value
            MyToolTip.SetToolTip(btn_SourceSelect, MyVar(0))
            If UBound(MyVar) > 0 Then MyToolTip.SetToolTip(btn_LineUp, MyVar(1))
            If UBound(MyVar) > 1 Then MyToolTip.SetToolTip(btn_LineAddBefor, MyVar(2))
            If UBound(MyVar) > 2 Then MyToolTip.SetToolTip(btn_LineAddAfter, MyVar(3))
            If UBound(MyVar) > 3 Then MyToolTip.SetToolTip(btn_LineRemove, MyVar(4))
            If UBound(MyVar) > 4 Then MyToolTip.SetToolTip(btn_TabClear, MyVar(5))
            If UBound(MyVar) > 5 Then MyToolTip.SetToolTip(btn_LineDown, MyVar(6))
        End Set
    End Property

    ''' <summary>
    ''' Set near the end of InitializeControl; until then MyRowString and MyValueString return ""
    ''' and ignore writes.
    ''' </summary>
    Private InitialisationDone As Boolean = False
    ''' <summary>
    ''' Built by InitializeControl as "|" before each text, for example "|A|B|C" for three texts,
    ''' and given to every new row.
    ''' </summary>
    Private MyErrorList As String

    Public Structure MyVarKLED_Properties
        Dim MenuItemKey As String
        Dim KLED_ListID As Integer
        Dim KLED_ListText As String
        Dim KLED_ID As Integer
        Dim KLED_Text As String
        Dim MyMenuItem As MenuItem
    End Structure
    Dim MyKLED_Properties() As MyVarKLED_Properties
    Dim CurLoadControl As LoadControl

    Private Sub LoadConfigControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Prepares the control once DBCom is set. It sets up both context menus, loads captions and
    ''' tooltips in DBCom's input language, sets the default load type, stores the span mask and
    ''' creates NrOfLines default rows. NrOfLines must be at least 1, because row 1 is marked at the
    ''' end.
    ''' </summary>
    Public Sub InitializeControl(ByVal NrOfLines As Integer, _
                            ByVal CurDefaultLoadTyp As Integer, _
                            ByVal CurStaticSystem As String)
        Dim CurIndex As Integer
        Dim CurLanguageKZ As String
        Dim MyDataTable As DataTable

        CurLanguageKZ = DBCom.KennungSpracheInput

        MyContextMenu_KLED.DBCom = DBCom
        MyContextMenu_KLED.InitialisizeEinwirkungen()
        MyContextMenuGrp.InitialisizeGroups(DBCom.DB_MainSystem.ConnectionString, CurLanguageKZ)

        lab_headline101.Text = DBCom.TextByTextID("LCC_lab101a", CurLanguageKZ)
        lab_headline102.Text = DBCom.TextByTextID("LCC_lab102a", CurLanguageKZ)
        lab_headline103.Text = DBCom.TextByTextID("LCC_lab103a", CurLanguageKZ)
        lab_headline104.Text = DBCom.TextByTextID("LCC_lab104a", CurLanguageKZ)
        lab_headline106.Text = DBCom.TextByTextID("LCC_lab106a", CurLanguageKZ)

        ' Set before any row exists, so the rows created below get this type's default row.
        Edit_MyGlobalLoadTyp = CurDefaultLoadTyp

        ' Only types 11, 21 and 31 get column captions; any other type leaves the load-specific
        ' headings blank.
        Select Case CurDefaultLoadTyp
            Case 11 'Feldmoment Plattenfeld (11)
                lab_headline105.Text = DBCom.TextByTextID("LCC_lab105a", CurLanguageKZ)
                lab_headline111.Text = DBCom.TextByTextID("LCC_lab111a", CurLanguageKZ)
                lab_headline112.Text = DBCom.TextByTextID("LCC_lab112a", CurLanguageKZ)
                lab_headline113.Text = DBCom.TextByTextID("LCC_lab113a", CurLanguageKZ)
                lab_headline114.Text = DBCom.TextByTextID("LCC_lab114a", CurLanguageKZ)
                lab_headline115.Text = DBCom.TextByTextID("LCC_lab115a", CurLanguageKZ)
                lab_headline116.Text = DBCom.TextByTextID("LCC_lab116a", CurLanguageKZ)
            Case 21
                lab_headline105.Text = DBCom.TextByTextID("LCC_lab105b", CurLanguageKZ)
                lab_headline111.Text = DBCom.TextByTextID("LCC_lab111b", CurLanguageKZ)
                lab_headline112.Text = DBCom.TextByTextID("LCC_lab112b", CurLanguageKZ)
                lab_headline113.Text = DBCom.TextByTextID("LCC_lab113b", CurLanguageKZ)
                lab_headline114.Text = DBCom.TextByTextID("LCC_lab114b", CurLanguageKZ)
                lab_headline115.Text = DBCom.TextByTextID("LCC_lab115b", CurLanguageKZ)
                lab_headline116.Text = ""
            Case 31
                lab_headline105.Text = DBCom.TextByTextID("LCC_lab105b", CurLanguageKZ)
                lab_headline111.Text = DBCom.TextByTextID("LCC_lab111b", CurLanguageKZ)
                lab_headline112.Text = DBCom.TextByTextID("LCC_lab112c", CurLanguageKZ)
                lab_headline113.Text = DBCom.TextByTextID("LCC_lab114b", CurLanguageKZ)
                lab_headline114.Text = ""
                lab_headline115.Text = ""
                lab_headline116.Text = ""
            Case Else
                lab_headline105.Text = ""
                lab_headline111.Text = ""
                lab_headline112.Text = ""
                lab_headline113.Text = ""
                lab_headline114.Text = ""
                lab_headline115.Text = ""
                lab_headline116.Text = ""
        End Select

        MyToolTip.SetToolTip(btn_SourceSelect, DBCom.TextByTextID("LoadConfig01", CurLanguageKZ))
        MyToolTip.SetToolTip(btn_LineUp, DBCom.TextByTextID("LoadConfig02", CurLanguageKZ))
        MyToolTip.SetToolTip(btn_LineAddBefor, DBCom.TextByTextID("LoadConfig03", CurLanguageKZ))
        MyToolTip.SetToolTip(btn_LineAddAfter, DBCom.TextByTextID("LoadConfig04", CurLanguageKZ))
        MyToolTip.SetToolTip(btn_LineRemove, DBCom.TextByTextID("LoadConfig05", CurLanguageKZ))
        MyToolTip.SetToolTip(btn_TabClear, DBCom.TextByTextID("LoadConfig06", CurLanguageKZ))
        MyToolTip.SetToolTip(btn_LineDown, DBCom.TextByTextID("LoadConfig07", CurLanguageKZ))

        'Load Error List
        MyDataTable = DBCom.getDataTableFromDB("SELECT " & CurLanguageKZ & " FROM Tab_ErrProvider WHERE TextIndex<=3 ORDER BY TextIndex;", DBCom.DB_MainSystem)
        ' Appends "|" and the text of the language column for each row, in TextIndex order.
        For CurIndex = 1 To MyDataTable.Rows.Count
            MyErrorList = MyErrorList & "|" & MyDataTable.Rows(CurIndex - 1).Item(CurLanguageKZ)
        Next


        ' The mask is stored and InitialisationDone raised before the rows are added, because
        ' AddNewLine fills each row through MyRowString, which ignores writes until then.
        _MyStaticSystem = CurStaticSystem
        InitialisationDone = True

        For CurIndex = 1 To NrOfLines
            AddNewLine(CurIndex, "")
        Next
        _MyCurRow = 1
        MyTabLoadRows(_MyCurRow).SetMarked(True)
    End Sub

    Private Sub V_Scroll_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles V_Scroll.Scroll
        ' Each scroll step moves the panel up by one 25 px row: at Value - Minimum = 4 the panel
        ' top is -100, so row 5 sits at the top.
        ScrollPanel.Top = -(V_Scroll.Value - V_Scroll.Minimum) * 25
    End Sub

    Private Sub V_Scroll_ValueChanged(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles V_Scroll.ValueChanged
        ' Same mapping as the Scroll handler, so the panel follows value changes from any source.
        ScrollPanel.Top = -(V_Scroll.Value - V_Scroll.Minimum) * 25
    End Sub

    ''' <summary>
    ''' Writes the whole table text into MyDataTextBox, with ParentEchoOn False during the write and
    ''' True again after it.
    ''' </summary>
    Private Sub SetMyValueString()
        If IsNothing(MyDataTextBox) Then Exit Sub

        ParentEchoOn = False
        MyDataTextBox.Text = MyValueString
        ParentEchoOn = True
    End Sub

    ''' <summary>
    ''' Handles each row's focus event: the old row loses its mark, and the focused row, found by
    ''' its ID, becomes current.
    ''' </summary>
    Private Sub LineSelect(ByVal CurLoadConrol As LoadControl)
        If _MyCurRow > 0 Then
            MyTabLoadRows(_MyCurRow).SetMarked(False)
        End If
        _MyCurRow = CurLoadConrol.ID
        MyTabLoadRows(_MyCurRow).SetMarked(True)
    End Sub

    ''' <summary>
    ''' Inserts a new row at LineNr (1-based); rows from LineNr on move down one index and 25 px.
    ''' An empty RowString gives the default row of the current load type. A row is 25 px high,
    ''' its cells' height: the designer's 43 px would lay each row over the buttons of the next.
    ''' </summary>
    Private Sub AddNewLine(ByVal LineNr As Integer, ByVal RowString As String)
        Dim MyLoadControl As New LoadControl
        ' M1 is the new row count and the new highest index.
        Dim M1 As Integer = UBound(MyTabLoadRows) + 1

        ReDim Preserve MyTabLoadRows(M1)
        ' Runs from the end down, so each row moves into a slot already vacated; with LineNr = M1
        ' the loop does not run and the row is appended. Inserting at 2 into 3 rows moves row 3 to
        ' 4 and row 2 to 3.
        For CurIndex As Integer = M1 To LineNr + 1 Step -1
            MyTabLoadRows(CurIndex) = MyTabLoadRows(CurIndex - 1)
            MyTabLoadRows(CurIndex).ID = CurIndex
            MyTabLoadRows(CurIndex).Top = (CurIndex - 1) * 25
            ' Highlight is recomputed from the new index, so the IsZahlGerade pattern holds after
            ' the shift.
            MyTabLoadRows(CurIndex).Highlight = IsZahlGerade(CurIndex)
        Next
        MyTabLoadRows(LineNr) = MyLoadControl
        With MyLoadControl
            .ID = LineNr
            .Top = (LineNr - 1) * 25
            .Left = 0
            .Height = 25
            .Highlight = IsZahlGerade(LineNr)
            .MyErrList = MyErrorList
            .MyMaxL = _MyMaxL
            .MySystemTabCell = _MyStaticSystem
        End With
        AddHandler MyLoadControl.MyBtnKLED, AddressOf BtnKLED
        AddHandler MyLoadControl.MyBtnGrp, AddressOf BtnGrp
        AddHandler MyLoadControl.MyCeckBoxValueChanged, AddressOf CheckBoxValueChanged
        ' Any cell edit rewrites the whole text.
        AddHandler MyLoadControl.MyCellValueChanged, Sub(CurCell) SetMyValueString()
        AddHandler MyLoadControl.MyLoadControlGotFocus, AddressOf LineSelect
        ScrollPanel.Controls.Add(MyLoadControl)
        ScrollPanel.Height = M1 * 25
        ' With 10 rows the scroll maximum is 7; it never drops below 1.
        V_Scroll.Maximum = Math.Max(1, M1 - 3)
        ' Runs last, once the row sits in the array at LineNr, because the setter looks the row up
        ' there.
        MyRowString(LineNr) = IIf(RowString = "", MyDefaultRowString, RowString)
    End Sub

    ''' <summary>
    ''' Removes row LineNr and closes the gap; the last remaining row is never removed.
    ''' </summary>
    Private Sub DelCurLine(ByVal LineNr As Integer)
        Dim MyTabLoadRowDel As LoadControl
        Dim MyCurControl As Control
        Dim MyLoadControl As LoadControl
        Dim M1 As Integer

        M1 = UBound(MyTabLoadRows)
        If M1 = 1 Then Exit Sub
        ' ReDim without Preserve empties the array; the loop refills it from the panel's
        ' LoadControls by their IDs, so each row there must carry its current index.
        ReDim MyTabLoadRows(M1 - 1)

        For Each MyCurControl In ScrollPanel.Controls
            If TypeOf MyCurControl Is LoadControl Then
                MyLoadControl = MyCurControl
                ' Rows before the gap keep their index; rows after it move down one, with Top and
                ' Highlight set for the new index. Deleting row 2 of 4 makes row 3 into 2 and row
                ' 4 into 3.
                If MyLoadControl.ID < LineNr Then
                    MyTabLoadRows(MyLoadControl.ID) = MyLoadControl
                ElseIf MyLoadControl.ID = LineNr Then
                    MyTabLoadRowDel = MyLoadControl
                Else
                    MyLoadControl.ID = MyLoadControl.ID - 1
                    MyLoadControl.Top = (MyLoadControl.ID - 1) * 25
                    If IsZahlGerade(MyLoadControl.ID) Then
                        MyLoadControl.Highlight = True
                    Else
                        MyLoadControl.Highlight = False
                    End If
                    MyTabLoadRows(MyLoadControl.ID) = MyLoadControl
                End If
            End If
        Next

        ' The deleted row leaves the panel and is disposed, if it was found.
        ScrollPanel.Controls.Remove(MyTabLoadRowDel)
        If Not IsNothing(MyTabLoadRowDel) Then MyTabLoadRowDel.Dispose()

        ' Deleting the last row moves the cursor to the new last row; otherwise the same index now
        ' names the row that followed.
        If LineNr = M1 Then
            _MyCurRow = _MyCurRow - 1
        End If
        SetMyValueString()
    End Sub

    ''' <summary>
    ''' Swaps the current row with the one Delta places away and moves the cursor along, so the mark
    ''' stays on the moved row. A target outside 1 to MyRowsCounter does nothing. From row 3 with
    ''' Delta -1, rows 2 and 3 trade index, Top and Highlight, and the cursor becomes 2.
    ''' </summary>
    Private Sub MoveLine(ByVal Delta As Integer)
        Dim MyTabLoadRow As LoadControl
        Dim M1 As Integer

        M1 = UBound(MyTabLoadRows)
        If (_MyCurRow + Delta) < 1 Or _
           (_MyCurRow + Delta) > M1 Then Exit Sub
        MyTabLoadRow = MyTabLoadRows(_MyCurRow)
        MyTabLoadRows(_MyCurRow) = MyTabLoadRows(_MyCurRow + Delta)
        With MyTabLoadRows(_MyCurRow)
            .Top = (_MyCurRow - 1) * 25
            .ID = _MyCurRow
            If IsZahlGerade(_MyCurRow) Then
                .Highlight = True
            Else
                .Highlight = False
            End If
        End With
        MyTabLoadRows(_MyCurRow + Delta) = MyTabLoadRow
        With MyTabLoadRows(_MyCurRow + Delta)
            .Top = (_MyCurRow + Delta - 1) * 25
            .ID = _MyCurRow + Delta
            If IsZahlGerade(_MyCurRow + Delta) Then
                .Highlight = True
            Else
                .Highlight = False
            End If
        End With
        _MyCurRow = _MyCurRow + Delta
        SetMyValueString()
    End Sub

    Private Sub btn_LineAddBefor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LineAddBefor.Click
        ' The row is unmarked before the insert because afterwards the same index addresses the
        ' new row. An empty table takes its first row.
        If _MyCurRow > 0 Then MyTabLoadRows(_MyCurRow).SetMarked(False) Else _MyCurRow = 1
        AddNewLine(_MyCurRow, "")
        MyTabLoadRows(_MyCurRow).MyLoadControlSetFocus()
        MyTabLoadRows(_MyCurRow).SetMarked(True)
    End Sub

    Private Sub btn_LineAddAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LineAddAfter.Click
        ' The new row goes right after the current one and is appended after the last row; in an
        ' empty table the cursor goes from 0 to 1.
        If _MyCurRow > 0 Then MyTabLoadRows(_MyCurRow).SetMarked(False)
        _MyCurRow = _MyCurRow + 1
        AddNewLine(_MyCurRow, "")
        MyTabLoadRows(_MyCurRow).SetMarked(True)
        MyTabLoadRows(_MyCurRow).MyLoadControlSetFocus()
    End Sub

    Private Sub btn_LineRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LineRemove.Click
        ' An empty table has no row to remove, move or clear.
        If _MyCurRow = 0 Then Exit Sub
        ' DelCurLine leaves the cursor on the row that took the deleted one's place, or on the new
        ' last row; with one row left nothing is deleted and that row stays marked.
        DelCurLine(_MyCurRow)
        MyTabLoadRows(_MyCurRow).SetMarked(True)
    End Sub

    Private Sub btn_LineUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LineUp.Click
        If _MyCurRow = 0 Then Exit Sub
        MoveLine(-1)
        ' Focus goes into the moved row, which the cursor now names.
        MyTabLoadRows(_MyCurRow).SetFocusIntoCurCuntrol()
    End Sub

    Private Sub btn_LineDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_LineDown.Click
        If _MyCurRow = 0 Then Exit Sub
        MoveLine(1)
        MyTabLoadRows(_MyCurRow).SetFocusIntoCurCuntrol()
    End Sub

    ''' <summary>
    ''' Leaves one default row: a new one is put in at index 1, then every row below it is deleted
    ''' from the end, so no row shifts during the loop. Three rows become four, then rows 4, 3 and 2
    ''' go.
    ''' </summary>
    Private Sub btn_TabClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TabClear.Click
        Dim CurIndex As Integer

        If _MyCurRow = 0 Then Exit Sub
        'Füge Leerzeile in Tabelle ein
        _MyCurRow = 1
        MyTabLoadRows(_MyCurRow).SetMarked(False)
        AddNewLine(_MyCurRow, "")
        MyTabLoadRows(_MyCurRow).MyLoadControlSetFocus()
        MyTabLoadRows(_MyCurRow).SetMarked(True)

        'Lösche alle Tabellenzeilen
        For CurIndex = UBound(MyTabLoadRows) To 2 Step -1
            DelCurLine(CurIndex)
        Next

        ' Set again because DelCurLine lowers the cursor each time it deletes the last row.
        _MyCurRow = 1
        MyTabLoadRows(_MyCurRow).SetMarked(True)
        MyTabLoadRows(_MyCurRow).MyLoadControlSetFocus()
    End Sub

    Private Sub btn_SourceSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SourceSelect.Click

    End Sub

    ''' <summary>
    ''' Handles each row's check box event; any change rewrites the text.
    ''' </summary>
    Public Sub CheckBoxValueChanged(ByVal CurLoadControl As LoadControl)
        SetMyValueString()
    End Sub

    ''' <summary>
    ''' Opens the KLED menu on the row that raised the event, xPos pixels from its left edge at its
    ''' top.
    ''' </summary>
    Public Sub BtnKLED(ByVal CurLoadControl As LoadControl, ByVal xPos As Integer)
        MyContextMenu_KLED.ContextMenu.Show(CurLoadControl, New Point(xPos, 0))
    End Sub

    ''' <summary>
    ''' Writes the chosen KLED entry and its group into the row at _MyCurRow, the row last marked,
    ''' then rewrites the text.
    ''' </summary>
    Private Sub MyContextMenu_KLED_MyValueChanged(ByVal CurKLED_ID As Integer, _
                 ByVal CurKLED_Text As String, _
                 ByVal CurKLED_ListID As Integer, _
                 ByVal CurKLED_ListText As String, _
                 ByVal CurGrp_ID As Integer, _
                 ByVal CurGrp_Text As String) Handles MyContextMenu_KLED.MyValueChanged
        MyTabLoadRows(_MyCurRow).KLED_ID = CurKLED_ID
        MyTabLoadRows(_MyCurRow).KLED_Text = CurKLED_Text
        MyTabLoadRows(_MyCurRow).KLED_ListID = CurKLED_ListID
        MyTabLoadRows(_MyCurRow).KLED_ListText = CurKLED_ListText
        MyTabLoadRows(_MyCurRow).GrpID = CurGrp_ID
        MyTabLoadRows(_MyCurRow).GrpText = CurGrp_Text

        SetMyValueString()
    End Sub

    ''' <summary>
    ''' Opens the group menu the same way BtnKLED opens the KLED menu.
    ''' </summary>
    Public Sub BtnGrp(ByVal CurLoadControl As LoadControl, ByVal xPos As Integer)
        MyContextMenuGrp.ContextMenu.Show(CurLoadControl, New Point(xPos, 0))
    End Sub

    ''' <summary>
    ''' Changes only the group of the row at _MyCurRow; its KLED fields stay.
    ''' </summary>
    Private Sub MyContextMenuGrp_MyValueChanged(ByVal MyGrpID As Integer, ByVal MyGrpText As String) Handles MyContextMenuGrp.MyValueChanged
        MyTabLoadRows(_MyCurRow).GrpID = MyGrpID
        MyTabLoadRows(_MyCurRow).GrpText = MyGrpText

        SetMyValueString()
    End Sub

    ''' <summary>
    ''' Moves the mark to CurLoadControl. Unlike LineSelect it unmarks without a check, so _MyCurRow
    ''' must name an existing row.
    ''' </summary>
    Private Sub FocusChangingControl(ByVal CurLoadControl As LoadControl)
        MyTabLoadRows(_MyCurRow).SetMarked(False)
        ' The cursor follows the row that receives the focus.
        _MyCurRow = CurLoadControl.ID
        CurLoadControl.SetMarked(True)
    End Sub

End Class

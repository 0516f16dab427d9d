' Shows a message box whose content comes from a database. DiaResult reads the Tab_MessageBox rows
' for a message index, then looks up the title and each text line in Tab_Language, using the
' column named by LandesKennungInput. It then fills "[#VAR#]" placeholders from the remaining
' arguments. DBCon and LandesKennungInput must be set before either entry point is called.
' ShowMyMessage forwards its arguments unchanged to DiaResult.
Imports OleDb

Public Class ClassMyMsgBox

    Private _DiaResult As DialogResult
    Private _DBCon As OleDbConnection
    Private _LandesKennungInput As String

    Public Property DBCon() As OleDbConnection
        Get
            Return Me._DBCon
        End Get
        Set(ByVal Value As OleDbConnection)
            Me._DBCon = Value
        End Set
    End Property

    Public Property LandesKennungInput() As String
        Get
            Return Me._LandesKennungInput
        End Get
        Set(ByVal Value As String)
            Me._LandesKennungInput = Value
        End Set
    End Property

    ''' <summary>
    ''' The first argument is the message index; any further arguments fill placeholders in order.
    ''' </summary>
    Public ReadOnly Property DiaResult(ByVal ParamArray MsgParaList As Object()) As DialogResult
        Get
            Dim Counter As Integer
            Dim MsgIndex As Integer
            Dim MsgTable As DataTable
            Dim MsgBtns As MessageBoxButtons
            Dim MsgIcon As MessageBoxIcon
            Dim MsgTitel As String
            Dim MsgText As String
            Dim LanguageTitelIndex As String
            Dim LanguageMsgIndex As String

            MsgIndex = MsgParaList(0)
            'Query
            MsgTable = MyDBCom.DBCommands.getDataTableFromDB("SELECT * FROM Tab_MessageBox WHERE MsgIndex=" & MsgIndex & " ORDER BY ZeilenNr;", DBCon)

            ' At least one row must exist for the index; the first row alone supplies the title,
            ' icon and buttons.
            LanguageTitelIndex = MsgTable.Rows(0)("Titel")
            'Query
            MsgTitel = MyDBCom.DBCommands.getDataTableFromDB("SELECT " & LandesKennungInput & " FROM Tab_Language WHERE TextIndex='" & Replace(LanguageTitelIndex, "'", "''") & "';", DBCon).Rows(0).Item(LandesKennungInput)
            MsgIcon = MsgTable.Rows(0)("IconNr")
            MsgBtns = MsgTable.Rows(0)("BtnNr")
            LanguageMsgIndex = MsgTable.Rows(0).Item("Meldung")
            'Query
            MsgText = MyDBCom.DBCommands.getDataTableFromDB("SELECT " & LandesKennungInput & " FROM Tab_Language WHERE TextIndex='" & Replace(LanguageMsgIndex, "'", "''") & "';", DBCon).Rows(0).Item(LandesKennungInput)

            ' Each further row, in ZeilenNr order, appends one more translated line after a CRLF.
            For Counter = 1 To MsgTable.Rows.Count - 1
                LanguageMsgIndex = MsgTable.Rows(Counter)("Meldung")
                MsgText = MsgText & vbCrLf & MyDBCom.DBCommands.getDataTableFromDB("SELECT " & LandesKennungInput & " FROM Tab_Language WHERE TextIndex='" & Replace(LanguageMsgIndex, "'", "''") & "';", DBCon).Rows(0).Item(LandesKennungInput)
            Next

            'Falls wir parameter an die Message Box weitergeben sollen tun wir dies hier.
            Counter = 1
            ' Each pass replaces only the first remaining placeholder, so arguments fill
            ' placeholders left to right. Example: "A [#VAR#] B [#VAR#]" with arguments (5, "x")
            ' gives "A x B [#VAR#]".
            Do While InStr(MsgText, "[#VAR#]") <> 0 AndAlso Counter <= UBound(MsgParaList)
                MsgText = Replace(MsgText, "[#VAR#]", MsgParaList(Counter), 1, 1)
                Counter += 1
            Loop

            Return MessageBox.Show(MsgText, MsgTitel, MsgBtns, MsgIcon)

        End Get
    End Property

    Public Function ShowMyMessage(ByVal ParamArray MsgParaList As Object()) As DialogResult
        Return DiaResult(MsgParaList)
    End Function

End Class

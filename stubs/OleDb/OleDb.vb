' Stand-in for System.Data.OleDb (Jet 4.0), which Mono does not implement.
' Only the members the program calls. The SQL goes unchanged to SQLite through Mono.Data.Sqlite;
' the connection string's Data Source names the database file (backslashes become slashes),
' the Jet provider and password are not used.
Imports Mono.Data.Sqlite

Public Class OleDbException
    Inherits System.Data.Common.DbException
    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class

Public Class OleDbConnection
    Implements IDisposable
    Private _ConnectionString As String = ""
    Friend Inner As SqliteConnection

    Public Sub New()
    End Sub

    Public Sub New(ByVal connectionString As String)
        _ConnectionString = connectionString
    End Sub

    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            ' A new string is accepted even while the connection is open here and takes effect
            ' only at the next Open, whereas System.Data.OleDb throws InvalidOperationException
            ' when the connection is open.
            _ConnectionString = value
        End Set
    End Property

    ''' <summary>The file named by "Data Source=" in the connection string.</summary>
    Public ReadOnly Property DataSource() As String
        Get
            For Each Teil As String In _ConnectionString.Split(";"c)
                Dim i As Integer = Teil.IndexOf("="c)
                If i > 0 AndAlso Teil.Substring(0, i).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return Teil.Substring(i + 1).Trim().Replace("\", "/")
                End If
            Next
            Return ""
        End Get
    End Property

    Public ReadOnly Property State() As ConnectionState
        Get
            If Inner Is Nothing Then Return ConnectionState.Closed
            Return Inner.State
        End Get
    End Property

    Public Sub Open()
        If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
        Inner = New SqliteConnection("Data Source=" & DataSource & ";FailIfMissing=True")
        Try
            Inner.Open()
        Catch ex As SqliteException
            Inner = Nothing
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Sub

    Public Sub Close()
        If Inner IsNot Nothing Then Inner.Close() : Inner.Dispose() : Inner = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub
End Class

Public Class OleDbParameterCollection
    Friend Werte As New List(Of KeyValuePair(Of String, Object))

    Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
        Werte.Add(New KeyValuePair(Of String, Object)(parameterName, value))
    End Sub
End Class

Public Class OleDbCommand
    Public Property CommandText As String
    Public Property Connection As OleDbConnection
    Public ReadOnly Property Parameters As New OleDbParameterCollection

    Public Sub New()
    End Sub

    Public Sub New(ByVal cmdText As String)
        CommandText = cmdText
    End Sub

    Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
        CommandText = cmdText
        Me.Connection = connection
    End Sub

    ''' <summary>OleDb binds its parameters by position, so they are handed over in order.</summary>
    Friend Function SqliteCommandErstellen() As SqliteCommand
        If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
            Throw New InvalidOperationException("ExecuteNonQuery requires an open and available Connection.")
        End If
        Dim cmd As New SqliteCommand(CommandText, Connection.Inner)
        For Each p In Parameters.Werte
            Dim sp As New SqliteParameter()
            sp.Value = If(p.Value, DBNull.Value)
            cmd.Parameters.Add(sp)
        Next
        Return cmd
    End Function

    Public Function ExecuteNonQuery() As Integer
        Try
            Using cmd = SqliteCommandErstellen()
                Return cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqliteException
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Function
End Class

Public Class OleDbDataAdapter
    Public Property SelectCommand As OleDbCommand

    Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
        Try
            ' Here Fill needs an open connection (otherwise it gets the InvalidOperationException
            ' that names ExecuteNonQuery) and a set SelectCommand (otherwise a
            ' NullReferenceException). The System.Data.OleDb adapter instead opens and closes a
            ' closed connection itself and reports a missing SelectCommand as
            ' InvalidOperationException.
            Using cmd = SelectCommand.SqliteCommandErstellen()
                Dim Namen = JetSpaltennamen(cmd)
                Using da As New SqliteDataAdapter(cmd)
                    Dim Anzahl = da.Fill(dataSet, srcTable)
                    For i As Integer = 0 To Namen.Count - 1
                        dataSet.Tables(srcTable).Columns(i).ColumnName = Namen(i)
                    Next
                    Return Anzahl
                End Using
            End Using
        Catch ex As SqliteException
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Jet names result columns as SQLite does, except where two share a name: then each of them is
    ''' "Table.Column", with the table (or alias) as the select list writes it, e.g. "Tab_Language.D"
    ''' and "Tab_Language_1.D". Columns of a "Table.*" take the name of their table.
    ''' </summary>
    Private Shared Function JetSpaltennamen(ByVal cmd As SqliteCommand) As List(Of String)
        Dim Namen As New List(Of String), Tabellen As New List(Of String)
        Using rdr = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
            Dim Schema = rdr.GetSchemaTable()
            For i As Integer = 0 To rdr.FieldCount - 1
                Namen.Add(rdr.GetName(i))
                Tabellen.Add(If(TypeOf Schema.Rows(i)("BaseTableName") Is String, CStr(Schema.Rows(i)("BaseTableName")), ""))
            Next
        End Using
        ' The select list items, split at the commas outside brackets; explicit items at the start
        ' and at the end (outside any "*") are matched to their columns.
        Dim Posten As New List(Of String)
        Dim m = Text.RegularExpressions.Regex.Match(cmd.CommandText, "^\s*SELECT\s+(?:DISTINCT\s+)?(.*?)\s+FROM\s", Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
        If m.Success Then
            Dim Tiefe As Integer = 0, Anfang As Integer = 0, Liste As String = m.Groups(1).Value
            For i As Integer = 0 To Liste.Length
                If i = Liste.Length OrElse (Liste(i) = ","c AndAlso Tiefe = 0) Then
                    Posten.Add(Liste.Substring(Anfang, i - Anfang).Trim()) : Anfang = i + 1
                ElseIf "([".Contains(Liste(i)) Then
                    Tiefe += 1
                ElseIf ")]".Contains(Liste(i)) Then
                    Tiefe -= 1
                End If
            Next
        End If
        Dim Qualifizierer(Namen.Count - 1) As String
        Dim Stern As Integer = Posten.FindIndex(Function(p) p.EndsWith("*"))
        For k As Integer = 0 To Posten.Count - 1
            Dim Spalte As Integer = If(Stern < 0 OrElse k < Stern, k, Namen.Count - (Posten.Count - k))
            If Stern >= 0 AndAlso k >= Stern AndAlso Posten.FindLastIndex(Function(p) p.EndsWith("*")) >= k Then Continue For
            Dim q = Text.RegularExpressions.Regex.Match(Posten(k), "^\[?(\w+)\]?\.\[?\w+\]?$")
            If q.Success AndAlso Spalte >= 0 AndAlso Spalte < Namen.Count Then Qualifizierer(Spalte) = q.Groups(1).Value
        Next
        Dim Ergebnis As New List(Of String)
        For i As Integer = 0 To Namen.Count - 1
            Dim Name = Namen(i)
            If Namen.FindAll(Function(n) String.Equals(n, Name, StringComparison.OrdinalIgnoreCase)).Count > 1 Then
                Ergebnis.Add(If(Qualifizierer(i), Tabellen(i)) & "." & Name)
            Else
                Ergebnis.Add(Name)
            End If
        Next
        Return Ergebnis
    End Function
End Class

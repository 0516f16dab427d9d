' Holds the shared OLE DB connection to the program database and the commands that edit it.
' ProgrammDatenbankenInitialisieren picks the database file from the edition value in
' MainClasse.FIRM, so that value must be set before it runs. It only builds the connection and
' leaves it closed. Callers open ConProgrDB around their own commands and close it again, so it
' must be closed whenever one of them starts.
Option Explicit On
Imports OleDb

Public Class DB_Befehle
    ''' <summary>
    ''' Stays Nothing until ProgrammDatenbankenInitialisieren finds a matching edition. If FIRM
    ''' matches no case, it remains Nothing and the first Open call fails.
    ''' </summary>
    Public Shared ConProgrDB As OleDbConnection
    Public Shared DateiEndungProgrammDB As String = ".pbdb"
    Public Shared DB_PROVIDER As String = "Provider=Microsoft.Jet.OLEDB.4.0"

    Public Shared Sub ProgrammDatenbankenInitialisieren()
        ' The file path is MyPath, a base name and DateiEndungProgrammDB. For example, "struc_dbs"
        ' gives the exe folder plus "struc_dbs.pbdb". Several editions share the base name
        ' "struc_db".
        Select Case MainClasse.FIRM
            Case "RENSAVIK"
                ConProgrDB = New OleDbConnection("Data Source=" & MainClasse.MyPath & "struc_db" & DateiEndungProgrammDB & ";" & DB_PROVIDER & _
                ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
            Case "SOLLAVO"
                ConProgrDB = New OleDbConnection("Data Source=" & MainClasse.MyPath & "struc_dbs" & DateiEndungProgrammDB & ";" & DB_PROVIDER & _
                ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
            Case "TORDETRO"
                ConProgrDB = New OleDbConnection("Data Source=" & MainClasse.MyPath & "struc_dbw" & DateiEndungProgrammDB & ";" & DB_PROVIDER & _
                ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
            Case "GALDETRA"
                ConProgrDB = New OleDbConnection("Data Source=" & MainClasse.MyPath & "struc_db" & DateiEndungProgrammDB & ";" & DB_PROVIDER & _
                ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
            Case "PRIROTO"
                ConProgrDB = New OleDbConnection("Data Source=" & MainClasse.MyPath & "struc_dbh" & DateiEndungProgrammDB & ";" & DB_PROVIDER & _
                ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
            Case "MELLENIA"
                ConProgrDB = New OleDbConnection("Data Source=" & MainClasse.MyPath & "struc_dbb" & DateiEndungProgrammDB & ";" & DB_PROVIDER & _
                ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
            Case "ELBETIA"
                ConProgrDB = New OleDbConnection("Data Source=" & MainClasse.MyPath & "struc_ffm" & DateiEndungProgrammDB & ";" & DB_PROVIDER & _
                ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
            Case "MIVEDOR"
                ConProgrDB = New OleDbConnection("Data Source=" & MainClasse.MyPath & "struc_db" & DateiEndungProgrammDB & ";" & DB_PROVIDER & _
                ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
        End Select
    End Sub

    Public Shared Sub change_Distributor(ByVal Tab_Distributor As String, ByVal ID As String)
        ' Clearing every active row first and then activating the match leaves at most one row
        ' active. The table name is spliced into the SQL text; only the ID goes in as a parameter.
        Dim StrQueryActive As String = "UPDATE " & Tab_Distributor & " SET Aktiv = False WHERE Aktiv = True;"
        Dim SqlCommdandsetActive As New OleDbCommand(StrQueryActive, ConProgrDB)
        ConProgrDB.Open()
        SqlCommdandsetActive.ExecuteNonQuery()

        Dim StrQueryNewActive As String = "UPDATE " & Tab_Distributor & " SET Aktiv = True WHERE LandesID=?;"
        Dim SqlCommdandsetNewActive As New OleDbCommand(StrQueryNewActive, ConProgrDB)
        ' OLE DB matches ? by position, not by this name. A Nothing ID becomes an empty string,
        ' which matches no row unless one has an empty LandesID, so the table is then left with no
        ' active row.
        SqlCommdandsetNewActive.Parameters.AddWithValue("@LandesID", If(ID, ""))
        SqlCommdandsetNewActive.ExecuteNonQuery()
        ConProgrDB.Close()
    End Sub

End Class

Imports OleDb

''' <summary>
''' The connections of the running program: program database, connector catalogue, timber and
''' loads code, project file and project template. FIRM, MyPath, Struc_DB, VM_DB and VM_PW are set
''' first, then ProgrammDatenbankenInitialisieren builds the connections. They stay closed; callers
''' open and close them around each command.
''' </summary>
Public Class DBCommands

    ''' <summary>
    ''' DB_PROVIDER follows the data source in every connection string below, and
    ''' DateiEndungProgrammDB is added to each base name, so the names are given without extension.
    ''' </summary>
    Public DB_PROVIDER As String = "Provider=Microsoft.Jet.OLEDB.4.0"
    Public DateiEndungProgrammDB As String = ".pbdb"
    Private Const PROJECT_TEMPLATE As String = "file_temp"

    Public Property FIRM As String
    ''' <summary>
    ''' MyPath is joined directly before the file names, so it must end with a path separator.
    ''' </summary>
    Public Property MyPath As String
    ''' <summary>
    ''' These write-only values are read only by ProgrammDatenbankenInitialisieren, so a change
    ''' after that call does not reach existing connections.
    ''' </summary>
    Public WriteOnly Property Struc_DB As String
        Set(ByVal value As String)
            _Struc_DB = value
        End Set
    End Property
    Public WriteOnly Property VM_DB As String
        Set(ByVal value As String)
            _VM_DB = value
        End Set
    End Property
    Public WriteOnly Property VM_PW As String
        Set(ByVal value As String)
            _VM_PW = value
        End Set
    End Property
    Private _Struc_DB, _VM_DB, _VM_PW As String

    Public Property CurProject As StructurenDefinieren.SructurenDefInterface.PrivateProjectProperties

    ''' <summary>
    ''' The connections are exposed read-only and replaced only by the two Initialisieren methods;
    ''' they are created closed.
    ''' </summary>
    Private _ConProgrDB, _ConVM_DB, _ConProjectDB, _ConTemplate_DB As OleDbConnection

    Public ReadOnly Property ConProgrDB As OleDbConnection
        Get
            Return _ConProgrDB
        End Get
    End Property
    Public ReadOnly Property ConVM_DB As OleDbConnection
        Get
            Return _ConVM_DB
        End Get
    End Property
    Public ReadOnly Property ConProjectDB As OleDbConnection
        Get
            Return _ConProjectDB
        End Get
    End Property
    Public ReadOnly Property ConTemplate_DB As OleDbConnection
        Get
            Return _ConTemplate_DB
        End Get
    End Property
    ''' <summary>Set by NormEinstellungenClass whenever the timber or loads code changes.</summary>
    Public Property ConNormDB As OleDbConnection
    Public Property ConNormLastannahmenDB As OleDbConnection

    ''' <summary>
    ''' Must run after MyPath, Struc_DB, VM_DB and VM_PW are set; the connector catalogue gets VM_PW
    ''' as password, the template file none.
    ''' </summary>
    Public Sub ProgrammDatenbankenInitialisieren()
        _ConProgrDB = New OleDbConnection("Data Source=" & MyPath & _Struc_DB & DateiEndungProgrammDB & ";" & DB_PROVIDER & ";Jet OLEDB:Database Password=<PROGRAM_DB_PASSWORD>")
        _ConVM_DB = New OleDbConnection("Data Source=" & MyPath & _VM_DB & DateiEndungProgrammDB & ";" & DB_PROVIDER & ";Jet OLEDB:Database Password=" & _VM_PW)
        _ConTemplate_DB = New OleDbConnection("Data Source=" & MyPath & PROJECT_TEMPLATE & DateiEndungProgrammDB & ";" & DB_PROVIDER)
    End Sub

    ''' <summary>ProjectFile is the full path of the project's .pbdb file.</summary>
    Public Sub ProjektDatenbankenInitialisieren(ByVal ProjectFile As String)
        ' ProjectFile is used as given, with neither MyPath nor the extension added.
        _ConProjectDB = New OleDbConnection("Data Source=" & ProjectFile & ";" & DB_PROVIDER)
    End Sub

#Region "Lesen"

    ''' <summary>
    ''' Shared, so callers holding only a connection can read without an instance; the query runs on
    ''' whichever connection is passed.
    ''' </summary>
    Public Shared Function getDataTableFromDB(ByVal SelStr As String, ByVal Con As OleDbConnection) As DataTable
        Return DBManagement.getDataTableFromDB(SelStr, Con)
    End Function

    Public Function get_TextByTextID(ByVal TextID As String, ByVal LandesKennung As String) As String
        Return DBManagement.get_TextByTextID(TextID, LandesKennung, ConProgrDB)
    End Function

    ''' <summary>
    ''' TextByTextID, get_TextByTextID_Output and get_ItemListForComboBox all return exactly what
    ''' get_TextByTextID returns.
    ''' </summary>
    Public Function TextByTextID(ByVal TextID As String, ByVal LandesKennung As String) As String
        Return get_TextByTextID(TextID, LandesKennung)
    End Function

    ''' <summary>Callers pass the output language key here.</summary>
    Public Function get_TextByTextID_Output(ByVal TextID As String, ByVal LandesKennung As String) As String
        Return get_TextByTextID(TextID, LandesKennung)
    End Function

    ''' <summary>
    ''' The list is kept in Tab_Language under ListKey as "item1|item2|...|selectedIndex".
    ''' </summary>
    Public Function get_ItemListForComboBox(ByVal ListKey As String, ByVal LandesKennung As String) As String
        ' The raw stored string is returned; splitting at '|' and reading the selected index is
        ' left to the caller.
        Return get_TextByTextID(ListKey, LandesKennung)
    End Function

#End Region

#Region "Schreiben"

    ''' <summary>
    ''' OleDb binds ? markers by position, so Werte must follow their order in SqlStr; the
    ''' connection is opened here and closed in Finally, so it must be closed on entry.
    ''' </summary>
    Public Shared Sub Ausfuehren(ByVal SqlStr As String, ByVal Con As OleDbConnection, ByVal ParamArray Werte() As Object)
        Dim Com As New OleDbCommand(SqlStr, Con)
        For Each Wert As Object In Werte
            Com.Parameters.AddWithValue("?", Wert)
        Next
        Con.Open()
        Try
            Com.ExecuteNonQuery()
        Finally
            Con.Close()
        End Try
    End Sub

    Public Shared Sub AddTableRow(ByVal Column As String, ByVal Value As String, ByVal Table As String, ByVal Con As OleDbConnection)
        ' Table and column names cannot be parameters, so they are bracketed into the text; only
        ' the value goes through ?.
        Ausfuehren("INSERT INTO [" & Table & "] ([" & Column & "]) VALUES (?);", Con, Value)
    End Sub

    Public Shared Sub DelTableRow(ByVal Column As String, ByVal Value As String, ByVal Table As String, ByVal Con As OleDbConnection)
        Ausfuehren("DELETE FROM [" & Table & "] WHERE [" & Column & "]=?;", Con, Value)
    End Sub

    Public Sub ProjektEigenschaftSetzen(ByVal Name As String, ByVal Wert As String)
        ' Wert is passed before Name because the SET marker comes before the WHERE marker.
        Ausfuehren("UPDATE Tab_ProjektEigenschaften SET Wert=? WHERE ProjektEigenschaft=?;", ConProjectDB, Wert, Name)
    End Sub

    ''' <summary>Enters the opened project (its file from the project connection) into the program database's project list, marked.</summary>
    Public Sub ProjektFlagSetzen(ByVal ProjectName As String)
        ' Deleting the name first leaves one row for it after the insert; the directory is read
        ' from ConProjectDB, so ProjektDatenbankenInitialisieren must have run.
        Ausfuehren("DELETE FROM Tab_ProjektListe WHERE ProjektName=?;", ConProgrDB, ProjectName)
        Ausfuehren("INSERT INTO Tab_ProjektListe (ProjektName, ProjektVerzeichnis, Flag) VALUES (?, ?, True);", ConProgrDB, ProjectName, ConProjectDB.DataSource)
    End Sub

    Public Sub ProjektFlagEntfernen()
        ' ProjektFlagSetzen does not clear other flags, so calling this first keeps a single
        ' project marked.
        Ausfuehren("UPDATE Tab_ProjektListe SET Flag=False WHERE Flag=True;", ConProgrDB)
    End Sub

    Public Sub change_Distributor(ByVal Tab_Distributor As String, ByVal ID As String)
        ' All rows are deactivated before the matching LandesID is activated, so at most that one
        ' stays active, and none if nothing matches.
        Ausfuehren("UPDATE " & Tab_Distributor & " SET Aktiv = False WHERE Aktiv = True;", ConProgrDB)
        Ausfuehren("UPDATE " & Tab_Distributor & " SET Aktiv = True WHERE LandesID=?;", ConProgrDB, If(ID, ""))
    End Sub

    Public Sub change_PositionNameInProjektverwaltung(ByVal OldName As String, ByVal NewName As String, ByVal Description As String)
        Ausfuehren("UPDATE Tab_ProjektVerwaltung SET PositionName=?, PosBeschreibung=? WHERE PositionName=?;", ConProjectDB, NewName, Description, OldName)
    End Sub

    Public Sub change_PositionNameInPositionen(ByVal OldName As String, ByVal NewName As String)
        ' Renaming a position needs this and change_PositionNameInProjektverwaltung; they run as
        ' separate commands, each on its own open-close cycle.
        Ausfuehren("UPDATE Tab_PosDaten SET PositionName=? WHERE PositionName=?;", ConProjectDB, NewName, OldName)
    End Sub

    ''' <summary>Writes the position's properties into its row of Tab_ProjektVerwaltung.</summary>
    Public WriteOnly Property DataIntoProjektverwaltung As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSet
        Set(ByVal Pos As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSet)
            With Pos.CurPosProperties
                ' The WHERE matches PositionName, so the row must already exist; with no match
                ' nothing changes and no error is raised.
                Ausfuehren("UPDATE Tab_ProjektVerwaltung SET ModulIndex=?, PosBeschreibung=?, StatusBerechnung=?, StatusNachweis=?, ErgebnisText=? WHERE PositionName=?;", ConProjectDB,
                           .ModulIndex, .Description, .StatusBerechnung, .StatusNachweis, .ErgebnisText, .PositionName)
            End With
        End Set
    End Property

    ''' <summary>Writes the input values T10-01.., T50-01.., MEM-01.. into the position's row of Tab_PosDaten.</summary>
    Public WriteOnly Property DataIntoPositionen As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSet
        Set(ByVal Pos As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSet)
            ' Spalten and Werte grow in step so each column's ? lines up with its value;
            ' PositionName goes last for the WHERE marker.
            Dim Spalten As New List(Of String)
            Dim Werte As New List(Of Object)
            For Each Feld In {New With {.Name = "T10-", .Werte = Pos.T10}, New With {.Name = "T50-", .Werte = Pos.T50}, New With {.Name = "MEM-", .Werte = Pos.MEMO}}
                ' Index 0 of each array is skipped and columns are numbered from 01; e.g. T10 with
                ' upper bound 3 yields [T10-01]=?, [T10-02]=?, [T10-03]=?.
                For i As Integer = 1 To UBound(Feld.Werte)
                    Spalten.Add("[" & Feld.Name & String.Format("{0:00}", i) & "]=?")
                    Werte.Add(Feld.Werte(i))
                Next
            Next
            Werte.Add(Pos.CurPosProperties.PositionName)
            Ausfuehren("UPDATE Tab_PosDaten SET " & String.Join(", ", Spalten) & " WHERE PositionName=?;", ConProjectDB, Werte.ToArray())
        End Set
    End Property

#End Region

End Class

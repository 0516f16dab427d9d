' Builds and holds the Jet OLE DB connections to the program, connector, timber-code and
' loads-code databases, and reads the settings that depend on them. Each constructor stores the
' firm, language, catalogue and code keys, then calls DB_Initialisieren. DB_Initialisieren creates
' the program connection first, because the timber and loads file names, the material key and the
' steel factors are looked up in that database. SicherheitsBeiwerteInitialisieren then keeps those
' steel factors or replaces them from an XML file. Connections are created closed:
' getDataTableFromDB opens and closes the connection for each query, and language texts and module
' print keys are fetched the same way when requested.
Imports System.Data
Imports OleDb
Imports System.IO

''' <summary>
''' Every connection string is built once, during construction, so changing MyCurPath or a key
''' afterwards does not move an existing connection; a new instance is needed.
''' </summary>
Public Class DBManagement

    '#############################################################################################
    '#############################################################################################
    '#############################################################################################
    '################################ BEGIN: Properties ##########################################
    '#############################################################################################
    '#############################################################################################
    '#############################################################################################

    Private DB_PROVIDER As String


    'Header XML - DataBase
    'XML-Kennung
    Private MyFIRM As String
    'Sprache-Kennung
    Private MySpracheInput As String
    Private MySpracheOutput As String
    'VM-Katalog-Kennung
    Private MyLAND As String
    'Norm-Holzbau -Kennung
    Private MyNORM_TIMBER As String
    Private MyNORMKENNUNG_TIMBER As String
    Private MyNAD_TIMBER As String
    'Norm-Lasten  -Kennung
    Private MyNORM_LOADS As String
    Private MyNORMKENNUNG_LOADS As String
    Private MyNAD_LOADS As String

    'Norm-Holzbau - Datenbank (XML)-Tabellennamen
    Private MyTABLE_NAME_EINWIRKUNGEN As String
    'Material-Database Kennung
    Private MyKEY_MATERIAL_TABLE As String
    'GAMMA-Stahl-Biegung
    Private MyGAMMA_STEEL_BEND As Single
    'GAMMA-Stahl-Zug
    Private MyGAMMA_STEEL_TENSION As Single
    'GAMMA-Stahl-EC3
    Private MyGAMMA_STEEL_EC3 As Single = 1.1F

    '#############################################################################################
    '#############################################################################################
    '#############################################################################################
    '################################ END: Properties ############################################
    '#############################################################################################
    '#############################################################################################
    '#############################################################################################

    Public MyCurPath As String
    ''' <summary>
    ''' The code-name lookups, the safety-factor switch, language texts and firm module tables all
    ''' query this database, so it must be created before the other three connections.
    ''' </summary>
    Private MyProgramDB As OleDbConnection
    Private MyConnectorDB As OleDbConnection
    Private MyHolzbauNormDB As OleDbConnection
    Private MyLastenNormDB As OleDbConnection

    ''' <summary>
    ''' Overwritten on each read of the default property, so it only holds the value for the module
    ''' most recently requested.
    ''' </summary>
    Private MyPrinterKeyFileName As String


#Region "     Database Connections Properties"

    Public ReadOnly Property DB_MainSystem() As OleDbConnection
        Get
            Return MyProgramDB
        End Get
    End Property

    Public ReadOnly Property DB_Connector() As OleDbConnection
        Get
            Return MyConnectorDB
        End Get
    End Property
    ''' <summary>
    ''' Returns the same connection object as DB_Connector.
    ''' </summary>
    Public ReadOnly Property DB_NormConnector() As OleDbConnection
        Get
            Return MyConnectorDB
        End Get
    End Property

    Public ReadOnly Property DB_HolzbauNorm() As OleDbConnection
        Get
            Return MyHolzbauNormDB
        End Get
    End Property

    Public ReadOnly Property DB_LastenNorm() As OleDbConnection
        Get
            Return MyLastenNormDB
        End Get
    End Property


    Public ReadOnly Property KennungSpracheInput() As String
        Get
            Return MySpracheInput
        End Get
    End Property

    Public ReadOnly Property KennungSpracheOutput() As String
        Get
            Return MySpracheOutput
        End Get
    End Property

    Public ReadOnly Property TimberCode() As String
        Get
            Return MyNORM_TIMBER
        End Get
    End Property

    Public ReadOnly Property LoadsCode() As String
        Get
            Return MyNORM_LOADS
        End Get
    End Property

    ''' <summary>
    ''' Returns the same field as TimberCode.
    ''' </summary>
    Public ReadOnly Property KennungHolzbauNorm() As String
        Get
            Return MyNORM_TIMBER
        End Get
    End Property

    Public ReadOnly Property KennungNAD_TIMBER() As String
        Get
            Return MyNAD_TIMBER
        End Get
    End Property

    Public ReadOnly Property KennungMaterialTab() As String
        Get
            Return MyKEY_MATERIAL_TABLE
        End Get
    End Property

    Public ReadOnly Property KennungLastenNorm() As String
        Get
            Return MyNORMKENNUNG_LOADS
        End Get
    End Property

    Public ReadOnly Property KennungNAD_LOADS() As String
        Get
            Return MyNAD_LOADS
        End Get
    End Property
    Public ReadOnly Property KennungKatalog() As String
        Get
            Return MyLAND
        End Get
    End Property

    Public ReadOnly Property KennungFirma() As String
        Get
            Return MyFIRM
        End Get
    End Property

    ''' <summary>
    ''' Each read runs a query through set_ModulParamters. For example, firm key "ABC" and module
    ''' key "M1" read PrintKey from [ABC_Tab_Module] where Lev2Key='M1'.
    ''' </summary>
    Default Public ReadOnly Property KennungPrinterKeyFileName(ByVal CurModulKey As String) As String
        Get
            set_ModulParamters(CurModulKey)
            Return MyPrinterKeyFileName
        End Get
    End Property

#End Region

    Public ReadOnly Property GAMMA_STEEL_BEND As Single
        Get
            Return MyGAMMA_STEEL_BEND
        End Get
    End Property

    Public ReadOnly Property GAMMA_STEEL_TENSION As Single
        Get
            Return MyGAMMA_STEEL_TENSION
        End Get
    End Property

    Public ReadOnly Property GAMMA_STEEL_EC3 As Single
        Get
            Return MyGAMMA_STEEL_EC3
        End Get
    End Property

    ''' <summary>
    ''' A trailing backslash is appended because the database and XML file names are concatenated
    ''' directly onto this path.
    ''' </summary>
    Public ReadOnly Property get_MyPath As String
        Get
            ' Path of the currently running program
            Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\"
        End Get
    End Property


    ''' <summary>
    ''' Starts True, and SicherheitsBeiwerteInitialisieren sets it False only when the XML file
    ''' supplies a non-empty origin code.
    ''' </summary>
    Private MyReadOriginSaftyFactorsByDatabase As Boolean = True

    Public ReadOnly Property ReadOriginSaftyFactorsByDatabase() As Boolean
        Get
            Return MyReadOriginSaftyFactorsByDatabase
        End Get
    End Property


#Region "DB-Connections and Path"

    ''' <summary>
    ''' Takes the database folder from the location of the executing assembly.
    ''' </summary>
    Public Sub New(ByVal FIRM As String, ByVal SPRACHE_INPUT As String, ByVal SPRACHE_OUTPUT As String, ByVal LAND As String, ByVal CODE_TIMBER As String, ByVal NAD_TIMBER As String, ByVal CODE_LOADS As String, ByVal NAD_LOADS As String)
        MyFIRM = FIRM
        MySpracheInput = SPRACHE_INPUT
        MySpracheOutput = SPRACHE_OUTPUT
        MyLAND = LAND
        MyNORM_TIMBER = CODE_TIMBER
        MyNAD_TIMBER = NAD_TIMBER
        MyNORM_LOADS = CODE_LOADS
        MyNAD_LOADS = NAD_LOADS
        DB_PROVIDER = "Provider=Microsoft.Jet.OLEDB.4.0"
        MyCurPath = get_MyPath
        Call DB_Initialisieren()
    End Sub

    ''' <summary>
    ''' DBPath is used as given and file names are appended without a separator, so it needs a
    ''' trailing backslash: "D:\Daten" would give "D:\Datenstruc_db.pbdb".
    ''' </summary>
    Public Sub New(ByVal DBPath As String, ByVal FIRM As String, ByVal SPRACHE_INPUT As String, ByVal SPRACHE_OUTPUT As String, ByVal LAND As String, ByVal CODE_TIMBER As String, ByVal NAD_TIMBER As String, ByVal CODE_LOADS As String, ByVal NAD_LOADS As String)
        MyFIRM = FIRM
        MySpracheInput = SPRACHE_INPUT
        MySpracheOutput = SPRACHE_OUTPUT
        MyLAND = LAND
        MyNORM_TIMBER = CODE_TIMBER
        MyNAD_TIMBER = NAD_TIMBER
        MyNORM_LOADS = CODE_LOADS
        MyNAD_LOADS = NAD_LOADS
        DB_PROVIDER = "Provider=Microsoft.Jet.OLEDB.4.0"
        MyCurPath = DBPath
        Call DB_Initialisieren()
    End Sub

    ''' <summary>
    ''' The order matters: the program connection must exist before NameHolzbauNorm and
    ''' NameLastenNorm query it, and the safety factors are read last.
    ''' </summary>
    Private Sub DB_Initialisieren()
        Dim ConStr As String
        'Specifing the location of the database
        '**********************************************************************************

        ConStr = "Data Source=" & MyCurPath & NameProgramDB() & ";" & DB_PROVIDER & ";Jet OLEDB:Database Password=<PROGRAM_DB_PASSWORD>"
        ' The connection object is only created here; it stays closed until a query opens it.
        MyProgramDB = New OleDbConnection(ConStr)

        ' The connector file name and its password are both chosen from the firm key.
        ConStr = "Data Source=" & MyCurPath & NameConnectorDB() & ";" & DB_PROVIDER & ";Jet OLEDB:Database Password=" & KeyConnectorDB()
        MyConnectorDB = New OleDbConnection(ConStr)

        ' NameHolzbauNorm also fills the action table name, the material key and the steel
        ' factors. If it throws, the exception leaves the constructor.
        ConStr = "Data Source=" & MyCurPath & NameHolzbauNorm() & ";" & DB_PROVIDER & ";Jet OLEDB:Database Password=<TIMBER_CODE_DB_PASSWORD>"
        MyHolzbauNormDB = New OleDbConnection(ConStr)

        ' If the loads lookup fails, an empty name comes back and the data source becomes the bare
        ' folder path.
        ConStr = "Data Source=" & MyCurPath & NameLastenNorm() & ";" & DB_PROVIDER & ";Jet OLEDB:Database Password=<LOADS_CODE_DB_PASSWORD>"
        MyLastenNormDB = New OleDbConnection(ConStr)


        ' This runs after NameHolzbauNorm, so factors read from the XML file replace the values
        ' that came from the timber-code table.
        Call SicherheitsBeiwerteInitialisieren()
        '**********************************************************************

    End Sub

    ''' <summary>
    ''' Decides where the steel safety factors come from. A Wert of "TRUE" for OriginSaftyFactor
    ''' keeps the database values. Otherwise the XML file in MyCurPath is consulted, and its GAMMA
    ''' values apply only if it has a non-empty TimberCode/Origin/Code.
    ''' </summary>
    Private Sub SicherheitsBeiwerteInitialisieren()
        Dim DT As DataTable
        DT = getDataTableFromDB("SELECT * FROM Tab_ProgrammParameter WHERE Parameter='OriginSaftyFactor';", MyProgramDB)
        If Not IsNothing(DT) Then
            If DT.Rows.Item(0)("Wert") = "TRUE" Then
                MyReadOriginSaftyFactorsByDatabase = True
            Else
                Dim DokumentPfad As System.IO.FileInfo
                ' The XML file name is fixed and is looked up only in MyCurPath.
                DokumentPfad = New System.IO.FileInfo(MyCurPath & "k_modDIN.xml")
                If Not DokumentPfad.Exists Then
                    'Kein Datei vorhanden
                    MsgBox(get_TextByTextID("Mxx-0012", KennungSpracheInput), MsgBoxStyle.OkOnly, get_TextByTextID("MSG1101T", KennungSpracheInput))
                    ' With no file, a localized message is shown and the database factors remain
                    ' in use.
                    MyReadOriginSaftyFactorsByDatabase = True
                Else
                    ' A missing Origin element or an empty Code counts the same as no user
                    ' override.
                    Dim XMLDok As XDocument = XDocument.Load(MyCurPath & "k_modDIN.xml")
                    '----Read User Data Originvalues
                    If XMLDok.<DATA>.<TimberCode>.<Origin>.FirstOrDefault Is Nothing OrElse XMLDok.<DATA>.<TimberCode>.<Origin>.FirstOrDefault.<Code>.Value = "" Then
                        MyReadOriginSaftyFactorsByDatabase = True
                    Else
                        MyReadOriginSaftyFactorsByDatabase = False
                        ' Val reads the leading number using a period as the decimal separator.
                        ' "1.25" gives 1.25, "1,25" gives 1, and an empty value gives 0.
                        MyGAMMA_STEEL_BEND = Val(XMLDok.<DATA>.<GAMMA>.<GAMMA_Bending>.Value)
                        MyGAMMA_STEEL_TENSION = Val(XMLDok.<DATA>.<GAMMA>.<GAMMA_Tension>.Value)
                        MyGAMMA_STEEL_EC3 = Val(XMLDok.<DATA>.<GAMMA>.<GAMMA_Steel>.Value)
                    End If
                End If
            End If
        End If
    End Sub

    Private Function NameLastenNorm() As String
        Dim DT As DataTable
        Dim SelStr As String
        Dim DR As DataRow

        ' Quotes in the key are doubled so the literal stays intact. The key O'X becomes 'O''X'.
        SelStr = "SELECT * FROM Tab_Code_LOADS WHERE Kennung='" & Replace(MyNORM_LOADS, "'", "''") & "';"
        NameLastenNorm = ""
        Try
            DT = getDataTableFromDB(SelStr, MyProgramDB)
            DR = DT.Rows(0)
            ' Only the first matching row is used. A DB_Name of "LastDB" yields "LastDB.pbdb".
            NameLastenNorm = DR("DB_Name") & ".pbdb"
        Catch ex As Exception
        End Try
        Return NameLastenNorm


    End Function


    ''' <summary>
    ''' Besides the file name, this loads the action table name, the material key and the steel
    ''' factors, and resets the EC3 factor to 1.1. A failure is passed on to the caller.
    ''' </summary>
    Private Function NameHolzbauNorm() As String
        Dim DT As DataTable
        Dim SelStr As String
        Dim DR As DataRow

        SelStr = "SELECT * FROM Tab_Code_TIMBER WHERE Kennung='" & Replace(MyNORM_TIMBER, "'", "''") & "';"
        NameHolzbauNorm = ""
        Try
            DT = getDataTableFromDB(SelStr, MyProgramDB)
            DR = DT.Rows(0)

            NameHolzbauNorm = DR("DB_Name") & ".pbdb"
            MyTABLE_NAME_EINWIRKUNGEN = DR("TabEinwirkungen")
            MyKEY_MATERIAL_TABLE = DR("MatTabKennung")
            MyGAMMA_STEEL_BEND = DR("GAMMA_SteelBend")
            MyGAMMA_STEEL_TENSION = DR("GAMMA_SteelTension")
            ' The EC3 factor is not read from the table; it is reset to 1.1 on every call.
            MyGAMMA_STEEL_EC3 = 1.1F
        Catch ex As Exception
            Throw
        End Try

        Return NameHolzbauNorm


    End Function

    Private Sub set_ModulParamters(ByVal ModulKey As String)
        Dim DT As DataTable
        Dim SelStr As String
        Dim DR As DataRow

        ' The module table name is prefixed with the firm key, and any closing bracket in it is
        ' doubled so it stays inside the bracketed identifier.
        SelStr = "SELECT * FROM [" & Replace(MyFIRM, "]", "]]") & "_Tab_Module] WHERE Lev2Key='" & Replace(ModulKey, "'", "''") & "';"
        DT = getDataTableFromDB(SelStr, MyProgramDB)
        DR = DT.Rows(0)
        MyPrinterKeyFileName = DR("PrintKey")
    End Sub

    Private Function NameProgramDB() As String
        ' Maps the firm key to the program database file name, and several keys share the same
        ' file. The comparison needs an exact key match.
        Select Case MyFIRM
            Case "RENSAVIK"
                Return "struc_db.pbdb"
            Case "SOLLAVO"
                Return "struc_dbs.pbdb"
            Case "TORDETRO"
                Return "struc_dbw.pbdb"
            Case "ALDENIA"
                Return "struc_dbw.pbdb"
            Case "ELBETIA"
                Return "struc_ff_.pbdb"
            Case "ELBETIAMERK"
                Return "struc_ffm.pbdb"
            Case "MELLENIA"
                Return "struc_dbb.pbdb"
            Case "VELRETIX"
                Return "struc_dbbe.pbdb"
            Case "GALDETRA"
                Return "struc_db.pbdb"
            Case "BELVARIA"
                Return "struc_db.pbdb"
            Case "PRIROTO"
                Return "struc_dbh.pbdb"
            Case "GH"
                Return "struc_dbw.pbdb"
            Case "BB"
                Return "struc_dbw.pbdb"
            Case "DORRINEX"
                Return "struc_dbw.pbdb"
        End Select
        ' Any unlisted firm key gets an empty name, so the data source is just the folder.
        Return ""
    End Function

    Private Function NameConnectorDB() As String
        ' Maps the firm key to the connector database file; KeyConnectorDB lists the same keys for
        ' the matching password.
        Select Case MyFIRM
            Case "RENSAVIK"
                Return "VM_W1_0_0.pbdb"
            Case "SOLLAVO"
                Return "VM14592sfs.pbdb"
            Case "ALDENIA"
                Return "VM14592hsk.pbdb"
            Case "TORDETRO"
                Return "VM14592w.pbdb"
            Case "ELBETIA"
                Return "VM14592w.pbdb"
            Case "ELBETIAMERK"
                Return "VM14592ffm.pbdb"
            Case "MELLENIA"
                Return "VM_B1_0_0.pbdb"
            Case "VELRETIX"
                Return "VM_BE_1.pbdb"
            Case "GALDETRA"
                Return "VM_SH1_0_0.pbdb"
            Case "BELVARIA"
                Return "VM14592uf.pbdb"
            Case "PRIROTO"
                Return "VM_H1_0_0.pbdb"
            Case "GH"
                Return "GH_DATA_v1.pbdb"
            Case "BB"
                Return "BB_DATA_v1.pbdb"
            Case "DORRINEX"
                Return "VM14592w.pbdb"
        End Select
        Return ""
    End Function

    Private Function KeyConnectorDB() As String
        ' Returns the connector database password for the firm key, following the same key list as
        ' NameConnectorDB.
        Select Case MyFIRM
            Case "RENSAVIK"
                Return "<CONNECTOR_DB_PASSWORD_1>"
            Case "SOLLAVO"
                Return "<CONNECTOR_DB_PASSWORD_2>"
            Case "TORDETRO"
                Return "<CONNECTOR_DB_PASSWORD_1>"
            Case "ALDENIA"
                Return "<CONNECTOR_DB_PASSWORD_3>"
            Case "ELBETIA"
                Return "<CONNECTOR_DB_PASSWORD_1>"
            Case "ELBETIAMERK"
                Return "<CONNECTOR_DB_PASSWORD_1>"
            Case "MELLENIA"
                Return "<CONNECTOR_DB_PASSWORD_4>"
            Case "VELRETIX"
                Return "<CONNECTOR_DB_PASSWORD_5>"
            Case "GALDETRA"
                Return "<CONNECTOR_DB_PASSWORD_6>"
            Case "BELVARIA"
                Return "<CONNECTOR_DB_PASSWORD_7>"
            Case "PRIROTO"
                Return "<CONNECTOR_DB_PASSWORD_8>"
            Case "GH"
                Return "<CONNECTOR_DB_PASSWORD_9>"
            Case "BB"
                Return "<CONNECTOR_DB_PASSWORD_10>"
            Case "DORRINEX"
                Return "<CONNECTOR_DB_PASSWORD_1>"
        End Select
        ' Any unlisted firm key gets an empty password.
        Return ""
    End Function

#End Region

#Region "Auslesen und Schreiben in die Datenbanken"

    ''' <summary>
    ''' Runs one SELECT on the given connection and returns the filled result as the table
    ''' "CurTable" of a new DataSet.
    ''' </summary>
    Public Shared Function getDataTableFromDB(ByVal SelStr As String, ByVal DB_Con As OleDbConnection) As DataTable
        Dim DA As OleDbDataAdapter
        Dim DS As DataSet
        Dim MyCommand As OleDbCommand
        Dim Mytable As DataTable

        DA = New OleDbDataAdapter
        DS = New DataSet

        MyCommand = New OleDbCommand(SelStr)
        MyCommand.Connection = DB_Con

        DA.SelectCommand = MyCommand
        ' The method opens the connection itself, so it must be passed a closed one;
        ' OleDbConnection.Open throws if the connection is already open.
        DB_Con.Open()
        Try
            DA.Fill(DS, "CurTable")
            Mytable = DS.Tables("CurTable")
        Finally
            ' The connection is closed even when Fill throws, and the exception then reaches the
            ' caller.
            DB_Con.Close()
        End Try

        ' A query that matches nothing returns a table with zero rows, not Nothing.
        Return Mytable


    End Function

    Public Function get_TextByTextID(ByVal TextID As String, ByVal LandesKennung As String) As String
        ' Looks up the text in the program database's Tab_Language table.
        Return get_TextByTextID(TextID, LandesKennung, DB_MainSystem)
    End Function

    Public Function TextByTextID(ByVal TextID As String, ByVal LandesKennung As String) As String
        ' Does the same lookup as get_TextByTextID, through the program database.
        Return get_TextByTextID(TextID, LandesKennung, DB_MainSystem)
    End Function

    Public Shared Function get_TextByTextID(ByVal TextID As String, ByVal LandesKennung As String, ByVal DB_Con As OleDbConnection) As String
        Dim SelStr As String
        Dim DT As DataTable

        ' The language key selects the column. Key "DE" with ID "Mxx-0012" reads [DE] from the row
        ' where TextIndex='Mxx-0012'.
        SelStr = "SELECT [" & Replace(LandesKennung, "]", "]]") & "] FROM Tab_Language WHERE TextIndex='" & Replace(TextID, "'", "''") & "';"
        DT = getDataTableFromDB(SelStr, DB_Con)
        ' A null cell, meaning the text has no translation in that language, returns an empty
        ' string.
        If IsDBNull(DT.Rows(0).Item(LandesKennung)) Then
            get_TextByTextID = ""
        Else
            get_TextByTextID = DT.Rows(0).Item(LandesKennung)
        End If

    End Function

#End Region

End Class

' Holds the active timber and loads standard settings as shared state read from the program
' database. The two Set methods move the Code=True flag in a code table to the entry chosen by
' KennungNAD and then reread that entry into CurrentNorm. The timber reader fills the standard
' database name, identifiers and steel factors. The loads reader fills the loads entries and then
' rebuilds both standard-database connections on DBCom using CurrentNorm.NormDB, so timber
' settings must be read first. Read errors show message 1101 instead of propagating.
Imports OleDb

Public Class NormEinstellungenClass
    Public Structure NormEinstellungen
        Public NormKennung_TIMBER As String
        Public NormKennung_LOADS As String
        Public NormDB As String
        Public NameNormLastannahmenDB As String
        Public TabEinwirkungen As String

        Public KennungNAD_EC1 As String
        Public KennungNAD_EC5 As String
        Public MatTabKennung As String '{EC5 NA, EC5 bc, EC5 ad, EC5 ch, EC5 bg, EC5 hu}
    End Structure
    ''' <summary>
    ''' Shared, so the whole process works with one active setting at a time.
    ''' </summary>
    Public Shared CurrentNorm As NormEinstellungen
    ''' <summary>
    ''' These defaults stay in effect until a successful timber read overwrites the bend and tension
    ''' factors.
    ''' </summary>
    Public Shared GAMMA_SteelTension As Single = 1.25
    Public Shared GAMMA_SteelBend As Single = 1.1
    Public Shared GAMMA_Steel As Single = 1.1
    Public Shared TecApp As Boolean = True


    Public Shared Sub SetCurTimberNormIntoDB(ByVal NormID As String, ByVal DBCom As MyDBCom.DBCommands, ByVal MBox As MyMsgBox.ClassMyMsgBox)
        ' Clearing every flag first leaves only rows matching NormID flagged, so the following
        ' read picks up the new choice.
        MyDBCom.DBCommands.Ausfuehren("UPDATE Tab_Code_TIMBER SET Code=False WHERE Code=True;", DBCom.ConProgrDB)
        ' If NormID matches no row, nothing is flagged and the read below ends in message 1101.
        MyDBCom.DBCommands.Ausfuehren("UPDATE Tab_Code_TIMBER SET Code=True WHERE KennungNAD=?;", DBCom.ConProgrDB, If(NormID, ""))
        'Kompletten Datensatz auswerten
        NormEinstellungenTimberLesen(DBCom, MBox)
    End Sub


    Public Shared Sub SetCurLoadsNormIntoDB(ByVal NormID As String, ByVal DBCom As MyDBCom.DBCommands, ByVal MBox As MyMsgBox.ClassMyMsgBox)
        MyDBCom.DBCommands.Ausfuehren("UPDATE Tab_Code_LOADS SET Code=False WHERE Code=True;", DBCom.ConProgrDB)
        MyDBCom.DBCommands.Ausfuehren("UPDATE Tab_Code_LOADS SET Code=True WHERE KennungNAD=?;", DBCom.ConProgrDB, If(NormID, ""))
        'Kompletten Datensatz auswerten
        NormEinstellungenLoadsLesen(DBCom, MBox)
    End Sub


#Region "Lesen der NormEinstellungen aus der Konfigurationsdatei"
    Public Shared Sub NormEinstellungenTimberLesen(ByVal DBCom As MyDBCom.DBCommands, ByVal MBox As MyMsgBox.ClassMyMsgBox, Optional ByVal CurKennungNAD As String = "")
        Dim acttable As DataTable
        Dim tmpString As String
        ' Without an identifier the flagged row is read; with one, that row is loaded without
        ' changing the flags.
        If CurKennungNAD = "" Then
            tmpString = "SELECT * FROM Tab_Code_TIMBER WHERE Code=TRUE;"
        Else
            ' Doubling single quotes keeps the identifier inside the SQL string literal.
            tmpString = "SELECT * FROM Tab_Code_TIMBER WHERE KennungNAD='" & Replace(CurKennungNAD, "'", "''") & "';"
        End If

        Try
            acttable = MyDBCom.DBCommands.getDataTableFromDB(tmpString, DBCom.ConProgrDB)
            ' An empty result makes Rows(0) throw; the Catch turns this into message 1101, and
            ' fields assigned before the failure keep their new values.
            Dim tmpRow As DataRow = acttable.Rows(0)

            CurrentNorm.NormDB = tmpRow("DB_Name")
            CurrentNorm.NormKennung_TIMBER = tmpRow("Kennung")
            'Zusatzinformation --> Sucheinstellung für Tabellen in "TabEinwirkungen"
            CurrentNorm.TabEinwirkungen = tmpRow("TabEinwirkungen")
            CurrentNorm.KennungNAD_EC5 = tmpRow("KennungNAD")
            CurrentNorm.MatTabKennung = tmpRow("MatTabKennung")

            ' A value that CSng cannot convert also lands in the Catch, leaving the previous
            ' factor.
            GAMMA_SteelBend = CSng(tmpRow("GAMMA_SteelBend"))
            GAMMA_SteelTension = CSng(tmpRow("GAMMA_SteelTension"))

        Catch ex As Exception
            'KodeMeldungen anfordern
            MBox.ShowMyMessage(1101)
        End Try


    End Sub

    Public Shared Sub NormEinstellungenLoadsLesen(ByVal DBCom As MyDBCom.DBCommands, ByVal MBox As MyMsgBox.ClassMyMsgBox, Optional ByVal CurKennungNAD As String = "")
        Dim acttable As DataTable
        Dim tmpString As String

        If CurKennungNAD = "" Then
            tmpString = "SELECT * FROM Tab_Code_LOADS WHERE Code=TRUE"
        Else
            tmpString = "SELECT * FROM Tab_Code_LOADS WHERE KennungNAD='" & Replace(CurKennungNAD, "'", "''") & "';"
        End If

        Try
            acttable = MyDBCom.DBCommands.getDataTableFromDB(tmpString, DBCom.ConProgrDB)
            Dim tmpRow As DataRow = acttable.Rows(0)

            CurrentNorm.NameNormLastannahmenDB = tmpRow("DB_Name")
            CurrentNorm.NormKennung_LOADS = tmpRow("Kennung")
            CurrentNorm.KennungNAD_EC1 = tmpRow("KennungNAD")

            ' Uses NormDB from the last timber read together with the just-read loads name.
            Call SetNormDB(CurrentNorm.NormDB, CurrentNorm.NameNormLastannahmenDB, DBCom)
        Catch ex As Exception
            'KodeMeldungen anfordern
            MBox.ShowMyMessage(1101)
        End Try


    End Sub

    ''' <summary>
    ''' Builds each connection string from DBCom's path, the database name and the program-database
    ''' extension; the connections are only created here, not opened.
    ''' </summary>
    Private Shared Sub SetNormDB(ByVal NameNormDB As String, ByVal NameNormLastannahmenDB As String, ByVal DBCom As MyDBCom.DBCommands)
        Dim tmpstr As String

        tmpstr = "Data Source=" & DBCom.MyPath & NameNormDB & DBCom.DateiEndungProgrammDB & ";" & DBCom.DB_PROVIDER & ";Jet OLEDB:Database Password=YOUR_NORMDB_PASSWORD"
        DBCom.ConNormDB = New OleDbConnection(tmpstr)

        tmpstr = "Data Source=" & DBCom.MyPath & NameNormLastannahmenDB & DBCom.DateiEndungProgrammDB & ";" & DBCom.DB_PROVIDER & ";Jet OLEDB:Database Password=YOUR_LOADSDB_PASSWORD"
        DBCom.ConNormLastannahmenDB = New OleDbConnection(tmpstr)

    End Sub
#End Region

End Class

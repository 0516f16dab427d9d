' Writes the language chosen at startup into the program database and, for two editions, adjusts
' tables that depend on it. DateiLesen fills the shared fields first. SpracheinstellungenSchreiben
' then issues one UPDATE per setting on DB_Befehle.ConProgrDB, opening and closing the connection
' around each one. Depending on FIRM, it either selects one timber code and one load code for the
' input country or switches the active distributor through change_Distributor.
Option Explicit On
Imports OleDb
Imports system.IO
Public Class Spracheinstellung
    ''' <summary>
    ''' Holds a country code such as "D" or "GB". It decides which code rows are activated below.
    ''' </summary>
    Public Shared LandesKennungInput As String
    Public Shared LandesKennungOutput As String
    ''' <summary>
    ''' InID and OutID always hold the same value after DateiLesen. Both are written to the database
    ''' as text.
    ''' </summary>
    Public Shared InID As Integer
    Public Shared OutID As Integer
    ''' <summary>
    ''' Stays Nothing unless DateiLesen took the German or Italian branch for one edition.
    ''' </summary>
    Public Shared NewCountryID As String

    Public Shared Sub SpracheinstellungenSchreiben()
        ' Each UPDATE only changes an existing row. If Tab_ProgrammParameter has no row for the
        ' parameter name, nothing is written and no error is raised.
        Dim AEndKennungInput As New OleDbCommand("UPDATE Tab_ProgrammParameter SET Wert=? " & _
                                                 "WHERE Parameter='SpracheEingabe';", DB_Befehle.ConProgrDB)
        AEndKennungInput.Parameters.AddWithValue("@Wert", If(LandesKennungInput, ""))
        ' Open throws if the connection is already open, so every command here closes it before
        ' the next one opens it. An exception in between leaves it open.
        DB_Befehle.ConProgrDB.Open()
        AEndKennungInput.ExecuteNonQuery()
        DB_Befehle.ConProgrDB.Close()

        Dim AEndIdInput As New OleDbCommand("UPDATE Tab_ProgrammParameter SET Wert=? " & _
                                                 "WHERE Parameter='SpracheEingabeID';", DB_Befehle.ConProgrDB)
        ' Integers are stored through CStr; for example, InID 2 becomes "2" in Wert.
        AEndIdInput.Parameters.AddWithValue("@Wert", CStr(InID))
        DB_Befehle.ConProgrDB.Open()
        AEndIdInput.ExecuteNonQuery()
        DB_Befehle.ConProgrDB.Close()

        Dim AEndKennungOutput As New OleDbCommand("UPDATE Tab_ProgrammParameter SET Wert=? " & _
                                                  "WHERE Parameter='SpracheAusgabe';", DB_Befehle.ConProgrDB)
        ' LandesKennungOutput equals LandesKennungInput after DateiLesen, so both language rows
        ' receive the same code.
        AEndKennungOutput.Parameters.AddWithValue("@Wert", If(LandesKennungOutput, ""))
        DB_Befehle.ConProgrDB.Open()
        AEndKennungOutput.ExecuteNonQuery()
        DB_Befehle.ConProgrDB.Close()

        Dim AEndIDOutput As New OleDbCommand("UPDATE Tab_ProgrammParameter SET Wert=? " & _
                                                  "WHERE Parameter='SpracheAusgabeID';", DB_Befehle.ConProgrDB)
        AEndIDOutput.Parameters.AddWithValue("@Wert", CStr(OutID))
        DB_Befehle.ConProgrDB.Open()
        AEndIDOutput.ExecuteNonQuery()
        DB_Befehle.ConProgrDB.Close()
        ' The PRIROTO edition also selects the national timber and load codes. Both tables are
        ' cleared first so that at most one code per table ends up active.
        If MainClasse.FIRM.Equals("PRIROTO") Then
            Dim Aendnormen As New OleDbCommand("UPDATE Tab_Code_TIMBER SET Code=False WHERE Code=True;", DB_Befehle.ConProgrDB)
            DB_Befehle.ConProgrDB.Open()
            Aendnormen.ExecuteNonQuery()
            DB_Befehle.ConProgrDB.Close()

            Dim Aendnormen2 As New OleDbCommand("UPDATE Tab_Code_LOADS SET Code=False WHERE Code=True;", DB_Befehle.ConProgrDB)
            DB_Befehle.ConProgrDB.Open()
            Aendnormen2.ExecuteNonQuery()
            DB_Befehle.ConProgrDB.Close()

            'deutsche Codenorm
            If LandesKennungInput = "D" Then
                ' At most one of the country blocks can match, because LandesKennungInput holds a
                ' single code. For "E" or "R" none matches, and both tables keep no active code
                ' after the clearing above.
                Dim EinstellNormenD As New OleDbCommand("UPDATE Tab_Code_TIMBER SET Code=True WHERE Kennung='DIN1052:2008-12';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenD.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()

                Dim EinstellNormenD2 As New OleDbCommand("UPDATE Tab_Code_LOADS SET Code=True WHERE Kennung='DIN1055';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenD2.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()
            End If

            'englische Codenorm
            If LandesKennungInput = "GB" Then
                ' With input "GB", the timber row with Kennung 'EC 5 NAD (GB)' and the load row
                ' 'EC 1 NAD (GB)' become active. The Kennung text must match exactly, or the
                ' update touches no row.
                Dim EinstellNormenGB As New OleDbCommand("UPDATE Tab_Code_TIMBER SET Code=True WHERE Kennung='EC 5 NAD (GB)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenGB.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()

                Dim EinstellNormenGB2 As New OleDbCommand("UPDATE Tab_Code_LOADS SET Code=True WHERE Kennung='EC 1 NAD (GB)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenGB2.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()
            End If

            'italienische Codenorm
            If LandesKennungInput = "I" Then
                Dim EinstellNormenI As New OleDbCommand("UPDATE Tab_Code_TIMBER SET Code=True WHERE Kennung='EC 5 NAD (I)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenI.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()

                Dim EinstellNormenI2 As New OleDbCommand("UPDATE Tab_Code_LOADS SET Code=True WHERE Kennung='EC 1 NAD (I)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenI2.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()
            End If

            'frazösische Codenorm
            If LandesKennungInput = "F" Then
                Dim EinstellNormenF As New OleDbCommand("UPDATE Tab_Code_TIMBER SET Code=True WHERE Kennung='EC 5 NAD (F)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenF.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()

                Dim EinstellNormenF2 As New OleDbCommand("UPDATE Tab_Code_LOADS SET Code=True WHERE Kennung='EC 1 NAD (F)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenF2.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()
            End If

            'niederländische Codenorm
            If LandesKennungInput = "NL" Then
                Dim EinstellNormenNL As New OleDbCommand("UPDATE Tab_Code_TIMBER SET Code=True WHERE Kennung='EC 5 NAD (NL)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenNL.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()

                Dim EinstellNormenNL2 As New OleDbCommand("UPDATE Tab_Code_LOADS SET Code=True WHERE Kennung='EC 1 NAD (NL)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenNL2.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()
            End If

            'dänische Codenorm
            If LandesKennungInput = "DK" Then
                Dim EinstellNormenDK As New OleDbCommand("UPDATE Tab_Code_TIMBER SET Code=True WHERE Kennung='EC 5 NAD (DK)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenDK.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()

                Dim EinstellNormenDK2 As New OleDbCommand("UPDATE Tab_Code_LOADS SET Code=True WHERE Kennung='EC 1 NAD (DK)';", DB_Befehle.ConProgrDB)
                DB_Befehle.ConProgrDB.Open()
                EinstellNormenDK2.ExecuteNonQuery()
                DB_Befehle.ConProgrDB.Close()
            End If
        End If

        ' SOLLAVO switches the active distributor instead. NewCountryID is set only for D and I;
        ' for other languages Nothing is passed, which change_Distributor sends as an empty
        ' string.
        If MainClasse.FIRM.Equals("SOLLAVO") Then
            ' The table name is passed as a literal because change_Distributor splices it into its
            ' SQL. The connection must be closed when this call starts, since change_Distributor
            ' opens it itself.
            DB_Befehle.change_Distributor("sollavoTab_Distribution", NewCountryID)
        End If

    End Sub


End Class

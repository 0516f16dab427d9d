' Databases: texts, message boxes, codes, language tool 013 and project file rows,
' through MyDBCom.DBCommands on the .pbdb files built from data/*.sql.
Imports System.IO
Imports MyDBCom

Public Class DatenbankTests

    ' The test output folder (xunit may run a shadow copy of the assembly elsewhere).
    Private Shared ReadOnly Ausgabe As String = Path.GetDirectoryName(New Uri(GetType(DatenbankTests).Assembly.CodeBase).LocalPath)

    ''' <summary>Copies the named databases (and files) into a new folder, so a test may change them.</summary>
    Private Shared Function Kopie(ParamArray Dateien() As String) As String
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), "dbtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Ordner)
        For Each Datei In Dateien
            File.Copy(Path.Combine(Ausgabe, Datei), Path.Combine(Ordner, Datei))
        Next
        Return Ordner
    End Function

    ''' <summary>As 004 does it: MyPath with a trailing backslash, then the MELLENIA file names.</summary>
    Private Shared Function NeueDBCom(ByVal Ordner As String) As DBCommands
        Return ModulTestUmgebung.NeueDBCom(Ordner & "\", VM_PW:="<VM_PASSWORD>")
    End Function

    <Fact>
    Public Sub TextNachTextID_InZweiSprachen_UndFehlendeTextID()
        Dim DBCom = NeueDBCom(Ausgabe)
        Assert.Equal("Frage", DBCom.TextByTextID("MSG-T-Frage", "D"))
        Assert.Equal("Question", DBCom.get_TextByTextID("MSG-T-Frage", "GB"))
        Dim DBM As New DBManagement(Ausgabe & "\", "MELLENIA", "D", "D", "D", "DIN1052:2008-12", "DIN", "DIN1055", "DIN")
        Assert.Throws(Of IndexOutOfRangeException)(Function() DBM.TextByTextID("KEINE-TEXTID", "D"))
    End Sub

    <Fact>
    Public Sub Meldung_FuelltPlatzhalter()
        Dim MBox As New MyMsgBox.ClassMyMsgBox With {.DBCon = NeueDBCom(Ausgabe).ConProgrDB, .LandesKennungInput = "GB"}
        ' The box is closed as soon as it is open; its text is read from Mono's MessageBoxForm.
        ' Under Mono a box now and then ends its modal loop at once (Cancel, ~30 ms) before it
        ' can be read; the text is the same on each try.
        Dim Text As String = Nothing
        For Versuch = 1 To 3
            Text = MitMeldung(Sub() MBox.ShowMyMessage(1004, "Pos 7"))
            If Text IsNot Nothing Then Exit For
        Next
        Assert.Equal("Delete position Pos 7?", Text)
    End Sub

    <Fact>
    Public Sub Normen_LesenUndUmstellen()
        Dim Ordner = Kopie("struc_dbb.pbdb", "code_timber.pbdb", "code_loads.pbdb")
        Dim DBCom = NeueDBCom(Ordner)
        Dim MBox As New MyMsgBox.ClassMyMsgBox With {.DBCon = DBCom.ConProgrDB, .LandesKennungInput = "D"}
        NormEinstellungen.NormEinstellungenClass.NormEinstellungenTimberLesen(DBCom, MBox)
        NormEinstellungen.NormEinstellungenClass.NormEinstellungenLoadsLesen(DBCom, MBox)
        Assert.Equal("DIN1052:2008-12", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER)
        Assert.Equal("DIN1055", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS)
        DBCom.ConNormDB.Open() : DBCom.ConNormDB.Close()
        DBCom.ConNormLastannahmenDB.Open() : DBCom.ConNormLastannahmenDB.Close()

        NormEinstellungen.NormEinstellungenClass.SetCurTimberNormIntoDB("GB", DBCom, MBox)
        Assert.Equal("EC 5 NAD (GB)", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER)
        Assert.Equal(1, DBCommands.getDataTableFromDB("SELECT * FROM Tab_Code_TIMBER WHERE Code=True;", DBCom.ConProgrDB).Rows.Count)
        ' The EC 5 tables of the code database: glulam GL24h with its γM of the UK annex.
        Assert.Equal(1.25F, New Statik_DIN.Statik_DIN_AnhangF With {.DBCom = DBCom, .Sprache = New Spracheinstellungen(DBCom, "D", "D", "D")}.get_charFestigkeiten(4, 0).GAMMA_M)
    End Sub

    <Fact>
    Public Sub SpracheFestlegen_SchreibtSprache_DieSpracheinstellungenLiest()
        Dim Ordner = Kopie("SpracheFestlegen.exe", "OleDb.dll", "struc_dbb.pbdb")
        File.WriteAllText(Path.Combine(Ordner, "sprache.dat"), "1033" & vbCrLf)
        Dim Start As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(Ordner, "SpracheFestlegen.exe") & """ MELLENIA") With {
            .WorkingDirectory = Ordner, .UseShellExecute = False}
        Using P = Diagnostics.Process.Start(Start)
            P.WaitForExit()
            Assert.Equal(0, P.ExitCode)
        End Using

        Dim Sprache As New Spracheinstellungen(NeueDBCom(Ordner))
        Assert.Equal("1", Sprache.SpracheinstellungenLesenKennungFuerEingabe().Rows(0)("Wert"))
        Sprache.SpracheinstellungenLesenKennungFuerAusgabe()
        Assert.Equal("GB", Sprache.LandesKennungInput)
        Assert.Equal("GB", Sprache.LandesKennungOutput)
    End Sub

    <Fact>
    Public Sub Projektdatei_ZeileAnfuegenUndLoeschen()
        Dim Ordner = Kopie("struc_dbb.pbdb", "VM_B1_0_0.pbdb", "file_temp.pbdb")
        Dim DBCom = NeueDBCom(Ordner)
        Dim Projekt As String = Path.Combine(Ordner, "projekt.pbdb")
        File.Copy(Path.Combine(Ordner, "file_temp.pbdb"), Projekt)
        DBCom.ProjektDatenbankenInitialisieren(Projekt)
        Dim Anzahl = Function() DBCommands.getDataTableFromDB("SELECT * FROM Tab_ProjektVerwaltung WHERE PositionName='SinglePosition';", DBCom.ConProjectDB).Rows.Count

        DBCommands.AddTableRow("PositionName", "SinglePosition", "Tab_ProjektVerwaltung", DBCom.ConProjectDB)
        Assert.Equal(1, Anzahl())
        DBCommands.DelTableRow("PositionName", "SinglePosition", "Tab_ProjektVerwaltung", DBCom.ConProjectDB)
        Assert.Equal(0, Anzahl())
    End Sub

End Class

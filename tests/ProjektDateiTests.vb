Imports ProjektDateiLesenSchreibenMitXml
Imports VersionsKonverter
Imports MyDBCom
Imports StructurenDefinieren.SructurenDefInterface

''' <summary>
''' Round trips of a project through the XML project file, and upgrades of old project databases to
''' the current template; each test works on a file or folder under a random name in the temp
''' directory.
''' </summary>
Public Class ProjektDateiTests

    <Fact>
    Public Sub ProjektXml_ZweiPositionenSchreibenUndLesen()
        ' A random name keeps this file apart from other runs; the file is written by the steps
        ' below and read back afterwards.
        Dim Datei As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xpro")
        Dim Schreiben As New ProjektDateiSchreiben(Datei, True)
        ' The sixth argument, "7", is what getProjektTemplateVersion returns further down.
        Schreiben.aktuallisiereProjektEigenschaften("Halle", "Dach", "1.0", "01.02.2026", "03.02.2026", "7")
        ' The last argument is the status flag as text: "True" here comes back as True for Pos1.
        Schreiben.aktuallisierePositionEigenschaften("Pos1", "M01", "Sparren", "1", "0", "", "True")
        Schreiben.aktuallisierePositionEigenschaften("Pos2", "M14", "Pfette", "0", "0", "", "False")
        Schreiben.aktualisiereEingabeSatz("Pos2", "T10-01", "240", "Spannweite")
        Schreiben.aktualisiereErgebnisSatz("Pos1", "eta", "0.85")
        ' A position without input records fails to save; the file stays as it was.
        Schreiben.aktualisiereEingabeSaetze(New PrivatePositionDataSetForXml With {.CurPosProperties = New PrivatePositionProperties With {.PositionName = "Pos1"}})

        ' The reader opens the file anew, so every assertion below checks what was written, not
        ' the writer's memory.
        Dim Lesen As New ProjektDateiLesen(Datei)
        Assert.Equal("Halle", Lesen.getProjektName())
        Assert.Equal("7", Lesen.getProjektTemplateVersion())
        ' Still two positions: the failed save of Pos1 above left the file as it was.
        Assert.Equal(2, Lesen.CountPositionen)
        Assert.Equal("Pos1", Lesen.getPositionName(0))
        Assert.Equal("M14", Lesen.getPositionModulIndex("Pos2"))
        Assert.True(Lesen.getPositionStatusFlag("Pos1"))
        Assert.Equal("240", Lesen.getPositionEingabeDatenSatzWert("Pos2", "T10-01"))
        ' Results are looked up by position index, 0 being Pos1, while input records are looked up
        ' by position name.
        Assert.Equal("0.85", Lesen.getPositionErgebnisSatzWert(0, "eta"))
        ' A new input record goes after the position's existing ones.
        Dim Pos2 = Lesen.getPositionByName("Pos2")
        ' Only the in-memory Pos2 is changed; the file is not read again, so the order is checked
        ' on that object.
        PositionPropertiesClass.aktualisierePositionEingabeDatenSatzWertLokal(Pos2, "T10-02", "60")
        Assert.Equal({"240", "60"}, Pos2.EingabeDaten.Saetze.Select(Function(s) s.Wert))
        IO.File.Delete(Datei)
    End Sub

    <Fact>
    Public Sub VersionsKonverter_AlteProjektDatenbankInAktuelleVorlage()
        ' VM_DB is left Nothing, so only the program databases from the test output are set up.
        Dim DBCom = NeueDBCom(AppDomain.CurrentDomain.BaseDirectory & "\", VM_DB:=Nothing)
        Dim Projekt As New PrivateProjectProperties With {.ProjectName = "Alt",
            .FileDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName}
        Projekt.FileName = IO.Path.Combine(Projekt.FileDirectory, "Alt.pbdb")
        ' The project starts as a copy of the template database file_temp.pbdb.
        IO.File.Copy(DBCom.MyPath & "file_temp.pbdb", Projekt.FileName)
        DBCom.ProjektDatenbankenInitialisieren(Projekt.FileName)
        ' Layout of 30-07-2007: the project properties are columns of one row.
        Dim Befehl As New OleDb.OleDbCommand("DROP TABLE Tab_ProjektEigenschaften", DBCom.ConProjectDB)
        ' The command runs on the project connection, so it is opened for the two statements and
        ' closed again before the helper calls below, which are handed the same connection.
        DBCom.ConProjectDB.Open()
        Befehl.ExecuteNonQuery()
        Befehl.CommandText = "CREATE TABLE Tab_ProjektEigenschaften (ProjektName TEXT, ProjektBeschreibung TEXT, ErstellungsDatum TEXT)"
        Befehl.ExecuteNonQuery()
        DBCom.ConProjectDB.Close()
        DBCommands.AddTableRow("ProjektName", "Alt", "Tab_ProjektEigenschaften", DBCom.ConProjectDB)
        DBCommands.AddTableRow("PositionName", "Pos1", "Tab_ProjektVerwaltung", DBCom.ConProjectDB)
        ' Sets the description of Pos1, which must survive the conversion.
        DBCom.change_PositionNameInProjektverwaltung("Pos1", "Pos1", "Sparren")
        DBCommands.AddTableRow("PositionName", "Pos1", "Tab_PosDaten", DBCom.ConProjectDB)

        Dim Konverter As New VersionsKonverterClass With {.DBCom = DBCom}
        ' Before conversion the old single-row layout is reported as the 30-07-2007 template.
        Assert.Equal("V-MELLENIA-30-07-2007", Konverter.get_ProjectTemplateVersion())
        Konverter.ProjektInAktuelleVersionKonvertieren(Projekt)
        Assert.Equal("V-MELLENIA-14-09-2011", Konverter.get_ProjectTemplateVersion())
        ' Conversion leaves the old database beside the project as Alt.bak.
        Assert.True(IO.File.Exists(IO.Path.Combine(Projekt.FileDirectory, "Alt.bak")))
        Dim Positionen = DBCommands.getDataTableFromDB("SELECT PositionName, PosBeschreibung FROM Tab_ProjektVerwaltung", DBCom.ConProjectDB)
        Assert.Equal(1, Positionen.Rows.Count)
        Assert.Equal("Sparren", Positionen.Rows(0)("PosBeschreibung"))
        Assert.Equal(1, DBCommands.getDataTableFromDB("SELECT PositionName FROM Tab_PosDaten", DBCom.ConProjectDB).Rows.Count)
        IO.Directory.Delete(Projekt.FileDirectory, True)
    End Sub

    <Fact>
    Public Sub VersionsKonverter_AlteSollavoVorlageBehaeltProjektBeschreibung()
        ' Both databases are copied into a folder of its own, because the ALTER TABLE statements
        ' below change the program database and must not touch the copies in the test output.
        Dim Ordner As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        For Each Datei In {"struc_dbb.pbdb", "file_temp.pbdb"}
            IO.File.Copy(AppDomain.CurrentDomain.BaseDirectory & "\" & Datei, Ordner & "\" & Datei)
        Next
        Dim DBCom = NeueDBCom(Ordner & "\", VM_DB:=Nothing)
        ' With the firm set to SOLLAVO, template versions carry that firm's name, so the
        ' conversion table needs columns for both SOLLAVO versions.
        DBCom.FIRM = "SOLLAVO"
        DBCommands.Ausfuehren("ALTER TABLE Tab_KonvertPosData ADD COLUMN [V-SOLLAVO-14-09-2011] TEXT", DBCom.ConProgrDB)
        DBCommands.Ausfuehren("ALTER TABLE Tab_KonvertPosData ADD COLUMN [V-SOLLAVO-30-07-2007] TEXT", DBCom.ConProgrDB)
        Dim Projekt As New PrivateProjectProperties With {.ProjectName = "Alt", .FileDirectory = Ordner, .FileName = Ordner & "\Alt.pbdb"}
        IO.File.Copy(Ordner & "\file_temp.pbdb", Projekt.FileName)
        DBCom.ProjektDatenbankenInitialisieren(Projekt.FileName)
        DBCommands.Ausfuehren("DROP TABLE Tab_ProjektEigenschaften", DBCom.ConProjectDB)
        DBCommands.Ausfuehren("CREATE TABLE Tab_ProjektEigenschaften (ProjektName TEXT, ProjektBeschreibung TEXT, ErstellungsDatum TEXT)", DBCom.ConProjectDB)
        ' Only ProjektBeschreibung is filled, so its value is what has to reach the new layout.
        DBCommands.Ausfuehren("INSERT INTO Tab_ProjektEigenschaften (ProjektName, ProjektBeschreibung) VALUES ('Alt', 'Halle Nord')", DBCom.ConProjectDB)

        Dim Konverter As New VersionsKonverterClass With {.DBCom = DBCom}
        Konverter.ProjektInAktuelleVersionKonvertieren(Projekt)
        Assert.Equal("V-SOLLAVO-14-09-2011", Konverter.get_ProjectTemplateVersion())
        ' After conversion each property is a row of ProjektEigenschaft and Wert, and the old
        ' column's text is carried into the ProjektBeschreibung row.
        Assert.Equal("Halle Nord", DBCommands.getDataTableFromDB("SELECT Wert FROM Tab_ProjektEigenschaften WHERE ProjektEigenschaft='ProjektBeschreibung'", DBCom.ConProjectDB).Rows(0)(0))
        IO.Directory.Delete(Ordner, True)
    End Sub

End Class

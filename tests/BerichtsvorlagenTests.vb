' Report templates of the MELLENIA modules: the result panel's text in Tab_TextCodeForOutput
' (drawn by AusgabeFormel) and the print template data/<PrintKey>.xml (read by
' XmlZuTextControlClient) use only variables the module's output class sets for a sample case; a
' report computed through the module's form prints the form's captions.
Imports System.IO
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports MyDBCom
Imports Ausgabe
Imports TextDarstellungMitTXTextControlMitDBManagement

Public Class BerichtsvorlagenTests

    <Fact>
    Public Sub Vorlagen_NutzenNurVariablenDerAusgabeklasse()
        ' Each module test ends with its sample case's variables in AusgabeKonstruktor.OutputVariables
        ' and its databases in ModulTestUmgebung.
        Dim Faelle As New Dictionary(Of String, Action) From {
            {"01", Sub() Call New ModulM01M03Tests().M01_Aufsparrendaemmung_HandwertUndAusgabe()},
            {"03", Sub() Call New ModulM01M03Tests().M03_HolzHolz_HandwertUndAusgabe()},
            {"06", Sub() Call New ModulM06M07Tests().M06_NebentraegerAnHaupttraeger_HandwertUndAusgabe()},
            {"07", Sub() Call New ModulM06M07Tests().M07_StahlblechAufHolz_HandwertUndAusgabe()},
            {"08", Sub() Call New ModulM08M12M13Tests().M08_Ausklinkung_HandwertUndAusgabe()},
            {"10", Sub() Call New ModulM10M14M0601Tests().M10_Querzug_HandwertUndAusgabe()},
            {"12", Sub() Call New ModulM08M12M13Tests().M12_Auflagerverstaerkung_HandwertUndAusgabe()},
            {"13", Sub() Call New ModulM08M12M13Tests().M13_Verbundtraeger_HandwertUndAusgabe()},
            {"14", Sub() Call New ModulM10M14M0601Tests().M14_Balkenverstaerkung_HandwertUndAusgabe()},
            {"0601", Sub() Call New ModulM0601Tests().M0601_Verbundbalken_Handwert()},
            {"0303", Sub() Call New ModulFormWpfTests().Modul06Und0303_LadenOhneWpf_0303Rechnet()}}
        Dim Daten = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "data")
        ' The sketches the print preview saves before it reads a template (pic<n>.bmp in MyPath), blank.
        Dim Bilder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName & Path.DirectorySeparatorChar
        For i = 0 To 5
            Using b As New Bitmap(8, 8)
                b.Save(Bilder & "pic" & i & ".bmp", Imaging.ImageFormat.Bmp)
            End Using
        Next

        For Each Fall In Faelle
            Fall.Value.Invoke()
            Dim V = AusgabeKonstruktor.OutputVariables
            Dim Formel As New AusgabeFormel With {.AusgabeKonstruktorObj = New AusgabeKonstruktor With {.DBCom = DBCom, .Sprache = Sprache}}
            Dim Titel = DBCom.get_TextByTextID("STR-Modul" & Fall.Key, "D")
            ' frm_Modul01_DIN asks for the DIN text only, the other forms for DIN or EC.
            For Each Norm In If(Fall.Key = "01", {"DIN1052-08"}, {"DIN1052-08", "EC"})
                Dim TextCode As String = DBCommands.getDataTableFromDB("SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M" & Fall.Key & "-D-" & Norm & "';", DBCom.ConProgrDB).Rows(0)("TextCode")
                For Each Name As Match In Regex.Matches(TextCode, "\[(?:VAR|IF)\](\w+)")
                    Assert.True(V.ContainsKey(Name.Groups(1).Value), "M" & Fall.Key & ": " & Name.Groups(1).Value)
                Next
                Using Bild As New Bitmap(600, 400), g = Graphics.FromImage(Bild)
                    AusgabeTabulator.InitialisiereBITMAP(Bild)
                    Formel.SendOutputToDisplay(g, TextCode, Nothing, Nothing)
                End Using
            Next
            ' PrintKey and PrintKeyEC of a MELLENIA module name the same report.
            Dim tc As New TXTextControl.TextControl
            Dim Bericht As New XmlZuTextControlClient(tc, Path.Combine(Daten, "Modul" & Fall.Key & ".xml"), DBCom, Sprache) With {.OutputVariables = V, .MyPath = Bilder}
            For Each Name As Xml.XmlNode In Bericht.XmlDoc.SelectNodes("//VAR")
                Assert.True(V.ContainsKey(Name.InnerText), Fall.Key & ": " & Name.InnerText)
            Next
            Bericht.behandleRoot()
            tc.SelectAll()
            Assert.StartsWith(Titel, tc.Selection.Text)
            Assert.Contains("Nachweis nach: DIN1052:2008-12", tc.Selection.Text)
            ' With output language English the report's captions (TXTID) read in English, none in German.
            Dim Englisch As New TXTextControl.TextControl
            Call New XmlZuTextControlClient(Englisch, Path.Combine(Daten, "Modul" & Fall.Key & ".xml"), DBCom, New Spracheinstellungen(DBCom, "D", "GB", "D")) With {.OutputVariables = V, .MyPath = Bilder}.behandleRoot()
            Englisch.SelectAll()
            Dim NormZeile = Bericht.XmlDoc.SelectSingleNode("//LINE[VAR='CodeTimber']/TXTID")
            Assert.NotNull(NormZeile)
            Assert.Contains(DBCom.get_TextByTextID(NormZeile.InnerText, "GB") & ": DIN1052:2008-12", Englisch.Selection.Text)
            For Each ID As Xml.XmlNode In Bericht.XmlDoc.SelectNodes("//TXTID")
                Dim Deutsch = DBCom.get_TextByTextID(ID.InnerText, "D")
                If Deutsch.Length > 3 And Not DBCom.get_TextByTextID(ID.InnerText, "GB").Contains(Deutsch) Then Assert.DoesNotContain(Deutsch, Englisch.Selection.Text)
            Next
        Next

        ' Computed through its form, a module's report prints the captions the form hands over (member
        ' group, load-duration option of the label table, without the mnemonic "&"), not control names.
        Dim Haupt = ModulFormularTests.Starten()
        Try
            ModulFormularTests.Rechnen(Haupt, "Modul03", New Dictionary(Of String, String) From {{"opt_LED3", Nothing}})
            For i = 0 To MainForms.frm_MainMDI.BMPCollection.Count - 1
                CType(MainForms.frm_MainMDI.BMPCollection(i), Bitmap).Save(Bilder & "pic" & i & ".bmp", Imaging.ImageFormat.Bmp)
            Next
            Dim tc As New TXTextControl.TextControl
            Call New XmlZuTextControlClient(tc, Path.Combine(Daten, "Modul03.xml"), DBCom, Sprache) With {.OutputVariables = AusgabeKonstruktor.OutputVariables, .MyPath = Bilder}.behandleRoot()
            tc.SelectAll()
            Assert.Contains("Seitenholz: Nadelholz", tc.Selection.Text)
            Assert.Contains("Lasteinwirkungsdauer: mittel,", tc.Selection.Text)
        Finally
            ModulFormularTests.Beenden(Haupt)
        End Try
    End Sub

End Class

' Tests of 020 TextDarstellungMitTXTextControl: a report XML rendered into the TX Text Control
' stand-in (stubs/TXTextControl), with texts from struc_dbb built from data/struc_dbb.sql.
Imports System.IO
Imports MyDBCom
Imports TextDarstellungMitTXTextControlMitDBManagement

Public Class TextControlTests

    <Fact>
    Public Sub BerichtMitTabelleUndVariableLandetImTextControl()
        Dim DBCom = NeueDBCom(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\", VM_DB:=Nothing)
        Dim Datei = Path.GetTempFileName()
        File.WriteAllText(Datei, "<ROOT><DOC>" &
            "<FONT SIZE=""12"" NAME=""Arial"" BOLD=""True""/><TXTID>STR-B03</TXTID>" &
            "<LINE><TEXT T=""b = ""/><VAR>Ausg_b</VAR></LINE>" &
            "<TAB ROWS=""2"" COLS=""2"" BORDERS=""ALL""><COL WIDTH=""30""/><COL WIDTH=""50""/>" &
            "<ROW><CELL><TEXT T=""Breite""/></CELL><CELL><VAR>Ausg_b</VAR><TEXT T="" mm""/></CELL></ROW>" &
            "<ROW><CELL><TXTID>STR-B03</TXTID></CELL><CELL><VAR>Ausg_h</VAR></CELL></ROW></TAB>" &
            "</DOC></ROOT>")

        Dim tc As New TXTextControl.TextControl
        Dim Bericht As New XmlZuTextControlClient(tc, Datei, DBCom, New Spracheinstellungen(DBCom, "D", "D", "D"))
        Bericht.OutputVariables = New System.Collections.Specialized.StringDictionary From {{"Ausg_b", "120"}, {"Ausg_h", "240"}}
        Bericht.behandleRoot()
        File.Delete(Datei)

        tc.SelectAll()
        Dim Text = tc.Selection.Text
        Assert.True(Text.StartsWith("Bauteile"))
        Assert.Contains("b = 120", Text)
        Dim Tabelle = tc.Tables.GetItem(11)
        Assert.Equal("Breite", Tabelle.Cells.GetItem(1, 1).Text)
        Assert.Equal("120 mm", Tabelle.Cells.GetItem(1, 2).Text)
        Assert.Equal("Bauteile", Tabelle.Cells.GetItem(2, 1).Text)
        Assert.Equal("240", Tabelle.Cells.GetItem(2, 2).Text)
        Assert.True(Text.IndexOf("b = 120") < Text.IndexOf("Breite"))
    End Sub

End Class

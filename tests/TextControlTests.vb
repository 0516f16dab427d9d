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
            "<PIC PATH=""MyPath"" VARIABLENAME=""Ausg_Bild"" SCALE=""50""/>" &
            "<TAB ROWS=""2"" COLS=""2"" BORDERS=""ALL""><COL WIDTH=""30""/><COL WIDTH=""50""/>" &
            "<ROW><CELL><TEXT T=""Breite""/></CELL><CELL><VAR>Ausg_b</VAR><TEXT T="" mm""/></CELL></ROW>" &
            "<ROW><CELL><TXTID>STR-B03</TXTID></CELL><CELL><VAR>Ausg_h</VAR></CELL></ROW></TAB>" &
            "</DOC></ROOT>")

        ' A picture named by a variable, without the optional ALIGN and ENDUNG: pic<value>.bmp, left.
        Dim Bild = Path.GetFileNameWithoutExtension(Path.GetRandomFileName())
        Using b As New System.Drawing.Bitmap(20, 10)
            b.Save(Path.Combine(Path.GetTempPath(), "pic" & Bild & ".bmp"), System.Drawing.Imaging.ImageFormat.Bmp)
        End Using

        Dim tc As New TXTextControl.TextControl
        Dim Bericht As New XmlZuTextControlClient(tc, Datei, DBCom, New Spracheinstellungen(DBCom, "D", "D", "D")) With {.MyPath = Path.GetTempPath()}
        Bericht.OutputVariables = New System.Collections.Specialized.StringDictionary From {{"Ausg_b", "120"}, {"Ausg_h", "240"}, {"Ausg_Bild", Bild}}
        Bericht.behandleRoot()
        File.Delete(Datei)
        File.Delete(Path.Combine(Path.GetTempPath(), "pic" & Bild & ".bmp"))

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

    ''' <summary>
    ''' The report footer's tab in the PDF export: no "?" for it, and the text behind it at the next
    ''' tab stop, where the preview's DrawString puts it (Arial 10 pt, the stand-in's default).
    ''' </summary>
    <Fact>
    Public Sub PdfSetztTabWieDieVorschau()
        Dim tc As New TXTextControl.TextControl
        tc.Selection.Text = "12/15/2026" & vbTab & "Seite 1"
        Dim Datei = Path.GetTempFileName()
        tc.Save(Datei, TXTextControl.StreamType.AdobePDFFormat)
        Dim Teile = System.Text.RegularExpressions.Regex.Matches(File.ReadAllText(Datei), "([\d.]+) [\d.]+ Td \((.*?)\) Tj").Cast(Of System.Text.RegularExpressions.Match)().ToList()
        File.Delete(Datei)
        Assert.Equal({"12/15/2026", "Seite 1"}, Teile.Select(Function(m) m.Groups(2).Value))
        Dim Format As New System.Drawing.StringFormat(System.Drawing.StringFormat.GenericTypographic)
        Format.FormatFlags = Format.FormatFlags Or System.Drawing.StringFormatFlags.MeasureTrailingSpaces
        Using Flaeche = System.Drawing.Graphics.FromImage(New System.Drawing.Bitmap(1, 1)), Schrift As New System.Drawing.Font("Arial", 100, System.Drawing.GraphicsUnit.Pixel)
            Assert.Equal(Flaeche.MeasureString("12/15/2026" & vbTab, Schrift, System.Drawing.PointF.Empty, Format).Width / 10.0, Val(Teile(1).Groups(1).Value) - Val(Teile(0).Groups(1).Value), 1)
        End Using
    End Sub

    <System.Runtime.InteropServices.DllImport("gdiplus", CharSet:=System.Runtime.InteropServices.CharSet.Ansi)>
    Private Shared Function GdipGetPostScriptGraphicsContext(file As String, width As Integer, height As Integer, dpiX As Double, dpiY As Double, ByRef graphics As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' A page as printed, on the PostScript graphics that Mono prints on (made here without a printer): the text,
    ''' a table border and a 1 inch wide image at the left margin of 1 inch all start at 72 pt, the text set in 10 pt.
    ''' </summary>
    <Fact>
    Public Sub DruckSetztTextLinieUndBildInEinemMassstab()
        Dim Bilddatei = Path.GetTempFileName()
        Using Bild As New System.Drawing.Bitmap(96, 48)
            Bild.SetResolution(96, 96)
            Bild.Save(Bilddatei, System.Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim tc As New TXTextControl.TextControl
        tc.Selection.Text = "Seite" & vbLf & vbLf
        tc.Images.Add(New TXTextControl.Image With {.FileName = Bilddatei}, TXTextControl.HorizontalAlignment.Left, 6, TXTextControl.ImageInsertionMode.AsCharacter)
        tc.Select(tc.Selection.Start + 1, 0)
        tc.Tables.Add(1, 1, 10)
        tc.Tables.GetItem(10).Cells.GetItem(1, 1).CellFormat.BottomBorderWidth = 20
        File.Delete(Bilddatei)

        Dim Datei = Path.GetTempFileName()
        Dim Kontext As IntPtr
        System.Drawing.Graphics.FromImage(New System.Drawing.Bitmap(1, 1)).Dispose() ' GDI+ is started
        Assert.Equal(0, GdipGetPostScriptGraphicsContext(Datei, 595, 842, 300, 300, Kontext))
        Using g = System.Drawing.Graphics.FromHdc(Kontext)
            tc.SeiteDrucken(g, 0)
        End Using
        Dim Seite = File.ReadAllText(Datei)
        File.Delete(Datei)
        Dim Zahl = "(-?[\d.]+)"
        Dim Text = System.Text.RegularExpressions.Regex.Match(Seite, $"{Zahl} 0 0 {Zahl} {Zahl} {Zahl} Tm")
        Dim Linie = System.Text.RegularExpressions.Regex.Match(Seite, $"{Zahl} {Zahl} m {Zahl} {Zahl} l S")
        Dim Grafik = System.Text.RegularExpressions.Regex.Match(Seite, $"\[ {Zahl} 0 0 {Zahl} {Zahl} {Zahl} \] concat")
        Assert.Equal(10, Val(Text.Groups(1).Value), 1)
        Assert.Equal(72, Val(Text.Groups(3).Value), 1)
        Assert.Equal(72, Val(Linie.Groups(1).Value), 1)
        Assert.Equal(72, Val(Grafik.Groups(1).Value), 1)
        Assert.Equal(72, Val(Grafik.Groups(3).Value), 1)
    End Sub

End Class

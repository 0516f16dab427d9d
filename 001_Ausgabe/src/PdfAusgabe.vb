Imports System.Xml

Namespace Global.PdfAusgabe
    ''' <summary>
    ''' Writes a module's report as a PDF file: the print template PathXml\NameXml with its
    ''' TXTID texts from the database and its VAR entries from OutputVariables, as plain text
    ''' lines in Helvetica on A4 pages. Without a template it writes every output variable as
    ''' "name = value". Returns the path of the written file.
    ''' </summary>
    Public Class PdfAusgabeClass
        ''' <summary>
        ''' Used only for TXTID nodes of the template, so it may stay Nothing when the template has
        ''' none or when no template exists.
        ''' </summary>
        Public CurDBConnect As MyDBCom.DBManagement
        ''' <summary>
        ''' StringDictionary keeps its keys in lower case, so the fallback list prints lower-case
        ''' names. A missing key yields Nothing, which adds nothing to a line.
        ''' </summary>
        Public OutputVariables As Collections.Specialized.StringDictionary
        Public MyPath As String
        Public PathXml As String
        Public NameXml As String
        Public AusgabeDatenPath As String
        Public PROGRAMM_NAME As String
        Public PROGRAMM_VERSION As String

        ''' <summary>
        ''' Zeilen and CurZeile are not reset by erzeugeAusgabePDF, so a second call on the same
        ''' object writes the lines of the first call again before its own.
        ''' </summary>
        Private Zeilen As New List(Of String)
        Private CurZeile As String = ""

        Public Function erzeugeAusgabePDF() As String
            Zeilen.Add(PROGRAMM_NAME & " " & PROGRAMM_VERSION)
            Zeilen.Add("")
            ' If(…, "") keeps Nothing away from Path.Combine.
            Dim Vorlage As String = IO.Path.Combine(If(PathXml, ""), If(NameXml, ""))
            ' In VB, Nothing compares equal to "", so a NameXml of Nothing also takes the variable
            ' list.
            If NameXml <> "" AndAlso IO.File.Exists(Vorlage) Then
                Dim XmlDoc As New XmlDocument
                XmlDoc.Load(Vorlage)
                behandle(XmlDoc.DocumentElement)
                ' Text after the last PARA, NEWPAGE or LINE is still in CurZeile and becomes the
                ' final line.
                Zeilen.Add(CurZeile)
            Else
                For Each Key As String In OutputVariables.Keys
                    Zeilen.Add(Key & " = " & OutputVariables(Key))
                Next
            End If
            ' Example: NameXml "M14a.xml" gives M14a.pdf in AusgabeDatenPath, and Nothing gives
            ' Ausgabe.pdf. WriteAllBytes replaces an existing file.
            Dim Datei As String = IO.Path.Combine(If(AusgabeDatenPath, ""), IO.Path.GetFileNameWithoutExtension(If(NameXml, "Ausgabe")) & ".pdf")
            IO.File.WriteAllBytes(Datei, PdfSchreiben())
            Return Datei
        End Function

        ''' <summary>
        ''' Recursive walk: leaf elements add text to CurZeile, while PARA, NEWPAGE and LINE end a
        ''' line after their children.
        ''' </summary>
        Private Sub behandle(ByVal node As XmlNode)
            Select Case node.Name
                Case "TEXT", "SYM", "TIEF", "HOCH", "FORMEL"
                    CurZeile &= node.InnerText
                Case "TXTID"
                    CurZeile &= CurDBConnect.TextByTextID(node.InnerText, CurDBConnect.KennungSpracheOutput)
                Case "VAR"
                    CurZeile &= OutputVariables(node.InnerText)
                ' NEWPAGE only ends a line. Page breaks come solely from the 60-line count in
                ' PdfSchreiben.
                Case "PARA", "NEWPAGE", "LINE"
                    For Each Kind As XmlNode In node.ChildNodes
                        behandle(Kind)
                    Next
                    Zeilen.Add(CurZeile)
                    CurZeile = ""
                Case "IF"
                    ' Child 0 holds the variable name and the value compared with it, child 1 THEN
                    ' and child 2 (if any) ELSE.
                    Dim Bedingung As XmlNode = node.ChildNodes(0)
                    ' A missing variable yields Nothing, which equals "" in VB, so it matches an
                    ' empty comparison value.
                    If OutputVariables(Bedingung.ChildNodes(0).InnerText) = Bedingung.ChildNodes(1).InnerText Then
                        behandle(node.ChildNodes(1))
                    ElseIf node.ChildNodes.Count = 3 Then
                        behandle(node.ChildNodes(2))
                    End If
                ' Text nodes are named #text, land here and have no children, so bare text not
                ' wrapped in TEXT or similar is dropped.
                Case Else
                    For Each Kind As XmlNode In node.ChildNodes
                        behandle(Kind)
                    Next
            End Select
        End Sub

        ''' <summary>
        ''' PDF 1.4 with one Type1 font; 60 lines of 11 pt per A4 page.
        ''' </summary>
        Private Function PdfSchreiben() As Byte()
            ' Lengths and offsets are counted in the same code page as the bytes finally written,
            ' which matches the font's WinAnsiEncoding.
            Dim Enc As Text.Encoding = Text.Encoding.GetEncoding(1252)
            Dim Objekte As New List(Of String)
            ' Example: 125 lines give Ceiling(2.08) = 3 pages of 60, 60 and 5 lines.
            Dim AnzSeiten As Integer = Math.Max(1, CInt(Math.Ceiling(Zeilen.Count / 60)))
            Dim Kids As String = ""
            ' An object's number is its list index + 1: 1 is the catalog, 2 the page tree (filled
            ' in after the loop, once Kids is known) and 3 the font. Each page then adds a page
            ' object and its content stream.
            Objekte.Add("<< /Type /Catalog /Pages 2 0 R >>")
            Objekte.Add("")
            Objekte.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            For Seite As Integer = 0 To AnzSeiten - 1
                Dim Inhalt As New Text.StringBuilder("BT /F1 11 Tf 14 TL 50 800 Td" & vbLf)
                For i As Integer = Seite * 60 To Math.Min(Zeilen.Count, (Seite + 1) * 60) - 1
                    ' The backslash is escaped first, so the escapes added for parentheses are not
                    ' doubled.
                    Inhalt.Append("(" & Zeilen(i).Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") Tj T*" & vbLf)
                Next
                Inhalt.Append("ET")
                ' Before the two Adds, Count + 1 is the number the page object gets, and Count + 2
                ' the number of its content stream, which is added next.
                Kids &= (Objekte.Count + 1) & " 0 R "
                Objekte.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (Objekte.Count + 2) & " 0 R >>")
                Objekte.Add("<< /Length " & Enc.GetByteCount(Inhalt.ToString) & " >>" & vbLf & "stream" & vbLf & Inhalt.ToString & vbLf & "endstream")
            Next
            Objekte(1) = "<< /Type /Pages /Kids [" & Kids & "] /Count " & AnzSeiten & " >>"

            Dim Pdf As New Text.StringBuilder("%PDF-1.4" & vbLf)
            Dim Xref As New Text.StringBuilder("xref" & vbLf & "0 " & (Objekte.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For i As Integer = 0 To Objekte.Count - 1
                ' Each object's offset is the byte count of the file before it, written as ten
                ' digits for the xref table.
                Xref.Append(Enc.GetByteCount(Pdf.ToString).ToString("0000000000") & " 00000 n " & vbLf)
                Pdf.Append((i + 1) & " 0 obj" & vbLf & Objekte(i) & vbLf & "endobj" & vbLf)
            Next
            Dim XrefStart As Integer = Enc.GetByteCount(Pdf.ToString)
            Pdf.Append(Xref.ToString & "trailer" & vbLf & "<< /Size " & (Objekte.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & XrefStart & vbLf & "%%EOF" & vbLf)
            Return Enc.GetBytes(Pdf.ToString)
        End Function
    End Class
End Namespace

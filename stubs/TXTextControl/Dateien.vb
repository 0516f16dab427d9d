' TX Text Control stand-in (stubs/TXTextControl): saving as RTF and as WordprocessingML (.docx),
' and loading .docx (the format of the page templates; it also serves as the internal format).
Imports System.Drawing
Imports System.IO
Imports System.IO.Compression
Imports System.Xml.Linq

''' <summary>
''' Saves a TextControl's body, header and footer as RTF or as a WordprocessingML zip package, and
''' loads such a package back. Both writers split the text into blocks with Block.Bilden and each
''' paragraph into runs with Laeufe.Bilden, where each run shares one format and one field, and each
''' image gets its own run. Table columns of width zero share out what the fixed columns leave of
''' the page width, which is the page width minus the margins, times 14.4 to give twips. The RTF
''' writer collects font names as they are first used and puts the font table in front only after
''' the body is built, while tables inside cells become tab-separated lines. The docx writer gathers
''' image parts and relationships in a Paket while it builds the XML, then writes the zip entries.
''' The loader clears the control, reads page size, margins and header or footer references from
''' sectPr, and then inserts paragraphs, runs, fields, images and tables at the selection, each
''' after first setting Vorlage.
''' </summary>
Friend Module Laeufe
    ''' <summary>Splits the characters of a paragraph into runs of one format, field or image.</summary>
    Function Bilden(b As Textbereich, teile As List(Of Integer)) As List(Of List(Of Zeichen))
        Dim liste As New List(Of List(Of Zeichen))
        For Each i In teile
            Dim z = b.Zeichen(i)
            Dim letzter = liste.LastOrDefault()
            If letzter IsNot Nothing AndAlso z.Bild Is Nothing AndAlso letzter(0).Bild Is Nothing AndAlso
               letzter(0).Feld Is z.Feld AndAlso letzter(0).GleichesFormat(z) Then
                letzter.Add(z)
            Else
                liste.Add(New List(Of Zeichen) From {z})
            End If
        Next
        Return liste
    End Function

    Function Png(bild As System.Drawing.Image) As Byte()
        Using ms As New MemoryStream
            bild.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>Column widths in twips, as the layout shares them out.</summary>
    Function Spalten(t As Table, breite As Single) As Integer()
        Dim n = t.Columns.Count
        Dim feste = Enumerable.Range(1, n).Sum(Function(c) t.Columns.GetItem(c).Width)
        Dim offen = Math.Max(1, Enumerable.Range(1, n).Count(Function(c) t.Columns.GetItem(c).Width = 0))
        Return Enumerable.Range(1, n).Select(Function(c) If(t.Columns.GetItem(c).Width > 0, t.Columns.GetItem(c).Width, CInt(Math.Max(breite - feste, 0) / offen))).ToArray()
    End Function

    Function Breite(tc As TextControl) As Single
        Return (tc.PageSize.Width - tc.PageMargins.Left - tc.PageMargins.Right) * 14.4F
    End Function
End Module

Friend Module RtfSchreiber
    Private Function Text(s As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c In s
            If c = "\"c OrElse c = "{"c OrElse c = "}"c Then
                sb.Append("\"c).Append(c)
            ElseIf c = vbTab Then
                sb.Append("\tab ")
            ElseIf AscW(c) > 127 Then
                sb.Append("\u").Append(CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0))).Append("?"c)
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString
    End Function

    Private Sub Bloecke(sb As System.Text.StringBuilder, b As Textbereich, liste As List(Of Block), schriften As List(Of String), breite As Single, inZelle As Boolean)
        For n = 0 To liste.Count - 1
            Dim bl = liste(n)
            Dim letzter = inZelle AndAlso n = liste.Count - 1
            If bl.Tabelle IsNot Nothing Then
                If inZelle Then
                    ' A table inside a cell is written as lines of its cells, separated by tabs.
                    For Each zeile In bl.Zeilen
                        sb.Append("\pard\plain\intbl ")
                        For Each zelle In zeile
                            For Each ib In zelle
                                For Each i In ib.Teile
                                    sb.Append(Text(b.Zeichen(i).Ch))
                                Next
                            Next
                            sb.Append("\tab ")
                        Next
                        sb.Append("\par" & vbCrLf)
                    Next
                    If letzter Then sb.Append("\pard\plain\intbl\cell" & vbCrLf)
                    Continue For
                End If
                Dim spalten = Laeufe.Spalten(bl.Tabelle, breite)
                For r = 0 To bl.Zeilen.Count - 1
                    sb.Append("\trowd\trgaph60\trrh" & bl.Tabelle.Rows.GetItem(r + 1).MinimumHeight)
                    Dim x = 0
                    For c = 0 To spalten.Length - 1
                        Dim f = bl.Tabelle.Cells.GetItem(r + 1, c + 1).CellFormat
                        If f.TopBorderWidth > 0 Then sb.Append("\clbrdrt\brdrs\brdrw" & f.TopBorderWidth)
                        If f.LeftBorderWidth > 0 Then sb.Append("\clbrdrl\brdrs\brdrw" & f.LeftBorderWidth)
                        If f.BottomBorderWidth > 0 Then sb.Append("\clbrdrb\brdrs\brdrw" & f.BottomBorderWidth)
                        If f.RightBorderWidth > 0 Then sb.Append("\clbrdrr\brdrs\brdrw" & f.RightBorderWidth)
                        sb.Append({"\clvertalt", "\clvertalc", "\clvertalb"}(f.VerticalAlignment))
                        x += spalten(c)
                        sb.Append("\cellx" & x)
                    Next
                    sb.Append(vbCrLf)
                    For c = 0 To spalten.Length - 1
                        If bl.Zeilen(r)(c).Count = 0 Then
                            sb.Append("\pard\plain\intbl\cell" & vbCrLf)
                        Else
                            Bloecke(sb, b, bl.Zeilen(r)(c), schriften, spalten(c), True)
                        End If
                    Next
                    sb.Append("\row" & vbCrLf)
                Next
                Continue For
            End If
            Dim a = bl.Absatz
            sb.Append("\pard\plain" & If(inZelle, "\intbl", "") & {"\ql", "\qc", "\qr", "\qj"}(a.Alignment) & "\li" & a.LeftIndent)
            If a.AbsoluteLineSpacing > 0 Then sb.Append("\sl" & a.AbsoluteLineSpacing & "\slmult0")
            sb.Append(" ")
            For Each lf In Laeufe.Bilden(b, bl.Teile)
                Dim z = lf(0)
                If z.Bild IsNot Nothing Then
                    Dim daten = Png(z.Bild.Bitmap)
                    sb.Append("{\pict\pngblip\picw" & z.Bild.Bitmap.Width & "\pich" & z.Bild.Bitmap.Height &
                              "\picwgoal" & z.Bild.Size.Width & "\pichgoal" & z.Bild.Size.Height & " " &
                              BitConverter.ToString(daten).Replace("-", "") & "}")
                    Continue For
                End If
                If Not schriften.Contains(z.FontName) Then schriften.Add(z.FontName)
                sb.Append("{\f" & schriften.IndexOf(z.FontName) & "\fs" & z.FontSize \ 10 & If(z.Bold, "\b", "") & If(z.Italic, "\i", "") &
                          If(z.Underline = FontUnderlineStyle.Single, "\ul", "") & If(z.Strikeout, "\strike", "") &
                          If(z.Baseline > 0, "\up" & z.Baseline \ 10, If(z.Baseline < 0, "\dn" & -z.Baseline \ 10, "")) & " ")
                Dim s = New String(lf.Select(Function(c) c.Ch).ToArray())
                If TypeOf z.Feld Is PageNumberField Then
                    sb.Append("{\field{\*\fldinst PAGE}{\fldrslt 1}}")
                ElseIf TypeOf z.Feld Is ApplicationField Then
                    Dim f = CType(z.Feld, ApplicationField)
                    sb.Append("{\field{\*\fldinst " & Text(f.TypeName & " " & String.Join(" ", f.Parameters)) & "}{\fldrslt " & Text(s) & "}}")
                Else
                    sb.Append(Text(s))
                End If
                sb.Append("}")
            Next
            If letzter Then
                sb.Append("\cell" & vbCrLf)
            ElseIf bl.Umbruch >= 0 AndAlso b.Zeichen(bl.Umbruch).Ch = ChrW(12) Then
                sb.Append("\page" & vbCrLf)
            Else
                sb.Append("\par" & vbCrLf)
            End If
        Next
    End Sub

    Sub Schreiben(tc As TextControl, datei As String)
        Dim schriften As New List(Of String)
        Dim inhalt As New System.Text.StringBuilder
        Dim m = tc.PageMargins
        inhalt.Append("\paperw" & CInt(tc.PageSize.Width * 14.4) & "\paperh" & CInt(tc.PageSize.Height * 14.4) &
                      "\margl" & CInt(m.Left * 14.4) & "\margr" & CInt(m.Right * 14.4) & "\margt" & CInt(m.Top * 14.4) & "\margb" & CInt(m.Bottom * 14.4) & vbCrLf)
        For Each hf As HeaderFooter In tc.HeadersAndFooters
            inhalt.Append(If(hf.Typ = HeaderFooterType.Header, "{\header ", "{\footer "))
            Bloecke(inhalt, hf, Block.Bilden(hf, 0, hf.Zeichen.Count, Nothing), schriften, Breite(tc), False)
            inhalt.Append("}" & vbCrLf)
        Next
        Dim b = tc.Inhalt
        Bloecke(inhalt, b, Block.Bilden(b, 0, b.Zeichen.Count, Nothing), schriften, Breite(tc), False)
        Dim kopf = "{\rtf1\ansi\ansicpg1252\deff0{\fonttbl" & String.Concat(schriften.Select(Function(s, i) "{\f" & i & " " & s & ";}")) & "}" & vbCrLf
        File.WriteAllText(datei, kopf & inhalt.ToString & "}", System.Text.Encoding.ASCII)
    End Sub
End Module

Friend Module DocxSchreiber
    Private ReadOnly NsW As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
    Private ReadOnly NsR As XNamespace = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
    Private ReadOnly NsWP As XNamespace = "http://schemas.openxmlformats.org/drawingml/2006/wordprocessingDrawing"
    Private ReadOnly NsA As XNamespace = "http://schemas.openxmlformats.org/drawingml/2006/main"
    Private ReadOnly NsPIC As XNamespace = "http://schemas.openxmlformats.org/drawingml/2006/picture"
    Private Const REL As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships/"

    Private Class Paket
        Public Rels As New List(Of Tuple(Of String, String, String)) ' id, type, target
        Public Medien As New List(Of Tuple(Of String, Byte()))
    End Class

    Private Function Lauf(z As Zeichen, inhalt As Object) As XElement
        Dim rpr As New XElement(NsW + "rPr", New XElement(NsW + "rFonts", New XAttribute(NsW + "ascii", z.FontName), New XAttribute(NsW + "hAnsi", z.FontName)))
        If z.Bold Then rpr.Add(New XElement(NsW + "b"))
        If z.Italic Then rpr.Add(New XElement(NsW + "i"))
        If z.Strikeout Then rpr.Add(New XElement(NsW + "strike"))
        If z.Underline = FontUnderlineStyle.Single Then rpr.Add(New XElement(NsW + "u", New XAttribute(NsW + "val", "single")))
        If z.Baseline <> 0 Then rpr.Add(New XElement(NsW + "position", New XAttribute(NsW + "val", z.Baseline \ 10)))
        rpr.Add(New XElement(NsW + "sz", New XAttribute(NsW + "val", z.FontSize \ 10)))
        Return New XElement(NsW + "r", rpr, inhalt)
    End Function

    Private Function Bild(z As Zeichen, paket As Paket) As XElement
        Dim nr = paket.Medien.Count + 1
        Dim id = "rIdBild" & nr
        paket.Medien.Add(Tuple.Create("media/image" & nr & ".png", Png(z.Bild.Bitmap)))
        paket.Rels.Add(Tuple.Create(id, REL & "image", "media/image" & nr & ".png"))
        Dim cx = z.Bild.Size.Width * 635L, cy = z.Bild.Size.Height * 635L
        Return New XElement(NsW + "drawing", New XElement(NsWP + "inline",
            New XElement(NsWP + "extent", New XAttribute("cx", cx), New XAttribute("cy", cy)),
            New XElement(NsWP + "docPr", New XAttribute("id", nr), New XAttribute("name", "Bild" & nr)),
            New XElement(NsA + "graphic", New XElement(NsA + "graphicData", New XAttribute("uri", NsPIC.NamespaceName),
                New XElement(NsPIC + "pic",
                    New XElement(NsPIC + "nvPicPr", New XElement(NsPIC + "cNvPr", New XAttribute("id", nr), New XAttribute("name", "image" & nr & ".png")), New XElement(NsPIC + "cNvPicPr")),
                    New XElement(NsPIC + "blipFill", New XElement(NsA + "blip", New XAttribute(NsR + "embed", id)), New XElement(NsA + "stretch", New XElement(NsA + "fillRect"))),
                    New XElement(NsPIC + "spPr", New XElement(NsA + "xfrm", New XElement(NsA + "off", New XAttribute("x", 0), New XAttribute("y", 0)),
                        New XElement(NsA + "ext", New XAttribute("cx", cx), New XAttribute("cy", cy))),
                        New XElement(NsA + "prstGeom", New XAttribute("prst", "rect"))))))))
    End Function

    Private Function Bloecke(b As Textbereich, liste As List(Of Block), breite As Single, paket As Paket) As List(Of XElement)
        Dim aus As New List(Of XElement)
        For Each bl In liste
            If bl.Tabelle IsNot Nothing Then
                Dim spalten = Laeufe.Spalten(bl.Tabelle, breite)
                Dim tbl As New XElement(NsW + "tbl", New XElement(NsW + "tblPr", New XElement(NsW + "tblLayout", New XAttribute(NsW + "type", "fixed"))),
                                        New XElement(NsW + "tblGrid", spalten.Select(Function(s) New XElement(NsW + "gridCol", New XAttribute(NsW + "w", s)))))
                For r = 0 To bl.Zeilen.Count - 1
                    Dim tr As New XElement(NsW + "tr", New XElement(NsW + "trPr", New XElement(NsW + "trHeight",
                        New XAttribute(NsW + "val", bl.Tabelle.Rows.GetItem(r + 1).MinimumHeight), New XAttribute(NsW + "hRule", "atLeast"))))
                    For c = 0 To spalten.Length - 1
                        Dim f = bl.Tabelle.Cells.GetItem(r + 1, c + 1).CellFormat
                        Dim rand = Function(name As String, dicke As Integer) New XElement(NsW + name, New XAttribute(NsW + "val", If(dicke > 0, "single", "nil")), New XAttribute(NsW + "sz", dicke * 2 \ 5))
                        Dim tc As New XElement(NsW + "tc", New XElement(NsW + "tcPr",
                            New XElement(NsW + "tcW", New XAttribute(NsW + "w", spalten(c)), New XAttribute(NsW + "type", "dxa")),
                            New XElement(NsW + "tcBorders", rand("top", f.TopBorderWidth), rand("left", f.LeftBorderWidth), rand("bottom", f.BottomBorderWidth), rand("right", f.RightBorderWidth)),
                            New XElement(NsW + "vAlign", New XAttribute(NsW + "val", {"top", "center", "bottom"}(f.VerticalAlignment)))))
                        tc.Add(Bloecke(b, bl.Zeilen(r)(c), spalten(c), paket))
                        If tc.Elements(NsW + "p").LastOrDefault() Is Nothing OrElse tc.Elements().Last().Name <> NsW + "p" Then tc.Add(New XElement(NsW + "p"))
                        tr.Add(tc)
                    Next
                    tbl.Add(tr)
                Next
                aus.Add(tbl)
                Continue For
            End If
            Dim ab = bl.Absatz
            Dim ppr As New XElement(NsW + "pPr", New XElement(NsW + "jc", New XAttribute(NsW + "val", {"left", "center", "right", "both"}(ab.Alignment))))
            If ab.LeftIndent <> 0 Then ppr.Add(New XElement(NsW + "ind", New XAttribute(NsW + "left", ab.LeftIndent)))
            If ab.AbsoluteLineSpacing > 0 Then ppr.Add(New XElement(NsW + "spacing", New XAttribute(NsW + "line", ab.AbsoluteLineSpacing), New XAttribute(NsW + "lineRule", "atLeast")))
            Dim p As New XElement(NsW + "p", ppr)
            For Each lf In Laeufe.Bilden(b, bl.Teile)
                Dim z = lf(0)
                Dim s = New String(lf.Select(Function(c) c.Ch).ToArray())
                If z.Bild IsNot Nothing Then
                    p.Add(Lauf(z, Bild(z, paket)))
                ElseIf TypeOf z.Feld Is PageNumberField Then
                    p.Add(New XElement(NsW + "fldSimple", New XAttribute(NsW + "instr", " PAGE "), Lauf(z, New XElement(NsW + "t", "1"))))
                ElseIf TypeOf z.Feld Is ApplicationField Then
                    Dim f = CType(z.Feld, ApplicationField)
                    p.Add(New XElement(NsW + "fldSimple", New XAttribute(NsW + "instr", " " & f.TypeName & " " & String.Join(" ", f.Parameters) & " "),
                                       Lauf(z, New XElement(NsW + "t", New XAttribute(XNamespace.Xml + "space", "preserve"), s))))
                Else
                    Dim stuecke = s.Split(CChar(vbTab))
                    Dim inhalt As New List(Of XElement)
                    For k = 0 To stuecke.Length - 1
                        If k > 0 Then inhalt.Add(New XElement(NsW + "tab"))
                        inhalt.Add(New XElement(NsW + "t", New XAttribute(XNamespace.Xml + "space", "preserve"), stuecke(k)))
                    Next
                    p.Add(Lauf(z, inhalt))
                End If
            Next
            If bl.Umbruch >= 0 AndAlso b.Zeichen(bl.Umbruch).Ch = ChrW(12) Then p.Add(New XElement(NsW + "r", New XElement(NsW + "br", New XAttribute(NsW + "type", "page"))))
            aus.Add(p)
        Next
        Return aus
    End Function

    Private Function Wurzel(name As String, inhalt As Object) As XDocument
        Return New XDocument(New XElement(NsW + name, New XAttribute(XNamespace.Xmlns + "w", NsW), New XAttribute(XNamespace.Xmlns + "r", NsR),
            New XAttribute(XNamespace.Xmlns + "wp", NsWP), New XAttribute(XNamespace.Xmlns + "a", NsA), New XAttribute(XNamespace.Xmlns + "pic", NsPIC), inhalt))
    End Function

    Sub Schreiben(tc As TextControl, datei As String)
        Dim paket As New Paket
        Dim breite = Laeufe.Breite(tc)
        Dim teile As New List(Of Tuple(Of String, XDocument))
        Dim m = tc.PageMargins
        Dim sect As New XElement(NsW + "sectPr")
        For Each hf As HeaderFooter In tc.HeadersAndFooters
            Dim kopf = hf.Typ = HeaderFooterType.Header
            Dim name = If(kopf, "header1.xml", "footer1.xml")
            Dim inhalt = Bloecke(hf, Block.Bilden(hf, 0, hf.Zeichen.Count, Nothing), breite, paket)
            If inhalt.Count = 0 OrElse inhalt.Last().Name <> NsW + "p" Then inhalt.Add(New XElement(NsW + "p"))
            teile.Add(Tuple.Create(name, Wurzel(If(kopf, "hdr", "ftr"), inhalt)))
            paket.Rels.Add(Tuple.Create("rId" & name, REL & If(kopf, "header", "footer"), name))
            sect.Add(New XElement(NsW + If(kopf, "headerReference", "footerReference"), New XAttribute(NsW + "type", "default"), New XAttribute(NsR + "id", "rId" & name)))
        Next
        sect.Add(New XElement(NsW + "pgSz", New XAttribute(NsW + "w", CInt(tc.PageSize.Width * 14.4)), New XAttribute(NsW + "h", CInt(tc.PageSize.Height * 14.4))))
        Dim kopfAbstand = If(tc.HeadersAndFooters.GetItem(HeaderFooterType.Header)?.Distance, 567)
        Dim fussAbstand = If(tc.HeadersAndFooters.GetItem(HeaderFooterType.Footer)?.Distance, 567)
        sect.Add(New XElement(NsW + "pgMar", New XAttribute(NsW + "top", CInt(m.Top * 14.4)), New XAttribute(NsW + "right", CInt(m.Right * 14.4)),
            New XAttribute(NsW + "bottom", CInt(m.Bottom * 14.4)), New XAttribute(NsW + "left", CInt(m.Left * 14.4)),
            New XAttribute(NsW + "header", kopfAbstand), New XAttribute(NsW + "footer", fussAbstand)))
        Dim b = tc.Inhalt
        Dim koerper = Bloecke(b, Block.Bilden(b, 0, b.Zeichen.Count, Nothing), breite, paket)
        teile.Insert(0, Tuple.Create("document.xml", Wurzel("document", New XElement(NsW + "body", koerper, sect))))
        Dim pr As XNamespace = "http://schemas.openxmlformats.org/package/2006/relationships"
        Dim ct As XNamespace = "http://schemas.openxmlformats.org/package/2006/content-types"
        If File.Exists(datei) Then File.Delete(datei)
        Using zip = ZipFile.Open(datei, ZipArchiveMode.Create)
            Dim schreibe = Sub(name As String, doc As XDocument)
                               Using st = zip.CreateEntry(name).Open()
                                   doc.Save(st)
                               End Using
                           End Sub
            schreibe("[Content_Types].xml", New XDocument(New XElement(ct + "Types",
                New XElement(ct + "Default", New XAttribute("Extension", "rels"), New XAttribute("ContentType", "application/vnd.openxmlformats-package.relationships+xml")),
                New XElement(ct + "Default", New XAttribute("Extension", "xml"), New XAttribute("ContentType", "application/xml")),
                New XElement(ct + "Default", New XAttribute("Extension", "png"), New XAttribute("ContentType", "image/png")),
                New XElement(ct + "Override", New XAttribute("PartName", "/word/document.xml"), New XAttribute("ContentType", "application/vnd.openxmlformats-officedocument.wordprocessingml.document.main+xml")),
                New XElement(ct + "Override", New XAttribute("PartName", "/word/header1.xml"), New XAttribute("ContentType", "application/vnd.openxmlformats-officedocument.wordprocessingml.header+xml")),
                New XElement(ct + "Override", New XAttribute("PartName", "/word/footer1.xml"), New XAttribute("ContentType", "application/vnd.openxmlformats-officedocument.wordprocessingml.footer+xml")))))
            schreibe("_rels/.rels", New XDocument(New XElement(pr + "Relationships", New XElement(pr + "Relationship",
                New XAttribute("Id", "rId1"), New XAttribute("Type", REL & "officeDocument"), New XAttribute("Target", "word/document.xml")))))
            schreibe("word/_rels/document.xml.rels", New XDocument(New XElement(pr + "Relationships", paket.Rels.Select(Function(t) New XElement(pr + "Relationship",
                New XAttribute("Id", t.Item1), New XAttribute("Type", t.Item2), New XAttribute("Target", t.Item3))))))
            For Each t In teile
                schreibe("word/" & t.Item1, t.Item2)
            Next
            For Each md In paket.Medien
                Using st = zip.CreateEntry("word/" & md.Item1).Open()
                    st.Write(md.Item2, 0, md.Item2.Length)
                End Using
            Next
        End Using
    End Sub
End Module

Friend Module DocxLeser
    Private ReadOnly NsW As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
    Private ReadOnly NsR As XNamespace = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
    Private ReadOnly NsA As XNamespace = "http://schemas.openxmlformats.org/drawingml/2006/main"
    Private ReadOnly NsWP As XNamespace = "http://schemas.openxmlformats.org/drawingml/2006/wordprocessingDrawing"

    Private Function Wert(e As XElement, name As String) As String
        If e Is Nothing Then Return Nothing
        Dim x = e.Element(NsW + name)
        If x Is Nothing Then Return Nothing
        Return If(CStr(x.Attribute(NsW + "val")), "true")
    End Function

    Private Function Zahl(e As XElement, name As String, attr As String, vorgabe As Integer) As Integer
        Dim x = e?.Element(NsW + name)?.Attribute(NsW + attr)
        Return If(x Is Nothing, vorgabe, CInt(x.Value))
    End Function

    Sub Laden(tc As TextControl, datei As String, settings As LoadSettings)
        tc.Inhalt.Leeren()
        tc.HeadersAndFooters.Liste.Clear()
        Using zip = ZipFile.OpenRead(datei)
            Dim lies = Function(name As String) As XDocument
                           Dim e = zip.GetEntry(name)
                           If e Is Nothing Then Return Nothing
                           Using st = e.Open()
                               Return XDocument.Load(st)
                           End Using
                       End Function
            Dim rels As New Dictionary(Of String, String)
            Dim relDoc = lies("word/_rels/document.xml.rels")
            If relDoc IsNot Nothing Then
                For Each rel In relDoc.Root.Elements()
                    rels(CStr(rel.Attribute("Id"))) = CStr(rel.Attribute("Target"))
                Next
            End If
            Dim leser As New Leser With {.Zip = zip, .Rels = rels, .Namen = If(settings?.ApplicationFieldTypeNames, {})}
            Dim body = lies("word/document.xml").Root.Element(NsW + "body")
            Dim sect = body.Element(NsW + "sectPr")
            If sect IsNot Nothing Then
                Dim sz = sect.Element(NsW + "pgSz"), mg = sect.Element(NsW + "pgMar")
                If sz IsNot Nothing Then tc.PageSize = New Size(CInt(CInt(sz.Attribute(NsW + "w")) / 14.4), CInt(CInt(sz.Attribute(NsW + "h")) / 14.4))
                If mg IsNot Nothing Then tc.PageMargins = New PageMargins(CInt(CInt(mg.Attribute(NsW + "left")) / 14.4), CInt(CInt(mg.Attribute(NsW + "top")) / 14.4),
                                                                         CInt(CInt(mg.Attribute(NsW + "right")) / 14.4), CInt(CInt(mg.Attribute(NsW + "bottom")) / 14.4))
                For Each verweis In sect.Elements().Where(Function(e) e.Name = NsW + "headerReference" OrElse e.Name = NsW + "footerReference")
                    Dim typ = If(verweis.Name = NsW + "headerReference", HeaderFooterType.Header, HeaderFooterType.Footer)
                    ' Only the first header reference and the first footer reference are read, and
                    ' each is used for every page whatever its w:type attribute says. TX Text
                    ' Control keeps separate first-page and even-page headers and footers.
                    If tc.HeadersAndFooters.GetItem(typ) IsNot Nothing Then Continue For
                    tc.HeadersAndFooters.Add(typ)
                    Dim hf = tc.HeadersAndFooters.GetItem(typ)
                    If mg IsNot Nothing Then hf.Distance = CInt(mg.Attribute(NsW + If(typ = HeaderFooterType.Header, "header", "footer")))
                    leser.Bloecke(hf, lies("word/" & rels(CStr(verweis.Attribute(NsR + "id")))).Root)
                Next
            End If
            leser.Bloecke(tc.Inhalt, body)
        End Using
        tc.Inhalt.Select(tc.Inhalt.Zeichen.Count, 0)
    End Sub

    Private Class Leser
        Public Zip As ZipArchive
        Public Rels As Dictionary(Of String, String)
        Public Namen As String()
        Private _tabID As Integer = 1

        Sub Bloecke(b As Textbereich, behaelter As XElement)
            Dim vorherAbsatz = False
            For Each e In behaelter.Elements()
                If e.Name <> NsW + "p" AndAlso e.Name <> NsW + "tbl" Then Continue For
                If vorherAbsatz AndAlso e.Name = NsW + "p" Then b.Selection.Text = vbLf
                vorherAbsatz = e.Name = NsW + "p"
                If e.Name = NsW + "tbl" Then Tabelle(b, e) Else Absatz(b, e)
            Next
        End Sub

        Private Sub Absatz(b As Textbereich, p As XElement)
            Dim ppr = p.Element(NsW + "pPr")
            Dim jc = Wert(ppr, "jc")
            b.Vorlage.Absatz = New Absatzformat With {
                .Alignment = If(jc = "center", HorizontalAlignment.Center, If(jc = "right", HorizontalAlignment.Right, If(jc = "both", HorizontalAlignment.Justify, HorizontalAlignment.Left))),
                .LeftIndent = Zahl(ppr, "ind", "left", 0),
                .AbsoluteLineSpacing = If(ppr?.Element(NsW + "spacing")?.Attribute(NsW + "lineRule") IsNot Nothing, Zahl(ppr, "spacing", "line", 0), 0)}
            For Each e In p.Elements()
                If e.Name = NsW + "r" Then
                    Lauf(b, e, Nothing)
                ElseIf e.Name = NsW + "fldSimple" Then
                    Dim teile = CStr(e.Attribute(NsW + "instr")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim feld As Object = Nothing
                    If teile.Length > 0 AndAlso teile(0) = "PAGE" Then
                        feld = New PageNumberField(1, NumberFormat.ArabicNumbers)
                        Dim r = e.Element(NsW + "r")
                        If r IsNot Nothing Then Format(b, r.Element(NsW + "rPr"))
                        b.PageNumberFields.Add(CType(feld, PageNumberField))
                        Continue For
                    End If
                    If teile.Length > 0 AndAlso Namen.Contains(teile(0)) Then
                        feld = New ApplicationField(b, teile(0), teile.Skip(1).TakeWhile(Function(t) Not t.StartsWith("\")).Select(Function(t) t.Trim(""""c)).ToArray())
                    End If
                    For Each r In e.Elements(NsW + "r")
                        Lauf(b, r, feld)
                    Next
                ElseIf e.Name = NsW + "hyperlink" Then
                    For Each r In e.Elements(NsW + "r")
                        Lauf(b, r, Nothing)
                    Next
                End If
            Next
        End Sub

        Private Sub Format(b As Textbereich, rpr As XElement)
            Dim v = b.Vorlage
            Dim schrift = rpr?.Element(NsW + "rFonts")?.Attribute(NsW + "ascii")
            If schrift IsNot Nothing Then v.FontName = schrift.Value
            v.Bold = Wert(rpr, "b") IsNot Nothing AndAlso Wert(rpr, "b") <> "0" AndAlso Wert(rpr, "b") <> "false"
            v.Italic = Wert(rpr, "i") IsNot Nothing AndAlso Wert(rpr, "i") <> "0" AndAlso Wert(rpr, "i") <> "false"
            v.Strikeout = Wert(rpr, "strike") IsNot Nothing AndAlso Wert(rpr, "strike") <> "0" AndAlso Wert(rpr, "strike") <> "false"
            v.Underline = If(Wert(rpr, "u") IsNot Nothing AndAlso Wert(rpr, "u") <> "none", FontUnderlineStyle.Single, FontUnderlineStyle.None)
            v.FontSize = Zahl(rpr, "sz", "val", 20) * 10
            v.Baseline = Zahl(rpr, "position", "val", 0) * 10
        End Sub

        Private Sub Lauf(b As Textbereich, r As XElement, feld As Object)
            Format(b, r.Element(NsW + "rPr"))
            For Each e In r.Elements()
                Dim text As String = Nothing
                If e.Name = NsW + "t" Then text = e.Value
                If e.Name = NsW + "tab" Then text = vbTab
                If e.Name = NsW + "br" Then text = If(CStr(e.Attribute(NsW + "type")) = "page", ChrW(12), vbLf)
                If text IsNot Nothing Then
                    Dim pos = b.Selection.Start
                    b.Einfuegen(pos, text, b.Vorlage, feld:=feld)
                    b.Selection.Setzen(pos + text.Length, 0)
                ElseIf e.Name = NsW + "drawing" Then
                    Dim blip = e.Descendants(NsA + "blip").FirstOrDefault()
                    Dim ausmass = e.Descendants(NsWP + "extent").FirstOrDefault()
                    If blip Is Nothing OrElse ausmass Is Nothing Then Continue For
                    Dim img As New Image
                    Using st = Zip.GetEntry("word/" & Rels(CStr(blip.Attribute(NsR + "embed")))).Open(), ms As New MemoryStream
                        st.CopyTo(ms)
                        img.Bitmap = New Bitmap(New MemoryStream(ms.ToArray()))
                    End Using
                    Dim natur = img.Size
                    img.HorizontalScaling = CInt(CLng(ausmass.Attribute("cx")) / 635 * 100 / Math.Max(natur.Width, 1))
                    img.VerticalScaling = CInt(CLng(ausmass.Attribute("cy")) / 635 * 100 / Math.Max(natur.Height, 1))
                    b.Images.Add(img, HorizontalAlignment.Left, -1, ImageInsertionMode.AsCharacter)
                End If
            Next
        End Sub

        Private Sub Tabelle(b As Textbereich, tbl As XElement)
            Dim zeilen = tbl.Elements(NsW + "tr").ToList()
            Dim spalten = zeilen.Max(Function(z) z.Elements(NsW + "tc").Count())
            Dim id = _tabID
            _tabID += 1
            b.Tables.Add(zeilen.Count, spalten, id)
            Dim t = b.Tables.GetItem(id)
            Dim breiten = tbl.Element(NsW + "tblGrid")?.Elements(NsW + "gridCol").ToList()
            For c = 1 To spalten
                If breiten IsNot Nothing AndAlso c <= breiten.Count Then t.Columns.GetItem(c).Width = CInt(breiten(c - 1).Attribute(NsW + "w"))
            Next
            For r = 1 To zeilen.Count
                t.Rows.GetItem(r).MinimumHeight = Zahl(zeilen(r - 1).Element(NsW + "trPr"), "trHeight", "val", 0)
                Dim zellen = zeilen(r - 1).Elements(NsW + "tc").ToList()
                For c = 1 To zellen.Count
                    Dim zelle = t.Cells.GetItem(r, c)
                    Dim tcpr = zellen(c - 1).Element(NsW + "tcPr")
                    Dim raender = tcpr?.Element(NsW + "tcBorders")
                    Dim rand = Function(name As String) If(raender?.Element(NsW + name) Is Nothing OrElse CStr(raender.Element(NsW + name).Attribute(NsW + "val")) = "nil", 0,
                                                           Zahl(raender, name, "sz", 4) * 5 \ 2)
                    zelle.CellFormat.TopBorderWidth = rand("top") : zelle.CellFormat.BottomBorderWidth = rand("bottom")
                    zelle.CellFormat.LeftBorderWidth = rand("left") : zelle.CellFormat.RightBorderWidth = rand("right")
                    Dim va = Wert(tcpr, "vAlign")
                    zelle.CellFormat.VerticalAlignment = If(va = "center", VerticalAlignment.Center, If(va = "bottom", VerticalAlignment.Bottom, VerticalAlignment.Top))
                    b.Select(zelle.EndIndex, 0)
                    Bloecke(b, zellen(c - 1))
                Next
            Next
            b.Select(t.Zellen.Last().EndIndex + 1, 0)
        End Sub
    End Class
End Module

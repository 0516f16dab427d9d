' TX Text Control stand-in (stubs/TXTextControl): writes the laid-out pages as a PDF file with the
' standard PDF fonts (Helvetica, Times, Courier, Symbol for Greek and math signs) and the images.
Imports System.Drawing
Imports System.Globalization
Imports System.IO

Friend Module PdfSchreiber
    Private ReadOnly Schriften As String() = {"Helvetica", "Helvetica-Bold", "Helvetica-Oblique", "Helvetica-BoldOblique",
        "Times-Roman", "Times-Bold", "Times-Italic", "Times-BoldItalic", "Courier", "Courier-Bold", "Courier-Oblique", "Courier-BoldOblique", "Symbol"}

    Private Function Z(v As Single) As String
        Return v.ToString("0.##", CultureInfo.InvariantCulture)
    End Function

    Private Function Bytes(s As String) As Byte()
        Return s.Select(Function(c) CByte(AscW(c) And 255)).ToArray()
    End Function

    ''' <summary>The byte of ch in WinAnsiEncoding, or in the Symbol font when symbol is set.</summary>
    Private Function Kodieren(ch As Char, ByRef symbol As Boolean) As Byte
        Dim c = AscW(ch)
        symbol = False
        If (c >= 32 AndAlso c < 127) OrElse (c >= 160 AndAlso c <= 255) Then Return CByte(c)
        Dim i = "€…‰‘’“”•–—".IndexOf(ch)
        If i >= 0 Then Return CByte({&H80, &H85, &H89, &H91, &H92, &H93, &H94, &H95, &H96, &H97}(i))
        symbol = True
        Const griechisch = "ABGDEZHQIKLMNXOPRSTUFCYW"
        If c >= &H391 AndAlso c <= &H3A9 AndAlso c <> &H3A2 Then Return CByte(AscW(griechisch(c - &H391 - If(c > &H3A2, 1, 0))))
        If c = &H3C2 Then Return CByte(AscW("V"c))
        If c >= &H3B1 AndAlso c <= &H3C9 Then Return CByte(AscW(Char.ToLower(griechisch(c - &H3B1 - If(c > &H3C2, 1, 0)))))
        i = "≤≥≠∞√⋅∑≈∂→".IndexOf(ch)
        If i >= 0 Then Return CByte({&HA3, &HB3, &HB9, &HA5, &HD6, &HD7, &HE5, &HBB, &HB6, &HAE}(i))
        ' Any other character is written as a question mark, because this stub uses only the
        ' standard PDF fonts; TX Text Control's PDF export is not limited to this small character
        ' set.
        symbol = False
        Return CByte(AscW("?"c))
    End Function

    Private Function SchriftNr(f As Zeichen) As Integer
        Dim familie = If(f.FontName.IndexOf("Times", StringComparison.OrdinalIgnoreCase) >= 0, 4,
                      If(f.FontName.IndexOf("Courier", StringComparison.OrdinalIgnoreCase) >= 0, 8, 0))
        Return familie + If(f.Bold, 1, 0) + If(f.Italic, 2, 0)
    End Function

    ''' <summary>zlib-wrapped deflate, as FlateDecode expects.</summary>
    Private Function Packen(daten As Byte()) As Byte()
        Using ms As New MemoryStream
            ms.WriteByte(&H78) : ms.WriteByte(&H9C)
            Using d As New Compression.DeflateStream(ms, Compression.CompressionMode.Compress, True)
                d.Write(daten, 0, daten.Length)
            End Using
            Dim a As UInteger = 1, b As UInteger = 0
            For Each x In daten
                a = (a + x) Mod 65521UI : b = (b + a) Mod 65521UI
            Next
            Dim adler = (b << 16) Or a
            ms.Write({CByte(adler >> 24), CByte((adler >> 16) And 255), CByte((adler >> 8) And 255), CByte(adler And 255)}, 0, 4)
            Return ms.ToArray()
        End Using
    End Function

    Private Function Rgb(bild As System.Drawing.Image) As Byte()
        Dim bmp As New Bitmap(bild)
        Dim daten(bmp.Width * bmp.Height * 3 - 1) As Byte
        Dim k = 0
        For y = 0 To bmp.Height - 1
            For x = 0 To bmp.Width - 1
                Dim p = bmp.GetPixel(x, y)
                daten(k) = p.R : daten(k + 1) = p.G : daten(k + 2) = p.B
                k += 3
            Next
        Next
        Return daten
    End Function

    Sub Schreiben(tc As TextControl, datei As String)
        Dim s = tc.Gesetzt()
        Dim objekte As New List(Of Byte())
        objekte.Add(Nothing) : objekte.Add(Nothing) ' 1 catalog, 2 pages
        Dim schriftResourcen = ""
        For i = 0 To Schriften.Length - 1
            objekte.Add(Bytes("<< /Type /Font /Subtype /Type1 /BaseFont /" & Schriften(i) &
                              If(i < 12, " /Encoding /WinAnsiEncoding", "") & " >>"))
            schriftResourcen &= "/F" & i & " " & objekte.Count & " 0 R "
        Next
        Dim seitenNr As New List(Of Integer)
        Dim h = s.SeiteH / 20
        For Each seite In s.Seiten
            Dim inhalt As New System.Text.StringBuilder
            Dim bilder = ""
            For Each o In seite.Ops
                Select Case o.Art
                    Case 0
                        Dim f = o.Format
                        Dim groesse = f.FontSize / 20.0F
                        Dim x = o.X
                        Dim i = 0
                        While i < o.Text.Length
                            ' A tab moves on to the next multiple of its own width from the start of the
                            ' run, where DrawString puts it on the screen.
                            If o.Text(i) = ControlChars.Tab Then
                                Dim tabBreite = Satz.Breite(f, ControlChars.Tab)
                                x = o.X + (CSng(Math.Floor((x - o.X) / tabBreite)) + 1) * tabBreite
                                i += 1
                                Continue While
                            End If
                            Dim symbol As Boolean
                            Kodieren(o.Text(i), symbol)
                            Dim teil As New System.Text.StringBuilder
                            Dim breite As Single = 0
                            Dim sym2 As Boolean
                            While i < o.Text.Length
                                Dim bt = Kodieren(o.Text(i), sym2)
                                If sym2 <> symbol OrElse o.Text(i) = ControlChars.Tab Then Exit While
                                If bt = 40 OrElse bt = 41 OrElse bt = 92 Then teil.Append("\"c)
                                teil.Append(ChrW(bt))
                                breite += Satz.Breite(f, o.Text(i))
                                i += 1
                            End While
                            inhalt.AppendFormat("BT /F{0} {1} Tf {2} {3} Td ({4}) Tj ET" & vbLf, If(symbol, 12, SchriftNr(f)), Z(groesse), Z(x / 20), Z(h - o.Y / 20), teil)
                            If f.Underline = FontUnderlineStyle.Single Then
                                inhalt.AppendFormat("{0} w {1} {2} m {3} {2} l S" & vbLf, Z(groesse / 16), Z(x / 20), Z(h - o.Y / 20 - groesse / 8), Z((x + breite) / 20))
                            End If
                            x += breite
                        End While
                    Case 1
                        inhalt.AppendFormat("{0} w {1} {2} m {3} {4} l S" & vbLf, Z(CSng(o.Text) / 20), Z(o.X / 20), Z(h - o.Y / 20), Z(o.X2 / 20), Z(h - o.Y2 / 20))
                    Case 2
                        Dim daten = Packen(Rgb(o.Bild))
                        objekte.Add(Bytes("<< /Type /XObject /Subtype /Image /Width " & o.Bild.Width & " /Height " & o.Bild.Height &
                            " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /FlateDecode /Length " & daten.Length & " >>" & vbLf & "stream" & vbLf) _
                            .Concat(daten).Concat(Bytes(vbLf & "endstream")).ToArray())
                        bilder &= "/Im" & objekte.Count & " " & objekte.Count & " 0 R "
                        inhalt.AppendFormat("q {0} 0 0 {1} {2} {3} cm /Im{4} Do Q" & vbLf, Z((o.X2 - o.X) / 20), Z((o.Y2 - o.Y) / 20), Z(o.X / 20), Z(h - o.Y2 / 20), objekte.Count)
                End Select
            Next
            Dim strom = Bytes(inhalt.ToString)
            objekte.Add(Bytes("<< /Length " & strom.Length & " >>" & vbLf & "stream" & vbLf).Concat(strom).Concat(Bytes(vbLf & "endstream")).ToArray())
            objekte.Add(Bytes("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & Z(s.SeiteB / 20) & " " & Z(h) & "] /Contents " & objekte.Count &
                              " 0 R /Resources << /Font << " & schriftResourcen & ">> /XObject << " & bilder & ">> >> >>"))
            seitenNr.Add(objekte.Count)
        Next
        objekte(0) = Bytes("<< /Type /Catalog /Pages 2 0 R >>")
        objekte(1) = Bytes("<< /Type /Pages /Kids [" & String.Join(" ", seitenNr.Select(Function(n) n & " 0 R")) & "] /Count " & seitenNr.Count & " >>")
        Using ms As New MemoryStream
            Dim schreibe = Sub(t As String)
                               Dim b = Bytes(t)
                               ms.Write(b, 0, b.Length)
                           End Sub
            schreibe("%PDF-1.4" & vbLf)
            Dim lagen As New List(Of Long)
            For i = 0 To objekte.Count - 1
                lagen.Add(ms.Position)
                schreibe((i + 1) & " 0 obj" & vbLf)
                ms.Write(objekte(i), 0, objekte(i).Length)
                schreibe(vbLf & "endobj" & vbLf)
            Next
            Dim xref = ms.Position
            schreibe("xref" & vbLf & "0 " & (objekte.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each l In lagen
                schreibe(l.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            schreibe("trailer" & vbLf & "<< /Size " & (objekte.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            File.WriteAllBytes(datei, ms.ToArray())
        End Using
    End Sub
End Module

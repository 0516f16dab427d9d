' TX Text Control stand-in (stubs/TXTextControl): splits a text part into paragraphs and tables
' (Block), breaks them into lines and pages (Satz) and draws the pages on a Graphics (screen, printer).
Imports System.Drawing

''' <summary>A paragraph (character indices without its break) or a table (rows of cells of blocks).</summary>
Friend Class Block
    Public Teile As New List(Of Integer)
    Public Umbruch As Integer = -1
    Public Absatz As Absatzformat
    Public Tabelle As Table
    Public Zeilen As List(Of List(Of List(Of Block)))
    Public ZeilenVon As New List(Of Integer), ZeilenBis As New List(Of Integer)

    ''' <summary>The blocks of the characters von..bis-1 that lie directly in zelle (Nothing: outside tables).</summary>
    Public Shared Function Bilden(b As Textbereich, von As Integer, bis As Integer, zelle As TableCell) As List(Of Block)
        Dim liste As New List(Of Block)
        Dim akt As Block = Nothing
        Dim i = von
        While i < bis
            Dim z = b.Zeichen(i)
            If z.Zelle IsNot zelle Then
                Dim c = z.Zelle
                While c.Tabelle.ElternZelle IsNot zelle
                    c = c.Tabelle.ElternZelle
                End While
                Dim t = c.Tabelle
                If akt IsNot Nothing Then liste.Add(akt) : akt = Nothing
                Dim tb As New Block With {.Tabelle = t, .Zeilen = New List(Of List(Of List(Of Block)))}
                For r = 1 To t.Rows.Count
                    Dim zeile As New List(Of List(Of Block))
                    tb.ZeilenVon.Add(i)
                    For s = 1 To t.Columns.Count
                        ' The cells follow each other row by row, each up to its end mark.
                        Dim zc = t.Cells.GetItem(r, s)
                        Dim ende = i
                        While b.Zeichen(ende) IsNot zc.Ende
                            ende += 1
                        End While
                        zeile.Add(Bilden(b, i, ende, zc))
                        i = ende + 1
                    Next
                    tb.ZeilenBis.Add(i)
                    tb.Zeilen.Add(zeile)
                Next
                liste.Add(tb)
                Continue While
            End If
            If akt Is Nothing Then akt = New Block With {.Absatz = z.Absatz}
            If z.IstUmbruch Then
                akt.Umbruch = i
                If (z.Ch = vbLf AndAlso i + 1 < bis AndAlso b.Zeichen(i + 1).Ch = vbCr) OrElse
                   (z.Ch = vbCr AndAlso i + 1 < bis AndAlso b.Zeichen(i + 1).Ch = vbLf) Then i += 1
                liste.Add(akt) : akt = Nothing
            Else
                akt.Teile.Add(i)
            End If
            i += 1
        End While
        If akt IsNot Nothing Then liste.Add(akt)
        Return liste
    End Function
End Class

''' <summary>Something to draw, in twips: text (baseline at Y), a line, an image or a grid line.</summary>
Friend Class Op
    Public Art As Integer   ' 0 text, 1 line (its width in Text), 2 image, 3 grid line (screen only)
    Public X, Y, X2, Y2 As Single
    Public Text As String
    Public Format As Zeichen
    Public Bild As System.Drawing.Image

    Public Function Verschoben(dx As Single, dy As Single) As Op
        Dim o = CType(MemberwiseClone(), Op)
        o.X += dx : o.Y += dy : o.X2 += dx : o.Y2 += dy
        Return o
    End Function
End Class

''' <summary>One line of text or one table row, ready to be put on a page.</summary>
Friend Class SatzZeile
    Public Hoehe As Single
    Public Ops As New List(Of Op)
    Public Von As Integer = Integer.MaxValue, Bis As Integer = -1
    Public Seitenumbruch As Boolean
End Class

Friend Class Seite
    Public Ops As New List(Of Op)
End Class

Friend Class Satz
    Public Seiten As New List(Of Seite)
    Public Positionen As New List(Of Tuple(Of Integer, Integer, Integer, Single)) ' von, bis, seite, y
    Public SeiteB, SeiteH As Single

    Private Shared ReadOnly Breiten As New Dictionary(Of String, Dictionary(Of Char, Single))
    Private Shared ReadOnly Messflaeche As Graphics = Graphics.FromImage(New Bitmap(1, 1))

    ''' <summary>Width of ch in twips.</summary>
    Public Shared Function Breite(z As Zeichen, ch As Char) As Single
        Dim key = z.FontName & "|" & z.Bold & "|" & z.Italic
        Dim w As Single
        SyncLock Breiten
            Dim tabelle As Dictionary(Of Char, Single) = Nothing
            If Not Breiten.TryGetValue(key, tabelle) Then tabelle = New Dictionary(Of Char, Single) : Breiten(key) = tabelle
            If Not tabelle.TryGetValue(ch, w) Then
                Using f = Schrift(z, 100)
                    Dim sf = New StringFormat(StringFormat.GenericTypographic)
                    sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
                    w = Messflaeche.MeasureString(ch.ToString, f, PointF.Empty, sf).Width / 100
                End Using
                tabelle(ch) = w
            End If
        End SyncLock
        Return w * z.FontSize
    End Function

    Public Shared Function Schrift(z As Zeichen, groesse As Single) As Font
        Dim stil = FontStyle.Regular
        If z.Bold Then stil = stil Or FontStyle.Bold
        If z.Italic Then stil = stil Or FontStyle.Italic
        If z.Underline = FontUnderlineStyle.Single Then stil = stil Or FontStyle.Underline
        If z.Strikeout Then stil = stil Or FontStyle.Strikeout
        Return New Font(z.FontName, Math.Max(groesse, 1), stil, GraphicsUnit.Pixel)
    End Function

    ''' <summary>The lines of the blocks within breite twips.</summary>
    Public Shared Function Zeilen(b As Textbereich, bloecke As List(Of Block), breite As Single, gitter As Boolean) As List(Of SatzZeile)
        Dim liste As New List(Of SatzZeile)
        For Each bl In bloecke
            If bl.Tabelle IsNot Nothing Then
                liste.AddRange(TabellenZeilen(b, bl, breite, gitter))
            Else
                liste.AddRange(AbsatzZeilen(b, bl, breite))
            End If
        Next
        Return liste
    End Function

    Private Shared Function AbsatzZeilen(b As Textbereich, bl As Block, breite As Single) As List(Of SatzZeile)
        Dim liste As New List(Of SatzZeile)
        Dim verfuegbar = breite - bl.Absatz.LeftIndent
        Dim zeile As New List(Of Integer)
        Dim w As Single = 0
        For Each i In bl.Teile
            Dim zw = ZeichenBreite(b.Zeichen(i))
            If w + zw > verfuegbar AndAlso zeile.Count > 0 Then
                Dim k = zeile.FindLastIndex(Function(j) b.Zeichen(j).Ch = " "c)
                Dim rest As New List(Of Integer)
                If k >= 0 AndAlso k < zeile.Count - 1 Then
                    rest = zeile.GetRange(k + 1, zeile.Count - k - 1)
                    zeile.RemoveRange(k + 1, zeile.Count - k - 1)
                End If
                liste.Add(ZeileSetzen(b, zeile, bl.Absatz, breite, -1))
                zeile = rest
                w = zeile.Sum(Function(j) ZeichenBreite(b.Zeichen(j)))
            End If
            zeile.Add(i)
            w += zw
        Next
        liste.Add(ZeileSetzen(b, zeile, bl.Absatz, breite, bl.Umbruch))
        Return liste
    End Function

    Private Shared Function ZeichenBreite(z As Zeichen) As Single
        If z.Bild IsNot Nothing Then Return z.Bild.Size.Width
        If z.Ch = Zeichen.Seitenzahl Then Return Breite(z, "0"c) * 2
        Return Breite(z, z.Ch)
    End Function

    Private Shared Function ZeileSetzen(b As Textbereich, zeile As List(Of Integer), absatz As Absatzformat, breite As Single, umbruch As Integer) As SatzZeile
        Dim sz As New SatzZeile
        Dim maxGroesse As Single = 0, bildHoehe As Single = 0, w As Single = 0
        Dim ausrichtung = absatz.Alignment
        For Each i In zeile
            Dim z = b.Zeichen(i)
            If z.Bild IsNot Nothing Then
                bildHoehe = Math.Max(bildHoehe, z.Bild.Size.Height)
                If ausrichtung = HorizontalAlignment.Left Then ausrichtung = z.Bild.Ausrichtung
            Else
                maxGroesse = Math.Max(maxGroesse, z.FontSize)
            End If
            w += ZeichenBreite(z)
        Next
        If maxGroesse = 0 AndAlso bildHoehe = 0 Then
            maxGroesse = If(umbruch >= 0, b.Zeichen(umbruch).FontSize, b.Vorlage.FontSize)
        End If
        ' AbsoluteLineSpacing is the least height of a line; larger fonts and images make it higher.
        Dim texthoehe = Math.Max(absatz.AbsoluteLineSpacing, maxGroesse * 1.15F)
        sz.Hoehe = Math.Max(texthoehe, bildHoehe)
        Dim grundlinie = sz.Hoehe - Math.Max((texthoehe - maxGroesse) / 2, maxGroesse * 0.25F)
        Dim x As Single = absatz.LeftIndent
        If ausrichtung = HorizontalAlignment.Center Then x += (breite - absatz.LeftIndent - w) / 2
        If ausrichtung = HorizontalAlignment.Right Then x += breite - absatz.LeftIndent - w
        Dim lauf As Op = Nothing
        For Each i In zeile
            Dim z = b.Zeichen(i)
            If z.Bild IsNot Nothing Then
                Dim s = z.Bild.Size
                sz.Ops.Add(New Op With {.Art = 2, .X = x, .Y = sz.Hoehe - s.Height, .X2 = x + s.Width, .Y2 = sz.Hoehe, .Bild = z.Bild.Bitmap})
                lauf = Nothing
            ElseIf lauf IsNot Nothing AndAlso lauf.Format.GleichesFormat(z) Then
                lauf.Text &= z.Ch
            Else
                lauf = New Op With {.Art = 0, .X = x, .Y = grundlinie - z.Baseline, .Text = z.Ch, .Format = z}
                sz.Ops.Add(lauf)
            End If
            x += ZeichenBreite(z)
            sz.Von = Math.Min(sz.Von, i) : sz.Bis = Math.Max(sz.Bis, i)
        Next
        If umbruch >= 0 Then
            sz.Von = Math.Min(sz.Von, umbruch) : sz.Bis = Math.Max(sz.Bis, umbruch + 1)
            sz.Seitenumbruch = b.Zeichen(umbruch).Ch = ChrW(12)
        End If
        Return sz
    End Function

    Private Shared Function TabellenZeilen(b As Textbereich, bl As Block, breite As Single, gitter As Boolean) As List(Of SatzZeile)
        Dim t = bl.Tabelle
        Dim n = t.Columns.Count
        Dim feste = Enumerable.Range(1, n).Sum(Function(c) t.Columns.GetItem(c).Width)
        Dim offen = Enumerable.Range(1, n).Count(Function(c) t.Columns.GetItem(c).Width = 0)
        Dim spalten(n - 1) As Single
        For c = 1 To n
            Dim w = t.Columns.GetItem(c).Width
            spalten(c - 1) = If(w > 0, w, Math.Max(breite - feste, 0) / Math.Max(offen, 1))
        Next
        Dim liste As New List(Of SatzZeile)
        For r = 1 To t.Rows.Count
            Dim sz As New SatzZeile With {.Von = bl.ZeilenVon(r - 1), .Bis = bl.ZeilenBis(r - 1)}
            Dim inhalte As New List(Of List(Of SatzZeile))
            Dim hoehen As New List(Of Single)
            For c = 1 To n
                Dim f = t.Cells.GetItem(r, c).CellFormat
                Dim zl = Zeilen(b, bl.Zeilen(r - 1)(c - 1), spalten(c - 1) - f._leftDist - f._rightDist, gitter)
                inhalte.Add(zl)
                hoehen.Add(zl.Sum(Function(z) z.Hoehe) + f._topDist + f._bottomDist)
            Next
            sz.Hoehe = Math.Max(hoehen.Max(), t.Rows.GetItem(r).MinimumHeight)
            Dim x As Single = 0
            For c = 1 To n
                Dim zelle = t.Cells.GetItem(r, c)
                Dim f = zelle.CellFormat
                Dim y As Single = f._topDist
                If f._vertical = VerticalAlignment.Center Then y += (sz.Hoehe - hoehen(c - 1)) / 2
                If f._vertical = VerticalAlignment.Bottom Then y += sz.Hoehe - hoehen(c - 1)
                For Each z In inhalte(c - 1)
                    For Each o In z.Ops
                        sz.Ops.Add(o.Verschoben(x + f._leftDist, y))
                    Next
                    y += z.Hoehe
                Next
                Dim w = spalten(c - 1)
                If gitter Then
                    sz.Ops.Add(New Op With {.Art = 3, .X = x, .Y = 0, .X2 = x + w, .Y2 = 0})
                    sz.Ops.Add(New Op With {.Art = 3, .X = x, .Y = 0, .X2 = x, .Y2 = sz.Hoehe})
                    sz.Ops.Add(New Op With {.Art = 3, .X = x + w, .Y = 0, .X2 = x + w, .Y2 = sz.Hoehe})
                    sz.Ops.Add(New Op With {.Art = 3, .X = x, .Y = sz.Hoehe, .X2 = x + w, .Y2 = sz.Hoehe})
                End If
                If f._top > 0 Then sz.Ops.Add(New Op With {.Art = 1, .X = x, .Y = 0, .X2 = x + w, .Y2 = 0, .Text = CStr(f._top)})
                If f._bottom > 0 Then sz.Ops.Add(New Op With {.Art = 1, .X = x, .Y = sz.Hoehe, .X2 = x + w, .Y2 = sz.Hoehe, .Text = CStr(f._bottom)})
                If f._left > 0 Then sz.Ops.Add(New Op With {.Art = 1, .X = x, .Y = 0, .X2 = x, .Y2 = sz.Hoehe, .Text = CStr(f._left)})
                If f._right > 0 Then sz.Ops.Add(New Op With {.Art = 1, .X = x + w, .Y = 0, .X2 = x + w, .Y2 = sz.Hoehe, .Text = CStr(f._right)})
                x += w
            Next
            liste.Add(sz)
        Next
        Return liste
    End Function

    ''' <summary>Lays out the whole document of tc on pages.</summary>
    Public Shared Function Setzen(tc As TextControl, gitter As Boolean) As Satz
        Dim s As New Satz
        Dim m = tc.PageMargins
        s.SeiteB = tc.PageSize.Width * 14.4F : s.SeiteH = tc.PageSize.Height * 14.4F
        Dim links = m.Left * 14.4F, oben = m.Top * 14.4F, unten = s.SeiteH - m.Bottom * 14.4F
        Dim breite = s.SeiteB - links - m.Right * 14.4F
        Dim b = tc.Inhalt
        Dim seite As New Seite
        s.Seiten.Add(seite)
        Dim y = oben
        Dim leer = True
        For Each z In Zeilen(b, Block.Bilden(b, 0, b.Zeichen.Count, Nothing), breite, gitter)
            If y + z.Hoehe > unten AndAlso Not leer Then
                seite = New Seite : s.Seiten.Add(seite) : y = oben
            End If
            For Each o In z.Ops
                seite.Ops.Add(o.Verschoben(links, y))
            Next
            s.Positionen.Add(Tuple.Create(z.Von, z.Bis, s.Seiten.Count, y))
            y += z.Hoehe
            leer = False
            If z.Seitenumbruch Then seite = New Seite : s.Seiten.Add(seite) : y = oben : leer = True
        Next
        For Each hf As HeaderFooter In tc.HeadersAndFooters
            Dim hz = Zeilen(hf, Block.Bilden(hf, 0, hf.Zeichen.Count, Nothing), breite, gitter)
            Dim hy As Single = If(hf.Typ = HeaderFooterType.Header, hf.Distance, s.SeiteH - hf.Distance - hz.Sum(Function(z) z.Hoehe))
            For nr = 0 To s.Seiten.Count - 1
                Dim yy = hy
                For Each z In hz
                    For Each o In z.Ops
                        Dim neu = o.Verschoben(links, yy)
                        If neu.Art = 0 AndAlso neu.Text.Contains(Zeichen.Seitenzahl) Then
                            Dim feld = CType(hf.Zeichen.First(Function(c) TypeOf c.Feld Is PageNumberField).Feld, PageNumberField)
                            neu.Text = neu.Text.Replace(Zeichen.Seitenzahl, CStr(nr + feld.StartNummer))
                        End If
                        s.Seiten(nr).Ops.Add(neu)
                    Next
                    yy += z.Hoehe
                Next
            Next
        Next
        Return s
    End Function

    ''' <summary>Page (from 1) and Y in twips of the text position pos.</summary>
    Public Function Position(pos As Integer) As Tuple(Of Integer, Single)
        Dim treffer = Positionen.LastOrDefault(Function(p) p.Item1 <= pos AndAlso pos <= p.Item2)
        If treffer Is Nothing Then treffer = Positionen.LastOrDefault(Function(p) p.Item1 <= pos)
        If treffer Is Nothing Then Return Tuple.Create(1, 0.0F)
        Return Tuple.Create(treffer.Item3, treffer.Item4)
    End Function

    ''' <summary>Draws page nr (from 0) in twips on g; the caller sets the scale.</summary>
    Public Sub Zeichnen(g As Graphics, nr As Integer, gitter As Boolean)
        For Each o In Seiten(nr).Ops
            Select Case o.Art
                Case 0
                    Using f = Schrift(o.Format, o.Format.FontSize)
                        Dim ff = f.FontFamily
                        Dim oberlaenge = o.Format.FontSize * ff.GetCellAscent(f.Style) / ff.GetEmHeight(f.Style)
                        ' Each text run is drawn in black whatever its format, unlike TX Text
                        ' Control, which draws text in the character's own colour.
                        g.DrawString(o.Text, f, Brushes.Black, o.X, o.Y - oberlaenge, StringFormat.GenericTypographic)
                    End Using
                Case 1
                    Using p As New Pen(Color.Black, CSng(o.Text))
                        g.DrawLine(p, o.X, o.Y, o.X2, o.Y2)
                    End Using
                Case 2
                    g.DrawImage(o.Bild, New RectangleF(o.X, o.Y, o.X2 - o.X, o.Y2 - o.Y))
                Case 3
                    If gitter Then
                        Using p As New Pen(Color.LightGray, 0)
                            g.DrawLine(p, o.X, o.Y, o.X2, o.Y2)
                        End Using
                    End If
            End Select
        Next
    End Sub
End Class

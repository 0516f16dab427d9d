' Lays out and draws tagged markup text with GDI+. The markup covers paragraphs, table lines whose
' cells are separated by "|", and inline formula parts such as fractions, roots, brackets, sub-
' and superscripts, symbol text, images and variable values. SendOutputToDisplay hands the text to
' PrintCode, which passes each [PARA] or [BLOCK_VAR] block to PrintParagraph. PrintParagraph runs
' each [LINE] twice, first measuring its cells and then drawing them, and renders each cell
' through DirektausgabeFormel into the recursive Callout_Formel. Rendering with output switched
' off only moves the current point and widens a bounding box, so parts are measured by the same
' code that draws them. The current font, its text height, line distance, fixed line height and
' the previous line's bottom are fields shared by all recursion levels, so a tag that changes one
' affects all following text.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Public Class AusgabeFormel


#Region "Objektdeklarationen"
    '            TAG         Zeichenhöhe
    Structure PrivatePropertiesOfLineHight
        ''' <summary>
        ''' One tag known to get_dH_TAGs: TAG is the name searched as "[TAG]" and "[/TAG]", and dH
        ''' is the amount added for each nesting level of that tag.
        ''' </summary>
        Dim TAG As String
        Dim dH As Double
        Dim BasicH As Double
    End Structure

    ''' <summary>
    ''' Bounding box collected while rendering. Callers set all four sides to the start point, and
    ''' drawn parts only push sides outward (Top/Left by Math.Min, Right/Bottom by Math.Max), so
    ''' after a measuring run Right − Left is the width and Bottom − Top the height.
    ''' </summary>
    Structure PrivatePropertiesOfBox
        Dim Left As Single
        Dim Right As Single
        Dim Top As Single
        Dim Bottom As Single
    End Structure

#End Region

#Region "Konstantendeklarationen"

    ' Liste der Tags im Zyklus des Aufrufes oben -> unten
    Const dH_W As Integer = 2
    Const dH_Z As Integer = 2
    Const dH_N As Integer = 2
    Const dH_K As Integer = 2
    ' Zwischenraum zwischen einzelnen Elementen eines Bruches, Wurzel, etc.
    Const dX_K As Integer = 4

#End Region

#Region "Privatedeklarationen"
    ''' <summary>
    ''' Two entries (indices 0 to dH_W − 1 = 1); in this class they are only read, by get_dH_TAGs.
    ''' </summary>
    Dim TagElement(dH_W - 1) As PrivatePropertiesOfLineHight

    ''' <summary>
    ''' Current font, replaced by [FONT] and temporarily by [TIEF], [HOCH] and [SYM]. It survives
    ''' between calls, so a font set in one paragraph stays in effect for the next. Markup must set
    ''' it with [FONT] before any character, root or script is rendered, since those read it.
    ''' </summary>
    Dim fnt As Font
    ''' <summary>
    ''' Ascent plus descent of the current font (see TextHight), recomputed only on [FONT];
    ''' characters are centred on the point's Y with half of it above and half below, and sub- and
    ''' superscripts shift by 0.35 of it.
    ''' </summary>
    Dim CurTextHight As Single
    Dim PntBottomRight, BasePnt As Point
    ''' <summary>
    ''' Gap between table lines, set by [LDIS] while cell content is rendered and read by
    ''' PrintParagraph when it sizes the line.
    ''' </summary>
    Dim LineDistance As Single
    ''' <summary>
    ''' Set by [FIXLH]; when nonzero, FixLineHeight is True and each line gets the height
    ''' FixLineHeightFactor × CurTextHight instead of its tallest measured cell.
    ''' </summary>
    Dim FixLineHeightFactor As Single
    Dim FixLineHeight As Boolean = False

    ''' <summary>
    ''' PrevButtomYPos is the bottom of the previous line's cell band, 0 meaning there is none;
    ''' PrintParagraph starts the next band there so cell rectangles join without gaps.
    ''' </summary>
    Dim MemTextHeight, PrevButtomYPos As Single

    Dim _AusgabeKonstruktorObj As AusgabeKonstruktor

#End Region

#Region "Eigenschaften"

    ''' <summary>
    ''' Instance whose methods supply formula code ([FORM]), text elements ([TXTID]) and WMF drawing
    ''' ([WMF]); it has to be set before text with those tags is rendered. [VAR], [IF], [PIC] and
    ''' [BLOCK_VAR] use members called on the AusgabeKonstruktor type itself.
    ''' </summary>
    Public Property AusgabeKonstruktorObj() As AusgabeKonstruktor
        Get
            Return _AusgabeKonstruktorObj
        End Get
        Set(ByVal value As AusgabeKonstruktor)
            _AusgabeKonstruktorObj = value
        End Set
    End Property

#End Region


#Region "Ausgabefunktionen"

    ''' <summary>
    ''' Clears the line chaining state so the first line of this output computes its band top from
    ''' its own height, then renders the whole text.
    ''' </summary>
    Public Sub SendOutputToDisplay(ByVal Display As System.Drawing.Graphics, ByVal TextCode As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image)
        MemTextHeight = 0
        PrevButtomYPos = 0
        PrintCode(Display, TextCode, BMPCollection, LogoBMP)
    End Sub


    ''' <summary>
    ''' Only [PARA]…[/PARA] and [BLOCK_VAR]…[/BLOCK_VAR] blocks are rendered; characters outside
    ''' them are skipped. All blocks share one point starting at (0, 15), which PrintParagraph moves
    ''' down, so blocks follow each other vertically.
    ''' </summary>
    Private Sub PrintCode(ByVal Display As System.Drawing.Graphics, ByVal TextCode As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image)
        Dim cntLoop, EndLoop As Integer
        Dim CurText As String
        Dim EndTag As Integer
        Dim CurPunkt As New Point
        CurPunkt.X = 0
        CurPunkt.Y = 15
        MemTextHeight = 0
        PrevButtomYPos = 0


        For cntLoop = 1 To Len(TextCode)
            If Mid(TextCode, cntLoop, 6) = "[PARA]" Then
                EndTag = InStr(cntLoop, TextCode, "[/PARA]")
                CurText = Mid(TextCode, cntLoop + 6, EndTag - (cntLoop + 6))
                PrintParagraph(Display, CurText, CurPunkt, True, BMPCollection, LogoBMP)
                ' EndTag points at the "[" of "[/PARA]" (7 characters), so EndTag + 6 is its
                ' closing "]" and Next moves past it; for "[/BLOCK_VAR]" (12 characters) the same
                ' holds with + 11.
                cntLoop = EndTag + 6
            ElseIf Mid(TextCode, cntLoop, 11) = "[BLOCK_VAR]" Then
                EndTag = InStr(cntLoop, TextCode, "[/BLOCK_VAR]")
                CurText = Mid(TextCode, cntLoop + 11, EndTag - (cntLoop + 11))
                ' The block name is resolved to a variable's value, and that value is rendered as
                ' paragraph markup itself.
                Dim Result As String = AusgabeKonstruktor.VariableValueForOutput(CurText)
                PrintParagraph(Display, Result, CurPunkt, True, BMPCollection, LogoBMP)
                cntLoop = EndTag + 11
            End If
        Next
    End Sub


    ''' <summary>
    ''' Renders paragraph markup: [IF] picks a branch rendered recursively, [TAB] hands tab settings
    ''' to AusgabeTabulator, [BLOCK_VAR] renders a variable's value, and [LINE] lays out one row of
    ''' cells. Other text at this level is skipped. Each line moves CurPnt down; with OutPut False
    ''' nothing is drawn and PrevButtomYPos is restored at the end, so the call only measures.
    ''' </summary>
    Public Sub PrintParagraph(ByVal Display As System.Drawing.Graphics, ByVal TextCode As String, ByRef CurPnt As System.Drawing.Point, ByVal OutPut As Boolean, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image)
        Dim cntLoop, EndLoop, EndTag, ColumnCount, cnt_row As Integer
        Dim Term As String
        Dim CntBuchstabe As Integer
        Dim CurText As String
        Dim LineHeight As Single
        Dim BreakLoop As Boolean = False
        Dim CurTextStartIndex As Integer
        Dim CurBox As PrivatePropertiesOfBox
        Dim CurLineHeight, MaxLineHeight As Single
        Dim bottom_y As Rectangle
        Dim TmpPnt As Point

        ' Saved so a measuring call can put the chaining state back when it ends.
        Dim TmpPrevButtomYPos As Single = PrevButtomYPos

        For cntLoop = 1 To Len(TextCode)
            If Mid(TextCode, cntLoop, 4) = "[IF]" Then

                ' Example "[IF]a[IS]b[THEN]x[ELSE]y[/IF]" at cntLoop 1: CurText is cut to
                ' "a[IS]b[THEN]x[ELSE]y" (EndTag 21), giving Value1 "a", Value2 "b", Result1 "x"
                ' and Result2 "y". The first "[/IF]" after the tag ends the block.
                CurText = Strings.Right(TextCode, Len(TextCode) - (cntLoop + 3))
                EndTag = InStr(CurText, "[/IF]")
                CurText = Strings.Left(CurText, EndTag - 1)
                EndLoop = InStr(CurText, "[IS]") - 1
                Dim Value1 As String = Strings.Left(CurText, EndLoop)
                ' Only the left side is resolved as a variable; Value2 is compared as literal
                ' text.
                Dim OutputValue1 As String = AusgabeKonstruktor.VariableValueForOutput(Value1)

                EndLoop = EndLoop + 5
                Dim StartLoop As Integer = InStr(CurText, "[THEN]") - 1
                Dim Value2 As String = Mid(CurText, EndLoop, StartLoop - EndLoop + 1)

                EndLoop = StartLoop + 7
                StartLoop = InStr(CurText, "[ELSE]") - 1
                Dim Result1 As String
                ' Without [ELSE], InStr gives 0 and StartLoop −1, so Result1 runs to the end and
                ' StartLoop + 7 exceeds the length, leaving Result2 empty.
                If StartLoop = -1 Then
                    StartLoop = Len(CurText)
                End If

                Result1 = Mid(CurText, EndLoop, StartLoop - EndLoop + 1)
                StartLoop = StartLoop + 7
                Dim Result2 As String

                If StartLoop <= Len(CurText) Then
                    EndLoop = Len(CurText)
                    Result2 = Mid(CurText, StartLoop, EndLoop - StartLoop + 1)
                Else
                    Result2 = ""
                End If

                TmpPnt = CurPnt

                ' The branch gets the same point and OutPut flag, so its lines continue this
                ' paragraph's vertical flow.
                If OutputValue1 = Value2 Then
                    If Result1 <> "" Then
                        PrintParagraph(Display, Result1, CurPnt, OutPut, BMPCollection, LogoBMP)
                    End If
                Else
                    If Result2 <> "" Then
                        PrintParagraph(Display, Result2, CurPnt, OutPut, BMPCollection, LogoBMP)
                    End If
                End If
                ' "[/IF]" begins at cntLoop + 3 + EndTag in TextCode, so + 4 is its "]"; in the
                ' example 1 + 3 + 21 + 4 = 29, the last character.
                cntLoop = cntLoop + 3 + EndTag + 4
            ElseIf Mid(TextCode, cntLoop, 5) = "[TAB]" Then
                EndTag = InStr(cntLoop, TextCode, "[/TAB]")
                CurText = Mid(TextCode, cntLoop + 5, EndTag - (cntLoop + 5))
                ' The tab definition is passed on as text; the cells of later [LINE] tags go
                ' through AusgabeTabulator.PrintCell.
                AusgabeTabulator.set_SeitenTabs(CurText)
                cntLoop = EndTag + 5
            ElseIf Mid(TextCode, cntLoop, 11) = "[BLOCK_VAR]" Then
                EndTag = InStr(cntLoop, TextCode, "[/BLOCK_VAR]")
                CurText = Mid(TextCode, cntLoop + 11, EndTag - (cntLoop + 11))
                Dim Result As String = AusgabeKonstruktor.VariableValueForOutput(CurText)
                PrintParagraph(Display, Result, CurPnt, OutPut, BMPCollection, LogoBMP)
                cntLoop = EndTag + 11
            ElseIf Mid(TextCode, cntLoop, 6) = "[LINE]" Then
                EndTag = InStr(cntLoop, TextCode, "[/LINE]")
                CurText = Mid(TextCode, cntLoop + 6, EndTag - (cntLoop + 6))
                ' cntLoop moves past "[/LINE]" before the cells are processed; CurText holds the
                ' cells separated by "|".
                cntLoop = EndTag + 6
                MaxLineHeight = 0

                ' erst Größe des Absatzes ermitteln!
                TmpPnt = CurPnt
                LineHeight = 0
                ' Pass 1 only measures, collecting MaxLineHeight (tallest cell box) and LineHeight
                ' (how far the highest cell reaches above the line's start Y). Pass 2 draws each
                ' cell shifted down by LineHeight so the tallest content touches the line top. In
                ' both passes each cell starts from TmpPnt.
                For cnt_row = 1 To 2
                    CntBuchstabe = 1
                    ColumnCount = 0
                    BreakLoop = False

                    CurPnt = TmpPnt

                    Do
                        CurPnt = TmpPnt
                        ColumnCount = ColumnCount + 1
                        ' Cells are cut at each "|", and the last one runs to the end and ends the
                        ' loop. Example "a|bc": Term "a", then CntBuchstabe 3 and Term "bc" with
                        ' BreakLoop set. An empty [LINE] still yields one empty cell. ColumnCount
                        ' counts from 1.
                        EndTag = InStr(CntBuchstabe, CurText, "|")

                        If EndTag = 0 Then
                            Term = Strings.Right(CurText, Len(CurText) - CntBuchstabe + 1)
                            BreakLoop = True
                        Else
                            Term = Mid(CurText, CntBuchstabe, EndTag - CntBuchstabe)
                        End If

                        ' Zero-size box at the start point, so the measure gives this cell's own
                        ' extent.
                        CurBox.Left = CurPnt.X
                        CurBox.Right = CurPnt.X
                        CurBox.Top = CurPnt.Y
                        CurBox.Bottom = CurPnt.Y

                        ' Measuring call; it moves CurPnt.X to the cell's right end and leaves in
                        ' CurBox the extent used for the cell rectangle in pass 2.
                        DirektausgabeFormel(Display, Term, CurPnt, False, CurBox, BMPCollection, LogoBMP)

                        ' Not reset between passes, so pass 2 sees the whole line's maximum from
                        ' its first cell on, and all cells of a line get bands of the same height.
                        If Math.Abs(CurBox.Bottom - CurBox.Top) > MaxLineHeight Then
                            MaxLineHeight = Math.Abs(CurBox.Bottom - CurBox.Top)
                        End If


                        If cnt_row = 2 Then
                            ' neue Y-Position der höchste Abschnitt ist erreicht und somit
                            ' für alle Elemente gleicher CurPnt auszugeben!
                            If FixLineHeight Then
                                CurPnt.Y = TmpPnt.Y
                            Else
                                ' Example: start Y 100 and a cell reaching 12 above its axis give
                                ' LineHeight 12, so all cells are drawn on axis Y 112.
                                CurPnt.Y = TmpPnt.Y + LineHeight
                            End If

                            If FixLineHeight Then
                                If PrevButtomYPos = 0 Then
                                    ' With fixed height the band is centred on the axis, with half
                                    ' of factor × text height plus line distance above and the
                                    ' same below. The first line (PrevButtomYPos 0) computes its
                                    ' own top; later lines start at the previous bottom.
                                    bottom_y.Y = CurPnt.Y - 0.5 * (FixLineHeightFactor * CurTextHight + LineDistance)
                                Else
                                    bottom_y.Y = PrevButtomYPos
                                End If

                                bottom_y.Height = CurPnt.Y - bottom_y.Y + 0.5 * (FixLineHeightFactor * CurTextHight + LineDistance)
                            Else
                                If PrevButtomYPos = 0 Then
                                    ' Example for a first line: MaxLineHeight 24, LineDistance 4
                                    ' and axis 112 give top 112 − 14 = 98 and height 112 − 98 + 14
                                    ' = 28, ending at 126. Rectangle holds integers, so half
                                    ' values are rounded.
                                    bottom_y.Y = CurPnt.Y - 0.5 * (MaxLineHeight + LineDistance)
                                Else
                                    bottom_y.Y = PrevButtomYPos
                                End If
                                bottom_y.Height = CurPnt.Y - bottom_y.Y + 0.5 * (MaxLineHeight + LineDistance)
                            End If
                            ' X and width come from the box measured in this iteration's first
                            ' call, before CurPnt.Y was shifted.
                            bottom_y.X = CurBox.Left
                            bottom_y.Width = (CurBox.Right - CurBox.Left)
                            ' The cell rectangle and the 0-based column index go to
                            ' AusgabeTabulator, with the same OutPut flag, before the content is
                            ' drawn.
                            AusgabeTabulator.PrintCell(Display, ColumnCount - 1, CurPnt, bottom_y, OutPut)
                            ' Second render at the shifted axis with the caller's flag; in a
                            ' measuring call this draws nothing either.
                            DirektausgabeFormel(Display, Term, CurPnt, OutPut, CurBox, BMPCollection, LogoBMP)
                        End If

                        If cnt_row = 1 Then
                            ' Renders the cell again from where the first measure left CurPnt,
                            ' into the same CurBox; LineHeight keeps the largest distance from the
                            ' start Y up to a box top.
                            DirektausgabeFormel(Display, Term, CurPnt, False, CurBox, BMPCollection, LogoBMP)
                            CurLineHeight = (TmpPnt.Y - CurBox.Top)
                            If CurLineHeight > LineHeight Then
                                LineHeight = CurLineHeight
                            End If
                        End If

                        ' The next search starts after the "|"; when no "|" was left, BreakLoop
                        ' ends the loop before this value is used.
                        CntBuchstabe = EndTag + 1

                    Loop Until BreakLoop

                Next cnt_row

                ' The last cell's band bottom becomes the top for the next line's bands, 126 in
                ' the example above.
                PrevButtomYPos = bottom_y.Y + bottom_y.Height

                ' The next line starts at this line's start plus height and line distance, e.g.
                ' 100 + 24 + 4 = 128 without fixed height.
                If FixLineHeight Then
                    CurPnt.Y = TmpPnt.Y + FixLineHeightFactor * CurTextHight + LineDistance
                Else
                    CurPnt.Y = TmpPnt.Y + MaxLineHeight + LineDistance
                End If
            End If
        Next

        ' After a measuring call the chaining state is put back, so measuring does not move the
        ' band of the next line that is drawn.
        If OutPut = False Then
            PrevButtomYPos = TmpPrevButtomYPos
        End If


    End Sub

    ''' <summary>
    ''' Public entry to the inline renderer; the recursive calls of Callout_Formel go through this
    ''' wrapper.
    ''' </summary>
    Public Sub DirektausgabeFormel(ByVal Display As System.Drawing.Graphics, ByVal TextCode As String, ByRef CurPnt As System.Drawing.Point, ByVal OutPut As Boolean, ByRef Box As PrivatePropertiesOfBox, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image)
        Callout_Formel(Display, TextCode, CurPnt, OutPut, Box, BMPCollection, LogoBMP)
    End Sub

    ''' <summary>
    ''' Renders inline formula markup from CurPnt, whose Y is the vertical centre line of the text,
    ''' and advances CurPnt.X by the width of each part while widening Box. With OutPut False the
    ''' same positions are computed without drawing, which is how fractions, roots and brackets
    ''' measure their content before drawing it. Tags are matched at the current index only, and the
    ''' index is then set to the last character of the closing tag so Next continues after it.
    ''' </summary>
    Private Sub Callout_Formel(ByVal Display As System.Drawing.Graphics, ByVal TextCode As String, ByRef CurPnt As System.Drawing.Point, ByVal OutPut As Boolean, ByRef Box As PrivatePropertiesOfBox, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image)
        Dim cntLoop, EndLoop, StartTag, EndTag, StartLoop As Integer
        Dim Content As String
        Dim cntZeileBruch As Integer
        Dim TmpPen As New System.Drawing.Pen(Color.Black)
        Dim SolidTextBrush As New System.Drawing.SolidBrush(Color.Black)
        Dim TmpText As String
        Dim CurText, CurZaehler, CurNenner As String
        Dim NennerSize, ZaehlerSize, BruchBreite, Hoch_H, Tief_H As Single
        Dim NennerText, ZaehlerText, CurVarValue As String
        Dim TmpPnt1, TmpPnt2 As Point
        Dim KlammernTxt As String
        Dim TmpVal1, TmpVal2, TmpVal3, WurzelH_Besser, WurzelB, W_KA_L, W_KA_H, BrueckenH As Single
        Dim CntSchleife As Integer
        Dim TmpFont As Font
        Dim FontProp As String
        Dim NameOfCurTAG, HOCH_Text As String
        Dim CodeOfStringFormat As System.Drawing.StringFormat = System.Drawing.StringFormat.GenericTypographic
        ' Characters are measured one at a time, and without MeasureTrailingSpaces a lone space
        ' would measure as zero width and not advance the point.
        CodeOfStringFormat.FormatFlags = StringFormatFlags.MeasureTrailingSpaces
        Dim TopLeftPnt, BottomRightPnt As Point
        Dim CurBruchArr, CurWurzelArr, CurKlamBox As PrivatePropertiesOfBox
        Dim CurWurzelTag As String
        Dim TmpKurve1(), TmpKurve2() As PointF

        For cntLoop = 1 To Len(TextCode)
            If Mid(TextCode, cntLoop, 6) = "[FONT]" Then
                Content = Strings.Right(TextCode, Len(TextCode) - (cntLoop + 5))
                EndLoop = InStr(Content, "[/FONT]")
                Content = Strings.Left(Content, EndLoop - 1)
                TmpFont = fnt
                ' The new font is created before the old one is disposed; font and height stay in
                ' effect after this call returns, for all later text.
                fnt = set_FontProperties(Content)
                If TmpFont IsNot Nothing Then TmpFont.Dispose()
                ' "[/FONT]" begins at cntLoop + 5 + EndLoop, so + 6 is its "]"; the same
                ' arithmetic with their tag lengths is used for [LDIS], [FORM], [TXTID], [VAR],
                ' [PIC] and [WMF].
                cntLoop = cntLoop + 5 + EndLoop + 6

                ' Text Höhe berechnen
                CurTextHight = TextHight(Display, fnt)
            ElseIf Mid(TextCode, cntLoop, 4) = "[IF]" Then
                ' Parsed like [IF] in PrintParagraph, but the branch is rendered inline;
                ' afterwards only Y is set back, so X keeps the branch's width.
                Content = Strings.Right(TextCode, Len(TextCode) - (cntLoop + 3))
                EndLoop = InStr(Content, "[/IF]")
                Content = Strings.Left(Content, EndLoop - 1)

                EndTag = InStr(Content, "[IS]") - 1
                Dim convValue1 As String = Strings.Left(Content, EndTag)
                Dim Value1 As String = AusgabeKonstruktor.VariableValueForOutput(convValue1)

                EndTag = EndTag + 5
                StartTag = InStr(Content, "[THEN]") - 1
                Dim Value2 As String = Mid(Content, EndTag, StartTag - EndTag + 1)

                EndTag = StartTag + 7
                StartTag = InStr(Content, "[ELSE]") - 1
                Dim Result1 As String
                If StartTag = -1 Then
                    StartTag = Len(Content)
                End If

                Result1 = Mid(Content, EndTag, StartTag - EndTag + 1)
                StartTag = StartTag + 7
                Dim Result2 As String
                If StartTag <= Len(Content) Then
                    EndTag = Len(Content)
                    Result2 = Mid(Content, StartTag, EndTag - StartTag + 1)
                Else
                    Result2 = ""
                End If

                Dim TmpPnt As Point
                TmpPnt = CurPnt

                If Value1 = Value2 Then
                    If Result1 <> "" Then
                        Callout_Formel(Display, Result1, CurPnt, OutPut, Box, BMPCollection, LogoBMP)
                    End If
                Else
                    If Result2 <> "" Then
                        Callout_Formel(Display, Result2, CurPnt, OutPut, Box, BMPCollection, LogoBMP)
                    End If
                End If
                cntLoop = cntLoop + 3 + EndLoop + 4

                CurPnt.Y = TmpPnt.Y

            ElseIf Mid(TextCode, cntLoop, 6) = "[LDIS]" Then
                Content = Strings.Right(TextCode, Len(TextCode) - (cntLoop + 5))
                EndLoop = InStr(Content, "[/LDIS]")
                Content = Strings.Left(Content, EndLoop - 1)
                ' Val reads the leading number, so text that does not start with one yields 0,
                ' i.e. no extra gap.
                LineDistance = CSng(Val(Content))
                cntLoop = cntLoop + 5 + EndLoop + 6

            ElseIf Mid(TextCode, cntLoop, 7) = "[FIXLH]" Then
                EndLoop = InStr(cntLoop, TextCode, "[/FIXLH]")
                ' The end tag is searched in TextCode itself, and EndLoop + 7 is the last "]" of
                ' "[/FIXLH]".
                Content = Mid(TextCode, cntLoop + 7, EndLoop - (cntLoop + 7))
                FixLineHeightFactor = CSng(Val(Content))

                ' A factor of 0 switches fixed line height off again.
                If FixLineHeightFactor = 0 Then
                    FixLineHeight = False
                Else
                    FixLineHeight = True
                End If

                cntLoop = EndLoop + 7

            ElseIf Mid(TextCode, cntLoop, 6) = "[FORM]" Then
                Content = Strings.Right(TextCode, Len(TextCode) - (cntLoop + 5))
                EndLoop = InStr(Content, "[/FORM]")
                Content = Strings.Left(Content, EndLoop - 1)
                cntLoop = cntLoop + 5 + EndLoop + 6

                ' A result wrapped as "[VAR]name[/VAR]" loses 5 leading and 6 trailing characters
                ' (hence Len − 11) and is replaced by the variable's value; either way the result
                ' is rendered as formula markup.
                CurText = AusgabeKonstruktorObj.get_FormulaCodeFromDB(Content)

                If Strings.Left(CurText, 5) = "[VAR]" Then
                    Content = Mid(CurText, 6, Len(CurText) - 11)
                    CurText = AusgabeKonstruktor.VariableValueForOutput(Content)
                End If

                TopLeftPnt = CurPnt
                DirektausgabeFormel(Display, CurText, CurPnt, OutPut, Box, BMPCollection, LogoBMP)
                ' Y is set back to the axis the embedded text started on; only the advance in X is
                ' kept.
                CurPnt.Y = TopLeftPnt.Y

            ElseIf Mid(TextCode, cntLoop, 7) = "[TXTID]" Then
                Content = Strings.Right(TextCode, Len(TextCode) - (cntLoop + 6))
                EndLoop = InStr(Content, "[/TXTID]")
                Content = Strings.Left(Content, EndLoop - 1)
                cntLoop = cntLoop + 6 + EndLoop + 7

                TmpText = AusgabeKonstruktorObj.get_TextElement(Content)
                TopLeftPnt = CurPnt
                DirektausgabeFormel(Display, TmpText, CurPnt, OutPut, Box, BMPCollection, LogoBMP)
                CurPnt.Y = TopLeftPnt.Y

            ElseIf Mid(TextCode, cntLoop, 5) = "[VAR]" Then

                Content = Strings.Right(TextCode, Len(TextCode) - (cntLoop + 4))
                EndLoop = InStr(Content, "[/VAR]")
                Content = Strings.Left(Content, EndLoop - 1)
                ' The value is treated as markup, so it may contain further tags.
                CurVarValue = AusgabeKonstruktor.VariableValueForOutput(Content)
                TopLeftPnt = CurPnt
                DirektausgabeFormel(Display, CurVarValue, CurPnt, OutPut, Box, BMPCollection, LogoBMP)

                cntLoop = cntLoop + 4 + EndLoop + 5
                CurPnt.Y = TopLeftPnt.Y

            ElseIf Mid(TextCode, cntLoop, 5) = "[PIC]" Then
                Content = Strings.Right(TextCode, Len(TextCode) - (cntLoop + 4))
                EndLoop = InStr(Content, "[/PIC]")
                Content = Strings.Left(Content, EndLoop - 1)

                Box.Top = Math.Min(Box.Top, CurPnt.Y)
                Box.Left = Math.Min(Box.Left, CurPnt.X)
                AusgabeKonstruktor.draw_ImageFromList(Display, CurPnt, Content, OutPut, BMPCollection, LogoBMP)
                ' Box is widened by the span between CurPnt before and after drawing.
                Box.Bottom = Math.Max(Box.Bottom, CurPnt.Y)
                Box.Right = Math.Max(Box.Right, CurPnt.X)
                cntLoop = cntLoop + 4 + EndLoop + 5

            ElseIf Mid(TextCode, cntLoop, 5) = "[WMF]" Then
                Content = Strings.Right(TextCode, Len(TextCode) - (cntLoop + 4))
                EndLoop = InStr(Content, "[/WMF]")
                Content = Strings.Left(Content, EndLoop - 1)

                Box.Top = Math.Min(Box.Top, CurPnt.Y)
                Box.Left = Math.Min(Box.Left, CurPnt.X)
                ' Same box handling as [PIC], with the drawing done by the instance in
                ' AusgabeKonstruktorObj.
                AusgabeKonstruktorObj.draw_WMFFromFile(Display, CurPnt, Content, OutPut)
                Box.Bottom = Math.Max(Box.Bottom, CurPnt.Y)
                Box.Right = Math.Max(Box.Right, CurPnt.X)
                cntLoop = cntLoop + 4 + EndLoop + 5

            ElseIf Mid(TextCode, cntLoop, 7) = "[BRUCH]" Then
                TmpPnt1 = CurPnt

                ' Anfang ausgabe Bruch
                Content = Strings.Right(TextCode, Len(TextCode) - cntLoop + 1)
                ' Splits "[BRUCH]numerator[NENNER]denominator[/BRUCH]", nesting allowed; the skip
                ' adds both parts and the tag lengths 7, 8 and 8, minus 1, so cntLoop lands on the
                ' final "]".
                get_StringToCurBRUCH(Content, CurZaehler, CurNenner)
                cntLoop = cntLoop + 7 + Len(CurZaehler) + 8 + Len(CurNenner) + 8 - 1

                CurBruchArr.Left = CurPnt.X
                CurBruchArr.Right = CurPnt.X
                CurBruchArr.Top = CurPnt.Y
                CurBruchArr.Bottom = CurPnt.Y

                ' The numerator is measured with output off from the bar point, giving its width
                ' and box.
                DirektausgabeFormel(Display, CurZaehler, CurPnt, False, CurBruchArr, BMPCollection, LogoBMP)
                ZaehlerSize = CurPnt.X - TmpPnt1.X
                ' Example: bar Y 100 and numerator bottom 110 give Tief_H = 100 − (110 − 98) = 88;
                ' rendered there, its bottom sits at 98, 2 above the bar.
                Tief_H = TmpPnt1.Y - (CurBruchArr.Bottom - (TmpPnt1.Y - 2))
                CurPnt = TmpPnt1

                CurBruchArr.Left = CurPnt.X
                CurBruchArr.Right = CurPnt.X
                CurBruchArr.Top = CurPnt.Y
                CurBruchArr.Bottom = CurPnt.Y
                DirektausgabeFormel(Display, CurNenner, CurPnt, False, CurBruchArr, BMPCollection, LogoBMP)
                NennerSize = CurPnt.X - TmpPnt1.X
                ' Mirror image for the denominator: top 90 gives Hoch_H = 100 + (102 − 90) = 112,
                ' so its top lands at 102, 2 below the bar.
                Hoch_H = TmpPnt1.Y + (TmpPnt1.Y + 2 - CurBruchArr.Top)

                CurPnt = TmpPnt1

                If ZaehlerSize > NennerSize Then
                    BruchBreite = ZaehlerSize
                Else
                    BruchBreite = NennerSize
                End If

                ' Both parts are centred on the wider one; widths 30 and 50 give BruchBreite 50
                ' and a numerator offset of 10. Point holds integers, so half pixels are rounded.
                CurPnt.X = TmpPnt1.X + ((BruchBreite - ZaehlerSize) / 2)
                CurPnt.Y = Tief_H
                ' These calls draw with the caller's flag and widen the caller's Box, so it covers
                ' the fraction's full height.
                DirektausgabeFormel(Display, CurZaehler, CurPnt, OutPut, Box, BMPCollection, LogoBMP)

                CurPnt.X = TmpPnt1.X + ((BruchBreite - NennerSize) / 2)
                CurPnt.Y = Hoch_H
                DirektausgabeFormel(Display, CurNenner, CurPnt, OutPut, Box, BMPCollection, LogoBMP)

                BottomRightPnt.X = TmpPnt1.X + BruchBreite
                BottomRightPnt.Y = TmpPnt1.Y

                If OutPut Then
                    Display.DrawLine(TmpPen, TmpPnt1.X, BottomRightPnt.Y, BottomRightPnt.X, BottomRightPnt.Y)
                End If

                ' Continues at the bar's right end on the original axis.
                CurPnt = BottomRightPnt
                ' Ende ausgabe Bruch

            ElseIf Mid(TextCode, cntLoop, 8) = "[WURZEL]" Then
                TmpPnt1 = CurPnt

                CurWurzelArr.Left = CurPnt.X
                CurWurzelArr.Right = CurPnt.X
                CurWurzelArr.Top = CurPnt.Y
                CurWurzelArr.Bottom = CurPnt.Y

                Content = Strings.Right(TextCode, Len(TextCode) - cntLoop + 1)
                ' The inner text carries the root index in its second character and the radicand
                ' after its third, e.g. "[3]x" gives index "3" and radicand "x".
                Content = get_StringToCurTAG("WURZEL", Content)
                ' Tag lengths 8 and 9 minus 1 put cntLoop on the last "]" of "[/WURZEL]".
                cntLoop = cntLoop + 8 + Len(Content) + 9 - 1

                CurWurzelTag = Mid(Content, 2, 1)

                Content = Strings.Right(Content, Len(Content) - 3)

                ' The index font is half the current size plus 2, rounded by CInt (12 gives 8),
                ' keeping bold and italic.
                FontProp = "NAME=" & fnt.FontFamily.Name & ",SIZE=" & CInt(fnt.Size / 2 + 2)
                If fnt.Bold = True Then
                    FontProp = FontProp & ",BOLD"
                End If
                If fnt.Italic = True Then
                    FontProp = FontProp & ",ITALIC"
                End If
                TmpFont = set_FontProperties(FontProp)

                DirektausgabeFormel(Display, Content, CurPnt, False, CurWurzelArr, BMPCollection, LogoBMP)
                ' Width of the index glyph in the small font; it sizes the short stroke at the
                ' start of the sign.
                WurzelH_Besser = Display.MeasureString(CurWurzelTag, TmpFont, 0, StringFormat.GenericTypographic).Width

                W_KA_L = CurPnt.X - TmpPnt1.X

                CurPnt = TmpPnt1

                ' Six points: half the index width right of the start on the axis, a short stroke
                ' right, down to the radicand's bottom, up to 2 above its top, across its width,
                ' and a hook 4 down. Start (0,100), index width 6, radicand top 90, bottom 110,
                ' width 20 give (3,100), (9,100), (11,110), (15.4,88), (35.4,88), (36.2,92).
                ReDim TmpKurve1(5)

                TmpKurve1(0).X = CurPnt.X + 0.5 * WurzelH_Besser
                TmpKurve1(0).Y = CurPnt.Y

                TmpKurve1(1).X = TmpKurve1(0).X + WurzelH_Besser
                TmpKurve1(1).Y = TmpKurve1(0).Y

                TmpKurve1(2).X = TmpKurve1(1).X + (CurWurzelArr.Bottom - CurPnt.Y) / 5
                TmpKurve1(2).Y = CurWurzelArr.Bottom

                TmpKurve1(3).X = TmpKurve1(2).X + (CurWurzelArr.Bottom - CurWurzelArr.Top + 2) / 5
                TmpKurve1(3).Y = CurWurzelArr.Top - 2

                TmpKurve1(4).X = TmpKurve1(3).X + W_KA_L
                TmpKurve1(4).Y = TmpKurve1(3).Y

                TmpKurve1(5).X = TmpKurve1(4).X + 0.8
                TmpKurve1(5).Y = TmpKurve1(4).Y + 4

                ' The radicand starts at the top of the rising stroke so it sits under the bar, at
                ' X 15 in the example after rounding.
                CurPnt.X = TmpKurve1(3).X

                DirektausgabeFormel(Display, Content, CurPnt, OutPut, Box, BMPCollection, LogoBMP)

                If OutPut Then
                    Display.DrawLines(TmpPen, TmpKurve1)
                    ' The index is written above the short stroke, except for "2".
                    If CurWurzelTag <> "2" Then
                        Display.DrawString(CurWurzelTag, TmpFont, SolidTextBrush, TmpKurve1(0).X, TmpKurve1(0).Y - CurTextHight / 2 - 2, CodeOfStringFormat)
                    End If
                End If

                TmpFont.Dispose()

                ' Advance to the hook end (36 in the example) and widen Box to the bar and the
                ' bottom of the V.
                CurPnt.X = TmpKurve1(5).X

                If CurPnt.X > Box.Right Then
                    Box.Right = CurPnt.X
                End If
                If TmpKurve1(3).Y < Box.Top Then
                    Box.Top = TmpKurve1(3).Y
                End If
                If TmpKurve1(2).Y > Box.Bottom Then
                    Box.Bottom = TmpKurve1(2).Y
                End If

            ElseIf Mid(TextCode, cntLoop, 6) = "[TIEF]" Then

                Dim TmpFont1 As Font
                TmpFont1 = fnt

                ' zweite tief setzen
                Content = Strings.Right(TextCode, Len(TextCode) - cntLoop + 1)
                ' The subscript is rendered 0.35 text height below the axis with a font 0.7 times
                ' the size, rounded (12 gives 8). CurTextHight is not recomputed, so the shift and
                ' the character boxes use the outer height.
                CurText = get_StringToCurTAG("TIEF", Content)
                cntLoop = cntLoop + 6 + Len(CurText) + 7 - 1

                FontProp = "NAME=" & fnt.FontFamily.Name & ",SIZE=" & CInt(0.7 * fnt.Size)
                If fnt.Bold = True Then
                    FontProp = FontProp & ",BOLD"
                End If
                If fnt.Italic = True Then
                    FontProp = FontProp & ",ITALIC"
                End If

                fnt = set_FontProperties(FontProp)
                TmpPnt1 = CurPnt
                CurPnt.Y = CurPnt.Y + 0.35 * CurTextHight

                DirektausgabeFormel(Display, CurText, CurPnt, OutPut, Box, BMPCollection, LogoBMP)

                ' The temporary font is disposed and the saved one restored; Y returns to the axis
                ' while X keeps the subscript's width.
                fnt.Dispose()
                fnt = TmpFont1
                TmpFont1 = Nothing
                CurPnt.Y = TmpPnt1.Y

            ElseIf Mid(TextCode, cntLoop, 6) = "[HOCH]" Then

                Dim TmpFont1 As Font
                TmpFont1 = fnt

                Content = Strings.Right(TextCode, Len(TextCode) - cntLoop + 1)
                ' Same as [TIEF], but 0.35 text height above the axis.
                CurText = get_StringToCurTAG("HOCH", Content)
                cntLoop = cntLoop + 6 + Len(CurText) + 7 - 1

                FontProp = "NAME=" & fnt.FontFamily.Name & ",SIZE=" & CInt(0.7 * fnt.Size)
                If fnt.Bold = True Then
                    FontProp = FontProp & ",BOLD"
                End If
                If fnt.Italic = True Then
                    FontProp = FontProp & ",ITALIC"
                End If
                fnt = set_FontProperties(FontProp)
                TmpPnt1 = CurPnt
                CurPnt.Y = CurPnt.Y - 0.35 * CurTextHight

                DirektausgabeFormel(Display, CurText, CurPnt, OutPut, Box, BMPCollection, LogoBMP)

                fnt.Dispose()
                fnt = TmpFont1
                TmpFont1 = Nothing
                CurPnt.Y = TmpPnt1.Y

            ElseIf Mid(TextCode, cntLoop, 5) = "[SYM]" Then

                Dim TmpFont1 As Font
                TmpFont1 = fnt

                Content = Strings.Right(TextCode, Len(TextCode) - cntLoop + 1)
                CurText = get_StringToCurTAG("SYM", Content)

                cntLoop = cntLoop + 5 + Len(CurText) + 6 - 1

                ' Same size in the Symbol font, drawn on the axis.
                FontProp = "NAME=" & "Symbol" & ",SIZE=" & fnt.Size
                If fnt.Bold = True Then
                    FontProp = FontProp & ",BOLD"
                End If
                If fnt.Italic = True Then
                    FontProp = FontProp & ",ITALIC"
                End If
                fnt = set_FontProperties(FontProp)
                TmpPnt1 = CurPnt
                DirektausgabeFormel(Display, CurText, CurPnt, OutPut, Box, BMPCollection, LogoBMP)

                fnt.Dispose()
                fnt = TmpFont1
                TmpFont1 = Nothing
                CurPnt.Y = TmpPnt1.Y

            ElseIf Mid(TextCode, cntLoop, 6) = "[KLAM]" Then

                ' Klammer ausgeben
                TmpPnt1 = CurPnt

                CurKlamBox.Left = CurPnt.X
                CurKlamBox.Right = CurPnt.X
                CurKlamBox.Top = CurPnt.Y
                CurKlamBox.Bottom = CurPnt.Y

                Content = Strings.Right(TextCode, Len(TextCode) - cntLoop + 1)
                ' An optional "[KPOT]" prefix carries an exponent as its eighth character, and the
                ' first nine characters are removed to leave the bracket content.
                KlammernTxt = get_StringToCurTAG("KLAM", Content)
                cntLoop = cntLoop + 6 + Len(KlammernTxt) + 7 - 1

                HOCH_Text = ""
                If Strings.Left(KlammernTxt, 6) = "[KPOT]" Then
                    HOCH_Text = Mid(KlammernTxt, 8, 1)
                    KlammernTxt = Strings.Right(KlammernTxt, Len(KlammernTxt) - 9)
                End If

                ' Measuring pass for the content's width (TmpVal1) and vertical extent.
                DirektausgabeFormel(Display, KlammernTxt, CurPnt, False, CurKlamBox, BMPCollection, LogoBMP)

                TmpVal1 = CurPnt.X - TmpPnt1.X
                CurPnt = TmpPnt1

                ' Left bracket: from 4 right of the start at 2 below the content, left to the
                ' start, up to 2 above the content and 4 back right. The right bracket mirrors it
                ' past the content; start X 0 and width 20 put its vertical stroke at X 28.
                ReDim TmpKurve1(3)
                TmpKurve1(0).X = CurPnt.X + 4
                TmpKurve1(0).Y = CurKlamBox.Bottom + 2

                TmpKurve1(1).X = CurPnt.X
                TmpKurve1(1).Y = TmpKurve1(0).Y

                TmpKurve1(2).X = CurPnt.X
                TmpKurve1(2).Y = CurKlamBox.Top - 2

                TmpKurve1(3).X = CurPnt.X + 4
                TmpKurve1(3).Y = TmpKurve1(2).Y

                ReDim TmpKurve2(3)
                TmpKurve2(0).X = CurPnt.X + TmpVal1 + 4
                TmpKurve2(0).Y = CurKlamBox.Bottom + 2

                TmpKurve2(1).X = TmpKurve2(0).X + 4
                TmpKurve2(1).Y = TmpKurve2(0).Y

                TmpKurve2(2).X = TmpKurve2(1).X
                TmpKurve2(2).Y = CurKlamBox.Top - 2

                TmpKurve2(3).X = TmpKurve2(2).X - 4
                TmpKurve2(3).Y = TmpKurve2(2).Y

                ' Content starts at X + 4, inside the left bracket.
                CurPnt.X = TmpKurve1(3).X
                DirektausgabeFormel(Display, KlammernTxt, CurPnt, OutPut, Box, BMPCollection, LogoBMP)

                If OutPut Then
                    Display.DrawLines(TmpPen, TmpKurve1)
                    Display.DrawLines(TmpPen, TmpKurve2)
                End If

                ' Hochgestellte Inhalte ausgeben und mittig auf der virtuellen Klammer plazieren
                If HOCH_Text <> "" Then
                    ' The exponent goes 2 right of the right bracket with its axis 0.75 text
                    ' height below the bracket top; as [HOCH] it is shifted up a further 0.35 text
                    ' height.
                    CurPnt.X = TmpKurve2(2).X + 2
                    CurPnt.Y = TmpKurve2(2).Y + 0.75 * CurTextHight
                    DirektausgabeFormel(Display, "[HOCH]" & HOCH_Text & "[/HOCH]", CurPnt, OutPut, Box, BMPCollection, LogoBMP)
                End If

                ' Advance to the right bracket's outer edge, start + 4 + width + 4 (28 in the
                ' example), back on the axis.
                CurPnt.X = TmpPnt1.X + 4 + TmpVal1 + 4
                CurPnt.Y = TmpPnt1.Y

                If CurPnt.X > Box.Right Then
                    Box.Right = CurPnt.X
                End If
                If TmpKurve1(2).Y < Box.Top Then
                    Box.Top = TmpKurve1(2).Y
                End If
                If TmpKurve1(1).Y > Box.Bottom Then
                    Box.Bottom = TmpKurve1(1).Y
                End If

            ElseIf Mid(TextCode, cntLoop, 1) <> Chr(13) And Mid(TextCode, cntLoop, 1) <> vbCrLf And Mid(TextCode, cntLoop, 1) <> Chr(10) Then
                ' Zeichen ausgeben
                TmpPnt1 = CurPnt
                ' Characters other than CR and LF are drawn one by one with their top half a text
                ' height above the axis. The point advances by the measured width, and Box grows
                ' to the full character height around the axis.
                CurPnt.Y = CurPnt.Y - 0.5 * CurTextHight
                If OutPut = True Then
                    Display.DrawString(Mid(TextCode, cntLoop, 1), fnt, Brushes.Black, CurPnt.X, CurPnt.Y, CodeOfStringFormat)
                End If

                CurPnt.X = CurPnt.X + Display.MeasureString(Mid(TextCode, cntLoop, 1), fnt, 0, CodeOfStringFormat).Width
                CurPnt.Y = TmpPnt1.Y

                If CurPnt.X > Box.Right Then
                    Box.Right = CurPnt.X
                End If
                If CurPnt.Y - 0.5 * CurTextHight < Box.Top Then
                    Box.Top = CurPnt.Y - 0.5 * CurTextHight
                End If
                If CurPnt.Y + 0.5 * CurTextHight > Box.Bottom Then
                    Box.Bottom = CurPnt.Y + 0.5 * CurTextHight
                End If

            End If
        Next cntLoop

        ' Pen, brush and format are created on each call and released here; fonts from tags were
        ' released in their branches.
        TmpPen.Dispose()
        SolidTextBrush.Dispose()
        CodeOfStringFormat.Dispose()

    End Sub


    ''' <summary>
    ''' Expects TextCode to begin with "[BRUCH]" and finds its matching "[/BRUCH]" by counting
    ''' nested fractions, plus the first outer-level "[NENNER]". Example
    ''' "[BRUCH]a[NENNER]b[/BRUCH]": the search starts at 7, finds "[NENNER]" at 9 and the end at
    ''' 18, giving "a" and "b".
    ''' </summary>
    Private Sub get_StringToCurBRUCH(ByVal TextCode As String, ByRef ZaehlerText As String, ByRef NennerText As String)
        Dim CntLoop, CntBrueche, EndTAG, StartLoop As Integer

        Dim CurTag As String = "BRUCH"
        CntLoop = Len(CurTag) + 2
        CntBrueche = 1

        Dim StartTAG As Integer

        Do
            EndTAG = InStr(CntLoop, TextCode, "[/" & CurTag & "]")
            StartTAG = InStr(CntLoop, TextCode, "[" & CurTag & "]")

            Dim NennerTAG As Integer = InStr(CntLoop, TextCode, "[NENNER]")

            ' A "[NENNER]" counts only at depth 1 and before the next nested "[BRUCH]", and only
            ' the first such one is kept, so a nested fraction's own "[NENNER]" is skipped.
            If (NennerTAG < StartTAG Or StartTAG = 0) And CntBrueche = 1 AndAlso StartLoop = 0 Then
                StartLoop = NennerTAG
            End If

            ' An opening tag before the next closing tag goes one level deeper, and the search
            ' continues after it. Otherwise a closing tag at depth 1 is the match, and at deeper
            ' levels it steps one level back.
            If StartTAG < EndTAG And Not StartTAG = 0 Then
                CntLoop = StartTAG + Len(CurTag) + 2
                CntBrueche = CntBrueche + 1
            Else
                If CntBrueche = 1 Then
                    Exit Do
                Else
                    CntLoop = EndTAG + Len(CurTag) + 3
                    CntBrueche = CntBrueche - 1
                End If
            End If
        Loop

        ZaehlerText = Mid(TextCode, Len(CurTag) + 3, StartLoop - (Len(CurTag) + 3))
        NennerText = Mid(TextCode, StartLoop + 8, EndTAG - (StartLoop + 8))
    End Sub


    ''' <summary>
    ''' Same nesting count for any tag name: TextCode must begin with "[CurTAG]", and the text up to
    ''' the matching closing tag is returned. For "[KLAM]a[KLAM]b[/KLAM][/KLAM]" the inner tag
    ''' raises the depth to 2 and its close lowers it again. The second close, at 22, ends the
    ''' search, returning "a[KLAM]b[/KLAM]".
    ''' </summary>
    Private Function get_StringToCurTAG(ByVal CurTAG As String, ByVal TextCode As String) As String
        ' liest ausgewähltes Kapitel der beim Aufruf übergebenen Textphrase aus.
        Dim CntLoop, CntBrueche, EndTAG As Integer


        CntLoop = Len(CurTAG) + 2
        CntBrueche = 1

        Dim StartTAG As Integer

        Do
            EndTAG = InStr(CntLoop, TextCode, "[/" & CurTAG & "]")
            StartTAG = InStr(CntLoop, TextCode, "[" & CurTAG & "]")

            If StartTAG < EndTAG And Not StartTAG = 0 Then
                CntLoop = StartTAG + Len(CurTAG) + 2
                CntBrueche = CntBrueche + 1
            Else
                If CntBrueche = 1 Then
                    Exit Do
                Else
                    CntLoop = EndTAG + Len(CurTAG) + 3
                    CntBrueche = CntBrueche - 1
                End If
            End If
        Loop

        Return Mid(TextCode, Len(CurTAG) + 3, EndTAG - (Len(CurTAG) + 3))
    End Function

    ''' <summary>
    ''' Builds a font from text such as "NAME=Symbol,SIZE=12,BOLD". Name and size run from after
    ''' "NAME=" and "SIZE=" to the next comma or the end. BOLD, ITALIC and UNDERLINE are found
    ''' anywhere in the text and combined as style flags; without them the style stays Regular (0).
    ''' </summary>
    Public Function set_FontProperties(ByVal TextCode As String) As Font
        Dim CntLoop As Integer
        Dim EndLoop As Integer
        Dim FontName As String
        Dim FontSize As String

        Dim FontEigenschaft As System.Drawing.FontStyle

        CntLoop = InStr(TextCode, "NAME=") + 5
        EndLoop = InStr(CntLoop, TextCode, ",")
        If EndLoop = 0 Then EndLoop = Len(TextCode) + 1
        FontName = Mid(TextCode, CntLoop, EndLoop - CntLoop)
        CntLoop = InStr(TextCode, "SIZE=") + 5
        EndLoop = InStr(CntLoop, TextCode, ",")
        If EndLoop = 0 Then EndLoop = Len(TextCode) + 1
        ' CSng converts the size text using the current culture's number format.
        FontSize = Mid(TextCode, CntLoop, EndLoop - CntLoop)

        CntLoop = InStr(TextCode, "BOLD")
        If CntLoop = 0 Then
            ' nicht fettgedruckt
            EndLoop = InStr(TextCode, "ITALIC")
            If EndLoop <> 0 Then
                ' kursiv
                FontEigenschaft = System.Drawing.FontStyle.Italic
            End If
        Else
            ' fettgedruckt
            CntLoop = InStr(TextCode, "ITALIC")
            If CntLoop = 0 Then
                FontEigenschaft = System.Drawing.FontStyle.Bold
            Else
                FontEigenschaft = System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic
            End If
        End If

        ' UNDERLINE gesetzt?
        EndLoop = InStr(TextCode, "UNDERLINE")
        If EndLoop <> 0 Then
            ' Unterstrukturierung vorhanden
            If IsNothing(FontEigenschaft) Then
                FontEigenschaft = System.Drawing.FontStyle.Underline
            Else
                FontEigenschaft = FontEigenschaft Or System.Drawing.FontStyle.Underline
            End If
        End If

        If IsNothing(FontEigenschaft) Then
            Return (New System.Drawing.Font(FontName, CSng(FontSize), System.Drawing.FontStyle.Regular))
        Else
            Return (New System.Drawing.Font(FontName, CSng(FontSize), FontEigenschaft))
        End If
    End Function

    ''' <summary>
    ''' Ascent plus descent in the units of gObj, without the extra line gap. GetHeight gives the
    ''' device line spacing, and dividing by the family's design-unit line spacing gives size per
    ''' unit. Example: 20 over 2000 units gives 0.01, so ascent 1600 and descent 300 give 19.
    ''' </summary>
    Public Shared ReadOnly Property TextHight(ByVal gObj As System.Drawing.Graphics, ByVal CurFont As System.Drawing.Font) As Single
        Get
            Dim AbstAbOberkante, AbstUnterkante, InternalLeading As Single
            Dim LineHeight As Single = CurFont.GetHeight(gObj)
            InternalLeading = LineHeight / CurFont.FontFamily.GetLineSpacing(CurFont.Style)

            AbstAbOberkante = CurFont.FontFamily.GetCellAscent(CurFont.Style) * InternalLeading
            AbstUnterkante = CurFont.FontFamily.GetCellDescent(CurFont.Style) * InternalLeading
            Return (AbstAbOberkante + AbstUnterkante)
        End Get
    End Property
#End Region

#Region "zurückzuliefernde Höhe der einzelnen Elemente in Twips"

    ''' <summary>
    ''' Gives the largest sum of dH values along nested tags listed in TagElement. It picks the tag
    ''' occurring first in CurText, takes the text up to that tag's first closing tag, and adds the
    ''' tag's dH to the result for that inner text.
    ''' </summary>
    Private Function get_dH_TAGs(ByVal CurText As String) As Double
        Dim CntLoop As Integer
        Dim MaxHOfTAGs As Double = 0
        Dim dHCurTAG As Double

        Dim EndTAG As Integer
        Dim StartTAGIndex As Integer
        Dim StartTAGArr(dH_W - 1) As Integer
        Dim IndexOfTag As Integer
        Dim CurWalsch As String

        ' sucht das als nächstes im Text befindliche TAG und setzt sich mit Eigenschaften des TAG als auch mit dem Text bis zum Ende des TAGs auseinander.
        Do
            IndexOfTag = -1
            StartTAGIndex = 0
            ' Finds the earliest start over all entries; when none occurs, IndexOfTag stays −1 and
            ' StartTAGIndex 0.
            For CntLoop = 0 To UBound(TagElement)
                StartTAGArr(CntLoop) = InStr(CurText, "[" & TagElement(CntLoop).TAG & "]")
                ' und Index mit auffindbarem TAG berechnen und zur Verfügung stellen um nachher TAG auszuwerten
                If StartTAGArr(CntLoop) > 0 And (StartTAGIndex = 0 Or StartTAGArr(CntLoop) < StartTAGIndex) Then
                    StartTAGIndex = StartTAGArr(CntLoop)
                    IndexOfTag = CntLoop
                End If
            Next

            ' sind TAGs aller TAG verarbeitet ausgeschlossen StartTAGIndex =0, sodass die DO ... LOOP Schleife auf Grund der Bedingung LOOP UNTIL beendet wurde
            If StartTAGIndex <> 0 Then
                EndTAG = InStr(CurText, "[/" & TagElement(IndexOfTag).TAG & "]")
                CurWalsch = Mid(CurText, StartTAGArr(IndexOfTag) + Len(TagElement(IndexOfTag).TAG) + 2, EndTAG - (StartTAGArr(IndexOfTag) + Len(TagElement(IndexOfTag).TAG) + 2))
                ' Example with two entries of dH 2, one nested in the other around plain text: the
                ' inner call gives 2 + 0, so dHCurTAG is 2 + 2 = 4.
                dHCurTAG = TagElement(IndexOfTag).dH + get_dH_TAGs(CurWalsch)
                If dHCurTAG > MaxHOfTAGs Then MaxHOfTAGs = dHCurTAG
            End If

        Loop Until StartTAGIndex = 0
        Return MaxHOfTAGs
    End Function


#End Region

End Class

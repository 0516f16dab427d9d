' Builds documents in a server-side TX Text Control by moving the caret, setting paragraph and
' character formatting, and adding tables, images, headers and footers, and it checks whether a
' table or image still fits below the caret on the current page. The insert routines take strings
' that may carry codes for symbols, variables, lowered and raised runs, and, in formulas,
' brackets, fractions and roots. They find which codes are present, rewrite the string in a fixed
' order, insert it, and then reformat the recorded runs by offsets counted back from the caret.
' That last step only works when the caret sits directly after the inserted text, which is why
' every cell variant calls KursorAmEndeDerZelle before it. The instance methods fetch raw text
' from variable values, text elements by ID and output language, or formula codes, and pass it on
' to the shared insert routines. Many helpers leave the selection somewhere new, so callers should
' place the caret again before they rely on it.
Imports TXTextControl
Imports AllgemeineRoutinen.AllgemeineRoutinenClass

''' <summary>
''' The instance members call VariableValueForOutput, curDBConnect and get_FormulaCodeFromDB, so
''' they need an object of this class. Every other member is Shared and acts only on the
''' ServerTextControl and table arguments it is given.
''' </summary>
Public Class TextControlAllgemeineRoutinenServer
    Inherits TextControlAllgemeineRoutinenOberklasse

#Region "Allgemein verwendete Routinen"
    ''' <summary>
    ''' Tables.GridLines is one setting on the control's table collection, so this switches the grid
    ''' lines of every table in tc together, and the selection stays where it was.
    ''' </summary>
    Public Shared Sub GridLinesEinAus(ByVal eingeschaltet As Boolean, ByRef tc As TXTextControl.ServerTextControl)
        tc.Tables.GridLines = eingeschaltet
    End Sub

    ''' <summary>
    ''' Assigning to Selection.Text replaces whatever is selected with a single form feed character,
    ''' which the control uses as a hard page break. The caret ends up after it, so the next insert
    ''' starts on the new page.
    ''' </summary>
    Public Shared Sub Seitenumbruch(ByRef tc As ServerTextControl)
        tc.Selection.Text = vbFormFeed
    End Sub

    ''' <summary>
    ''' The code treats PageSize.Height and PageMargins.Bottom as hundredths of an inch, which is
    ''' why it divides by 100 before InchToTwip. For example, a height of 1169 and a bottom margin
    ''' of 100 give 10.69 inches before conversion. The top margin is not subtracted, so the result
    ''' runs from the top edge of the page to the bottom margin. Because "/" in Visual Basic yields
    ''' a Double, the fraction survives until InchToTwip.
    ''' </summary>
    Public Shared Function getSeitenHoehe(ByVal tc As ServerTextControl) As Integer
        Return InchToTwip((tc.PageSize.Height - tc.PageMargins.Bottom) / 100)
    End Function

    ''' <summary>
    ''' Visits every cell of every table in tc and sets the left indent of its paragraphs to 0.
    ''' Cells are reached by selecting them, so when the loops finish the selection is the last cell
    ''' of the last table, not the caret position from before the call. If tc has no tables, nothing
    ''' changes.
    ''' </summary>
    Public Shared Sub setNullEinzugInZellen(ByRef tc As ServerTextControl)
        Dim curTable As Table
        For Each curTable In tc.Tables
            ' Row and column indexes run from 1 to Count inclusive because Cells.GetItem takes
            ' one-based indexes. A table with 3 rows and 2 columns gives six selections in row
            ' order: (1,1), (1,2), (2,1) and so on.
            For curRow As Integer = 1 To curTable.Rows.Count
                For curCol As Integer = 1 To curTable.Columns.Count
                    curTable.Cells.GetItem(curRow, curCol).Select()
                    tc.Selection.ParagraphFormat.LeftIndent = 0
                Next curCol
            Next curRow
        Next curTable
    End Sub

    ''' <summary>
    ''' Applies one left indent to every paragraph in the document and then leaves the caret at the
    ''' end of the text, ready for the next insert. The argument is in millimetres. It is converted
    ''' to twips first because LeftIndent takes twips.
    ''' </summary>
    Public Shared Sub setEinzug(ByRef tc As ServerTextControl, ByVal einzug As Integer)
        Dim einzugInTwip As Integer = MilimeterToTwip(einzug)
        ' SelectAll makes the indent apply to the whole document, not only to the paragraph at the
        ' caret.
        tc.selectAll()
        tc.selection.ParagraphFormat.LeftIndent = einzugInTwip
        ' After SelectAll the selection length is the document length, so this value is the
        ' position after the last character. With 120 characters, Select(120, 0) puts an empty
        ' selection at the end. This repeats what KursorAmEnde does.
        Dim positionDesPositionsAnzeigerHinter As Integer = tc.Selection.Length
        tc.Select(positionDesPositionsAnzeigerHinter, 0)
    End Sub

    ''' <summary>
    ''' Turns the caret's document-wide Y coordinate into a position within its own page by taking
    ''' away one page height for each page before it. For example, with a page height of 15000, the
    ''' caret on page 3 at Y 32000 gives 32000 - 2 * 15000 = 2000. Location.Y and getSeitenHoehe are
    ''' both used as twips, so they must share that unit.
    ''' </summary>
    Public Shared Function getAktuellePositionY(ByVal tc As ServerTextControl) As Integer
        Return (tc.InputPosition.Location.Y - (tc.InputPosition.Page - 1) * getSeitenHoehe(tc))
    End Function

    ''' <summary>
    ''' Returns the caret's character index as InputPosition reports it. Nothing here changes the
    ''' selection.
    ''' </summary>
    Public Shared Function getAktuelleTextPosition(ByVal tc As ServerTextControl) As Integer
        Return (tc.InputPosition.TextPosition)
    End Function

    ''' <summary>
    ''' Returns the page number InputPosition reports for the caret. It is one-based, which
    ''' getAktuellePositionY relies on when it subtracts (Page - 1) page heights.
    ''' </summary>
    Public Shared Function getAktuelleSeite(ByVal tc As ServerTextControl) As Integer
        Return (tc.InputPosition.Page)
    End Function

    ''' <summary>
    ''' The table fits only when the space left below the caret is strictly greater than the table's
    ''' minimum height as getTabellenMinimaleHoehe computes it. For example, a page height of 15000,
    ''' a caret Y of 12000 and a minimum height of 3000 give 3000 &lt;= 3000, so the result is
    ''' False. An exact fit counts as not fitting.
    ''' </summary>
    Public Shared Function passtTabelleAufSeite(ByVal tc As ServerTextControl, ByVal curTable As Table) As Boolean
        If getSeitenHoehe(tc) - getAktuellePositionY(tc) <= getTabellenMinimaleHoehe(curTable) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Does the same as the overload above, but for a table that does not exist yet: the minimum
    ''' height comes from a planned row count and a minimum height per row, via
    ''' getTabellenMinimaleHoehe(rows, minHoehe).
    ''' </summary>
    Public Shared Function passtTabelleAufSeite(ByVal tc As ServerTextControl, ByVal rows As Integer, ByVal minHoehe As Integer) As Boolean
        If getSeitenHoehe(tc) - getAktuellePositionY(tc) <= getTabellenMinimaleHoehe(rows, minHoehe) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Uses the same strict rule as the table checks. The image fits only if the remaining space on
    ''' the page is greater than getBildHoehe(img), so leftover space equal to the image height
    ''' gives False.
    ''' </summary>
    Public Shared Function passtBildAufSeite(ByVal tc As ServerTextControl, ByVal img As Image) As Boolean
        If getSeitenHoehe(tc) - getAktuellePositionY(tc) <= getBildHoehe(img) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Inserts two characters, CR followed by LF. Any offset arithmetic that spans this break has
    ''' to count both.
    ''' </summary>
    Public Shared Sub Zeilenumbruch(ByRef tc As ServerTextControl)
        tc.Selection.Text = vbCr & vbLf
    End Sub

    ''' <summary>
    ''' Adds a short spacer line at the end of the document: a 10-point space whose paragraph gets
    ''' an absolute line spacing of 20. The caret is first moved to the end, so the spacer always
    ''' goes there, wherever the caret was before the call.
    ''' </summary>
    Public Shared Sub ZeilenumbruchMinimal(ByRef tc As ServerTextControl)
        KursorAmEnde(tc)

        ' The font size is set on the empty selection before the space is inserted, so the
        ' inserted space takes that size. If the order were swapped, the space would keep the
        ' previous size.
        Schriftgroesse(10, tc)
        ' Goes through TextEinfuegen rather than NurTextEinfuegen, so even this single character
        ' passes through the full code scan.
        TextEinfuegen(" ", tc)
        ' Runs after the insert, so the paragraph that now holds the space gets the spacing.
        AbstandZwischenZeilen(20, tc)
    End Sub

    ''' <summary>
    ''' Puts an empty selection at the end of the document and returns that position, which is the
    ''' document length after SelectAll. With 250 characters it returns 250 and the caret sits after
    ''' the last character. An empty document gives 0.
    ''' </summary>
    Public Shared Function KursorAmEnde(ByRef tc As ServerTextControl) As Integer
        tc.selectAll()
        Dim positionDesPositionsAnzeigerHinter As Integer = tc.Selection.Length
        tc.Select(positionDesPositionsAnzeigerHinter, 0)
        Return positionDesPositionsAnzeigerHinter
    End Function

    ''' <summary>
    ''' Places the caret one position before the end of the cell's selection. The last position of a
    ''' selected cell is treated as not part of its text. For example, a cell whose selection starts
    ''' at 200 with length 4 puts the caret at 203. The table insert routines call this before
    ''' TexteTiefsetzenUndWiederNormalsetzen and TexteHochsetzenUndWiederNormalsetzen, because those
    ''' count offsets back from Selection.Start.
    ''' </summary>
    Public Shared Sub KursorAmEndeDerZelle(ByRef curCell As TableCell, ByRef tc As ServerTextControl)
        Dim positionDesPositionsAnzeigerHinter As Integer
        curCell.select()
        ' The -1 keeps the caret inside the cell. Without it the caret would sit at the cell's end
        ' position, and every later offset back from the caret would be one character off.
        positionDesPositionsAnzeigerHinter = tc.Selection.Start + tc.Selection.Length - 1
        tc.Select(positionDesPositionsAnzeigerHinter, 0)
    End Sub

    ''' <summary>
    ''' Only AbsoluteLineSpacing is set on a fresh ParagraphFormat, and that object is assigned to
    ''' the selection as a whole. ParagraphHorizontalAlignment does it differently: it changes a
    ''' single property of the selection's existing format. The value is passed straight through, so
    ''' callers give it in the unit AbsoluteLineSpacing expects, as ZeilenumbruchMinimal does with
    ''' 20.
    ''' </summary>
    Public Shared Sub AbstandZwischenZeilen(ByVal lineSpacingTwip As Integer, ByRef tc As ServerTextControl)
        Dim paraFormat As New ParagraphFormat

        paraFormat.AbsoluteLineSpacing = lineSpacingTwip
        tc.Selection.ParagraphFormat = paraFormat
    End Sub

    ''' <summary>
    ''' Changes only the alignment of the selected paragraphs and leaves their other paragraph
    ''' settings alone.
    ''' </summary>
    Public Shared Sub ParagraphHorizontalAlignment(ByVal alignment As HorizontalAlignment, ByRef tc As ServerTextControl)
        tc.Selection.ParagraphFormat.Alignment = alignment
    End Sub

    Public Shared Sub TextKursiv(ByVal italic As Boolean, ByRef tc As ServerTextControl)
        tc.Selection.Italic = italic
    End Sub

    ''' <summary>
    ''' The two branches differ only in the FontUnderlineStyle value, which is cast from an integer.
    ''' Strikeout is cleared in both, so a call to this method also removes any strikeout from the
    ''' selection.
    ''' </summary>
    Public Shared Sub TextUnterstrichen(ByVal underline As Boolean, ByRef tc As ServerTextControl)
        If underline Then
            tc.Selection.Underline = CType(16912, FontUnderlineStyle)
            tc.Selection.Strikeout = False
        Else
            tc.Selection.Underline = CType(20992, FontUnderlineStyle)
            tc.Selection.Strikeout = False
        End If
    End Sub

    ''' <summary>
    ''' Sets or clears bold on the current selection. With an empty selection, the setting affects
    ''' the text typed or inserted next.
    ''' </summary>
    Public Shared Sub TextFett(ByVal bold As Boolean, ByRef tc As ServerTextControl)
        tc.Selection.Bold = bold
    End Sub

    ''' <summary>
    ''' Sets the font size of the current selection. The value is passed through unchanged, so it
    ''' uses the same scale as the 150 and 200 written by the Textteil routines below.
    ''' </summary>
    Public Shared Sub Schriftgroesse(ByVal size As Integer, ByRef tc As ServerTextControl)
        tc.Selection.FontSize = size
    End Sub

    Public Shared Sub Schriftname(ByVal name As String, ByRef tc As ServerTextControl)
        tc.Selection.FontName = name
    End Sub

    ''' <summary>
    ''' Lowers the selection with a negative baseline of -70 and a font size of 150. The same size
    ''' is used for raised runs, so lowered and raised text come out the same size.
    ''' </summary>
    Public Shared Sub TextteilTiefgesetzt(ByRef tc As ServerTextControl)
        tc.Selection.Baseline = -70
        tc.Selection.FontSize = 150
    End Sub

    ''' <summary>
    ''' Mirrors TextteilTiefgesetzt with a baseline of +70 and the same reduced size of 150.
    ''' </summary>
    Public Shared Sub TextteilHochgesetzt(ByRef tc As ServerTextControl)
        tc.Selection.Baseline = 70
        tc.Selection.FontSize = 150
    End Sub

    ''' <summary>
    ''' Restores a baseline of 0 and a fixed size of 200. It does not bring back the size the text
    ''' had before it was lowered or raised, so text that was not at 200 ends up at 200.
    ''' </summary>
    Public Shared Sub TextteilNormalgesetzt(ByRef tc As ServerTextControl)
        tc.Selection.Baseline = 0
        tc.Selection.FontSize = 200
    End Sub

    ''' <summary>
    ''' Lowers part of a string that has just been added at the end of the document.
    ''' abstandVomAnfang counts from the first character of that string (0-based) and anzahl is how
    ''' many characters to change. See TextteilSelectieren for how the start is found.
    ''' </summary>
    Public Shared Sub TextteilTiefgesetzt(ByVal text As String, ByVal abstandVomAnfang As Integer, _
                                          ByVal anzahl As Integer, ByRef tc As ServerTextControl)

        TextteilSelectieren(text, abstandVomAnfang, anzahl, tc)
        TextteilTiefgesetzt(tc)
    End Sub

    ''' <summary>
    ''' Raises part of the string just added at the end, counting the same way as the lowering
    ''' overload above.
    ''' </summary>
    Public Shared Sub TextteilHochgesetzt(ByVal text As String, ByVal abstandVomAnfang As Integer, _
                                          ByVal anzahl As Integer, ByRef tc As ServerTextControl)

        TextteilSelectieren(text, abstandVomAnfang, anzahl, tc)
        TextteilHochgesetzt(tc)
    End Sub

    ''' <summary>
    ''' Lowers anzahl characters, starting abstandVomEnde characters before the end of the document.
    ''' The caller does not need the inserted string for this.
    ''' </summary>
    Public Shared Sub TextteilTiefgesetzt(ByVal abstandVomEnde As Integer, _
                                          ByVal anzahl As Integer, ByRef tc As ServerTextControl)

        TextteilSelectieren(abstandVomEnde, anzahl, tc)
        TextteilTiefgesetzt(tc)
    End Sub

    ''' <summary>
    ''' Raises characters counted back from the end of the document, the same way as the lowering
    ''' overload above.
    ''' </summary>
    Public Shared Sub TextteilHochgesetzt(ByVal abstandVomEnde As Integer, _
                                          ByVal anzahl As Integer, ByRef tc As ServerTextControl)

        TextteilSelectieren(abstandVomEnde, anzahl, tc)
        TextteilHochgesetzt(tc)
    End Sub

    ''' <summary>
    ''' Writes the string exactly as given, with no code scan, and replaces any selected text. The
    ''' caret ends directly after the new text, and the offset arithmetic that follows in the insert
    ''' routines relies on that.
    ''' </summary>
    Public Shared Sub NurTextEinfuegen(ByVal text As String, ByRef tc As ServerTextControl)
        tc.Selection.Text = text
    End Sub

    ''' <summary>
    ''' Converts one symbol code with ErsetzeSymbol and inserts the result without scanning it for
    ''' other codes.
    ''' </summary>
    Public Shared Sub SymbolEinfügen(ByVal text As String, ByRef tc As ServerTextControl)

        Dim tcEs As String
        tcEs = ErsetzeSymbol(text)
        NurTextEinfuegen(tcEs, tc)

    End Sub
    ''' <summary>
    ''' Inserts a string at the caret after rewriting whatever codes it contains. The four Finden
    ''' calls report -1 for a code type that is absent, and the sixteen branches cover every mix of
    ''' present and absent. Branches that lower or raise text do so after the insert, by offsets
    ''' back from the caret. This method does not move the caret first, so the text goes wherever
    ''' the current selection is and replaces it.
    ''' </summary>
    Public Shared Sub TextEinfuegen(ByVal text As String, ByRef tc As ServerTextControl)

        Dim tcEs As String
        Dim laenge As Integer
        Dim posSym, posTief, posHoch, posVar As Integer

        tcEs = text
        laenge = tcEs.Length

        ' Each scan runs on the original string before any replacement. A code that only appears
        ' after an earlier replacement does not change which branch is taken.
        posSym = FindenSymbolPosition(tcEs)
        posTief = FindenTiefPosition(tcEs)
        posHoch = FindenHochPosition(tcEs)
        posVar = FindenVariablenPosition(tcEs)

        ' Visual Basic's And evaluates both sides every time. That causes no harm here because the
        ' operands are plain comparisons.
        If posTief = -1 And posSym = -1 And posVar = -1 And posHoch = -1 Then
            NurTextEinfuegen(tcEs, tc)

        ElseIf (posSym <> -1) And posTief = -1 And posVar = -1 And posHoch = -1 Then
            SymbolSuchenUndErsetzen(tcEs)
            NurTextEinfuegen(tcEs, tc)

        ElseIf (posTief <> -1) And posSym = -1 And posVar = -1 And posHoch = -1 Then
            ' After ReDim each array holds laenge + 1 entries, enough for one record per character
            ' of the original string, so a string made entirely of codes cannot run past the end.
            ' TiefSuchenUndErsetzen fills the two arrays and returns how many entries it used.
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ' The lowered-run scan always comes last, after symbol and variable replacement. That
            ' way the offsets it records refer to the exact string that gets inserted. Any
            ' replacement after it would change the length in front of a run and shift the runs
            ' out of place.
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            NurTextEinfuegen(tcEs, tc)
            ' This runs right after the insert, while the caret is still directly after tcEs. For
            ' example, "H2O" inserted with the caret at 40 leaves the caret at 43. A recorded run
            ' at offset 1 with length 1 then selects 43 - 3 + 1 = 41, which is the "2".
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)


        ElseIf (posHoch <> -1) And posSym = -1 And posVar = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            ' Does the same as the lowered case, but HochSuchenUndErsetzen fills the raised-run
            ' arrays, and TexteHochsetzenUndWiederNormalsetzen applies the positive baseline.
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            NurTextEinfuegen(tcEs, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posVar <> -1) And posSym = -1 And posTief = -1 And posHoch = -1 Then
            ' Variable codes only need their text replaced, so there is nothing to reformat after
            ' the insert.
            VariablenSuchenUndErsetzen(tcEs)
            NurTextEinfuegen(tcEs, tc)

        ElseIf (posTief <> -1) And (posSym <> -1) And posVar = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ' Symbols are replaced before the lowered-run scan, so a symbol code that is longer or
            ' shorter than its replacement does not shift the recorded offsets.
            SymbolSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            NurTextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posHoch <> -1) And (posSym <> -1) And posVar = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            NurTextEinfuegen(tcEs, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posVar <> -1) And (posSym <> -1) And posTief = -1 And posHoch = -1 Then
            ' Both replacements only change text. Symbols go first, and variables are replaced in
            ' the string that results.
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            NurTextEinfuegen(tcEs, tc)

        ElseIf (posVar <> -1) And (posTief <> -1) And posSym = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            NurTextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posVar <> -1) And (posHoch <> -1) And posSym = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            NurTextEinfuegen(tcEs, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posHoch <> -1) And (posTief <> -1) And posVar = -1 And posSym = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim AnzTiefUndAnzHoch(2) As Integer
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            ' One call records both kinds of run. Index 0 of the result is the lowered count and
            ' index 1 is the raised count. The array declared with size 2 above is simply replaced
            ' by the returned one.
            AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzHoch(0)
            anzahlHoch = AnzTiefUndAnzHoch(1)
            NurTextEinfuegen(tcEs, tc)
            ' Lowering runs first and returns the caret to the end of tcEs, so the raising pass
            ' that follows can count back from the same place.
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posVar <> -1) And (posTief <> -1) And (posSym <> -1) And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ' When three code types are present, the order is still symbols, then variables, then
            ' the run scan. This keeps the recorded offsets valid for the inserted string.
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            NurTextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posVar <> -1) And (posHoch <> -1) And (posSym <> -1) And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            NurTextEinfuegen(tcEs, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posHoch <> -1) And (posTief <> -1) And (posSym <> -1) And posVar = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndanzHoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            AnzTiefUndanzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndanzHoch(0)
            anzahlHoch = AnzTiefUndanzHoch(1)
            NurTextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posHoch <> -1) And (posTief <> -1) And (posVar <> -1) And posSym = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim AnzTiefUndAnzHoch(2) As Integer
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzHoch(0)
            anzahlHoch = AnzTiefUndAnzHoch(1)
            NurTextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        Else
            ' Only reached when all four code types are present, since the branches above cover
            ' every other mix.
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndAnzhoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            AnzTiefUndAnzhoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzhoch(0)
            anzahlHoch = AnzTiefUndAnzhoch(1)
            NurTextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)
        End If
    End Sub


    ''' <summary>
    ''' Cell version of TextEinfuegen. The text is written into cell (row, col) of curTable with
    ''' NurTextInTabellenZelleEinfuegen, which does not take tc. Before lowering or raising, each
    ''' branch that reformats puts the caret at the end of that cell's text, so the offsets back
    ''' from Selection.Start fall inside the cell.
    ''' </summary>
    Public Shared Sub TextInTabellenZelleEinfuegen(ByVal text As String, ByVal row As Integer, ByVal col As Integer, ByRef curTable As Table, _
                                     ByRef tc As ServerTextControl)
        Dim tcEs As String
        Dim laenge As Integer
        Dim posSym, posTief, posHoch, posVar As Integer

        tcEs = text
        laenge = tcEs.Length

        posSym = FindenSymbolPosition(tcEs)
        posTief = FindenTiefPosition(tcEs)
        posHoch = FindenHochPosition(tcEs)
        posVar = FindenVariablenPosition(tcEs)


        If posTief = -1 And posSym = -1 And posVar = -1 And posHoch = -1 Then
            ' Branches that only write text leave the selection wherever it was. The caret is not
            ' moved into the cell.
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)

        ElseIf (posSym <> -1) And posTief = -1 And posVar = -1 And posHoch = -1 Then
            SymbolSuchenUndErsetzen(tcEs)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)


        ElseIf (posTief <> -1) And posSym = -1 And posVar = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim curCell As TableCell
            Dim anzahlTief As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            ' This step matters because writing into the cell does not place tc's caret after the
            ' new text. Without it, TexteTiefsetzenUndWiederNormalsetzen would count back from
            ' some other position and change the wrong characters.
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posHoch <> -1) And posSym = -1 And posVar = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posVar <> -1) And posSym = -1 And posTief = -1 And posHoch = -1 Then
            VariablenSuchenUndErsetzen(tcEs)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)

        ElseIf (posTief <> -1) And (posSym <> -1) And posVar = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posHoch <> -1) And (posSym <> -1) And posVar = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posVar <> -1) And (posSym <> -1) And posTief = -1 And posHoch = -1 Then
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)

        ElseIf (posVar <> -1) And (posTief <> -1) And posSym = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posVar <> -1) And (posHoch <> -1) And posSym = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posHoch <> -1) And (posTief <> -1) And posVar = -1 And posSym = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndAnzHoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            ' Both kinds of run are recorded in one scan, and both formatting passes count back
            ' from the caret that KursorAmEndeDerZelle placed. The first pass puts the caret back
            ' there before the second starts.
            AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzHoch(0)
            anzahlHoch = AnzTiefUndAnzHoch(1)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posVar <> -1) And (posTief <> -1) And (posSym <> -1) And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posVar <> -1) And (posHoch <> -1) And (posSym <> -1) And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posHoch <> -1) And (posTief <> -1) And (posSym <> -1) And posVar = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndanzHoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            AnzTiefUndanzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndanzHoch(0)
            anzahlHoch = AnzTiefUndanzHoch(1)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posHoch <> -1) And (posTief <> -1) And (posVar <> -1) And posSym = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim AnzTiefUndAnzHoch(2) As Integer
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzHoch(0)
            anzahlHoch = AnzTiefUndAnzHoch(1)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        Else
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndAnzhoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            AnzTiefUndAnzhoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzhoch(0)
            anzahlHoch = AnzTiefUndAnzhoch(1)
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)
        End If
    End Sub

    ''' <summary>
    ''' Adds a table with the given size and ID at the caret and returns it, looked up by that ID.
    ''' tabID is ByRef and goes up by one afterwards, so one counter variable held by the caller
    ''' hands out IDs in order. For example, a counter of 5 creates table 5 and leaves the counter
    ''' at 6.
    ''' </summary>
    Public Shared Function TabelleEinfuegen(ByVal rows As Integer, ByVal cols As Integer, ByRef tabID As Integer, ByRef tc As ServerTextControl) As Table
        tc.Tables.Add(rows, cols, tabID)
        TabelleEinfuegen = tc.Tables.GetItem(tabID)
        tabID = tabID + 1
    End Function

    ''' <summary>
    ''' Lowers count characters in cell (row, col), starting abstandVomAnfang characters after the
    ''' start of the cell (0-based).
    ''' </summary>
    Public Shared Sub TextteilInTabellenzelleTiefgesetzt(ByVal abstandVomAnfang As Integer, ByVal count As Integer, ByVal row As Integer, ByVal col As Integer, _
                                           ByVal curTable As Table, ByRef tc As ServerTextControl)

        TextteilInTabellenzelleSelectieren(abstandVomAnfang, count, row, col, curTable, tc)
        TextteilTiefgesetzt(tc)
    End Sub

    Public Shared Sub TextteilInTabellenzelleHochgesetzt(ByVal abstandVomAnfang As Integer, ByVal count As Integer, ByVal row As Integer, ByVal col As Integer, _
                                           ByVal curTable As Table, ByRef tc As ServerTextControl)

        TextteilInTabellenzelleSelectieren(abstandVomAnfang, count, row, col, curTable, tc)
        TextteilHochgesetzt(tc)
    End Sub

    ''' <summary>
    ''' Lowers the single character just before the cell's end position. That is the last text
    ''' character when the cell is laid out as KursorAmEndeDerZelle expects.
    ''' </summary>
    Public Shared Sub TextteilInTabellenzelleTiefgesetzt(ByVal row As Integer, ByVal col As Integer, _
                                            ByVal curTable As Table, ByRef tc As ServerTextControl)

        TextteilInTabellenzelleSelectieren(row, col, curTable, tc)
        TextteilTiefgesetzt(tc)
    End Sub

    Public Shared Sub TextteilInTabellenzelleHochgesetzt(ByVal row As Integer, ByVal col As Integer, _
                                            ByVal curTable As Table, ByRef tc As ServerTextControl)

        TextteilInTabellenzelleSelectieren(row, col, curTable, tc)
        TextteilHochgesetzt(tc)
    End Sub

    ''' <summary>
    ''' Lowers the last count text characters of the cell, meaning those just before its end
    ''' position.
    ''' </summary>
    Public Shared Sub TextteilInTabellenzelleTiefgesetzt(ByVal count As Integer, ByVal row As Integer, ByVal col As Integer, _
                                                         ByVal curTable As Table, ByRef tc As ServerTextControl)

        TextteilInTabellenzelleSelectieren(count, row, col, curTable, tc)
        TextteilTiefgesetzt(tc)
    End Sub

    Public Shared Sub TextteilInTabellenzelleHochgesetzt(ByVal count As Integer, ByVal row As Integer, ByVal col As Integer, _
                                                         ByVal curTable As Table, ByRef tc As ServerTextControl)

        TextteilInTabellenzelleSelectieren(count, row, col, curTable, tc)
        TextteilHochgesetzt(tc)
    End Sub

    ''' <summary>
    ''' Lowers from the one-based position abstandVomAnfang up to just before the cell's end
    ''' position. The Boolean parameter is what sets this overload apart from the count overload,
    ''' whose first five parameter types are the same.
    ''' </summary>
    Public Shared Sub TextteilInTabellenzelleTiefgesetzt(ByVal abstandVomAnfang As Integer, ByVal row As Integer, ByVal col As Integer, _
                                                         ByVal curTable As Table, ByRef tc As ServerTextControl, ByVal BoolVal As Boolean)

        TextteilInTabellenzelleSelectieren(abstandVomAnfang, row, col, curTable, tc, BoolVal)
        TextteilTiefgesetzt(tc)
    End Sub

    Public Shared Sub TextteilInTabellenzelleHochgesetzt(ByVal abstandVomAnfang As Integer, ByVal row As Integer, ByVal col As Integer, _
                                                         ByVal curTable As Table, ByRef tc As ServerTextControl, ByVal BoolVal As Boolean)

        TextteilInTabellenzelleSelectieren(abstandVomAnfang, row, col, curTable, tc, BoolVal)
        TextteilHochgesetzt(tc)
    End Sub

    ''' <summary>
    ''' Selects the cell, then gives its paragraphs a new ParagraphFormat that carries only the
    ''' alignment. The selection stays on the cell afterwards.
    ''' </summary>
    Public Shared Sub TabellenzelleEinrichten(ByVal alignment As HorizontalAlignment, ByVal curCell As TableCell, ByRef tc As ServerTextControl)

        Dim paraFormat As New ParagraphFormat

        paraFormat.Alignment = alignment

        curCell.select()
        tc.Selection.ParagraphFormat = paraFormat
    End Sub

    ''' <summary>
    ''' Places the image at text position selSt. The alignment and the insertion mode are both cast
    ''' from fixed integers. The selection is not changed here.
    ''' </summary>
    Public Shared Sub BildAufGanzeZeileEinfuegen(ByVal img As Image, ByVal selSt As Integer, ByRef tc As ServerTextControl)
        tc.Images.Add(img, CType(1, HorizontalAlignment), selSt, CType(2, ImageInsertionMode))
    End Sub

    ''' <summary>
    ''' Same as the overload above, but the caller chooses the alignment. The position and insertion
    ''' mode stay the same.
    ''' </summary>
    Public Shared Sub BildAufGanzeZeileEinfuegen(ByVal img As Image, ByVal alignment As HorizontalAlignment, _
                                                 ByVal selSt As Integer, ByRef tc As ServerTextControl)
        tc.Images.Add(img, alignment, selSt, CType(2, ImageInsertionMode))
    End Sub

    ''' <summary>
    ''' Passes -1 as the position and a different fixed insertion mode from the
    ''' BildAufGanzeZeileEinfuegen overloads. The alignment is cast from the same integer those use.
    ''' </summary>
    Public Shared Sub BildEinfuegen(ByVal img As Image, ByRef tc As ServerTextControl)
        tc.Images.Add(img, CType(1, HorizontalAlignment), -1, CType(3, ImageInsertionMode))
    End Sub

    ''' <summary>
    ''' Same as the overload above, but the caller chooses the alignment.
    ''' </summary>
    Public Shared Sub BildEinfuegen(ByVal img As Image, ByVal alignment As HorizontalAlignment, ByRef tc As ServerTextControl)
        tc.Images.Add(img, alignment, -1, CType(3, ImageInsertionMode))
    End Sub

    ''' <summary>
    ''' Adds the header or footer with HeaderFooterType cast from 1, then looks it up by the same
    ''' type and returns it, so the caller can write into it straight away.
    ''' </summary>
    Public Shared Function KopfZeileEinfuegen(ByRef tc As ServerTextControl) As HeaderFooter
        tc.HeadersAndFooters.Add(CType(1, HeaderFooterType))
        KopfZeileEinfuegen = tc.HeadersAndFooters.GetItem(CType(1, HeaderFooterType))
    End Function


    ''' <summary>
    ''' Follows the same add-then-fetch pattern as KopfZeileEinfuegen, with HeaderFooterType cast
    ''' from 4.
    ''' </summary>
    Public Shared Function FussZeileEinfuegen(ByRef tc As ServerTextControl) As HeaderFooter
        tc.HeadersAndFooters.Add(CType(4, HeaderFooterType))
        FussZeileEinfuegen = tc.HeadersAndFooters.GetItem(CType(4, HeaderFooterType))
    End Function

    ''' <summary>
    ''' The general form of the two methods above: the caller supplies the type, and the same type
    ''' is used both to add and to fetch.
    ''' </summary>
    Public Shared Function KopfFussZeileEinfuegen(ByVal hfType As HeaderFooterType, ByRef tc As ServerTextControl) As HeaderFooter
        tc.HeadersAndFooters.Add(hfType)
        KopfFussZeileEinfuegen = tc.HeadersAndFooters.GetItem(hfType)
    End Function

#End Region

#Region "Übergaberoutinen an Datenbank"

    ''' <summary>
    ''' Resolves a variable name to its output value and inserts it at the caret. If there is no
    ''' value, an empty string is inserted, which replaces any current selection. Text-element and
    ''' variable codes in the value are expanded here. Symbol and run codes are left to
    ''' TextEinfuegen, which scans the result again.
    ''' </summary>
    Public Sub VariableEinfuegen(ByVal var As String, ByRef tc As ServerTextControl)
        Dim tcEs As String
        Dim posText, posVar As Integer

        tcEs = VariableValueForOutput(var)

        ' A missing value becomes "" so that the call below gets a real string rather than
        ' Nothing. With nothing selected, nothing visible is added.
        If tcEs Is Nothing Then
            tcEs = ""
            TextEinfuegen(tcEs, tc)

        Else

            ' These two scans decide which expansion runs. Like the scans in TextEinfuegen, they
            ' look at the value as it was before any replacement.
            posText = FindenTextElementPosition(tcEs)
            posVar = FindenVariablenPosition(tcEs)

            ' When neither code type is present, the value goes straight to TextEinfuegen, which
            ' still handles any symbol, variable or run codes.
            If (posText = -1) And (posVar = -1) Then
                TextEinfuegen(tcEs, tc)

            ElseIf (posText <> -1) And (posVar = -1) Then
                TextElementeSuchenUndErsetzen(tcEs)
                TextEinfuegen(tcEs, tc)

            ElseIf (posVar <> -1) And (posText = -1) Then
                VariablenSuchenUndErsetzen(tcEs)
                TextEinfuegen(tcEs, tc)

            Else
                ' When both types are present, one combined routine expands them, rather than the
                ' two separate calls used in the branches above.
                VarUndTextElementeSuchenUndErsetzen(tcEs)
                TextEinfuegen(tcEs, tc)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Cell version of VariableEinfuegen. It follows the same rules for Nothing and for expansion,
    ''' and TextInTabellenZelleEinfuegen writes into cell (row, col) and handles the remaining
    ''' codes.
    ''' </summary>
    Public Sub VariableInTabellenZelleEinfuegen(ByVal var As String, ByVal row As Integer, ByVal col As Integer, _
                                                ByRef curTable As Table, ByRef tc As ServerTextControl)
        Dim tcEs As String
        Dim posText, posVar As Integer

        tcEs = VariableValueForOutput(var)

        If tcEs Is Nothing Then
            tcEs = ""
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)

        Else

            posText = FindenTextElementPosition(tcEs)
            posVar = FindenVariablenPosition(tcEs)

            If (posText = -1) And (posVar = -1) Then
                TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)

            ElseIf (posText <> -1) And (posVar = -1) Then
                TextElementeSuchenUndErsetzen(tcEs)
                TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)

            ElseIf (posVar <> -1) And (posText = -1) Then
                VariablenSuchenUndErsetzen(tcEs)
                TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)

            Else
                VarUndTextElementeSuchenUndErsetzen(tcEs)
                TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fetches a text element by ID in the output language and inserts it. Codes are replaced here,
    ''' and TextEinfuegen then inserts the result and scans it once more. The lowering and raising
    ''' passes here count back from the caret that TextEinfuegen leaves directly after the string.
    ''' </summary>
    Public Sub TextElementEinfuegen(ByVal textElement As String, ByRef tc As ServerTextControl)
        Dim tcEs As String
        Dim laenge As Integer
        Dim posSym, posTief, posHoch, posVar As Integer

        tcEs = curDBConnect.get_TextByTextID(textElement, Sprache.LandesKennungOutput)
        ' Len returns 0 when tcEs is Nothing, whereas tcEs.Length cannot be called on Nothing. The
        ' arrays below are sized from this value.
        laenge = Len(tcEs)


        posSym = FindenSymbolPosition(tcEs)
        posTief = FindenTiefPosition(tcEs)
        posHoch = FindenHochPosition(tcEs)
        posVar = FindenVariablenPosition(tcEs)

        If posTief = -1 And posSym = -1 And posVar = -1 And posHoch = -1 Then
            TextEinfuegen(tcEs, tc)

        ElseIf (posSym <> -1) And posTief = -1 And posVar = -1 And posHoch = -1 Then
            SymbolSuchenUndErsetzen(tcEs)
            TextEinfuegen(tcEs, tc)

        ElseIf (posTief <> -1) And posSym = -1 And posVar = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            ' TextEinfuegen takes the string ByVal, so nothing it does to its own copy changes the
            ' tcEs used below. The offsets still refer to tcEs as it stood when the runs were
            ' recorded.
            TextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)


        ElseIf (posHoch <> -1) And posSym = -1 And posVar = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            TextEinfuegen(tcEs, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posVar <> -1) And posSym = -1 And posTief = -1 And posHoch = -1 Then
            VariablenSuchenUndErsetzen(tcEs)
            TextEinfuegen(tcEs, tc)

        ElseIf (posTief <> -1) And (posSym <> -1) And posVar = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            TextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posHoch <> -1) And (posSym <> -1) And posVar = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            TextEinfuegen(tcEs, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posVar <> -1) And (posSym <> -1) And posTief = -1 And posHoch = -1 Then
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            TextEinfuegen(tcEs, tc)

        ElseIf (posVar <> -1) And (posTief <> -1) And posSym = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            TextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posVar <> -1) And (posHoch <> -1) And posSym = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            TextEinfuegen(tcEs, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posHoch <> -1) And (posTief <> -1) And posVar = -1 And posSym = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndAnzHoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            ' Index 0 holds the lowered count and index 1 the raised count, the same layout used
            ' everywhere TiefUndHochSuchenUndErsetzen is called.
            AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzHoch(0)
            anzahlHoch = AnzTiefUndAnzHoch(1)
            TextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posVar <> -1) And (posTief <> -1) And (posSym <> -1) And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            TextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posVar <> -1) And (posHoch <> -1) And (posSym <> -1) And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            TextEinfuegen(tcEs, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posHoch <> -1) And (posTief <> -1) And (posSym <> -1) And posVar = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndanzHoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            AnzTiefUndanzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndanzHoch(0)
            anzahlHoch = AnzTiefUndanzHoch(1)
            TextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posHoch <> -1) And (posTief <> -1) And (posVar <> -1) And posSym = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim AnzTiefUndAnzHoch(2) As Integer
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzHoch(0)
            anzahlHoch = AnzTiefUndAnzHoch(1)
            TextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        Else
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndAnzhoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            AnzTiefUndAnzhoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzhoch(0)
            anzahlHoch = AnzTiefUndAnzhoch(1)
            TextEinfuegen(tcEs, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)
        End If

    End Sub

    ''' <summary>
    ''' Cell version of TextElementEinfuegen. TextInTabellenZelleEinfuegen writes the prepared
    ''' string into the cell. KursorAmEndeDerZelle then places the caret at the end of the cell's
    ''' text, and the formatting passes here count back from that position.
    ''' </summary>
    Public Sub TextElementInTabellenZelleEinfuegen(ByVal textElement As String, ByVal row As Integer, ByVal col As Integer, _
                                                   ByRef curTable As Table, ByRef tc As ServerTextControl)
        Dim tcEs As String
        Dim laenge As Integer
        Dim posSym, posTief, posHoch, posVar As Integer

        tcEs = curDBConnect.get_TextByTextID(textElement, Sprache.LandesKennungOutput)
        laenge = Len(tcEs)

        posSym = FindenSymbolPosition(tcEs)
        posTief = FindenTiefPosition(tcEs)
        posHoch = FindenHochPosition(tcEs)
        posVar = FindenVariablenPosition(tcEs)

        If posTief = -1 And posSym = -1 And posVar = -1 And posHoch = -1 Then
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)

        ElseIf (posSym <> -1) And posTief = -1 And posVar = -1 And posHoch = -1 Then
            SymbolSuchenUndErsetzen(tcEs)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)

        ElseIf (posTief <> -1) And posSym = -1 And posVar = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            ' The cell is looked up again by row and column because curTable.Cells is the only
            ' handle this routine has for the cell that was just written.
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)


        ElseIf (posHoch <> -1) And posSym = -1 And posVar = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posVar <> -1) And posSym = -1 And posTief = -1 And posHoch = -1 Then
            VariablenSuchenUndErsetzen(tcEs)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)

        ElseIf (posTief <> -1) And (posSym <> -1) And posVar = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posHoch <> -1) And (posSym <> -1) And posVar = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posVar <> -1) And (posSym <> -1) And posTief = -1 And posHoch = -1 Then
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)

        ElseIf (posVar <> -1) And (posTief <> -1) And posSym = -1 And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posVar <> -1) And (posHoch <> -1) And posSym = -1 And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)


        ElseIf (posHoch <> -1) And (posTief <> -1) And posVar = -1 And posSym = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndAnzHoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzHoch(0)
            anzahlHoch = AnzTiefUndAnzHoch(1)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posVar <> -1) And (posTief <> -1) And (posSym <> -1) And posHoch = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlTief = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)

        ElseIf (posVar <> -1) And (posHoch <> -1) And (posSym <> -1) And posTief = -1 Then
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            anzahlHoch = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posHoch <> -1) And (posTief <> -1) And (posSym <> -1) And posVar = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndanzHoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            AnzTiefUndanzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndanzHoch(0)
            anzahlHoch = AnzTiefUndanzHoch(1)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        ElseIf (posHoch <> -1) And (posTief <> -1) And (posVar <> -1) And posSym = -1 Then
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim anzahlHoch As Integer = 0
            Dim AnzTiefUndAnzHoch(2) As Integer
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            VariablenSuchenUndErsetzen(tcEs)
            AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzHoch(0)
            anzahlHoch = AnzTiefUndAnzHoch(1)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)

        Else
            Dim CodeLaengeTief(0) As Integer
            Dim CodeLaengeTiefAnfang() As Integer
            Dim anzahlTief As Integer = 0
            Dim CodeLaengeHoch(0) As Integer
            Dim CodeLaengeHochAnfang() As Integer
            Dim AnzTiefUndAnzhoch(2) As Integer
            Dim anzahlHoch As Integer = 0
            Dim curCell As TableCell
            ReDim CodeLaengeTief(laenge)
            ReDim CodeLaengeTiefAnfang(laenge)
            ReDim CodeLaengeHoch(laenge)
            ReDim CodeLaengeHochAnfang(laenge)
            SymbolSuchenUndErsetzen(tcEs)
            VariablenSuchenUndErsetzen(tcEs)
            AnzTiefUndAnzhoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
            anzahlTief = AnzTiefUndAnzhoch(0)
            anzahlHoch = AnzTiefUndAnzhoch(1)
            TextInTabellenZelleEinfuegen(tcEs, row, col, curTable, tc)
            curCell = curTable.Cells.GetItem(row, col)
            KursorAmEndeDerZelle(curCell, tc)
            TexteTiefsetzenUndWiederNormalsetzen(tcEs, anzahlTief, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            TexteHochsetzenUndWiederNormalsetzen(tcEs, anzahlHoch, CodeLaengeHoch, CodeLaengeHochAnfang, tc)
        End If
    End Sub

    ''' <summary>
    ''' Fetches a formula code by number and inserts it at the caret. There are six code types here:
    ''' symbol, bracket, fraction, lowered, raised and root. Symbols, brackets and fractions are
    ''' text replacements done first. After that comes one scan that records lowered, raised and
    ''' root runs together. The string is then inserted, and each recorded run is formatted by
    ''' offset back from the caret.
    ''' </summary>
    Public Sub FormelEinfuegen(ByVal formelNr As String, ByRef tc As ServerTextControl)
        Dim tcEs As String
        Dim TiefAnzahl As Integer
        Dim HochAnzahl As Integer
        Dim WurzelAnzahl As Integer
        Dim CodeLaengeTief(0) As Integer
        Dim CodeLaengeTiefAnfang() As Integer
        Dim CodeLaengeHoch(0) As Integer
        Dim CodeLaengeHochAnfang() As Integer
        Dim CodeLaengeWurzel(0) As Integer
        Dim CodeLaengeWurzelAnfang() As Integer
        Dim laenge As Integer
        Dim posSym, posTief, posHoch, posKlam, posBruch, posWurzel As Integer

        ' Unlike the text-element routines, this uses .Length directly, so the formula code
        ' returned must not be Nothing.
        tcEs = get_FormulaCodeFromDB(formelNr)

        laenge = tcEs.Length

        posSym = FindenSymbolPosition(tcEs)
        posTief = FindenTiefPosition(tcEs)
        posHoch = FindenHochPosition(tcEs)
        posKlam = FindenKlamPosition(tcEs)
        posBruch = FindenBruchPosition(tcEs)
        posWurzel = FindenWurzelPosition(tcEs)

        ' All three pairs of arrays are sized and every count is set to 0 before any branch runs.
        ' A formatting pass that is never filled loops zero times.
        TiefAnzahl = 0
        ReDim CodeLaengeTief(laenge)
        ReDim CodeLaengeTiefAnfang(laenge)
        HochAnzahl = 0
        ReDim CodeLaengeHoch(laenge)
        ReDim CodeLaengeHochAnfang(laenge)
        WurzelAnzahl = 0
        ReDim CodeLaengeWurzel(laenge)
        ReDim CodeLaengeWurzelAnfang(laenge)

        ' When none of the six code types is present, the formula code is inserted as it is, with
        ' no rescanning through TextEinfuegen.
        If posTief = -1 And posHoch = -1 And posSym = -1 And posKlam = -1 And posBruch = -1 And posWurzel = -1 Then
            NurTextEinfuegen(tcEs, tc)

            'Sym ist enthalten
        ElseIf posSym <> -1 Then
            ' This order keeps offsets valid: the symbol, bracket and fraction replacements all
            ' finish before any run is recorded, so the offsets recorded afterwards match the
            ' inserted string.
            SymbolSuchenUndErsetzen(tcEs)
            'Klam ist enthalten
            If posKlam <> -1 Then
                KlamSuchenUndErsetzen(tcEs)
            End If

            'Bruch ist enthalten
            If posBruch <> -1 Then
                BruchSuchenUndErsetzen(tcEs)
            End If

            'Wurzel IST NICHT enthalten
            If posWurzel = -1 Then
                ' When there are no root codes, the lowered and raised cases are handled as in
                ' TextEinfuegen. If neither is present, no counts are set and the string is only
                ' inserted.
                If (posTief <> -1) And (posHoch = -1) Then
                    TiefAnzahl = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)

                ElseIf (posHoch <> -1) And (posTief = -1) Then
                    HochAnzahl = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)

                ElseIf (posHoch <> -1) And (posTief <> -1) Then
                    Dim AnzTiefUndAnzHoch(2) As Integer
                    AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
                    TiefAnzahl = AnzTiefUndAnzHoch(0)
                    HochAnzahl = AnzTiefUndAnzHoch(1)
                End If

                'WURZEL IST ENTHALTEN
            ElseIf (posTief = -1) And (posHoch = -1) Then
                WurzelAnzahl = WurzelSuchenUndErsetzen(tcEs, CodeLaengeWurzel, CodeLaengeWurzelAnfang)

            ElseIf (posTief <> -1) And (posHoch = -1) Then
                Dim Tie_WuArray(2) As Integer
                Tie_WuArray = TiefUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                TiefAnzahl = Tie_WuArray(0)
                WurzelAnzahl = Tie_WuArray(1)

            ElseIf (posHoch <> -1) And (posTief = -1) Then
                Dim Ho_wuArray(2) As Integer
                Ho_wuArray = HochUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                HochAnzahl = Ho_wuArray(0)
                WurzelAnzahl = Ho_wuArray(1)

            ElseIf (posHoch <> -1) And (posTief <> -1) Then
                Dim Tie_Ho_WuArray(3) As Integer
                ' The result has three counts, in the order lowered, raised, root. The two-part
                ' variants above return lowered or raised first and root second.
                Tie_Ho_WuArray = TiefHochUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                TiefAnzahl = Tie_Ho_WuArray(0)
                HochAnzahl = Tie_Ho_WuArray(1)
                WurzelAnzahl = Tie_Ho_WuArray(2)
            End If

            ' After this insert the caret is directly after tcEs. That holds for each formatting
            ' pass below, since each one puts the caret back at the end before the next begins.
            NurTextEinfuegen(tcEs, tc)
            ' These conditions use the presence flags from the original scan. A pass with a count
            ' of 0 simply does nothing.
            If posTief <> -1 Then
                TexteTiefsetzenUndWiederNormalsetzen(tcEs, TiefAnzahl, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            End If
            If posHoch <> -1 Then
                TexteHochsetzenUndWiederNormalsetzen(tcEs, HochAnzahl, CodeLaengeHoch, CodeLaengeHochAnfang, tc)
            End If
            ' Root runs are formatted with the raising routine, so they get the same +70 baseline
            ' and size 150 as raised text.
            If posWurzel <> -1 Then
                TexteHochsetzenUndWiederNormalsetzen(tcEs, WurzelAnzahl, CodeLaengeWurzel, CodeLaengeWurzelAnfang, tc)
            End If
            'Sym ist NICHT enthalten
        Else
            'Klammer ist enthalten
            If posKlam <> -1 Then
                ' This branch matches the symbol branch step for step, only without symbol
                ' replacement: brackets, then fractions, then the run scan, then insert and
                ' format.
                KlamSuchenUndErsetzen(tcEs)
            End If

            'Bruch ist enthalten
            If posBruch <> -1 Then
                BruchSuchenUndErsetzen(tcEs)
            End If

            'Wurzel IST NICHT enthalten
            If posWurzel = -1 Then
                If (posTief <> -1) And (posHoch = -1) Then
                    TiefAnzahl = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)

                ElseIf (posHoch <> -1) And (posTief = -1) Then
                    HochAnzahl = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)

                ElseIf (posHoch <> -1) And (posTief <> -1) Then
                    Dim AnzTiefUndAnzHoch(2) As Integer
                    AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
                    TiefAnzahl = AnzTiefUndAnzHoch(0)
                    HochAnzahl = AnzTiefUndAnzHoch(1)
                End If

                'WURZEL IST ENTHALTEN
            ElseIf (posTief = -1) And (posHoch = -1) Then
                WurzelAnzahl = WurzelSuchenUndErsetzen(tcEs, CodeLaengeWurzel, CodeLaengeWurzelAnfang)

            ElseIf (posTief <> -1) And (posHoch = -1) Then
                Dim Tie_WuArray(2) As Integer
                Tie_WuArray = TiefUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                TiefAnzahl = Tie_WuArray(0)
                WurzelAnzahl = Tie_WuArray(1)

            ElseIf (posHoch <> -1) And (posTief = -1) Then
                Dim Ho_wuArray(2) As Integer
                Ho_wuArray = HochUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                HochAnzahl = Ho_wuArray(0)
                WurzelAnzahl = Ho_wuArray(1)

            ElseIf (posHoch <> -1) And (posTief <> -1) Then
                Dim Tie_Ho_wuArray(3) As Integer
                Tie_Ho_wuArray = TiefHochUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                TiefAnzahl = Tie_Ho_wuArray(0)
                HochAnzahl = Tie_Ho_wuArray(1)
                WurzelAnzahl = Tie_Ho_wuArray(2)
            End If

            NurTextEinfuegen(tcEs, tc)
            If posTief <> -1 Then
                TexteTiefsetzenUndWiederNormalsetzen(tcEs, TiefAnzahl, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
            End If
            If posHoch <> -1 Then
                TexteHochsetzenUndWiederNormalsetzen(tcEs, HochAnzahl, CodeLaengeHoch, CodeLaengeHochAnfang, tc)
            End If
            If posWurzel <> -1 Then
                TexteHochsetzenUndWiederNormalsetzen(tcEs, WurzelAnzahl, CodeLaengeWurzel, CodeLaengeWurzelAnfang, tc)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cell version of FormelEinfuegen. The replacement order and the run scan are the same. The
    ''' difference is that the string is written into cell (row, col), and the caret is moved to the
    ''' end of that cell's text before any run is formatted.
    ''' </summary>
    Public Sub FormelInTabellenZelleEinfuegen(ByVal formelNr As String, ByVal row As Integer, ByVal col As Integer, _
                                              ByRef curTable As Table, ByRef tc As ServerTextControl)
        Dim tcEs As String
        Dim TiefAnzahl As Integer
        Dim HochAnzahl As Integer
        Dim WurzelAnzahl As Integer
        Dim CodeLaengeTief(0) As Integer
        Dim CodeLaengeTiefAnfang() As Integer
        Dim CodeLaengeHoch(0) As Integer
        Dim CodeLaengeHochAnfang() As Integer
        Dim CodeLaengeWurzel(0) As Integer
        Dim CodeLaengeWurzelAnfang() As Integer
        Dim laenge As Integer
        Dim posSym, posTief, posHoch, posKlam, posBruch, posWurzel As Integer

        tcEs = get_FormulaCodeFromDB(formelNr)

        laenge = tcEs.Length

        posSym = FindenSymbolPosition(tcEs)
        posTief = FindenTiefPosition(tcEs)
        posHoch = FindenHochPosition(tcEs)
        posKlam = FindenKlamPosition(tcEs)
        posBruch = FindenBruchPosition(tcEs)
        posWurzel = FindenWurzelPosition(tcEs)

        TiefAnzahl = 0
        ReDim CodeLaengeTief(laenge)
        ReDim CodeLaengeTiefAnfang(laenge)
        HochAnzahl = 0
        ReDim CodeLaengeHoch(laenge)
        ReDim CodeLaengeHochAnfang(laenge)
        WurzelAnzahl = 0
        ReDim CodeLaengeWurzel(laenge)
        ReDim CodeLaengeWurzelAnfang(laenge)

        If posTief = -1 And posHoch = -1 And posSym = -1 And posKlam = -1 And posBruch = -1 And posWurzel = -1 Then
            ' The plain branch writes into the cell without moving tc's caret, since no formatting
            ' by offset follows.
            NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
        Else
            ' Declared once for both branches, because each of them looks the cell up after
            ' writing it.
            Dim curCell As TableCell
            'Sym ist enthalten
            If posSym <> -1 Then
                SymbolSuchenUndErsetzen(tcEs)
                'Klammer ist enthalten
                If posKlam <> -1 Then
                    KlamSuchenUndErsetzen(tcEs)
                End If

                'Bruch ist enthalten
                If posBruch <> -1 Then
                    BruchSuchenUndErsetzen(tcEs)
                End If

                'Wurzel IST NICHT enthalten
                If posWurzel = -1 Then
                    If (posTief <> -1) And (posHoch = -1) Then
                        TiefAnzahl = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)

                    ElseIf (posHoch <> -1) And (posTief = -1) Then
                        HochAnzahl = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)

                    ElseIf (posHoch <> -1) And (posTief <> -1) Then
                        Dim AnzTiefUndAnzHoch(2) As Integer
                        AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
                        TiefAnzahl = AnzTiefUndAnzHoch(0)
                        HochAnzahl = AnzTiefUndAnzHoch(1)
                    End If

                    'WURZEL IST ENTHALTEN
                ElseIf (posTief = -1) And (posHoch = -1) Then
                    WurzelAnzahl = WurzelSuchenUndErsetzen(tcEs, CodeLaengeWurzel, CodeLaengeWurzelAnfang)

                ElseIf (posTief <> -1) And (posHoch = -1) Then
                    Dim Tie_WuArray(2) As Integer
                    Tie_WuArray = TiefUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                    TiefAnzahl = Tie_WuArray(0)
                    WurzelAnzahl = Tie_WuArray(1)

                ElseIf (posHoch <> -1) And (posTief = -1) Then
                    Dim Ho_wuArray(2) As Integer
                    Ho_wuArray = HochUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                    HochAnzahl = Ho_wuArray(0)
                    WurzelAnzahl = Ho_wuArray(1)

                ElseIf (posHoch <> -1) And (posTief <> -1) Then
                    Dim Tie_Ho_WuArray(3) As Integer
                    Tie_Ho_WuArray = TiefHochUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                    TiefAnzahl = Tie_Ho_WuArray(0)
                    HochAnzahl = Tie_Ho_WuArray(1)
                    WurzelAnzahl = Tie_Ho_WuArray(2)
                End If

                ' The insert comes first, then the cell is fetched, then the caret is placed. Both
                ' formatting routines assume the caret is directly after tcEs, so these three
                ' steps must finish before any of the passes below.
                NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
                curCell = curTable.Cells.GetItem(row, col)
                KursorAmEndeDerZelle(curCell, tc)
                If posTief <> -1 Then
                    TexteTiefsetzenUndWiederNormalsetzen(tcEs, TiefAnzahl, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
                End If
                If posHoch <> -1 Then
                    TexteHochsetzenUndWiederNormalsetzen(tcEs, HochAnzahl, CodeLaengeHoch, CodeLaengeHochAnfang, tc)
                End If
                If posWurzel <> -1 Then
                    TexteHochsetzenUndWiederNormalsetzen(tcEs, WurzelAnzahl, CodeLaengeWurzel, CodeLaengeWurzelAnfang, tc)
                End If
                'Sym ist nicht enthalten
            Else
                'Klammer ist enthalten
                If posKlam <> -1 Then
                    KlamSuchenUndErsetzen(tcEs)
                End If

                'Bruch ist enthalten
                If posBruch <> -1 Then
                    BruchSuchenUndErsetzen(tcEs)
                End If

                'Wurzel IST NICHT enthalten
                If posWurzel = -1 Then
                    If (posTief <> -1) And (posHoch = -1) Then
                        TiefAnzahl = TiefSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang)

                    ElseIf (posHoch <> -1) And (posTief = -1) Then
                        HochAnzahl = HochSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang)

                    ElseIf (posHoch <> -1) And (posTief <> -1) Then
                        Dim AnzTiefUndAnzHoch(2) As Integer
                        AnzTiefUndAnzHoch = TiefUndHochSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang)
                        TiefAnzahl = AnzTiefUndAnzHoch(0)
                        HochAnzahl = AnzTiefUndAnzHoch(1)
                    End If

                    'WURZEL IST ENTHALTEN
                ElseIf (posTief = -1) And (posHoch = -1) Then
                    WurzelAnzahl = WurzelSuchenUndErsetzen(tcEs, CodeLaengeWurzel, CodeLaengeWurzelAnfang)

                ElseIf (posTief <> -1) And (posHoch = -1) Then
                    Dim Tie_WuArray(2) As Integer
                    Tie_WuArray = TiefUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                    TiefAnzahl = Tie_WuArray(0)
                    WurzelAnzahl = Tie_WuArray(1)

                ElseIf (posHoch <> -1) And (posTief = -1) Then
                    Dim Ho_wuArray(2) As Integer
                    Ho_wuArray = HochUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeHoch, CodeLaengeHochAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                    HochAnzahl = Ho_wuArray(0)
                    WurzelAnzahl = Ho_wuArray(1)

                ElseIf (posHoch <> -1) And (posTief <> -1) Then
                    Dim Tie_Ho_wuArray(3) As Integer
                    Tie_Ho_wuArray = TiefHochUndWurzelSuchenUndErsetzen(tcEs, CodeLaengeTief, CodeLaengeTiefAnfang, CodeLaengeHoch, CodeLaengeHochAnfang, CodeLaengeWurzel, CodeLaengeWurzelAnfang)
                    TiefAnzahl = Tie_Ho_wuArray(0)
                    HochAnzahl = Tie_Ho_wuArray(1)
                    WurzelAnzahl = Tie_Ho_wuArray(2)
                End If

                ' This repeats the insert, fetch and caret sequence of the symbol branch, for
                ' formulas that contain no symbol codes.
                NurTextInTabellenZelleEinfuegen(tcEs, row, col, curTable)
                curCell = curTable.Cells.GetItem(row, col)
                KursorAmEndeDerZelle(curCell, tc)
                If posTief <> -1 Then
                    TexteTiefsetzenUndWiederNormalsetzen(tcEs, TiefAnzahl, CodeLaengeTief, CodeLaengeTiefAnfang, tc)
                End If
                If posHoch <> -1 Then
                    TexteHochsetzenUndWiederNormalsetzen(tcEs, HochAnzahl, CodeLaengeHoch, CodeLaengeHochAnfang, tc)
                End If
                If posWurzel <> -1 Then
                    TexteHochsetzenUndWiederNormalsetzen(tcEs, WurzelAnzahl, CodeLaengeWurzel, CodeLaengeWurzelAnfang, tc)
                End If
            End If
        End If

    End Sub
#End Region

#Region "Private Hilfsroutinen"

    ''' <summary>
    ''' Finds where a string starts that was just added at the end of the document: the document end
    ''' minus the string's length. It then selects from there. For example, with 100 characters in
    ''' the document and text "H2O", the start is 97. An abstandVomAnfang of 1 with anzahl 1 selects
    ''' position 98, which is the "2". If the string is not the last text in the document, the wrong
    ''' characters are selected.
    ''' </summary>
    Private Shared Sub TextteilSelectieren(ByVal text As String, ByVal abstandVomAnfang As Integer, _
                                           ByVal anzahl As Integer, ByRef tc As ServerTextControl)
        tc.SelectAll()
        Dim textAnfang As Integer = tc.Selection.Start + tc.Selection.Length - text.Length
        tc.Select(textAnfang + abstandVomAnfang, anzahl)
    End Sub

    ''' <summary>
    ''' Selects anzahl characters starting abstandVomEnde before the document end. For example, with
    ''' 100 characters, abstandVomEnde 3 and anzahl 2 select positions 97 and 98.
    ''' </summary>
    Private Shared Sub TextteilSelectieren(ByVal abstandVomEnde As Integer, ByVal anzahl As Integer, ByRef tc As ServerTextControl)
        tc.SelectAll()
        Dim selLaenge As Integer
        Dim selStart As Integer = tc.Selection.Start
        selLaenge = tc.Selection.Length
        tc.Select(selStart + selLaenge - abstandVomEnde, anzahl)
    End Sub

    ''' <summary>
    ''' abstandVomAnfang is 0-based from the cell start. For example, with the cell starting at 300,
    ''' an offset of 2 and a count of 3 select positions 302 to 304.
    ''' </summary>
    Private Shared Sub TextteilInTabellenzelleSelectieren(ByVal abstandVomAnfang As Integer, ByVal count As Integer, ByVal row As Integer, ByVal col As Integer, _
                                                          ByVal curTable As Table, ByRef tc As ServerTextControl)
        curTable.Cells.GetItem(row, col).Select()
        Dim zellAnfang As Integer = tc.Selection.Start
        tc.Select(zellAnfang + abstandVomAnfang, count)
    End Sub

    ''' <summary>
    ''' Selects one character, two before the end of the cell's selection. For example, a cell
    ''' selection at 300 with length 5 selects position 303, the last character before the position
    ''' KursorAmEndeDerZelle leaves out.
    ''' </summary>
    Private Shared Sub TextteilInTabellenzelleSelectieren(ByVal row As Integer, ByVal col As Integer, _
                                                          ByVal curTable As Table, ByRef tc As ServerTextControl)
        curTable.Cells.GetItem(row, col).Select()
        Dim selLaenge As Integer
        Dim selStart As Integer = tc.Selection.Start
        selLaenge = tc.Selection.Length
        tc.Select(selStart + selLaenge - 2, 1)
    End Sub

    ''' <summary>
    ''' Selects the last count characters before the cell's final position. For example, a cell
    ''' selection at 300 with length 6 and a count of 2 gives Select(303, 2).
    ''' </summary>
    Private Shared Sub TextteilInTabellenzelleSelectieren(ByVal count As Integer, ByVal row As Integer, ByVal col As Integer, _
                                                          ByVal curTable As Table, ByRef tc As ServerTextControl)
        curTable.Cells.GetItem(row, col).Select()
        Dim selLaenge As Integer
        Dim selStart As Integer = tc.Selection.Start
        selLaenge = tc.Selection.Length
        tc.Select(selStart + selLaenge - 1 - count, count)
    End Sub

    ''' <summary>
    ''' Here abstandVomAnfang is treated as one-based, unlike the four-Integer overload. The
    ''' selection runs from there up to just before the cell's final position. For example, start
    ''' 300, length 8 and offset 3 give Select(302, 5), which covers 302 to 306.
    ''' </summary>
    Private Shared Sub TextteilInTabellenzelleSelectieren(ByVal abstandVomAnfang As Integer, ByVal row As Integer, ByVal col As Integer, _
                                                          ByVal curTable As Table, ByRef tc As ServerTextControl, ByVal BoolVal As Boolean)
        curTable.Cells.GetItem(row, col).Select()
        Dim selLaenge As Integer
        Dim selStart As Integer = tc.Selection.Start
        selLaenge = tc.Selection.Length
        tc.Select(selStart + abstandVomAnfang - 1, selLaenge - abstandVomAnfang)
    End Sub

    ''' <summary>
    ''' Lowers each recorded run of a string that was just inserted, by counting back from the
    ''' caret. Position holds the run's offset in textCode and Len its length. After each run, the
    ''' caret goes back to the end of the text and the formatting there is reset, so the next run
    ''' and any later typing start at normal size. Anzahl is the number of array entries to use, and
    ''' 0 does nothing.
    ''' </summary>
    Private Shared Sub TexteTiefsetzenUndWiederNormalsetzen(ByVal textCode As String, ByVal Anzahl As Integer, ByRef Position() As Integer, _
                                                            ByRef Len() As Integer, ByRef tc As ServerTextControl)
        For i As Integer = 0 To Anzahl - 1
            ' The caret is at the end of textCode, so Start - textCode.Length is where the string
            ' starts. For example, with the caret at 43, "H2O", offset 1 and length 1, this
            ' selects (41, 1).
            tc.Select(tc.Selection.Start - textCode.Length + Position(i), Len(i))
            TextteilTiefgesetzt(tc)
            ' Works the caret back to the end of the string: 41 + 1 - 1 - 1 + 3 = 43 in the same
            ' example. This restores the precondition for the next run and for the raising pass
            ' that can follow.
            tc.Select(tc.Selection.Start + tc.Selection.Length - Position(i) - Len(i) + textCode.Length, 0)
            ' Resets the baseline to 0 and the size to 200 on the empty selection at the end, so
            ' text inserted after the formula is not lowered.
            TextteilNormalgesetzt(tc)
        Next i
    End Sub

    ''' <summary>
    ''' Same procedure as TexteTiefsetzenUndWiederNormalsetzen, but each run is raised. It is also
    ''' used for root runs, and it puts the caret back at the end of the text with normal formatting
    ''' after each run.
    ''' </summary>
    Private Shared Sub TexteHochsetzenUndWiederNormalsetzen(ByVal textCode As String, ByVal Anzahl As Integer, ByRef Position() As Integer, _
                                                            ByRef Len() As Integer, ByRef tc As ServerTextControl)
        For i As Integer = 0 To Anzahl - 1
            ' With the caret directly after textCode, this goes back to the string's start, then
            ' forward by the run offset. The offset arithmetic is the same as in the lowering
            ' routine.
            tc.Select(tc.Selection.Start - textCode.Length + Position(i), Len(i))
            TextteilHochgesetzt(tc)
            tc.Select(tc.Selection.Start + tc.Selection.Length - Position(i) - Len(i) + textCode.Length, 0)
            TextteilNormalgesetzt(tc)
        Next i
    End Sub

#End Region

End Class

' Wraps TX Text Control calls for tables, images and headers/footers, and turns tagged formula
' text into plain text. Layout helpers convert millimetre inputs with MilimeterToTwip;
' header/footer helpers act on the current Selection, so callers place or select first and format
' afterwards. Each tag routine finds the first opening tag, pairs it with the first closing tag,
' rebuilds the string without the tags and searches again. The TIEF, HOCH and WURZEL routines
' record each piece's start and length in caller-sized arrays, and the combined routines shift
' those starts by 13 per removed tag pair. VAR values come from the shared OutputVariables
' dictionary; TXTID and formula lookups need CurDBConnect and Sprache set.
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports MyDBCom.DBCommands

Public Class TextControlAllgemeineRoutinenOberklasse
    ''' <summary>
    ''' Per-instance database commands object behind the CurDBConnect property.
    ''' TextElementeSuchenUndErsetzen and get_FormulaCodeFromDB read it, so it must be assigned
    ''' before either runs.
    ''' </summary>
    Dim _CurDBConnect As MyDBCom.DBCommands
    ''' <summary>
    ''' Shared by every instance of the class: one dictionary holds the values that VAR tags are
    ''' replaced with. Assigning OutputVariables from any caller replaces it for all of them.
    ''' </summary>
    Private Shared _outputVariables As Specialized.StringDictionary



    ''' <summary>
    ''' Multiplier that ZellenRaender applies to each of the four border values, so a caller's 2
    ''' becomes a border width of 20.
    ''' </summary>
    Private Shared raenderFactor As Integer = 10
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TabellenZeilenMinimaleHoehe(minHoeheMilimeter As Single, row As Integer, ByRef curTable As TXTextControl.Table)
        ' The millimetre value goes through MilimeterToTwip before it is written, so callers never
        ' pass table units directly.
        Dim minHoehe As Integer = MilimeterToTwip(minHoeheMilimeter)

        curTable.Rows.GetItem(row).MinimumHeight = minHoehe
        ' Besides the minimum height, the row's bottom text distance is set to zero, so the row's
        ' height is governed by the minimum height with no bottom padding added.
        curTable.Rows.GetItem(row).CellFormat.BottomTextDistance = 0

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub SpaltenbreiteSetzen(breiteMilimeter As Single, col As Integer, ByRef curTable As TXTextControl.Table)
        ' Width is given in millimetres and converted the same way as the row height in
        ' TabellenZeilenMinimaleHoehe.
        curTable.Columns.GetItem(col).Width = MilimeterToTwip(breiteMilimeter)

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TabelleSelektieren(ByRef curTable As TXTextControl.Table)

        curTable.Select()

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TabellenZeileSelektieren(row As Integer, ByRef curTable As TXTextControl.Table)
        Call curTable.Rows.GetItem(row).Select()

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TabellenZelleSelektieren(row As Integer, col As Integer, ByRef curTable As TXTextControl.Table)

        ' Cells are addressed as (row, column), the same order the loops in setTextAbstandInZellen
        ' use.
        curTable.Cells.GetItem(row, col).Select()

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TabellenRaender(top As Integer, bottom As Integer, left As Integer, right As Integer, ByRef curTable As TXTextControl.Table)

        ' Applies the same four border values to every cell of the table by delegating each cell
        ' to ZellenRaender.
        For Each d As TXTextControl.TableCell In curTable.Cells
            ZellenRaender(top, bottom, left, right, d)
        Next

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub ZeilenRaender(top As Integer, bottom As Integer, left As Integer, right As Integer, row As Integer, ByRef curTable As TXTextControl.Table)

        For Each d As TXTextControl.TableCell In curTable.Cells
            ' Walks every cell in the table and keeps only those in the requested row, so the cost
            ' grows with the whole table, not with the row length.
            If d.Row = row Then
                ZellenRaender(top, bottom, left, right, d)
            End If
        Next

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub SpaltenRaender(top As Integer, bottom As Integer, left As Integer, right As Integer, col As Integer, ByRef curTable As TXTextControl.Table)

        For Each d As TXTextControl.TableCell In curTable.Cells
            ' Same filtering as ZeilenRaender, but on the cell's column index.
            If d.Column = col Then
                ZellenRaender(top, bottom, left, right, d)
            End If
        Next

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub ZellenRaender(top As Integer, bottom As Integer, left As Integer, right As Integer, ByRef curCell As TXTextControl.TableCell)

        ' Each side is scaled by raenderFactor; for example top = 1, bottom = 3 gives
        ' TopBorderWidth 10 and BottomBorderWidth 30. Passing 0 for a side sets that border width
        ' to 0.
        curCell.CellFormat.TopBorderWidth = raenderFactor * top
        curCell.CellFormat.BottomBorderWidth = raenderFactor * bottom
        curCell.CellFormat.LeftBorderWidth = raenderFactor * left
        curCell.CellFormat.RightBorderWidth = raenderFactor * right

    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Sub VerticalAlignment(vertAlignment As TXTextControl.VerticalAlignment, ByRef curCell As TXTextControl.TableCell)

        ' Only the vertical alignment of this one cell changes; other cell format values stay as
        ' they are.
        curCell.CellFormat.VerticalAlignment = vertAlignment
        '
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Sub BildSkalieren(scalFaktor As Double, ByRef img As TXTextControl.Image)
        '
        Call BildHorizontalSkalieren(scalFaktor, img)
        ' Both axes are multiplied by the same factor. Because each call multiplies the current
        ' scaling, two calls with 0.5 leave a quarter of the starting value, e.g. 100 becomes 50
        ' and then 25.
        Call BildVerticalSkalieren(scalFaktor, img)
        '
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Sub BildHorizontalSkalieren(scalFaktor As Double, ByRef img As TXTextControl.Image)
        '
        img.HorizontalScaling = img.HorizontalScaling * scalFaktor
        '
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Sub BildVerticalSkalieren(scalFaktor As Double, ByRef img As TXTextControl.Image)
        '
        img.VerticalScaling = img.VerticalScaling * scalFaktor
        '
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Sub BildNameSetzen(name As String, ByRef img As TXTextControl.Image)
        '
        img.FileName = name
        '
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Sub NurTextInTabellenZelleEinfuegen(text As String, row As Integer, col As Integer, ByRef curTable As TXTextControl.Table)

        ' Replaces the whole text of the cell with the given string; any formatting is left to the
        ' caller.
        curTable.Cells.GetItem(row, col).Text = text

    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Function SymbolZurueckgeben(text As String) As String
        ' Returns the mapped character for a symbol key, or an empty string when ErsetzeSymbol
        ' knows no mapping for it.
        SymbolZurueckgeben = ErsetzeSymbol(text)
    End Function
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Sub SymbolInTabellenZelleEinfuegen(text As String, row As Integer, col As Integer, ByRef curTable As TXTextControl.Table)
        ' Maps the key to its symbol first, then writes it as the cell's whole text; an unknown
        ' key leaves the cell empty.
        Dim newText As String
        '    
        newText = ErsetzeSymbol(text)
        '    
        Call NurTextInTabellenZelleEinfuegen(newText, row, col, curTable)
        '    
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Function getTabellenMinimaleHoehe(curTable As TXTextControl.Table) As Integer
        Dim row As Integer
        ' The running total starts at 0, so a table without rows gives 0.
        getTabellenMinimaleHoehe = 0

        ' Rows are addressed from 1 to Count here, matching the row numbers the other table
        ' helpers receive.
        For row = 1 To curTable.Rows.Count
            ' Adds each row's MinimumHeight as stored in the table, i.e. already converted values,
            ' not millimetres.
            getTabellenMinimaleHoehe = getTabellenMinimaleHoehe + curTable.Rows.GetItem(row).MinimumHeight
        Next

    End Function
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Function getTabellenMinimaleHoehe(rows As Integer, minHoehe As Integer) As Integer

        ' Multiplies before converting: 3 rows with 5 mm each give MilimeterToTwip(15). Both
        ' inputs are whole millimetres.
        getTabellenMinimaleHoehe = MilimeterToTwip(rows * minHoehe)

    End Function
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Sub setTextAbstandInZellen(curTable As TXTextControl.Table, textAbstand As Integer)
        Dim row As Integer
        Dim col As Integer

        ' One converted distance is used for every cell; only left and right text distances are
        ' set, top and bottom keep their values.
        Dim abstand As Integer = MilimeterToTwip(textAbstand)

        For row = 1 To curTable.Rows.Count
            For col = 1 To curTable.Columns.Count
                ' Loops over every row and column index, so it assumes a regular grid where each
                ' (row, col) pair exists.
                curTable.Cells.GetItem(row, col).CellFormat.LeftTextDistance = abstand
                curTable.Cells.GetItem(row, col).CellFormat.RightTextDistance = abstand
            Next
        Next

    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Public Shared Function getBildHoehe(img As TXTextControl.Image) As Integer

        ' Returns the image's current height as reported by its Size, after any scaling applied
        ' through BildSkalieren.
        getBildHoehe = img.Size.Height

    End Function
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub KopfFussDistance(distanceMillimeter As Integer, ByRef kopfOrfuss As TXTextControl.HeaderFooter)

        ' Millimetres are converted before being stored as the header/footer distance.
        Dim distance As Integer = MilimeterToTwip(distanceMillimeter)

        kopfOrfuss.Distance = distance

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub GridLinesEinAus(eingeschaltet As Boolean, ByRef kopfOrfuss As TXTextControl.HeaderFooter)

        ' The switch is set on the header/footer's table collection, so it affects the grid lines
        ' of the tables in that header or footer.
        kopfOrfuss.Tables.GridLines = eingeschaltet

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub Zeilenumbruch(ByRef kopfOrfuss As TXTextControl.HeaderFooter)

        ' Writes a carriage return plus line feed into the current selection, replacing whatever
        ' the selection covers.
        kopfOrfuss.Selection.Text = Chr(13) + Chr(10)

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub AbstandZwischenZeilen(lineSpacing As Integer, ByRef kopfOrfuss As TXTextControl.HeaderFooter)
        '
        Dim absLineSpacing As Integer
        ' A fresh ParagraphFormat is built holding only the line spacing, then assigned to the
        ' selection.
        Dim paraFormat As New TXTextControl.ParagraphFormat()

        ' The spacing is given in points and converted with PointToTwip before use.
        absLineSpacing = PointToTwip(lineSpacing)
        paraFormat.AbsoluteLineSpacing = absLineSpacing
        ' Assigning the whole object applies it to the paragraphs touched by the current
        ' selection.
        kopfOrfuss.Selection.ParagraphFormat = paraFormat
        '
    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub ParagraphHorizontalAlignment(alignment As TXTextControl.HorizontalAlignment, ByRef kopfOrfuss As TXTextControl.HeaderFooter)
        '
        kopfOrfuss.Selection.ParagraphFormat.Alignment = alignment
        '
    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TextFett(bold As Boolean, ByRef kopfOrFuss As TXTextControl.HeaderFooter)

        ' Like the other font helpers, this applies to the current selection, so text inserted
        ' afterwards at that point carries the setting.
        kopfOrFuss.Selection.Bold = bold

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub Schriftgroesse(size As Integer, ByRef kopfOrFuss As TXTextControl.HeaderFooter)

        ' Size is passed straight to the selection's FontSize without any conversion.
        kopfOrFuss.Selection.FontSize = size

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub Schriftname(name As String, ByRef kopfOrFuss As TXTextControl.HeaderFooter)

        ' The font name is passed as given to the selection.
        kopfOrFuss.Selection.FontName = name

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TextteilTiefgesetzt(ByRef kopfOrfuss As TXTextControl.HeaderFooter)
        '
        kopfOrfuss.Selection.Baseline = -70
        ' Lowers the baseline by 70 and sets the font size to 150; TextteilNormalgesetzt resets
        ' both, so callers pair the two around the lowered text.
        kopfOrfuss.Selection.FontSize = 150
        '
    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TextteilHochgesetzt(ByRef kopfOrfuss As TXTextControl.HeaderFooter)
        '
        kopfOrfuss.Selection.Baseline = 70
        ' Mirror of TextteilTiefgesetzt with a positive baseline of 70 and the same font size of
        ' 150.
        kopfOrfuss.Selection.FontSize = 150
        '
    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TextteilNormalgesetzt(ByRef kopfOrfuss As TXTextControl.HeaderFooter)
        '
        kopfOrfuss.Selection.Baseline = 0
        ' Resets the baseline to 0 and the font size to 200, the values the raised and lowered
        ' variants move away from.
        kopfOrfuss.Selection.FontSize = 200
        '
    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Function TabelleInKopfOderFussEinfuegen(rows As Integer, cols As Integer, tabID As Integer, ByRef kopfOrfuss As TXTextControl.HeaderFooter) As TXTextControl.Table
        '
        kopfOrfuss.Tables.Add(rows, cols, tabID)
        ' The table is added under the caller's ID and then fetched back by that same ID, so the
        ' ID must not already be used by another table in this header or footer.
        TabelleInKopfOderFussEinfuegen = kopfOrfuss.Tables.GetItem(tabID)
        tabID = tabID + 1
        '
    End Function
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub TabellenZellenEinrichtungInKopfFuss(ByRef alignment As TXTextControl.HorizontalAlignment, ByRef curCell As TXTextControl.TableCell, ByRef kopfOrfuss As TXTextControl.HeaderFooter)
        '
        Dim paraFormat As New TXTextControl.ParagraphFormat

        paraFormat.Alignment = alignment
        ' The cell is selected first so that the paragraph format assigned next lands on that
        ' cell's content; reversing the two steps would format the previous selection instead.
        curCell.Select()
        kopfOrfuss.Selection.ParagraphFormat = paraFormat
        '
    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub SeitenNumerierung(start As Integer, ByRef kopfOrfuss As TXTextControl.HeaderFooter)
        '
        Dim numbField As TXTextControl.PageNumberField

        ' The field starts counting at start; the number format is passed as the enum value 3.
        numbField = New TXTextControl.PageNumberField(start, CType(3, TXTextControl.NumberFormat))
        ' The field is made non-editable before it is added.
        numbField.Editable = False

        ' The field is added to the page number fields collection of the given header or footer.
        kopfOrfuss.PageNumberFields.Add(numbField)

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub NurTextEinfuegen(text As String, ByRef KopfOrFuss As TXTextControl.HeaderFooter)
        '
        KopfOrFuss.Selection.Text = text
    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub SymbolEinfügen(text As String, ByRef KopfOrFuss As TXTextControl.HeaderFooter)

        Dim symbol As String = ""

        ' Only the key "punkt" maps to a character here; any other key inserts an empty string.
        ' ErsetzeSymbol covers a wider set of keys.
        If text.Equals("punkt") Then symbol = "·"
        Call NurTextEinfuegen(symbol, KopfOrFuss)

    End Sub
    '
    '{##########################################################################}
    '{##########################################################################}
    Public Shared Sub BildInKopfFussEinfuegen(img As TXTextControl.Image, alignment As TXTextControl.HorizontalAlignment, ByRef kopfOrfuss As TXTextControl.HeaderFooter)
        '
        kopfOrfuss.Images.Add(img, alignment, -1, CType(3, TXTextControl.ImageInsertionMode))
        '
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Protected Shared Function ErsetzeSymbol(text As String) As String

        ' Starts empty so that an unmatched key returns an empty string.
        Dim symbol As String = ""

        ' Keys are compared with exact, case-sensitive String.Equals, so "d" and "D" map to
        ' different characters. No two checks share a key, so at most one assignment fires.
        If text.Equals("kleinerals") Then symbol = "<"
        If text.Equals("grosserals") Then symbol = ">"
        If text.Equals("kleinergleich") Then symbol = "≤"
        If text.Equals("grossergleich") Then symbol = "≥"
        ' These single-character keys map to the same results as "kleinergleich" and
        ' "grossergleich" above.
        If text.Equals("£") Then symbol = "≤"
        If text.Equals("³") Then symbol = "≥"
        If text.Equals("grad") Then symbol = "°"

        If text.Equals("multip") Then symbol = "∙"
        If text.Equals("punkt") Then symbol = "·"

        If text.Equals("a") Then symbol = "α"
        If text.Equals("b") Then symbol = "β"

        If text.Equals("g") Then symbol = "γ"
        ' Both "g" and "c" yield the same character.
        If text.Equals("c") Then symbol = "γ"

        If text.Equals("d") Then symbol = "δ"
        If text.Equals("e") Then symbol = "ε"
        If text.Equals("k") Then symbol = "κ"

        If text.Equals("m") Then symbol = "μ"

        If text.Equals("p") Then symbol = "π"
        If text.Equals("r") Then symbol = "ρ"
        If text.Equals("s") Then symbol = "σ"
        If text.Equals("t") Then symbol = "τ"
        If text.Equals("y") Then symbol = "ψ"

        If text.Equals("D") Then symbol = "Δ"
        If text.Equals("S") Then symbol = "Σ"

        ErsetzeSymbol = symbol
    End Function
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Protected Shared Function FindenSymbolPosition(textCode As String) As Integer

        ' Returns the index of the first "[SYM]" or -1 when none is left; the loop in
        ' SymbolSuchenUndErsetzen stops on -1.
        FindenSymbolPosition = textCode.IndexOf("[SYM]")

    End Function

    '
    '#########################################################################################
    '#########################################################################################
    Protected Shared Sub SymbolSuchenUndErsetzen(ByRef textCode As String)
        ' Replaces each [SYM]key[/SYM] in the string with the character from ErsetzeSymbol. The
        ' first opening tag is paired with the first closing tag in the text, so the tags must not
        ' nest and every opening tag needs a closing tag after it.
        Dim Arg1Start As Integer
        Dim Arg1 As String
        '
        Dim StartVarParenthesis As Integer
        '    
        StartVarParenthesis = FindenSymbolPosition(textCode)
        '    
        Do While StartVarParenthesis <= textCode.Length - 5 And Not StartVarParenthesis = -1
            '        
            Dim Berechnungstextanfang As String = textCode.Substring(0, StartVarParenthesis)

            ' Example: in "x[SYM]a[/SYM]y" the opening tag is at 1 and the closing tag at 7, so
            ' the key is Substring(6, 1) = "a".
            Arg1Start = textCode.IndexOf("[/SYM]")
            Arg1 = textCode.Substring(StartVarParenthesis + 5, Arg1Start - StartVarParenthesis - 5)

            Dim Neu As String = ErsetzeSymbol(Arg1)
            ' The tail starts after the 6-character closing tag; in the example this is "y", so
            ' the rebuilt text is "xαy".
            Dim Berechnungstextende As String = textCode.Substring(Arg1Start + 6, textCode.Length - Arg1Start - 6)

            textCode = Berechnungstextanfang + Neu + Berechnungstextende

            ' The search restarts on the rebuilt string, so positions always refer to the text
            ' with earlier tags already removed.
            StartVarParenthesis = FindenSymbolPosition(textCode)
        Loop
        '    
    End Sub
    '
    '{#########################################################################################}
    '{#########################################################################################}
    Protected Shared Function FindenTiefPosition(textCode As String) As Integer

        FindenTiefPosition = textCode.IndexOf("[TIEF]")

    End Function
    '
    '{#########################################################################################}
    '{#########################################################################################}
    Protected Shared Function TiefSuchenUndErsetzen(ByRef textCode As String, ByRef a() As Integer, ByRef Len() As Integer) As Integer
        '
        Dim Arg1Ende As Integer
        ' Strips each [TIEF]...[/TIEF] pair, keeping the content, and records its start and length
        ' in a() and Len(). The caller must size both arrays for at least as many pairs as the
        ' text holds; the return value is the count.
        Dim Arg1 As String
        Dim StartVarParenthesis As Integer
        Dim TiefZaehler As Integer = 0
        Dim TextVor As String
        Dim TextNach As String
        '    
        StartVarParenthesis = FindenTiefPosition(textCode)
        '    
        Do While StartVarParenthesis <= textCode.Length - 6 And Not StartVarParenthesis = -1
            '
            Arg1Ende = textCode.IndexOf("[/TIEF]")
            '
            Arg1 = textCode.Substring(StartVarParenthesis + 6, Arg1Ende - StartVarParenthesis - 6)

            ' Example: "H[TIEF]2[/TIEF]O" has the tag at 1 and the closing tag at 8; the content
            ' is "2", TextVor is "H" and TextNach is "O".
            TextVor = textCode.Substring(0, StartVarParenthesis)
            TextNach = textCode.Substring(Arg1Ende + 7, textCode.Length - Arg1Ende - 7)

            textCode = TextVor + Arg1 + TextNach

            ' For the example, Len(0) = 1 and a(0) = 1, the index of "2" in the rebuilt "H2O".
            ' Starts are valid in the text with all earlier TIEF tags removed.
            Len(TiefZaehler) = Arg1.Length
            a(TiefZaehler) = StartVarParenthesis
            TiefZaehler = TiefZaehler + 1

            StartVarParenthesis = FindenTiefPosition(textCode)
        Loop

        ' Returns the number of pairs removed, which is also how many entries of a() and Len()
        ' were filled from index 0.
        TiefSuchenUndErsetzen = TiefZaehler
        '    
    End Function
    '
    '{#########################################################################################}
    '{#########################################################################################}
    Protected Shared Function FindenHochPosition(textCode As String) As Integer

        FindenHochPosition = textCode.IndexOf("[HOCH]")

    End Function
    '
    '
    '#########################################################################################
    '#########################################################################################
    Protected Shared Function HochSuchenUndErsetzen(ByRef textCode As String, ByRef a() As Integer, ByRef Len() As Integer) As Integer
        '
        Dim Arg1Ende As Integer
        ' Same procedure as TiefSuchenUndErsetzen but for [HOCH]...[/HOCH]; both tags have the
        ' same lengths as their TIEF counterparts, so the offsets 6 and 7 match.
        Dim Arg1 As String
        Dim StartVarParenthesis As Integer
        Dim TextVor As String
        Dim TextNach As String
        Dim HochZaehler As Integer = 0
        '    
        StartVarParenthesis = FindenHochPosition(textCode)
        '    
        Do While StartVarParenthesis <= textCode.Length - 6 And Not StartVarParenthesis = -1
            '
            Arg1Ende = textCode.IndexOf("[/HOCH]")
            Arg1 = textCode.Substring(StartVarParenthesis + 6, Arg1Ende - StartVarParenthesis - 6)
            '
            Arg1 = textCode.Substring(StartVarParenthesis + 6, Arg1Ende - StartVarParenthesis - 6)
            '
            TextVor = textCode.Substring(0, StartVarParenthesis)
            '
            TextNach = textCode.Substring(Arg1Ende + 7, textCode.Length - Arg1Ende - 7)
            textCode = TextVor + Arg1 + TextNach
            '
            Len(HochZaehler) = Arg1.Length
            a(HochZaehler) = StartVarParenthesis
            HochZaehler = HochZaehler + 1
            '
            StartVarParenthesis = FindenHochPosition(textCode)
        Loop
        '
        HochSuchenUndErsetzen = HochZaehler
        '    
    End Function
    '
    '#########################################################################################
    '#########################################################################################
    Protected Shared Function TiefUndHochSuchenUndErsetzen(ByRef textCode As String, ByRef aTief() As Integer, ByRef LenTief() As Integer, ByRef aHoch() As Integer, ByRef LenHoch() As Integer) As Integer()
        '
        Dim TiefUndHochZaehler(2) As Integer

        ' Index 0 collects the TIEF count and index 1 the HOCH count; index 2 stays 0.
        TiefUndHochZaehler(0) = 0
        TiefUndHochZaehler(1) = 0
        Dim Start, Ende, StartTief As Integer
        Dim Tiefstr, VorTiefstr, NachTiefstr As String
        Dim Anzahl, CaTmm As Integer
        Dim mml() As Integer
        '
        Dim CaT() As Integer
        '
        Start = textCode.Length
        ' The scratch arrays get one slot more than the text length, enough for one entry per
        ' character since each tag pair takes many characters.
        ReDim CaT(Start)
        ReDim mml(Start)
        NachTiefstr = ""
        StartTief = FindenTiefPosition(textCode)
        '    
        Do While StartTief <= textCode.Length - 6 And Not StartTief = -1
            '        
            Ende = textCode.IndexOf("[/TIEF]")
            '        
            Tiefstr = textCode.Substring(StartTief + 6, Ende - StartTief - 6)
            VorTiefstr = textCode.Substring(0, StartTief)
            ' Start holds the current text length; it is refreshed at the end of each pass so this
            ' tail length stays correct after the text shrinks.
            NachTiefstr = textCode.Substring(Ende + 7, Start - Ende - 7)
            '       
            Anzahl = HochSuchenUndErsetzen(VorTiefstr, CaT, mml)
            '        
            For CaTmm = 0 To Anzahl - 1
                aHoch(TiefUndHochZaehler(1) + CaTmm) = CaT(CaTmm)
                LenHoch(TiefUndHochZaehler(1) + CaTmm) = mml(CaTmm)
            Next
            TiefUndHochZaehler(1) = TiefUndHochZaehler(1) + Anzahl
            '        
            textCode = VorTiefstr + Tiefstr + NachTiefstr
            LenTief(TiefUndHochZaehler(0)) = Tiefstr.Length
            ' Each removed HOCH pair shortens the prefix by 13 characters (6 + 7). Example:
            ' "x[HOCH]2[/HOCH]y[TIEF]i[/TIEF]" has the TIEF tag at 16; one HOCH pair gives 16 - 13
            ' = 3, the index of "i" in "x2yi".
            aTief(TiefUndHochZaehler(0)) = StartTief - (Anzahl * 13)
            TiefUndHochZaehler(0) = TiefUndHochZaehler(0) + 1
            '    
            Start = textCode.Length
            ' The next TIEF tag is searched in the rebuilt text, in which the earlier prefix no
            ' longer holds HOCH tags.
            StartTief = FindenTiefPosition(textCode)
        Loop

        '
        Anzahl = HochSuchenUndErsetzen(textCode, CaT, mml)
        ' HOCH pairs after the last TIEF tag are handled by this closing pass, so no HOCH tag
        ' remains in the returned text.
        For CaTmm = 0 To Anzahl - 1
            aHoch(TiefUndHochZaehler(1) + CaTmm) = CaT(CaTmm)
            LenHoch(TiefUndHochZaehler(1) + CaTmm) = mml(CaTmm)
        Next
        TiefUndHochZaehler(1) = TiefUndHochZaehler(1) + Anzahl
        '
        TiefUndHochSuchenUndErsetzen = TiefUndHochZaehler
        ''    
    End Function
    '
    '######################################################################################
    '######################################################################################
    Protected Sub VarUndTextElementeSuchenUndErsetzen(ByRef textCode As String)
        '
        Dim Arg1Start As Integer
        ' Instance method because it ends up using CurDBConnect: after each [VAR] replacement it
        ' also resolves [TXTID] tags across the whole text, so a variable's value may itself
        ' contain text IDs.
        Dim StartVarParenthesis As Integer
        Dim Berechnungstextende As String
        Dim textLength As Integer
        '    
        textLength = textCode.Length
        ' textLength is refreshed after every replacement, so the loop bound follows the shrinking
        ' or growing text.
        StartVarParenthesis = FindenVariablenPosition(textCode)
        '    
        Do While StartVarParenthesis <= textLength - 5 And Not StartVarParenthesis = -1
            '
            Dim variablenName, Neu As String

            Dim Berechnungstextanfang As String = textCode.Substring(0, StartVarParenthesis)

            Arg1Start = textCode.IndexOf("[/VAR]")
            variablenName = textCode.Substring(StartVarParenthesis + 5, Arg1Start - StartVarParenthesis - 5)
            ' The name between the 5-character [VAR] and the 6-character [/VAR] is looked up in
            ' OutputVariables.
            Neu = VariableValueForOutput(variablenName)
            Berechnungstextende = textCode.Substring(Arg1Start + 6, textCode.Length - Arg1Start - 6)

            textCode = Berechnungstextanfang + Neu + Berechnungstextende

            ' Runs the text ID pass before the next VAR search, so TXTID tags introduced by this
            ' value are resolved before any later variable is replaced.
            TextElementeSuchenUndErsetzen(textCode)
            textLength = textCode.Length
            StartVarParenthesis = FindenVariablenPosition(textCode)
        Loop
        '    
    End Sub


    '
    '{###########################################################################################}
    '{###########################################################################################}
    Protected Shared Function FindenVariablenPosition(textCode As String) As Integer

        ' Returns -1 when no "[VAR]" is left, which ends both VAR loops.
        FindenVariablenPosition = textCode.IndexOf("[VAR]")

    End Function
    '
    '#######################################################################################
    '#######################################################################################
    Protected Shared Sub VariablenSuchenUndErsetzen(ByRef textCode As String)
        '
        Dim Arg1Start As Integer
        ' Shared variant that replaces only VAR tags and leaves TXTID tags untouched, so it needs
        ' no database connection.
        Dim variablenName As String
        Dim StartVarParenthesis As Integer
        Dim Berechnungstextanfang As String
        Dim Berechnungstextende As String
        Dim Neu As String
        '
        StartVarParenthesis = FindenVariablenPosition(textCode)
        '    
        Do While StartVarParenthesis <= textCode.Length - 5 And Not StartVarParenthesis = -1
            '
            Berechnungstextanfang = textCode.Substring(0, StartVarParenthesis)

            Arg1Start = textCode.IndexOf("[/VAR]")
            variablenName = textCode.Substring(StartVarParenthesis + 5, Arg1Start - StartVarParenthesis - 5)
            ' If the dictionary has no such key, the lookup yields Nothing, which the string
            ' concatenation below treats as empty, so the tag vanishes without replacement text.
            Neu = VariableValueForOutput(variablenName)
            Berechnungstextende = textCode.Substring(Arg1Start + 6, textCode.Length - Arg1Start - 6)

            textCode = Berechnungstextanfang + Neu + Berechnungstextende

            StartVarParenthesis = FindenVariablenPosition(textCode)
        Loop
        '    
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################} 
    Protected Shared Function FindenTextElementPosition(textCode As String) As Integer

        ' Returns the index of the first "[TXTID]" (7 characters) or -1.
        FindenTextElementPosition = textCode.IndexOf("[TXTID]")

    End Function
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Protected Sub TextElementeSuchenUndErsetzen(ByRef textCode As String)
        '    
        Dim Arg1Start As Integer
        ' Replaces each [TXTID]id[/TXTID] with the text that CurDBConnect returns for that ID in
        ' the language Sprache.LandesKennungOutput; both CurDBConnect and Sprache must be set
        ' before it is called.
        Dim StartVarParenthesis As Integer
        Dim Berechnungstextanfang, Berechnungstextende As String
        Dim Neu As String
        '
        Dim textLength As String = ""
        '    
        textLength = textCode.Length
        StartVarParenthesis = FindenTextElementPosition(textCode)
        '
        Do While StartVarParenthesis <= CDbl(textLength) - 7 And Not StartVarParenthesis = -1
            '
            Berechnungstextanfang = textCode.Substring(0, StartVarParenthesis)
            '
            Arg1Start = textCode.IndexOf("[/TXTID]")
            ' The ID is the text between the 7-character opening and the 8-character closing tag,
            ' passed to the database as a string.
            Neu = CurDBConnect.get_TextByTextID(textCode.Substring(StartVarParenthesis + 7, Arg1Start - StartVarParenthesis - 7), Sprache.LandesKennungOutput)
            Berechnungstextende = textCode.Substring(Arg1Start + 8, textCode.Length - Arg1Start - 8)
            '
            textCode = Berechnungstextanfang + Neu + Berechnungstextende
            '
            textLength = textCode.Length
            StartVarParenthesis = FindenTextElementPosition(textCode)
            '
        Loop
        '    
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}    
    Protected Shared Function FindenKlamPosition(textCode As String) As Integer

        ' Returns -1 when no "[KLAM]" is present.
        FindenKlamPosition = textCode.IndexOf("[KLAM]")

    End Function
    '
    '#####################################################################################################################
    '#####################################################################################################################
    Protected Shared Sub KlamSuchenUndErsetzen(ByRef textCode As String)
        '
        textCode = textCode.Replace("[KLAM]", "(")
        ' Replace swaps every opening and closing tag in one step with no loop, so nesting or an
        ' unpaired tag needs no special handling here.
        textCode = textCode.Replace("[/KLAM]", ")")
        '    
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Protected Shared Function FindenBruchPosition(textCode As String) As Integer

        ' Returns the index of the first "[BRUCH]" (7 characters) or -1.
        FindenBruchPosition = textCode.IndexOf("[BRUCH]")

    End Function
    '#######################################################################################################################
    '#######################################################################################################################
    Protected Shared Sub BruchSuchenUndErsetzen(ByRef textCode As String)
        '
        Dim Arg1Ende As Integer
        ' Turns each [BRUCH]...[/BRUCH] into a parenthesised division by passing its content to
        ' NennerSuchenUndErsetzen. As with the other tags, the first closing tag is paired with
        ' the first opening tag.
        Dim Arg1 As String
        Dim StartVarParenthesis As Integer
        Dim Berechnungstextanfang As String
        Dim Berechnungstextende As String

        StartVarParenthesis = FindenBruchPosition(textCode)
        '    
        Do While StartVarParenthesis <= textCode.Length - 7 And Not StartVarParenthesis = -1
            '
            Berechnungstextanfang = textCode.Substring(0, StartVarParenthesis)
            '
            Arg1Ende = textCode.IndexOf("[/BRUCH]")
            Arg1 = textCode.Substring(StartVarParenthesis + 7, Arg1Ende - StartVarParenthesis - 7)
            NennerSuchenUndErsetzen(Arg1)
            '
            Berechnungstextende = textCode.Substring(Arg1Ende + 8, textCode.Length - Arg1Ende - 8)
            ' Example: "y=[BRUCH]a[NENNER]b[/BRUCH]" becomes "y=(a) / (b)".
            textCode = Berechnungstextanfang + Arg1 + Berechnungstextende

            StartVarParenthesis = FindenBruchPosition(textCode)
        Loop
        '    
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Protected Shared Function FindenNennerPosition(textCode As String) As Integer

        FindenNennerPosition = textCode.IndexOf("[NENNER]")

    End Function
    '###############################################################################################################################
    '###############################################################################################################################
    Protected Shared Sub NennerSuchenUndErsetzen(ByRef BruchText As String)
        '
        Dim Arg1 As String
        ' Splits a fraction's content at the first [NENNER] (8 characters) into numerator and
        ' denominator. Without that tag the content is left unchanged.
        Dim Anfangstext As String
        Dim StartVarParenthesis As Integer
        '    
        StartVarParenthesis = FindenNennerPosition(BruchText)
        '
        If StartVarParenthesis = -1 Then Exit Sub
        '    
        Anfangstext = BruchText.Substring(0, StartVarParenthesis)
        Arg1 = BruchText.Substring(StartVarParenthesis + 8, BruchText.Length - StartVarParenthesis - 8)
        ' Example: "a+1[NENNER]2" gives "(a+1) / (2)"; everything after the first tag, including
        ' any further [NENNER], ends up in the denominator.
        BruchText = "(" + Anfangstext + ") / (" + Arg1 + ")"
        '    
    End Sub
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Protected Shared Function FindenWurzelPosition(textCode As String) As Integer

        ' Returns the index of the first "[WURZEL]" (8 characters) or -1.
        FindenWurzelPosition = textCode.IndexOf("[WURZEL]")

    End Function
    '#####################################################################################################################
    '#####################################################################################################################
    Protected Shared Function WurzelSuchenUndErsetzen(ByRef textCode As String, ByRef a() As Integer, ByRef Len() As Integer) As Integer
        '
        Dim Arg1Ende As Integer
        ' Removes each [WURZEL]...[/WURZEL] pair, rewriting its content through
        ' WurzelPotenzSuchenUndErsetzen, and records where the trailing "1/n" of each result sits.
        ' Returns the number of roots; a() and Len() must hold that many entries.
        Dim Arg1 As String
        Dim StartVarParenthesis As Integer
        Dim Berechnungstextanfang As String
        Dim Berechnungstextende As String
        Dim WurzelZaehler As Integer = 0
        '    
        StartVarParenthesis = FindenWurzelPosition(textCode)
        '
        Do While StartVarParenthesis <= textCode.Length - 8 And Not StartVarParenthesis = -1
            '
            Arg1Ende = textCode.IndexOf("[/WURZEL]")
            Berechnungstextanfang = textCode.Substring(0, StartVarParenthesis)
            Arg1 = textCode.Substring(StartVarParenthesis + 8, Arg1Ende - StartVarParenthesis - 8)

            ' The content is rewritten before the text is rebuilt, so the recorded position refers
            ' to the rewritten form.
            WurzelPotenzSuchenUndErsetzen(Arg1)
            Berechnungstextende = textCode.Substring(Arg1Ende + 9, textCode.Length - Arg1Ende - 9)
            textCode = Berechnungstextanfang + Arg1 + Berechnungstextende
            '
            a(WurzelZaehler) = Berechnungstextanfang.Length + Arg1.Length - 3
            Len(WurzelZaehler) = 3
            WurzelZaehler = WurzelZaehler + 1
            '
            StartVarParenthesis = FindenWurzelPosition(textCode)
        Loop
        '
        WurzelSuchenUndErsetzen = WurzelZaehler
        '    
    End Function
    '
    '#####################################################################################################################
    '#####################################################################################################################
    Protected Shared Function TiefUndWurzelSuchenUndErsetzen(ByRef textCode As String, ByRef aTief() As Integer, ByRef LenTief() As Integer, ByRef aWurzel() As Integer, ByRef LenWurzel() As Integer) As Integer()
        '
        Dim TiefundWurzelZaehler(2) As Integer
        ' Handles roots and TIEF pairs in one text: each root is rewritten, then TIEF pairs in the
        ' text up to the root's end are removed. Index 0 of the result counts TIEF entries and
        ' index 1 counts roots; index 2 stays 0.
        Dim Arg1 As String
        TiefundWurzelZaehler(0) = 0
        TiefundWurzelZaehler(1) = 0
        Dim Start, Ende, StartTief As Integer
        Dim VorTiefstr, NachTiefstr, Teilstr As String
        Dim Anzahl, CaTmm As Integer
        Dim mml() As Integer
        Dim CaT() As Integer
        Start = textCode.Length
        ' Scratch arrays for the TIEF pass, sized to the starting text length plus one.
        ReDim CaT(Start)
        ReDim mml(Start)
        NachTiefstr = ""
        StartTief = FindenWurzelPosition(textCode)
        '    
        Do While StartTief <= textCode.Length - 8 And Not StartTief = -1
            '
            Ende = textCode.IndexOf("[/WURZEL]")
            '
            Arg1 = textCode.Substring(StartTief + 8, Ende - StartTief - 8)
            VorTiefstr = textCode.Substring(0, StartTief)
            WurzelPotenzSuchenUndErsetzen(Arg1)
            NachTiefstr = textCode.Substring(Ende + 9, textCode.Length - Ende - 9)
            '
            Teilstr = VorTiefstr + Arg1
            ' The prefix and the rewritten root content are joined first so that TIEF pairs inside
            ' the root are stripped along with those in front of it.
            Anzahl = TiefSuchenUndErsetzen(Teilstr, CaT, mml)
            '
            For CaTmm = 0 To Anzahl - 1
                ' The joined string is stripped of its TIEF tags here, so later passes and the
                ' closing call below do not count them again.
                aTief(TiefundWurzelZaehler(0) + CaTmm) = CaT(CaTmm)
                LenTief(TiefundWurzelZaehler(0) + CaTmm) = mml(CaTmm)
            Next
            TiefundWurzelZaehler(0) = TiefundWurzelZaehler(0) + Anzahl
            '
            textCode = Teilstr + NachTiefstr
            LenWurzel(TiefundWurzelZaehler(1)) = 3
            ' Subtracts 13 for each TIEF pair in front, 6 for [TIEF] and 7 for [/TIEF], because
            ' those tags are removed from the rebuilt text. Example: prefix 10, Arg1 8 and one
            ' pair give 10 + 8 - 3 - 13 = 2.
            aWurzel(TiefundWurzelZaehler(1)) = VorTiefstr.Length + Arg1.Length - 3 - (Anzahl * 13)
            TiefundWurzelZaehler(1) = TiefundWurzelZaehler(1) + 1
            '
            StartTief = FindenWurzelPosition(textCode)
        Loop
        '
        Anzahl = TiefSuchenUndErsetzen(textCode, CaT, mml)
        '
        For CaTmm = 0 To Anzahl - 1
            ' TIEF pairs after the last root are collected by this closing pass and appended
            ' behind the ones found inside the loop.
            aTief(TiefundWurzelZaehler(0) + CaTmm) = CaT(CaTmm)
            LenTief(TiefundWurzelZaehler(0) + CaTmm) = mml(CaTmm)
        Next
        TiefundWurzelZaehler(0) = TiefundWurzelZaehler(0) + Anzahl
        '
        TiefUndWurzelSuchenUndErsetzen = TiefundWurzelZaehler
        ''    
    End Function
    '
    '{#########################################################################################}
    '{#########################################################################################}
    Protected Shared Function HochUndWurzelSuchenUndErsetzen(ByRef textCode As String, ByRef aHoch() As Integer, ByRef LenHoch() As Integer, ByRef aWurzel() As Integer, ByRef LenWurzel() As Integer) As Integer()
        '
        Dim HochundWurzelZaehler(2) As Integer
        '
        HochundWurzelZaehler(0) = 0
        ' Same structure as TiefUndWurzelSuchenUndErsetzen with HOCH in place of TIEF: index 0 of
        ' the result counts HOCH entries and index 1 counts roots; index 2 stays 0.
        HochundWurzelZaehler(1) = 0
        Dim Start, Ende, StartWurzel As Integer
        Dim Wurzelstr, VorWurzelstr, NachWurzelstr, Teilstr As String
        Dim Anzahl, CaWurzelmm As Integer
        Dim mml() As Integer
        Dim CaWurzel() As Integer

        Start = textCode.Length
        ReDim CaWurzel(Start)
        ReDim mml(Start)
        NachWurzelstr = ""
        StartWurzel = FindenWurzelPosition(textCode)
        '   
        Do While StartWurzel <= textCode.Length - 8 And Not StartWurzel = -1
            '        
            Ende = textCode.IndexOf("[/WURZEL]")
            '
            Wurzelstr = textCode.Substring(StartWurzel + 8, Ende - StartWurzel - 8)
            VorWurzelstr = textCode.Substring(0, StartWurzel)
            WurzelPotenzSuchenUndErsetzen(Wurzelstr)
            NachWurzelstr = textCode.Substring(Ende + 9, textCode.Length - Ende - 9)
            '      
            Teilstr = VorWurzelstr + Wurzelstr
            ' Strips HOCH pairs from the prefix plus rewritten root content; the positions come
            ' back in CaWurzel and the lengths in mml.
            Anzahl = HochSuchenUndErsetzen(Teilstr, CaWurzel, mml)
            '       
            For CaWurzelmm = 0 To Anzahl - 1
                ' The joined string is stripped of its HOCH tags here, so later passes and the
                ' closing call do not count them again.
                aHoch(HochundWurzelZaehler(0) + CaWurzelmm) = CaWurzel(CaWurzelmm)
                LenHoch(HochundWurzelZaehler(0) + CaWurzelmm) = mml(CaWurzelmm)
            Next
            HochundWurzelZaehler(0) = HochundWurzelZaehler(0) + Anzahl
            '       
            textCode = Teilstr + NachWurzelstr
            LenWurzel(HochundWurzelZaehler(1)) = 3
            ' Subtracts 13 for each HOCH pair in front, 6 for [HOCH] and 7 for [/HOCH], because
            ' those tags are removed from the rebuilt text.
            aWurzel(HochundWurzelZaehler(1)) = VorWurzelstr.Length + Wurzelstr.Length - 3 - (Anzahl * 13)
            HochundWurzelZaehler(1) = HochundWurzelZaehler(1) + 1
            '       
            StartWurzel = FindenWurzelPosition(textCode)
        Loop
        '
        Anzahl = HochSuchenUndErsetzen(textCode, CaWurzel, mml)
        ' HOCH pairs after the last root are added by this closing pass.
        For CaWurzelmm = 0 To Anzahl - 1
            aHoch(HochundWurzelZaehler(0) + CaWurzelmm) = CaWurzel(CaWurzelmm)
            LenHoch(HochundWurzelZaehler(0) + CaWurzelmm) = mml(CaWurzelmm)
        Next
        HochundWurzelZaehler(0) = HochundWurzelZaehler(0) + Anzahl
        '
        HochUndWurzelSuchenUndErsetzen = HochundWurzelZaehler
    End Function
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Protected Shared Function TiefHochUndWurzelSuchenUndErsetzen(ByRef textCode As String, ByRef aTief() As Integer, ByRef LenTief() As Integer, ByRef aHoch() As Integer, ByRef LenHoch() As Integer, ByRef aWurzel() As Integer, ByRef LenWurzel() As Integer) As Integer()

        ' Combines all three: for each root, TiefUndHochSuchenUndErsetzen strips TIEF and HOCH
        ' pairs from the prefix plus rewritten root content. The result holds TIEF count at 0,
        ' HOCH count at 1 and root count at 2; index 3 stays 0.
        Dim TiefUndHochAnzahl(2) As Integer
        ' Four slots (indices 0 to 3) are allocated; only the first three are filled.
        Dim TiefHochundWurzelZaehler(3) As Integer
        '
        TiefHochundWurzelZaehler(0) = 0
        TiefHochundWurzelZaehler(1) = 0
        TiefHochundWurzelZaehler(2) = 0
        Dim Start, Ende, StartWurzel As Integer
        Dim WurzelStr, VorTiefHochstr, NachTiefHochstr, Teilstr As String
        Dim CaWurzelmm As Integer
        Dim mml(), aa(), CaTief() As Integer, CaTiefmm As Integer
        Dim CaWurzel() As Integer

        Start = textCode.Length
        ' CaTief and mml receive TIEF positions and lengths, CaWurzel and aa the HOCH positions
        ' and lengths from each call to TiefUndHochSuchenUndErsetzen.
        ReDim CaTief(Start)
        ReDim mml(Start)
        ReDim CaWurzel(Start)
        ReDim aa(Start)
        NachTiefHochstr = ""
        StartWurzel = FindenWurzelPosition(textCode)
        '    
        Do While StartWurzel <= textCode.Length - 8 And Not StartWurzel = -1
            '
            Ende = textCode.IndexOf("[/WURZEL]")
            '
            WurzelStr = textCode.Substring(StartWurzel + 8, Ende - StartWurzel - 8)
            VorTiefHochstr = textCode.Substring(0, StartWurzel)
            WurzelPotenzSuchenUndErsetzen(WurzelStr)
            NachTiefHochstr = textCode.Substring(Ende + 9, textCode.Length - Ende - 9)
            '
            Teilstr = VorTiefHochstr + WurzelStr
            ' Returns TIEF count at index 0 and HOCH count at index 1; both are used below to
            ' append to the caller's arrays and to shift the root position.
            TiefUndHochAnzahl = TiefUndHochSuchenUndErsetzen(Teilstr, CaTief, mml, CaWurzel, aa)
            '
            For CaTiefmm = 0 To TiefUndHochAnzahl(0) - 1
                ' The joined string is stripped of the TIEF and HOCH tags that were counted, so
                ' later passes and the closing call do not count them again.
                aTief(TiefHochundWurzelZaehler(0) + CaTiefmm) = CaTief(CaTiefmm)
                LenTief(TiefHochundWurzelZaehler(0) + CaTiefmm) = mml(CaTiefmm)
            Next
            For CaWurzelmm = 0 To TiefUndHochAnzahl(1) - 1
                aHoch(TiefHochundWurzelZaehler(1) + CaWurzelmm) = CaWurzel(CaWurzelmm)
                LenHoch(TiefHochundWurzelZaehler(1) + CaWurzelmm) = aa(CaWurzelmm)
            Next
            TiefHochundWurzelZaehler(0) = TiefHochundWurzelZaehler(0) + TiefUndHochAnzahl(0)
            TiefHochundWurzelZaehler(1) = TiefHochundWurzelZaehler(1) + TiefUndHochAnzahl(1)

            textCode = Teilstr + NachTiefHochstr
            LenWurzel(TiefHochundWurzelZaehler(2)) = 3
            ' Subtracts 13 for every TIEF pair and 13 for every HOCH pair in front of the root,
            ' since both tag kinds are still in VorTiefHochstr and WurzelStr.
            aWurzel(TiefHochundWurzelZaehler(2)) = VorTiefHochstr.Length + WurzelStr.Length - 3 - (TiefUndHochAnzahl(0) * 13) - (TiefUndHochAnzahl(1) * 13)
            TiefHochundWurzelZaehler(2) = TiefHochundWurzelZaehler(2) + 1

            StartWurzel = FindenWurzelPosition(textCode)
        Loop
        '
        TiefUndHochAnzahl = TiefUndHochSuchenUndErsetzen(textCode, CaTief, mml, CaWurzel, aa)
        ' After the last root, remaining TIEF and HOCH pairs are stripped in one closing call, and
        ' both kinds are appended behind the entries collected in the loop.
        For CaTiefmm = 0 To TiefUndHochAnzahl(0) - 1
            aTief(TiefHochundWurzelZaehler(0) + CaTiefmm) = CaTief(CaTiefmm)
            LenTief(TiefHochundWurzelZaehler(0) + CaTiefmm) = mml(CaTiefmm)
        Next
        For CaTiefmm = 0 To TiefUndHochAnzahl(1) - 1
            aHoch(TiefHochundWurzelZaehler(1) + CaTiefmm) = CaWurzel(CaTiefmm)
            LenHoch(TiefHochundWurzelZaehler(1) + CaTiefmm) = aa(CaTiefmm)
        Next
        TiefHochundWurzelZaehler(0) = TiefHochundWurzelZaehler(0) + TiefUndHochAnzahl(0)
        TiefHochundWurzelZaehler(1) = TiefHochundWurzelZaehler(1) + TiefUndHochAnzahl(1)
        '    
        TiefHochUndWurzelSuchenUndErsetzen = TiefHochundWurzelZaehler

    End Function
    '
    '{###########################################################################################}
    '{###########################################################################################}
    Protected Shared Sub WurzelPotenzSuchenUndErsetzen(ByRef WurzelText As String)
        '
        Dim ArgPotenz As String
        ' Rewrites root content into "(radicand)1/exponent". The character at index 1 is taken as
        ' the exponent and everything from index 3 on as the radicand, so only a one-character
        ' exponent is read.
        Dim ArgZahl As String
        '
        ArgPotenz = WurzelText.Substring(1, 1)
        ' Needs at least 3 characters; with exactly 3 the radicand is empty, and shorter content
        ' makes Substring throw.
        ArgZahl = WurzelText.Substring(3, WurzelText.Length - 3)
        ' Example: content "a3b27" gives exponent "3" and radicand "27", rewritten as "(27)1/3",
        ' which ends in the three characters the WURZEL routines record.
        WurzelText = "(" + ArgZahl + ")" + "1/" + ArgPotenz
        '    
    End Sub
    '

    '
    '{#########################################################################################}
    '{#########################################################################################}
    Public Shared Function VariableValueForOutput(CurVarName As String) As String
        '        
        VariableValueForOutput = OutputVariables.Item(CurVarName)
        '
    End Function
    '
    '{#########################################################################################}
    '{#########################################################################################}
    Protected Function get_FormulaCodeFromDB(CurFormulaNr As String) As String
        Dim SQLbefehl As String
        Dim newRow As DataRow

        ' Single quotes in the formula number are doubled so it stays inside the SQL string
        ' literal.
        SQLbefehl = "SELECT * FROM Tab_Formeln WHERE FormelNr='" + Replace(CurFormulaNr, "'", "''") + "';"
        ' Runs the query on CurDBConnect.ConNormDB and takes the first row, so it expects at least
        ' one matching row.
        newRow = getDataTableFromDB(SQLbefehl, CurDBConnect.ConNormDB).Rows(0)
        '
        get_FormulaCodeFromDB = newRow.Item("FormelCode")

    End Function
    '

    '####################################################################################
    '####################################################################################
    '####################################################################################
    '####################################################################################
    Property Sprache As MyDBCom.Spracheinstellungen

    ''' <summary>
    ''' Exposes the per-instance database commands; TextElementeSuchenUndErsetzen and
    ''' get_FormulaCodeFromDB call through this property.
    ''' </summary>
    Property CurDBConnect() As MyDBCom.DBCommands
        Get
            Return _CurDBConnect
        End Get
        Set(value As MyDBCom.DBCommands)
            _CurDBConnect = value
        End Set
    End Property
    '
    '####################################################################################
    '####################################################################################
    '####################################################################################
    '####################################################################################
    Public Shared Property OutputVariables() As Specialized.StringDictionary
        Get
            ' Getter and setter work on the shared field, so every instance reads the same
            ' dictionary.
            Return _outputVariables
        End Get
        Set(value As Specialized.StringDictionary)
            _outputVariables = value
        End Set
    End Property
    '
    '
End Class

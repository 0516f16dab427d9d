Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports TXTextControl
''' <summary>
''' Helpers that write into a TextControl passed by the caller. Most act on the current selection
''' and caret and leave both moved. The inserting and formatting routines rely on the caret standing
''' directly behind the text just inserted.
''' </summary>
Public Class TextControlAllgemeineRoutinenClient
	Inherits TextControlAllgemeineRoutinenOberklasse
	'________________________________________________________ Einstellungen _________________________________________________________

	Public Shared Sub GridLinesEinAus(ByVal eingeschaltet As Boolean, ByRef tc As TXTextControl.TextControl)
		tc.Tables.GridLines = eingeschaltet
	End Sub

	Public Shared Sub Seitenumbruch(ByRef tc As TXTextControl.TextControl)
		' Character 12 is the form feed. It replaces whatever is currently selected.
		tc.Selection.Text = ChrW(12)
	End Sub

	'__________________________________________   Einstellungen   ____________________________________________

	'______________________________ Ermitteln von Positionen etc. ___________________________________________

	Public Shared Function getSeitenHoehe(ByVal tc As TXTextControl.TextControl) As Integer
		' Height of the usable page area: only the bottom margin is subtracted, and the division
		' by 100 turns the page values into inches before conversion. Example: height 1169 and
		' bottom margin 79 give 10.9 inches.
		Return CInt(InchToTwip(CSng((tc.PageSize.Height - tc.PageMargins.Bottom) / 100)))
	End Function

	'___________________________Einrückungen werden auf 0 gesetzt in allen Zellen einer Tabelle_______________

	Public Shared Sub setNullEinzugInZellen(ByRef tc As TXTextControl.TextControl)

		Dim curTable As Table
		' Without tables nothing changes, and the selection stays where it was.
		For Each curTable In tc.Tables
			For rows As Integer = 1 To curTable.Rows.Count
				For cols As Integer = 1 To curTable.Columns.Count
					' Rows and columns are counted from 1. Each cell is selected in turn, so
					' afterwards the last cell of the last table stays selected.
					curTable.Cells.GetItem(rows, cols).Select()
					tc.Selection.ParagraphFormat.LeftIndent = 0
				Next
			Next
		Next

	End Sub

	Public Shared Sub setEinzug(ByRef tc As TXTextControl.TextControl, ByVal einzug As Integer)
		Dim einzugTwip As Integer

		'Position wird in twip errechnet:
		einzugTwip = CInt(MilimeterToTwip(einzug))

		'Alles wird selektiert, dann bekommt der gesamte Text einen Einzug:
		tc.SelectAll()
		' SelectAll covers the whole document, table cells included. If cells are to keep no
		' indent, setNullEinzugInZellen has to run after this, since it overwrites only the cells.
		tc.Selection.ParagraphFormat.LeftIndent = einzugTwip
		'Am Ende muss die Selektion aufgehoben werden, damit nicht mehr alles selektiert ist:
		Dim length As Integer = tc.Selection.Length

		' The length of the full selection is the document length, so the caret ends at the
		' document end, not where it stood before.
		tc.Select(length, 0)

	End Sub

	Public Shared Function getAktuellePositionY(ByVal tc As TXTextControl.TextControl) As Integer
		' Treats Location.Y as running on over all pages, each counted with the height from
		' getSeitenHoehe, and returns the offset on the current page. Example: page 3, page height
		' 15000, Y 32000 gives 32000 - 2 * 15000 = 2000.
		Return tc.InputPosition.Location.Y - (tc.InputPosition.Page - 1) * getSeitenHoehe(tc)
	End Function

	Public Shared Function getAktuelleTextPosition(ByVal tc As TXTextControl.TextControl) As Integer
		Return tc.InputPosition.TextPosition
	End Function
	Public Shared Function getAktuelleSeite(ByVal tc As TXTextControl.TextControl) As Integer
		' Page numbers start at 1, which the Page - 1 in getAktuellePositionY relies on.
		Return tc.InputPosition.Page
	End Function

	'_______________________ Ermitteln ob die ganze Tabelle auf die Seite passt __________________________________
	Public Shared Function passtTabelleAufSeite(ByVal tc As TXTextControl.TextControl, ByVal curTable As Table) As Boolean
		Dim seitenHoehe As Integer
		Dim aktuellePosition As Integer
		Dim hoehe As Integer

		seitenHoehe = getSeitenHoehe(tc)

		aktuellePosition = getAktuellePositionY(tc)
		hoehe = getTabellenMinimaleHoehe(curTable)


		'Wenn die Position auf der Seite sich von dem bereits verplanten Platz abzieht und andererseits noch Luft für die eigene Tabelle auf der
		'Seite ist, dann kann keine neue Seite angefangen werden. (und nur dann)
		If seitenHoehe - aktuellePosition <= hoehe Then
			' Remaining space equal to the needed height also counts as not fitting. Example: page
			' height 15000, position 12000, table 3000: 3000 <= 3000 returns False.
			Return False
		Else
			Return True
		End If

	End Function

	''' <summary>
	''' Same test without a Table object; the needed height comes from a row count and a minimum row
	''' height.
	''' </summary>
	Public Shared Function passtTabelleAufSeite(ByVal tc As TXTextControl.TextControl, ByVal rows As Integer, ByVal minHoehe As Integer) As Boolean
		Dim seitenHoehe As Integer
		Dim aktuellePosition As Integer
		Dim hoehe As Integer

		seitenHoehe = getSeitenHoehe(tc)

		aktuellePosition = getAktuellePositionY(tc)

		hoehe = getTabellenMinimaleHoehe(rows, minHoehe)

		'Wenn die Position auf der Seite sich von dem bereits verplanten Platz abzieht und andererseits noch Luft für die eigene Tabelle auf der
		'Seite ist, dann kann keine neue Seite angefangen werden. (und nur dann)
		If seitenHoehe - aktuellePosition <= hoehe Then
			Return False
		Else
			Return True
		End If

	End Function

	'_______________________ Ermitteln ob das ganze Bild auf die Seite passt __________________________________
	Public Shared Function passtBildAufSeite(ByVal tc As TXTextControl.TextControl, ByVal img As Image) As Boolean
		Dim seitenHoehe As Integer
		Dim aktuellePosition As Integer
		Dim hoehe As Integer

		seitenHoehe = getSeitenHoehe(tc)
		aktuellePosition = getAktuellePositionY(tc)
		hoehe = getBildHoehe(img)

		'Wenn die Position auf der Seite sich von dem bereits verplanten Platz abzieht und andererseits noch Luft für das
		'eigene Bild auf der Seite ist, dann kann keine neue Seite angefangen werden. (und nur dann)
		If seitenHoehe - aktuellePosition <= hoehe Then
			' Same rule as for tables: remaining space must be strictly larger than the image
			' height.
			Return False
		Else
			Return True
		End If
	End Function
	'__________________________________________ Ermitteln von Positionen etc. ___________________________________________


	'____________________________________________   Umbrüche   _______________________________________________
	Public Shared Sub Zeilenumbruch(ByRef tc As TXTextControl.TextControl)
		' Character 13 followed by 10, in that order, replaces the current selection.
		tc.Selection.Text = ChrW(13) & ChrW(10)
	End Sub

	Public Shared Sub ZeilenumbruchMinimal(ByRef tc As TXTextControl.TextControl)
		' Order matters: caret to the end, size for the space, insert it, then set the line
		' spacing of the paragraph the caret now stands in.
		KursorAmEnde(tc)
		Schriftgroesse(10, tc)
		TextEinfuegen(" ", tc)
		' A fixed line spacing keeps the line low regardless of the font.
		AbstandZwischenZeilen(20, tc) 'Sonst wirds sehr seltsam!
	End Sub

	Public Shared Function KursorAmEnde(ByRef tc As TXTextControl.TextControl) As Integer
		' The caret ends at the document end with nothing selected. The returned count is that
		' caret position.
		tc.SelectAll()
		Dim count As Integer = tc.Selection.Length
		tc.Select(count, 0)
		Return count
	End Function

	Public Shared Sub KursorAmEndeDerZelle(ByRef curCell As TXTextControl.TableCell, ByRef tc As TXTextControl.TextControl) 'Verhindert die Mitnahme von Einstellungen
		'In der darunterliegenden Zeile, wenn der Zeilenumbruch über Strg+Enter erzeugt wird.
		curCell.Select()
		' Selecting the cell and stepping back one from the end of that selection keeps the caret
		' in front of the cell's final position, so it stays inside the cell. Example: cell
		' selection start 200, length 6 puts the caret at 205. The formatting routines count back
		' from this caret, so it has to be placed before they run.
		tc.Select(tc.Selection.Start + (tc.Selection.Length - 1), 0)
	End Sub
	'__________________________________________   Umbrüche   ____________________________________________

	'___________________________________________ Absätze ___________________________________________________

	'Abstand zwischen Zeilen / Absätzen können im Absätze eingestellt werden:
	Public Shared Sub AbstandZwischenZeilen(ByVal lineSpacingTwip As Integer, ByRef tc As TXTextControl.TextControl)
		' A new ParagraphFormat with only AbsoluteLineSpacing set is assigned to the paragraphs of
		' the current selection.
		Dim paraFormat As ParagraphFormat = New ParagraphFormat
		paraFormat.AbsoluteLineSpacing = lineSpacingTwip
		tc.Selection.ParagraphFormat = paraFormat
	End Sub

	Public Shared Sub ParagraphHorizontalAlignment(ByVal alignment As TXTextControl.HorizontalAlignment, ByRef tc As TXTextControl.TextControl)
		tc.Selection.ParagraphFormat.Alignment = alignment
	End Sub

	'_____________________________________________  Absätze ___________________________________________________

	'_____________________________________________  Text Formatierung ___________________________________________________
	Public Shared Sub TextKursiv(ByVal italic As Boolean, ByRef tc As TXTextControl.TextControl)
		tc.Selection.Italic = italic
	End Sub

	Public Shared Sub TextUnterstrichen(ByVal underline As Boolean, ByRef tc As TXTextControl.TextControl)
		If underline = True Then
			tc.Selection.Underline = TXTextControl.FontUnderlineStyle.Single
			' Strikeout is cleared in both branches, so this call always removes strikeout from
			' the selection.
			tc.Selection.Strikeout = False
		Else
			tc.Selection.Underline = TXTextControl.FontUnderlineStyle.None
			tc.Selection.Strikeout = False
		End If
	End Sub

	Public Shared Sub TextFett(ByVal bold As Boolean, ByRef tc As TXTextControl.TextControl)
		tc.Selection.Bold = bold
	End Sub

	Public Shared Sub Schriftgroesse(ByVal size As Integer, ByRef tc As TXTextControl.TextControl)
		tc.Selection.FontSize = size
	End Sub

	Public Shared Sub Schriftname(ByVal name As String, ByRef tc As TXTextControl.TextControl)
		tc.Selection.FontName = name
	End Sub

	Public Shared Sub TextteilTiefgesetzt(ByRef tc As TXTextControl.TextControl)
		' Baseline -70 lowers the part and 70 raises it. Both set size 150, three quarters of the
		' 200 that TextteilNormalgesetzt applies.
		tc.Selection.Baseline = -70 'In Prozent
		tc.Selection.FontSize = 150
	End Sub

	Public Shared Sub TextteilHochgesetzt(ByRef tc As TXTextControl.TextControl)
		tc.Selection.Baseline = 70
		tc.Selection.FontSize = 150
	End Sub

	Public Shared Sub TextteilNormalgesetzt(ByRef tc As TXTextControl.TextControl)
		tc.Selection.Baseline = 0
		' Restores a fixed size of 200, not the size the text had before. A size set with
		' Schriftgroesse is therefore not kept at the caret after a sub- or superscript.
		tc.Selection.FontSize = 200
	End Sub

	Public Shared Sub TextteilTiefgesetzt(ByVal text As String, ByVal abstandVomAnfang As Integer, ByVal anzahl As Integer, ByRef tc As TXTextControl.TextControl)
		TextteilSelectieren(text, abstandVomAnfang, anzahl, tc)
		TextteilTiefgesetzt(tc)
	End Sub

	Public Shared Sub TextteilHochgesetzt(ByVal text As String, ByVal abstandVomAnfang As Integer, ByVal anzahl As Integer, ByRef tc As TXTextControl.TextControl)
		TextteilSelectieren(text, abstandVomAnfang, anzahl, tc)
		TextteilHochgesetzt(tc)
	End Sub

	Public Shared Sub TextteilTiefgesetzt(ByVal abstandVomEnde As Integer, ByVal anzahl As Integer, ByRef tc As TXTextControl.TextControl)
		TextteilSelectieren(abstandVomEnde, anzahl, tc)
		TextteilTiefgesetzt(tc)
	End Sub

	Public Shared Sub TextteilHochgesetzt(ByVal abstandVomEnde As Integer, ByVal anzahl As Integer, ByRef tc As TXTextControl.TextControl)
		TextteilSelectieren(abstandVomEnde, anzahl, tc)
		TextteilHochgesetzt(tc)
	End Sub

	'______________________________________________   Text Formatierung   ___________________________________________________

	'_______________________________________________   Einfügen   ________________________________________________________

	'Einfügen von purem Text
	Public Shared Sub NurTextEinfuegen(ByVal text As String, ByRef tc As TXTextControl.TextControl)

		tc.Selection.Text = text
	End Sub

	'Erkennen von Symbolcode und einsetzen der Zeichen:
	Public Shared Sub SymbolEinfügen(ByVal text As String, ByRef tc As TXTextControl.TextControl)
		Dim txt As String
		'SymbolCode finden und entsprechendes Zeichen einsetzen:
		txt = ErsetzeSymbol(text)
		'Text einfügen:
		NurTextEinfuegen(txt, tc)
	End Sub

	'Methode zum Einfügen von Texten
	Public Shared Sub TextEinfuegen(ByVal text As String, ByRef tc As TXTextControl.TextControl)

		' Inserts text at the caret after replacing symbol and variable codes, then lowers or
		' raises the marked parts. Every branch that formats relies on the caret standing directly
		' behind the inserted string.
		Dim text_string As String
		Dim pos_symbol As Integer
		Dim pos_tiefgesetzt As Integer
		Dim pos_hochgesetzt As Integer
		Dim pos_variable As Integer
		Dim anzahl As Integer
		'____________________________________________   Textarrays   __________________________________________________

		text_string = text
		' A text of Nothing throws here at .Length.
		anzahl = text_string.Length

		' The four positions serve only as present or absent flags, with -1 meaning absent. The
		' sixteen combinations map onto the branches below, and the final Else is the case with
		' all four present.
		pos_symbol = FindenSymbolPosition(text_string)

		pos_tiefgesetzt = FindenTiefPosition(text_string)

		pos_hochgesetzt = FindenHochPosition(text_string)

		pos_variable = FindenVariablenPosition(text_string)

		'___________________________________________   Symbole   _____________________________________________

		'Nur Text einfügen, kein Symbol, keine hochgestellten oder tiefgestellten Teile, dann kann der
		'Text einfach eingefügt werden:
		If pos_tiefgesetzt = -1 And pos_symbol = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			NurTextEinfuegen(text_string, tc)

			'Soll ein Symbol eingefügt werden, dann muss dieses zuerst gesucht werden und dann
			'verschiedene Aktionen erfolgen:
		ElseIf pos_symbol <> -1 And pos_tiefgesetzt = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			'Wir suchen das Symbol:
			SymbolSuchenUndErsetzen(text_string)

			'Text einfügen:
			NurTextEinfuegen(text_string, tc)

			'Wenn nur ein tiefgestellter Teil im Text vorkommt:
		ElseIf pos_tiefgesetzt <> -1 And pos_symbol = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			' The upper bound text_string.Length gives Length + 1 slots. Only the first anzahl2
			' entries returned by the search are read afterwards.
			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen der tiefgestellten Teile:
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)
			'Normalen Text Einfügen:
			NurTextEinfuegen(text_string, tc)

			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Wenn nur ein hochgestellter Teil im Text vorkommt:
		ElseIf pos_hochgesetzt <> -1 And pos_symbol = -1 And pos_variable = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen der hochgestellten Teile:
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			NurTextEinfuegen(text_string, tc)

			'Hochgestellte Teile hochsetzen und danach normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Wenn nur eine Variable im Text vorkommt:
		ElseIf pos_variable <> -1 And pos_symbol = -1 And pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

			' Variable-only texts need no formatting, so the string goes in directly after the
			' replacement.
			VariablenSuchenUndErsetzen(text_string)
			NurTextEinfuegen(text_string, tc)
			'__________________________________   Ein Element verändert   __________________________________

			'Hier wird ein Code gefunden und durch ein Symbol ersetzt.
			'Anschließend wird der Text eingefügt und der übrige Teil verarbeitet:
			'Symbole und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_tiefgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen nach tiefgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			' Symbol replacement has to run before the positions are collected. The offsets refer
			' to the string that is inserted next, so any later change in its length would shift
			' them.
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)
			'Normalen Text einfügen:
			NurTextEinfuegen(text_string, tc)
			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Symbole und hochgestellter Teil in Text; Kein tiefgestellter Teil:
		ElseIf pos_hochgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen nach den hochgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			NurTextEinfuegen(text_string, tc)
			'Hochgestellte Teile hochsetzen und anschließend wieder normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Symbole und variablen in Text; Kein tiegestellter oder hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

			'Suchen des Symbols und der Variablen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			NurTextEinfuegen(text_string, tc)

			'Variablen und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_tiefgesetzt <> -1 And pos_symbol = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			' Variables are replaced before the subscript search for the same reason: the
			' positions must come from the final string.
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)

			'Hinzufügen des Textes dann noch tiefsetzen und wieder normalsetzen:
			NurTextEinfuegen(text_string, tc)
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Variablen und hochgestellte Teile in Text; Kein tiefgestellter Teil:
		ElseIf pos_variable <> -1 And pos_hochgesetzt <> -1 And pos_symbol = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextEinfuegen(text_string, tc)
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Tiefgestellte und hochgestellte Teile in Text; Kein Symbol, keine Variable:
		ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 And pos_variable = -1 And pos_symbol = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			' arrTemp is replaced by the returned array, so its declared size does not matter.
			' Index 0 carries the subscript count and index 1 the superscript count.
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextEinfuegen(text_string, tc)
			' Subscripts first, then superscripts. Each call leaves the caret at the end of the
			' inserted text, which the next call counts back from.
			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

			'Symbole, Variablen und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen nach tiefgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)
			'Normalen Text einfügen:
			NurTextEinfuegen(text_string, tc)
			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Symbole, Variablen und hochgestellte Teile in Text; Kein tiefgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen nach den hochgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			NurTextEinfuegen(text_string, tc)
			'Hochgestellte Teile hochsetzen und anschließend wieder normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Symbole und tiefgestellte und hochgestellte Teile in Text; Keine Variable:
		ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Symbole:
			SymbolSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextEinfuegen(text_string, tc)
			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

			'Variablen und tiefgestellte und hochgestellte Teile in Text; Kein Symbol:
		ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt <> -1 And pos_variable <> -1 And pos_symbol = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextEinfuegen(text_string, tc)
			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

		Else

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Symbole und Variablen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextEinfuegen(text_string, tc)
			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

		End If
	End Sub

	'__________________________   Aktionen innerhalb von Tabellen   __________________________________

	'Einfügen des Textes:
	Public Shared Sub TextInTabellenZelleEinfuegen(ByVal text As String, ByVal row As Integer, ByVal col As Integer, ByRef curTable As Table, ByRef tc As TXTextControl.TextControl)
		' Same dispatch as TextEinfuegen, but writes into cell (row, col) of curTable. Only
		' branches that format afterwards move the caret with KursorAmEndeDerZelle.
		Dim text_string As String
		Dim pos_symbol As Integer
		Dim pos_tiefgesetzt As Integer
		Dim pos_hochgesetzt As Integer
		Dim pos_variable As Integer
		Dim anzahl As Integer
		'____________________________________________   Textarrays   __________________________________________________

		text_string = text
		anzahl = text_string.Length

		pos_symbol = FindenSymbolPosition(text_string)

		pos_tiefgesetzt = FindenTiefPosition(text_string)

		pos_hochgesetzt = FindenHochPosition(text_string)

		pos_variable = FindenVariablenPosition(text_string)

		'___________________________________________   Symbole   _____________________________________________

		'Nur Text einfügen, kein Symbol, keine hochgestellten oder tiefgestellten Teile, dann kann der
		'Text einfach eingefügt werden:
		If pos_tiefgesetzt = -1 And pos_symbol = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			' No caret move here, because nothing is formatted afterwards.
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			'Soll ein Symbol eingefügt werden, dann muss dieses zuerst gesucht werden und dann
			'verschiedene Aktionen erfolgen:
		ElseIf pos_symbol <> -1 And pos_tiefgesetzt = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			'Wir suchen das Symbol:
			SymbolSuchenUndErsetzen(text_string)

			'Einfügen des Textes:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			'Wenn nur ein tiefgestellter Teil im Text vorkommt:
		ElseIf pos_tiefgesetzt <> -1 And pos_symbol = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen der tiefgestellten Teile:
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)
			'Normalen Text Einfügen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			' The formatting below counts back from the caret, so the text of cell (row, col) must
			' end with text_string. The caret is moved to the cell end first.
			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!
			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Wenn nur ein hochgestellter Teil im Text vorkommt:
		ElseIf pos_hochgesetzt <> -1 And pos_symbol = -1 And pos_variable = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen der hochgestellten Teile:
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Hochgestellte Teile hochsetzen und danach normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Wenn nur eine Variable im Text vorkommt:
		ElseIf pos_variable <> -1 And pos_symbol = -1 And pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

			VariablenSuchenUndErsetzen(text_string)
			' No formatting follows, so the caret stays where the cell insertion left it.
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)
			'__________________________________   Ein Element verändert   __________________________________

			'Hier wird ein Code gefunden und durch ein Symbol ersetzt.
			'Anschließend wird der Text eingefügt und der übrige Teil verarbeitet:
			'Symbole und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_tiefgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen nach tiefgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)
			'Normalen Text einfügen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Symbole und hochgestellter Teil in Text; Kein tiefgestellter Teil:
		ElseIf pos_hochgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen nach den hochgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Hochgestellte Teile hochsetzen und anschließend wieder normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Symbole und variablen in Text; Kein tiegestellter oder hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

			'Suchen des Symbols und der Variablen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			'Variablen und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_tiefgesetzt <> -1 And pos_symbol = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)

			'Hinzufügen des Textes dann noch tiefsetzen und wieder normalsetzen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Variablen und hochgestellte Teile in Text; Kein tiefgestellter Teil:
		ElseIf pos_variable <> -1 And pos_hochgesetzt <> -1 And pos_symbol = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Tiefgestellte und hochgestellte Teile in Text; Kein Symbol, keine Variable:
		ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 And pos_variable = -1 And pos_symbol = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			Dim arrTemp(2) As Integer
			' Both searches run in one call, so subscript and superscript offsets refer to the
			' same final string.
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

			'Symbole, Variablen und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen nach tiefgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)
			'Normalen Text einfügen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Symbole, Variablen und hochgestellte Teile in Text; Kein tiefgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen nach den hochgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Hochgestellte Teile hochsetzen und anschließend wieder normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Symbole und tiefgestellte und hochgestellte Teile in Text; Keine Variable:
		ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Symbole:
			SymbolSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

			'Variablen und tiefgestellte und hochgestellte Teile in Text; Kein Symbol:
		ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt <> -1 And pos_variable <> -1 And pos_symbol = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

		Else

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Symbole und Variablen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			NurTextInTabellenZelleEinfuegen(text_string, row, col, curTable)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

		End If
	End Sub

	'Methode zum Einfügen einer Tabelle mit einer gegebenen ID
	Public Shared Function TabelleEinfuegen(ByVal rows As Integer, ByVal cols As Integer, ByRef tabID As Integer, ByRef tc As TXTextControl.TextControl) As Table

		'Einfügen der Tabelle
		tc.Tables.Add(rows, cols, tabID)
		' The table is added with tabID as its ID and fetched by that same ID before the counter
		' moves on.
		Dim curTable As TXTextControl.Table
		curTable = tc.Tables.GetItem(tabID)
		' Advances the caller's counter so the next call uses a new ID. Example: tabID 5 adds and
		' returns table 5 and leaves tabID at 6.
		tabID = tabID + 1
		Return curTable 'Die Tabelle mit der id X wird zurückgegeben
	End Function
	'__________________________   Aktionen innerhalb von Tabellen   __________________________________
	'_______________________________________________   Einfügen   ________________________________________________________


	'__________________________  Besondere Objekte   __________________________________
	Public Shared Sub TextteilInTabellenzelleTiefgesetzt(ByVal abstandVomAnfang As Integer, ByVal count As Integer, _
												  ByVal row As Integer, ByVal col As Integer, _
												 ByVal curTable As Table, _
												  ByRef tc As TXTextControl.TextControl)

		TextteilInTabellenzelleSelectieren(abstandVomAnfang, count, row, col, curTable, tc)
		TextteilTiefgesetzt(tc)
	End Sub

	Public Shared Sub TextteilInTabellenzelleHochgesetzt(ByVal abstandVomAnfang As Integer, ByVal count As Integer, _
												  ByVal row As Integer, ByVal col As Integer, _
												 ByVal curTable As Table, _
												  ByRef tc As TXTextControl.TextControl)

		TextteilInTabellenzelleSelectieren(abstandVomAnfang, count, row, col, curTable, tc)
		TextteilHochgesetzt(tc)
	End Sub

	Public Shared Sub TextteilInTabellenzelleTiefgesetzt(ByVal row As Integer, ByVal col As Integer, _
										   ByVal curTable As Table, _
										   ByRef tc As TXTextControl.TextControl)

		TextteilInTabellenzelleSelectieren(row, col, curTable, tc)
		TextteilTiefgesetzt(tc)
	End Sub

	Public Shared Sub TextteilInTabellenzelleHochgesetzt(ByVal row As Integer, ByVal col As Integer, _
											  ByVal curTable As Table, _
											  ByRef tc As TXTextControl.TextControl)

		TextteilInTabellenzelleSelectieren(row, col, curTable, tc)
		TextteilHochgesetzt(tc)
	End Sub

	Public Shared Sub TextteilInTabellenzelleTiefgesetzt(ByVal count As Integer, ByVal row As Integer, ByVal col As Integer, _
									  ByVal curTable As Table, _
									  ByRef tc As TXTextControl.TextControl)

		TextteilInTabellenzelleSelectieren(count, row, col, curTable, tc)
		TextteilTiefgesetzt(tc)
	End Sub

	Public Shared Sub TextteilInTabellenzelleHochgesetzt(ByVal count As Integer, ByVal row As Integer, ByVal col As Integer, _
											  ByVal curTable As Table, _
											  ByRef tc As TXTextControl.TextControl)

		TextteilInTabellenzelleSelectieren(count, row, col, curTable, tc)
		TextteilHochgesetzt(tc)
	End Sub

	Public Shared Sub TextteilInTabellenzelleTiefgesetzt(ByVal abstandVomAnfang As Integer, ByVal row As Integer, _
									  ByVal col As Integer, _
									  ByVal curTable As Table, _
									  ByRef tc As TXTextControl.TextControl, _
									  ByVal BoolVal As Boolean)

		TextteilInTabellenzelleSelectieren(abstandVomAnfang, row, col, curTable, tc, BoolVal)
		TextteilTiefgesetzt(tc)
	End Sub

	Public Shared Sub TextteilInTabellenzelleHochgesetzt(ByVal abstandVomAnfang As Integer, ByVal row As Integer, _
									  ByVal col As Integer, _
									  ByVal curTable As Table, _
									  ByRef tc As TXTextControl.TextControl, _
									  ByVal BoolVal As Boolean)

		TextteilInTabellenzelleSelectieren(abstandVomAnfang, row, col, curTable, tc, BoolVal)
		TextteilHochgesetzt(tc)
	End Sub

	'Formatieren von Zellen:
	Public Shared Sub TabellenzelleEinrichten(ByVal alignment As TXTextControl.HorizontalAlignment, ByVal curCell As TableCell, ByRef tc As TXTextControl.TextControl)
		' A new ParagraphFormat with only Alignment set is assigned to the whole cell. The cell
		' stays selected afterwards.
		Dim paraFormat As ParagraphFormat = New ParagraphFormat
		paraFormat.Alignment = alignment
		curCell.Select()
		tc.Selection.ParagraphFormat = paraFormat
	End Sub


	'_______________________________ Bilder _________________________________________
	Public Shared Sub BildAufGanzeZeileEinfuegen(ByVal img As Image, ByVal selSt As Integer, ByRef tc As TXTextControl.TextControl)
		' AsCharacter places the image as a character at text position selSt, so it flows with the
		' surrounding text.
		tc.Images.Add(img, TXTextControl.HorizontalAlignment.Center, selSt, _
			TXTextControl.ImageInsertionMode.AsCharacter)
	End Sub

	Public Shared Sub BildAufGanzeZeileEinfuegen(ByVal img As Image, ByVal alignment As TXTextControl.HorizontalAlignment, ByVal selSt As Integer, ByRef tc As TXTextControl.TextControl)
		tc.Images.Add(img, alignment, selSt, _
			TXTextControl.ImageInsertionMode.AsCharacter)
	End Sub

	Public Shared Sub BildEinfuegen(ByVal img As Image, ByRef tc As TXTextControl.TextControl)
		' -1 is passed instead of a text position, unlike the AsCharacter overloads, which take
		' selSt.
		tc.Images.Add(img, TXTextControl.HorizontalAlignment.Center, -1, _
				TXTextControl.ImageInsertionMode.AtActivePosition)
	End Sub

	Public Shared Sub BildEinfuegen(ByVal img As Image, ByVal alignment As TXTextControl.HorizontalAlignment, ByRef tc As TXTextControl.TextControl)
		tc.Images.Add(img, alignment, -1, _
				TXTextControl.ImageInsertionMode.AtActivePosition)
	End Sub

	Public Shared Function KopfZeileEinfuegen(ByRef tc As TXTextControl.TextControl) As HeaderFooter
		'Erstellen der Kopfzeile:
		tc.HeadersAndFooters.Add(TXTextControl.HeaderFooterType.Header)
		' Fetched by type after Add, so the caller gets the header of this control.
		Return tc.HeadersAndFooters.GetItem(TXTextControl.HeaderFooterType.Header)

	End Function

	Public Shared Function FussZeileEinfuegen(ByRef tc As TXTextControl.TextControl) As HeaderFooter
		'Erstellen der Fusszeile:
		tc.HeadersAndFooters.Add(TXTextControl.HeaderFooterType.Footer)
		Return tc.HeadersAndFooters.GetItem(TXTextControl.HeaderFooterType.Footer)

	End Function

	Public Shared Function KopfFussZeileEinfuegen(ByVal hfType As HeaderFooterType, ByRef tc As TXTextControl.TextControl) As HeaderFooter
		'Erstellen der Kopf- oder Fusszeile:
		tc.HeadersAndFooters.Add(hfType) 'HeaderFooterType.Footer or HeaderFooterType.Header
		' hfType selects the header or the footer, and the object is fetched by that same type.
		Return tc.HeadersAndFooters.GetItem(hfType)
	End Function


	'________________________________ Variablen __________________________________________

	Public Sub VariableEinfuegen(ByVal var As String, ByRef tc As TXTextControl.TextControl)

		Dim zusSuchCode_pos As Integer
		Dim varSuchCode_pos As Integer
		Dim var_String As String

		' Only Nothing is caught before the scans. An empty string takes the normal path.
		var_String = VariableValueForOutput(var)

		'Wenn kein Wert zu der Variablen gefunden werden kann wird "" eingesetzt (Es entsteht ein Textloch dort!)
		If var_String Is Nothing Then
			var_String = ""
			TextEinfuegen(var_String, tc)
		Else
			' Only text element codes and further variables are looked for here. Symbols and sub-
			' or superscripts in the value are found later by TextEinfuegen, which scans the
			' string again.
			zusSuchCode_pos = FindenTextElementPosition(var_String)
			varSuchCode_pos = FindenVariablenPosition(var_String)

			'Wenn kein Text oder andere Elemente in dem Text der Variablen vorhanden sind,
			'wird der Text einfach eingefügt (nur Text):
			If zusSuchCode_pos = -1 And varSuchCode_pos = -1 Then

				TextEinfuegen(var_String, tc)

				'Wenn nur Text und keine Variable in dem Text der Variable enthalten ist:
			ElseIf zusSuchCode_pos <> -1 And varSuchCode_pos = -1 Then

				TextElementeSuchenUndErsetzen(var_String)
				TextEinfuegen(var_String, tc)

				'Wenn die anderen Codes nicht vorhanden sind aber Variablen:
			ElseIf zusSuchCode_pos = -1 And varSuchCode_pos <> -1 Then

				VariablenSuchenUndErsetzen(var_String)
				TextEinfuegen(var_String, tc)
				'__________________________________   Ein Element verändert   __________________________________

				'Wenn Texte und Variablen in dem Text der Variable enthalten sind:
			Else

				' Both kinds present: one combined replacement, then TextEinfuegen takes care of
				' any remaining codes.
				VarUndTextElementeSuchenUndErsetzen(var_String)
				TextEinfuegen(var_String, tc)

			End If
		End If
	End Sub

	Public Sub VariableInTabellenZelleEinfuegen(ByVal var As String, ByVal row As Integer, ByVal col As Integer, ByRef curTable As Table, ByRef tc As TXTextControl.TextControl)

		Dim zusSuchCode_pos As Integer
		Dim varSuchCode_pos As Integer
		Dim var_String As String

		var_String = VariableValueForOutput(var)

		'Wenn kein Wert zu der Variablen gefunden werden kann wird "" eingesetzt (Es entsteht ein Textloch dort!)
		If var_String Is Nothing Then
			var_String = ""
			TextInTabellenZelleEinfuegen(var_String, row, col, curTable, tc)
		Else
			' Same decision as in VariableEinfuegen. The cell insertion that follows scans the
			' string again for symbols and sub- or superscripts.
			zusSuchCode_pos = FindenTextElementPosition(var_String)
			varSuchCode_pos = FindenVariablenPosition(var_String)

			'Wenn kein hochsetzen etc. :
			If zusSuchCode_pos = -1 And varSuchCode_pos = -1 Then

				TextInTabellenZelleEinfuegen(var_String, row, col, curTable, tc)

				'__________________________________   Ein Element verändert   __________________________________

				'Wenn hochgesetzt etc.; Nur eins im Text
			ElseIf zusSuchCode_pos <> -1 And varSuchCode_pos = -1 Then

				TextElementeSuchenUndErsetzen(var_String)
				TextInTabellenZelleEinfuegen(var_String, row, col, curTable, tc)
				'__________________________________   Zwei verändert Änderung hier   __________________________________
			ElseIf zusSuchCode_pos = -1 And varSuchCode_pos <> -1 Then

				VariablenSuchenUndErsetzen(var_String)
				TextInTabellenZelleEinfuegen(var_String, row, col, curTable, tc)
				'__________________________________   Drei verändert   __________________________________
			Else

				VarUndTextElementeSuchenUndErsetzen(var_String)
				TextInTabellenZelleEinfuegen(var_String, row, col, curTable, tc)

			End If
		End If
	End Sub


	''' <summary>
	''' Loads the text for ID textElement in the output language and inserts it with the same
	''' dispatch as TextEinfuegen. The inserting call is TextEinfuegen, so the replaced string is
	''' scanned once more before it goes into the document.
	''' </summary>
	Public Sub TextElementEinfuegen(ByVal textElement As String, ByRef tc As TXTextControl.TextControl)
		Dim text_string As String
		Dim pos_symbol As Integer
		Dim pos_tiefgesetzt As Integer
		Dim pos_hochgesetzt As Integer
		Dim pos_variable As Integer
		Dim anzahl As Integer
		'____________________________________________   Textarrays   __________________________________________________

		text_string = CurDBConnect.TextByTextID(textElement, Sprache.LandesKennungOutput)
		' A Nothing result from TextByTextID throws here at .Length.
		anzahl = text_string.Length

		pos_symbol = FindenSymbolPosition(text_string)

		pos_tiefgesetzt = FindenTiefPosition(text_string)

		pos_hochgesetzt = FindenHochPosition(text_string)

		pos_variable = FindenVariablenPosition(text_string)

		'___________________________________________   Symbole   _____________________________________________

		'Nur Text einfügen, kein Symbol, keine hochgestellten oder tiefgestellten Teile, dann kann der
		'Text einfach eingefügt werden:
		If pos_tiefgesetzt = -1 And pos_symbol = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			'Einfügen des Textes:
			TextEinfuegen(text_string, tc)

			'Soll ein Symbol eingefügt werden, dann muss dieses zuerst gesucht werden und dann
			'verschiedene Aktionen erfolgen:
		ElseIf pos_symbol <> -1 And pos_tiefgesetzt = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			'Wir suchen das Symbol:
			SymbolSuchenUndErsetzen(text_string)
			'Einfügen des Textes:
			TextEinfuegen(text_string, tc)

			'Wenn nur ein tiefgestellter Teil im Text vorkommt:
		ElseIf pos_tiefgesetzt <> -1 And pos_symbol = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen der tiefgestellten Teile:
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)
			'Normalen Text Einfügen:
			TextEinfuegen(text_string, tc)

			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Wenn nur ein hochgestellter Teil im Text vorkommt:
		ElseIf pos_hochgesetzt <> -1 And pos_symbol = -1 And pos_variable = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen der hochgestellten Teile:
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			TextEinfuegen(text_string, tc)

			'Hochgestellte Teile hochsetzen und danach normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Wenn nur eine Variable im Text vorkommt:
		ElseIf pos_variable <> -1 And pos_symbol = -1 And pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

			VariablenSuchenUndErsetzen(text_string)
			' Goes through TextEinfuegen, which scans for codes again. Any code still left after
			' the replacement here is handled there.
			TextEinfuegen(text_string, tc)
			'__________________________________   Ein Element verändert   __________________________________

			'Hier wird ein Code gefunden und durch ein Symbol ersetzt.
			'Anschließend wird der Text eingefügt und der übrige Teil verarbeitet:
			'Symbole und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_tiefgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen nach tiefgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)

			'Normalen Text einfügen:
			TextEinfuegen(text_string, tc)

			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Symbole und hochgestellter Teil in Text; Kein tiefgestellter Teil:
		ElseIf pos_hochgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen nach den hochgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			TextEinfuegen(text_string, tc)

			'Hochgestellte Teile hochsetzen und anschließend wieder normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Symbole und variablen in Text; Kein tiegestellter oder hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

			'Suchen des Symbols und der Variablen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			TextEinfuegen(text_string, tc)

			'Variablen und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_tiefgesetzt <> -1 And pos_symbol = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)

			'Hinzufügen des Textes dann noch tiefsetzen und wieder normalsetzen:
			TextEinfuegen(text_string, tc)
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Variablen und hochgestellte Teile in Text; Kein tiefgestellter Teil:
		ElseIf pos_variable <> -1 And pos_hochgesetzt <> -1 And pos_symbol = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextEinfuegen(text_string, tc)

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Tiefgestellte und hochgestellte Teile in Text; Kein Symbol, keine Variable:
		ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 And pos_variable = -1 And pos_symbol = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextEinfuegen(text_string, tc)

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

			'Symbole, Variablen und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen nach tiefgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)

			'Normalen Text einfügen:
			TextEinfuegen(text_string, tc)

			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Symbole, Variablen und hochgestellte Teile in Text; Kein tiefgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen nach den hochgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			TextEinfuegen(text_string, tc)

			'Hochgestellte Teile hochsetzen und anschließend wieder normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Symbole und tiefgestellte und hochgestellte Teile in Text; Keine Variable:
		ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Symbole:
			SymbolSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextEinfuegen(text_string, tc)

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

			'Variablen und tiefgestellte und hochgestellte Teile in Text; Kein Symbol:
		ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt <> -1 And pos_variable <> -1 And pos_symbol = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextEinfuegen(text_string, tc)

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

		Else

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Symbole und Variablen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextEinfuegen(text_string, tc)

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

		End If
	End Sub

	''' <summary>
	''' Table counterpart of TextElementEinfuegen. Formatting counts back from the cell end, so the
	''' cell's text must end with the inserted string.
	''' </summary>
	Public Sub TextElementInTabellenZelleEinfuegen(ByVal textElement As String, ByVal row As Integer, ByVal col As Integer, ByRef curTable As Table, ByRef tc As TXTextControl.TextControl)
		Dim text_string As String
		Dim pos_symbol As Integer
		Dim pos_tiefgesetzt As Integer
		Dim pos_hochgesetzt As Integer
		Dim pos_variable As Integer
		Dim anzahl As Integer
		'____________________________________________   Textarrays   __________________________________________________
		text_string = CurDBConnect.TextByTextID(textElement, Sprache.LandesKennungOutput)
		anzahl = text_string.Length

		pos_symbol = FindenSymbolPosition(text_string)

		pos_tiefgesetzt = FindenTiefPosition(text_string)

		pos_hochgesetzt = FindenHochPosition(text_string)

		pos_variable = FindenVariablenPosition(text_string)

		'___________________________________________   Symbole   _____________________________________________

		'Nur Text einfügen, kein Symbol, keine hochgestellten oder tiefgestellten Teile, dann kann der
		'Text einfach eingefügt werden:
		If pos_tiefgesetzt = -1 And pos_symbol = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			'Soll ein Symbol eingefügt werden, dann muss dieses zuerst gesucht werden und dann
			'verschiedene Aktionen erfolgen:
		ElseIf pos_symbol <> -1 And pos_tiefgesetzt = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			'Wir suchen das Symbol:
			SymbolSuchenUndErsetzen(text_string)
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			'Wenn nur ein tiefgestellter Teil im Text vorkommt:
		ElseIf pos_tiefgesetzt <> -1 And pos_symbol = -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen der tiefgestellten Teile:
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)
			'Normalen Text Einfügen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Wenn nur ein hochgestellter Teil im Text vorkommt:
		ElseIf pos_hochgesetzt <> -1 And pos_symbol = -1 And pos_variable = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen der hochgestellten Teile:
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Hochgestellte Teile hochsetzen und danach normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Wenn nur eine Variable im Text vorkommt:
		ElseIf pos_variable <> -1 And pos_symbol = -1 And pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

			VariablenSuchenUndErsetzen(text_string)
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)
			'__________________________________   Ein Element verändert   __________________________________

			'Symbole und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_tiefgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen nach tiefgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)

			'Normalen Text einfügen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Symbole und hochgestellter Teil in Text; Kein tiefgestellter Teil:
		ElseIf pos_hochgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen nach den hochgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Hochgestellte Teile hochsetzen und anschließend wieder normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Symbole und variablen in Text; Kein tiegestellter oder hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

			'Suchen des Symbols und der Variablen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			'Variablen und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_tiefgesetzt <> -1 And pos_symbol = -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)

			'Hinzufügen des Textes dann noch tiefsetzen und wieder normalsetzen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Variablen und hochgestellte Teile in Text; Kein tiefgestellter Teil:
		ElseIf pos_variable <> -1 And pos_hochgesetzt <> -1 And pos_symbol = -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Tiefgestellte und hochgestellte Teile in Text; Kein Symbol, keine Variable:
		ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 And pos_variable = -1 And pos_symbol = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

			'Symbole, Variablen und tiefgestellte Teile in Text; Kein hochgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim tiefPosition(text_string.Length) As Integer
			Dim tiefLength(text_string.Length) As Integer

			'Suchen nach tiefgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = TiefSuchenUndErsetzen(text_string, tiefPosition, tiefLength)
			'Normalen Text einfügen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Tiefgestellte Teile tiefsetzen und danach normalsetzen:
			TexteTiefsetzenUndWiederNormalsetzen(text_string, anzahl2, tiefPosition, tiefLength, tc)

			'Symbole, Variablen und hochgestellte Teile in Text; Kein tiefgestellter Teil:
		ElseIf pos_variable <> -1 And pos_symbol <> -1 And pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

			Dim anzahl2 As Integer = 0
			Dim hochPosition(text_string.Length) As Integer
			Dim hochLength(text_string.Length) As Integer

			'Suchen nach den hochgestellten Teilen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			anzahl2 = HochSuchenUndErsetzen(text_string, hochPosition, hochLength)
			'Normalen Text einfügen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			'Hochgestellte Teile hochsetzen und anschließend wieder normalsetzen:
			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, hochPosition, hochLength, tc)

			'Symbole und tiefgestellte und hochgestellte Teile in Text; Keine Variable:
		ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt <> -1 And pos_symbol <> -1 And pos_variable = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Symbole:
			SymbolSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

			'Variablen und tiefgestellte und hochgestellte Teile in Text; Kein Symbol:
		ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt <> -1 And pos_variable <> -1 And pos_symbol = -1 Then

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Variablen:
			VariablenSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

		Else

			Dim anzahl2 As Integer = 0
			Dim TiefAnzahl As Integer = 0
			Dim TiefPosition(text_string.Length) As Integer
			Dim TiefLength(text_string.Length) As Integer
			Dim HochPosition(text_string.Length) As Integer
			Dim HochLength(text_string.Length) As Integer

			'Suchen der Symbole und Variablen:
			SymbolSuchenUndErsetzen(text_string)
			VariablenSuchenUndErsetzen(text_string)
			Dim arrTemp(2) As Integer
			arrTemp = TiefUndHochSuchenUndErsetzen(text_string, TiefPosition, TiefLength, HochPosition, HochLength)
			TiefAnzahl = arrTemp(0)
			anzahl2 = arrTemp(1)

			'Einfügen des Textes und dann hochsetzen und dann wieder normalsetzen:
			TextInTabellenZelleEinfuegen(text_string, row, col, curTable, tc)

			Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
			KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
			'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

			TexteTiefsetzenUndWiederNormalsetzen(text_string, TiefAnzahl, TiefPosition, TiefLength, tc)

			TexteHochsetzenUndWiederNormalsetzen(text_string, anzahl2, HochPosition, HochLength, tc)

		End If
	End Sub
	'_______________________________________________   Einfügen   ________________________________________________________

	'____________________________________ Aktionen mit Formeln ___________________________________________________

	Public Sub FormelEinfuegen(ByVal formelNr As String, ByRef tc As TXTextControl.TextControl)

		' Six markers are checked: symbol, subscript, superscript, Klam, Bruch and Wurzel. Klam
		' and Bruch are only replaced in the string. Subscript, superscript and Wurzel parts are
		' also formatted after insertion.
		Dim anzahl As Integer
		Dim formel As String

		' The marker flags below are taken from this unreplaced code. Formatting later uses the
		' counts the searches return.
		formel = get_FormulaCodeFromDB(formelNr)

		Dim pos_tiefgesetzt, pos_hochgesetzt, pos_symbol, pos_klam, pos_bruch, pos_wurzel As Integer

		anzahl = formel.Length

		pos_symbol = FindenSymbolPosition(formel)

		pos_tiefgesetzt = FindenTiefPosition(formel)

		pos_hochgesetzt = FindenHochPosition(formel)

		pos_klam = FindenKlamPosition(formel)

		pos_bruch = FindenBruchPosition(formel)

		pos_wurzel = FindenWurzelPosition(formel)

		' Position and length lists for each formatted kind. Kinds not present keep count 0 and
		' their lists stay unused.
		Dim anzahlTief As Integer = 0
		Dim tiefPositionSPEZIAL(formel.Length) As Integer
		Dim tiefLengthSPEZIAL(formel.Length) As Integer

		Dim anzahlHoch As Integer = 0
		Dim hochPositionSPEZIAL(formel.Length) As Integer
		Dim hochLengthSPEZIAL(formel.Length) As Integer

		Dim anzahlWurzel As Integer = 0
		Dim wurzelPositionSPEZIAL(formel.Length) As Integer
		Dim wurzelLengthSPEZIAL(formel.Length) As Integer

		' Only a formula without any marker goes straight in.
		If pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 And pos_symbol = -1 And pos_klam = -1 And pos_bruch = -1 And _
pos_wurzel = -1 Then

			NurTextEinfuegen(formel, tc)

		Else

			' The two branches below differ only in the symbol replacement at the start.
			If pos_symbol <> -1 Then

				SymbolSuchenUndErsetzen(formel)

				If pos_klam <> -1 Then

					KlamSuchenUndErsetzen(formel)

				End If

				If pos_bruch <> -1 Then

					BruchSuchenUndErsetzen(formel)

				End If

				' When Wurzel markers are present, subscripts and superscripts are collected in
				' the same call as the roots. A replacement done in a later call would shift
				' positions taken before it.
				If pos_wurzel = -1 Then

					If pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

						anzahlTief = TiefSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

						anzahlHoch = HochSuchenUndErsetzen(formel, hochPositionSPEZIAL, hochLengthSPEZIAL)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = TiefUndHochSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, hochPositionSPEZIAL, hochLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlHoch = arrTemp(1)

					End If

				Else

					If pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

						anzahlWurzel = WurzelSuchenUndErsetzen(formel, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)

					ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = TiefUndWurzelSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlWurzel = arrTemp(1)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = HochUndWurzelSuchenUndErsetzen(formel, hochPositionSPEZIAL, hochLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlHoch = arrTemp(0)
						anzahlWurzel = arrTemp(1)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 Then

						' Index 0 subscripts, 1 superscripts, 2 roots.
						Dim arrTemp(3) As Integer
						arrTemp = TiefHochUndWurzelSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, hochPositionSPEZIAL, hochLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlHoch = arrTemp(1)
						anzahlWurzel = arrTemp(2)

					End If

				End If

				' Inserted only after every replacement, so the collected offsets match the
				' inserted string.
				NurTextEinfuegen(formel, tc)

				If pos_tiefgesetzt <> -1 Then

					TexteTiefsetzenUndWiederNormalsetzen(formel, anzahlTief, tiefPositionSPEZIAL, tiefLengthSPEZIAL, tc)

				End If

				If pos_hochgesetzt <> -1 Then

					TexteHochsetzenUndWiederNormalsetzen(formel, anzahlHoch, hochPositionSPEZIAL, hochLengthSPEZIAL, tc)

				End If

				If pos_wurzel <> -1 Then

					' Root parts get the raised formatting of superscripts, taken from their own
					' position list.
					TexteHochsetzenUndWiederNormalsetzen(formel, anzahlWurzel, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL, tc)

				End If

			Else

				If pos_klam <> -1 Then

					KlamSuchenUndErsetzen(formel)

				End If

				If pos_bruch <> -1 Then

					BruchSuchenUndErsetzen(formel)

				End If

				If pos_wurzel = -1 Then

					If pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

						anzahlTief = TiefSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

						anzahlHoch = HochSuchenUndErsetzen(formel, hochPositionSPEZIAL, hochLengthSPEZIAL)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = TiefUndHochSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, hochPositionSPEZIAL, hochLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlHoch = arrTemp(1)

					End If

				Else

					If pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

						anzahlWurzel = WurzelSuchenUndErsetzen(formel, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)

					ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = TiefUndWurzelSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlWurzel = arrTemp(1)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = HochUndWurzelSuchenUndErsetzen(formel, hochPositionSPEZIAL, hochLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlHoch = arrTemp(0)
						anzahlWurzel = arrTemp(1)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 Then

						Dim arrTemp(3) As Integer
						arrTemp = TiefHochUndWurzelSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, hochPositionSPEZIAL, hochLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlHoch = arrTemp(1)
						anzahlWurzel = arrTemp(2)

					End If

				End If

				NurTextEinfuegen(formel, tc)

				If pos_tiefgesetzt <> -1 Then

					TexteTiefsetzenUndWiederNormalsetzen(formel, anzahlTief, tiefPositionSPEZIAL, tiefLengthSPEZIAL, tc)

				End If

				If pos_hochgesetzt <> -1 Then

					TexteHochsetzenUndWiederNormalsetzen(formel, anzahlHoch, hochPositionSPEZIAL, hochLengthSPEZIAL, tc)

				End If

				If pos_wurzel <> -1 Then

					TexteHochsetzenUndWiederNormalsetzen(formel, anzahlWurzel, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL, tc)

				End If

			End If

		End If

	End Sub

	''' <summary>
	''' Table counterpart of FormelEinfuegen. Only the branch with markers moves the caret to the
	''' cell end before formatting.
	''' </summary>
	Public Sub FormelInTabellenZelleEinfuegen(ByVal formelNr As String, ByVal row As Integer, ByVal col As Integer, ByRef curTable As Table, ByRef tc As TXTextControl.TextControl)

		Dim anzahl As Integer
		Dim formel As String

		formel = get_FormulaCodeFromDB(formelNr)

		Dim pos_tiefgesetzt, pos_hochgesetzt, pos_symbol, pos_klam, pos_bruch, pos_wurzel As Integer

		anzahl = formel.Length

		pos_symbol = FindenSymbolPosition(formel)

		pos_tiefgesetzt = FindenTiefPosition(formel)

		pos_hochgesetzt = FindenHochPosition(formel)

		pos_klam = FindenKlamPosition(formel)

		pos_bruch = FindenBruchPosition(formel)

		pos_wurzel = FindenWurzelPosition(formel)

		Dim anzahlTief As Integer = 0
		Dim tiefPositionSPEZIAL(formel.Length) As Integer
		Dim tiefLengthSPEZIAL(formel.Length) As Integer

		Dim anzahlHoch As Integer = 0
		Dim hochPositionSPEZIAL(formel.Length) As Integer
		Dim hochLengthSPEZIAL(formel.Length) As Integer

		Dim anzahlWurzel As Integer = 0
		Dim wurzelPositionSPEZIAL(formel.Length) As Integer
		Dim wurzelLengthSPEZIAL(formel.Length) As Integer

		If pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 And pos_symbol = -1 And pos_klam = -1 And pos_bruch = -1 And _
pos_wurzel = -1 Then

			' No caret move here, because nothing is formatted afterwards.
			NurTextInTabellenZelleEinfuegen(formel, row, col, curTable)

		Else

			If pos_symbol <> -1 Then

				SymbolSuchenUndErsetzen(formel)

				If pos_klam <> -1 Then

					KlamSuchenUndErsetzen(formel)

				End If

				If pos_bruch <> -1 Then

					BruchSuchenUndErsetzen(formel)

				End If

				If pos_wurzel = -1 Then

					If pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

						anzahlTief = TiefSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

						anzahlHoch = HochSuchenUndErsetzen(formel, hochPositionSPEZIAL, hochLengthSPEZIAL)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = TiefUndHochSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, hochPositionSPEZIAL, hochLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlHoch = arrTemp(1)

					End If

				Else

					If pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

						anzahlWurzel = WurzelSuchenUndErsetzen(formel, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)

					ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = TiefUndWurzelSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlWurzel = arrTemp(1)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = HochUndWurzelSuchenUndErsetzen(formel, hochPositionSPEZIAL, hochLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlHoch = arrTemp(0)
						anzahlWurzel = arrTemp(1)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 Then

						Dim arrTemp(3) As Integer
						arrTemp = TiefHochUndWurzelSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, hochPositionSPEZIAL, hochLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlHoch = arrTemp(1)
						anzahlWurzel = arrTemp(2)

					End If

				End If

				NurTextInTabellenZelleEinfuegen(formel, row, col, curTable)

				' Put at the cell end before formatting. The offsets count back from here, so the
				' cell's text must end with formel.
				Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
				KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
				'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

				If pos_tiefgesetzt <> -1 Then

					TexteTiefsetzenUndWiederNormalsetzen(formel, anzahlTief, tiefPositionSPEZIAL, tiefLengthSPEZIAL, tc)

				End If

				If pos_hochgesetzt <> -1 Then

					TexteHochsetzenUndWiederNormalsetzen(formel, anzahlHoch, hochPositionSPEZIAL, hochLengthSPEZIAL, tc)

				End If

				If pos_wurzel <> -1 Then

					TexteHochsetzenUndWiederNormalsetzen(formel, anzahlWurzel, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL, tc)

				End If

			Else

				If pos_klam <> -1 Then

					KlamSuchenUndErsetzen(formel)

				End If

				If pos_bruch <> -1 Then

					BruchSuchenUndErsetzen(formel)

				End If

				If pos_wurzel = -1 Then

					If pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

						anzahlTief = TiefSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

						anzahlHoch = HochSuchenUndErsetzen(formel, hochPositionSPEZIAL, hochLengthSPEZIAL)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = TiefUndHochSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, hochPositionSPEZIAL, hochLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlHoch = arrTemp(1)

					End If

				Else

					If pos_tiefgesetzt = -1 And pos_hochgesetzt = -1 Then

						anzahlWurzel = WurzelSuchenUndErsetzen(formel, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)

					ElseIf pos_tiefgesetzt <> -1 And pos_hochgesetzt = -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = TiefUndWurzelSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlWurzel = arrTemp(1)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt = -1 Then

						Dim arrTemp(2) As Integer
						arrTemp = HochUndWurzelSuchenUndErsetzen(formel, hochPositionSPEZIAL, hochLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlHoch = arrTemp(0)
						anzahlWurzel = arrTemp(1)

					ElseIf pos_hochgesetzt <> -1 And pos_tiefgesetzt <> -1 Then

						Dim arrTemp(3) As Integer
						arrTemp = TiefHochUndWurzelSuchenUndErsetzen(formel, tiefPositionSPEZIAL, tiefLengthSPEZIAL, hochPositionSPEZIAL, hochLengthSPEZIAL, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL)
						anzahlTief = arrTemp(0)
						anzahlHoch = arrTemp(1)
						anzahlWurzel = arrTemp(2)

					End If

				End If

				NurTextInTabellenZelleEinfuegen(formel, row, col, curTable)

				Dim curCell As TableCell = curTable.Cells.GetItem(row, col)
				KursorAmEndeDerZelle(curCell, tc) 'Vermeidung dass die Tiefsetzung (siehe unten)
				'Sich auf die Zeile darunter überträgt (Wenn eine Einfügung der Zellen vorgenommen wird)!

				If pos_tiefgesetzt <> -1 Then

					TexteTiefsetzenUndWiederNormalsetzen(formel, anzahlTief, tiefPositionSPEZIAL, tiefLengthSPEZIAL, tc)

				End If

				If pos_hochgesetzt <> -1 Then

					TexteHochsetzenUndWiederNormalsetzen(formel, anzahlHoch, hochPositionSPEZIAL, hochLengthSPEZIAL, tc)

				End If

				If pos_wurzel <> -1 Then

					TexteHochsetzenUndWiederNormalsetzen(formel, anzahlWurzel, wurzelPositionSPEZIAL, wurzelLengthSPEZIAL, tc)

				End If

			End If

		End If

	End Sub

	'_____________________________________ Aktionen mit Formeln ___________________________________________________


	'________________________________________   Selektieren   ____________________________________________
	'Selektieren des Textes, der zwischen hoch oder Tiefgestellten Texten in einem String vorhanden ist:
	'Da immer der selbe String als Text übergeben wird kann dieser innerhalb der Routine zu den Codes noch gezählt
	'werden (weil Symbole umgeändert werden, usw.)
	Private Shared Sub TextteilSelectieren(ByVal text As String, ByVal abstandVomAnfang As Integer, ByVal anzahl As Integer, ByRef tc As TXTextControl.TextControl)
		' SelectAll only serves to read the document length. The selection is replaced two lines
		' below.
		tc.SelectAll()
		' Assumes text is the last content of the document. Example: document 120 characters, text
		' 20 gives start 100; abstandVomAnfang 3 then selects from 103. abstandVomAnfang and
		' anzahl must stay within text.
		Dim start As Integer = tc.Selection.Start + (tc.Selection.Length - text.Length)
		tc.Select((start + abstandVomAnfang), anzahl)
	End Sub

	Private Shared Sub TextteilSelectieren(ByVal abstandVomEnde As Integer, ByVal anzahl As Integer, ByRef tc As TXTextControl.TextControl)
		Dim length As Integer
		Dim start As Integer
		tc.SelectAll()
		start = tc.Selection.Start
		length = tc.Selection.Length
		' Counts from the end of the document. Example: length 120, abstandVomEnde 5, anzahl 2
		' selects 115 and 116. With anzahl larger than abstandVomEnde the selection reaches past
		' the end.
		tc.Select((start + length - abstandVomEnde), anzahl)
	End Sub

	'Selektieren des Textes, der zwischen hoch oder Tiefgestellten Texten in einer Zelle vorhanden ist:
	Private Shared Sub TextteilInTabellenzelleSelectieren(ByVal abstandVomAnfang As Integer, ByVal count As Integer, _
												   ByVal row As Integer, ByVal col As Integer, _
												   ByVal curTable As Table, ByRef tc As TXTextControl.TextControl)
		curTable.Cells.GetItem(row, col).Select()
		Dim start As Integer
		start = tc.Selection.Start
		' Offset is added unchanged from the cell start. Example: start 200, abstandVomAnfang 3,
		' count 2 selects 203 and 204. Nothing checks this against the cell length.
		tc.Select(start + abstandVomAnfang, count)
	End Sub

	Private Shared Sub TextteilInTabellenzelleSelectieren(ByVal row As Integer, ByVal col As Integer, _
									   ByVal curTable As Table, _
									   ByRef tc As TXTextControl.TextControl)
		curTable.Cells.GetItem(row, col).Select()
		Dim length As Integer
		Dim start As Integer
		start = tc.Selection.Start
		length = tc.Selection.Length
		' One character just in front of the position KursorAmEndeDerZelle uses. Example: start
		' 200, length 6 selects 204.
		tc.Select((start + length - 2), 1)
	End Sub

	Private Shared Sub TextteilInTabellenzelleSelectieren(ByVal count As Integer, ByVal row As Integer, ByVal col As Integer, _
									   ByVal curTable As Table, _
									   ByRef tc As TXTextControl.TextControl)
		curTable.Cells.GetItem(row, col).Select()
		Dim length As Integer
		Dim start As Integer
		start = tc.Selection.Start
		length = tc.Selection.Length
		' The count characters that end at the position KursorAmEndeDerZelle uses. Example: start
		' 200, length 6, count 2 selects 203 and 204.
		tc.Select((start + length - 1 - count), count)
	End Sub

	Private Shared Sub TextteilInTabellenzelleSelectieren(ByVal abstandVomAnfang As Integer, ByVal row As Integer, ByVal col As Integer, _
									   ByVal curTable As Table, _
									   ByRef tc As TXTextControl.TextControl, ByVal BoolVal As Boolean)
		curTable.Cells.GetItem(row, col).Select()
		Dim length As Integer
		Dim start As Integer
		start = tc.Selection.Start
		length = tc.Selection.Length
		' abstandVomAnfang counts from 1 here, and the selection runs to the position
		' KursorAmEndeDerZelle uses. Example: start 200, length 6, abstandVomAnfang 2 selects 201
		' to 204.
		tc.Select((start + abstandVomAnfang - 1), (length - abstandVomAnfang))
	End Sub

	''' <summary>
	''' Lowers the parts listed in positionen and Len. textCode must be exactly the string that was
	''' inserted, after every replacement, or the offsets land on the wrong characters. Only the
	''' first Anzahl entries are read, so the arrays may be longer. Anzahl 0 changes nothing.
	''' </summary>
	Private Shared Sub TexteTiefsetzenUndWiederNormalsetzen(ByVal textCode As String, _
																	   ByVal Anzahl As Integer, _
																	   ByRef positionen() As Integer, _
																	   ByRef Len() As Integer, _
																	   ByRef tc As TXTextControl.TextControl)

		For i As Integer = 0 To (Anzahl - 1)
			' Picks part i by counting back from the caret. The caret must stand directly behind
			' the inserted text, which is textCode.Length characters long, and positionen(i) is an
			' offset into that text. Example: caret 50, text of 10 characters, part at offset 3
			' with length 2 selects positions 43 and 44.
			tc.Select(tc.Selection.Start - textCode.Length + positionen(i), Len(i))
			'Teile tiefsetzen:
			TextteilTiefgesetzt(tc)

			' Returns the caret to the anchor with nothing selected. With the numbers above: 43 +
			' 2 - 3 - 2 + 10 = 50. Every pass therefore starts from the same anchor, and
			' normalsetzen resets the caret position so text typed next is not lowered.
			tc.Select(tc.Selection.Start + tc.Selection.Length - positionen(i) - Len(i) + textCode.Length, 0)
			'Teile normalsetzen:
			TextteilNormalgesetzt(tc)
		Next
	End Sub

	''' <summary>
	''' Raised counterpart of TexteTiefsetzenUndWiederNormalsetzen, with the same precondition. The
	''' caret must stand directly behind textCode, and only Anzahl entries are used.
	''' </summary>
	Private Shared Sub TexteHochsetzenUndWiederNormalsetzen(ByVal textCode As String, _
																	ByVal Anzahl As Integer, _
																	ByRef positionen() As Integer, _
																	ByRef Len() As Integer, _
																	ByRef tc As TXTextControl.TextControl)

		For i As Integer = 0 To (Anzahl - 1)
			tc.Select(tc.Selection.Start - textCode.Length + positionen(i), Len(i))
			'Teile hochsetzen:

			TextteilHochgesetzt(tc)

			' Same arithmetic as in TexteTiefsetzenUndWiederNormalsetzen: the caret ends at the
			' end of the inserted text, so a call for subscripts can come before or after this
			' one.
			tc.Select(tc.Selection.Start + tc.Selection.Length - positionen(i) - Len(i) + textCode.Length, 0)
			'Teile normalsetzen:
			TextteilNormalgesetzt(tc)
		Next
	End Sub
	'_________________________________   Selektieren   ______________________________________________

End Class

''' <summary>
''' Die Klasse AusgabeTabulator regelt die Aufstellung von Spaltentabulatoren und
''' die Positionierung des Schreibpunkts.
''' </summary>
Public Class AusgabeTabulator

	''' <summary>
	''' Struktur zur Aufnahme der einzelnen Tabulatoren
	''' </summary>
	Public Structure PrivatePropertiesOfTabs
		''' <summary>
		''' xLeft and xRight are the column edges in page units, with xRight = xLeft + Width. Frame
		''' values are pen widths; 0 means no line on that edge.
		''' </summary>
		Dim xLeft As Single
		Dim xRight As Single
		Dim yTop As Single
		Dim yBottom As Single
		Dim Width As Single
		Dim AlignmentHorizontal As String
		Dim AlignmentVertical As String
		Dim FrameLeft As Int32
		Dim FrameRight As Int32
		Dim FrameTop As Int32
		Dim FrameButom As Int32
		Dim Space As Single
	End Structure

	''' <summary>
	''' Struktur zur Aufname der Seitenkantengrößen 
	''' </summary>
	Public Structure PrivatePropertiesOfPage
		Dim BorderLeft As Single
		Dim BorderRight As Single
		Dim BorderTop As Single
		Dim BorderBottom As Single
		Dim BruttoWidth As Single
		Dim BruttoHeight As Single
		Dim PixWidth As Int32
	End Structure

	''' <summary>
	''' Aufnahmestruktur von Seitenkantengrößen (PrivatePropertiesOfPage) und Tabulatoren (PrivatePropertiesOfTabs) der druckaufzubereitenden Seiten
	''' </summary>
	Private Shared SeitenTabs() As PrivatePropertiesOfTabs
	''' <summary>
	''' set_SeitenTabs reads BruttoWidth and BorderLeft from here, so one of the Initialisiere
	''' routines must run before it.
	''' </summary>
	Public Shared PageProperties As PrivatePropertiesOfPage

	''' <summary>
	''' Initialisiert die Struktur der Seitenkantengröße anhand der Clientgröße der PictureBox
	''' </summary>
	Public Shared Sub InitialisiereDisplay(ByVal PicBox As PictureBox)
		PageProperties.BruttoWidth = PicBox.ClientSize.Width
		PageProperties.BruttoHeight = PicBox.ClientSize.Height
		PageProperties.BorderLeft = 0
		PageProperties.BorderRight = PicBox.ClientSize.Width
		PageProperties.BorderTop = 0
		PageProperties.BorderBottom = PicBox.ClientSize.Height
	End Sub

	''' <summary>
	''' Initialisiert die Struktur der Seitenkantengröße anhand der Bildgröße
	''' </summary>
	Public Shared Sub InitialisiereDisplay(ByVal image As Image)
		PageProperties.BruttoWidth = image.Width
		PageProperties.BruttoHeight = image.Height
		PageProperties.BorderLeft = 0
		PageProperties.BorderRight = image.Width
		PageProperties.BorderTop = 0
		PageProperties.BorderBottom = image.Height
	End Sub

	''' <summary>
	''' Initialisiert die Struktur der Seitenkantengröße anhand der Bitmapgröße
	''' </summary>
	Public Shared Sub InitialisiereBITMAP(ByVal BMP_Pic As System.Drawing.Bitmap)
		PageProperties.BruttoWidth = BMP_Pic.Width
		PageProperties.BruttoHeight = BMP_Pic.Height
		PageProperties.BorderLeft = 0
		PageProperties.BorderRight = BMP_Pic.Width
		PageProperties.BorderTop = 0
		PageProperties.BorderBottom = BMP_Pic.Height
	End Sub

	''' <summary>
	''' Initialisiert die Struktur der Seitenkantengröße mit dem Bitmap  
	''' </summary>
	Public Shared Sub InitialisierePrinterPicDisplay(ByVal CurBMP As Bitmap)

		PageProperties.BruttoWidth = CurBMP.Width
		PageProperties.BruttoHeight = CurBMP.Height
		PageProperties.BorderLeft = 0
		PageProperties.BorderRight = CurBMP.Width
		PageProperties.BorderTop = 0
		PageProperties.BorderBottom = CurBMP.Height

	End Sub

	''' <summary>
	''' druckt eine Zelle, mit Rahmen in der Darstellungsfläche
	''' </summary>
	Public Shared Sub PrintCell(ByVal Display As Graphics, ByVal cnt_Tab As Int32, ByRef CurPnt As Point, ByVal CellProperties As Rectangle, ByVal OutPut As Boolean)
		' The position below is computed even when OutPut is False, so a measuring pass without
		' drawing yields the same CurPnt as a drawing pass.
		Dim TabPen As Pen
		Dim TabBrush As SolidBrush
		'wenn ein Rahmen um die Zelle gedruckt werden soll, wird er hier bestimmt
		If OutPut Then
			TabPen = New Pen(System.Drawing.Color.Black)
			TabBrush = New SolidBrush(Color.Black)
			'wenn eine Linke Grenze mit einer Breite enthalten ist, wird sie links als Strich gedruckt
			If SeitenTabs(cnt_Tab).FrameLeft <> 0 Then
				TabPen.Width = SeitenTabs(cnt_Tab).FrameLeft
				Display.DrawLine(TabPen, CInt(SeitenTabs(cnt_Tab).xLeft), CellProperties.Y, CInt(SeitenTabs(cnt_Tab).xLeft), CellProperties.Y + CellProperties.Height)
			End If
			If SeitenTabs(cnt_Tab).FrameRight <> 0 Then
				TabPen.Width = SeitenTabs(cnt_Tab).FrameRight
				Display.DrawLine(TabPen, CInt(SeitenTabs(cnt_Tab).xRight), CellProperties.Y, CInt(SeitenTabs(cnt_Tab).xRight), CellProperties.Y + CellProperties.Height)
			End If
			If SeitenTabs(cnt_Tab).FrameTop <> 0 Then
				TabPen.Width = SeitenTabs(cnt_Tab).FrameTop
				Display.DrawLine(TabPen, CInt(SeitenTabs(cnt_Tab).xLeft), CellProperties.Y, CInt(SeitenTabs(cnt_Tab).xRight), CellProperties.Y)
			End If
			If SeitenTabs(cnt_Tab).FrameButom <> 0 Then
				TabPen.Width = SeitenTabs(cnt_Tab).FrameButom
				Display.DrawLine(TabPen, CInt(SeitenTabs(cnt_Tab).xLeft), CellProperties.Y + CellProperties.Height, CInt(SeitenTabs(cnt_Tab).xRight), CellProperties.Y + CellProperties.Height)
			End If
			TabPen.Dispose()
			TabBrush.Dispose()
		End If
		'berechnen der angrenzenden Position zur Zellengröße, je nach Zuteilung der Ausrichtung der Zelle
		Select Case SeitenTabs(cnt_Tab).AlignmentHorizontal
			' Left alignment starts at xLeft, indented by Space only when a left frame line is
			' present.
			Case "L"
				CurPnt.X = SeitenTabs(cnt_Tab).xLeft + IIf(SeitenTabs(cnt_Tab).FrameLeft <> 0, SeitenTabs(cnt_Tab).Space, 0)
			Case "C"
				' Centre alignment puts the cell's middle on the column's middle, e.g. xLeft 100,
				' xRight 300, cell width 50 gives X = 175; the result is rounded into the integer
				' point.
				CurPnt.X = ((SeitenTabs(cnt_Tab).xLeft + SeitenTabs(cnt_Tab).xRight) / 2) - (CellProperties.Width / 2)
			Case "R"
				' Right alignment ends the cell at xRight, pulled in by Space when FrameRight is
				' positive. Any other alignment letter leaves CurPnt.X unchanged.
				CurPnt.X = SeitenTabs(cnt_Tab).xRight - (CellProperties.Width + IIf(SeitenTabs(cnt_Tab).FrameRight > 0, SeitenTabs(cnt_Tab).Space, 0))
		End Select

	End Sub

	''' <summary>
	''' Initialisiert die Positionierung der Zellenmatrix durch decodieren der AusgabeKalkulationstabelle unter Briefvorlagen 
	''' </summary>
	Public Shared Sub set_SeitenTabs(ByVal TextCode As String)
		Dim Pos As Integer
		'definieren der Variablen
		Dim StringTabs As String
		Dim StartPos As Integer
		Dim EndPos As Integer
		Dim Space As Single
		Dim cnt As Integer
		Dim Strang As String

		'die Anzahl der Zeichen zwischen den Spalten wird erfragt
		Pos = InStr(TextCode, "SPACE=")
		' The SPACE value must be followed by a comma; it is the indent applied beside framed left
		' or right edges.
		If Pos <> 0 Then
			StartPos = Pos + Len("SPACE=")
			EndPos = InStr(StartPos, TextCode, ",")
			Space = CSng(Mid(TextCode, StartPos, EndPos - StartPos))
		Else
			Space = 0
		End If

		' The column array is rebuilt on every call.
		ReDim SeitenTabs(0)
		'die Position des Strings der einzelnen Zellen wird gesucht  Cell: "Breite/% L|R|C"
		StartPos = InStr(TextCode, "[COL]") + Len("[COL]")
		' The text between [COL] and [/COL] is a comma-separated list of cells such as "25/% L".
		EndPos = InStr(TextCode, "[/COL]") - 1
		StringTabs = Mid(TextCode, StartPos, EndPos - StartPos + 1)
		cnt = 0
		' EndPos starts at -1 so the first StartPos is 1; afterwards +2 steps over the comma.
		EndPos = -1
		'der Spaltenarray wird errechnet
		Do
			StartPos = EndPos + 2
			Pos = InStr(StartPos, StringTabs, ",")
			If Pos = 0 Then
				EndPos = Len(StringTabs)
			Else
				EndPos = Pos - 1
			End If
			Strang = Mid(StringTabs, StartPos, EndPos - StartPos + 1)
			ReDim Preserve SeitenTabs(cnt)
			With SeitenTabs(cnt)
				' Width is the percentage before the slash times BruttoWidth, e.g. "25/% L" on an
				' 800-wide page gives 200.
				.Width = (CDbl(Left(Strang, InStr(Strang, "/") - 1)) / 100) * PageProperties.BruttoWidth
				' The alignment is the last character of the cell entry.
				.AlignmentHorizontal = Right(Strang, 1)
				.Space = Space
				' Columns abut: each begins where the previous one ends, the first at BorderLeft.
				If cnt = 0 Then
					.xLeft = PageProperties.BorderLeft
				Else
					.xLeft = SeitenTabs(cnt - 1).xRight
				End If
				.xRight = .xLeft + .Width
			End With
			cnt = cnt + 1
		Loop Until Pos = 0

		'Bestimmung ob ein Rahmen von der Zelle gezogen wird um diese herum
		Pos = InStr(TextCode, "FRAME=")
		' FRAME= holds five characters per column: single digits for left, bottom, right and top,
		' and a fifth that is not read. Column 1 reads offsets 5 to 8.
		If Pos <> 0 Then
			StartPos = Pos + Len("FRAME=")
			For cnt = 0 To UBound(SeitenTabs)
				With SeitenTabs(cnt)
					.FrameLeft = CInt(Mid(TextCode, StartPos + cnt * 5, 1))
					.FrameButom = CInt(Mid(TextCode, StartPos + cnt * 5 + 1, 1))
					.FrameRight = CInt(Mid(TextCode, StartPos + cnt * 5 + 2, 1))
					.FrameTop = CInt(Mid(TextCode, StartPos + cnt * 5 + 3, 1))
				End With
			Next
		Else
			For cnt = 0 To UBound(SeitenTabs)
				With SeitenTabs(cnt)
					.FrameLeft = 0
					.FrameButom = 0
					.FrameRight = 0
					.FrameTop = 0
				End With
			Next
		End If
	End Sub

	''' <summary>
	''' Bestimmt die linke Seitenkante der Zelle
	''' </summary>
	Public Shared ReadOnly Property xLeftOfTab(ByVal Index As Int32) As Single
		Get
			' Index must lie between 0 and the highest column index set by set_SeitenTabs.
			xLeftOfTab = SeitenTabs(Index).xLeft
		End Get
	End Property

	''' <summary>
	''' Bestimmt die rechte Seitenkante der Zelle
	''' </summary>
	Public Shared ReadOnly Property xRightOfTab(ByVal Index As Int32) As Single
		Get
			xRightOfTab = SeitenTabs(Index).xRight
		End Get
	End Property

	''' <summary>
	''' gibt den höchsten Index der Zellen zurück
	''' </summary>
	Private Shared ReadOnly Property AnzahlTabs(ByVal Index As Int32) As Int32
		Get
			' Returns the upper bound, one less than the number of columns.
			AnzahlTabs = UBound(SeitenTabs)
		End Get
	End Property

End Class

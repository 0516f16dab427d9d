Imports MyDBCom
Imports MyDBCom.DBCommands
Imports MyDBCom.Spracheinstellungen
''' <summary>
''' Klasse, die die häufig benötigten Zusammenstellung von Textzeichen, abrufen von Datenbankeinträgen oder Formeln handhabt
''' </summary>
Public Class AusgabeKonstruktor


	''' <summary>
	''' Definiert und kontrolliert den Zugriff auf die DB
	''' </summary>
	Private _DBCom As DBCommands
	Private _Sprache As Spracheinstellungen
	Private _FIRM As String
	Private _MyPath As String

	''' <summary>
	''' Shared by all instances, so variables set for one output are visible to every
	''' AusgabeKonstruktor.
	''' </summary>
	Private Shared _OutputVariables As New System.Collections.Specialized.StringDictionary


	''' <summary>
	''' Definiert und kontrolliert den Zugriff auf die DB
	''' </summary>
	Public Property DBCom() As DBCommands
		Get
			DBCom = _DBCom
		End Get
		Set(ByVal Value As DBCommands)
			' FIRM and MyPath are copied when DBCom is set, so later changes on the DBCommands
			' object are not seen here; Value must not be Nothing.
			_DBCom = Value
			_FIRM = _DBCom.FIRM
			_MyPath = _DBCom.MyPath
		End Set
	End Property

	Public Property Sprache() As Spracheinstellungen
		Get
			Sprache = _Sprache
		End Get
		Set(ByVal Value As Spracheinstellungen)
			_Sprache = Value
		End Set
	End Property

	Public ReadOnly Property FIRM() As String
		Get
			FIRM = _FIRM
		End Get
	End Property

	Public ReadOnly Property MyPath() As String
		Get
			MyPath = _MyPath
		End Get
	End Property

	Public Shared Property OutputVariables() As System.Collections.Specialized.StringDictionary
		Get
			OutputVariables = _OutputVariables
		End Get
		Set(ByVal value As System.Collections.Specialized.StringDictionary)
			' Takes over the entries, so whoever holds the shared dictionary sees the new values.
			_OutputVariables.Clear()
			For Each Eintrag As DictionaryEntry In value
				_OutputVariables.Add(Eintrag.Key, Eintrag.Value)
			Next
		End Set
	End Property

#Region "Funktionen zum Abgriff auf die Datenbank"

	Public Shared ReadOnly Property VariableValueForOutput(ByVal CurVarName As String) As String
		Get
		' StringDictionary matches keys case-insensitively and returns Nothing for an unknown
		' name.
		Return _OutputVariables.Item(CurVarName)
		End Get
	End Property

	''' <summary>
	''' Zugriff auf die Formeln innerhalb der OP Formeltabelle
	''' </summary>
	''' <param name="CurFormulaNr">aktuelle Nummer der OP formelTabelle </param>
	''' <returns>Formelcode</returns>
	Public Function get_FormulaCodeFromDB(ByVal CurFormulaNr As String) As String
		' Single quotes in the number are doubled so it stays one SQL string literal.
		Dim SQLbefehl As String
		Dim rw As DataRow
		'die OP Formel wird ausgelesen
		SQLbefehl = "SELECT * FROM Tab_Formeln WHERE FormelNr='" + Replace(CurFormulaNr, "'", "''") + "';"
		'die zugehörigen Daten werden anhand des Inhalts der Zeichenkette gesucht und ausgelesen 
		rw = getDataTableFromDB(SQLbefehl, DBCom.ConNormDB).Rows(0)

		' Only the first matching row is used; with no match Rows(0) throws.
		get_FormulaCodeFromDB = rw.Item("FormelCode")
	End Function

	''' <summary>
	''' Nachsuche in der Textliste nach einem bestimmten Text je Land(TextID --> siehe Datenbank)
	''' </summary>
	''' <param name="CurTextID">Textschlüssel, dessen Bezeichner gesucht wird</param>
	''' <returns>die buchstabelere Auflistung des gesuchten Bezeichners</returns>
	Public Function get_TextElement(ByVal CurTextID As String) As String
		Dim SQLbefehl As String
		Dim rw As DataRow
		Dim rws As DataRow

		' For these FIRM values the text comes from the input language column, for all others from
		' the output column.
		If FIRM = "TORDETRO" Or FIRM = "ELBETIA" Or FIRM = "ELBETIAMERK" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX" Or FIRM = "PRIROTO" Then
			'die Textdaten werden aufgesucht
			SQLbefehl = "SELECT " + Sprache.LandesKennungInput + " FROM Tab_Language WHERE TextIndex='" + Replace(CurTextID, "'", "''") + "';"

			'die Datenzeile mit den benötigten Informationen wird eingelesen
			rws = getDataTableFromDB(SQLbefehl, DBCom.ConProgrDB).Rows(0)
			' A database NULL yields an empty string.
			get_TextElement = IIf(IsDBNull(rws.Item(Sprache.LandesKennungInput)), "", rws.Item(Sprache.LandesKennungInput))
		Else

			'die Textdaten werden aufgesucht
			SQLbefehl = "SELECT " + Sprache.LandesKennungOutput + " FROM Tab_Language WHERE TextIndex='" + Replace(CurTextID, "'", "''") + "';"

			'die Datenzeile mit den benötigten Informationen wird eingelesen
			rw = getDataTableFromDB(SQLbefehl, DBCom.ConProgrDB).Rows(0)
			get_TextElement = IIf(IsDBNull(rw.Item(Sprache.LandesKennungOutput)), "", rw.Item(Sprache.LandesKennungOutput))
		End If

	End Function

#End Region

	''' <summary>
	''' zeichnet eine Metadatei aus dem Programmpfad (FILE=) in die Ausgabefläche
	''' </summary>
	Public Sub draw_WMFFromFile(ByVal PrinterArea As Graphics, ByRef BasePnt As Point, ByVal CurText As String, ByVal Output As Boolean)
		Dim j As Int32
		Dim strFile As String
		Dim FrameImage As System.Drawing.Imaging.Metafile

		' The file name after FILE= runs to the next comma or the end of the text and is taken
		' relative to MyPath.
		j = InStr(CurText, "FILE=") + Len("FILE=")

		j = InStr(j, CurText, ",")
		If j = 0 Then
			j = Len(CurText) + 1
		End If

		strFile = Mid(CurText, InStr(CurText, "FILE=") + Len("FILE="), j - (InStr(CurText, "FILE=") + Len("FILE=")))
		' The metafile is loaded even when Output is False, so the vertical advance is the same in
		' a measuring pass.
		FrameImage = New System.Drawing.Imaging.Metafile(MyPath & strFile)
		With PrinterArea
			If Output Then .DrawImage(FrameImage, BasePnt)
		End With
		BasePnt.Y = BasePnt.Y + FrameImage.Height
		FrameImage.Dispose()
	End Sub


	Public Shared Sub draw_ImageFromList(ByVal PrinterArea As Graphics, ByRef BasePnt As Point, ByVal CurText As String, ByVal Output As Boolean, ByVal BMPCollection As ArrayList, ByVal LogoBMP As System.Drawing.Image)
		Dim StartPos As Int32
		Dim EndPos As Int32
		Dim MyFrameImageNr As Int32
		Dim MyFrameImage As System.Drawing.Image
		Dim MyFrameImageHeight As Single
		Dim MyFrameImageWidth As Single
		Dim ReSamePosOfNewLine As Int32
		Dim ReSizeByWidth As Boolean = True

		Dim Destination_Rectangle As Rectangle
		Dim Source_Rectangle As Rectangle

		Dim MyScale As Single
		Dim MyNewSizeX As Single
		Dim MyNewSizeY As Single

		' NR= runs to the next comma or the end of the text; 99999 selects LogoBMP, any other
		' number indexes BMPCollection from 0.
		StartPos = InStr(CurText, "NR=") + Len("NR=")

		EndPos = InStr(StartPos, CurText, ",")
		If EndPos = 0 Then
			EndPos = Len(CurText)
		Else
			EndPos = EndPos - 1
		End If

		MyFrameImageNr = Val(Mid(CurText, StartPos, EndPos - StartPos + 1))
		If MyFrameImageNr = 99999 Then
			MyFrameImage = LogoBMP
		Else
			MyFrameImage = BMPCollection.Item(MyFrameImageNr)
		End If


		' Native size in points: pixels / dpi * 72, e.g. 600 px at 300 dpi gives 144. MyNewSizeY
		' holds the width and MyNewSizeX the height; MyFrameImageHeight is the target width and
		' MyFrameImageWidth the target height.
		MyNewSizeY = MyFrameImage.Width / MyFrameImage.HorizontalResolution * 72
		MyNewSizeX = MyFrameImage.Height / MyFrameImage.VerticalResolution * 72

		StartPos = InStr(CurText, "WIDTH=")
		If StartPos = 0 Then
			StartPos = InStr(CurText, "SCALE=")
			If StartPos = 0 Then
				' Without WIDTH= or SCALE= the target width spans BasePnt.X to BruttoWidth, but
				' ReSizeByWidth stays True, so the image is drawn unscaled and this size only
				' feeds ADD_DY.
				MyFrameImageHeight = AusgabeTabulator.PageProperties.BruttoWidth - BasePnt.X
				MyScale = MyFrameImageHeight / MyNewSizeY
			Else
				StartPos = StartPos + Len("SCALE=")
				EndPos = InStr(StartPos, CurText, ",")
				If EndPos = 0 Then
					EndPos = Len(CurText)
				Else
					EndPos = EndPos - 1
				End If
				' SCALE=0 keeps the native point width; otherwise SCALE is a percentage of
				' BruttoWidth, e.g. 50 on an 800-wide page gives 400.
				If CSng(Mid(CurText, StartPos, EndPos - StartPos + 1)) = 0 Then
					MyFrameImageHeight = MyNewSizeY
					MyScale = MyFrameImageHeight / MyNewSizeY
				Else
					ReSizeByWidth = False
					MyFrameImageHeight = CSng(Mid(CurText, StartPos, EndPos - StartPos + 1)) / 100 * AusgabeTabulator.PageProperties.BruttoWidth
					MyScale = MyFrameImageHeight / MyNewSizeY
				End If
			End If
		Else
			ReSizeByWidth = False
			StartPos = StartPos + Len("WIDTH=")
			EndPos = InStr(StartPos, CurText, ",")
			If EndPos = 0 Then
				EndPos = Len(CurText)
			Else
				EndPos = EndPos - 1
			End If
			MyFrameImageHeight = CSng(Mid(CurText, StartPos, EndPos - StartPos + 1))
			MyScale = MyFrameImageHeight / MyNewSizeY
		End If
		StartPos = InStr(CurText, "HEIGHT=")
		If StartPos = 0 Then
			' Without HEIGHT= the height follows the same scale as the width, keeping the aspect
			' ratio.
			MyFrameImageWidth = MyScale * MyNewSizeX
		Else
			ReSizeByWidth = False
			StartPos = StartPos + Len("HEIGHT=")
			EndPos = InStr(StartPos, CurText, ",")
			If EndPos = 0 Then
				EndPos = Len(CurText)
			Else
				EndPos = EndPos - 1
			End If
			' HEIGHT is a percentage of BruttoHeight, as SCALE is of BruttoWidth.
			MyFrameImageWidth = CSng(Mid(CurText, StartPos, EndPos - StartPos + 1)) / 100 * AusgabeTabulator.PageProperties.BruttoHeight
		End If

		Source_Rectangle = New Rectangle(0, 0, MyFrameImage.Width, MyFrameImage.Height)
		Destination_Rectangle = New Rectangle(BasePnt.X, BasePnt.Y, MyFrameImageHeight, MyFrameImageWidth)
		With PrinterArea
			If Output Then
				If ReSizeByWidth Then
					.DrawImage(MyFrameImage, BasePnt)
				Else
					.DrawImage(MyFrameImage, Destination_Rectangle, Source_Rectangle, System.Drawing.GraphicsUnit.Pixel)
				End If
			End If
		End With
		' BasePnt moves down only when ADD_DY is present, by the target height.
		ReSamePosOfNewLine = InStr(CurText, "ADD_DY")
		If ReSamePosOfNewLine <> 0 Then
			BasePnt.Y = CInt(BasePnt.Y + MyFrameImageWidth)
		End If
	End Sub

End Class

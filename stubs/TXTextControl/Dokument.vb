' TX Text Control stand-in (stubs/TXTextControl): the document model. TX Text Control is a
' commercial library that cannot be had here, so this small library takes its place with the
' types and members the report parts 020 and 003 call. A document is a flat row of characters, as
' in TX: table cells, images and fields are characters of that row, so text positions, selections
' and cell positions behave as the callers expect. Units: twips, page size and margins in 1/100 inch.
Imports System.Drawing

Public Enum HorizontalAlignment
    Left = 0
    Center = 1
    Right = 2
    Justify = 3
End Enum

Public Enum VerticalAlignment
    Top = 0
    Center = 1
    Bottom = 2
End Enum

Public Enum HeaderFooterType
    Header = 1
    Footer = 4
End Enum

Public Enum ImageInsertionMode
    AsCharacter = 2
    AtActivePosition = 3
End Enum

Public Enum ImageSaveMode
    SaveAsFileReference = 0
    SaveAsData = 1
End Enum

Public Enum FontUnderlineStyle
    [Single] = 16912
    None = 20992
End Enum

Public Enum NumberFormat
    ArabicNumbers = 3
End Enum

''' <summary>One character of a text part with its format, its cell and an image or field.</summary>
Friend Class Zeichen
    Public Ch As Char
    Public FontName As String = "Arial"
    Public FontSize As Integer = 200
    Public Bold, Italic, Strikeout As Boolean
    Public Underline As FontUnderlineStyle = FontUnderlineStyle.None
    Public Baseline As Integer
    Public Absatz As New Absatzformat
    Public Zelle As TableCell
    Public Bild As Image
    Public Feld As Object

    Public Const Zellende As Char = ChrW(7)
    Public Const Objekt As Char = ChrW(&HFFFC)
    Public Const Seitenzahl As Char = ChrW(&HE000)

    Public Function Kopie() As Zeichen
        Return CType(MemberwiseClone(), Zeichen)
    End Function

    Public Sub FormatVon(z As Zeichen)
        FontName = z.FontName : FontSize = z.FontSize : Bold = z.Bold : Italic = z.Italic
        Strikeout = z.Strikeout : Underline = z.Underline : Baseline = z.Baseline : Absatz = z.Absatz
    End Sub

    Public Function GleichesFormat(z As Zeichen) As Boolean
        Return FontName = z.FontName AndAlso FontSize = z.FontSize AndAlso Bold = z.Bold AndAlso Italic = z.Italic _
            AndAlso Strikeout = z.Strikeout AndAlso Underline = z.Underline AndAlso Baseline = z.Baseline
    End Function

    Public ReadOnly Property IstUmbruch As Boolean
        Get
            Return Ch = vbLf OrElse Ch = vbCr OrElse Ch = ChrW(12) OrElse Ch = ChrW(11)
        End Get
    End Property

    ''' <summary>True when this character lies in cell z or in a table nested in z.</summary>
    Public Function InZelle(z As TableCell) As Boolean
        Dim c As TableCell = Zelle
        While c IsNot Nothing
            If c Is z Then Return True
            c = c.Tabelle.ElternZelle
        End While
        Return z Is Nothing
    End Function
End Class

Friend Class Absatzformat
    Public Alignment As HorizontalAlignment = HorizontalAlignment.Left
    Public LeftIndent As Integer
    Public AbsoluteLineSpacing As Integer
    Public Function Kopie() As Absatzformat
        Return CType(MemberwiseClone(), Absatzformat)
    End Function
End Class

''' <summary>A run of text with its own selection, tables and images: the body of the control, a header or a footer.</summary>
Public Class Textbereich
    Friend Zeichen As New List(Of Zeichen)
    Friend Vorlage As New Zeichen
    Friend Geaendert As Action
    Private ReadOnly _selection As Selection
    Private ReadOnly _tables As TableCollection
    Private ReadOnly _images As ImageCollection
    Private ReadOnly _pageNumberFields As PageNumberFieldCollection

    Friend Sub New()
        _selection = New Selection(Me)
        _tables = New TableCollection(Me)
        _images = New ImageCollection(Me)
        _pageNumberFields = New PageNumberFieldCollection(Me)
    End Sub

    Public ReadOnly Property Selection As Selection
        Get
            Return _selection
        End Get
    End Property

    Public ReadOnly Property Tables As TableCollection
        Get
            Return _tables
        End Get
    End Property

    Public ReadOnly Property Images As ImageCollection
        Get
            Return _images
        End Get
    End Property

    Public ReadOnly Property PageNumberFields As PageNumberFieldCollection
        Get
            Return _pageNumberFields
        End Get
    End Property

    Public ReadOnly Property ApplicationFields As List(Of ApplicationField)
        Get
            Dim l As New List(Of ApplicationField)
            For Each z In Zeichen
                Dim f = TryCast(z.Feld, ApplicationField)
                If f IsNot Nothing AndAlso Not l.Contains(f) Then l.Add(f)
            Next
            Return l
        End Get
    End Property

    Public Sub [Select](start As Integer, length As Integer)
        start = Math.Max(0, Math.Min(start, Zeichen.Count))
        length = Math.Max(0, Math.Min(length, Zeichen.Count - start))
        _selection.Setzen(start, length)
        Dim quelle As Zeichen = Nothing
        If length > 0 Then
            quelle = Zeichen(start)
        ElseIf start > 0 AndAlso (start = Zeichen.Count OrElse Zeichen(start - 1).Zelle Is Zeichen(start).Zelle) Then
            quelle = Zeichen(start - 1)
        ElseIf start < Zeichen.Count Then
            quelle = Zeichen(start)
        End If
        If quelle IsNot Nothing Then Vorlage.FormatVon(quelle)
    End Sub

    Public Sub SelectAll()
        [Select](0, Zeichen.Count)
    End Sub

    Friend ReadOnly Property Text As String
        Get
            Dim sb As New System.Text.StringBuilder
            For Each z In Zeichen
                sb.Append(If(z.Ch = TXTextControl.Zeichen.Zellende, vbTab, z.Ch))
            Next
            Return sb.ToString
        End Get
    End Property

    ''' <summary>Inserts text at pos in the format of vorlage; the characters join the cell at pos.</summary>
    Friend Sub Einfuegen(pos As Integer, text As String, vorlage As Zeichen, Optional feld As Object = Nothing, Optional bild As Image = Nothing)
        Dim zelle As TableCell = If(pos < Zeichen.Count, Zeichen(pos).Zelle, Nothing)
        Dim neu As New List(Of Zeichen)
        For Each c As Char In text
            Dim z = vorlage.Kopie()
            z.Ch = c : z.Zelle = zelle : z.Feld = feld : z.Bild = bild
            neu.Add(z)
        Next
        Zeichen.InsertRange(pos, neu)
        Aenderung()
    End Sub

    Friend Sub Loeschen(pos As Integer, anzahl As Integer)
        If anzahl > 0 Then Zeichen.RemoveRange(pos, anzahl)
        Aenderung()
    End Sub

    Friend Sub Aenderung()
        If Geaendert IsNot Nothing Then Geaendert()
    End Sub

    Friend Sub Leeren()
        Zeichen.Clear()
        _tables.Liste.Clear()
        Vorlage = New Zeichen
        _selection.Setzen(0, 0)
        Aenderung()
    End Sub
End Class

Public Class Selection
    Private ReadOnly _bereich As Textbereich
    Private _start, _length As Integer

    Friend Sub New(bereich As Textbereich)
        _bereich = bereich
    End Sub

    Friend Sub Setzen(start As Integer, length As Integer)
        _start = start : _length = length
    End Sub

    ''' <summary>
    ''' Start and Length are read-only in this stub, while in TX Text Control both can be set to
    ''' move the selection; here only Textbereich.Select changes them.
    ''' </summary>
    Public ReadOnly Property Start As Integer
        Get
            Return _start
        End Get
    End Property

    Public ReadOnly Property Length As Integer
        Get
            Return _length
        End Get
    End Property

    ''' <summary>Replaces the selected text; the caret then stands behind the new text.</summary>
    Public Property Text As String
        Get
            Return _bereich.Text.Substring(_start, _length)
        End Get
        Set(value As String)
            Dim vorlage = _bereich.Vorlage.Kopie()
            _bereich.Loeschen(_start, _length)
            _bereich.Einfuegen(_start, If(value, ""), vorlage)
            _bereich.Vorlage = vorlage
            Setzen(_start + If(value, "").Length, 0)
        End Set
    End Property

    Private Sub Anwenden(a As Action(Of Zeichen))
        a(_bereich.Vorlage)
        For i = _start To _start + _length - 1
            a(_bereich.Zeichen(i))
        Next
        _bereich.Aenderung()
    End Sub

    Public Property FontSize As Integer
        Get
            Return _bereich.Vorlage.FontSize
        End Get
        Set(value As Integer)
            Anwenden(Sub(z) z.FontSize = value)
        End Set
    End Property

    Public Property FontName As String
        Get
            Return _bereich.Vorlage.FontName
        End Get
        Set(value As String)
            Anwenden(Sub(z) z.FontName = value)
        End Set
    End Property

    Public Property Bold As Boolean
        Get
            Return _bereich.Vorlage.Bold
        End Get
        Set(value As Boolean)
            Anwenden(Sub(z) z.Bold = value)
        End Set
    End Property

    Public Property Italic As Boolean
        Get
            Return _bereich.Vorlage.Italic
        End Get
        Set(value As Boolean)
            Anwenden(Sub(z) z.Italic = value)
        End Set
    End Property

    Public Property Underline As FontUnderlineStyle
        Get
            Return _bereich.Vorlage.Underline
        End Get
        Set(value As FontUnderlineStyle)
            Anwenden(Sub(z) z.Underline = value)
        End Set
    End Property

    Public Property Strikeout As Boolean
        Get
            Return _bereich.Vorlage.Strikeout
        End Get
        Set(value As Boolean)
            Anwenden(Sub(z) z.Strikeout = value)
        End Set
    End Property

    ''' <summary>Raise (positive) or lower (negative) of the text in twips.</summary>
    Public Property Baseline As Integer
        Get
            Return _bereich.Vorlage.Baseline
        End Get
        Set(value As Integer)
            Anwenden(Sub(z) z.Baseline = value)
        End Set
    End Property

    ''' <summary>The format of the paragraphs touched by the selection. Setting one of its
    ''' properties, or assigning a new ParagraphFormat, changes those paragraphs.</summary>
    Public Property ParagraphFormat As ParagraphFormat
        Get
            Dim pf As New ParagraphFormat With {._auswahl = Me}
            Dim a = _bereich.Vorlage.Absatz
            pf._alignment = a.Alignment : pf._leftIndent = a.LeftIndent : pf._absoluteLineSpacing = a.AbsoluteLineSpacing
            Return pf
        End Get
        Set(value As ParagraphFormat)
            AbsatzAnwenden(value._gesetzt, value)
        End Set
    End Property

    Friend Sub AbsatzAnwenden(welche As Integer, pf As ParagraphFormat)
        Dim von = _start, bis = _start + _length
        Dim z = _bereich.Zeichen
        Dim zelle = If(von < z.Count, z(von).Zelle, Nothing)
        While von > 0 AndAlso Not z(von - 1).IstUmbruch AndAlso z(von - 1).Zelle Is zelle
            von -= 1
        End While
        While bis < z.Count AndAlso Not z(bis).IstUmbruch AndAlso z(bis).Ch <> Zeichen.Zellende
            bis += 1
        End While
        If bis < z.Count AndAlso z(bis).IstUmbruch Then bis += 1
        Dim cache As New Dictionary(Of Absatzformat, Absatzformat)
        Dim aendern = Function(alt As Absatzformat) As Absatzformat
                          Dim neu As Absatzformat = Nothing
                          If Not cache.TryGetValue(alt, neu) Then
                              neu = alt.Kopie()
                              If (welche And 1) <> 0 Then neu.Alignment = pf._alignment
                              If (welche And 2) <> 0 Then neu.LeftIndent = pf._leftIndent
                              If (welche And 4) <> 0 Then neu.AbsoluteLineSpacing = pf._absoluteLineSpacing
                              cache(alt) = neu
                          End If
                          Return neu
                      End Function
        For i = von To bis - 1
            z(i).Absatz = aendern(z(i).Absatz)
        Next
        _bereich.Vorlage.Absatz = aendern(_bereich.Vorlage.Absatz)
        _bereich.Aenderung()
    End Sub
End Class

Public Class ParagraphFormat
    Friend _alignment As HorizontalAlignment
    Friend _leftIndent, _absoluteLineSpacing, _gesetzt As Integer
    Friend _auswahl As Selection

    Public Sub New()
    End Sub

    Private Sub Setze(bit As Integer)
        _gesetzt = _gesetzt Or bit
        If _auswahl IsNot Nothing Then _auswahl.AbsatzAnwenden(bit, Me)
    End Sub

    Public Property Alignment As HorizontalAlignment
        Get
            Return _alignment
        End Get
        Set(value As HorizontalAlignment)
            _alignment = value : Setze(1)
        End Set
    End Property

    ''' <summary>Left indent in twips.</summary>
    Public Property LeftIndent As Integer
        Get
            Return _leftIndent
        End Get
        Set(value As Integer)
            _leftIndent = value : Setze(2)
        End Set
    End Property

    ''' <summary>Least line height in twips; 0 means single spacing after the font size.</summary>
    Public Property AbsoluteLineSpacing As Integer
        Get
            Return _absoluteLineSpacing
        End Get
        Set(value As Integer)
            _absoluteLineSpacing = value : Setze(4)
        End Set
    End Property
End Class

Public Class InputPosition
    Private ReadOnly _page, _textPosition As Integer
    Private ReadOnly _location As Point

    Friend Sub New(page As Integer, textPosition As Integer, location As Point)
        _page = page : _textPosition = textPosition : _location = location
    End Sub

    Public ReadOnly Property Page As Integer
        Get
            Return _page
        End Get
    End Property

    Public ReadOnly Property TextPosition As Integer
        Get
            Return _textPosition
        End Get
    End Property

    ''' <summary>Caret position in twips; Y counts down the pages, each as high as the page less its bottom margin.</summary>
    Public ReadOnly Property Location As Point
        Get
            Return _location
        End Get
    End Property
End Class

''' <summary>Page margins in 1/100 inch.</summary>
Public Class PageMargins
    Public Property Left As Integer
    Public Property Top As Integer
    Public Property Right As Integer
    Public Property Bottom As Integer

    Public Sub New()
    End Sub

    Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
        Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
    End Sub
End Class

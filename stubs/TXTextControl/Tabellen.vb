' TX Text Control stand-in (stubs/TXTextControl): tables, images, headers/footers, fields and
' sections. A table cell is the run of characters up to and including its end mark (Zeichen.Zellende).
Imports System.Drawing

Public Class TableCollection
    Implements IEnumerable
    Private ReadOnly _bereich As Textbereich
    Friend Liste As New List(Of Table)

    Friend Sub New(bereich As Textbereich)
        _bereich = bereich
    End Sub

    ''' <summary>Whether the cell edges are shown as thin lines on screen (they are not printed).</summary>
    Public Property GridLines As Boolean
        Get
            Return _gridLines
        End Get
        Set(value As Boolean)
            _gridLines = value
            _bereich.Aenderung()
        End Set
    End Property
    Private _gridLines As Boolean

    ''' <summary>Inserts an empty table at the caret; the caret then stands in its first cell.</summary>
    Public Sub Add(rows As Integer, columns As Integer, id As Integer)
        Dim pos = _bereich.Selection.Start
        Dim t As New Table(_bereich, id, rows, columns)
        t.ElternZelle = If(pos < _bereich.Zeichen.Count, _bereich.Zeichen(pos).Zelle, Nothing)
        Dim neu As New List(Of Zeichen)
        For Each c In t.Zellen
            Dim z = _bereich.Vorlage.Kopie()
            z.Ch = Zeichen.Zellende : z.Zelle = c : z.Feld = Nothing : z.Bild = Nothing
            c.Ende = z
            neu.Add(z)
        Next
        _bereich.Zeichen.InsertRange(pos, neu)
        Liste.Add(t)
        _bereich.Aenderung()
        _bereich.Select(pos, 0)
    End Sub

    Public Function GetItem(id As Integer) As Table
        Return Liste.LastOrDefault(Function(t) t.ID = id AndAlso t.Vorhanden)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.Where(Function(t) t.Vorhanden).ToList().GetEnumerator()
    End Function
End Class

Public Class Table
    Friend ReadOnly Bereich As Textbereich
    Friend ReadOnly ID As Integer
    Friend ElternZelle As TableCell
    Friend Zellen As New List(Of TableCell)
    Private ReadOnly _rows As TableRowCollection
    Private ReadOnly _columns As TableColumnCollection
    Private ReadOnly _cells As TableCellCollection

    Friend Sub New(bereich As Textbereich, id As Integer, rows As Integer, columns As Integer)
        Me.Bereich = bereich : Me.ID = id
        _rows = New TableRowCollection(Me, rows)
        _columns = New TableColumnCollection(columns)
        _cells = New TableCellCollection(Me)
        For r = 1 To rows
            For c = 1 To columns
                Zellen.Add(New TableCell(Me, r, c))
            Next
        Next
    End Sub

    Public ReadOnly Property Rows As TableRowCollection
        Get
            Return _rows
        End Get
    End Property

    Public ReadOnly Property Columns As TableColumnCollection
        Get
            Return _columns
        End Get
    End Property

    Public ReadOnly Property Cells As TableCellCollection
        Get
            Return _cells
        End Get
    End Property

    Friend ReadOnly Property Vorhanden As Boolean
        Get
            Return Bereich.Zeichen.Contains(Zellen(Zellen.Count - 1).Ende)
        End Get
    End Property

    Public Sub [Select]()
        Dim von = Zellen(0).Anfang
        Bereich.Select(von, Zellen(Zellen.Count - 1).EndIndex + 1 - von)
    End Sub
End Class

Public Class TableCell
    Friend ReadOnly Tabelle As Table
    Friend Ende As Zeichen
    Private ReadOnly _row, _column As Integer
    Private ReadOnly _cellFormat As New TableCellFormat

    Friend Sub New(t As Table, row As Integer, column As Integer)
        Tabelle = t : _row = row : _column = column
    End Sub

    Public ReadOnly Property Row As Integer
        Get
            Return _row
        End Get
    End Property

    Public ReadOnly Property Column As Integer
        Get
            Return _column
        End Get
    End Property

    Public ReadOnly Property CellFormat As TableCellFormat
        Get
            Return _cellFormat
        End Get
    End Property

    Friend ReadOnly Property EndIndex As Integer
        Get
            Return Tabelle.Bereich.Zeichen.IndexOf(Ende)
        End Get
    End Property

    ''' <summary>Index of the first character of the cell (its end mark when it is empty).</summary>
    Friend ReadOnly Property Anfang As Integer
        Get
            Dim z = Tabelle.Bereich.Zeichen
            Dim i = EndIndex
            While i > 0 AndAlso z(i - 1).InZelle(Me)
                i -= 1
            End While
            Return i
        End Get
    End Property

    ''' <summary>Selects the cell's text together with its end mark.</summary>
    Public Sub [Select]()
        Dim von = Anfang
        Tabelle.Bereich.Select(von, EndIndex + 1 - von)
    End Sub

    Public Property Text As String
        Get
            Dim von = Anfang
            Return Tabelle.Bereich.Text.Substring(von, EndIndex - von)
        End Get
        Set(value As String)
            Dim b = Tabelle.Bereich
            Dim von = Anfang
            Dim vorlage = b.Zeichen(von).Kopie()
            b.Loeschen(von, EndIndex - von)
            b.Einfuegen(von, If(value, ""), vorlage)
        End Set
    End Property
End Class

Public Class TableCellCollection
    Implements IEnumerable
    Private ReadOnly _tabelle As Table

    Friend Sub New(t As Table)
        _tabelle = t
    End Sub

    ''' <summary>row and column count from 1.</summary>
    Public Function GetItem(row As Integer, column As Integer) As TableCell
        Return _tabelle.Zellen((row - 1) * _tabelle.Columns.Count + column - 1)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return _tabelle.Zellen.GetEnumerator()
    End Function
End Class

''' <summary>Borders and text distances in twips. The CellFormat of a row passes each value on to the row's cells.</summary>
Public Class TableCellFormat
    Friend Zeile As TableRow
    Friend _top, _bottom, _left, _right As Integer
    Friend _leftDist As Integer = 60, _rightDist As Integer = 60, _bottomDist As Integer = 20, _topDist As Integer = 20
    Friend _vertical As VerticalAlignment

    Private Sub Setze(a As Action(Of TableCellFormat))
        If Zeile Is Nothing Then
            a(Me)
        Else
            For Each c In Zeile.Zellen
                a(c.CellFormat)
            Next
        End If
    End Sub

    Public Property TopBorderWidth As Integer
        Get
            Return _top
        End Get
        Set(value As Integer)
            Setze(Sub(f) f._top = value)
        End Set
    End Property

    Public Property BottomBorderWidth As Integer
        Get
            Return _bottom
        End Get
        Set(value As Integer)
            Setze(Sub(f) f._bottom = value)
        End Set
    End Property

    Public Property LeftBorderWidth As Integer
        Get
            Return _left
        End Get
        Set(value As Integer)
            Setze(Sub(f) f._left = value)
        End Set
    End Property

    Public Property RightBorderWidth As Integer
        Get
            Return _right
        End Get
        Set(value As Integer)
            Setze(Sub(f) f._right = value)
        End Set
    End Property

    Public Property LeftTextDistance As Integer
        Get
            Return _leftDist
        End Get
        Set(value As Integer)
            Setze(Sub(f) f._leftDist = value)
        End Set
    End Property

    Public Property RightTextDistance As Integer
        Get
            Return _rightDist
        End Get
        Set(value As Integer)
            Setze(Sub(f) f._rightDist = value)
        End Set
    End Property

    Public Property BottomTextDistance As Integer
        Get
            Return _bottomDist
        End Get
        Set(value As Integer)
            Setze(Sub(f) f._bottomDist = value)
        End Set
    End Property

    Public Property VerticalAlignment As VerticalAlignment
        Get
            Return _vertical
        End Get
        Set(value As VerticalAlignment)
            Setze(Sub(f) f._vertical = value)
        End Set
    End Property
End Class

Public Class TableRowCollection
    Private ReadOnly _zeilen As New List(Of TableRow)

    Friend Sub New(t As Table, rows As Integer)
        For r = 1 To rows
            _zeilen.Add(New TableRow(t, r))
        Next
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return _zeilen.Count
        End Get
    End Property

    Public Function GetItem(row As Integer) As TableRow
        Return _zeilen(row - 1)
    End Function
End Class

Public Class TableRow
    Private ReadOnly _tabelle As Table
    Private ReadOnly _row As Integer

    Friend Sub New(t As Table, row As Integer)
        _tabelle = t : _row = row
    End Sub

    ''' <summary>Minimum height in twips.</summary>
    Public Property MinimumHeight As Integer

    Friend ReadOnly Property Zellen As IEnumerable(Of TableCell)
        Get
            Return _tabelle.Zellen.Where(Function(c) c.Row = _row)
        End Get
    End Property

    Public ReadOnly Property CellFormat As TableCellFormat
        Get
            Dim f = Zellen.First().CellFormat
            Return New TableCellFormat With {.Zeile = Me, ._top = f._top, ._bottom = f._bottom, ._left = f._left, ._right = f._right,
                ._leftDist = f._leftDist, ._rightDist = f._rightDist, ._bottomDist = f._bottomDist, ._vertical = f._vertical}
        End Get
    End Property

    Public Sub [Select]()
        Dim von = Zellen.First().Anfang
        _tabelle.Bereich.Select(von, Zellen.Last().EndIndex + 1 - von)
    End Sub
End Class

Public Class TableColumnCollection
    Private ReadOnly _spalten As New List(Of TableColumn)

    Friend Sub New(columns As Integer)
        For c = 1 To columns
            _spalten.Add(New TableColumn)
        Next
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return _spalten.Count
        End Get
    End Property

    Public Function GetItem(column As Integer) As TableColumn
        Return _spalten(column - 1)
    End Function
End Class

Public Class TableColumn
    ''' <summary>Width in twips; 0 shares the free width of the table equally.</summary>
    Public Property Width As Integer
End Class

''' <summary>A picture in the text, loaded from FileName, scaled in percent.</summary>
Public Class Image
    Friend Bitmap As System.Drawing.Image
    Friend Ausrichtung As HorizontalAlignment
    Private _fileName As String

    Public Sub New()
    End Sub

    Public Property FileName As String
        Get
            Return _fileName
        End Get
        Set(value As String)
            _fileName = value
            Using ms As New IO.MemoryStream(IO.File.ReadAllBytes(Pfad.Datei(value)))
                Bitmap = New System.Drawing.Bitmap(System.Drawing.Image.FromStream(ms))
            End Using
        End Set
    End Property

    Public Property HorizontalScaling As Integer = 100
    Public Property VerticalScaling As Integer = 100
    Public Property SaveMode As ImageSaveMode = ImageSaveMode.SaveAsData

    ''' <summary>Displayed size in twips.</summary>
    Public ReadOnly Property Size As Size
        Get
            If Bitmap Is Nothing Then Return Size.Empty
            Dim dpiX = If(Bitmap.HorizontalResolution > 1, Bitmap.HorizontalResolution, 96), dpiY = If(Bitmap.VerticalResolution > 1, Bitmap.VerticalResolution, 96)
            Return New Size(CInt(Bitmap.Width / dpiX * 1440 * HorizontalScaling / 100), CInt(Bitmap.Height / dpiY * 1440 * VerticalScaling / 100))
        End Get
    End Property
End Class

Public Class ImageCollection
    Private ReadOnly _bereich As Textbereich

    Friend Sub New(bereich As Textbereich)
        _bereich = bereich
    End Sub

    ''' <summary>Inserts the image as a character at textPosition (-1: at the caret), aligned on its line.</summary>
    Public Sub Add(image As Image, alignment As HorizontalAlignment, textPosition As Integer, insertionMode As ImageInsertionMode)
        ' The insertionMode argument is ignored here, so the image always goes into the text flow
        ' as one character at textPosition; in TX Text Control, ImageInsertionMode decides whether
        ' it sits in the line or is anchored to a position with text flowing around it.
        image.Ausrichtung = alignment
        If textPosition < 0 Then textPosition = _bereich.Selection.Start
        _bereich.Einfuegen(textPosition, Zeichen.Objekt, _bereich.Vorlage, bild:=image)
        _bereich.Select(textPosition + 1, 0)
    End Sub
End Class

Public Class HeaderFooter
    Inherits Textbereich
    Friend ReadOnly Typ As HeaderFooterType

    Friend Sub New(typ As HeaderFooterType)
        Me.Typ = typ
    End Sub

    ''' <summary>Distance from the page edge in twips.</summary>
    Public Property Distance As Integer = 567
End Class

Public Class HeaderFooterCollection
    Implements IEnumerable
    Friend Liste As New List(Of HeaderFooter)
    Friend Geaendert As Action

    Public Sub Add(type As HeaderFooterType)
        If GetItem(type) Is Nothing Then Liste.Add(New HeaderFooter(type) With {.Geaendert = Geaendert})
        If Geaendert IsNot Nothing Then Geaendert()
    End Sub

    Public Function GetItem(type As HeaderFooterType) As HeaderFooter
        Return Liste.FirstOrDefault(Function(h) h.Typ = type)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

''' <summary>A field showing the page number, counted from its start number.</summary>
Public Class PageNumberField
    Friend ReadOnly StartNummer As Integer

    Public Sub New(startNumber As Integer, format As NumberFormat)
        ' The format argument is ignored here, so the page number is not given the chosen
        ' NumberFormat as TX Text Control would give it.
        StartNummer = startNumber
    End Sub

    Public Property Editable As Boolean = True
End Class

Public Class PageNumberFieldCollection
    Private ReadOnly _bereich As Textbereich

    Friend Sub New(bereich As Textbereich)
        _bereich = bereich
    End Sub

    Public Sub Add(field As PageNumberField)
        Dim pos = _bereich.Selection.Start
        _bereich.Einfuegen(pos, Zeichen.Seitenzahl, _bereich.Vorlage, feld:=field)
        _bereich.Select(pos + 1, 0)
    End Sub
End Class

''' <summary>A field of a loaded document (e.g. MERGEFIELD NAME); Text replaces its shown text.</summary>
Public Class ApplicationField
    Friend Bereich As Textbereich
    Private ReadOnly _typeName As String
    Private ReadOnly _parameters As String()

    Friend Sub New(bereich As Textbereich, typeName As String, parameters As String())
        Me.Bereich = bereich : _typeName = typeName : _parameters = parameters
    End Sub

    Public ReadOnly Property TypeName As String
        Get
            Return _typeName
        End Get
    End Property

    Public ReadOnly Property Parameters As String()
        Get
            Return _parameters
        End Get
    End Property

    Public Property Text As String
        Get
            Return New String(Bereich.Zeichen.Where(Function(z) z.Feld Is Me).Select(Function(z) z.Ch).ToArray())
        End Get
        Set(value As String)
            Dim von = Bereich.Zeichen.FindIndex(Function(z) z.Feld Is Me)
            If von < 0 Then Return
            Dim vorlage = Bereich.Zeichen(von)
            Bereich.Loeschen(von, Bereich.Zeichen.Where(Function(z) z.Feld Is Me).Count())
            Bereich.Einfuegen(von, If(value, ""), vorlage, feld:=Me)
        End Set
    End Property
End Class

Public Class SectionFormat
    Private ReadOnly _tc As TextControl

    Friend Sub New(tc As TextControl)
        _tc = tc
    End Sub

    ''' <summary>Page size in 1/100 inch.</summary>
    Public Property PageSize As Size
        Get
            Return _tc.PageSize
        End Get
        Set(value As Size)
            _tc.PageSize = value
        End Set
    End Property

    Public Property PageMargins As PageMargins
        Get
            Return _tc.PageMargins
        End Get
        Set(value As PageMargins)
            _tc.PageMargins = value
        End Set
    End Property
End Class

''' <summary>The document has one section: its format and headers/footers are those of the control.</summary>
Public Class Section
    Private ReadOnly _tc As TextControl

    Friend Sub New(tc As TextControl)
        _tc = tc
    End Sub

    Public ReadOnly Property Format As SectionFormat
        Get
            Return New SectionFormat(_tc)
        End Get
    End Property

    Public ReadOnly Property HeadersAndFooters As HeaderFooterCollection
        Get
            Return _tc.HeadersAndFooters
        End Get
    End Property
End Class

Public Class SectionCollection
    Implements IEnumerable
    Private ReadOnly _liste As New List(Of Section)

    Friend Sub New(tc As TextControl)
        _liste.Add(New Section(tc))
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return _liste.Count
        End Get
    End Property

    ''' <summary>index counts from 1.</summary>
    Public ReadOnly Property Item(index As Integer) As Section
        Get
            Return _liste(index - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return _liste.GetEnumerator()
    End Function
End Class

Public Enum ApplicationFieldFormat
    Unmodified = 0
End Enum

''' <summary>Which field types of a loaded document become ApplicationFields.</summary>
Public Class LoadSettings
    Public Property ApplicationFieldFormat As ApplicationFieldFormat
    Public Property ApplicationFieldTypeNames As String()
End Class

Friend Module Pfad
    ''' <summary>The callers build Windows paths; on Unix the backslashes become slashes.</summary>
    Function Datei(name As String) As String
        If IO.Path.DirectorySeparatorChar = "/"c Then Return name.Replace("\"c, "/"c)
        Return name
    End Function
End Module

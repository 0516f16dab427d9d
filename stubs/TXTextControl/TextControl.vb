' TX Text Control stand-in (stubs/TXTextControl): the Windows Forms control. It holds the document
' (Textbereich), shows its pages at ZoomFactor, loads and saves it and prints it through a
' PrintDocument. ServerTextControl is the same document without a window of its own.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>

Public Enum StreamType
    InternalUnicodeFormat = 0
    RichTextFormat = 1
    AdobePDFFormat = 2
    WordprocessingMLFormat = 3
End Enum

Public Enum EditMode
    Edit = 0
    [ReadOnly] = 2
End Enum

Public Enum ViewMode
    PrintLayout = 0
    PrintLayoutGridLines = 1
End Enum

Public Class TextControl
    Inherits ScrollableControl

    Friend Inhalt As New Textbereich
    Private ReadOnly _headersAndFooters As New HeaderFooterCollection
    Private ReadOnly _sections As SectionCollection
    Private _satz As Satz
    Private _pageSize As New Size(827, 1169)
    Private _pageMargins As New PageMargins(100, 100, 100, 100)
    Private _zoomFactor As Integer = 100
    Private _viewMode As ViewMode

    Public Sub New()
        DoubleBuffered = True
        AutoScroll = True
        BackColor = Color.Gray
        Inhalt.Geaendert = AddressOf Neu
        _headersAndFooters.Geaendert = AddressOf Neu
        _sections = New SectionCollection(Me)
    End Sub

    Private Sub Neu()
        _satz = Nothing
        Invalidate()
    End Sub

    Friend Function Gesetzt() As Satz
        If _satz Is Nothing Then _satz = Satz.Setzen(Me, True)
        Return _satz
    End Function

#Region "Document"
    Public ReadOnly Property Selection As Selection
        Get
            Return Inhalt.Selection
        End Get
    End Property

    Public ReadOnly Property Tables As TableCollection
        Get
            Return Inhalt.Tables
        End Get
    End Property

    Public ReadOnly Property Images As ImageCollection
        Get
            Return Inhalt.Images
        End Get
    End Property

    Public ReadOnly Property HeadersAndFooters As HeaderFooterCollection
        Get
            Return _headersAndFooters
        End Get
    End Property

    Public ReadOnly Property Sections As SectionCollection
        Get
            Return _sections
        End Get
    End Property

    Public Sub [Select](start As Integer, length As Integer)
        Inhalt.Select(start, length)
    End Sub

    Public Sub SelectAll()
        Inhalt.SelectAll()
    End Sub

    ''' <summary>Where the caret stands after the document has been laid out on pages.</summary>
    Public ReadOnly Property InputPosition As InputPosition
        Get
            Dim pos = Selection.Start
            Dim p = Gesetzt().Position(pos)
            Dim seitenHoehe = (PageSize.Height - PageMargins.Bottom) / 100.0F * 1440
            Return New InputPosition(p.Item1, pos, New Point(0, CInt((p.Item1 - 1) * seitenHoehe + p.Item2)))
        End Get
    End Property

    ''' <summary>Page size in 1/100 inch.</summary>
    Public Property PageSize As Size
        Get
            Return _pageSize
        End Get
        Set(value As Size)
            _pageSize = value
            Neu()
        End Set
    End Property

    Public Property PageMargins As PageMargins
        Get
            Return _pageMargins
        End Get
        Set(value As PageMargins)
            _pageMargins = value
            Neu()
        End Set
    End Property
#End Region

#Region "View"
    ''' <summary>Zoom in percent.</summary>
    Public Property ZoomFactor As Integer
        Get
            Return _zoomFactor
        End Get
        Set(value As Integer)
            _zoomFactor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>In Edit mode typed characters go in at the caret; ReadOnly only shows the document.</summary>
    Public Property EditMode As EditMode

    ''' <summary>PrintLayoutGridLines also shows the edges of the text area.</summary>
    Public Property ViewMode As ViewMode
        Get
            Return _viewMode
        End Get
        Set(value As ViewMode)
            _viewMode = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim s = Gesetzt()
        Dim g = e.Graphics
        Dim massstab = _zoomFactor / 100.0F * g.DpiX / 1440
        Const abstand = 10
        Dim b = s.SeiteB * massstab, h = s.SeiteH * massstab
        Dim groesse As New Size(CInt(b) + 2 * abstand, CInt((h + abstand) * s.Seiten.Count) + abstand)
        If AutoScrollMinSize <> groesse Then AutoScrollMinSize = groesse
        For nr = 0 To s.Seiten.Count - 1
            Dim x = AutoScrollPosition.X + abstand, y = AutoScrollPosition.Y + abstand + nr * (h + abstand)
            If y > Height OrElse y + h < 0 Then Continue For
            g.FillRectangle(Brushes.White, x, y, b, h)
            Dim zustand = g.Save()
            g.TranslateTransform(x, y)
            g.ScaleTransform(massstab, massstab)
            If _viewMode = ViewMode.PrintLayoutGridLines Then
                Using p As New Pen(Color.LightGray, 0)
                    g.DrawRectangle(p, PageMargins.Left * 14.4F, PageMargins.Top * 14.4F,
                                    s.SeiteB - (PageMargins.Left + PageMargins.Right) * 14.4F, s.SeiteH - (PageMargins.Top + PageMargins.Bottom) * 14.4F)
                End Using
            End If
            s.Zeichnen(g, nr, Tables.GridLines)
            g.Restore(zustand)
        Next
    End Sub

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        If EditMode <> EditMode.Edit Then Return
        ' Only Backspace, Enter and printable characters change the text, and no OnKeyDown
        ' override exists, so arrow keys and Delete do nothing here; in TX Text Control they move
        ' the caret and delete.
        If e.KeyChar = ChrW(8) Then
            If Selection.Length = 0 AndAlso Selection.Start > 0 Then Inhalt.Select(Selection.Start - 1, 1)
            Selection.Text = ""
        ElseIf e.KeyChar = vbCr OrElse Not Char.IsControl(e.KeyChar) Then
            Selection.Text = If(e.KeyChar = vbCr, vbLf, e.KeyChar.ToString)
        End If
    End Sub
#End Region

#Region "Load, Save, Print"
    ''' <summary>Loads a WordprocessingML (.docx) document, which is also the stand-in's internal format.</summary>
    Public Sub Load(path As String, type As StreamType, settings As LoadSettings)
        ' The type argument is ignored here, and every file is read as WordprocessingML; TX Text
        ' Control reads the format that the StreamType names, such as RTF or its internal format.
        DocxLeser.Laden(Me, Pfad.Datei(path), settings)
        Neu()
    End Sub

    Public Sub Save(path As String, type As StreamType)
        Dim datei = Pfad.Datei(path)
        Select Case type
            Case StreamType.AdobePDFFormat
                PdfSchreiber.Schreiben(Me, datei)
            Case StreamType.RichTextFormat
                RtfSchreiber.Schreiben(Me, datei)
            ' InternalUnicodeFormat also ends up here and is written as WordprocessingML, whereas
            ' TX Text Control writes its own internal format for it.
            Case Else
                DocxSchreiber.Schreiben(Me, datei)
        End Select
    End Sub

    ''' <summary>Prints the pages after the print dialog has been confirmed; without a printer it says so and prints nothing.</summary>
    Public Sub Print(documentName As String)
        If PrinterSettings.InstalledPrinters.Count = 0 Then
            MessageBox.Show("No printers are installed.")
            Return
        End If
        Using pd As New PrintDocument, dlg As New PrintDialog
            pd.DocumentName = documentName
            pd.DefaultPageSettings.PaperSize = New PaperSize("TX", PageSize.Width, PageSize.Height)
            dlg.Document = pd
            If dlg.ShowDialog() <> DialogResult.OK Then Return
            Dim s = Gesetzt()
            Dim nr = 0
            AddHandler pd.PrintPage,
                Sub(sender As Object, e As PrintPageEventArgs)
                    SeiteDrucken(e.Graphics, nr)
                    nr += 1
                    e.HasMorePages = nr < s.Seiten.Count
                End Sub
            pd.Print()
        End Using
    End Sub

    ''' <summary>Draws page nr (from 0) on a printer's Graphics in points, where text, lines and images have one scale.</summary>
    Friend Sub SeiteDrucken(g As Graphics, nr As Integer)
        g.PageUnit = GraphicsUnit.Point
        g.ScaleTransform(1 / 20.0F, 1 / 20.0F)
        Gesetzt().Zeichnen(g, nr, False)
    End Sub
#End Region
End Class

''' <summary>A TextControl used without showing it.</summary>
Public Class ServerTextControl
    Inherits TextControl
End Class

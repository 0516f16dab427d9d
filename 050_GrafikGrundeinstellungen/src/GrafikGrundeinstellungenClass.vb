''' <summary>
''' Shared settings of the 2D sketches: the dimension chains of the current sketch (drawn by
''' GrafikGrundelementeBauteileTeil3.draw_Bemassung), the scale of the fixed sizes (ticks,
''' offsets, margins) and the set-up of a drawing surface or a printed page.
''' </summary>
Public Class GrafikGrundeinstellungenClass

    ''' <summary>
    ''' One dimension chain from BasePnt1 to BasePnt2, Distance off the line at Angle degrees,
    ''' labelled BemText at AltPos (L, R, T, C); highlighted while NameOfTextBox has the focus.
    ''' </summary>
    Public Structure PrivatePropertiesOfBemassung
        Dim NameOfTextBox As String
        Dim Angle As Single
        Dim BasePnt1 As PointF
        Dim BasePnt2 As PointF
        Dim Distance As Single
        Dim BemText As String
        Dim AltPos As Char
    End Structure

    ''' <summary>
    ''' Dimension chains of the sketch being drawn; each sketch ReDims them before filling.
    ''' </summary>
    Public Shared BemKetten() As PrivatePropertiesOfBemassung

    ''' <summary>
    ''' Scale of the fixed sizes of a sketch, 1 on screen and on the print bitmaps.
    ''' </summary>
    Public Shared PicScale As Single = 1

    ''' <summary>
    ''' Input type compared with MyTextBox.InputTyp: 0, the numeric input type (EINGABE_ZAHL) that
    ''' the module forms' text boxes have.
    ''' </summary>
    Public Const USE_Replace As Integer = 0

    ''' <summary>
    ''' Prepares a surface for a module sketch: pixel units, smoothed lines and text.
    ''' </summary>
    Public Shared Sub ModulGrafikInitialisieren(ByVal Display As Graphics)
        Display.PageUnit = GraphicsUnit.Pixel
        Display.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Display.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
    End Sub

    ''' <summary>
    ''' Sets the page edges of the output from the printer's page: the page is drawn in points
    ''' (1/72 inch), the page settings are in hundredths of an inch.
    ''' </summary>
    Public Shared Sub PrinterInitialisieren(ByVal PrintDoc As System.Drawing.Printing.PrintDocument)
        Const Faktor As Single = 0.72
        With PrintDoc.DefaultPageSettings
            Ausgabe.AusgabeTabulator.PageProperties.BruttoWidth = .Bounds.Width * Faktor
            Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight = .Bounds.Height * Faktor
            Ausgabe.AusgabeTabulator.PageProperties.BorderLeft = .Margins.Left * Faktor
            Ausgabe.AusgabeTabulator.PageProperties.BorderRight = (.Bounds.Width - .Margins.Right) * Faktor
            Ausgabe.AusgabeTabulator.PageProperties.BorderTop = .Margins.Top * Faktor
            Ausgabe.AusgabeTabulator.PageProperties.BorderBottom = (.Bounds.Height - .Margins.Bottom) * Faktor
        End With
    End Sub

End Class

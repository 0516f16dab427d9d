' Shows a small window with a three-entry colour legend for two-dimensional screw graphics, with
' captions loaded from the database in the input language. Load fills the title and the three
' captions, then forces a repaint. Paint measures the captions once, sizes the window to the
' widest one, and draws each colour swatch with its caption 12 pixels below the previous one.
' Closing only hides the form, so the captions and size persist for the next showing. DBCom,
' Sprache and FIRM must be set before the form loads.
Imports GrafikGrundeinstellungen
Imports MyColorEinstellungen

Public Class frm_Legend2DScrewGrafics

    Public Property DBCom As MyDBCom.DBCommands
    Public Property Sprache As MyDBCom.Spracheinstellungen
    Public Property FIRM As String

    ''' <summary>
    ''' Holds the three captions at indices 0 to 2, filled on Load and read on every Paint.
    ''' </summary>
    Private CurTexte(2) As String
    ''' <summary>
    ''' Zero marks the captions as not yet measured, so the window is resized only on the first
    ''' Paint.
    ''' </summary>
    Private MaxTextLength As Single = 0

    Private Sub frm_Legend2DScrewGrafics_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        MyPicBox.Visible = False

        Me.Text = DBCom.TextByTextID("legtxt0000", Sprache.LandesKennungInput)

        CurTexte(0) = DBCom.TextByTextID("legtxt0001", Sprache.LandesKennungInput)
        CurTexte(1) = DBCom.TextByTextID("legtxt0002", Sprache.LandesKennungInput)
        ' One specific FIRM value selects a different text ID for the third (steel) caption.
        If FIRM = "ELBETIA" Then CurTexte(2) = DBCom.TextByTextID("legtxt0003f", Sprache.LandesKennungInput) Else CurTexte(2) = DBCom.TextByTextID("legtxt0003", Sprache.LandesKennungInput)

        Me.Invalidate()

    End Sub

    Private Sub frm_Legend2DScrewGrafics_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Me.Visible = False

        ' Cancelling the close keeps the instance and its state for reuse.
        e.Cancel = True

    End Sub

    Private Sub frm_Legend2DScrewGrafics_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim NewBmp As New System.Drawing.Bitmap(655, 600)
        Dim CurPaint As Graphics = e.Graphics

        Dim CurPoint As System.Drawing.Point

        Dim CurTextLength As Single

        CurPoint.X = 2
        CurPoint.Y = 2

        If MaxTextLength = 0 Then
            MaxTextLength = get_CurTextLength(CurPaint, CurTexte(0))
            CurTextLength = get_CurTextLength(CurPaint, CurTexte(1))
            If CurTextLength > MaxTextLength Then MaxTextLength = CurTextLength
            CurTextLength = get_CurTextLength(CurPaint, CurTexte(2))
            If CurTextLength > MaxTextLength Then MaxTextLength = CurTextLength

            ' A fixed height fits the three rows; the width adds 25 pixels to the widest caption,
            ' so a caption 180 wide gives a width of 205.
            Me.Height = 112
            Me.Width = CInt(25 + MaxTextLength)

        End If


        GrafikGrundelementeBauteileTeil1.draw_Legend(CurPaint, CurPoint, 20, ColorEinstellungen.MyColorTimberSH, CurTexte(0))

        CurPoint.Y = CurPoint.Y + 12
        GrafikGrundelementeBauteileTeil1.draw_Legend(CurPaint, CurPoint, 20, ColorEinstellungen.MyColorTimberHH, CurTexte(1))

        CurPoint.Y = CurPoint.Y + 12
        GrafikGrundelementeBauteileTeil1.draw_Legend(CurPaint, CurPoint, 20, ColorEinstellungen.MyColorSteel, CurTexte(2))

        NewBmp.Dispose()


    End Sub

    ''' <summary>
    ''' Uses a 9-point font with trailing spaces counted and returns only the measured width.
    ''' </summary>
    Private Function get_CurTextLength(ByVal CurDisplay As Graphics, ByVal CurText As String) As Single

        Dim CurFont As Font = New Font("MS Sans Serif", 9)
        Dim CurLength As Single
        Dim CurHeight As Single
        Dim sf As StringFormat = StringFormat.GenericTypographic

        sf.FormatFlags = StringFormatFlags.MeasureTrailingSpaces

        CurLength = CurDisplay.MeasureString(CurText, CurFont, 0, sf).Width
        CurHeight = CurDisplay.MeasureString(CurText, CurFont, 0, sf).Height

        sf.Dispose()
        CurFont.Dispose()

        Return CurLength

    End Function


End Class

''' <summary>
''' Members of a sketch: beam sections, insulation strips, fibre direction, section marks and the
''' legend rows. Every routine restores the caller's Display.Transform before returning.
''' </summary>
Public Class GrafikGrundelementeBauteileTeil1

    ''' <summary>
    ''' Fills the polygon Points (placed at StartPoint, turned by Drehwinkel degrees counter-clockwise
    ''' on screen) with FColor and draws its edges in LineColor. fill holds one flag per edge, the
    ''' edge from Points(i) to the next point: a digit is the pen width (0 or none: no line), "S"
    ''' marks a cut edge, drawn thin with a break zigzag. Schraffur hatches the face with lines at
    ''' SchraffurWinkel degrees.
    ''' </summary>
    Public Shared Sub draw_Balkenabschnitt(ByRef Display As Graphics, ByVal StartPoint As PointF, ByVal Drehwinkel As Single, _
                                           ByVal Points() As PointF, ByVal fill As String, ByVal FColor As Color, ByVal LineColor As Color, _
                                           Optional ByVal Schraffur As Boolean = False, Optional ByVal SchraffurWinkel As Single = 0)
        Dim OldMatrix As Drawing2D.Matrix = Display.Transform
        Dim FillBrush As New SolidBrush(FColor)
        Dim CurPen As Pen
        Dim i, n As Integer
        Dim Flag As String

        Display.TranslateTransform(StartPoint.X, StartPoint.Y)
        Display.RotateTransform(-Drehwinkel)
        Display.FillPolygon(FillBrush, Points)
        FillBrush.Dispose()

        If Schraffur Then
            draw_Schraffur(Display, Points, SchraffurWinkel, LineColor)
        End If

        n = UBound(Points) + 1
        For i = 0 To n - 1
            Flag = Mid(fill, i + 1, 1)
            If Flag = "S" Then
                draw_Schnittkante(Display, Points(i), Points((i + 1) Mod n), LineColor)
            ElseIf Val(Flag) > 0 Then
                CurPen = New Pen(LineColor, CSng(Val(Flag)))
                Display.DrawLine(CurPen, Points(i), Points((i + 1) Mod n))
                CurPen.Dispose()
            End If
        Next

        Display.Transform = OldMatrix
    End Sub

    ''' <summary>
    ''' An insulation layer: the face and edges as draw_Balkenabschnitt, with the insulation zigzag
    ''' running between the edges Points(0)-Points(3) and Points(1)-Points(2).
    ''' </summary>
    Public Shared Sub draw_Daemmstreifen(ByRef Display As Graphics, ByVal StartPoint As PointF, ByVal Drehwinkel As Single, _
                                         ByVal Points() As PointF, ByVal fill As String, ByVal FColor As Color, ByVal LineColor As Color)
        Dim OldMatrix As Drawing2D.Matrix = Display.Transform
        Dim CurPen As New Pen(LineColor)
        Dim Dicke, Laenge, t As Single
        Dim i, n As Integer

        draw_Balkenabschnitt(Display, StartPoint, Drehwinkel, Points, fill, FColor, LineColor)

        Dicke = Abstand(Points(0), Points(1))
        Laenge = Abstand(Points(0), Points(3))
        If Dicke > 0 Then
            ' One zigzag step per layer thickness, at least two.
            n = Math.Max(2, CInt(Laenge / Dicke))
            Dim Zickzack(n) As PointF
            For i = 0 To n
                t = CSng(i / n)
                If i Mod 2 = 0 Then
                    Zickzack(i) = Zwischenpunkt(Points(0), Points(3), t)
                Else
                    Zickzack(i) = Zwischenpunkt(Points(1), Points(2), t)
                End If
            Next
            Display.TranslateTransform(StartPoint.X, StartPoint.Y)
            Display.RotateTransform(-Drehwinkel)
            Display.DrawLines(CurPen, Zickzack)
        End If

        CurPen.Dispose()
        Display.Transform = OldMatrix
    End Sub

    ''' <summary>
    ''' Fibre direction: a double arrow Laenge long at Winkel degrees, set inside the member beside
    ''' the corner Pnt. Lage gives the side of the corner it lies on: first digit 1 to the right,
    ''' 3 to the left; second digit 1 below, 3 above (e.g. 13 at a bottom-left corner).
    ''' </summary>
    Public Shared Sub draw_FibreDirection(ByRef Display As Graphics, ByVal Pnt As PointF, ByVal Lage As Integer, _
                                          ByVal Laenge As Single, ByVal Winkel As Single, ByVal CurColor As Color)
        Dim OldMatrix As Drawing2D.Matrix = Display.Transform
        Dim CurPen As New Pen(CurColor)
        Dim CurBrush As New SolidBrush(CurColor)
        Dim sx As Single = If(Lage \ 10 = 3, -1, 1)
        Dim sy As Single = If(Lage Mod 10 = 3, -1, 1)
        Dim Spitze As Single = GrafikGrundeinstellungenClass.PicScale * 4
        Dim Pfeil(2) As PointF

        Display.TranslateTransform(Pnt.X + sx * 0.25F * Laenge, Pnt.Y + sy * 0.25F * Laenge)
        Display.RotateTransform(-Winkel)
        Display.DrawLine(CurPen, 0, 0, sx * Laenge, 0)
        ' Arrow heads at both ends.
        Pfeil(0) = New PointF(0, 0)
        Pfeil(1) = New PointF(sx * 2 * Spitze, -Spitze)
        Pfeil(2) = New PointF(sx * 2 * Spitze, Spitze)
        Display.FillPolygon(CurBrush, Pfeil)
        Pfeil(0) = New PointF(sx * Laenge, 0)
        Pfeil(1) = New PointF(sx * (Laenge - 2 * Spitze), -Spitze)
        Pfeil(2) = New PointF(sx * (Laenge - 2 * Spitze), Spitze)
        Display.FillPolygon(CurBrush, Pfeil)

        CurPen.Dispose()
        CurBrush.Dispose()
        Display.Transform = OldMatrix
    End Sub

    ''' <summary>
    ''' Section mark: a thick line Laenge long from Pnt at Winkel degrees, with an arrow at its end
    ''' pointing to the viewing side Richtung (1 left of the line, -1 right of it).
    ''' </summary>
    Public Shared Sub Draw_SchnittSymbol(ByRef Display As Graphics, ByVal Pnt As PointF, ByVal Winkel As Single, _
                                         ByVal Laenge As Single, ByVal Richtung As Integer)
        Dim OldMatrix As Drawing2D.Matrix = Display.Transform
        Dim CurPen As New Pen(Color.Black, 2)
        Dim Spitze As Single = GrafikGrundeinstellungenClass.PicScale * 4
        Dim Pfeil(2) As PointF

        Display.TranslateTransform(Pnt.X, Pnt.Y)
        Display.RotateTransform(-Winkel)
        Display.DrawLine(CurPen, 0, 0, Laenge, 0)
        Display.DrawLine(CurPen, Laenge, 0, Laenge, -Richtung * 0.5F * Laenge)
        Pfeil(0) = New PointF(Laenge, -Richtung * (0.5F * Laenge + Spitze))
        Pfeil(1) = New PointF(Laenge - Spitze, -Richtung * 0.5F * Laenge)
        Pfeil(2) = New PointF(Laenge + Spitze, -Richtung * 0.5F * Laenge)
        Display.FillPolygon(Brushes.Black, Pfeil)

        CurPen.Dispose()
        Display.Transform = OldMatrix
    End Sub

    ''' <summary>
    ''' One legend row at BasePnt: a colour box Laenge wide, framed black, and the text after it.
    ''' </summary>
    Public Shared Sub draw_Legend(ByVal Display As Graphics, ByVal BasePnt As Point, ByVal Laenge As Integer, _
                                  ByVal CurColor As Color, ByVal LegendText As String)
        Dim CurBrush As New SolidBrush(CurColor)
        Dim CurFont As New Font("MS Sans Serif", 9)

        Display.FillRectangle(CurBrush, BasePnt.X, BasePnt.Y + 1, Laenge, 9)
        Display.DrawRectangle(Pens.Black, BasePnt.X, BasePnt.Y + 1, Laenge, 9)
        Display.DrawString(LegendText, CurFont, Brushes.Black, BasePnt.X + Laenge + 3, BasePnt.Y - 1)

        CurBrush.Dispose()
        CurFont.Dispose()
    End Sub

    ''' <summary>
    ''' Cut edge: a thin line with a break zigzag in its middle.
    ''' </summary>
    Private Shared Sub draw_Schnittkante(ByVal Display As Graphics, ByVal P1 As PointF, ByVal P2 As PointF, ByVal LineColor As Color)
        Dim L As Single = Abstand(P1, P2)
        If L = 0 Then Exit Sub
        Dim z As Single = Math.Min(0.15F * L, GrafikGrundeinstellungenClass.PicScale * 6)
        ' Unit vector along the edge and its normal.
        Dim ux As Single = (P2.X - P1.X) / L, uy As Single = (P2.Y - P1.Y) / L
        Dim M As PointF = Zwischenpunkt(P1, P2, 0.5)
        Dim Linie(5) As PointF
        Dim CurPen As New Pen(LineColor)

        Linie(0) = P1
        Linie(1) = New PointF(M.X - ux * z, M.Y - uy * z)
        Linie(2) = New PointF(M.X - ux * z / 2 - uy * z, M.Y - uy * z / 2 + ux * z)
        Linie(3) = New PointF(M.X + ux * z / 2 + uy * z, M.Y + uy * z / 2 - ux * z)
        Linie(4) = New PointF(M.X + ux * z, M.Y + uy * z)
        Linie(5) = P2
        Display.DrawLines(CurPen, Linie)
        CurPen.Dispose()
    End Sub

    ''' <summary>
    ''' Parallel lines at Winkel degrees, 4 * PicScale apart, clipped to the polygon.
    ''' </summary>
    Private Shared Sub draw_Schraffur(ByVal Display As Graphics, ByVal Points() As PointF, ByVal Winkel As Single, ByVal LineColor As Color)
        Dim OldClip As Region = Display.Clip
        Dim Umriss As New Drawing2D.GraphicsPath
        Dim Rahmen As RectangleF
        Dim CurPen As New Pen(LineColor)
        Dim Mitte As PointF, r, y As Single

        Umriss.AddPolygon(Points)
        Rahmen = Umriss.GetBounds()
        Display.SetClip(Umriss, Drawing2D.CombineMode.Intersect)
        Mitte = New PointF(Rahmen.X + Rahmen.Width / 2, Rahmen.Y + Rahmen.Height / 2)
        r = Abstand(Rahmen.Location, Mitte)
        Dim OldMatrix As Drawing2D.Matrix = Display.Transform
        Display.TranslateTransform(Mitte.X, Mitte.Y)
        Display.RotateTransform(-Winkel)
        y = -r
        Do While y <= r
            Display.DrawLine(CurPen, -r, y, r, y)
            y += GrafikGrundeinstellungenClass.PicScale * 4
        Loop
        Display.Transform = OldMatrix
        Display.Clip = OldClip
        CurPen.Dispose()
        Umriss.Dispose()
    End Sub

    Private Shared Function Abstand(ByVal P1 As PointF, ByVal P2 As PointF) As Single
        Return CSng(Math.Sqrt((P2.X - P1.X) ^ 2 + (P2.Y - P1.Y) ^ 2))
    End Function

    Private Shared Function Zwischenpunkt(ByVal P1 As PointF, ByVal P2 As PointF, ByVal t As Single) As PointF
        Return New PointF(P1.X + t * (P2.X - P1.X), P1.Y + t * (P2.Y - P1.Y))
    End Function

End Class

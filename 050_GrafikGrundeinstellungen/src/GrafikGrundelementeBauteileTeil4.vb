' Draws structural load symbols with GDI+: a single force as an arrow with an optional label, a
' single moment as a quarter-circle arc with an arrowhead, and a distributed load as a filled band
' hatched with force arrows. Each routine saves Display.Transform and resets it. It then builds
' its own local frame by translating to the base point and rotating by the negated angle, so 0°
' points right and positive angles turn counterclockwise on screen. The saved matrix is written
' back afterwards. draw_Streckenlast reuses draw_SingleForce for its hatching arrows, which works
' because draw_SingleForce restores whatever transform was active when it was called. Pens,
' brushes and fonts created per call are disposed before return.
Imports System.Drawing

Public Class GrafikGrundelementeBauteileTeil4

    Public Shared Sub draw_SingleForce(ByRef Display As Graphics, _
                                        ByVal BasePnt As PointF, _
                                        ByVal Length As Single, _
                                        ByVal Angle As Single, _
                                        ByVal CurColor As Color, _
                                        Optional ByVal MassText As String = "")
        'Falls neues Bauteil zu integrieren ist, bitte BEntwurfsDraw_Teil4 erhöhen
        '****************************************************************
        'Einzelkraft an einem beliebigen Punkt "BasePnt" 
        'eintragen:
        'Parameter (Basispunkt, Richtung, Farbe,[Massext]
        'LastEditing: 24.03.06
        '****************************************************************
        Dim PenSingleForce As Pen
        Dim SingleForceFillBrush As SolidBrush
        Dim PolyLineArray() As PointF
        Dim FinishArrow As PointF
        Dim ForceFont As Font
        Dim OldMatrix As Drawing2D.Matrix
        Dim MeasuredWidth As Single
        Dim MeasuredHeight As Single
        Dim ForceTextBegin As Single
        Dim HeightForce As Single
        '*************************
        'Punktezuweisung der Einzelkraft:
        '*************************
        PenSingleForce = New Pen(CurColor, 2)
        SingleForceFillBrush = New SolidBrush(CurColor)

        ' In the local frame the shaft runs along +X from the origin to (Length, 0), and the head
        ' is a triangle 10 units long and 10 wide ending at that tip, so a Length below 10 makes
        ' the head reach back past the base point.
        FinishArrow.X = Length
        ReDim PolyLineArray(2)
        PolyLineArray(0).X = FinishArrow.X - 10
        PolyLineArray(0).Y = 5
        PolyLineArray(1).X = FinishArrow.X - 10
        PolyLineArray(1).Y = -5
        PolyLineArray(2) = FinishArrow

        '****************************************************
        'Zwischenspeichern Grund-Matrix von Display Transform
        '****************************************************
        OldMatrix = Display.Transform
        '****************************************************************
        'Zuweisung Einzelkraft
        '****************************************************************
        With Display
            ' ResetTransform means BasePnt is taken in device coordinates, ignoring any transform
            ' the caller had set on Display.
            .ResetTransform()
            .TranslateTransform(BasePnt.X, BasePnt.Y)
            ' Negated because GDI+ rotates clockwise with Y pointing down; Angle 90 makes the
            ' arrow point up on screen, -90 points it down.
            .RotateTransform(-Angle)
            .DrawLine(PenSingleForce, New PointF, FinishArrow)
            .FillPolygon(SingleForceFillBrush, PolyLineArray)
            '*****************************************
            .Transform = OldMatrix '*************************
            '****************************************************************
            'Eintrag der Masstext und des Masssymbols
            '****************************************************************
        End With
T_800_Text:
        '************************************************
        'Angabe der Schriftarten und der Schriftfarbe
        '************************************************
        ForceFont = New Font("MS Sans Serif", 9)
        'Messung der Umschlaglänge des Maßtextes
        Dim FormatMass As StringFormat
        FormatMass = StringFormat.GenericTypographic
        FormatMass.FormatFlags = StringFormatFlags.MeasureTrailingSpaces
        MeasuredWidth = Display.MeasureString(MassText, ForceFont, 0, FormatMass).Width
        MeasuredHeight = Display.MeasureString(MassText, ForceFont, 0, FormatMass).Height
        ' Horizontal label placement: with the tip to the right (cos > 0) the text's right edge
        ' sits at the tip's x, otherwise its left edge does, so the label stays on the shaft side
        ' of the tip. For Angle -90, cos is a tiny positive number, so the text ends at BasePnt.X.
        If Math.Cos(Angle / 180 * Math.PI) > 0 Then
            ForceTextBegin = CSng(BasePnt.X + (Length * Math.Cos(Angle / 180 * Math.PI) - MeasuredWidth))
        Else
            ForceTextBegin = CSng(BasePnt.X - (-Length * Math.Cos(Angle / 180 * Math.PI)))
        End If
        ' Vertical placement: for an upward arrow the text's bottom lies 5 units plus 2% of Length
        ' above the tip, otherwise its top lies that far below. Example: Angle -90, Length 30,
        ' BasePnt.Y 100 gives HeightForce 100 + 30.6 + 5 = 135.6.
        If Math.Sin(Angle / 180 * Math.PI) > 0 Then
            HeightForce = CSng(BasePnt.Y - (1.02 * Length * Math.Sin(Angle / 180 * Math.PI) + 5 + MeasuredHeight))
        Else
            HeightForce = CSng(BasePnt.Y + (-1.02 * Length * Math.Sin(Angle / 180 * Math.PI) + 5))
        End If
        Display.DrawString(MassText, ForceFont, SingleForceFillBrush, ForceTextBegin, HeightForce)
        ForceFont.Dispose()
        SingleForceFillBrush.Dispose()
        PenSingleForce.Dispose()
        '****************************************************************
    End Sub
    Public Shared Sub draw_SingleMoment(ByVal Display As Graphics, ByVal BasePnt As PointF, _
                                   ByVal Length As Single, ByVal Angle As Single, ByVal CurColor As Color, _
                                   ByVal DrehungUhr As Boolean)
        'Falls neues Bauteil zu integrieren ist, bitte BEntwurfsDraw_Teil4 erhöhen
        '****************************************************************
        'Vertikales Moment an einem beliebigen Punkt "BasePnt" 
        'eintragen:
        'Parameter (Basispunkt, Richtung, Farbe, Drehsinn)
        'LastEditing: 24.03.06
        '****************************************************************
        Dim PenSingleMoment As Pen
        Dim SingleMomentFillBrush As SolidBrush
        Dim PolyLineArray() As Point
        Dim Indent As Single
        '*************************
        'Punktezuweisung der Momente:
        '1. Bogen
        '*************************
        PenSingleMoment = New Pen(CurColor, 2)
        SingleMomentFillBrush = New SolidBrush(CurColor)
        '*****************************************************
        'Zwischenspeichern Grund-Matrix von Display Transform
        '*****************************************************
        Dim OldMatrix As Drawing2D.Matrix
        OldMatrix = Display.Transform
        ' Indent = Length/√2 is the arc radius; the bounding rectangle is centred on the local
        ' origin, so the arc is centred wherever the later translations move that origin.
        Indent = CSng(Length / Math.Sqrt(2))
        Dim RotBoundingRect As Rectangle
        RotBoundingRect = New Rectangle(CInt(-Indent), CInt(-Indent), CInt(2 * (Indent)), CInt(2 * (Indent)))


        '****************************************************************
        'Zuweisung Moment
        '****************************************************************
        With Display
            .ResetTransform()
            .TranslateTransform(BasePnt.X, BasePnt.Y)
            ' The extra 45° makes the arc's two end points lie on a line through BasePnt in the
            ' direction Angle, each Length/2 away from it, in both branches; for the clockwise
            ' case the ends sit at (-Indent/2, Indent/2) and (Indent/2, -Indent/2) before this
            ' rotation.
            .RotateTransform(-Angle + 45)
            ReDim PolyLineArray(2)
            ' Clockwise: starting at 180° and sweeping +90° (GDI+ sweeps clockwise) runs from the
            ' circle's left point to its top, and the origin is then moved to that top point so
            ' the head sits at the arc's end.
            If DrehungUhr = True Then
                .TranslateTransform(Indent / 2, Indent / 2)
                .DrawArc(PenSingleMoment, RotBoundingRect, 180, 90)
                .TranslateTransform(0, -Indent)
                PolyLineArray(0).X = -5
                PolyLineArray(0).Y = 5
                PolyLineArray(1).X = -5
                PolyLineArray(1).Y = -5
                ' PolyLineArray(2).Y is never set here; ReDim zeroes it, so the tip is (5, 0) and
                ' the head points along +X, the clockwise tangent at the top of the circle.
                PolyLineArray(2).X = 5
            Else
                ' Counterclockwise: a -90° sweep from the bottom point to the right point, after
                ' which the origin is moved to that right point.
                .TranslateTransform(-Indent / 2, -Indent / 2)
                .DrawArc(PenSingleMoment, RotBoundingRect, 90, -90)
                .TranslateTransform(Indent, 0)
                PolyLineArray(0).X = -5
                PolyLineArray(0).Y = 5
                PolyLineArray(1).X = 5
                PolyLineArray(1).Y = 5
                ' The third point's X stays 0 from ReDim, giving an upward-pointing head, the
                ' counterclockwise tangent at the circle's right point.
                PolyLineArray(2).Y = -5
            End If
            .FillPolygon(SingleMomentFillBrush, PolyLineArray)
            '*****************************************
            'Zurückschreiben alter Matrix - Grundelemente
            '*****************************************
            .Transform = OldMatrix
        End With
        SingleMomentFillBrush.Dispose()
        PenSingleMoment.Dispose()
        '****************************************************************
    End Sub
    Public Shared Sub draw_Streckenlast(ByVal Graph As Graphics, ByVal Pnt_L As PointF, _
                                        ByVal Pnt_R As PointF, ByVal Direction As Char, _
                                        ByVal Size As Single, ByVal FillColor As Color, _
                                        ByVal BorderColor As Color)
        '************************************************************
        '*Query - Hatching speeds up the painting
        '* for vertical - Query_Angle = 90 or (180-90) [degree]
        '* for rectangles - Query_Angle = 0 or 180 [degree]
        '************************************************************
        Dim DeltaX As Single
        Dim Pnt_ As PointF
        Dim IncMax As Integer
        Dim i As Integer
        Dim FillBrush As SolidBrush
        Dim BorderPen As Pen
        Dim HondenRun As Single
        Dim HondenRise As Single
        Dim StreckenAngle As Single
        Dim OldMatrix As System.Drawing.Drawing2D.Matrix
        Dim ReturnArray(3) As PointF
        '****************************************************************
        'wenn "FillColor" = Transparent oder Grundfarbe, dann keine Füllung
        '****************************************************************
        FillBrush = New SolidBrush(FillColor)
        BorderPen = New Pen(BorderColor, 2)
        '************************************************
        'Berechnung des "Parallelogramms"
        '************************************************
        HondenRun = CSng(Math.Sqrt(Math.Pow(Pnt_R.X - Pnt_L.X, 2) + Math.Pow(Pnt_R.Y - Pnt_L.Y, 2)))
        ' Twice Size gives the band height, which also serves as each hatching arrow's length and
        ' as the target spacing between arrows.
        HondenRise = 2 * Size                   '"Höhe der Querkraft - Y-Axis"
        ' Slope angle in degrees; equal X values give ±Infinity in Single division and so ±90°.
        StreckenAngle = CSng(Math.Atan((Pnt_R.Y - Pnt_L.Y) / (Pnt_R.X - Pnt_L.X)) * 180 / Math.PI)
        '****************************************************************
        'Zwischenspeichern Grund-Matrix von Display Transform
        '****************************************************************
        OldMatrix = Graph.Transform
        '****************************************************************
        'Transformation innerhalb von Graph
        '****************************************************************
        With Graph
            .ResetTransform()
            '*****************************************
            .TranslateTransform(Pnt_L.X, Pnt_L.Y)
            ' Only Direction "Q" tilts the band onto the line Pnt_L–Pnt_R; any other value keeps
            ' it horizontal, with its length still equal to the distance between the points.
            If Direction = "Q" Then _
                            .RotateTransform(StreckenAngle)
            ' The rectangle runs along the base line and extends upward on screen (negative Y) by
            ' HondenRise.
            ReturnArray(0).X = 0
            ReturnArray(0).Y = 0
            ReturnArray(1).X = ReturnArray(0).X + HondenRun
            ReturnArray(1).Y = ReturnArray(0).Y
            ReturnArray(2).X = ReturnArray(1).X
            ReturnArray(2).Y = ReturnArray(1).Y - HondenRise
            ReturnArray(3).X = ReturnArray(0).X
            ReturnArray(3).Y = ReturnArray(2).Y
            .FillPolygon(FillBrush, ReturnArray)
            ' Number of gaps between arrows: distance 100 and Size 15 give Rise 30 and IncMax =
            ' Ceiling(3.33) = 4, so the loop draws 5 arrows 25 apart, including both ends.
            IncMax = CInt(Math.Ceiling(HondenRun / HondenRise))
            ' These points are in device coordinates because draw_SingleForce resets the
            ' transform; each arrow starts at the band's top (Pnt_L.Y minus Rise) and points down
            ' with length Rise, so its tip reaches Pnt_L.Y, and the arrows do not follow the "Q"
            ' rotation.
            Pnt_.Y = Pnt_L.Y - HondenRise
            'Transformationswerte für Vertikale und Rechteck
            'Layout: Pfeile bei Querlast bis an die Last aufzutragen!
            'Layout: Pfeil immer rechtwinklig zur Basislinie
            'Pfeilspitze mit Start des Beginnes!
            'Lastbaustein (Viereck) immer paralel zur Basislinie
            'Hatching
            For i = 0 To IncMax
                'Rosszahndarstellung im Liniendraw_Masskette(Legacy Pen)!
                Pnt_.X = Pnt_L.X + (HondenRun / IncMax * i)
                ' draw_SingleForce writes back the transform it found, so the translated (and
                ' possibly rotated) frame is still active for the border drawn below.
                draw_SingleForce(Graph, Pnt_, HondenRise, -90, BorderColor, "")
            Next i
            '****************************************************************
            'Umrandung des Lastbausteins
            '****************************************************************
            BorderPen.DashStyle = Drawing2D.DashStyle.Solid
            ' On i = 4 the outline closes from the last corner back to corner 0.
            For i = 1 To 4
                If i = 4 Then
                    .DrawLine(BorderPen, ReturnArray(i - 1).X, ReturnArray(i - 1).Y, ReturnArray(0).X, ReturnArray(0).Y)
                Else
                    .DrawLine(BorderPen, ReturnArray(i - 1).X, ReturnArray(i - 1).Y, ReturnArray(i).X, ReturnArray(i).Y)
                End If
            Next i
            '**************************************''***************************
            'Transformation innerhalb von Graph auf die Ausgangswerte zurücktransformieren
            '****************************************************************
            .Transform = OldMatrix
        End With
T_200_Exit:
        FillBrush.Dispose()
        BorderPen.Dispose()
    End Sub

End Class

Partial Public Class BiegesteifeRahmenecke

    ''' <summary>
    ''' Middle piece: its left edge runs from the origin down L1_2 long, leaning Alfa1_1 from the
    ''' vertical; it is B1_1 wide, and its top edge (y = 0) reaches L1_1 * cos(Alfa1_1) *
    ''' tan(Alfa1_2) further right, where the right piece starts.
    ''' </summary>
    Private Function BerechnePunkteFuerHolzteilMitten() As Point3D()
        Dim unten As Point = New Point(0, 0) + L1_2 * Achse1()
        Return Prisma(New Point(0, 0), unten, unten + New Vector(B1_1, 0), New Point(AnfangRechts(), 0))
    End Function

    ''' <summary>
    ''' Lower piece (column): below the middle piece, B2_1 wide and L2_1 long on the same slope.
    ''' </summary>
    Private Function BerechnePunkteFuerHolzteilUnten() As Point3D()
        Dim oben As Point = New Point(0, 0) + L1_2 * Achse1()
        Dim unten As Point = oben + L2_1 * Achse1()
        Return Prisma(oben, unten, unten + New Vector(B2_1, 0), oben + New Vector(B2_1, 0))
    End Function

    ''' <summary>
    ''' Right piece (rafter): rising at Alfa2_1 from the middle piece's top corner, L2_2 long and
    ''' B2_2 high, its far end cut at Alfa2_2 from the normal of its axis.
    ''' </summary>
    Private Function BerechnePunkteFuerHolzteilObenRechts() As Point3D()
        Dim r As New Vector(Math.Cos(Alfa2_1), Math.Sin(Alfa2_1))
        Dim n As New Vector(-Math.Sin(Alfa2_1), Math.Cos(Alfa2_1))
        Dim anfang As Point = New Point(0, 0) + AnfangRechts() * r
        Dim ende As Point = anfang + L2_2 * r
        Return Prisma(anfang, ende, ende + B2_2 * n + B2_2 * Math.Tan(Alfa2_2) * r, anfang + B2_2 * n)
    End Function

    ''' <summary>
    ''' Downward axis of middle piece and column, leaning Alfa1_1 from the vertical.
    ''' </summary>
    Private Function Achse1() As Vector
        Return New Vector(Math.Sin(Alfa1_1), -Math.Cos(Alfa1_1))
    End Function

    Private Function AnfangRechts() As Double
        Return B1_1 + L1_1 * Math.Cos(Alfa1_1) * Math.Tan(Alfa1_2)
    End Function

    ''' <summary>
    ''' The eight corners of a block over the outline q0..q3 in the XY plane: 0 to 3 at z = 0,
    ''' 4 to 7 in the same order at z = Tiefe.
    ''' </summary>
    Private Function Prisma(ByVal q0 As Point, ByVal q1 As Point, ByVal q2 As Point, ByVal q3 As Point) As Point3D()
        Dim punkteArray(7) As Point3D
        Dim q() As Point = {q0, q1, q2, q3}
        For i As Integer = 0 To 3
            punkteArray(i) = New Point3D(q(i).X, q(i).Y, 0)
            punkteArray(i + 4) = New Point3D(q(i).X, q(i).Y, Tiefe)
        Next
        Return punkteArray
    End Function

End Class

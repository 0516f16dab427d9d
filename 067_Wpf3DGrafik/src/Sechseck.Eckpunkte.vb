Partial Public Class Sechseck

    ''' <summary>
    ''' Regular hexagon in the XZ plane around Point0 = origin: Radius is the distance to the middle
    ''' of a side, SeiteA = 2 * Radius / Sqrt(3) the side and the distance to a corner. Point1 lies
    ''' on +X, the others follow every 60 degrees toward +Z, as in SechseckigePrismaRohrY.
    ''' </summary>
    Private Sub berechneParameter()
        _seiteA = 2 * Radius / Math.Sqrt(3)
        _point0 = New Point3D(0, 0, 0)
        _point1 = New Point3D(_seiteA, 0, 0)
        _point2 = New Point3D(_seiteA / 2, 0, Radius)
        _point3 = New Point3D(-_seiteA / 2, 0, Radius)
        _point4 = New Point3D(-_seiteA, 0, 0)
        _point5 = New Point3D(-_seiteA / 2, 0, -Radius)
        _point6 = New Point3D(_seiteA / 2, 0, -Radius)
    End Sub

End Class

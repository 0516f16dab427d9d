Partial Public Class VerbindungMitBalkenschuh

    ''' <summary>
    ''' A secondary beam (X -8..0) hung into a beam shoe on the side face X = 0 of a main beam
    ''' (X 0..4), built like Holzverbindung.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        Dim body1 As New ParallelepipedWithTriangles(New Point3D(-8, 0.1, -2), New Point3D(0, 0.1, -2), New Point3D(0, 0.1, 2), New Point3D(-8, 0.1, 2), New Point3D(-8, 3, -2), New Point3D(0, 3, -2), New Point3D(0, 3, 2), New Point3D(-8, 3, 2), Colors.Chocolate, 0.5, Colors.Beige, 1, MainViewport)
        Dim body2 As New ParallelepipedWithTriangles(New Point3D(0, -1, -5), New Point3D(4, -1, -5), New Point3D(4, -1, 5), New Point3D(0, -1, 5), New Point3D(0, 3, -5), New Point3D(4, 3, -5), New Point3D(4, 3, 5), New Point3D(0, 3, 5), Colors.Chocolate, 0.5, Colors.Beige, 1, MainViewport)
        body1.KonfiguriereForm(0, 0)
        body2.KonfiguriereForm(0, 0)

        ' Shoe axes: X along the heights, Y along the lengths, Z across BreiteBoden. Turned a quarter
        ' about Z, its heights run up, its side plates along the secondary beam on both sides, and
        ' its base plate lies on the main beam's face.
        Dim schuh As New Balkenschuh(4.1, 2, 2, 2, 0.5, 2, 0.1, Nothing, Nothing, 1, 0.2, 0.5, 2, 0.1, Nothing, Nothing, Nothing, 0.05, Colors.LightGray, 1, MainViewport)
        schuh.KonfiguriereForm(segments1, segments2)
        Dim transformcomp As Transform3DGroup = GetTransform3DGroup(GetRotate3DTransform(New Vector3D(0, 0, 1), 90, New Point3D(0, 0, 0)))
        SetTransformToTransform3DGroup(transformcomp, GetTranslate3DTransform(0, 0, -2.05))
        schuh.Model.Transform = transformcomp

        Me.Add(schuh.Model)
        Me.Add(body1.Model)
        Me.Add(body2.Model)
    End Sub

End Class

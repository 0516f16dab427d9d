Partial Public Class SechseckigePrismaRohrY

   ''' <summary>
   ''' The lower ring Point1 to Point6 lies at y = 0 like the corners of Sechseck (Point1 on +X,
   ''' then every 60 degrees toward +Z); the upper ring Point1h to Point6h lies Height above it.
   ''' </summary>
   Private Sub berechneParameter()
      Dim oben As New Vector3D(0, Height, 0)
      _seiteA = 2 * Radius / Math.Sqrt(3)
      _point1 = New Point3D(_seiteA, 0, 0)
      _point2 = New Point3D(_seiteA / 2, 0, Radius)
      _point3 = New Point3D(-_seiteA / 2, 0, Radius)
      _point4 = New Point3D(-_seiteA, 0, 0)
      _point5 = New Point3D(-_seiteA / 2, 0, -Radius)
      _point6 = New Point3D(_seiteA / 2, 0, -Radius)
      _point1h = _point1 + oben
      _point2h = _point2 + oben
      _point3h = _point3 + oben
      _point4h = _point4 + oben
      _point5h = _point5 + oben
      _point6h = _point6 + oben
   End Sub

End Class

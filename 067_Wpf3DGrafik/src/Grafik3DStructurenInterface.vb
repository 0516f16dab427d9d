''' <summary>
''' Groups three plain value structures: a point with a boolean flag and an index, a centre with two
''' lengths and a width, and a radius with a centre. The class itself has no members besides these
''' nested types.
''' </summary>
Public Class Grafik3DStructurenInterface

    Public Structure Punkt3D
        Dim gehoert As Boolean
        Dim punkt As System.Windows.Media.Media3D.Point3D
        Dim index As Integer
    End Structure
    Public Structure SickeStrukture
        Dim zentrum As System.Windows.Media.Media3D.Point3D
        Dim laenge1 As Double
        Dim laenge2 As Double
        Dim breite As Double

    End Structure
    Public Structure Kreisausschnitt 'zu Quader
        Dim radius As Double
        Dim zentrum As System.Windows.Media.Media3D.Point3D   'hier entstehen die Bezier-Kurven, sowie das 0,0,0-Zentrum

    End Structure
End Class

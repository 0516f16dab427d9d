' Builds an open cylindrical tube mesh on the xz plane, with its axis along +Y from y = 0 to y =
' Height. KonfiguriereForm first lays out segments1 + 1 rings of points with segments2 points
' each. It then joins neighbouring rings with two triangles per quad. Finally it hands the mesh
' and the two brushes to Set3DGeometryObjectProperties to fill Model. The index arithmetic in the
' triangle step depends on exactly that ring-by-ring order and count of positions.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

Public Class ZylindrischeRohrY
    Inherits Oberklasse3DGrafik

    ' Felder
    Private _radius As Double
    Private _height As Double

    ' Eigenschaft
    Public Property Radius As Double
        Get
            Return _radius
        End Get
        Set(value As Double)
            _radius = value
        End Set
    End Property
    Public Property Height As Double
        Get
            Return _height
        End Get
        Set(value As Double)
            _height = value
        End Set
    End Property

    ' Konstruktoren
    Public Sub New(radius As Double, height As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        _radius = radius
        _height = height
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, height As Double, brushObj As Brush, mainViewport As Viewport3D)
        _radius = radius
        _height = height
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, height As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        _radius = radius
        _height = height
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub

    ' Methoden
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        Dim geometry As MeshGeometry3D = Get3DMeshKoordinatenpunkte(segments1, segments2)
        Set3DMeshDreiecksTripel(segments1, segments2, geometry)
        Set3DGeometryObjectProperties(BrushAussen, BrushInnen, geometry, Model)
    End Sub
    Private Function Get3DMeshKoordinatenpunkte(segments1 As Integer, segments2 As Integer) As MeshGeometry3D
        ' Die Methode erstellt die Kordinatenpunkte für ein Zylindrisches Rohr in 3D.
        ' Die y-Achse ist die Zylinderrichtung (nach oben) undd die xz-Ebene stellt die Bodenfläche dar.
        Dim geometry As MeshGeometry3D = New MeshGeometry3D()
        Dim yVerschiebung, xVerschiebung, zVerschiebung, gesamtHoehe As Double
        Dim hoehePhasenschritt, circleSegmentBreite As Double
        ' The small margin keeps rounding in the repeated steps from skipping the top ring at y =
        ' Height; e.g. Height 2 with segments1 4 steps by 0.5 and yields rings at 0, 0.5, 1, 1.5
        ' and 2.
        gesamtHoehe = Height + 0.0001
        hoehePhasenschritt = Height / segments1

        For hoehenphase As Double = 0 To gesamtHoehe Step hoehePhasenschritt
            xVerschiebung = 0
            yVerschiebung = hoehenphase
            zVerschiebung = 0

            circleSegmentBreite = (2 * Math.PI) / segments2

            ' Eine Drehung von 360° zur Erstellung der herumliegenden Fläche.
            For winkelphase As Double = 0 To (2 * Math.PI - 0.0001) Step circleSegmentBreite
                geometry.Positions.Add(
                    New Point3D(xVerschiebung + Math.Cos(winkelphase) * Radius, yVerschiebung,
                    zVerschiebung + Math.Sin(winkelphase) * Radius))
            Next
        Next

        Return geometry
    End Function
    Private Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)
        Dim ringIndices As Integer
        Dim punktIndices As Integer
        Dim naechsterPunkt As Integer
        ' Ring r is joined to ring r + 1, so the last pass reaches ring segments1, the top ring
        ' built above.
        For ringIndices = 0 To segments1 - 1 Step 1
            For punktIndices = 0 To segments2 - 1 Step 1
                ' Der letzte Punkt eines Rings wird mit dem ersten Punkt desselben Rings verbunden
                naechsterPunkt = (punktIndices + 1) Mod segments2

                ' Point p of ring r sits at index p + r·segments2. Each quad gives the triangles
                ' (next, p, next above) and (next above, p, p above); e.g. segments2 4, r 0, p 3
                ' gives (0, 3, 4) and (4, 3, 7). The order within each triple sets which face WPF
                ' treats as the front.
                mesh.TriangleIndices.Add(naechsterPunkt + ringIndices * segments2)
                mesh.TriangleIndices.Add(punktIndices + ringIndices * segments2)
                mesh.TriangleIndices.Add(naechsterPunkt + (ringIndices + 1) * segments2)

                mesh.TriangleIndices.Add(naechsterPunkt + (ringIndices + 1) * segments2)
                mesh.TriangleIndices.Add(punktIndices + ringIndices * segments2)
                mesh.TriangleIndices.Add(punktIndices + (ringIndices + 1) * segments2)
            Next
        Next
    End Sub

End Class

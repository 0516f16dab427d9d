' Builds a flat half disc of radius Radius in the y = 0 plane, centred on the origin and covering
' z >= 0, since sin b is non-negative for b from 0 to PI. KonfiguriereForm first collects the
' centre and the arc points. It then fans triangles from the centre over consecutive arc points
' and hands the mesh and both brushes to the base helper.
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports Wpf3DGrafik.Oberklasse3DGrafik
Imports System.Math

#Region "Class <Kreisscheibe>"
Public Class Halbkreis
    Inherits Oberklasse3DGrafik

#Region "Member instVars"

    Private _radius As Double

#End Region

#Region "Member Accessory"

    Property Radius() As Double
        Get
            Return Me._radius
        End Get
        Set(value As Double)
            Me._radius = value
        End Set
    End Property

#End Region

#Region "Member Constructors"


    Sub New(ByVal radius As Double, ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)

        'Radius
        _radius = radius

        'Color-Brush
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        'Viewport
        _mainViewport = mainViewport

    End Sub


    Sub New(ByVal radius As Double, ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)

        'Radius
        _radius = radius

        'Color-Brush
        _brushAussen = brushObj
        _brushInnen = brushObj

        'Viewport
        _mainViewport = mainViewport

    End Sub

    Sub New(ByVal radius As Double, ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)

        'Radius
        _radius = radius

        'Color-Brush
        _brushAussen = brushAussen
        _brushInnen = brushInnen

        'Viewport
        _mainViewport = mainViewport

    End Sub

#End Region

#Region "Overridden Methods"

    Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)

        Dim myMesh As MeshGeometry3D = Get3DMeshKoordinatenpunkte(segments1, segments2)
        Set3DMeshDreiecksTripel(segments1, segments2, myMesh)

        Set3DGeometryObjectProperties(BrushAussen, BrushInnen, myMesh, DirectCast(Model, GeometryModel3D))

    End Sub
#End Region

#Region "Methods"

    Private Function Get3DMeshKoordinatenpunkte(ByVal segments1 As Integer, ByVal segments2 As Integer) As MeshGeometry3D

        Dim myMesh As MeshGeometry3D = New MeshGeometry3D

        Dim point As Point3D = New Point3D(0, 0, 0)
        myMesh.Positions.Add(point)
        ' With segments2 = 4 the step is PI/4, so arc angles 0 to PI give five points at indices 1
        ' to 5, six positions in all.
        Dim deltaB As Double = PI / segments2

        ' The 0.0001 margin keeps the final angle PI despite rounding in the summed steps. Without
        ' that point, the last triangle would reference an index with no position.
        For b As Double = 0 To PI + 0.0001 Step deltaB
            point = New Point3D(Cos(b) * Radius, 0, Sin(b) * Radius)
            myMesh.Positions.Add(point)
        Next b

        Return myMesh

    End Function

    Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer, ByVal segments2 As Integer, ByRef mesh As MeshGeometry3D)

        ' For segments2 = 4 this adds (0, 1, 2), (0, 2, 3), (0, 3, 4) and (0, 4, 5). The highest
        ' index is segments2 + 1, the last arc point.
        For i As Integer = 0 To segments2 - 1
            mesh.TriangleIndices.Add(0)
            mesh.TriangleIndices.Add(i + 1)
            mesh.TriangleIndices.Add(i + 2)
        Next

    End Sub

#End Region
End Class

#End Region '<Kreisscheibe>

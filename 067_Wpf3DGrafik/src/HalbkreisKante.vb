' Builds a curved band: a half circle of radius Radius around the y axis, running from angle 0 to
' PI and swept from y = 0 to y = Tiefe. Positions come in pairs per arc angle, the lower point at
' an even index and the upper at the following odd index. The triangle loop relies on exactly that
' interleaving to join neighbouring pairs into quads.
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports Wpf3DGrafik.Oberklasse3DGrafik
Imports System.Math

#Region "Class <HalbkreisKante>"
Public Class HalbkreisKante
    Inherits Oberklasse3DGrafik

#Region "Member instVars"

    Private _radius As Double
    Private _tiefe As Double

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
    Property Tiefe() As Double
        Get
            Return Me._tiefe
        End Get
        Set(value As Double)
            Me._tiefe = value
        End Set
    End Property

#End Region

#Region "Member Constructors"


    Sub New(ByVal radius As Double, ByVal tiefe As Double, ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)

        'Radius
        _radius = radius
        _tiefe = tiefe

        'Color-Brush
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        'Viewport
        _mainViewport = mainViewport

    End Sub


    Sub New(ByVal radius As Double, ByVal tiefe As Double, ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)

        'Radius
        _radius = radius
        _tiefe = tiefe
        'Color-Brush
        _brushAussen = brushObj
        _brushInnen = brushObj

        'Viewport
        _mainViewport = mainViewport

    End Sub

    Sub New(ByVal radius As Double, ByVal tiefe As Double, ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)

        'Radius
        _radius = radius
        _tiefe = tiefe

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

        ' With segments2 = 2 the angles are 0, PI/2 and PI, giving six positions. They are 0/1 at
        ' (R,0,0)/(R,Tiefe,0), 2/3 at (0,0,R)/(0,Tiefe,R), and 4/5 at (-R,0,0)/(-R,Tiefe,0).
        Dim deltaB As Double = PI / segments2

        ' The 0.0001 margin keeps the pair at angle PI, which the last quad needs as indices 2 *
        ' segments2 and 2 * segments2 + 1.
        For b As Double = 0 To PI + 0.0001 Step deltaB
            myMesh.Positions.Add(New Point3D(Cos(b) * Radius, 0, Sin(b) * Radius))
            myMesh.Positions.Add(New Point3D(Cos(b) * Radius, Tiefe, Sin(b) * Radius))
        Next b

        Return myMesh

    End Function
    Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer, ByVal segments2 As Integer, ByRef mesh As MeshGeometry3D)

        ' Quad i joins pair i (2i, 2i + 1) with pair i + 1 (2i + 2, 2i + 3); for segments2 = 2 the
        ' triples are (0,3,1), (0,2,3), (2,5,3) and (2,4,5). The two triangles of a quad run
        ' opposite ways along their shared diagonal, so they face the same side; reordering one of
        ' them would flip it.
        For i As Integer = 0 To segments2 - 1
            'Dreiecke aufbauen - Meshes sind links drehend
            mesh.TriangleIndices.Add(2 * i)
            mesh.TriangleIndices.Add(2 * i + 3)
            mesh.TriangleIndices.Add(2 * i + 1)

            mesh.TriangleIndices.Add(2 * i)
            mesh.TriangleIndices.Add(2 * i + 2)
            mesh.TriangleIndices.Add(2 * i + 3)
        Next

    End Sub

#End Region
End Class

#End Region '<HalbkreisKante>

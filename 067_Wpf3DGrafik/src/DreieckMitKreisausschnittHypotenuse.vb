' Builds a flat mesh in the y = 0 plane. The region lies between the corner (Radius, 0, Radius)
' and a quarter circle of radius Radius around the origin. KonfiguriereForm first collects the
' positions: the corner at index 0, then the arc from the x axis to the z axis. It then fans
' triangles from the corner over consecutive arc points. Last, it hands the mesh and both brushes
' to the base helper for the model.
#Region "Imports"

Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Math

#End Region 'Imports

#Region "Class <DreieckMitKreisausschnittHypotenuse>"

Public Class DreieckMitKreisausschnittHypotenuse
    Inherits Oberklasse3DGrafik

#Region "Member instVars"

    Private _radius As Double

#End Region

#Region "Member Accessory"

    ''' <summary>
    ''' Changing Radius does not touch an existing mesh; the new value only takes effect at the next
    ''' KonfiguriereForm.
    ''' </summary>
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

    Sub New(ByVal radius As Double,
            ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)
        _radius = radius

        'Color-Brush
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        'Viewport
        _mainViewport = mainViewport

    End Sub

    Sub New(ByVal radius As Double,
            ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)

        _radius = radius

        'Color-Brush
        _brushAussen = brushObj
        _brushInnen = brushObj

        'Viewport
        _mainViewport = mainViewport

    End Sub

    Sub New(ByVal radius As Double,
            ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)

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

        ' Positions must exist before the index triples refer to them. The DirectCast below
        ' requires Model to be a GeometryModel3D and throws InvalidCastException otherwise.
        Dim myMesh As MeshGeometry3D = Get3DMeshKoordinatenpunkte(segments1, segments2)
        Set3DMeshDreiecksTripel(segments1, segments2, myMesh)
        Set3DGeometryObjectProperties(BrushAussen, BrushInnen, myMesh, DirectCast(Model, GeometryModel3D))

    End Sub
#End Region

#Region "Methods"

    Private Function Get3DMeshKoordinatenpunkte(ByVal segments1 As Integer, ByVal segments2 As Integer) As MeshGeometry3D

        Dim myMesh As MeshGeometry3D = New MeshGeometry3D

        Dim point As Point3D = New Point3D(Radius, 0, Radius)
        myMesh.Positions.Add(point)
        ' With segments2 = 2 the step is PI/4, so the arc angles are 0, PI/4 and PI/2. That gives
        ' (R,0,0), (0.707R,0,0.707R) and (0,0,R) at indices 1 to 3, four positions in all.
        Dim deltaB As Double = PI / (2 * segments2)

        ' The 0.0001 margin keeps the final angle PI/2 despite rounding in the summed steps, so
        ' the loop yields segments2 + 1 arc points.
        For b As Double = 0 To PI / 2 + 0.0001 Step deltaB
            point = New Point3D(Cos(b) * Radius, 0, Sin(b) * Radius)
            myMesh.Positions.Add(point)
        Next b

        Return myMesh

    End Function

    Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer, ByVal segments2 As Integer, _
                                        ByRef mesh As MeshGeometry3D)

        ' Fan from the corner over arc indices 1 to segments2 + 1. With segments2 below 1 no
        ' triangle is added.
        For i As Integer = 1 To segments2
            mesh.TriangleIndices.Add(0)
            mesh.TriangleIndices.Add(i)
            mesh.TriangleIndices.Add(i + 1)
        Next
    End Sub

#End Region
End Class

#End Region '<DreieckMitKreisausschnittHypotenuse>

Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
''' <summary>
''' Half sphere of radius Radius centred on the origin. u runs from the +Y pole towards the -Y pole
''' and v sweeps half a turn, so every point has Z &gt;= 0.
''' </summary>
Public Class Halbkugel
    Inherits Oberklasse3DGrafik

#Region "Properties"
    Private _radius As Double

    Public Property Radius() As Double
        Get
            Return _radius
        End Get
        Set(value As Double)
            _radius = value
        End Set
    End Property

#End Region

#Region "Konstruktoren"
    Public Sub New(radius As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me._radius = radius
        Me._BrushAussen = GetMySolidBrush(brushColor, brushOpacity)
        Me._BrushInnen = Me._BrushAussen
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, brushObj As Brush, mainViewport As Viewport3D)
        Me._radius = radius
        Me._BrushAussen = brushObj
        Me._BrushInnen = brushObj
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me._radius = radius
        Me._BrushAussen = brushAussen
        Me._BrushInnen = brushInnen
        Me._mainViewport = mainViewport
    End Sub

#End Region

#Region "Methoden"

    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        Dim mesh As MeshGeometry3D = Get3DMeshKoordinatenpunkte(segments1, segments2)
        Set3DMeshDreiecksTripel(segments1, segments2, mesh)
        Set3DGeometryObjectProperties(MyBase.BrushAussen, mesh, MyBase.Model)
    End Sub

    Private Function Get3DMeshKoordinatenpunkte(segments1 As Integer, segments2 As Integer) As MeshGeometry3D
        Dim oMesh3D As New MeshGeometry3D
        Dim x0, y0, z0 As Double

        ' The +0.0001 stops rounding in the summed Double step from dropping the last row at u = π
        ' or the last column at v = π. That gives exactly segments1 + 1 rows of segments2 + 1
        ' points, which the index pass relies on.
        For u As Double = 0 To Math.PI + 0.0001 Step Math.PI / segments1
            For v As Double = 0 To Math.PI + 0.0001 Step Math.PI / segments2
                x0 = Radius * Math.Sin(u)
                y0 = Radius * Math.Cos(u)
                z0 = Radius * Math.Sin(u)
                oMesh3D.Positions.Add(New Point3D(x0 * Math.Cos(v), y0, z0 * Math.Sin(v)))
            Next
        Next
        Return oMesh3D
    End Function

    Private Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)
        Dim u1, v1 As Integer
        ' Point (u, v) is at index v + u * (segments2 + 1). With segments1 = segments2 = 4 there
        ' are 25 points, and u = 2, v = 3 is index 13. The loops stop before the last row and
        ' column, so every index stays below that point count.
        For u As Integer = 0 To segments1 - 1
            u1 = u + 1
            For v As Integer = 0 To segments2 - 1
                v1 = v + 1
                mesh.TriangleIndices.Add(v + u * (segments2 + 1))
                mesh.TriangleIndices.Add(v1 + u * (segments2 + 1))
                mesh.TriangleIndices.Add(v + u1 * (segments2 + 1))
                mesh.TriangleIndices.Add(v1 + u * (segments2 + 1))
                mesh.TriangleIndices.Add(v1 + u1 * (segments2 + 1))
                mesh.TriangleIndices.Add(v + u1 * (segments2 + 1))
            Next
        Next

    End Sub

#End Region
End Class

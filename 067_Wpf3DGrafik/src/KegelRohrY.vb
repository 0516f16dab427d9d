' Builds the side surface of a cone around the Y axis, with radius Radius at Y = 0 narrowing
' linearly to a point at Y = Height. Positions come in rings of segments2 points, one ring per
' height step. The index pass stitches ring u to ring u + 1 and wraps the last column back to the
' first to close the seam. Only BrushAussen reaches Set3DGeometryObjectProperties.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass


Public Class KegelRohrY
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

    Private _height As Double

    Public Property Height() As Double
        Get
            Return _height
        End Get
        Set(value As Double)
            _height = value
        End Set
    End Property

#End Region

#Region "Konstruktoren"
    Public Sub New(radius As Double, height As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me._radius = radius
        Me._height = height
        Me._BrushAussen = GetMySolidBrush(brushColor, brushOpacity)
        Me._BrushInnen = Me._BrushAussen
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, height As Double, brushObj As Brush, mainViewport As Viewport3D)
        Me._radius = radius
        Me._height = height
        Me._BrushAussen = brushObj
        Me._BrushInnen = brushObj
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, height As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me._radius = radius
        Me._height = height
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
        ' The +0.0001 keeps the top ring when the summed step lands just above Height, which gives
        ' segments1 + 1 rings. Height = 0 makes the step 0, so the loop never ends. With Radius =
        ' 2, Height = 4 and segments1 = 2, the rings at h = 0, 2 and 4 get radii 2, 1 and 0.
        For h As Double = 0 To Height + 0.0001 Step Height / segments1
            Dim yPos As Double = h
            Dim xPos As Double = 0
            Dim zPos As Double = 0
            ' The −0.0001 leaves out 2π, which would repeat the point at angle 0, so each ring has
            ' exactly segments2 points.
            For v As Double = 0 To 2 * Math.PI - 0.0001 Step 2 * Math.PI / segments2
                oMesh3D.Positions.Add(New Point3D(xPos + Math.Cos(v) * Radius * (1 - h / Height), yPos, zPos + Math.Sin(v) * Radius * (1 - h / Height)))
            Next
        Next

        Return oMesh3D
    End Function

    Private Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)
        Dim u1, v1 As Integer
        For u As Integer = 0 To segments1 - 1
            u1 = u + 1
            For v As Integer = 0 To segments2 - 1
                ' Point (u, v) sits at index v + u·segments2, and Mod closes the tube. For
                ' example, segments2 = 4, u = 0 and v = 3 give v1 = 0 and the triangles 3, 0, 7
                ' and 0, 4, 7.
                v1 = (v + 1) Mod segments2
                mesh.TriangleIndices.Add(v + u * segments2)
                mesh.TriangleIndices.Add(v1 + u * segments2)
                mesh.TriangleIndices.Add(v + u1 * segments2)
                mesh.TriangleIndices.Add(v1 + u * segments2)
                mesh.TriangleIndices.Add(v1 + u1 * segments2)
                mesh.TriangleIndices.Add(v + u1 * segments2)
            Next
        Next

    End Sub
#End Region

End Class

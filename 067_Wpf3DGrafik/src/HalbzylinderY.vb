' Builds the curved surface of an open half cylinder around the Y axis, from Y = 0 up to Height.
' Get3DMeshKoordinatenpunkte fills one row of arc points per height step. Set3DMeshDreiecksTripel
' joins neighbouring points of adjacent rows into quads and relies on each row holding exactly
' segments2 points. KonfiguriereForm passes the mesh and both brushes to the inherited
' Set3DGeometryObjectProperties.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Public Class HalbzylinderY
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
        Set3DGeometryObjectProperties(MyBase.BrushAussen, MyBase.BrushInnen, mesh, MyBase.Model)
    End Sub


    Private Function Get3DMeshKoordinatenpunkte(segments1 As Integer, segments2 As Integer) As MeshGeometry3D
        Dim oMesh3D As New MeshGeometry3D
        ' x0, y0 and z0 are never assigned, so they stay 0 and the axis runs through the origin.
        Dim x0, y0, z0 As Double

        ' The k-th height row holds segments2 points, at indices k * segments2 through k *
        ' segments2 + segments2 - 1. With Height = 4, segments1 = 2 and segments2 = 4, rows lie at
        ' Y = 0, 2 and 4, giving 12 points. Counting rows by k keeps the top row, which a summed
        ' Double step can round past.
        For k As Integer = 0 To segments1
            Dim h As Double = k * Height / segments1
            ' The angle stops below π, so the arc runs from 0 to (segments2 − 1)·π/segments2. With
            ' segments2 = 4 the points sit at 0, 45, 90 and 135 degrees.
            For v As Double = 0 To Math.PI - 0.0001 Step Math.PI / segments2
                oMesh3D.Positions.Add(New Point3D(x0 + Math.Cos(v) * Radius, y0 + h, z0 + Math.Sin(v) * Radius))
            Next
        Next
        Return oMesh3D
    End Function

    Private Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)
        ' A row of segments2 points has segments2 − 1 gaps, hence u ends at segments2 − 2 and
        ' nothing wraps around as in a closed tube. For segments1 = 2 and segments2 = 4 the
        ' largest index is 3 + 2·4 = 11, the last of the 12 points. With segments2 = 1 the rows
        ' hold points but no triangles are made.
        For h As Integer = 0 To segments1 - 1
            For u As Integer = 0 To segments2 - 2
                mesh.TriangleIndices.Add(u + 1 + h * segments2)
                mesh.TriangleIndices.Add(u + h * segments2)
                mesh.TriangleIndices.Add(u + 1 + (h + 1) * segments2)

                mesh.TriangleIndices.Add(u + 1 + (h + 1) * segments2)
                mesh.TriangleIndices.Add(u + h * segments2)
                mesh.TriangleIndices.Add(u + (h + 1) * segments2)
            Next
        Next

    End Sub
#End Region
End Class

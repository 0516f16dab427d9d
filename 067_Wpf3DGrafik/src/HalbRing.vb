' Builds a flat half annulus in the XZ plane at Y = 0 as a MeshGeometry3D. KonfiguriereForm first
' lays out pairs of inner and outer rim points along a half turn. It then adds triangle indices
' that assume that pair layout, and finally passes the mesh, both brushes and the base Model to
' the inherited Set3DGeometryObjectProperties. Only segments2 shapes the mesh; segments1 is passed
' along but never read.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Public Class HalbRing
    Inherits Oberklasse3DGrafik

#Region "Properties"
    Private _radiusIn As Double

    Public Property RadiusIn() As Double
        Get
            Return _radiusIn
        End Get
        Set(value As Double)
            _radiusIn = value
        End Set
    End Property

    Private _radiusAus As Double

    Public Property RadiusAus() As Double
        Get
            Return _radiusAus
        End Get
        Set(value As Double)
            _radiusAus = value
        End Set
    End Property

#End Region


#Region "Konstruktoren"
    ''' <summary>
    ''' The colour and opacity become one brush that serves as both the outer and the inner brush.
    ''' </summary>
    Public Sub New(radiusIn As Double, radiusAus As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me._radiusIn = radiusIn
        Me._radiusAus = radiusAus
        Me._BrushAussen = GetMySolidBrush(brushColor, brushOpacity)
        Me._BrushInnen = Me._BrushAussen
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radiusIn As Double, radiusAus As Double, brushObj As Brush, mainViewport As Viewport3D)
        Me._radiusIn = radiusIn
        Me._radiusAus = radiusAus

        Me._BrushAussen = brushObj
        Me._BrushInnen = brushObj
        Me._mainViewport = mainViewport

    End Sub
    Public Sub New(radiusIn As Double, radiusAus As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me._radiusIn = radiusIn
        Me._radiusAus = radiusAus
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

        Dim xIn, yIn, zIn As Double
        Dim xAus, yAus, zAus As Double

        ' Angle k·π/segments2 runs from 0 to π in segments2 + 1 steps, and each step adds the
        ' inner point at index 2k and the outer point at 2k + 1. With segments2 = 2, six points
        ' lie at 0, π/2 and π, the first two being (RadiusIn, 0, 0) and (RadiusAus, 0, 0). With
        ' segments2 = 0 the angle is 0/0, which is NaN.
        For k As Integer = 0 To segments2
            Dim v As Double = k * Math.PI / segments2
            xIn = Math.Cos(v) * RadiusIn
            yIn = 0
            zIn = Math.Sin(v) * RadiusIn
            xAus = Math.Cos(v) * RadiusAus
            yAus = 0
            zAus = Math.Sin(v) * RadiusAus

            oMesh3D.Positions.Add(New Point3D(xIn, yIn, zIn))
            oMesh3D.Positions.Add(New Point3D(xAus, yAus, zAus))

        Next
        Return oMesh3D
    End Function

    Private Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)
        ' Each step fills the quad between angles v and v + 1 with two triangles: inner v, outer
        ' v+1, outer v; and inner v, inner v+1, outer v+1. The highest index, 2·segments2 + 1, is
        ' the last outer point, so both passes must receive the same segments2.
        For v As Integer = 0 To segments2 - 1
            mesh.TriangleIndices.Add(2 * v)
            mesh.TriangleIndices.Add(2 * v + 3)
            mesh.TriangleIndices.Add(2 * v + 1)
            mesh.TriangleIndices.Add(2 * v)
            mesh.TriangleIndices.Add(2 * v + 2)
            mesh.TriangleIndices.Add(2 * v + 3)
        Next
    End Sub
#End Region
End Class

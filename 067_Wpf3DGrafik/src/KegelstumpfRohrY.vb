' Builds the side surface of a truncated cone around the Y axis, with radius RadiusG at Y = 0 and
' RadiusD at Y = Height. Get3DMeshKoordinatenpunkte makes segments1 + 1 rings of segments2 points
' each. Set3DMeshDreiecksTripel stitches each ring to the next with two triangles per column and
' wraps at the seam. The two methods must agree on that ring layout, and only BrushAussen is
' handed to Set3DGeometryObjectProperties.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass


Public Class KegelstumpfRohrY
    Inherits Oberklasse3DGrafik

#Region "Properties"
    Private _radiusG As Double

    Public Property RadiusG() As Double
        Get
            Return _radiusG
        End Get
        Set(value As Double)
            _radiusG = value
        End Set
    End Property

    Private _radiusD As Double

    Public Property RadiusD() As Double
        Get
            Return _radiusD
        End Get
        Set(value As Double)
            _radiusD = value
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
    Public Sub New(radiusG As Double, radiusD As Double, height As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me._radiusG = radiusG
        Me._radiusD = radiusD
        Me._height = height
        Me._BrushAussen = GetMySolidBrush(brushColor, brushOpacity)
        Me._BrushInnen = Me._BrushAussen
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radiusG As Double, radiusD As Double, height As Double, brushObj As Brush, mainViewport As Viewport3D)
        Me._radiusG = radiusG
        Me._radiusD = radiusD
        Me._height = height
        Me._BrushAussen = brushObj
        Me._BrushInnen = brushObj
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radiusG As Double, radiusD As Double, height As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me._radiusG = radiusG
        Me._radiusD = radiusD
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

    Private Overloads Function Get3DMeshKoordinatenpunkte(segments1 As Integer, segments2 As Integer) As MeshGeometry3D
        Dim oMesh3D As New MeshGeometry3D
        ' ay is the distance above the top ring at which the surface, extended, reaches radius 0.
        ' The radius at h is RadiusG scaled by the distance from h to that apex. For example,
        ' RadiusG = 3, RadiusD = 1 and Height = 4 give ay = 2 and radii 3, 2, 1 at h = 0, 2, 4. If
        ' RadiusD > RadiusG, ay is negative and the result is still linear. Equal radii divide by
        ' zero, so ay is not used then and every ring has radius RadiusG.
        Dim ay As Double = RadiusD * Height / (RadiusG - RadiusD)
        ' The +0.0005 keeps the ring at h = Height when rounding in the summed Double step
        ' overshoots. A zero Height makes the step 0, so h never advances.
        For h As Double = 0 To Height + 0.0005 Step Height / segments1
            Dim yPos As Double = h
            Dim xPos As Double = 0
            Dim zPos As Double = 0
            Dim radius As Double = If(RadiusG = RadiusD, RadiusG, RadiusG * (Height - h + ay) / (Height + ay))
            ' Stopping just below 2π gives segments2 points per ring with no duplicate at the
            ' seam, so ring u starts at index u·segments2.
            For v As Double = 0 To 2 * Math.PI - 0.0001 Step 2 * Math.PI / segments2

                oMesh3D.Positions.Add(New Point3D(xPos + Math.Cos(v) * radius, yPos, zPos + Math.Sin(v) * radius))
            Next
        Next

        Return oMesh3D
    End Function

    Private Overloads Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)
        Dim u1, v1 As Integer
        For u As Integer = 0 To segments1 - 1
            u1 = u + 1
            For v As Integer = 0 To segments2 - 1
                ' Mod wraps the last column to 0, so the final quad of a ring joins its first
                ' point. With segments2 = 6, u = 1 and v = 5, v1 is 0 and the triangles are 11, 6,
                ' 17 and 6, 12, 17. The largest index used is segments2 − 1 + segments1·segments2,
                ' the last point of the top ring.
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

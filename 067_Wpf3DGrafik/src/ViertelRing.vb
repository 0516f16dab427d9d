' Builds a flat quarter ring in the XZ plane at y = 0, running from angle 0 to 90° between
' RadiusIn and RadiusAus. KonfiguriereForm lays out the points first and then joins them into
' triangles. It then passes the mesh, both brushes and Model to the shared helper. The triangle
' indices depend on the point order that the first step writes.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Effects
Imports System.Windows.Media.Media3D


Public Class ViertelRing
	Inherits Oberklasse3DGrafik


	Private _radiusIn As Double
	Public Property RadiusIn() As Double
		Get
			Return _radiusIn
		End Get
		Set(ByVal value As Double)
			_radiusIn = value
		End Set
	End Property

	Private _radiusAus As Double
	Public Property RadiusAus() As Double
		Get
			Return _radiusAus
		End Get
		Set(ByVal value As Double)
			_radiusAus = value
		End Set
	End Property

	''' <summary>
	''' The solid brush made from the colour and opacity serves as both the outer and the inner
	''' brush.
	''' </summary>
	Public Sub New(ByVal radiusIn As Double, ByVal radiusAus As Double, ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)
		Me._radiusIn = radiusIn
		Me._radiusAus = radiusAus
		Me._brushAussen = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetMySolidBrush(brushColor, brushOpacity)
		Me._brushInnen = Me._brushAussen
		Me._mainViewport = mainViewport
	End Sub
	Public Sub New(ByVal radiusIn As Double, ByVal radiusAus As Double, ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)
		Me._radiusIn = radiusIn
		Me._radiusAus = radiusAus
		Me._brushAussen = brushObj
		Me._brushInnen = brushObj
		Me._mainViewport = mainViewport
	End Sub

	Public Sub New(ByVal radiusIn As Double, ByVal radiusAus As Double, ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)
		Me._radiusIn = radiusIn
		Me._radiusAus = radiusAus
		Me._brushAussen = brushAussen
		Me._brushInnen = brushInnen
		Me._mainViewport = mainViewport
	End Sub

	Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
		Dim m As MeshGeometry3D = Me.Get3DMeshKoordinatenpunkte(segments1, segments2)
		Me.Set3DMeshDreiecksTripel(segments1, segments2, m)
		WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.Set3DGeometryObjectProperties(Me.BrushAussen, Me.BrushInnen, m, Me.Model)
	End Sub

	Private Function Get3DMeshKoordinatenpunkte(ByVal segments1 As Integer, ByVal segments2 As Integer) As MeshGeometry3D
		Dim mesh As New MeshGeometry3D
		Dim x1 As Double
		Dim z1 As Double
		Dim x2 As Double
		Dim z2 As Double
		Dim y1 As Double = 0
		Dim y2 As Double = 0
		' dt2 splits the quarter turn into segments2 steps. For example, segments2 = 2 gives the
		' angles 0°, 45° and 90°, which is 3 angles and 6 points.
		Dim dt2 As Double = Math.PI / (2 * segments2)
		For i As Integer = 0 To segments2
			Dim bogenmass_Rad_t2 As Double = i * dt2
			x1 = Math.Cos(bogenmass_Rad_t2) * RadiusIn
			z1 = Math.Sin(bogenmass_Rad_t2) * RadiusIn
			x2 = Math.Cos(bogenmass_Rad_t2) * RadiusAus
			z2 = Math.Sin(bogenmass_Rad_t2) * RadiusAus
			' The inner point is added before the outer one, so angle i has inner index 2i and
			' outer index 2i + 1. The triangle step relies on this order.
			mesh.Positions.Add(New Point3D(x1, y1, z1))
			mesh.Positions.Add(New Point3D(x2, y2, z2))

		Next i
		Return mesh
	End Function


	Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer, ByVal segments2 As Integer, ByRef mesh As MeshGeometry3D)
		' Each step joins angle x to angle x + 1 with two triangles. The first is inner x, outer
		' x+1, outer x; the second is inner x, inner x+1, outer x+1. For segments2 = 2 this gives
		' 4 triangles over 6 points.
		For x As Integer = 0 To segments2 - 1
			mesh.TriangleIndices.Add(2 * x)
			mesh.TriangleIndices.Add(2 * x + 3)
			mesh.TriangleIndices.Add(2 * x + 1)
			mesh.TriangleIndices.Add(2 * x)
			mesh.TriangleIndices.Add(2 * x + 2)
			mesh.TriangleIndices.Add(2 * x + 3)

		Next x
	End Sub


End Class

' Builds the curved wall of a quarter cylinder around the Y axis, with radius Radius, angle 0 to
' 90° in the XZ plane and height 0 to Height. KonfiguriereForm writes a grid of points row by row
' and joins each grid cell with two triangles. It then hands the mesh and both brushes to the
' shared helper that fills Model. The index formula in the triangle step assumes exactly the row
' layout that the point step produces.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Effects
Imports System.Windows.Media.Media3D

Public Class ViertelZylinderRohrY
	Inherits Oberklasse3DGrafik

	Private _radius As Double
	Public Property Radius() As Double
		Get
			Return _radius
		End Get
		Set(ByVal value As Double)
			_radius = value
		End Set
	End Property
	Private _height As Double
	Public Property Height() As Double
		Get
			Return _height
		End Get
		Set(ByVal value As Double)
			_height = value
		End Set
	End Property

	Public Sub New(ByVal radius As Double, ByVal height As Double, ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)
		Me._radius = radius
		Me._height = height
		Me._brushAussen = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetMySolidBrush(brushColor, brushOpacity)
		Me._brushInnen = Me._brushAussen
		Me._mainViewport = mainViewport
	End Sub
	Public Sub New(ByVal radius As Double, ByVal height As Double, ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)
		Me._radius = radius
		Me._height = height
		Me._brushAussen = brushObj
		Me._brushInnen = brushObj
		Me._mainViewport = mainViewport
	End Sub

	Public Sub New(ByVal radius As Double, ByVal height As Double, ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)
		Me._radius = radius
		Me._height = height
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
		Dim x As Double
		Dim z As Double
		Dim y As Double
		Dim x0 As Double = 0
		Dim y0 As Double = 0
		Dim z0 As Double = 0
		' This is the angle step for segments2 pieces of the quarter turn. For example, segments2
		' = 3 gives 0°, 30°, 60° and 90°.
		Dim dt2 As Double = Math.PI / (2 * segments2)

		' Rows step Height / segments1 along Y. For example, Height 10 with segments1 = 5 gives y
		' = 0, 2, 4, 6, 8, 10. Counting the rows and angles as integers keeps rounding from
		' dropping the last row or angle, so every row holds segments2 + 1 points.
		For iy As Integer = 0 To segments1
			y = iy * Me.Height / segments1
			For it2 As Integer = 0 To segments2
				Dim t2 As Double = it2 * dt2
				x = x0 + (Math.Cos(t2) * Me.Radius)
				z = z0 + (Math.Sin(t2) * Me.Radius)
				' The point for row iy and column it2 lands at index it2 + iy * (segments2 + 1).
				' With segments1 = 5 and segments2 = 3 that is 6 rows of 4 points, 24 in all.
				mesh.Positions.Add(New Point3D(x, y0 + y, z))
			Next it2
		Next iy
		Return mesh
	End Function


	''' <summary>
	''' Both counts must match the ones passed to Get3DMeshKoordinatenpunkte, or the indices point
	''' at the wrong rows or past the end.
	''' </summary>
	Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer, ByVal segments2 As Integer, ByRef mesh As MeshGeometry3D)

		For y As Integer = 0 To segments1 - 1
			For x As Integer = 0 To segments2 - 1
				' Cell (x, y) uses corner a = x + y * (segments2 + 1), then a + 1, and the same
				' two corners one row up. The first triangle is a+1, a, a+1 up; the second is a+1
				' up, a, a up. For segments2 = 3, cell (0, 0) gives 1, 0, 5 and 5, 0, 4.
				mesh.TriangleIndices.Add(x + 1 + y * (segments2 + 1))
				mesh.TriangleIndices.Add(x + y * (segments2 + 1))
				mesh.TriangleIndices.Add(x + 1 + (y + 1) * (segments2 + 1))
				mesh.TriangleIndices.Add(x + 1 + (y + 1) * (segments2 + 1))
				mesh.TriangleIndices.Add(x + y * (segments2 + 1))
				mesh.TriangleIndices.Add(x + (y + 1) * (segments2 + 1))
			Next x
		Next y
	End Sub


End Class

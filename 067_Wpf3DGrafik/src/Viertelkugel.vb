' Builds the surface of a quarter sphere of radius Radius, namely the part with y ≥ 0 and z ≥ 0.
' KonfiguriereForm writes rings of points and joins neighbouring rings with two triangles per
' cell. It then hands the mesh with BrushAussen alone to the shared helper that fills Model.
' BrushInnen is stored by the constructors but is not passed on here.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Effects
Imports System.Windows.Media.Media3D


Public Class Viertelkugel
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

	Public Sub New(ByVal radius As Double, ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)
		Me._radius = radius
		Me._brushAussen = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetMySolidBrush(brushColor, brushOpacity)
		Me._brushInnen = Me._brushAussen
		Me._mainViewport = mainViewport
	End Sub
	Public Sub New(ByVal radius As Double, ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)
		Me._radius = radius
		Me._brushAussen = brushObj
		Me._brushInnen = brushObj
		Me._mainViewport = mainViewport
	End Sub

	Public Sub New(ByVal radius As Double, ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)
		Me._radius = radius
		Me._brushAussen = brushAussen
		Me._brushInnen = brushInnen
		Me._mainViewport = mainViewport
	End Sub

	Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
		Dim m As MeshGeometry3D = Me.Get3DMeshKoordinatenpunkte(segments1, segments2)
		Me.Set3DMeshDreiecksTripel(segments1, segments2, m)
		WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.Set3DGeometryObjectProperties(Me.BrushAussen, m, Me.Model)
	End Sub


	Private Function Get3DMeshKoordinatenpunkte(ByVal segments1 As Integer, ByVal segments2 As Integer) As MeshGeometry3D
		Dim mesh As New MeshGeometry3D
		Dim x As Double
		Dim y As Double
		Dim z As Double
		' t1 runs from the +Y pole down to the XZ plane in segments1 steps, and t2 goes half way
		' round Y in segments2 steps. For example, segments1 = 2 and segments2 = 4 give t1 = 0°,
		' 45°, 90° and t2 = 0°, 45°, …, 180°.
		Dim dt1 As Double = Math.PI / (2 * segments1)
		Dim dt2 As Double = Math.PI / segments2
		' The same tolerance keeps t1 = 90° in the loop, so there are segments1 + 1 rings.
		For t1 As Double = 0 To Math.PI / 2 + 0.0001 Step dt1
			' The +0.0001 keeps t2 = 180° despite summed rounding, so each ring holds exactly
			' segments2 + 1 points, which the indexing below relies on.
			For t2 As Double = 0 To Math.PI + 0.0001 Step dt2
				' x and z share R·sin t1, the radius of the current ring. cos t2 and sin t2 then
				' place the point on that ring, and y = R·cos t1 sets its height. At t1 = 0 the
				' ring radius is 0, so the whole first ring sits on the pole (0, R, 0). At t1 =
				' 90° the ring lies in y = 0.
				x = Me.Radius * Math.Sin(t1)
				y = Me.Radius * Math.Cos(t1)
				z = Me.Radius * Math.Sin(t1)
				mesh.Positions.Add(New Point3D(x * Math.Cos(t2), y, z * Math.Sin(t2)))
			Next t2
		Next t1
		Return mesh
	End Function


	''' <summary>
	''' Index j + i * (segments2 + 1) assumes segments2 + 1 points per ring. Both counts must be
	''' at least 1.
	''' </summary>
	Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer, ByVal segments2 As Integer, ByRef mesh As MeshGeometry3D)
		' Each cell joins ring i to ring i + 1 at corners j and j + 1. With segments2 = 4, cell
		' (0, 0) gives triangles 0, 1, 5 and 1, 6, 5. Because ring 0 is all one point, the first
		' triangle of each cell in that row has two coinciding corners.
		For i As Integer = 0 To segments1 - 1
			Dim i1 As Integer = i + 1
			For j As Integer = 0 To segments2 - 1
				Dim j1 As Integer = j + 1
				mesh.TriangleIndices.Add(j + i * (segments2 + 1))
				mesh.TriangleIndices.Add(j1 + i * (segments2 + 1)) ' oben dreieck links oben rechts unten  
				mesh.TriangleIndices.Add(j + i1 * (segments2 + 1))
				mesh.TriangleIndices.Add(j1 + i * (segments2 + 1)) ' unten dreieck links oben rechts unten 
				mesh.TriangleIndices.Add(j1 + i1 * (segments2 + 1))
				mesh.TriangleIndices.Add(j + i1 * (segments2 + 1))

			Next j
		Next i
	End Sub


End Class

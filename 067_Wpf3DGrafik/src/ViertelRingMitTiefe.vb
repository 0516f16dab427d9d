' Assembles a quarter ring with depth from separately built parts added to this container. The
' parts are a flat ring at y = 0, a second identical ring shifted by Tiefe along Y, and a
' ViertelKreisKante piece built from RadiusAus and Tiefe. Each part is configured with the same
' segment counts before its Model is added. Both rings therefore get identical meshes and differ
' only by the shift.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Effects
Imports System.Windows.Media.Media3D

Public Class ViertelRingMitTiefe
	Inherits ContainerForWpf3DGrafik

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
	Private _tiefe As Double
	Public Property Tiefe() As Double
		Get
			Return _tiefe
		End Get
		Set(ByVal value As Double)
			_tiefe = value
		End Set
	End Property


	''' <summary>
	''' Of the brushes set here, KonfiguriereForm hands on only BrushAussen, and only to the edge
	''' piece.
	''' </summary>
	Public Sub New(ByVal radiusIn As Double, ByVal radiusAus As Double, ByVal tiefe As Double, ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)
		Me._radiusIn = radiusIn
		Me._radiusAus = radiusAus
		Me._tiefe = tiefe
		Me._brushAussen = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetMySolidBrush(brushColor, brushOpacity)
		Me._brushInnen = Me._brushAussen
		Me._mainViewport = mainViewport
	End Sub
	Public Sub New(ByVal radiusIn As Double, ByVal radiusAus As Double, ByVal tiefe As Double, ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)
		Me._radiusIn = radiusIn
		Me._radiusAus = radiusAus
		Me._tiefe = tiefe
		Me._brushAussen = brushObj
		Me._brushInnen = brushObj
		Me._mainViewport = mainViewport
	End Sub

	Public Sub New(ByVal radiusIn As Double, ByVal radiusAus As Double, ByVal tiefe As Double, ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)
		Me._radiusIn = radiusIn
		Me._radiusAus = radiusAus
		Me._tiefe = tiefe
		Me._brushAussen = brushAussen
		Me._brushInnen = brushInnen
		Me._mainViewport = mainViewport
	End Sub

	Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
		' The lower face is built with fixed opaque silver, not with this object's brushes.
		Dim viertelRing As New ViertelRing(Me.RadiusIn, Me.RadiusAus, Colors.Silver, 1, Me.MainViewport)
		viertelRing.KonfiguriereForm(segments1, segments2)
		Me.Add(viertelRing.Model)


		Dim r2 As New ViertelRing(Me.RadiusIn, Me.RadiusAus, Colors.Silver, 1, Me.MainViewport)
		r2.KonfiguriereForm(segments1, segments2)
		' The second face gets the same mesh and is shifted by (0, Tiefe, 0), so the two faces lie
		' Tiefe apart along Y. For example, Tiefe = 0.2 puts it at y = 0.2.
		WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.Translate3DTransform(r2.Model, 0, Me.Tiefe, 0)
		Me.Add(r2.Model)


		' The piece between the faces takes the outer radius, the depth and the outer brush.
		Dim r3 As New ViertelKreisKante(Me.RadiusAus, Me.Tiefe, Me.BrushAussen, Me.MainViewport)
		r3.KonfiguriereForm(segments1, segments2)
		Me.Add(r3.Model)


	End Sub


End Class

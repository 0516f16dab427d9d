' Assembles a closed quarter cylinder in this container from three configured parts. They are the
' curved wall from ViertelZylinderRohrY and two ViertelKreis pieces of the same radius. One
' ViertelKreis piece stays at y = 0 and the other is shifted up by Height. Every part gets this
' object's two brushes and the same segment counts.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Effects
Imports System.Windows.Media.Media3D

Public Class ViertelZylinderY
	Inherits ContainerForWpf3DGrafik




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


	''' <summary>
	''' Vt1 and Vt3 are built identically; only Vt3 is shifted, so they end up as the lower and
	''' upper pieces, Height apart.
	''' </summary>
	Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
		Dim Vt1, Vt3 As Oberklasse3DGrafik
		Dim Vt2 As Oberklasse3DGrafik
		Vt2 = New ViertelZylinderRohrY(Me.Radius, Me.Height, Me.BrushAussen, Me.BrushInnen, Me.MainViewport)
		Vt2.KonfiguriereForm(segments1, segments2)
		Vt1 = New ViertelKreis(Me.Radius, Me.BrushAussen, Me.BrushInnen, Me.MainViewport)
		Vt1.KonfiguriereForm(segments1, segments2)
		Vt3 = New ViertelKreis(Me.Radius, Me.BrushAussen, Me.BrushInnen, Me.MainViewport)
		Vt3.KonfiguriereForm(segments1, segments2)
		' The wall spans y = 0 to Height, so an unshifted ViertelKreis sits at its lower end.
		Me.Add(Vt2.Model)
		Me.Add(Vt1.Model)
		' The shift is applied once KonfiguriereForm has filled Vt3.Model. For example, Height =
		' 10 places that piece at y = 10, level with the top of the wall.
		WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.Translate3DTransform(Vt3.Model, 0, Me.Height, 0)
		Me.Add(Vt3.Model)

	End Sub

End Class

' Assembles an angle connector in this container from up to two plates and optional bead pieces.
' The first plate is added as built. The second plate is turned about the Y axis through the
' origin by -Winkel. A plate whose length is exactly 0 is left out. Each entry of sicken becomes a
' SickeYZ piece that is turned, moved to its zentrum and lifted by 0.2 along Z. The plates use
' segments1 for both of their counts, and the beads use segments2 for both.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Effects
Imports System.Windows.Media.Media3D

Public Class WinkelverbinderY
	Inherits ContainerForWpf3DGrafik

	Private _laenge1 As Double
	Public Property Laenge1() As Double
		Get
			Return _laenge1
		End Get
		Set(ByVal value As Double)
			_laenge1 = value
		End Set
	End Property

	Private _laenge2 As Double
	Public Property Laenge2() As Double
		Get
			Return _laenge2
		End Get
		Set(ByVal value As Double)
			_laenge2 = value
		End Set
	End Property

	Private _breite As Double
	Public Property Breite() As Double
		Get
			Return _breite
		End Get
		Set(ByVal value As Double)
			_breite = value
		End Set
	End Property

	''' <summary>
	''' This array is passed unchanged to the first plate; Kreisausschnitte2 goes to the second
	''' plate.
	''' </summary>
	Private _kreisausschnitte1 As Grafik3DStructurenInterface.Kreisausschnitt()
	Public Property Kreisausschnitte1() As Grafik3DStructurenInterface.Kreisausschnitt()
		Get
			Return _kreisausschnitte1
		End Get
		Set(ByVal value As Grafik3DStructurenInterface.Kreisausschnitt())
			_kreisausschnitte1 = value
		End Set
	End Property

	Private _kreisausschnitte2 As Grafik3DStructurenInterface.Kreisausschnitt()
	Public Property Kreisausschnitte2() As Grafik3DStructurenInterface.Kreisausschnitt()
		Get
			Return _kreisausschnitte2
		End Get
		Set(ByVal value As Grafik3DStructurenInterface.Kreisausschnitt())
			_kreisausschnitte2 = value
		End Set
	End Property

	''' <summary>
	''' Winkel is used twice: negated, as the turn of the second plate about Y, and as an argument
	''' to every SickeYZ.
	''' </summary>
	Private _winkel As Double
	Public Property Winkel() As Double
		Get
			Return _winkel
		End Get
		Set(ByVal value As Double)
			_winkel = value
		End Set
	End Property
	''' <summary>
	''' Each entry becomes one SickeYZ. Nothing or an empty array adds none.
	''' </summary>
	Private _sicken As Grafik3DStructurenInterface.SickeStrukture()

	Public Property sicken() As Grafik3DStructurenInterface.SickeStrukture()
		Get
			Return _sicken
		End Get
		Set(ByVal value As Grafik3DStructurenInterface.SickeStrukture())
			_sicken = value
		End Set
	End Property


	Private _punkteInMesh1 As New ArrayList
	Public ReadOnly Property PunkteInMesh1() As ArrayList
		Get
			Return Me._punkteInMesh1
		End Get
	End Property
	Private _punkteInMesh2 As New ArrayList
	Public ReadOnly Property PunkteInMesh2() As ArrayList
		Get
			Return Me._punkteInMesh2
		End Get
	End Property


	''' <summary>
	''' The colour overload builds one solid brush and uses it as both the outer and the inner
	''' brush.
	''' </summary>
	Public Sub New(ByVal laenge1 As Double, ByVal laenge2 As Double, ByVal breite As Double, ByVal kreisausschnitte1 As Grafik3DStructurenInterface.Kreisausschnitt(), ByVal kreisausschnitte2 As Grafik3DStructurenInterface.Kreisausschnitt(), ByVal winkel As Double, ByVal sicken As Grafik3DStructurenInterface.SickeStrukture(), ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)
		Me._laenge1 = laenge1
		Me._laenge2 = laenge2
		Me._breite = breite
		Me._kreisausschnitte1 = kreisausschnitte1
		Me._kreisausschnitte2 = kreisausschnitte2
		Me._winkel = winkel
		Me._sicken = sicken
		Me._brushAussen = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetMySolidBrush(brushColor, brushOpacity)
		Me._brushInnen = Me._brushAussen
		Me._mainViewport = mainViewport
	End Sub
	Public Sub New(ByVal laenge1 As Double, ByVal laenge2 As Double, ByVal breite As Double, ByVal kreisausschnitte1 As Grafik3DStructurenInterface.Kreisausschnitt(), ByVal kreisausschnitte2 As Grafik3DStructurenInterface.Kreisausschnitt(), ByVal winkel As Double, ByVal sicken As Grafik3DStructurenInterface.SickeStrukture(), ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)
		Me._laenge1 = laenge1
		Me._laenge2 = laenge2
		Me._breite = breite
		Me._kreisausschnitte1 = kreisausschnitte1
		Me._kreisausschnitte2 = kreisausschnitte2
		Me._winkel = winkel
		Me._sicken = sicken
		Me._brushAussen = brushAussen
		Me._brushInnen = brushInnen
		Me._mainViewport = mainViewport
	End Sub

	Public Sub New(ByVal laenge1 As Double, ByVal laenge2 As Double, ByVal breite As Double, ByVal kreisausschnitte1 As Grafik3DStructurenInterface.Kreisausschnitt(), ByVal kreisausschnitte2 As Grafik3DStructurenInterface.Kreisausschnitt(), ByVal winkel As Double, ByVal sicken As Grafik3DStructurenInterface.SickeStrukture(), ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)
		Me._laenge1 = laenge1
		Me._laenge2 = laenge2
		Me._breite = breite
		Me._kreisausschnitte1 = kreisausschnitte1
		Me._kreisausschnitte2 = kreisausschnitte2
		Me._winkel = winkel
		Me._sicken = sicken
		Me._brushAussen = brushObj
		Me._brushInnen = brushObj
		Me._mainViewport = mainViewport
	End Sub

	''' <summary>
	''' Only BrushAussen is handed to the parts, so BrushInnen does not change what this method
	''' builds.
	''' </summary>
	Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
		' The comparison is exact, so only a length of exactly 0.0 skips the plate.
		If Not (Me.Laenge1 = 0.0) Then
			Dim wv1 As New RechteckMitHoeheMitKreisAusschnitteKantenUntenXY(Me.Laenge1, Me.Breite, 0.2, Me.Kreisausschnitte1, Me.BrushAussen, Me.MainViewport)
			wv1.KonfiguriereForm(segments1, segments1)
			Me.Add(wv1.Model)
		End If

		If Not (Me.Laenge2 = 0.0) Then
			Dim wv2 As New RechteckMitHoeheMitKreisAusschnitteKantenObenXY(Me.Laenge2, Me.Breite, 0.2, Me.Kreisausschnitte2, Me.BrushAussen, Me.MainViewport)
			wv2.KonfiguriereForm(segments1, segments1)
			' The turn is applied after configuration, about (0, 1, 0) through the origin. For
			' example, Winkel = 90 turns this plate by -90, while the first plate stays unturned.
			WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.Rotate3DTransform(wv2.Model, New Vector3D(0, 1, 0), -Me.Winkel, New Point3D(0, 0, 0))
			Me.Add(wv2.Model)
		End If
		If IsNothing(Me.sicken) Or Me.sicken Is Nothing Then

		Else
			' These are three parallel arrays indexed by bead, each with sicken.Length entries.
			' For an empty sicken they have length 0 and the loop does not run.
			Dim wv(Me.sicken.Length - 1) As SickeYZ
			Dim rotate3DT(Me.sicken.Length - 1) As Transform3D
			Dim manRotateT(Me.sicken.Length - 1) As Transform3DGroup
			For i As Integer = 0 To Me.sicken.Length - 1
				' The bead gets half of breite; for example, breite = 4 passes 2.
				wv(i) = New SickeYZ(Me.sicken(i).breite / 2, Me.sicken(i).laenge1, Me.sicken(i).laenge2, Me.Winkel, Me.BrushAussen, Me.MainViewport)
				wv(i).KonfiguriereForm(segments2, segments2)


				' Each bead gets its own group, starting from a 90 turn about (0, 0, -1) through
				' the origin.
				rotate3DT(i) = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetRotate3DTransform(New Vector3D(0, 0, -1), 90, New Point3D(0, 0, 0))
				manRotateT(i) = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetTransform3DGroup(rotate3DT(i))
				Dim transX As Transform3D = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetTranslate3DTransform(Me.sicken(i).zentrum.X, Me.sicken(i).zentrum.Y, Me.sicken(i).zentrum.Z)
				Dim transZ As Transform3D = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetTranslate3DTransform(0, 0, 0.2)
				' The group receives the rotation first, then transX, then transZ, and a
				' Transform3DGroup applies its children in list order. The bead's origin stays put
				' under the turn, then moves to zentrum, then rises 0.2 along Z, matching the 0.2
				' given to both plates. For example, zentrum (5, 0, 0) puts it at (5, 0, 0.2).
				WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.SetTransformToTransform3DGroup(manRotateT(i), transX)
				WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.SetTransformToTransform3DGroup(manRotateT(i), transZ)
				' Assigning Transform replaces any transform the bead's model already had.
				wv(i).Model.Transform = manRotateT(i)
				Me.Add(wv(i).Model)
			Next


		End If

	End Sub
End Class

' Builds a closed upright cylinder from three parts: an open ZylindrischeRohrY tube and two Kreis
' discs of the same radius, all sharing the brushes and segment counts. The tube runs from y = 0
' to y = Height. The first disc stays where Kreis creates it, and the second is shifted up by
' Height to cap the top. All three models are added to this container.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

Public Class ZylinderY
    Inherits ContainerForWpf3DGrafik

    ' Felder
    Private _radius As Double
    Private _height As Double

    ' Eigenschaft
    Public Property Radius As Double
        Get
            Return _radius
        End Get
        Set(value As Double)
            _radius = value
        End Set
    End Property
    Public Property Height As Double
        Get
            Return _height
        End Get
        Set(value As Double)
            _height = value
        End Set
    End Property

    ' Konstruktoren
    Public Sub New(radius As Double, height As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        _radius = radius
        _height = height
        ' One solid brush is made from the colour and opacity and shared by both sides.
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, height As Double, brushObj As Brush, mainViewport As Viewport3D)
        _radius = radius
        _height = height
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, height As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        _radius = radius
        _height = height
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub

    ' Methoden
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)

        ' "ZylindrischesRohr" als Basisobjekt konfigurieren
        Dim basisObjekt As New ZylindrischeRohrY(Radius, Height, BrushAussen, BrushInnen, MainViewport)
        ' The tube alone is open at both ends; the two discs configured below close it.
        basisObjekt.KonfiguriereForm(segments1, segments2)

        ' 1.) Erste Kreisscheibe als "Kreis" konfigurieren
        ' -----------------------------------------------
        Dim kreis1 As New Kreis(Radius, BrushAussen, BrushInnen, MainViewport)
        kreis1.KonfiguriereForm(segments1, segments2)

        ' 2.) Zweite Kreisscheibe als "Kreis" konfigurieren
        ' ------------------------------------------------
        Dim kreis2 As New Kreis(Radius, BrushAussen, BrushInnen, MainViewport)
        kreis2.KonfiguriereForm(segments1, segments2)

        ' Die drei Baugruppen (Kreisbausteine) miteinander verbinden
        MyBase.Add(basisObjekt.Model)
        MyBase.Add(kreis1.Model)

        ' Kreis 2 erst zuvor um die Höhe in positive y-Richtung verschieben
        ' -----------------------------------------------------------------
        Dim model3D As Model3D = kreis2.Model
        ' model3D refers to the same object as kreis2.Model, because Model3D is a reference type,
        ' so this shift is part of what is added next. With Height 2, the top disc sits at y = 2,
        ' level with the tube's last ring.
        Translate3DTransform(model3D, 0, Height, 0)
        MyBase.Add(kreis2.Model)
    End Sub

End Class

' Assembles a sine body from three separately built parts added to this container: two
' SinusFlaecheXY surfaces of length Laenge and one SinusKante strip. All three get the same
' segment counts and only BrushAussen. Each part is configured before its Model is added.
Option Explicit On
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

Public Class SinusMitKante
    Inherits ContainerForWpf3DGrafik
    Public Property KantenBreite As Double
    Public Property Laenge As Double

#Region "Konstruktoren"
    ' For Brushes with a solid color
    Public Sub New(kantenBreite As Double, laenge As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me.KantenBreite = kantenBreite
        Me.Laenge = laenge
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(kantenBreite As Double, laenge As Double, brushObj As Brush, mainViewport As Viewport3D)
        Me.KantenBreite = kantenBreite
        Me.Laenge = laenge
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(kantenBreite As Double, laenge As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me.KantenBreite = kantenBreite
        Me.Laenge = laenge
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub
#End Region

#Region "Routinen fuer Geometrie"
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        Dim myFlaeche1 As SinusFlaecheXY = New SinusFlaecheXY(Laenge, BrushAussen, MainViewport)
        myFlaeche1.KonfiguriereForm(segments1, segments2)
        Me.Add(myFlaeche1.Model)
        ' The second surface is built exactly like the first, and only the translation below sets
        ' it apart.
        Dim myFlaeche2 As SinusFlaecheXY = New SinusFlaecheXY(Laenge, BrushAussen, MainViewport)
        myFlaeche2.KonfiguriereForm(segments1, segments2)
        ' Verschiebung der ZuVerbindenden Flaeche
        Translate3DTransform(myFlaeche2.Model, 0, 0, KantenBreite)
        Me.Add(myFlaeche2.Model)
        ' It uses the same KantenBreite and Laenge as the surfaces, so the strip's curve runs over
        ' x from 0 to Laenge.
        Dim MyKante As SinusKante = New SinusKante(KantenBreite, Laenge, BrushAussen, MainViewport)
        MyKante.KonfiguriereForm(segments1, segments2)
        Me.Add(MyKante.Model)
    End Sub
#End Region

End Class

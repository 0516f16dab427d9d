Option Explicit On
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

' : Einfachklasse Viertelellipsoid fuer 3D-WPF-Grafikobjekte.
' : RadiusX, RadiusY, RadiusZ
' : Vorder- und Rueckseite werden nicht beruecksichtigt.
' : Polygongroesse bzw. Tesselation ist von der 3D-Draufsicht
'   auf Vorder- und Rueckseite abhaengig (Segments-Parameter).
' : Breite-, Tiefe- und Hoehen-Parameter werden von der
'   Transformation3Ddaten kalibriert.
Public Class Viertelellipsoid
    Inherits ContainerForWpf3DGrafik
    Public Property RadiusX As Double
    Public Property RadiusY As Double
    Public Property RadiusZ As Double

#Region "Konstruktoren"
    ' For Brushes with a solid color
    Public Sub New(radiusX As Double, radiusY As Double, radiusZ As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me.RadiusX = radiusX
        Me.RadiusY = radiusY
        Me.RadiusZ = radiusZ
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(radiusX As Double, radiusY As Double, radiusZ As Double, brushObj As Brush, mainViewport As Viewport3D)
        Me.RadiusX = radiusX
        Me.RadiusY = radiusY
        Me.RadiusZ = radiusZ
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(radiusX As Double, radiusY As Double, radiusZ As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me.RadiusX = radiusX
        Me.RadiusY = radiusY
        Me.RadiusZ = radiusZ
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub
#End Region

#Region "Routinen fuer Geometrie"
    ''' <summary>
    ''' Built as a quarter sphere of radius 1 and then scaled by RadiusX, RadiusY and RadiusZ.
    ''' Because the radius is 1, these factors become the extents along each axis; for example,
    ''' RadiusX = 2 stretches x from 1 to 2.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        ' Segmentnotation: x-Achse zeigt auf den Betrachter:
        '   y-Achse = Breite, z-Achse = Hoehe, x-Achse = Tiefe
        Dim myKugel As Viertelkugel = New Viertelkugel(1, BrushAussen, MainViewport)
        myKugel.KonfiguriereForm(segments1, segments2)
        ' Tiefe bzw. Breite bzw. Hoehe setzen, d.h. Tiefe bzw. Breite bzw. Hoehe
        ' nicht mit dem Radius uebereinstimmen lassen.
        Scale3DTransform(myKugel.Model, RadiusX, RadiusY, RadiusZ)
        ' The scaled quarter sphere becomes a child of this container. Only BrushAussen is passed
        ' on, so both sides look the same.
        Me.Add(myKugel.Model)
    End Sub
#End Region

End Class

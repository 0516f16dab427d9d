Option Explicit On
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

' : Einfachklasse Viereck fuer 3D-WPF-Grafikobjekte.
' : 4 Punkte.
' : Berechnung des Vierecks als 2 Dreiecke.
Public Class Viereck
    Inherits ContainerForWpf3DGrafik

    ''' <summary>
    ''' Corners must be given in order around the outline. The quad is split along the diagonal
    ''' Point1–Point3, so Point2 and Point4 must lie on opposite sides of that diagonal.
    ''' </summary>
    Public Property Point1 As Point3D
    Public Property Point2 As Point3D
    Public Property Point3 As Point3D
    Public Property Point4 As Point3D

#Region "Konstruktoren"
    ' For Brushes with a solid color
    Public Sub New(point1 As Point3D, point2 As Point3D, point3 As Point3D, point4 As Point3D,
                   brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me.Point1 = point1
        Me.Point2 = point2
        Me.Point3 = point3
        Me.Point4 = point4
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(point1 As Point3D, point2 As Point3D, point3 As Point3D, point4 As Point3D,
                   brushObj As Brush, mainViewport As Viewport3D)
        Me.Point1 = point1
        Me.Point2 = point2
        Me.Point3 = point3
        Me.Point4 = point4
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(point1 As Point3D, point2 As Point3D, point3 As Point3D, point4 As Point3D,
                   brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me.Point1 = point1
        Me.Point2 = point2
        Me.Point3 = point3
        Me.Point4 = point4
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub
#End Region

#Region "Routinen fuer Geometrie"
    ''' <summary>
    ''' Builds four triangles. (1,2,3) and (1,3,4) cover the quad, and (2,1,3) and (3,1,4) repeat
    ''' them with reversed winding, so the face shows from both sides. The first pair uses
    ''' BrushAussen, the reversed pair BrushInnen.
    ''' </summary>
    Public Overloads Sub KonfiguriereForm()
        ' Parameter definieren
        Dim myPoint1 = Me.Point1
        Dim myPoint2 = Me.Point2
        Dim myPoint3 = Me.Point3
        Dim myColor = Me.BrushAussen
        Dim myViewport = Me.MainViewport
        Dim myModel As Model3DGroup = CreateTriangleModel(myPoint1, myPoint2, myPoint3, myColor, myViewport)
        ' Args auf die Variablen-Ursprungsbelegung zurueck ziehen, wenn entspr. Args gesetzt wurden.
        Me.MainViewport = myViewport
        SetModelToGroup(myModel, Me.Model)
        ' Parameter definieren
        Dim myPoint1b = Me.Point1
        Dim myPoint2b = Me.Point3
        Dim myPoint3b = Me.Point4
        Dim myColorb = Me.BrushAussen
        Dim myViewportb = Me.MainViewport
        Dim myModelb As Model3DGroup = CreateTriangleModel(myPoint1b, myPoint2b, myPoint3b, myColorb, myViewportb)
        ' Args auf die Variablen-Ursprungsbelegung zurueck ziehen, wenn entspr. Args gesetzt wurden.
        Me.MainViewport = myViewportb
        SetModelToGroup(myModelb, Me.Model)
        ' Parameter definieren
        Dim myPoint1c = Me.Point2
        Dim myPoint2c = Me.Point1
        Dim myPoint3c = Me.Point3
        Dim myColorc = Me.BrushInnen
        Dim myViewportc = Me.MainViewport
        Dim myModelc As Model3DGroup = CreateTriangleModel(myPoint1c, myPoint2c, myPoint3c, myColorc, myViewportc)
        Me.MainViewport = myViewportc
        SetModelToGroup(myModelc, Me.Model)
        ' Parameter definieren
        Dim myPoint1d = Me.Point3
        Dim myPoint2d = Me.Point1
        Dim myPoint3d = Me.Point4
        Dim myColord = Me.BrushInnen
        Dim myViewportd = Me.MainViewport
        Dim myModeld As Model3DGroup = CreateTriangleModel(myPoint1d, myPoint2d, myPoint3d, myColord, myViewportd)
        Me.MainViewport = myViewportd
        SetModelToGroup(myModeld, Me.Model)
    End Sub

    ''' <summary>
    ''' The segment counts are ignored, since a flat quad needs no tessellation.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        Me.KonfiguriereForm()
    End Sub
#End Region

End Class

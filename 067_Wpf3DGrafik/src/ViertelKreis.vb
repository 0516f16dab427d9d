Option Explicit On
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

' : Einfachklasse ViertelKreis fuer 3D-WPF-Grafikobjekte.
' : Radius.
' : Vorder- und Rueckseite werden nicht beruecksichtigt.
' : Polygongroesse bzw. Tesselation ist von der 3D-Draufsicht
'   auf Vorder- und Rueckseite abhaengig (Segments-Parameter).
Public Class ViertelKreis
    Inherits Oberklasse3DGrafik
    Public Property Radius As Double

#Region "Konstruktoren"
    ' For Brushes with a solid color
    Public Sub New(radius As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me.Radius = radius
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(radius As Double, brushObj As Brush, mainViewport As Viewport3D)
        Me.Radius = radius
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(radius As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me.Radius = radius
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub
#End Region

#Region "Routinen fuer Geometrie"
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        Dim myMesh As MeshGeometry3D = Me.Get3DMeshKoordinatenpunkte(segments1, segments2)
        Me.Set3DMeshDreiecksTripel(segments1, segments2, myMesh)
        Set3DGeometryObjectProperties(Me.BrushAussen, Me.BrushInnen, myMesh, Me.Model)
    End Sub

    ''' <summary>
    ''' Index 0 is the centre at the origin, and the arc points follow from index 1. The triangle
    ''' fan depends on this order.
    ''' </summary>
    Private Function Get3DMeshKoordinatenpunkte(segments1 As Integer, segments2 As Integer) As MeshGeometry3D
        Dim myMesh As New MeshGeometry3D()

        ' Punkte der Vorderseite
        myMesh.Positions.Add(New Point3D(0, 0, 0))

        ' A step of π/(2·segments2) gives segments2 + 1 arc points from 0 to π/2. For example,
        ' segments2 = 4 yields 5 arc points at indices 1 to 5. The +0.001 margin keeps π/2 despite
        ' rounding.
        For s As Double = 0 To Math.PI / 2 + 0.001 Step Math.PI / (2 * segments2)
            ' All points lie in the plane y = 0, so the shape has no thickness.
            myMesh.Positions.Add(New Point3D(Math.Cos(s) * Me.Radius, 0, Math.Sin(s) * Me.Radius))
        Next
        Return myMesh
    End Function

    ''' <summary>
    ''' Fan around the centre: (0, s+1, s+2) for s = 0 … segments2−1, so the last triangle ends at
    ''' index segments2 + 1, the final arc point.
    ''' </summary>
    Private Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)
        ' Segment-Index-Aufzaehlung der Raumkreis-Ursprungspunkte
        Dim ursprungSegNr As Integer = 0
        ' Index zum Kreisumfangspunkt
        Dim segNr As Integer

        For s As Integer = 0 To segments2 - 1
            ' Merker für Rand-Punkt, um festzuhalten: Punkt wurde bereits eingetragen
            segNr = s + 1
            ' Punkt auf der Grundflaeche zaehlt immer mit
            mesh.TriangleIndices.Add(ursprungSegNr)
            mesh.TriangleIndices.Add(segNr)
            mesh.TriangleIndices.Add(segNr + 1)
        Next
    End Sub
#End Region

End Class

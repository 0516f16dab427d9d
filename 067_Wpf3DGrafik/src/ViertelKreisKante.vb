Option Explicit On
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

' : Einfachklasse ViertelKreisKante fuer 3D-WPF-Grafikobjekte.
' : Radius, Tiefe.
' : Vorder- und Rueckseite werden nicht beruecksichtigt.
' : Polygongroesse bzw. Tesselation ist von der 3D-Draufsicht
'   auf Vorder- und Rueckseite abhaengig (Segments-Parameter).
' : Die Seitenform bestimmt sich durch das Kreisviertelstueck.
' : Tiefenform wird ueber des Dreiecksstreifen definiert. 
Public Class ViertelKreisKante
    Inherits Oberklasse3DGrafik

    Public Property Radius As Double
    Public Property Tiefe As Double

    ' For Brushes with a solid color
    Public Sub New(radius As Double, tiefe As Double,
                   brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me.Radius = radius
        Me.Tiefe = tiefe
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub

    ' For other types of Brushes 
    Public Sub New(radius As Double, tiefe As Double,
                   brushObj As Brush, mainViewport As Viewport3D)
        Me.Radius = radius
        Me.Tiefe = tiefe
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub

    ' For other types of Brushes 
    Public Sub New(radius As Double, tiefe As Double,
                   brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me.Radius = radius
        Me.Tiefe = tiefe
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub

    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        Dim myMesh As MeshGeometry3D = Me.Get3DMeshKoordinatenpunkte(segments1, segments2)
        Me.Set3DMeshDreiecksTripel(segments1, segments2, myMesh)
        ' Both outer and inner brush are passed, so the two sides of the strip can differ.
        Set3DGeometryObjectProperties(Me.BrushAussen, Me.BrushInnen, myMesh, Me.Model)
    End Sub

    Private Function Get3DMeshKoordinatenpunkte(segments1 As Integer, segments2 As Integer) As MeshGeometry3D
        Dim myMesh As New MeshGeometry3D()
        ' Angle step (π/2)/segments2. For example, segments2 = 8 gives π/16, so the loop yields the
        ' angles 0, π/16, …, π/2.
        Dim segsFaktor As Double = Math.PI / 2 / segments2

        ' The +0.0001 margin keeps the end angle π/2 despite rounding in the stepped Double.
        For s As Double = 0 To Math.PI / 2 + 0.0001 Step segsFaktor
            ' Points come in pairs per angle: the even index lies at y = 0 and the odd index at y
            ' = Tiefe, both on the arc of Radius in the xz-plane.
            myMesh.Positions.Add(New Point3D(Math.Cos(s) * Me.Radius, 0, Math.Sin(s) * Me.Radius))
            myMesh.Positions.Add(New Point3D(Math.Cos(s) * Me.Radius, Me.Tiefe, Math.Sin(s) * Me.Radius))
        Next

        Return myMesh
    End Function

    Private Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)

        ' Kreissegments um den Ursprung (0|0|0)
        For s As Integer = 0 To segments2 - 1
            ' Each step joins pair s to pair s+1 as a quad of two triangles, (2s, 2s+3, 2s+1) and
            ' (2s, 2s+2, 2s+3).
            mesh.TriangleIndices.Add(2 * s)
            mesh.TriangleIndices.Add(2 * s + 3)
            mesh.TriangleIndices.Add(2 * s + 1)

            mesh.TriangleIndices.Add(2 * s)
            mesh.TriangleIndices.Add(2 * s + 2)
            mesh.TriangleIndices.Add(2 * s + 3)
        Next
    End Sub

End Class

' Builds a torus as one closed triangle mesh. A tube circle of radius RadiusUrsprung is swept
' around a ring of radius RadiusMittelpunkt that lies in the x-z plane about the origin.
' KonfiguriereForm samples segments1 × segments2 points, then stitches them into triangles with
' index wrap-around so the surface closes in both directions. It then passes the mesh and
' BrushAussen to Set3DGeometryObjectProperties for Model. The index step assumes points are stored
' one ring position after another, with segments2 points per tube circle.
Option Explicit On
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

' : Einfachklasse Torus fuer 3D-WPF-Grafikobjekte.
' : Torus (Ringwulst) mit definiertem Radius des Ursprungskreises
'   und des Ringes.
Public Class Torus
    Inherits Oberklasse3DGrafik
    ''' <summary>
    ''' Radius of the tube circle that is swept around the ring.
    ''' </summary>
    Public Property RadiusUrsprung As Double
    ''' <summary>
    ''' Distance from the origin to the centre of the tube circle.
    ''' </summary>
    Public Property RadiusMittelpunkt As Double

#Region "Konstruktoren"
    ' For Brushes with a solid color
    Public Sub New(radiusUrsprung As Double, radiusMittelpunkt As Double,
                   brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me.RadiusUrsprung = radiusUrsprung
        Me.RadiusMittelpunkt = radiusMittelpunkt
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(radiusUrsprung As Double, radiusMittelpunkt As Double,
                   brushObj As Brush, mainViewport As Viewport3D)
        Me.RadiusUrsprung = radiusUrsprung
        Me.RadiusMittelpunkt = radiusMittelpunkt
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    ' For other types of Brushes 
    Public Sub New(radiusUrsprung As Double, radiusMittelpunkt As Double,
                   brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me.RadiusUrsprung = radiusUrsprung
        Me.RadiusMittelpunkt = radiusMittelpunkt
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub
#End Region

#Region "Routinen fuer Geometrie"
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        Dim myMesh As MeshGeometry3D = Me.Get3DMeshKoordinatenpunkte(segments1, segments2)
        Me.Set3DMeshDreiecksTripel(segments1, segments2, myMesh)
        Set3DGeometryObjectProperties(Me.BrushAussen, myMesh, Me.Model)
    End Sub

    Private Function Get3DMeshKoordinatenpunkte(segments1 As Integer, segments2 As Integer) As MeshGeometry3D
        Dim myMesh As New MeshGeometry3D()
        ' These are the angular steps of a full turn. The loop limits of 2π - 0.0001 stop before
        ' 2π, whose point would repeat the one at 0, so each loop yields segments1 or segments2
        ' samples.
        Dim segs1Factor As Double = 2 * Math.PI / segments1
        Dim segs2Factor As Double = 2 * Math.PI / segments2

        Dim pos1 As Double
        Dim pos2 As Double
        Dim pos3 As Double

        For s1 As Double = 0 To 2 * Math.PI - 0.0001 Step segs1Factor
            ' Centre of the tube circle at ring angle s1, in the x-z plane with y = 0.
            pos1 = Math.Cos(s1) * Me.RadiusMittelpunkt
            pos2 = 0
            pos3 = Math.Sin(s1) * Me.RadiusMittelpunkt

            For s2 As Double = 0 To 2 * Math.PI - 0.0001 Step segs2Factor
                ' The tube offset points along the ring's outward direction (cos s1, sin s1)
                ' scaled by cos s2, and it rises in y by sin s2. With RadiusMittelpunkt = 2,
                ' RadiusUrsprung = 0.5 and s1 = 0, s2 = 0 gives (2.5, 0, 0) and s2 = π/2 gives (2,
                ' 0.5, 0).
                myMesh.Positions.Add(New Point3D(
                                       pos1 + (Math.Cos(s1) * Math.Cos(s2) * Me.RadiusUrsprung),
                                       pos2 + (Math.Sin(s2) * Me.RadiusUrsprung),
                                       pos3 + (Math.Sin(s1) * Math.Cos(s2) * Me.RadiusUrsprung)))
            Next
        Next
        Return myMesh
    End Function

    Private Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)
        ' Segmente des Kreises in Umfangsrichtung
        Dim segNr1 As Integer
        Dim segNrNext1 As Integer
        Dim segNr2 As Integer
        Dim segNrNext2 As Integer
        ' Segmente um den Kreisumfang herum
        For s1 = 0 To segments1 - 1
            segNr1 = s1
            ' Mod wraps the last ring position back to 0, which closes the torus around its ring;
            ' without it, indices would run past the point count.
            segNrNext1 = (s1 + 1) Mod segments1
            For s2 = 0 To segments2 - 1
                ' Koordinatenpunkte merken
                segNr2 = s2
                ' The same wrap-around applies to the points of the tube circle.
                segNrNext2 = (s2 + 1) Mod segments2
                ' Nur eine Dreicksseite
                mesh.TriangleIndices.Add(segNr2 + (segNr1 * segments2))
                mesh.TriangleIndices.Add(segNrNext2 + (segNr1 * segments2))
                mesh.TriangleIndices.Add(segNr2 + (segNrNext1 * segments2))
                ' Para-Dreiecksmasche: Zweite Dreicksseite beRuecksichtigen
                mesh.TriangleIndices.Add(segNrNext2 + (segNr1 * segments2))
                ' Together with the first triangle, this one covers the quad. For segments1 = 4
                ' and segments2 = 3, at s1 = 3 and s2 = 2 the two triangles are (11, 9, 2) and (9,
                ' 0, 2), which join the last ring position to the first.
                mesh.TriangleIndices.Add(segNrNext2 + (segNrNext1 * segments2))
                mesh.TriangleIndices.Add(segNr2 + (segNrNext1 * segments2))
            Next
        Next
    End Sub
#End Region

End Class

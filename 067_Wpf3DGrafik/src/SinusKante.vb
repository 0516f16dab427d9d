' Builds one sine-shaped strip as a single triangle mesh. The curve y = sin(z) + 1 is shifted so
' that x runs from 0 to Laenge, and it is swept along z from 0 to KantenBreite. KonfiguriereForm
' first samples a grid of points, then indexes that grid into triangles, then hands the mesh and
' BrushAussen to Set3DGeometryObjectProperties for Model. The triangle step depends on the grid
' holding exactly segments1 + 1 rows of segments2 + 1 points, in the order the sampling loops add
' them.
Option Explicit On
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

Public Class SinusKante
    Inherits Oberklasse3DGrafik
    Public Property KantenBreite As Double
    Public Property Laenge As Double

#Region "Konstruktoren"
    ' For Brushes with a solid color
    Public Sub New(kantenBreite As Double, laenge As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me.KantenBreite = kantenBreite
        Me.Laenge = laenge
        ' The solid-colour brush is built once, and the same reference serves both sides.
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
        ' Points must exist before the index step, because its indices point into Positions.
        Dim myMesh As MeshGeometry3D = Me.Get3DMeshKoordinatenpunkte(segments1, segments2)
        Me.Set3DMeshDreiecksTripel(segments1, segments2, myMesh)
        Set3DGeometryObjectProperties(Me.BrushAussen, myMesh, Me.Model)
    End Sub

    Private Function Get3DMeshKoordinatenpunkte(segments1 As Integer, segments2 As Integer) As MeshGeometry3D
        Dim myMesh As New MeshGeometry3D()
        ' Sampling starts at -π/2 so the curve begins at its minimum: x = 0 gives y = sin(-π/2) +
        ' 1 = 0. With Laenge = π and segments1 = 4, the angles are -π/2, -π/4, 0, π/4 and π/2,
        ' giving x = 0 … π and y = 0, 0.29, 1, 1.71, 2.
        Dim mz As Double = -Math.PI / 2
        ' The margins (0.05, at most half a step, and 0.0001) keep the final sample in both
        ' stepped Double loops despite rounding, and no sample beyond it.
        Dim pz As Double = Laenge - Math.PI / 2 + Math.Min(0.05, Laenge / segments1 / 2)
        Dim ez As Double
        Dim mez As Double = 0
        Dim pez As Double = KantenBreite + 0.0001
        Dim segsz As Double = Laenge / segments1
        Dim segsez As Double = KantenBreite / segments2
        For z = mz To pz Step segsz
            For ez = mez To pez Step segsez
                ' The outer loop runs along the curve and the inner loop across the width, so
                ' point (sz, sez) lands at index sez + sz * (segments2 + 1).
                myMesh.Positions.Add(New Point3D(z + (Math.PI / 2), Math.Sin(z) + 1, ez))
            Next ez
        Next z
        Return myMesh
    End Function

    Private Sub Set3DMeshDreiecksTripel(segments1 As Integer, segments2 As Integer, ByRef mesh As MeshGeometry3D)
        For sz As Integer = 0 To segments1 - 1
            For sez As Integer = 0 To segments2 - 1
                ' Each cell with corners a = sez + sz * (segments2 + 1), a + 1, and the matching
                ' two points one row on gives the triangles (a, a+1, a+1+row) and (a+1+row, a+row,
                ' a). With segments2 = 2 the row is 3 wide, and cell (0,0) yields (0,1,4) and
                ' (4,3,0).
                mesh.TriangleIndices.Add(sez + sz * (segments2 + 1))
                mesh.TriangleIndices.Add(sez + 1 + sz * (segments2 + 1))
                mesh.TriangleIndices.Add(sez + 1 + (sz + 1) * (segments2 + 1))

                mesh.TriangleIndices.Add(sez + 1 + (sz + 1) * (segments2 + 1))
                mesh.TriangleIndices.Add(sez + (sz + 1) * (segments2 + 1))
                mesh.TriangleIndices.Add(sez + sz * (segments2 + 1))
            Next
        Next
    End Sub
#End Region

End Class

' Builds a flat rectangular grid mesh in the plane y = 0, spanning Laenge along x and Breite along
' z, and hands it with its two brushes to the base class's model. KonfiguriereForm first places
' the grid points row by row, then adds two triangles for each grid square, addressing the points
' by their row-major index.
Option Strict On
Option Explicit On

Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass


Public Class RechteckXZ
    Inherits Oberklasse3DGrafik

#Region " Klassen-Variablen "

    Private _laenge As Double
    Private _breite As Double

#End Region

#Region " Properties "

    Public Property Laenge As Double
        Get
            Return _laenge
        End Get
        Set(ByVal value As Double)
            _laenge = value
        End Set
    End Property

    Public Property Breite As Double
        Get
            Return _breite
        End Get
        Set(ByVal value As Double)
            _breite = value
        End Set
    End Property

#End Region

#Region " Konstruktoren und Destruktoren "

    ''' <summary>
    ''' One solid brush from colour and opacity serves both sides.
    ''' </summary>
    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal brushColor As Color, _
           ByVal brushOpacity As Double, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub

    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal brushObj As Brush, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub

    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal brushAussen As Brush, _
           ByVal brushInnen As Brush, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub

#End Region

#Region " Public Methoden "

    ''' <summary>
    ''' The cast requires Model to be a GeometryModel3D; the point step must run before the triangle
    ''' step, which indexes the positions it created.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm( _
           ByVal segments1 As Integer, _
           ByVal segments2 As Integer)

        Dim mesh As MeshGeometry3D

        mesh = Get3DMeshKoordinatenpunkte(segments1, segments2)
        Set3DMeshDreiecksTripel(segments1, segments2, mesh)

        Set3DGeometryObjectProperties(BrushAussen, BrushInnen, mesh, CType(Model, GeometryModel3D))

    End Sub

#End Region

#Region " Private Methoden "

    Private Function Get3DMeshKoordinatenpunkte( _
           ByVal segments1 As Integer, _
           ByVal segments2 As Integer) As MeshGeometry3D

        ''' <summary>
        ''' Gibt ein MeshGeometry3D mit den entsprechenden Punkten zurück
        ''' </summary>
        Dim P1 As Double
        Dim P3 As Double
        Dim StartX As Double
        Dim StartY As Double
        Dim StartZ As Double
        Dim P As Point3D
        Dim mesh As MeshGeometry3D

        mesh = New MeshGeometry3D()

        ' Each row has a fixed z, and with the limit 0.0001 below Breite there are segments2 rows,
        ' the last one short of Breite.
        For P3 = 0 To Breite - 0.0001 Step (Breite / segments2)
            StartX = 0
            StartY = 0
            StartZ = 0
            ' With Laenge 4 and segments1 4, x takes 0, 1, 2 and 3, so each row holds segments1
            ' points and the point in column i of row j has index i + j * segments1.
            For P1 = 0 To Laenge - 0.0001 Step (Laenge / segments1)
                P = New Point3D(StartX + P1, 0, StartZ + P3)
                mesh.Positions.Add(P)
            Next
        Next

        Return mesh

    End Function

    ''' <summary>
    ''' For column i of row j the corners are a = i + j * segments1, a + 1, a + segments1 and a + 1
    ''' + segments1. With segments1 4 the first square gives triangles 1, 0, 5 and 0, 4, 5. Both run
    ''' counter-clockwise seen from +y, so their front sides face +y.
    ''' </summary>
    Private Sub Set3DMeshDreiecksTripel( _
           ByVal segments1 As Integer, _
           ByVal segments2 As Integer, _
           ByRef mesh As MeshGeometry3D)

        Dim AbschnittAnzahl2 As Integer
        Dim AbschnittAnzahl1 As Integer

        ' Square starts end at segments - 2 because the final point of each row and column has no
        ' neighbour; fewer than two segments gives an empty triangle list.
        For AbschnittAnzahl2 = 0 To segments2 - 2
            For AbschnittAnzahl1 = 0 To segments1 - 2
                mesh.TriangleIndices.Add(AbschnittAnzahl1 + 1 + (AbschnittAnzahl2 * segments1))
                mesh.TriangleIndices.Add(AbschnittAnzahl1 + (AbschnittAnzahl2 * segments1))
                mesh.TriangleIndices.Add(AbschnittAnzahl1 + 1 + segments1 + (AbschnittAnzahl2 * segments1))

                mesh.TriangleIndices.Add(AbschnittAnzahl1 + (AbschnittAnzahl2 * segments1))
                mesh.TriangleIndices.Add(AbschnittAnzahl1 + segments1 + (AbschnittAnzahl2 * segments1))
                mesh.TriangleIndices.Add(AbschnittAnzahl1 + 1 + segments1 + (AbschnittAnzahl2 * segments1))
            Next
        Next

    End Sub

#End Region

End Class

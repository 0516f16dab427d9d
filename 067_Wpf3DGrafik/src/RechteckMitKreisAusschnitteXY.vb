' Builds a flat grid mesh in the plane z = 0 over Laenge along x and Breite along y, leaving out
' every grid square that touches a circular cutout. KonfiguriereForm first lays down all grid
' points and records in PunkteInMesh whether each one lies outside every cutout. It then adds two
' triangles for each square whose four corners are all outside, and finally hands the mesh and
' both brushes to the base class's model. The triangle step reads PunkteInMesh by the row-major
' index built in the first step, so both steps must run in that order with the same segments1 and
' segments2.
Option Strict On
Option Explicit On

Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass


Public Class RechteckMitKreisAusschnitteXY
    Inherits Oberklasse3DGrafik

#Region " Klassen-Variablen "

    Private _laenge As Double
    Private _breite As Double
    ''' <summary>
    ''' Each entry supplies zentrum and radius; null means no cutouts.
    ''' </summary>
    Private _kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt()

    ''' <summary>
    ''' this will hold all points of the mesh
    ''' </summary>
    Private _punkteInMesh As New ArrayList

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

    Public Property Kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt()
        Get
            Return _kreisausschnitte
        End Get
        Set(ByVal value As Grafik3DStructurenInterface.Kreisausschnitt())
            _kreisausschnitte = value
        End Set
    End Property

    ''' <summary>
    ''' this will return all points of the mesh
    ''' </summary>
    Public ReadOnly Property PunkteInMesh As ArrayList
        Get
            ' Entry i matches mesh position i, holding the point, its grid index and whether it
            ' lies outside all cutouts.
            Return _punkteInMesh
        End Get
    End Property

#End Region

#Region " Konstruktoren und Destruktoren "

    ''' <summary>
    ''' One solid brush from colour and opacity, used for both sides.
    ''' </summary>
    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt(), _
           ByVal brushColor As Color, _
           ByVal brushOpacity As Double, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _kreisausschnitte = kreisausschnitte
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub

    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt(), _
           ByVal brushObj As Brush, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _kreisausschnitte = kreisausschnitte
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub

    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt(), _
           ByVal brushAussen As Brush, _
           ByVal brushInnen As Brush, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _kreisausschnitte = kreisausschnitte
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub

#End Region

#Region " Public Methoden "

    ''' <summary>
    ''' The cast requires Model to be a GeometryModel3D.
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

    ''' <summary>
    ''' Rows run along y and the points within a row run along x, so the point in column i of row j
    ''' gets index i + j * segments1, which is also its position in mesh.Positions.
    ''' </summary>
    Private Function Get3DMeshKoordinatenpunkte( _
           ByVal segments1 As Integer, _
           ByVal segments2 As Integer) As MeshGeometry3D

        ''' <summary>
        ''' Gibt ein MeshGeometry3D mit den entsprechenden Punkten zurück.
        ''' Punkte innerhalb eines Kreisausschnittes werden als nicht zugehörig markiert.
        ''' In dieser Funktion wird auch die Punktezuordnung, die in der Arraylist PunkteInMesh gespeichert wird, festgelegt.
        ''' </summary>
        Dim IndexSegment2 As Integer ' Abschnittanzahl2
        Dim IndexSegment1 As Integer
        Dim x As Double
        Dim y As Double
        Dim P As Point3D
        Dim mesh As MeshGeometry3D
        Dim point As Grafik3DStructurenInterface.Punkt3D
        Dim AnzahlKreisAusschnitte As Integer
        Dim Abstand() As Double
        Dim IndexKreisAusschnitte As Integer

        mesh = New MeshGeometry3D()
        ' The list is cleared first so that a repeated call does not append a second grid behind
        ' the first, which would shift every index the triangle step reads.
        PunkteInMesh.Clear()

        ' An empty array takes the other branch, where Abstand has zero length and the cutout loop
        ' never runs, so all points belong there too.
        If IsNothing(Kreisausschnitte) = True Or _
            Kreisausschnitte Is Nothing = True Then
            ''' wenn ein Objekt ohne Kreisausschnitt(e) erzeugt wird

            IndexSegment2 = 0
            ' The step is (Breite + 0.05) / segments2 and the limit is 0.0001 below Breite + 0.05,
            ' so that value is never reached and each column holds segments2 points; with Breite
            ' 10 and segments2 5 the step is 2.01 and y takes 0, 2.01, 4.02, 6.03 and 8.04.
            For y = 0 To Breite + 0.05 - 0.0001 Step ((Breite + 0.05) / segments2)
                IndexSegment1 = 0
                ' The same rule holds along x, which gives segments1 points per row.
                For x = 0 To Laenge + 0.05 - 0.0001 Step ((Laenge + 0.05) / segments1)
                    point.gehoert = True
                    P = New Point3D(x, y, 0)
                    mesh.Positions.Add(P)
                    point.punkt = P
                    point.index = IndexSegment1 + (IndexSegment2 * segments1)
                    PunkteInMesh.Add(point)

                    IndexSegment1 += 1
                Next
                IndexSegment2 += 1
            Next
        Else
            ''' wenn ein Objekt mit Kreisauschnitt(en) erzeugt wird
            AnzahlKreisAusschnitte = Kreisausschnitte.Length
            ' For an empty array this is ReDim with an upper bound of -1, which yields a
            ' zero-length array.
            ReDim Abstand(AnzahlKreisAusschnitte - 1)
            IndexSegment2 = 0
            For y = 0 To Breite + 0.05 - 0.0001 Step ((Breite + 0.05) / segments2)
                IndexSegment1 = 0
                For x = 0 To Laenge + 0.05 - 0.0001 Step ((Laenge + 0.05) / segments1)
                    ' The flag is reset for every point because point is reused, and an earlier
                    ' point inside a cutout would otherwise leave it false.
                    point.gehoert = True
                    P = New Point3D(x, y, 0)
                    For IndexKreisAusschnitte = 0 To AnzahlKreisAusschnitte - 1
                        ' The distance is measured in 3D while P.Z is 0, so a centre off the plane
                        ' cuts a smaller circle: zentrum.Z 3 with radius 5 leaves a circle of
                        ' radius 4.
                        Abstand(IndexKreisAusschnitte) = Math.Sqrt((P.X - Kreisausschnitte(IndexKreisAusschnitte).zentrum.X) * (P.X - Kreisausschnitte(IndexKreisAusschnitte).zentrum.X) + (P.Y - Kreisausschnitte(IndexKreisAusschnitte).zentrum.Y) * (P.Y - Kreisausschnitte(IndexKreisAusschnitte).zentrum.Y) + (P.Z - Kreisausschnitte(IndexKreisAusschnitte).zentrum.Z) * (P.Z - Kreisausschnitte(IndexKreisAusschnitte).zentrum.Z))

                        ' A point lying exactly on the circle also counts as cut; the first cutout
                        ' that contains the point settles it, and the remaining cutouts are
                        ' skipped.
                        If Abstand(IndexKreisAusschnitte) <= Kreisausschnitte(IndexKreisAusschnitte).radius Then
                            point.gehoert = False
                            Exit For
                        End If
                    Next
                    ' Points inside a cutout are still added so that positions keep their grid
                    ' indexing; they are only kept out of the triangles.
                    mesh.Positions.Add(P)
                    point.punkt = P
                    point.index = IndexSegment1 + (IndexSegment2 * segments1)
                    PunkteInMesh.Add(point)

                    IndexSegment1 += 1
                Next
                IndexSegment2 += 1
            Next
        End If

        Return mesh

    End Function

    ''' <summary>
    ''' For column i of row j the corners are a = i + j * segments1, a + 1, a + segments1 and a + 1
    ''' + segments1. With segments1 5 the first square gives triangles 1, 0, 6 and 0, 5, 6. Both run
    ''' clockwise seen from +z, so their front sides face -z.
    ''' </summary>
    Private Sub Set3DMeshDreiecksTripel( _
           ByVal segments1 As Integer, _
           ByVal segments2 As Integer, _
           ByRef mesh As MeshGeometry3D)

        Dim IndexSegment2 As Integer ' Abschnittanzahl2
        Dim IndexSegment1 As Integer
        Dim point1 As Grafik3DStructurenInterface.Punkt3D
        Dim point2 As Grafik3DStructurenInterface.Punkt3D
        Dim point3 As Grafik3DStructurenInterface.Punkt3D
        Dim point4 As Grafik3DStructurenInterface.Punkt3D

        ' The loops stop at segments - 2 because the last point of each row and column has no
        ' neighbour beyond it; fewer than two segments in either direction gives no triangles.
        For IndexSegment2 = 0 To segments2 - 2
            For IndexSegment1 = 0 To segments1 - 2

                point1 = CType(PunkteInMesh(IndexSegment1 + 1 + (IndexSegment2 * segments1)), Grafik3DStructurenInterface.Punkt3D)
                point2 = CType(PunkteInMesh(IndexSegment1 + (IndexSegment2 * segments1)), Grafik3DStructurenInterface.Punkt3D)
                point3 = CType(PunkteInMesh(IndexSegment1 + 1 + segments1 + (IndexSegment2 * segments1)), Grafik3DStructurenInterface.Punkt3D)
                point4 = CType(PunkteInMesh(IndexSegment1 + segments1 + (IndexSegment2 * segments1)), Grafik3DStructurenInterface.Punkt3D)

                ''' Dreiecke zuweisen
                If point1.gehoert = True And point2.gehoert = True And point3.gehoert = True And point4.gehoert = True Then
                    mesh.TriangleIndices.Add(IndexSegment1 + 1 + (IndexSegment2 * segments1))
                    mesh.TriangleIndices.Add(IndexSegment1 + (IndexSegment2 * segments1))
                    mesh.TriangleIndices.Add(IndexSegment1 + 1 + segments1 + (IndexSegment2 * segments1))

                    mesh.TriangleIndices.Add(IndexSegment1 + (IndexSegment2 * segments1))
                    mesh.TriangleIndices.Add(IndexSegment1 + segments1 + (IndexSegment2 * segments1))
                    mesh.TriangleIndices.Add(IndexSegment1 + 1 + segments1 + (IndexSegment2 * segments1))
                End If
            Next
        Next

    End Sub

#End Region

End Class

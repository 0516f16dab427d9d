Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

Imports System.Windows.Controls

''' <summary>
''' Builds a band that winds around the y-axis. Each turn rises by Ganghoehe, and the band
''' reaches outward from Radius to just short of Radius + HelixBreite.
''' </summary>
Public Class ZylindrischeSpirale

    Inherits Oberklasse3DGrafik

#Region "Properties"

    Private _radius As Double
    Public Property Radius() As Double
        Get
            Return _radius
        End Get
        Set(ByVal value As Double)
            _radius = value
        End Set
    End Property

    Private _ganghoehe As Double
    Public Property Ganghoehe() As Double
        Get
            Return _ganghoehe
        End Get
        Set(ByVal value As Double)
            _ganghoehe = value
        End Set
    End Property

    Private _helixBreite As Double
    Public Property HelixBreite() As Double
        Get
            Return _helixBreite
        End Get
        Set(ByVal value As Double)
            _helixBreite = value
        End Set
    End Property

    Private _laenge As Double
    Public Property Laenge() As Double
        Get
            Return _laenge
        End Get
        Set(ByVal value As Double)
            _laenge = value
        End Set
    End Property

#End Region


#Region "Konstruktoren"

    ''' <summary>
    ''' Uses one solid brush for both the outer and the inner side.
    ''' </summary>
    Sub New(ByVal radius As Double,
            ByVal ganghoehe As Double,
            ByVal helixBreite As Double,
            ByVal laenge As Double,
            ByVal brushColor As Color,
            ByVal brushOpacity As Double,
            ByVal mainViewport As Viewport3D)

        Me._radius = radius
        Me._ganghoehe = ganghoehe
        Me._helixBreite = helixBreite
        Me._laenge = laenge
        Me._brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        Me._brushInnen = Me._brushAussen
        Me._mainViewport = mainViewport

    End Sub

    Sub New(ByVal radius As Double,
            ByVal ganghoehe As Double,
            ByVal helixBreite As Double,
            ByVal laenge As Double,
            ByVal brushObj As System.Windows.Media.Brush,
            ByVal mainViewport As Viewport3D)

        Me._radius = radius
        Me._ganghoehe = ganghoehe
        Me._helixBreite = helixBreite
        Me._laenge = laenge
        Me._brushAussen = brushObj
        Me._brushInnen = brushObj
        Me._mainViewport = mainViewport

    End Sub

    Sub New(ByVal radius As Double,
            ByVal ganghoehe As Double,
            ByVal helixBreite As Double,
            ByVal laenge As Double,
            ByVal brushAussen As System.Windows.Media.Brush,
            ByVal brushInnen As System.Windows.Media.Brush,
            ByVal mainViewport As Viewport3D)

        Me._radius = radius
        Me._ganghoehe = ganghoehe
        Me._helixBreite = helixBreite
        Me._laenge = laenge
        Me._brushAussen = brushAussen
        Me._brushInnen = brushInnen
        Me._mainViewport = mainViewport

    End Sub

#End Region


#Region "Methoden"

    ''' <summary>
    ''' Die 3D-Form wird konfiguriert.
    ''' </summary>
    ''' <param name="segments1">Schnittzahl im Querschnitt</param>
    ''' <param name="segments2">Segmentzahl in der Laengsrichtung</param>

    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer,
                                          ByVal segments2 As Integer)

        ' Triangles are formed linking up the points. 
        ' The mesh is given two Triangle Indices with the same Normal direction

        Dim mesh As MeshGeometry3D = _
                 Get3DMeshKoordinatenpunkte(segments1,
                                           segments2)

        Set3DMeshDreiecksTripel(segments1,
                                segments2,
                                mesh)

        ' Only BrushAussen is handed on here, so the mesh shows that brush.
        Set3DGeometryObjectProperties(BrushAussen,
                                      mesh,
                                      Model)

    End Sub


    ''' <summary>
    ''' Die 3D-Koordinaten werden eingesetzt.
    ''' </summary>
    ''' <param name="segments1">Schnittzahl im Querschnitt</param>
    ''' <param name="segments2">Segmentzahl in der Laengsrichtung</param>

    Private Function Get3DMeshKoordinatenpunkte(ByVal segments1 As Integer,
                                                ByVal segments2 As Integer) As MeshGeometry3D

        ' The Mesh contains Triangles formed by linking up the points

        Dim mesh As New MeshGeometry3D()

        ' segments 1 is the number of sub-divisions across the width of the helix
        ' segments 2 is the number of sub-divisions of one turn of the helix
        Dim y As Double ' Position on the y-axis (in direction of the Pipe)
        ' az runs from 0 to just below 2*pi, so each turn has segments2 rings. The ring at
        ' 2*pi is left to the next turn, whose first ring lies at the same height. With
        ' segments2 = 16 the step is about 0.3927 and the last az is about 5.890.
        Dim az As Double ' Angle around the y-axis (circle of the Pipe)

        Dim i As Integer = 0
        ' Ganghoehe must be positive, and segments1 and segments2 must be above zero. With
        ' Ganghoehe = 0, y stays at 0 and this loop never ends while Laenge > 0. The last turn
        ' is usually partial, cut off at the first ring with y >= Laenge.
        While y < Laenge

            ' The initial position on the y-axis for each Pipe circle
            ' Each turn is offset by one pitch from the preceding
            ' If y exceeds the Length of the Cylinder then stop drawing the helix

            For az = 0 To 2 * Math.PI - 0.0001 Step 2 * Math.PI / segments2

                ' first draw a circle of points rotating around the y - axis
                ' the next circle will be slightly higher in y up the Helix

                ' Make the y coordinate of the next Helix circle higher,
                ' by the same amount that the angle rotates
                y = Me.Ganghoehe * az / (2 * Math.PI) + i * Ganghoehe

                ' This test and the one in Set3DMeshDreiecksTripel must stay identical, or the
                ' triangle indices no longer match the points that were created.
                If y >= Laenge Then Exit For ' Exit this FOR loop if the y-coordinate exceeds the Length

                Dim x, z As Double ' Position on x and z-axes (horizontal circle)
                Dim d As Double ' Distance from the inside edge of the helix
                Dim temp_pt As New Point3D ' Temp holder for the new point

                ' For each circle, draw points across the Width of the helix
                For d = 0 To Me.HelixBreite - 0.0001 Step Me.HelixBreite / segments1 ' start on the INSIDE edge of the helix
                    ' The helix is centred on the y-axis.
                    x = 0
                    z = 0

                    ' Offset each Point around the Helix circle
                    temp_pt = New Point3D(x + Math.Cos(az) * (Radius + d), _
                                          y, _
                                          z + Math.Sin(az) * (Radius + d))
                    ' Points are added across the width first, with segments1 per ring because
                    ' d stops short of HelixBreite. Point j of ring r in turn t therefore has
                    ' index j + r*segments1 + t*segments1*segments2, and the triangle code
                    ' relies on this order.
                    mesh.Positions.Add(temp_pt)

                Next d
            Next az

            i += 1
        End While

        Return mesh

    End Function


    ''' <summary>
    ''' Eigabe der Dreiecks-Tripel-Informationen.
    ''' </summary>
    ''' <param name="segments1">Schnittzahl im Querschnitt</param>
    ''' <param name="segments2">Segmentzahl in der Laengsrichtung</param>
    ''' <param name="mesh">Prototyp eines Gitters mit 3D-Koordinatentyp</param>

    Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer,
                                        ByVal segments2 As Integer,
                                        ByRef mesh As MeshGeometry3D)

        ' Triangles are formed linking up the points. 
        ' The mesh is given two Triangle Indices with the same Normal direction

        Dim indexProVoll As Integer = segments1 * segments2
        ' Turn number. Each full turn holds indexProVoll points. For example, segments1 = 4
        ' and segments2 = 16 give 64 points per turn, and point 3 of ring 2 in turn 1 is index
        ' 3 + 8 + 64 = 75.
        Dim offset As Integer = 0
        Dim y As Double

        While y < Laenge

            ' Ring number within the turn, restarting at 0 for every turn.
            Dim i As Integer = 0

            For az = 0 To 2 * Math.PI - 0.0001 Step 2 * Math.PI / segments2

                ' Add the index to the next circle
                Dim index2 As Integer = (i + 1) Mod segments2

                ' This is the same height formula as for the points. For example, Ganghoehe =
                ' 2 and az = pi/2 in turn 1 give y = 0.5 + 2 = 2.5.
                y = Me.Ganghoehe * az / (2 * Math.PI) + offset * Ganghoehe
                'Falls es zu weit geht dann soll der Spiralengang abgestoppt werden.
                If y >= Laenge Then Exit For

                ' The ring that this one links to must exist among the created points.
                Dim nextStart As Integer = index2 * segments1 + If(i < segments2 - 1, offset, offset + 1) * indexProVoll
                If nextStart >= mesh.Positions.Count Then Exit For

                ' Add the triangles
                If i < segments2 - 1 Then
                    ' normal triangle order for triangles in the same Helix
                    For j = 0 To segments1 - 2
                        Dim jNext As Integer = (j + 1) Mod segments1

                        ' Two triangles per cell between ring i and ring index2, both with the
                        ' same vertex order so their normals point the same way.
                        mesh.TriangleIndices.Add(j + i * segments1 + offset * indexProVoll)
                        mesh.TriangleIndices.Add(jNext + i * segments1 + offset * indexProVoll)
                        mesh.TriangleIndices.Add(j + index2 * segments1 + offset * indexProVoll)

                        mesh.TriangleIndices.Add(jNext + i * segments1 + offset * indexProVoll)
                        mesh.TriangleIndices.Add(jNext + index2 * segments1 + offset * indexProVoll)
                        mesh.TriangleIndices.Add(j + index2 * segments1 + offset * indexProVoll)
                    Next j


                Else ' Link up to the next Helix circle

                    For j = 0 To segments1 - 2
                        Dim jNext As Integer = (j + 1) Mod segments1

                        ' The last ring of a turn joins ring 0 of the next turn, hence (offset
                        ' + 1) * indexProVoll. Both rings lie on the continuous helix at
                        ' neighbouring heights.
                        mesh.TriangleIndices.Add(j + i * segments1 + offset * indexProVoll)
                        mesh.TriangleIndices.Add(jNext + i * segments1 + offset * indexProVoll)
                        mesh.TriangleIndices.Add(j + index2 * segments1 + (offset + 1) * indexProVoll)

                        mesh.TriangleIndices.Add(jNext + i * segments1 + offset * indexProVoll)
                        mesh.TriangleIndices.Add(jNext + index2 * segments1 + (offset + 1) * indexProVoll)
                        mesh.TriangleIndices.Add(j + index2 * segments1 + (offset + 1) * indexProVoll)
                    Next j
                End If

                i += 1
            Next az

            offset += 1
        End While

    End Sub

#End Region


End Class

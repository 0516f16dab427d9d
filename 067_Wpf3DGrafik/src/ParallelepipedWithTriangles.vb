' Builds a six-sided solid from eight corner points as twelve triangles, two per face, and can
' outline its twelve edges as lines. The triangles go into the base class's Model group, cast to
' Model3DGroup. The constructors only store the points, one brush used for both the outer and
' inner side, the viewport and, optionally, an edge colour and width. Nothing is built until
' KonfiguriereForm runs. Draw(clear, addKanten) optionally clears the viewport, configures the
' triangles and edges, and then calls the parameterless Draw. Corner numbering follows the diagram
' below: 0 to 3 form one face, 4 to 7 the opposite face, and each corner i is joined to i+4.
Imports System.Windows
Imports System.Windows.Media.Media3D

Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass


Imports System.Windows.Media

'Parallelepiped nach:
'float[] v0 = { -1.0f,  1.0f,  1.0f };
'float[] v1 = { -1.0f, -1.0f,  1.0f };
'float[] v2 = {  1.0f, -1.0f,  1.0f };
'float[] v3 = {  1.0f,  1.0f,  1.0f };
'float[] v4 = { -1.0f,  1.0f, -1.0f };
'float[] v5 = { -1.0f, -1.0f, -1.0f };
'float[] v6 = {  1.0f, -1.0f, -1.0f };
'float[] v7 = {  1.0f,  1.0f, -1.0f };

'  4 -------- 0
'  /|        /|
' 5 -------- 1 |
' | |        | |
' | 7 -------- 3
' |/         |/
' 6 -------- 2

Public Class ParallelepipedWithTriangles
    Inherits ContainerForWpf3DGrafik

#Region "Constructors"


    ''' <summary>
    ''' This constructor takes no edge settings, so _kantenBreite stays 0. zeichneKanten then draws
    ''' no edges, even when Draw is called with addKanten True.
    ''' </summary>
    Sub New(ByVal point0 As Point3D, ByVal point1 As Point3D,
                    ByVal point2 As Point3D, ByVal point3 As Point3D,
                    ByVal point4 As Point3D, ByVal point5 As Point3D,
                    ByVal point6 As Point3D, ByVal point7 As Point3D,
                    ByVal brushColor As Color, ByVal brushOpacity As Double,
                    ByVal mainViewport As Controls.Viewport3D)

        _point0 = point0 : _point1 = point1
        _point2 = point2 : _point3 = point3
        _point4 = point4 : _point5 = point5
        _point6 = point6 : _point7 = point7

        ' The brush is built from the colour and opacity, and both sides get the same brush
        ' object.
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        _mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Same as the first constructor plus an edge colour and width. An edge width of 0 still turns
    ''' the edges off.
    ''' </summary>
    Sub New(ByVal point0 As Point3D, ByVal point1 As Point3D,
            ByVal point2 As Point3D, ByVal point3 As Point3D,
            ByVal point4 As Point3D, ByVal point5 As Point3D,
            ByVal point6 As Point3D, ByVal point7 As Point3D,
            ByVal brushColor As Color, ByVal brushOpacity As Double,
            ByVal kantenBrushColor As Color, ByVal kantenBreite As Integer,
            ByVal mainViewport As Controls.Viewport3D)

        _point0 = point0 : _point1 = point1
        _point2 = point2 : _point3 = point3
        _point4 = point4 : _point5 = point5
        _point6 = point6 : _point7 = point7

        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        _kantenBrushColor = kantenBrushColor
        _kantenBreite = kantenBreite
        _mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Takes a ready Brush instead of a colour and opacity, so any WPF brush can paint both sides.
    ''' The edge width stays 0 here.
    ''' </summary>
    Sub New(ByVal point0 As Point3D, ByVal point1 As Point3D,
            ByVal point2 As Point3D, ByVal point3 As Point3D,
            ByVal point4 As Point3D, ByVal point5 As Point3D,
            ByVal point6 As Point3D, ByVal point7 As Point3D,
            ByVal brushObj As Brush, ByVal mainViewport As Controls.Viewport3D)

        _point0 = point0 : _point1 = point1
        _point2 = point2 : _point3 = point3
        _point4 = point4 : _point5 = point5
        _point6 = point6 : _point7 = point7

        _brushAussen = brushObj
        _brushInnen = brushObj

        _mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Takes a ready brush together with edge settings, which are used only when addKanten is True.
    ''' </summary>
    Sub New(ByVal point0 As Point3D, ByVal point1 As Point3D,
            ByVal point2 As Point3D, ByVal point3 As Point3D,
            ByVal point4 As Point3D, ByVal point5 As Point3D,
            ByVal point6 As Point3D, ByVal point7 As Point3D,
            ByVal brushObj As Brush,
            ByVal kantenBrushColor As Color, ByVal kantenBreite As Integer,
            ByVal mainViewport As Controls.Viewport3D)

        _point0 = point0 : _point1 = point1
        _point2 = point2 : _point3 = point3
        _point4 = point4 : _point5 = point5
        _point6 = point6 : _point7 = point7

        _brushAussen = brushObj
        _brushInnen = brushObj

        _kantenBrushColor = kantenBrushColor
        _kantenBreite = kantenBreite
        _mainViewport = mainViewport
    End Sub

#End Region ' Constructors

#Region "Properties"

    ''' <summary>
    ''' The corners are Point3D structures whose values are read when KonfiguriereForm runs. Setting
    ''' a point afterwards leaves the triangles already built unchanged until the form is configured
    ''' again.
    ''' </summary>
    Private _point0 As Point3D
    Property Point0 As Point3D
        Get
            Return _point0
        End Get
        Set(ByVal value As Point3D)
            _point0 = value
        End Set
    End Property

    Private _point1 As Point3D
    Property Point1 As Point3D
        Get
            Return _point1
        End Get
        Set(ByVal value As Point3D)
            _point1 = value
        End Set
    End Property

    Private _point2 As Point3D
    Property Point2 As Point3D
        Get
            Return _point2
        End Get
        Set(ByVal value As Point3D)
            _point2 = value
        End Set
    End Property

    Private _point3 As Point3D
    Property Point3 As Point3D
        Get
            Return _point3
        End Get
        Set(ByVal value As Point3D)
            _point3 = value
        End Set
    End Property

    Private _point4 As Point3D
    Property Point4 As Point3D
        Get
            Return _point4
        End Get
        Set(ByVal value As Point3D)
            _point4 = value
        End Set
    End Property

    Private _point5 As Point3D
    Property Point5 As Point3D
        Get
            Return _point5
        End Get
        Set(ByVal value As Point3D)
            _point5 = value
        End Set
    End Property

    Private _point6 As Point3D
    Property Point6 As Point3D
        Get
            Return _point6
        End Get
        Set(ByVal value As Point3D)
            _point6 = value
        End Set
    End Property

    Private _point7 As Point3D
    Property Point7 As Point3D
        Get
            Return _point7
        End Get
        Set(ByVal value As Point3D)
            _point7 = value
        End Set
    End Property

#End Region ' Properties

    ''' <summary>
    ''' The edge colour and width are read only by zeichneKanten. A width of 0 means no edges are
    ''' drawn.
    ''' </summary>
    Private _kantenBrushColor As Color
    Public Property KantenBrushColor As Color
        Get
            Return _kantenBrushColor
        End Get
        Set(ByVal value As Color)
            _kantenBrushColor = value
        End Set
    End Property

    Private _kantenBreite As Integer
    Public Property KantenBreite() As Integer
        Get
            Return _kantenBreite
        End Get
        Set(ByVal value As Integer)
            _kantenBreite = value
        End Set
    End Property


#Region "Configuration"


    ''' <summary>
    ''' Each pair of calls covers one face with two triangles. They share the diagonal from the
    ''' first vertex, for example 3 and 6 for face 3-2-6-7. With the sample cube above, the vertex
    ''' order runs counter-clockwise seen from outside. For 2, 3, 0 the edges (0,2,0) and (-2,2,0)
    ''' cross to (0,0,4), which points out of the z = 1 face, the side WPF treats as front. Keep
    ''' this order when swapping corners.
    ''' </summary>
    Overloads Sub KonfiguriereForm()

        SetModelToGroup(
            CreateTriangleModel(Point3, Point2, Point6, BrushAussen,
                                MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(
            CreateTriangleModel(Point3, Point6, Point7,
                BrushAussen, MainViewport), CType(Model, Model3DGroup))

        ' This is the y = -1 face in the sample, split along 2-5.
        SetModelToGroup(
                CreateTriangleModel(Point2, Point1, Point5, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(
                CreateTriangleModel(Point2, Point5, Point6, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))

        SetModelToGroup(
                CreateTriangleModel(Point1, Point0, Point4, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(
                CreateTriangleModel(Point1, Point4, Point5, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))

        SetModelToGroup(
                CreateTriangleModel(Point0, Point3, Point7, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(
                CreateTriangleModel(Point0, Point7, Point4, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))

        ' This is the back face 4-5-6-7 (z = -1 in the sample), split along 7-5.
        SetModelToGroup(
                CreateTriangleModel(Point7, Point6, Point5, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(
                CreateTriangleModel(Point7, Point5, Point4, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))

        ' This is the front face 0-1-2-3, split along 2-0.
        SetModelToGroup(
                CreateTriangleModel(Point2, Point3, Point0, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(
                CreateTriangleModel(Point2, Point0, Point1, BrushAussen,
                                    MainViewport), CType(Model, Model3DGroup))
    End Sub

    ''' <summary>
    ''' Builds the triangles first, then the edges only when addKanten is True. The edges are passed
    ''' to MainViewport directly, not added to Model.
    ''' </summary>
    Overloads Sub KonfiguriereForm(ByVal addKanten As Boolean)

        KonfiguriereForm()

        If addKanten = True Then
            zeichneKanten()
        End If

    End Sub

    ''' <summary>
    ''' The segment counts have no effect here. Callers using the base-class signature get the same
    ''' twelve triangles, without edges.
    ''' </summary>
    Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        KonfiguriereForm()
    End Sub

#End Region ' Configuration

    ''' <summary>
    ''' Clearing comes first, before configuration draws the edges into MainViewport. Configuration
    ''' then fills Model before the base Draw runs.
    ''' </summary>
    Overloads Sub Draw(ByVal clearViewportVar As Boolean, ByVal addKanten As Boolean)
        If clearViewportVar = True Then
            Call ClearViewport(MainViewport)
        End If

        KonfiguriereForm(addKanten)
        Draw()
    End Sub

    ''' <summary>
    ''' Draws the four edges of face 0-3, then the four of face 4-7, then the four joining i to i+4.
    ''' Each edge uses the current KantenBreite and KantenBrushColor, and a KantenBreite of 0 skips
    ''' all twelve.
    ''' </summary>
    Private Sub zeichneKanten()
        If Not KantenBreite = 0 Then
            If Not IsNothing(KantenBrushColor) Then
                MyLine.DrawMyLine(KantenBreite, Point0, Point1,
                           KantenBrushColor, MainViewport)
                MyLine.DrawMyLine(KantenBreite, Point1, Point2,
                           KantenBrushColor, MainViewport)
                MyLine.DrawMyLine(KantenBreite, Point2, Point3,
                       KantenBrushColor, MainViewport)
                MyLine.DrawMyLine(KantenBreite, Point3, Point0,
                       KantenBrushColor, MainViewport)

                MyLine.DrawMyLine(KantenBreite, Point4, Point5,
                       KantenBrushColor, MainViewport)
                MyLine.DrawMyLine(KantenBreite, Point5, Point6,
                       KantenBrushColor, MainViewport)
                MyLine.DrawMyLine(KantenBreite, Point6, Point7,
                       KantenBrushColor, MainViewport)
                MyLine.DrawMyLine(KantenBreite, Point7, Point4,
                       KantenBrushColor, MainViewport)

                MyLine.DrawMyLine(KantenBreite, Point0, Point4,
                       KantenBrushColor, MainViewport)
                MyLine.DrawMyLine(KantenBreite, Point1, Point5,
                       KantenBrushColor, MainViewport)
                MyLine.DrawMyLine(KantenBreite, Point2, Point6,
                       KantenBrushColor, MainViewport)
                MyLine.DrawMyLine(KantenBreite, Point3, Point7,
                       KantenBrushColor, MainViewport)
            End If
        End If
    End Sub

End Class

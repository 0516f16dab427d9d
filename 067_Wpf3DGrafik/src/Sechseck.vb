' Builds a six-sided flat shape in a WPF 3D viewport as a fan of triangles that share one hub
' point. Each constructor stores the radius, the outer and inner brushes and the viewport, then
' calls berechneParameter to set up the dependent values. Draw(Boolean) can clear the viewport
' first, then has KonfiguriereForm add twelve triangles to the inherited Model group, then calls
' the base Draw. Six triangles use the outer brush and six use the inner brush, so each side of
' the shape has its own look.
Imports System.Windows.Media.Media3D
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows.Media
Imports System.Windows.Controls

Partial Public Class Sechseck
    Inherits ContainerForWpf3DGrafik

    Private _radius As Double
    Private _seiteA As Double
    Private _point0 As Point3D
    Private _point1 As Point3D
    Private _point2 As Point3D
    Private _point3 As Point3D
    Private _point4 As Point3D
    Private _point5 As Point3D
    Private _point6 As Point3D


    ''' <summary>
    ''' Setting Radius calls berechneParameter at once, so SeiteA and the points always follow the
    ''' new value without a separate call.
    ''' </summary>
    Public Property Radius() As Double
        Get
            Return _radius
        End Get
        Set(value As Double)
            _radius = value
            berechneParameter()
        End Set
    End Property


    Public ReadOnly Property SeiteA() As Double
        Get
            Return _seiteA
        End Get
    End Property

    ''' <summary>
    ''' Point0 is the hub: every triangle in KonfiguriereForm uses it as a vertex, and Point1 to
    ''' Point6 are the rim in order.
    ''' </summary>
    Public ReadOnly Property Point0() As Point3D
        Get
            Return _point0
        End Get
    End Property

    Public ReadOnly Property Point1() As Point3D
        Get
            Return _point1
        End Get
    End Property

    Public ReadOnly Property Point2() As Point3D
        Get
            Return _point2
        End Get
    End Property
    Public ReadOnly Property Point3() As Point3D
        Get
            Return _point3
        End Get
    End Property
    Public ReadOnly Property Point4() As Point3D
        Get
            Return _point4
        End Get
    End Property
    Public ReadOnly Property Point5() As Point3D
        Get
            Return _point5
        End Get
    End Property
    Public ReadOnly Property Point6() As Point3D
        Get
            Return _point6
        End Get
    End Property

    ''' <summary>
    ''' The radius goes into the field, not the property, so berechneParameter runs only once, after
    ''' the brushes and the viewport are set. One solid brush from the color and opacity serves both
    ''' sides.
    ''' </summary>
    Public Sub New(radius As Double,
                   brushColor As Color,
                   brushOpacity As Double,
                   mainViewport As Viewport3D)

        _radius = radius
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        _mainViewport = mainViewport
        berechneParameter()

    End Sub

    Public Sub New(radius As Double,
                   brushObj As Brush,
                   mainViewport As Viewport3D)

        _radius = radius
        _brushAussen = brushObj
        _brushInnen = brushObj

        _mainViewport = mainViewport
        berechneParameter()

    End Sub

    Public Sub New(radius As Double,
                   brushAussen As Brush,
                   brushInnen As Brush,
                   mainViewport As Viewport3D)

        _radius = radius
        _brushAussen = brushAussen
        _brushInnen = brushInnen

        _mainViewport = mainViewport
        berechneParameter()

    End Sub

    ''' <summary>
    ''' The order matters: the viewport is cleared before the triangles are built and added, and the
    ''' base Draw runs last.
    ''' </summary>
    Public Overloads Sub Draw(clearViewportVar As Boolean)

        If clearViewportVar Then
            ClearViewport(MainViewport)
        End If

        KonfiguriereForm()
        Draw()

    End Sub

    Public Overloads Sub KonfiguriereForm()

        ' Model must be a Model3DGroup, or the cast throws. The outer fan takes Point0, P(i+1),
        ' P(i) for i = 1 to 6, and (Point0, Point1, Point6) closes the ring.
        SetModelToGroup(CreateTriangleModel(Point0, Point2, Point1, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateTriangleModel(Point0, Point3, Point2, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateTriangleModel(Point0, Point4, Point3, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateTriangleModel(Point0, Point5, Point4, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateTriangleModel(Point0, Point6, Point5, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateTriangleModel(Point0, Point1, Point6, BrushAussen, MainViewport), CType(Model, Model3DGroup))


        ' Each triangle reuses the vertices of an outer one with the order reversed. For example,
        ' (Point2, Point0, Point1) is cyclically (Point0, Point1, Point2), the reverse of (Point0,
        ' Point2, Point1). This flips the winding, so the inner brush faces the other way.
        SetModelToGroup(CreateTriangleModel(Point2, Point0, Point1, _brushInnen, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateTriangleModel(Point3, Point0, Point2, _brushInnen, MainViewport), CType(Model, Model3DGroup))

        SetModelToGroup(CreateTriangleModel(Point4, Point0, Point3, _brushInnen, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateTriangleModel(Point5, Point0, Point4, _brushInnen, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateTriangleModel(Point6, Point0, Point5, _brushInnen, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateTriangleModel(Point1, Point0, Point6, _brushInnen, MainViewport), CType(Model, Model3DGroup))

    End Sub


    ''' <summary>
    ''' The segment counts are ignored because the shape always has a fixed six triangles per side.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        KonfiguriereForm()
    End Sub

End Class

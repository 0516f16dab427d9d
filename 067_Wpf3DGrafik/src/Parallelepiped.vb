' Builds a six-sided solid from eight corner points as a WPF 3D model and can also outline its
' twelve edges. The corners, one brush per face, optional texture coordinates per face, and the
' edge colour and width are held in properties. One of three constructors fills them, and the
' viewport is stored in the inherited _mainViewport. A Draw overload can first clear the viewport,
' then a KonfiguriereForm overload adds one rectangle model per face to the Model group and, when
' asked, zeichneKanten adds line models for the edges. Only after that does the inherited
' parameterless Draw run, so faces and edges are always built before it.
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows
Imports System.Windows.Controls

''' <summary>
''' Corner layout used throughout: Point0 to Point3 form the bottom face and Point4 to Point7 the
''' top face. Each top corner sits over the bottom corner whose index is four lower (0-4, 1-5, 2-6,
''' 3-7), as the vertical edges in zeichneKanten show. Example box: Point0 (0,0,0), Point1 (1,0,0),
''' Point2 (1,0,1), Point3 (0,0,1), with Point4 to Point7 the same at y = 1. The front face is then
''' the z = 1 side through Point3, Point2, Point6 and Point7.
''' </summary>
Public Class Parallelepiped
    Inherits ContainerForWpf3DGrafik

#Region "Membervariables, Properties"
    ''' <summary>
    ''' Point3D is a value type, so corners are copied whenever faces or edges are built; changing a
    ''' point after drawing only shows up in the next KonfiguriereForm or Draw call.
    ''' </summary>
    Private _point0 As Point3D
    Public Property Point0() As Point3D
        Get
            Return _point0
        End Get
        Set(ByVal value As Point3D)
            _point0 = value
        End Set
    End Property
    Private _point1 As Point3D
    Public Property Point1() As Point3D
        Get
            Return _point1
        End Get
        Set(ByVal value As Point3D)
            _point1 = value
        End Set
    End Property
    Private _point2 As Point3D
    Public Property Point2() As Point3D
        Get
            Return _point2
        End Get
        Set(ByVal value As Point3D)
            _point2 = value
        End Set
    End Property
    Private _point3 As Point3D
    Public Property Point3() As Point3D
        Get
            Return _point3
        End Get
        Set(ByVal value As Point3D)
            _point3 = value
        End Set
    End Property
    Private _point4 As Point3D
    Public Property Point4() As Point3D
        Get
            Return _point4
        End Get
        Set(ByVal value As Point3D)
            _point4 = value
        End Set
    End Property
    Private _point5 As Point3D
    Public Property Point5() As Point3D
        Get
            Return _point5
        End Get
        Set(ByVal value As Point3D)
            _point5 = value
        End Set
    End Property
    Private _point6 As Point3D
    Public Property Point6() As Point3D
        Get
            Return _point6
        End Get
        Set(ByVal value As Point3D)
            _point6 = value
        End Set
    End Property
    Private _point7 As Point3D
    Public Property Point7() As Point3D
        Get
            Return _point7
        End Get
        Set(ByVal value As Point3D)
            _point7 = value
        End Set
    End Property
    ''' <summary>
    ''' Edge colour and width are used only by zeichneKanten. The first constructor leaves them at
    ''' their type defaults, so assign them before drawing with edges.
    ''' </summary>
    Private _kantenBrushColor As Color
    Public Property KantenBrushColor() As Color
        Get
            Return _kantenBrushColor
        End Get
        Set(ByVal value As Color)
            _kantenBrushColor = value
        End Set
    End Property
    ''' <summary>
    ''' Passed unchanged as the first MyLine argument for every one of the twelve edges.
    ''' </summary>
    Private _kantenBreite As Integer
    Public Property KantenBreite() As Integer
        Get
            Return _kantenBreite
        End Get
        Set(ByVal value As Integer)
            _kantenBreite = value
        End Set
    End Property
    ''' <summary>
    ''' One brush per face; each is passed to CreateRectangleModel together with that face's four
    ''' corners, in both the plain and the textured face builds.
    ''' </summary>
    Private _brushFront As Brush
    Public Property BrushFront() As Brush
        Get
            Return _brushFront
        End Get
        Set(ByVal value As Brush)
            _brushFront = value
        End Set
    End Property
    Private _brushBack As Brush
    Public Property BrushBack() As Brush
        Get
            Return _brushBack
        End Get
        Set(ByVal value As Brush)
            _brushBack = value
        End Set
    End Property
    Private _brushTop As Brush
    Public Property BrushTop() As Brush
        Get
            Return _brushTop
        End Get
        Set(ByVal value As Brush)
            _brushTop = value
        End Set
    End Property
    Private _brushBottom As Brush
    Public Property BrushBottom() As Brush
        Get
            Return _brushBottom
        End Get
        Set(ByVal value As Brush)
            _brushBottom = value
        End Set
    End Property
    Private _brushLeft As Brush
    Public Property BrushLeft() As Brush
        Get
            Return _brushLeft
        End Get
        Set(ByVal value As Brush)
            _brushLeft = value
        End Set
    End Property
    Private _brushRight As Brush
    Public Property BrushRight() As Brush
        Get
            Return _brushRight
        End Get
        Set(ByVal value As Brush)
            _brushRight = value
        End Set
    End Property
    ''' <summary>
    ''' Texture coordinate arrays are read only by the textured KonfiguriereForm overload. Only the
    ''' third constructor fills them; otherwise they stay Nothing until set through these
    ''' properties.
    ''' </summary>
    Private _textureCoordinatesFront() As Point
    Public Property TextureCoordinatesFront() As Point()
        Get
            Return _textureCoordinatesFront
        End Get
        Set(ByVal value As Point())
            _textureCoordinatesFront = value
        End Set
    End Property
    Private _textureCoordinatesBack() As Point
    Public Property TextureCoordinatesBack() As Point()
        Get
            Return _textureCoordinatesBack
        End Get
        Set(ByVal value As Point())
            _textureCoordinatesBack = value
        End Set
    End Property
    Private _textureCoordinatesTop() As Point
    Public Property TextureCoordinatesTop() As Point()
        Get
            Return _textureCoordinatesTop
        End Get
        Set(ByVal value As Point())
            _textureCoordinatesTop = value
        End Set
    End Property
    Private _textureCoordinatesBottom() As Point
    Public Property TextureCoordinatesBottom() As Point()
        Get
            Return _textureCoordinatesBottom
        End Get
        Set(ByVal value As Point())
            _textureCoordinatesBottom = value
        End Set
    End Property
    Private _textureCoordinatesLeft() As Point
    Public Property TextureCoordinatesLeft() As Point()
        Get
            Return _textureCoordinatesLeft
        End Get
        Set(ByVal value As Point())
            _textureCoordinatesLeft = value
        End Set
    End Property
    Private _textureCoordinatesRight() As Point
    Public Property TextureCoordinatesRight() As Point()
        Get
            Return _textureCoordinatesRight
        End Get
        Set(ByVal value As Point())
            _textureCoordinatesRight = value
        End Set
    End Property
#End Region

#Region "Konstruktoren"
    ''' <summary>
    ''' Faces-only constructor: edge colour, edge width and texture coordinates keep their defaults,
    ''' which fits Draw(clear) or Draw(clear, False).
    ''' </summary>
    Public Sub New( _
           ByVal point0 As Point3D, _
           ByVal point1 As Point3D, _
           ByVal point2 As Point3D, _
           ByVal point3 As Point3D, _
           ByVal point4 As Point3D, _
           ByVal point5 As Point3D, _
           ByVal point6 As Point3D, _
           ByVal point7 As Point3D, _
           ByVal brushFront As Brush, _
           ByVal brushBack As Brush, _
           ByVal brushTop As Brush, _
           ByVal brushBottom As Brush, _
           ByVal brushLeft As Brush, _
           ByVal brushRight As Brush, _
           ByVal mainViewport As Viewport3D _
           )
        _point0 = point0
        _point1 = point1
        _point2 = point2
        _point3 = point3
        _point4 = point4
        _point5 = point5
        _point6 = point6
        _point7 = point7
        _brushFront = brushFront
        _brushBack = brushBack
        _brushTop = brushTop
        _brushBottom = brushBottom
        _brushLeft = brushLeft
        _brushRight = brushRight
        _mainViewport = mainViewport
    End Sub
    ''' <summary>
    ''' Also sets edge colour and width, which is enough for the edge-drawing Draw overload but
    ''' leaves the texture coordinate arrays unset.
    ''' </summary>
    Public Sub New( _
           ByVal point0 As Point3D, _
           ByVal point1 As Point3D, _
           ByVal point2 As Point3D, _
           ByVal point3 As Point3D, _
           ByVal point4 As Point3D, _
           ByVal point5 As Point3D, _
           ByVal point6 As Point3D, _
           ByVal point7 As Point3D, _
           ByVal brushFront As Brush, _
           ByVal brushBack As Brush, _
           ByVal brushTop As Brush, _
           ByVal brushBottom As Brush, _
           ByVal brushLeft As Brush, _
           ByVal brushRight As Brush, _
           ByVal kantenBrushColor As Color, _
           ByVal kantenBreite As Integer, _
           ByVal mainViewport As Viewport3D _
           )
        _point0 = point0
        _point1 = point1
        _point2 = point2
        _point3 = point3
        _point4 = point4
        _point5 = point5
        _point6 = point6
        _point7 = point7
        _brushFront = brushFront
        _brushBack = brushBack
        _brushTop = brushTop
        _brushBottom = brushBottom
        _brushLeft = brushLeft
        _brushRight = brushRight
        _kantenBrushColor = kantenBrushColor
        _kantenBreite = kantenBreite
        _mainViewport = mainViewport
    End Sub
    ''' <summary>
    ''' Sets everything that both the textured face build and the edges read.
    ''' </summary>
    Public Sub New( _
           ByVal point0 As Point3D, _
           ByVal point1 As Point3D, _
           ByVal point2 As Point3D, _
           ByVal point3 As Point3D, _
           ByVal point4 As Point3D, _
           ByVal point5 As Point3D, _
           ByVal point6 As Point3D, _
           ByVal point7 As Point3D, _
           ByVal brushFront As Brush, _
           ByVal brushBack As Brush, _
           ByVal brushTop As Brush, _
           ByVal brushBottom As Brush, _
           ByVal brushLeft As Brush, _
           ByVal brushRight As Brush, _
           ByVal textureCoordinatesFront As Point(), _
           ByVal textureCoordinatesBack As Point(), _
           ByVal textureCoordinatesTop As Point(), _
           ByVal textureCoordinatesBottom As Point(), _
           ByVal textureCoordinatesLeft As Point(), _
           ByVal textureCoordinatesRight As Point(), _
           ByVal kantenBrushColor As Color, _
           ByVal kantenBreite As Integer, _
           ByVal mainViewport As Viewport3D _
           )
        _point0 = point0
        _point1 = point1
        _point2 = point2
        _point3 = point3
        _point4 = point4
        _point5 = point5
        _point6 = point6
        _point7 = point7
        _brushFront = brushFront
        _brushBack = brushBack
        _brushTop = brushTop
        _brushBottom = brushBottom
        _brushLeft = brushLeft
        _brushRight = brushRight
        _textureCoordinatesFront = textureCoordinatesFront
        _textureCoordinatesBack = textureCoordinatesBack
        _textureCoordinatesTop = textureCoordinatesTop
        _textureCoordinatesBottom = textureCoordinatesBottom
        _textureCoordinatesLeft = textureCoordinatesLeft
        _textureCoordinatesRight = textureCoordinatesRight
        _kantenBrushColor = kantenBrushColor
        _kantenBreite = kantenBreite
        _mainViewport = mainViewport
    End Sub
#End Region

#Region "PublicMethods"
    ''' <summary>
    ''' ClearViewport runs first, then the untextured faces are built, then the inherited Draw runs;
    ''' pass False to skip the clearing step.
    ''' </summary>
    Public Overloads Sub Draw(clearViewportVar As Boolean)
        If clearViewportVar Then ClearViewport(MainViewport)
        KonfiguriereForm()
        Draw()
    End Sub
    ''' <summary>
    ''' Same sequence as above, with the edge lines added after the six faces when addKanten is
    ''' True.
    ''' </summary>
    Public Overloads Sub Draw(clearViewportVar As Boolean, addKanten As Boolean)
        If clearViewportVar Then ClearViewport(MainViewport)
        KonfiguriereForm(addKanten)
        Draw()
    End Sub
    ''' <summary>
    ''' Routes to the textured face build, which reads the TextureCoordinates arrays, so those and
    ''' the edge settings should be set first, for example through the full constructor.
    ''' </summary>
    Public Overloads Sub Draw(clearViewportVar As Boolean, addKanten As Boolean, addTectureCoordinates As Boolean)
        If clearViewportVar Then ClearViewport(MainViewport)
        KonfiguriereForm(addKanten, addTectureCoordinates)
        Draw()
    End Sub

    'Die Mehode zum Konfigurieren verlangt die Angabe von 8 Punkte, die eine Form aufspannen.
    'Außerdem ist die Reihenfolge der Punkte wichtig und das Schema ist wie folgt:
    'Zeiger von vorne zur Seite (rechte Hand gehalten) auf die (Vorderseite). Von oben gesehen:
    '0   1
    '3   2
    'Die Reihenfolge der Punkte für die Rückseite muss so sein, dass die Reihenfolge 
    '1   0
    '2   3
    'nur aufgrund der Punkte gesehen werden, die Art der Bildung der Vektoren bestimmen dann, 
    'welche Seite die Vorder bzw. die Rückseite sein wird.
    Public Overloads Sub KonfiguriereForm()
        ' Each face receives its four corners in an order that runs round its edge; the bottom
        ' goes 0-1-2-3 and the top 4-7-6-5, the opposite way round. CType requires the inherited
        ' Model to be a Model3DGroup, otherwise it throws an InvalidCastException.
        SetModelToGroup(CreateRectangleModel(Point7, Point3, Point2, Point6, BrushFront, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point6, Point2, Point1, Point5, BrushRight, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point5, Point1, Point0, Point4, BrushBack, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point4, Point0, Point3, Point7, BrushLeft, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point4, Point7, Point6, Point5, BrushTop, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point0, Point1, Point2, Point3, BrushBottom, MainViewport), CType(Model, Model3DGroup))
    End Sub
    ''' <summary>
    ''' Faces are built first and edges second, so the line models are added after the face models.
    ''' </summary>
    Public Overloads Sub KonfiguriereForm(addKanten As Boolean)
        KonfiguriereForm()
        If addKanten Then ZeichneKanten()
    End Sub
    ''' <summary>
    ''' Overrides the base version by building the same six untextured faces, without edges.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        KonfiguriereForm()
    End Sub
    ''' <summary>
    ''' Textured variant; as in the untextured path, the edges follow after all six faces.
    ''' </summary>
    Public Overloads Sub KonfiguriereForm(addKanten As Boolean, addTectureCoordinates As Boolean)
        ' The corner sequences here start at different corners than in the untextured overload:
        ' front begins at Point3 here and at Point7 there. Each face's texture-coordinate array is
        ' handed over together with the corners in exactly this order, so build the arrays against
        ' these sequences.
        SetModelToGroup(CreateRectangleModel(Point3, Point2, Point6, Point7, TextureCoordinatesFront, BrushFront, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point1, Point0, Point4, Point5, TextureCoordinatesBack, BrushBack, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point7, Point6, Point5, Point4, TextureCoordinatesTop, BrushTop, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point0, Point1, Point2, Point3, TextureCoordinatesBottom, BrushBottom, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point0, Point3, Point7, Point4, TextureCoordinatesLeft, BrushLeft, MainViewport), CType(Model, Model3DGroup))
        SetModelToGroup(CreateRectangleModel(Point2, Point1, Point5, Point6, TextureCoordinatesRight, BrushRight, MainViewport), CType(Model, Model3DGroup))
        If addKanten Then ZeichneKanten()

    End Sub
#End Region

#Region "PrivateMethods"
    ''' <summary>
    ''' Builds one MyLine per edge of the solid, 12 in all: four around Point0 to Point3, four
    ''' around Point4 to Point7, and four joining each bottom corner to the corner four indices
    ''' higher.
    ''' </summary>
    Private Sub zeichneKanten()
        ' An upper bound of 11 gives twelve slots, one per edge.
        Dim linien(11) As MyLine
        linien(0) = New MyLine(KantenBreite, Point0, Point1, KantenBrushColor, 1, MainViewport)
        linien(1) = New MyLine(KantenBreite, Point1, Point2, KantenBrushColor, 1, MainViewport)
        linien(2) = New MyLine(KantenBreite, Point3, Point2, KantenBrushColor, 1, MainViewport)
        linien(3) = New MyLine(KantenBreite, Point0, Point3, KantenBrushColor, 1, MainViewport)
        linien(4) = New MyLine(KantenBreite, Point4, Point5, KantenBrushColor, 1, MainViewport)
        linien(5) = New MyLine(KantenBreite, Point5, Point6, KantenBrushColor, 1, MainViewport)
        linien(6) = New MyLine(KantenBreite, Point7, Point6, KantenBrushColor, 1, MainViewport)
        linien(7) = New MyLine(KantenBreite, Point4, Point7, KantenBrushColor, 1, MainViewport)
        linien(8) = New MyLine(KantenBreite, Point0, Point4, KantenBrushColor, 1, MainViewport)
        linien(9) = New MyLine(KantenBreite, Point1, Point5, KantenBrushColor, 1, MainViewport)
        linien(10) = New MyLine(KantenBreite, Point2, Point6, KantenBrushColor, 1, MainViewport)
        linien(11) = New MyLine(KantenBreite, Point3, Point7, KantenBrushColor, 1, MainViewport)

        ' Each line is configured with 30 by 30 segments before its Model is read. Unlike the
        ' faces, the edges go through the inherited Add rather than SetModelToGroup.
        For i As Integer = 0 To linien.Length - 1
            linien(i).KonfiguriereForm(30, 30)
            Add(linien(i).Model)
        Next
    End Sub
#End Region

End Class

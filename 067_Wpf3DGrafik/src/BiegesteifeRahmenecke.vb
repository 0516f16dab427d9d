' Builds a 3D frame corner from four Holzteil blocks, each given eight corner points, and four
' Gelenk elements placed by trigonometry from the B, L and Alfa values. There are two build paths.
' The Boolean KonfiguriereForm makes Parallelepiped blocks with per-face brushes, texture
' coordinates and edges. The segment override makes ParallelepipedWithTriangles blocks filled with
' BrushAussen. Both end in KonfiguriereGelenke, which configures, rotates, moves and adds the
' Gelenk models. The constructor chosen decides which appearance fields are filled, so each path
' sees only what its constructor set.
Imports System.Windows.Media.Media3D
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows.Media
Imports System.Windows.Controls
Partial Public Class BiegesteifeRahmenecke
    Inherits ContainerForWpf3DGrafik

    ''' <summary>
    ''' The four Gelenk elements are used only as a set: KonfiguriereGelenke does nothing unless all
    ''' four are non-Nothing, and this corner moves and adds each one's Model.
    ''' </summary>
    Private _Gelenk1_1 As VerbindungselementBiegesteifeRahmenecke
    Private _Gelenk1_2 As VerbindungselementBiegesteifeRahmenecke
    Private _Gelenk2_1 As VerbindungselementBiegesteifeRahmenecke
    Private _Gelenk2_2 As VerbindungselementBiegesteifeRahmenecke
    Private _Tiefe As Double
    ''' <summary>
    ''' B1_1 and L1_1, together with Alfa1_1 and Alfa1_2, give the distance at which Gelenk2_1 and
    ''' Gelenk2_2 are placed; L1_2 sets the x offset of Gelenk1_2 and Gelenk2_2.
    ''' </summary>
    Private _B1_1 As Double
    Private _B2_1 As Double
    Private _B2_2 As Double
    Private _B2_3 As Double
    Private _L1_1 As Double
    Private _L1_2 As Double
    Private _L2_1 As Double
    Private _L2_2 As Double
    Private _L2_3 As Double
    ''' <summary>
    ''' The Alfa values go straight into Math.Sin, Math.Cos and Math.Tan, so they are in radians; 90
    ''' degrees is Math.PI / 2.
    ''' </summary>
    Private _Alfa1_1 As Double
    Private _Alfa1_2 As Double
    Private _Alfa2_1 As Double
    Private _Alfa2_2 As Double
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _kantenBrushColor As System.Windows.Media.Color
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _kantenBreite As Integer
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _brushFront As System.Windows.Media.Brush
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _brushBack As System.Windows.Media.Brush
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _brushTop As System.Windows.Media.Brush
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _brushBottom As System.Windows.Media.Brush
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _brushLeft As System.Windows.Media.Brush
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _brushRight As System.Windows.Media.Brush
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _textureCoordinatesFront As System.Windows.Point()
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _textureCoordinatesBack As System.Windows.Point()
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _textureCoordinatesTop As System.Windows.Point()
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _textureCoordinatesBottom As System.Windows.Point()
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _textureCoordinatesLeft As System.Windows.Point()
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Private _textureCoordinatesRight As System.Windows.Point()

    ''' <summary>
    ''' Replacing a Gelenk element through these properties has no visible effect until
    ''' KonfiguriereForm runs again, since positioning happens only in KonfiguriereGelenke.
    ''' </summary>
    Public Property Gelenk1_1() As VerbindungselementBiegesteifeRahmenecke
        Get
            Return _Gelenk1_1
        End Get
        Set(ByVal value As VerbindungselementBiegesteifeRahmenecke)
            _Gelenk1_1 = value
        End Set
    End Property


    Public Property Gelenk1_2() As VerbindungselementBiegesteifeRahmenecke
        Get
            Return _Gelenk1_2
        End Get
        Set(ByVal value As VerbindungselementBiegesteifeRahmenecke)
            _Gelenk1_2 = value
        End Set
    End Property

    Public Property Gelenk2_1() As VerbindungselementBiegesteifeRahmenecke
        Get
            Return _Gelenk2_1
        End Get
        Set(ByVal value As VerbindungselementBiegesteifeRahmenecke)
            _Gelenk2_1 = value
        End Set
    End Property

    Public Property Gelenk2_2() As VerbindungselementBiegesteifeRahmenecke
        Get
            Return _Gelenk2_2
        End Get
        Set(ByVal value As VerbindungselementBiegesteifeRahmenecke)
            _Gelenk2_2 = value
        End Set
    End Property

    Public Property Tiefe() As Double
        Get
            Return _Tiefe
        End Get
        Set(ByVal value As Double)
            _Tiefe = value
        End Set
    End Property

    ''' <summary>
    ''' B1_1 enters the Gelenk2 placement directly as the base of the distance d.
    ''' </summary>
    Public Property B1_1() As Double
        Get
            Return _B1_1
        End Get
        Set(ByVal value As Double)
            _B1_1 = value
        End Set
    End Property

    Public Property B2_1() As Double
        Get
            Return _B2_1
        End Get
        Set(ByVal value As Double)
            _B2_1 = value
        End Set
    End Property

    Public Property B2_2() As Double
        Get
            Return _B2_2
        End Get
        Set(ByVal value As Double)
            _B2_2 = value
        End Set
    End Property

    Public Property B2_3() As Double
        Get
            Return _B2_3
        End Get
        Set(ByVal value As Double)
            _B2_3 = value
        End Set
    End Property

    Public Property L1_1() As Double
        Get
            Return _L1_1
        End Get
        Set(ByVal value As Double)
            _L1_1 = value
        End Set
    End Property

    Public Property L1_2() As Double
        Get
            Return _L1_2
        End Get
        Set(ByVal value As Double)
            _L1_2 = value
        End Set
    End Property

    Public Property L2_1() As Double
        Get
            Return _L2_1
        End Get
        Set(ByVal value As Double)
            _L2_1 = value
        End Set
    End Property

    Public Property L2_2() As Double
        Get
            Return _L2_2
        End Get
        Set(ByVal value As Double)
            _L2_2 = value
        End Set
    End Property

    Public Property L2_3() As Double
        Get
            Return _L2_3
        End Get
        Set(ByVal value As Double)
            _L2_3 = value
        End Set
    End Property

    ''' <summary>
    ''' Alfa2_1 sets the turn of Gelenk1_1 and Gelenk2_1 and is also the cos factor of versatz.
    ''' </summary>
    Public Property Alfa1_1() As Double
        Get
            Return _Alfa1_1
        End Get
        Set(ByVal value As Double)
            _Alfa1_1 = value
        End Set
    End Property

    ''' <summary>
    ''' Alfa1_2 enters only through tan Alfa1_2 in the distance d for the Gelenk2 elements.
    ''' </summary>
    Public Property Alfa1_2() As Double
        Get
            Return _Alfa1_2
        End Get
        Set(ByVal value As Double)
            _Alfa1_2 = value
        End Set
    End Property

    Public Property Alfa2_1() As Double
        Get
            Return _Alfa2_1
        End Get
        Set(ByVal value As Double)
            _Alfa2_1 = value
        End Set
    End Property

    Public Property Alfa2_2() As Double
        Get
            Return _Alfa2_2
        End Get
        Set(ByVal value As Double)
            _Alfa2_2 = value
        End Set
    End Property

    ''' <summary>
    ''' KantenBrushColor and KantenBreite reach only the Parallelepiped blocks of the Boolean path;
    ''' the two shorter constructors leave them at their defaults, a zero Color and width 0.
    ''' </summary>
    Public Property KantenBrushColor() As System.Windows.Media.Color
        Get
            Return _kantenBrushColor
        End Get
        Set(ByVal value As System.Windows.Media.Color)
            _kantenBrushColor = value
        End Set
    End Property


    Public Property KantenBreite() As Integer
        Get
            Return _kantenBreite
        End Get
        Set(ByVal value As Integer)
            _kantenBreite = value
        End Set
    End Property

    ''' <summary>
    ''' The six face brushes reach only the Boolean path; the colour-and-opacity constructor leaves
    ''' all of them Nothing, and the segment path reads BrushAussen instead.
    ''' </summary>
    Public Property BrushFront() As System.Windows.Media.Brush
        Get
            Return _brushFront
        End Get
        Set(ByVal value As System.Windows.Media.Brush)
            _brushFront = value
        End Set
    End Property


    Public Property BrushBack() As System.Windows.Media.Brush
        Get
            Return _brushBack
        End Get
        Set(ByVal value As System.Windows.Media.Brush)
            _brushBack = value
        End Set
    End Property

    Public Property BrushTop() As System.Windows.Media.Brush
        Get
            Return _brushTop
        End Get
        Set(ByVal value As System.Windows.Media.Brush)
            _brushTop = value
        End Set
    End Property

    Public Property BrushBottom() As System.Windows.Media.Brush
        Get
            Return _brushBottom
        End Get
        Set(ByVal value As System.Windows.Media.Brush)
            _brushBottom = value
        End Set
    End Property


    Public Property BrushLeft() As System.Windows.Media.Brush
        Get
            Return _brushLeft
        End Get
        Set(ByVal value As System.Windows.Media.Brush)
            _brushLeft = value
        End Set
    End Property

    Public Property BrushRight() As System.Windows.Media.Brush
        Get
            Return _brushRight
        End Get
        Set(ByVal value As System.Windows.Media.Brush)
            _brushRight = value
        End Set
    End Property


    ''' <summary>
    ''' Only the constructor that takes texture coordinates fills them; with any other constructor
    ''' they are passed on to Parallelepiped as Nothing.
    ''' </summary>
    Public Property TextureCoordinatesFront() As System.Windows.Point()
        Get
            Return _textureCoordinatesFront
        End Get
        Set(ByVal value As System.Windows.Point())
            _textureCoordinatesFront = value
        End Set
    End Property

    Public Property TextureCoordinatesBack() As System.Windows.Point()
        Get
            Return _textureCoordinatesBack
        End Get
        Set(ByVal value As System.Windows.Point())
            _textureCoordinatesBack = value
        End Set
    End Property

    Public Property TextureCoordinatesTop() As System.Windows.Point()
        Get
            Return _textureCoordinatesTop
        End Get
        Set(ByVal value As System.Windows.Point())
            _textureCoordinatesTop = value
        End Set
    End Property

    Public Property TextureCoordinatesBottom() As System.Windows.Point()
        Get
            Return _textureCoordinatesBottom
        End Get
        Set(ByVal value As System.Windows.Point())
            _textureCoordinatesBottom = value
        End Set
    End Property

    Public Property TextureCoordinatesLeft() As System.Windows.Point()
        Get
            Return _textureCoordinatesLeft
        End Get
        Set(ByVal value As System.Windows.Point())
            _textureCoordinatesLeft = value
        End Set
    End Property

    Public Property TextureCoordinatesRight() As System.Windows.Point()
        Get
            Return _textureCoordinatesRight
        End Get
        Set(ByVal value As System.Windows.Point())
            _textureCoordinatesRight = value
        End Set
    End Property


    ''' <summary>
    ''' Single-colour constructor for the segment path: one brush made from brushColor and
    ''' brushOpacity becomes BrushAussen, while the per-face brushes, texture coordinates and edge
    ''' settings stay unset.
    ''' </summary>
    Public Sub New(ByVal gelenk1_1 As VerbindungselementBiegesteifeRahmenecke, _
                   ByVal gelenk1_2 As VerbindungselementBiegesteifeRahmenecke, _
                   ByVal gelenk2_1 As VerbindungselementBiegesteifeRahmenecke, _
                   ByVal gelenk2_2 As VerbindungselementBiegesteifeRahmenecke, _
                   ByVal tiefe As Double, ByVal b1_1 As Double, ByVal b2_1 As Double, ByVal b2_2 As Double, ByVal b2_3 As Double, ByVal l1_1 As Double, ByVal l1_2 As Double, ByVal l2_1 As Double, ByVal l2_2 As Double, ByVal l2_3 As Double, ByVal alfa1_1 As Double, ByVal alfa1_2 As Double, ByVal alfa2_1 As Double, ByVal alfa2_2 As Double, _
                   ByVal brushColor As System.Windows.Media.Color, ByVal brushOpacity As Double, _
                   ByVal mainViewport As Viewport3D)

        _Gelenk1_1 = gelenk1_1
        _Gelenk1_2 = gelenk1_2
        _Gelenk2_1 = gelenk2_1
        _Gelenk2_2 = gelenk2_2
        _Tiefe = tiefe
        _B1_1 = b1_1
        _B2_1 = b2_1
        _B2_2 = b2_2
        _B2_3 = b2_3
        _L1_1 = l1_1
        _L1_2 = l1_2
        _L2_1 = l2_1
        _L2_2 = l2_2
        _L2_3 = l2_3
        _Alfa1_1 = alfa1_1
        _Alfa1_2 = alfa1_2
        _Alfa2_1 = alfa2_1
        _Alfa2_2 = alfa2_2

        'Einseitige Calls
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        ' BrushInnen refers to the same brush object as BrushAussen, so both sides share one
        ' colour and opacity.
        _brushInnen = _brushAussen
        ' Every constructor stores the viewport; Draw and ClearViewport work on it, and each block
        ' is given it as well.
        _mainViewport = mainViewport

    End Sub


    ''' <summary>
    ''' Per-face constructor for the Boolean path, without edge settings or texture coordinates; it
    ''' does not assign BrushAussen.
    ''' </summary>
    Public Sub New(ByVal gelenk1_1 As VerbindungselementBiegesteifeRahmenecke, _
                 ByVal gelenk1_2 As VerbindungselementBiegesteifeRahmenecke, _
                 ByVal gelenk2_1 As VerbindungselementBiegesteifeRahmenecke, _
                 ByVal gelenk2_2 As VerbindungselementBiegesteifeRahmenecke, _
                 ByVal tiefe As Double, ByVal b1_1 As Double, ByVal b2_1 As Double, ByVal b2_2 As Double, ByVal b2_3 As Double, ByVal l1_1 As Double, ByVal l1_2 As Double, ByVal l2_1 As Double, ByVal l2_2 As Double, ByVal l2_3 As Double, ByVal alfa1_1 As Double, ByVal alfa1_2 As Double, ByVal alfa2_1 As Double, ByVal alfa2_2 As Double, _
                 ByVal brushFront As System.Windows.Media.Brush, ByVal brushBack As System.Windows.Media.Brush, ByVal brushTop As System.Windows.Media.Brush, ByVal brushBottom As System.Windows.Media.Brush, ByVal brushLeft As System.Windows.Media.Brush, ByVal brushRight As System.Windows.Media.Brush, _
                 ByVal mainViewport As Viewport3D)

        _Gelenk1_1 = gelenk1_1
        _Gelenk1_2 = gelenk1_2
        _Gelenk2_1 = gelenk2_1
        _Gelenk2_2 = gelenk2_2
        _Tiefe = tiefe
        _B1_1 = b1_1
        _B2_1 = b2_1
        _B2_2 = b2_2
        _B2_3 = b2_3
        _L1_1 = l1_1
        _L1_2 = l1_2
        _L2_1 = l2_1
        _L2_2 = l2_2
        _L2_3 = l2_3
        _Alfa1_1 = alfa1_1
        _Alfa1_2 = alfa1_2
        _Alfa2_1 = alfa2_1
        _Alfa2_2 = alfa2_2
        'Sichtbare Flächen
        _brushFront = brushFront
        _brushBack = brushBack
        _brushTop = brushTop
        _brushBottom = brushBottom
        _brushLeft = brushLeft
        _brushRight = brushRight
        _mainViewport = mainViewport

    End Sub

    ''' <summary>
    ''' Adds edge colour and width to the per-face constructor; texture coordinates still stay
    ''' Nothing.
    ''' </summary>
    Public Sub New(ByVal gelenk1_1 As VerbindungselementBiegesteifeRahmenecke, _
     ByVal gelenk1_2 As VerbindungselementBiegesteifeRahmenecke, _
     ByVal gelenk2_1 As VerbindungselementBiegesteifeRahmenecke, _
     ByVal gelenk2_2 As VerbindungselementBiegesteifeRahmenecke, _
     ByVal tiefe As Double, ByVal b1_1 As Double, ByVal b2_1 As Double, ByVal b2_2 As Double, ByVal b2_3 As Double, ByVal l1_1 As Double, ByVal l1_2 As Double, ByVal l2_1 As Double, ByVal l2_2 As Double, ByVal l2_3 As Double, ByVal alfa1_1 As Double, ByVal alfa1_2 As Double, ByVal alfa2_1 As Double, ByVal alfa2_2 As Double, _
     ByVal brushFront As System.Windows.Media.Brush, ByVal brushBack As System.Windows.Media.Brush, ByVal brushTop As System.Windows.Media.Brush, ByVal brushBottom As System.Windows.Media.Brush, ByVal brushLeft As System.Windows.Media.Brush, ByVal brushRight As System.Windows.Media.Brush, _
     ByVal kantenBrushColor As System.Windows.Media.Color, ByVal kantenBreite As Integer, _
     ByVal mainViewport As Viewport3D)
        _Gelenk1_1 = gelenk1_1
        _Gelenk1_2 = gelenk1_2
        _Gelenk2_1 = gelenk2_1
        _Gelenk2_2 = gelenk2_2
        _Tiefe = tiefe
        _B1_1 = b1_1
        _B2_1 = b2_1
        _B2_2 = b2_2
        _B2_3 = b2_3
        _L1_1 = l1_1
        _L1_2 = l1_2
        _L2_1 = l2_1
        _L2_2 = l2_2
        _L2_3 = l2_3
        _Alfa1_1 = alfa1_1
        _Alfa1_2 = alfa1_2
        _Alfa2_1 = alfa2_1
        _Alfa2_2 = alfa2_2
        'Sichtbare Flächen
        _brushFront = brushFront
        _brushBack = brushBack
        _brushTop = brushTop
        _brushBottom = brushBottom
        _brushLeft = brushLeft
        _brushRight = brushRight
        'Kanten
        _kantenBrushColor = kantenBrushColor
        _kantenBreite = kantenBreite
        _mainViewport = mainViewport

    End Sub

    ''' <summary>
    ''' Full constructor for the Boolean path: face brushes, six texture coordinate arrays and edge
    ''' settings, which Draw with addKanten and addTectureCoordinates can then all use.
    ''' </summary>
    Public Sub New(ByVal gelenk1_1 As VerbindungselementBiegesteifeRahmenecke, _
     ByVal gelenk1_2 As VerbindungselementBiegesteifeRahmenecke, _
     ByVal gelenk2_1 As VerbindungselementBiegesteifeRahmenecke, _
     ByVal gelenk2_2 As VerbindungselementBiegesteifeRahmenecke, _
     ByVal tiefe As Double, ByVal b1_1 As Double, ByVal b2_1 As Double, ByVal b2_2 As Double, ByVal b2_3 As Double, ByVal l1_1 As Double, ByVal l1_2 As Double, ByVal l2_1 As Double, ByVal l2_2 As Double, ByVal l2_3 As Double, ByVal alfa1_1 As Double, ByVal alfa1_2 As Double, ByVal alfa2_1 As Double, ByVal alfa2_2 As Double, _
     ByVal brushFront As System.Windows.Media.Brush, ByVal brushBack As System.Windows.Media.Brush, ByVal brushTop As System.Windows.Media.Brush, ByVal brushBottom As System.Windows.Media.Brush, ByVal brushLeft As System.Windows.Media.Brush, ByVal brushRight As System.Windows.Media.Brush, _
     ByVal textureCoordinatesFront As System.Windows.Point(), ByVal textureCoordinatesBack As System.Windows.Point(), ByVal textureCoordinatesTop As System.Windows.Point(), ByVal textureCoordinatesBottom As System.Windows.Point(), ByVal textureCoordinatesLeft As System.Windows.Point(), ByVal textureCoordinatesRight As System.Windows.Point(), _
     ByVal kantenBrushColor As System.Windows.Media.Color, ByVal kantenBreite As Integer, _
     ByVal mainViewport As Viewport3D)
        _Gelenk1_1 = gelenk1_1
        _Gelenk1_2 = gelenk1_2
        _Gelenk2_1 = gelenk2_1
        _Gelenk2_2 = gelenk2_2
        _Tiefe = tiefe
        _B1_1 = b1_1
        _B2_1 = b2_1
        _B2_2 = b2_2
        _B2_3 = b2_3
        _L1_1 = l1_1
        _L1_2 = l1_2
        _L2_1 = l2_1
        _L2_2 = l2_2
        _L2_3 = l2_3
        _Alfa1_1 = alfa1_1
        _Alfa1_2 = alfa1_2
        _Alfa2_1 = alfa2_1
        _Alfa2_2 = alfa2_2
        'Sichtbare Flächen
        _brushFront = brushFront
        _brushBack = brushBack
        _brushTop = brushTop
        _brushBottom = brushBottom
        _brushLeft = brushLeft
        _brushRight = brushRight
        'Textur
        _textureCoordinatesFront = textureCoordinatesFront
        _textureCoordinatesBack = textureCoordinatesBack
        _textureCoordinatesTop = textureCoordinatesTop
        _textureCoordinatesBottom = textureCoordinatesBottom
        _textureCoordinatesLeft = textureCoordinatesLeft
        _textureCoordinatesRight = textureCoordinatesRight
        'Kanten
        _kantenBrushColor = kantenBrushColor
        _kantenBreite = kantenBreite
        _mainViewport = mainViewport

    End Sub

    ''' <summary>
    ''' Erzeugt das Objekt mit der Ansicht im Viewport3D und zeichnet dieses neu
    ''' </summary>
    Public Overloads Sub Draw(ByVal clearViewportVar As Boolean, ByVal addKanten As Boolean, ByVal addTectureCoordinates As Boolean)
        ' Unlike the base Draw that takes segment counts, this overload never calls
        ' SetzeInterpolationsanzahl. It clears the viewport first when asked, runs the Boolean
        ' KonfiguriereForm, and finally shows Model through the parameterless Draw.
        If clearViewportVar Then
            ClearViewport(MainViewport)
        End If

        'Konfiguriere den Objektaufbau
        KonfiguriereForm(addKanten, addTectureCoordinates)

        'Füge das Objekt dem Hauptfenster hinzu
        Draw()

    End Sub

    ''' <summary>
    ''' Builds the blocks in the order middle, bottom, upper right, upper left, then the Gelenk
    ''' elements; addKanten and addTectureCoordinates apply equally to all four blocks.
    ''' </summary>
    Public Overloads Sub KonfiguriereForm(ByVal addKanten As Boolean, ByVal addTectureCoordinates As Boolean)

        KonfiguriereHolzteilMitten(addKanten, addTectureCoordinates)
        KonfiguriereHolzteilUnten(addKanten, addTectureCoordinates)
        KonfiguriereHolzteilObenRechts(addKanten, addTectureCoordinates)
        KonfiguriereHolzteilObenLinks(addKanten, addTectureCoordinates)
        ' This path has no segment counts of its own, so the Gelenk elements are always built with
        ' 50 by 50 segments.
        KonfiguriereGelenke(50, 50)

    End Sub

    ''' <summary>
    ''' Override reached from the base Draw(clearViewportVar, segments1, segments2) after
    ''' SetzeInterpolationsanzahl. It keeps the same part order as the Boolean overload, but every
    ''' block is a ParallelepipedWithTriangles with BrushAussen. The same segment counts go to the
    ''' blocks and to the Gelenk elements.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)

        KonfiguriereHolzteilMitten(segments1, segments2)
        KonfiguriereHolzteilUnten(segments1, segments2)
        KonfiguriereHolzteilObenRechts(segments1, segments2)
        KonfiguriereHolzteilObenLinks(segments1, segments2)
        KonfiguriereGelenke(segments1, segments2)

    End Sub

    ''' <summary>
    ''' Unpacks the eight points from BerechnePunkteFuerHolzteilUnten by index 0 to 7; an array with
    ''' fewer than eight entries throws IndexOutOfRangeException here.
    ''' </summary>
    Private Sub KonfiguriereHolzteilUnten(ByVal addKanten As Boolean, ByVal addTectureCoordinates As Boolean)
        Dim sichtBlockObject As Parallelepiped
        Dim punkt3DArray As Point3D() = BerechnePunkteFuerHolzteilUnten()
        sichtBlockObject = New Parallelepiped(punkt3DArray(0), punkt3DArray(1), punkt3DArray(2), punkt3DArray(3), punkt3DArray(4), punkt3DArray(5), punkt3DArray(6), punkt3DArray(7), _
                                              BrushFront, BrushBack, BrushTop, BrushBottom, BrushLeft, BrushRight, _
                                              TextureCoordinatesFront, TextureCoordinatesBack, TextureCoordinatesTop, TextureCoordinatesBottom, TextureCoordinatesLeft, TextureCoordinatesRight, _
                                              KantenBrushColor, KantenBreite, _
                                              MainViewport)
        ' The block is configured with the caller's flags before its Model is added to this
        ' corner's group.
        sichtBlockObject.KonfiguriereForm(addKanten, addTectureCoordinates)
        Add(sichtBlockObject.Model)
    End Sub


    ''' <summary>
    ''' Same steps as the bottom block, with the points from BerechnePunkteFuerHolzteilMitten.
    ''' </summary>
    Private Sub KonfiguriereHolzteilMitten(ByVal addKanten As Boolean, ByVal addTectureCoordinates As Boolean)
        Dim sichtBlockObject As Parallelepiped
        Dim punkt3DArray As Point3D() = BerechnePunkteFuerHolzteilMitten()
        sichtBlockObject = New Parallelepiped(punkt3DArray(0), punkt3DArray(1), punkt3DArray(2), punkt3DArray(3), punkt3DArray(4), punkt3DArray(5), punkt3DArray(6), punkt3DArray(7), _
                                              BrushFront, BrushBack, BrushTop, BrushBottom, BrushLeft, BrushRight, _
                                              TextureCoordinatesFront, TextureCoordinatesBack, TextureCoordinatesTop, TextureCoordinatesBottom, TextureCoordinatesLeft, TextureCoordinatesRight, _
                                              KantenBrushColor, KantenBreite, _
                                              MainViewport)
        sichtBlockObject.KonfiguriereForm(addKanten, addTectureCoordinates)
        Add(sichtBlockObject.Model)
    End Sub


    ''' <summary>
    ''' Same steps again for the upper right block, with its own point function.
    ''' </summary>
    Private Sub KonfiguriereHolzteilObenRechts(ByVal addKanten As Boolean, ByVal addTectureCoordinates As Boolean)
        Dim sichtBlockObject As Parallelepiped
        Dim punkt3DArray As Point3D() = BerechnePunkteFuerHolzteilObenRechts()
        sichtBlockObject = New Parallelepiped(punkt3DArray(0), punkt3DArray(1), punkt3DArray(2), punkt3DArray(3), punkt3DArray(4), punkt3DArray(5), punkt3DArray(6), punkt3DArray(7), _
                                              BrushFront, BrushBack, BrushTop, BrushBottom, BrushLeft, BrushRight, _
                                              TextureCoordinatesFront, TextureCoordinatesBack, TextureCoordinatesTop, TextureCoordinatesBottom, TextureCoordinatesLeft, TextureCoordinatesRight, _
                                              KantenBrushColor, KantenBreite, _
                                              MainViewport)
        sichtBlockObject.KonfiguriereForm(addKanten, addTectureCoordinates)
        Add(sichtBlockObject.Model)
    End Sub

    ''' <summary>
    ''' Same steps for the upper left block, whose points come from
    ''' BerechnePunkteFuerHolzteilObenLinks.
    ''' </summary>
    Private Sub KonfiguriereHolzteilObenLinks(ByVal addKanten As Boolean, ByVal addTectureCoordinates As Boolean)
        Dim sichtBlockObject As Parallelepiped
        Dim punkt3DArray As Point3D() = BerechnePunkteFuerHolzteilObenLinks()
        sichtBlockObject = New Parallelepiped(punkt3DArray(0), punkt3DArray(1), punkt3DArray(2), punkt3DArray(3), punkt3DArray(4), punkt3DArray(5), punkt3DArray(6), punkt3DArray(7), _
                                              BrushFront, BrushBack, BrushTop, BrushBottom, BrushLeft, BrushRight, _
                                              TextureCoordinatesFront, TextureCoordinatesBack, TextureCoordinatesTop, TextureCoordinatesBottom, TextureCoordinatesLeft, TextureCoordinatesRight, _
                                              KantenBrushColor, KantenBreite, _
                                              MainViewport)
        sichtBlockObject.KonfiguriereForm(addKanten, addTectureCoordinates)
        Add(sichtBlockObject.Model)
    End Sub


    ''' <summary>
    ''' Segment variant: the block takes one brush, BrushAussen, for all its faces, so face brushes,
    ''' texture coordinates and edge settings play no part; segments1 and segments2 go unchanged to
    ''' the block.
    ''' </summary>
    Private Sub KonfiguriereHolzteilUnten(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim sichtBlockObject As ParallelepipedWithTriangles
        Dim punkte3DArray As Point3D() = BerechnePunkteFuerHolzteilUnten()
        sichtBlockObject = New ParallelepipedWithTriangles( _
                                              punkte3DArray(0), punkte3DArray(1), punkte3DArray(2), punkte3DArray(3), punkte3DArray(4), punkte3DArray(5), punkte3DArray(6), punkte3DArray(7), _
                                              BrushAussen, _
                                              MainViewport)
        'Objekt konfigurieren
        sichtBlockObject.KonfiguriereForm(segments1, segments2)
        ' The block's Model is added whether or not any Gelenk element is set.
        Add(sichtBlockObject.Model)
    End Sub


    ''' <summary>
    ''' Middle block of the segment path, built like the bottom one.
    ''' </summary>
    Private Sub KonfiguriereHolzteilMitten(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim sichtBlockObject As ParallelepipedWithTriangles
        Dim punkte3DArray As Point3D() = BerechnePunkteFuerHolzteilMitten()
        sichtBlockObject = New ParallelepipedWithTriangles( _
                                              punkte3DArray(0), punkte3DArray(1), punkte3DArray(2), punkte3DArray(3), punkte3DArray(4), punkte3DArray(5), punkte3DArray(6), punkte3DArray(7), _
                                              BrushAussen, _
                                              MainViewport)
        'Objekt konfigurieren
        sichtBlockObject.KonfiguriereForm(segments1, segments2)
        Add(sichtBlockObject.Model)
    End Sub


    ''' <summary>
    ''' Upper right block of the segment path, built like the bottom one before its Model is added.
    ''' </summary>
    Private Sub KonfiguriereHolzteilObenRechts(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim sichtBlockObject As ParallelepipedWithTriangles
        Dim punkte3DArray As Point3D() = BerechnePunkteFuerHolzteilObenRechts()
        sichtBlockObject = New ParallelepipedWithTriangles( _
                                              punkte3DArray(0), punkte3DArray(1), punkte3DArray(2), punkte3DArray(3), punkte3DArray(4), punkte3DArray(5), punkte3DArray(6), punkte3DArray(7), _
                                              BrushAussen, _
                                              MainViewport)
        'Objekt konfigurieren
        sichtBlockObject.KonfiguriereForm(segments1, segments2)

        Dim versatz As Double

        If Not Gelenk1_2 Is Nothing AndAlso Not Gelenk1_1 Is Nothing Then

            If Gelenk1_2.Variante.Equals("1") Then

                '1: Schnitte
                versatz = (Gelenk1_1.Tiefe1 + Gelenk1_1.Breite2) * Math.Cos(Me.Alfa2_1)

            ElseIf Gelenk1_2.Variante.Equals("21") Then

                '21: Gehrung-Gehrung-Schnitt
                versatz = (Gelenk1_1.Tiefe1 + Gelenk1_1.Breite2 - Gelenk1_1.Abstand1) * Math.Cos(Me.Alfa2_1)

            ElseIf Gelenk1_2.Variante.Equals("22") Then

                '22: Gehrung-Gehrung-Schnitt
                versatz = Gelenk1_1.Tiefe1 * Math.Cos(Me.Alfa2_1)

            End If

        End If

        Add(sichtBlockObject.Model)
    End Sub

    ''' <summary>
    ''' Upper left block of the segment path, built like the bottom one.
    ''' </summary>
    Private Sub KonfiguriereHolzteilObenLinks(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim sichtBlockObject As ParallelepipedWithTriangles
        Dim punkte3DArray As Point3D() = BerechnePunkteFuerHolzteilObenLinks()
        sichtBlockObject = New ParallelepipedWithTriangles( _
                                              punkte3DArray(0), punkte3DArray(1), punkte3DArray(2), punkte3DArray(3), punkte3DArray(4), punkte3DArray(5), punkte3DArray(6), punkte3DArray(7), _
                                              BrushAussen, _
                                              MainViewport)
        'Objekt konfigurieren
        sichtBlockObject.KonfiguriereForm(segments1, segments2)
        Add(sichtBlockObject.Model)
    End Sub


    ''' <summary>
    ''' Returns an eight-element array in which each entry is a new Point3D at (0, 0, 0); callers
    ''' read indices 0 to 7 as the block's corners.
    ''' </summary>
    Private Function BerechnePunkteFuerHolzteilObenLinks() As Point3D()

        ' punkteArray(7) declares upper bound 7, so the array has the eight slots the callers
        ' index.
        Dim punkteArray(7) As Point3D
        punkteArray(0) = New Point3D
        punkteArray(1) = New Point3D
        punkteArray(2) = New Point3D
        punkteArray(3) = New Point3D()
        punkteArray(4) = New Point3D()
        punkteArray(5) = New Point3D()
        punkteArray(6) = New Point3D()
        punkteArray(7) = New Point3D

        Return punkteArray

    End Function

    ''' <summary>
    ''' Does nothing unless all four Gelenk elements are set. Each is first configured with the
    ''' segment counts. TransformiereBeliebig is then given its Model, a direction vector in the x-y
    ''' plane and a target point, and finally the model is added to this corner's group.
    ''' Gelenk1_2.Variante chooses versatz, the y offset shared by Gelenk1_1 and Gelenk2_1.
    ''' </summary>
    Public Sub KonfiguriereGelenke(ByVal segments1 As Integer, ByVal segments2 As Integer)

        ' The four tests use And, so all are evaluated; one missing element is enough to skip
        ' every Gelenk element.
        If ((Not (Gelenk1_2) Is Nothing) And (Not (Gelenk1_1) Is Nothing) And (Not (Gelenk2_1) Is Nothing) And (Not (Gelenk2_2) Is Nothing)) Then

            ' All four are configured before any transform, so each TransformiereBeliebig call
            ' acts on the Model left by its element's KonfiguriereForm.
            Gelenk1_1.KonfiguriereForm(segments1, segments2)
            Gelenk1_2.KonfiguriereForm(segments1, segments2)
            Gelenk2_1.KonfiguriereForm(segments1, segments2)
            Gelenk2_2.KonfiguriereForm(segments1, segments2)

            ' versatz stays 0 when Variante is none of "1", "21" or "22"; a Variante of Nothing
            ' makes the Equals call throw NullReferenceException.
            Dim versatz As Double

            ' Variante "1" uses Tiefe1 + Breite2, "21" subtracts Abstand1 from that sum, and "22"
            ' uses Tiefe1 alone, each times cos Alfa2_1. Example with Tiefe1 = 40, Breite2 = 60,
            ' Abstand1 = 20 and Alfa2_1 = 0: 100, 80 and 40. With Alfa2_1 = Math.PI / 3 each
            ' halves to 50, 40 and 20.
            If Gelenk1_2.Variante.Equals("1") Then

                '1: Schnitte
                versatz = (Gelenk1_1.Tiefe1 + Gelenk1_1.Breite2) * Math.Cos(Me.Alfa2_1)

            ElseIf Gelenk1_2.Variante.Equals("21") Then

                '21: Gehrung-Gehrung-Schnitt
                versatz = (Gelenk1_1.Tiefe1 + Gelenk1_1.Breite2 - Gelenk1_1.Abstand1) * Math.Cos(Me.Alfa2_1)

            ElseIf Gelenk1_2.Variante.Equals("22") Then

                '22: Gehrung-Gehrung-Schnitt
                versatz = Gelenk1_1.Tiefe1 * Math.Cos(Me.Alfa2_1)

            End If

            ' Gelenk1_1 turns to direction (sin Alfa2_1, −cos Alfa2_1, 0), a unit vector because
            ' sin² + cos² = 1; for Alfa2_1 = 0 it is (0, −1, 0). Its target point takes x from
            ' Gelenk1_2.Tiefe1 and y from versatz, so with that Tiefe1 = 40 and versatz = 100 it
            ' is (40, 100, 0).
            TransformiereBeliebig(Gelenk1_1.Model, New Vector3D(Math.Sin(Alfa2_1), -Math.Cos(Me.Alfa2_1), 0), _
                                                   New Point3D(Gelenk1_2.Tiefe1, versatz, 0))


            'Gelenk 1.2 -> mittlerer Holzteil
            TransformiereBeliebig(Gelenk1_2.Model, New Vector3D(-Math.Cos(Alfa1_1), -Math.Sin(Alfa1_1), 0), _
                                                                  New Point3D(L1_2 * Math.Sin(Alfa1_1), -Gelenk1_2.Laenge1 * Math.Cos(Alfa1_1), 0))

            'Gelenk 2.1 -> rechter Holzteil
            'Position
            'Drehung
            TransformiereBeliebig(Gelenk2_1.Model, _
                                              New Vector3D(Math.Sin(Alfa2_1), -Math.Cos(Alfa2_1), 0), _
                                              New Point3D((B1_1 + (L1_1) * Math.Cos(Alfa1_1) * Math.Tan(Alfa1_2)) * Math.Cos(Alfa2_1) + Gelenk2_2.Tiefe1, _
                                                          (B1_1 + (L1_1) * Math.Cos(Alfa1_1) * Math.Tan(Alfa1_2)) * Math.Sin(Alfa2_1) + versatz, 0))


            'Gelenk 2.2 -> rechter Holzteil
            'Position
            'Drehung
            TransformiereBeliebig(Gelenk2_2.Model, _
                                              New Vector3D(-Math.Cos(Alfa1_1), -Math.Sin(Alfa1_1), 0), _
                                              New Point3D((B1_1 + (L1_1) * Math.Cos(Alfa1_1) * Math.Tan(Alfa1_2)) * Math.Cos(Alfa2_1) + L1_2 * Math.Sin(Alfa1_1), _
                                                          (B1_1 + (L1_1) * Math.Cos(Alfa1_1) * Math.Tan(Alfa1_2)) * Math.Sin(Alfa2_1) - Gelenk2_2.Laenge1 * Math.Cos(Alfa1_1), 0))


            ' Each model is added only after its transform, in the order 1_1, 1_2, 2_1, 2_2.
            Add(Gelenk1_1.Model)
            Add(Gelenk1_2.Model)
            Add(Gelenk2_1.Model)
            Add(Gelenk2_2.Model)

        End If

    End Sub


End Class

' Builds an open triangular tube from six corner points. Point1 to Point3 outline one end and
' Point1h to Point3h the other, each point paired with its h counterpart. KonfiguriereForm turns
' each of the three side quads into two triangles, then adds every quad a second time with
' reversed vertex order so the sides show from both directions. No triangle spans a whole end, so
' the ends stay open. Draw(Boolean) optionally clears the viewport, configures and then draws; the
' segment-count override just delegates.
#Region "Imports"

Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports Wpf3DGrafik.Oberklasse3DGrafik

#End Region 'Imports

'prismarod

#Region "Class <Rohr>"

Public Class DreieckigePrismaRohr
    Inherits ContainerForWpf3DGrafik

#Region "Member instVars"


    ''' <summary>
    ''' The plain and h points must correspond by number, because the side triangles join Point1
    ''' with Point1h, Point2 with Point2h and Point3 with Point3h. A mismatched pairing produces
    ''' twisted sides.
    ''' </summary>
    Private _point1 As System.Windows.Media.Media3D.Point3D
    Private _point2 As System.Windows.Media.Media3D.Point3D
    Private _point3 As System.Windows.Media.Media3D.Point3D
    Private _point1h As System.Windows.Media.Media3D.Point3D
    Private _point2h As System.Windows.Media.Media3D.Point3D
    Private _point3h As System.Windows.Media.Media3D.Point3D
#End Region 'Member instVars

#Region "Member accessory"

    ''' <summary>
    ''' Setting a point does not update models already added; it only affects the next
    ''' KonfiguriereForm.
    ''' </summary>
    Property Point1() As Point3D
        Get
            Return _point1
        End Get
        Set(ByVal Value As Point3D)
            _point1 = Value
        End Set
    End Property
    Property Point2() As Point3D
        Get
            Return _point2
        End Get
        Set(ByVal Value As Point3D)
            _point2 = Value
        End Set
    End Property
    Property Point3() As Point3D
        Get
            Return _point3
        End Get
        Set(ByVal Value As Point3D)
            _point3 = Value
        End Set
    End Property

    Property Point1h() As Point3D
        Get
            Return _point1h
        End Get
        Set(ByVal Value As Point3D)
            _point1h = Value
        End Set
    End Property
    Property Point2h() As Point3D
        Get
            Return _point2h
        End Get
        Set(ByVal Value As Point3D)
            _point2h = Value
        End Set
    End Property
    Property Point3h() As Point3D
        Get
            Return _point3h
        End Get
        Set(ByVal Value As Point3D)
            _point3h = Value
        End Set
    End Property

#End Region 'Member accessory
#Region "Member Constructors"

    ''' <summary>
    ''' This overload turns color and opacity into one solid brush for both sides; KonfiguriereForm
    ''' itself reads only BrushAussen.
    ''' </summary>
    Sub New(ByVal point1 As Point3D, ByVal point2 As Point3D, ByVal point3 As Point3D,
            ByVal point1h As Point3D, ByVal point2h As Point3D, ByVal point3h As Point3D,
            ByVal brushColor As System.Windows.Media.Color, ByVal brushOpacity As Double, ByVal mainViewport As System.Windows.Controls.Viewport3D)

        _point1 = point1
        _point2 = point2
        _point3 = point3
        _point1h = point1h
        _point2h = point2h
        _point3h = point3h

        'Color-Brush
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        'Viewport
        _mainViewport = mainViewport

    End Sub

    Sub New(ByVal point1 As Point3D, ByVal point2 As Point3D, ByVal point3 As Point3D,
            ByVal point1h As Point3D, ByVal point2h As Point3D, ByVal point3h As Point3D,
            ByVal brushObj As Brush, ByVal mainViewport As System.Windows.Controls.Viewport3D)

        _point1 = point1
        _point2 = point2
        _point3 = point3
        _point1h = point1h
        _point2h = point2h
        _point3h = point3h
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport

    End Sub

    Sub New(ByVal point1 As Point3D, ByVal point2 As Point3D, ByVal point3 As Point3D,
            ByVal point1h As Point3D, ByVal point2h As Point3D, ByVal point3h As Point3D,
            ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As System.Windows.Controls.Viewport3D)

        _point1 = point1
        _point2 = point2
        _point3 = point3
        _point1h = point1h
        _point2h = point2h
        _point3h = point3h
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport

    End Sub

#End Region 'Member Constructors

#Region "Methods"

    ''' <summary>
    ''' KonfiguriereForm has to run before Draw so the model group already holds the triangles. With
    ''' True, ClearViewport is called on MainViewport before anything is configured.
    ''' </summary>
    Overloads Sub Draw(ByVal clearViewportVar As Boolean)

        If clearViewportVar Then
            ClearViewport(MainViewport)
        End If
        'Draw() direkt aufrufen
        Call KonfiguriereForm()
        Call Draw()

    End Sub

    ''' <summary>
    ''' Passes twelve triangle models to SetModelToGroup together with Me.Model, which the
    ''' DirectCast requires to be a Model3DGroup (InvalidCastException otherwise). Triangles 1 to 6
    ''' cover the sides Point1–Point2, Point2–Point3 and Point3–Point1 in pairs. Triangles 7 to 12
    ''' repeat the same sides with reversed winding; for example, triangle 1 is (2, 1, 1h) and
    ''' triangle 7 is (1, 2, 1h). A second call passes twelve more without removing the first ones.
    ''' </summary>
    Overloads Sub KonfiguriereForm()

        '1. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point2, Me.Point1, Me.Point1h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))

        '2. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point2, Me.Point1h, Me.Point2h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))


        '3. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point3, Me.Point2, Me.Point2h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))

        '4. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point3, Me.Point2h, Me.Point3h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))

        '5. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point1, Me.Point3, Me.Point3h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))

        '6. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point1, Me.Point3h, Me.Point1h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))

        '7. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point1, Me.Point2, Me.Point1h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))


        '8. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point1h, Me.Point2, Me.Point2h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))


        '9. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point2, Me.Point3, Me.Point2h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))

        '10. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point2h, Me.Point3, Me.Point3h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))


        '11. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point3, Me.Point1, Me.Point3h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))


        '12. Dreieck
        SetModelToGroup(CreateTriangleModel(Me.Point3h, Me.Point1, Me.Point1h, Me.BrushAussen, Me.MainViewport), DirectCast(Me.Model, Model3DGroup))


    End Sub
#End Region 'Methods

#Region "OverridesMethods"

    ''' <summary>
    ''' Every face is a flat quad of two fixed triangles, so segment counts have nothing to
    ''' subdivide here.
    ''' </summary>
    Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)

        'Hier einfach die ursprüngliche Funktion aufrufen, zusätzliche Param werden ignoriert:
        KonfiguriereForm()

    End Sub

#End Region 'OverridesMethods

End Class

#End Region 'Class <Rohr>

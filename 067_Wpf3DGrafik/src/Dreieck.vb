' Builds one flat triangle for a WPF Viewport3D on top of ContainerForWpf3DGrafik. The
' constructors store three corners, the viewport and an outer and an inner brush. Draw can clear
' the viewport first. KonfiguriereForm then adds two triangle models with opposite vertex order to
' the inherited Model group, and only after that does the base Draw run.
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls

Public Class Dreieck : Inherits ContainerForWpf3DGrafik
    Public Property Point1() As Point3D
    Public Property Point2() As Point3D
    Public Property Point3() As Point3D

    Public Sub New(ByVal point1 As Point3D, ByVal point2 As Point3D, ByVal point3 As Point3D, ByVal brushColor As Color, _
                   ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)
        _Point1 = point1
        _Point2 = point2
        _Point3 = point3
        ' This overload builds one brush from the color and opacity and reuses that same instance
        ' as the inner brush, so both sides look alike.
        _BrushAussen = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetMySolidBrush(brushColor, brushOpacity)
        _BrushInnen = _BrushAussen
        _MainViewport = mainViewport
    End Sub
    Public Sub New(ByVal point1 As Point3D, ByVal point2 As Point3D, ByVal point3 As Point3D, ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)
        _Point1 = point1
        _Point2 = point2
        _Point3 = point3
        _BrushAussen = brushObj
        _BrushInnen = brushObj
        _MainViewport = mainViewport
    End Sub
    Public Sub New(ByVal point1 As Point3D, _
                   ByVal point2 As Point3D, _
                   ByVal point3 As Point3D, _
                   ByVal brushAussen As Brush, _
                   ByVal brushInnen As Brush,
                   ByVal mainViewport As Viewport3D)
        _Point1 = point1
        _Point2 = point2
        _Point3 = point3
        _BrushAussen = brushAussen
        _BrushInnen = brushInnen
        _MainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' The order matters, because the triangles must be in Model before the parameterless base Draw
    ''' runs. Passing True first removes what the viewport already shows.
    ''' </summary>
    Public Overloads Sub Draw(ByVal clearViewportVar As Boolean)
        If clearViewportVar = True Then WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.ClearViewport(Me.MainViewport)
        KonfiguriereForm()
        Draw()
    End Sub
    ''' <summary>
    ''' The second call swaps Point1 and Point2, so it gives the same corners in the opposite
    ''' winding. WPF treats a counterclockwise-wound triangle as a front face, so if
    ''' CreateTriangleModel keeps the given order, each side gets its own face, one with BrushAussen
    ''' and one with BrushInnen. CType throws if Model is not a Model3DGroup.
    ''' </summary>
    Public Overloads Sub KonfiguriereForm()
        WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass. _
            SetModelToGroup(WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass. _
                            CreateTriangleModel(Me.Point1, Me.Point2, Me.Point3, BrushAussen, Me.MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass. _
            SetModelToGroup(WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass. _
                            CreateTriangleModel(Me.Point2, Me.Point1, Me.Point3, BrushInnen, Me.MainViewport), CType(Model, Model3DGroup))
    End Sub
    ''' <summary>
    ''' Segment counts have no meaning for a flat triangle, so both arguments are ignored and the
    ''' parameterless version runs.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        KonfiguriereForm()
    End Sub
End Class

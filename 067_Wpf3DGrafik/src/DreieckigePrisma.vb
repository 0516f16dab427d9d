' Builds a closed triangular prism for a WPF Viewport3D from two triangles of three corners each,
' on top of ContainerForWpf3DGrafik. The constructors store the six corners, the viewport and the
' brushes. Draw can clear the viewport first, then calls KonfiguriereForm and only then the base
' Draw. KonfiguriereForm splits each of the three side faces into two triangles, adds both end
' caps, and then adds all eight triangles again with reversed vertex order, so the Model group
' receives sixteen triangle models in total.
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen

Public Class DreieckigePrisma : Inherits ContainerForWpf3DGrafik

#Region "Properties"
    ''' <summary>
    ''' Point1 to Point3 form one end of the prism and Point1h to Point3h the other. Each corner N
    ''' is paired with hN, so N–hN is a side edge and N, M, hM, hN bound a side face.
    ''' </summary>
    Public Property Point1() As Point3D
    Public Property Point2() As Point3D
    Public Property Point3() As Point3D
    Public Property Point1h() As Point3D
    Public Property Point2h() As Point3D
    Public Property Point3h() As Point3D
#End Region

#Region "New"
    Public Sub New(ByVal point1 As Point3D, _
                   ByVal point2 As Point3D, _
                   ByVal point3 As Point3D, _
                   ByVal point1h As Point3D, _
                   ByVal point2h As Point3D, _
                   ByVal point3h As Point3D, _
                   ByVal brushColor As Color, _
                   ByVal brushOpacity As Double, _
                   ByVal mainViewport As Viewport3D)
        _Point1 = point1
        _Point2 = point2
        _Point3 = point3
        _Point1h = point1h
        _Point2h = point2h
        _Point3h = point3h
        ' One brush is built from the color and opacity and reused for both the outer and the
        ' inner brush.
        _BrushAussen = WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass.GetMySolidBrush(brushColor, brushOpacity)
        _BrushInnen = _BrushAussen
        _MainViewport = mainViewport
    End Sub
    Public Sub New(ByVal point1 As Point3D, _
                   ByVal point2 As Point3D, _
                   ByVal point3 As Point3D, _
                   ByVal point1h As Point3D, _
                   ByVal point2h As Point3D, _
                   ByVal point3h As Point3D, _
                   ByVal brushObj As Brush, _
                   ByVal mainViewport As Viewport3D)
        _Point1 = point1
        _Point2 = point2
        _Point3 = point3
        _Point1h = point1h
        _Point2h = point2h
        _Point3h = point3h
        _BrushAussen = brushObj
        _BrushInnen = brushObj
        _MainViewport = mainViewport
    End Sub
    ''' <summary>
    ''' Only this overload stores a BrushInnen that differs from BrushAussen. KonfiguriereForm
    ''' paints every triangle with BrushAussen.
    ''' </summary>
    Public Sub New(ByVal point1 As Point3D, _
                   ByVal point2 As Point3D, _
                   ByVal point3 As Point3D, _
                   ByVal point1h As Point3D, _
                   ByVal point2h As Point3D, _
                   ByVal point3h As Point3D, _
                   ByVal brushAussen As Brush, _
                   ByVal brushInnen As Brush,
                   ByVal mainViewport As Viewport3D)
        _Point1 = point1
        _Point2 = point2
        _Point3 = point3
        _Point1h = point1h
        _Point2h = point2h
        _Point3h = point3h
        _BrushAussen = brushAussen
        _BrushInnen = brushInnen
        _MainViewport = mainViewport
    End Sub
#End Region


#Region "Draw"
    ''' <summary>
    ''' The prism's triangles must be added to Model before the parameterless base Draw runs.
    ''' Passing True first removes what the viewport already shows.
    ''' </summary>
    Public Overloads Sub Draw(ByVal clearViewportVar As Boolean)

        If clearViewportVar = True Then WpfAllgemeineRoutinenClass.ClearViewport(Me.MainViewport)
        KonfiguriereForm()
        Draw()
    End Sub
#End Region

#Region "KonfiguriereForm"

    ''' <summary>
    ''' Each side face is cut along one diagonal into two triangles. For example, side 1–2 becomes
    ''' (P2, P1, P1h) and (P2, P1h, P2h), which share the diagonal P2–P1h. Sides 2–3 and 3–1 follow
    ''' the same pattern, so the first six calls cover all three sides.
    ''' </summary>
    Public Overloads Sub KonfiguriereForm()
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point2, Point1, Point1h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point2, Point1h, Point2h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point3, Point2, Point2h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point3, Point2h, Point3h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point1, Point3, Point3h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point1, Point3h, Point1h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        ' The two end caps list their corners in opposite order, (P1, P2, P3) against (P2h, P1h,
        ' P3h). When the far end repeats the near end's layout, these two faces therefore point
        ' away from each other.
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point1, Point2, Point3, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point2h, Point1h, Point3h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        ' From here the same eight triangles repeat with their winding reversed. For example, (P2,
        ' P1, P1h) becomes (P1, P2, P1h), the same cycle read backwards. If the vertex order is
        ' kept, every face then shows from both inside and outside.
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point1, Point2, Point1h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point1h, Point2, Point2h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point2, Point3, Point2h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point2h, Point3, Point3h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point3, Point1, Point3h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point3h, Point1, Point1h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        ' These are the reversed end caps, (P2, P1, P3) for (P1, P2, P3) and (P1h, P2h, P3h) for
        ' (P2h, P1h, P3h).
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point2, Point1, Point3, BrushAussen, MainViewport), CType(Model, Model3DGroup))
        WpfAllgemeineRoutinenClass. _
                    SetModelToGroup(WpfAllgemeineRoutinenClass. _
                                        CreateTriangleModel(Point1h, Point2h, Point3h, BrushAussen, MainViewport), CType(Model, Model3DGroup))
    End Sub

#End Region
    ''' <summary>
    ''' Segment counts have no meaning for a prism built from flat triangles, so both arguments are
    ''' ignored and the parameterless version runs.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        KonfiguriereForm()
    End Sub

End Class

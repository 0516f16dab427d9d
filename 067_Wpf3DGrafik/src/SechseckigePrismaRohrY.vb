Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Controls
Imports System.Windows.Media.Media3D


''' <summary>
''' Dieses Klasse stellt ein Sechseckige Prisma mit einer hohlen Y-Achse dar
''' </summary>
''' <remarks>Geerbt von der Klasse Wpf3DGrafik.ContainerForWpf3DGrafik</remarks>
Partial Public Class SechseckigePrismaRohrY

   Inherits ContainerForWpf3DGrafik

   '#Region "Attribute"

   ''' <summary>
   '''  Attribut fuer die Hoehe des S.P.
   ''' </summary>
   Private _height As Double

   ''' <summary>
   ''' Attribut fuer den Radius des S. P.
   ''' </summary>
   Private _radius As Double

   ''' <summary>
   ''' Attribut fuer die Laenge der Seite A des S.P.
   ''' </summary>
   Private _seiteA As Double


   ''' <summary>
   ''' Variable, welche den untere Punkt haelt: point1
   ''' </summary>
   Private _point1 As Point3D

   ''' <summary>
   ''' Variable, welche den untere Punkt haelt: point2
   ''' </summary>
   Private _point2 As Point3D

   ''' <summary>
   ''' Variable, welche den untere Punkt haelt: point3
   ''' </summary>
   Private _point3 As Point3D

   ''' <summary>
   ''' Variable, welche den untere Punkt haelt: point4
   ''' </summary>
   Private _point4 As Point3D

   ''' <summary>
   ''' Variable, welche den untere Punkt haelt: point5
   ''' </summary>
   Private _point5 As Point3D

   ''' <summary>
   ''' Variable, welche den untere Punkt haelt: point6
   ''' </summary>
   Private _point6 As Point3D

   ''' <summary>
   ''' Variable, welche den obere Punkt haelt: point1h
   ''' </summary>
   Private _point1h As Point3D

   ''' <summary>
   ''' Variable, welche den obere Punkt haelt: point2h
   ''' </summary>
   Private _point2h As Point3D

   ''' <summary>
   ''' Variable, welche den obere Punkt haelt: point3h
   ''' </summary>
   Private _point3h As Point3D

   ''' <summary>
   ''' Variable, welche den obere Punkt haelt: point4h
   ''' </summary>
   Private _point4h As Point3D

   ''' <summary>
   ''' Variable, welche den obere Punkt haelt: point5h
   ''' </summary>
   Private _point5h As Point3D

   ''' <summary>
   ''' Variable, welche den obere Punkt haelt: point6h
   ''' </summary>
   Private _point6h As Point3D


   '#End Region

   '#Region "Oeffentliche Eigenschaften"

   ''' <summary>
   ''' Eigenschaft welche die Hoehe (y-Achse) des S.P. haelt
   ''' </summary>
   Public Property Height() As Double
      Get
         ' Height is kept only as a value. KonfiguriereForm builds every wall from the stored
         ' points and never reads Height.
         Return _height
      End Get
      Set(ByVal value As Double)
         ' The setter runs berechneParameter again, so a new height moves the twelve points
         ' used for the walls.
         _height = value
         berechneParameter()
      End Set
   End Property


   ''' <summary>
   ''' Eigenschaft welche die hohlen Radius des S.P. haelt
   ''' </summary>
   Public Property Radius() As Double
      Get
         Return _radius
      End Get
      Set(ByVal value As Double)
         ' As with Height, the points are recalculated here.
         _radius = value
         berechneParameter()
      End Set
   End Property


   ''' <summary>
   ''' Eigenschaft welche die Laenge der Seite A des S.P. haelt (read only)
   ''' </summary>
   Public ReadOnly Property SeiteA() As Double
      Get
         ' SeiteA has no setter; its field is private and is written only inside the class.
         Return _seiteA
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point1
   ''' </summary>
   Public ReadOnly Property Point1() As Point3D
      Get
         ' The twelve points are read-only from outside. Point1 to Point6 form one ring and
         ' Point1h to Point6h the matching second ring; each wall joins PointN and PointN+1 to
         ' PointNh and PointN+1h.
         Return _point1
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point2
   ''' </summary>
   Public ReadOnly Property Point2() As Point3D
      Get
         Return _point2
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point3
   ''' </summary>
   Public ReadOnly Property Point3() As Point3D
      Get
         Return _point3
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point4
   ''' </summary>
   Public ReadOnly Property Point4() As Point3D
      Get
         Return _point4
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point5
   ''' </summary>
   Public ReadOnly Property Point5() As Point3D
      Get
         Return _point5
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point6
   ''' </summary>
   Public ReadOnly Property Point6() As Point3D
      Get
         Return _point6
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point1h
   ''' </summary>
   Public ReadOnly Property Point1h() As Point3D
      Get
         Return _point1h
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point2h
   ''' </summary>
   Public ReadOnly Property Point2h() As Point3D
      Get
         Return _point2h
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point3h
   ''' </summary>
   Public ReadOnly Property Point3h() As Point3D
      Get
         Return _point3h
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point4h
   ''' </summary>
   Public ReadOnly Property Point4h() As Point3D
      Get
         Return _point4h
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point5h
   ''' </summary>
   Public ReadOnly Property Point5h() As Point3D
      Get
         Return _point5h
      End Get
   End Property

   ''' <summary>
   ''' Eigenschaft bezieht sich auf _point6h
   ''' </summary>
   Public ReadOnly Property Point6h() As Point3D
      Get
         Return _point6h
      End Get
   End Property

   '#End Region

   '#Region "Oeffentlicher Konstruktor"

   ''' <summary>
   ''' Konstruktor
   ''' </summary>
   ''' <param name="radius">Radius</param>
   ''' <param name="height">Hoehe</param>
   ''' <param name="brushColor">Farbe der Malutensilie</param>
   ''' <param name="brushOpacity">Staerke der Farbe</param>
   ''' <param name="mainViewport">Viewport 3D Objekt</param>
   Public Sub New(ByVal radius As Double, _
                  ByVal height As Double, _
                  ByVal brushColor As Color, _
                  ByVal brushOpacity As Double, _
                  ByVal mainViewport As Viewport3D)

      ' Radius and height are stored before berechneParameter runs at the end of the
      ' constructor. The setters call berechneParameter again afterwards.
      _radius = radius
      _height = height

      ' Both fields hold the same brush object, so with this overload the inner and outer faces
      ' always look alike.
      _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
      _brushInnen = _brushAussen

      _mainViewport = mainViewport

      berechneParameter()
   End Sub


   ''' <summary>
   ''' Konstruktor
   ''' </summary>
   ''' <param name="radius">Radius</param>
   ''' <param name="height">Hoehe</param>
   ''' <param name="brushObj">Fuellobjekt</param>
   ''' <param name="mainViewport">Viewport 3D Objekt</param>
   Public Sub New(ByVal radius As Double, _
                  ByVal height As Double, _
                  ByVal brushObj As Brush, _
                  ByVal mainViewport As Viewport3D)

      _radius = radius
      _height = height

      ' The one brush goes to both face sets of the walls.
      _brushAussen = brushObj
      _brushInnen = brushObj

      _mainViewport = mainViewport

      berechneParameter()
   End Sub


   ''' <summary>
   ''' Konstruktor
   ''' </summary>
   ''' <param name="radius">Radius</param>
   ''' <param name="height">Hoehe</param>
   ''' <param name="brushAussen">Fuellobjekt</param>
   ''' <param name="brushInnen">Fuellobjekt</param>
   ''' <param name="mainViewport">Viewport 3D Objekt</param>
   Public Sub New(ByVal radius As Double, _
                  ByVal height As Double, _
                  ByVal brushAussen As Brush, _
                  ByVal brushInnen As Brush, _
                  ByVal mainViewport As Viewport3D)

      _radius = radius
      _height = height

      ' Only this overload lets the inner faces differ from the outer ones.
      _brushAussen = brushAussen
      _brushInnen = brushInnen

      _mainViewport = mainViewport

      berechneParameter()
   End Sub


   '#End Region

   '#Region "Geerbte Methoden"

   ''' <summary>
   ''' Zeichnet eine 3D Grafik Form 
   ''' </summary>
   Public Overloads Sub KonfiguriereForm()

      'FLAECHE A

      SetModelToGroup(CreateTriangleModel(Point2, Point1, Point1h, BrushAussen, MainViewport), Model)
      ' Each wall is a quad from the edge PointN to PointN+1 up to PointNh to PointN+1h. It is
      ' split into two triangles that share the diagonal from PointN+1 to PointNh.
      SetModelToGroup(CreateTriangleModel(Point2, Point1h, Point2h, BrushAussen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point3, Point2, Point2h, BrushAussen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point3, Point2h, Point3h, BrushAussen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point4, Point3, Point3h, BrushAussen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point4, Point3h, Point4h, BrushAussen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point5, Point4, Point4h, BrushAussen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point5, Point4h, Point5h, BrushAussen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point6, Point5, Point5h, BrushAussen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point6, Point5h, Point6h, BrushAussen, MainViewport), Model)
      ' The last quad wraps from Point6 back to Point1 and closes the ring of six walls. No
      ' triangles cover the two rings themselves, so the tube stays open at both ends.
      SetModelToGroup(CreateTriangleModel(Point1, Point6, Point6h, BrushAussen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point1, Point6h, Point1h, BrushAussen, MainViewport), Model)

      'FLAECHE B

      SetModelToGroup(CreateTriangleModel(Point1, Point2, Point1h, BrushInnen, MainViewport), Model)
      ' These are the same six quads as Flaeche A, with the first two vertices of every
      ' triangle swapped. That reverses the winding, and WPF takes the counter-clockwise side
      ' of a triangle as its front. So Flaeche A and Flaeche B face opposite ways and together
      ' cover both sides of each wall: A with BrushAussen and B with BrushInnen.
      SetModelToGroup(CreateTriangleModel(Point1h, Point2, Point2h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point2, Point3, Point2h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point2h, Point3, Point3h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point3, Point4, Point3h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point3h, Point4, Point4h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point4, Point5, Point4h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point4h, Point5, Point5h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point5, Point6, Point5h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point5h, Point6, Point6h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point6, Point1, Point6h, BrushInnen, MainViewport), Model)
      SetModelToGroup(CreateTriangleModel(Point6h, Point1, Point1h, BrushInnen, MainViewport), Model)

   End Sub

   ''' <summary>
   ''' Zeichnet eine 3D Grafik Form 
   ''' </summary>
   ''' <param name="segments1">nicht verwendet</param>
   ''' <param name="segments2">nicht verwendet</param>
   Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, _
                                         ByVal segments2 As Integer)

      ' Flat walls need no subdivision, so both segment counts are ignored and the same
      ' twenty-four triangles are always built.
      KonfiguriereForm()

   End Sub


   '#End Region

End Class

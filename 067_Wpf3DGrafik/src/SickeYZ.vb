Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Controls
Imports System.Windows.Media.Media3D


''' <summary>
''' Dieses Klasse stellt eine Senke dar 
''' </summary>
''' <remarks>Erbt von Wpf3DGrafik.ContainerForWpf3DGrafik</remarks>
Public Class SickeYZ

   Inherits ContainerForWpf3DGrafik

   '#Region "Attribute"

   ''' <summary>
   ''' Attribut fuer den Radius der Kugel
   ''' </summary>
   Private _radius As Double

   ''' <summary>
   ''' Attribut fuer die erste Hoehe des Ellipsoiden
   ''' </summary>
   Private _height1 As Double

   ''' <summary>
   ''' Attribut fuer die zweite Hoehe des Ellipsoiden 
   ''' </summary>
   Private _height2 As Double

   ''' <summary>
   ''' Attribut fuer die Winkel a1
   ''' </summary>
   Private _winkel As Double


   '#End Region

   '#Region "Oeffentliche Properties"

   ''' <summary>
   ''' Eigenschaft welche fuer den Radius der Kugel verantwortlich ist
   ''' </summary>
   ''' <value>Wert des Radius der Kugel</value>
   Public Property Radius() As Double
      Get
         Return _radius
      End Get
      Set(ByVal value As Double)
         _radius = value
      End Set
   End Property

   ''' <summary>
   ''' Eigenschaft welche fuer die erste Hoehe der Ellipse verantwortlich ist
   ''' </summary>
   ''' <value>Wert der Hoehe</value>
   Public Property Height1() As Double
      Get
         Return _height1
      End Get
      Set(ByVal value As Double)
         _height1 = value
      End Set
   End Property

   ''' <summary>
   ''' Eigenschaft welche fuer die zweite Hoehe der Ellipse verantwortlich ist
   ''' </summary>
   ''' <value>Wert der Hoehe</value>
   Public Property Height2() As Double
      Get
         Return _height2
      End Get
      Set(ByVal value As Double)
         _height2 = value
      End Set
   End Property

   ''' <summary>
   ''' Eigenschaft welche fuer den Drehwinkel (um die x-Achse) des zweiten
   ''' Ellipsoiden verantwortlich ist
   ''' </summary>
   ''' <value>Wert der Winkel</value>
   Public Property Winkel() As Double
      Get
         Return _winkel
      End Get
      Set(ByVal value As Double)
         _winkel = value
      End Set
   End Property


   '#End Region

   '#Region "Oeffentliche Konstruktoren"

   ''' <summary>
   ''' Konstruktor 
   ''' </summary>
   ''' <param name="radius">Wert des Radius der Kugel</param>
   ''' <param name="height1">Wert der ersten Hoehe der Ellipsoid</param>
   ''' <param name="height2">Wert der zweiten Hoehe der Ellipsoid</param>
   ''' <param name="winkel">Wert der Winkel</param>
   ''' <param name="brushColor">Farbe der Malutensilie</param>
   ''' <param name="brushOpacity">Staerke der Farbe</param>
   ''' <param name="mainViewport">Viewport 3D Objekt</param>
   Public Sub New(ByVal radius As Double, _
                  ByVal height1 As Double, _
                  ByVal height2 As Double, _
                  ByVal winkel As Double, _
                  ByVal brushColor As Color, _
                  ByVal brushOpacity As Double, _
                  ByVal mainViewport As Viewport3D)
      ' The constructors only store values and build no geometry. KonfiguriereForm reads the
      ' properties when it runs, so a changed property takes effect on the next call.
      _radius = radius
      _height1 = height1
      _height2 = height2
      _winkel = winkel

      _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
      _brushInnen = _brushAussen

      _mainViewport = mainViewport

   End Sub

   ''' <summary>
   ''' Konstruktor 
   ''' </summary>
   ''' <param name="radius">Wert des Radius der Kugel</param>
   ''' <param name="height1">Wert der ersten Hoehe der Ellipsoid</param>
   ''' <param name="height2">Wert der zweiten Hoehe der Ellipsoid</param>
   ''' <param name="winkel">Wert der Winkel</param>
   ''' <param name="brushObj">Malutensilie mit der die Form gefuellt wird</param>
   ''' <param name="mainViewport">Viewport 3D Objekt</param>
   Public Sub New(ByVal radius As Double, _
                  ByVal height1 As Double, _
                  ByVal height2 As Double, _
                  ByVal winkel As Double, _
                  ByVal brushObj As Brush, _
                  ByVal mainViewport As Viewport3D)
      _radius = radius
      _height1 = height1
      _height2 = height2
      _winkel = winkel

      _brushAussen = brushObj
      _brushInnen = brushObj

      _mainViewport = mainViewport

   End Sub

   '#End Region

   '#Region "Geerbte Methoden"

   ''' <summary>
   ''' Zeichnet eine 3D Grafik Form 
   ''' </summary>
   ''' <param name="segments1">Anzahl der Segmente: Breite 1</param>
   ''' <param name="segments2">Anzahl der Segmente: Hoehe 2</param>
   Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)

      ' Both quarters take Radius as their first and third argument. They differ only in the
      ' second: Height1 here and Height2 below.
      Dim viertelEllipsoid1 As New Viertelellipsoid(Radius, Height1, Radius, BrushAussen, MainViewport)

      ' Both quarters get the same segment counts.
      viertelEllipsoid1.KonfiguriereForm(segments1, segments2)

      ' The first quarter is added without any transform.
      Add(viertelEllipsoid1.Model)

      Dim viertelEllipsoid2 As New Viertelellipsoid(Radius, Height2, Radius, BrushAussen, MainViewport)

      viertelEllipsoid2.KonfiguriereForm(segments1, segments2)

      ' A turn of 180 about the y-axis through the origin places the second quarter opposite
      ' the first. Winkel then tilts it about the x-axis and is passed in the same unit as that
      ' 180.
      Dim transform1 As Transform3D = GetRotate3DTransform(New Vector3D(0, 1, 0), 180, New Point3D(0, 0, 0))
      Dim transform2 As Transform3D = GetRotate3DTransform(New Vector3D(1, 0, 0), Winkel, New Point3D(0, 0, 0))

      ' transform1 starts the group and transform2 is added after it. A Transform3DGroup
      ' applies its children in order, so the half-turn about y comes before the tilt about x.
      ' Swapping them gives a different result for any Winkel other than 0 or 180.
      Dim transformGroup As Transform3DGroup = GetTransform3DGroup(transform1)

      SetTransformToTransform3DGroup(transformGroup, transform2)

      ' This assignment replaces any transform the model already had.
      viertelEllipsoid2.Model.Transform = transformGroup

      Add(viertelEllipsoid2.Model)

   End Sub

   '#End Region


End Class

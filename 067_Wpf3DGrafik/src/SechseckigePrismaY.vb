Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Controls
Imports System.Windows.Media.Media3D


''' <summary>
''' Dieses Klasse stellt ein Sechseckige Prisma mit einer Y-Achse dar
''' </summary>
''' <remarks>Geerbt von der Klasse Wpf3DGrafik.ContainerForWpf3DGrafik</remarks>
Public Class SechseckigePrismaY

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

   '#End Region

   '#Region "Oeffentliche Eigenschaften"

   ''' <summary>
   ''' Eigenschaft welche die Hoehe (y-Achse) des S.P. haelt
   ''' </summary>
   Public Property Height() As Double
      Get
         Return _height
      End Get
      Set(ByVal value As Double)
         _height = value
      End Set
   End Property


   ''' <summary>
   ''' Eigenschaft welche die Groesse des Radius S.P. haelt
   ''' </summary>
   Public Property Radius() As Double
      Get
         Return _radius
      End Get
      Set(ByVal value As Double)
         ' Changing Radius also updates SeiteA. KonfiguriereForm passes the current Radius
         ' to new parts, so the next build follows the new value.
         _radius = value
         berechneParameter()
      End Set
   End Property


   ''' <summary>
   ''' Eigenschaft welche die Laenge der Seite A des S.P. haelt (read only)
   ''' </summary>
   Public ReadOnly Property SeiteA() As Double
      Get
         ' SeiteA is computed in berechneParameter as 2 * Radius / Sqrt(3). That is the side of
         ' a regular hexagon whose centre-to-mid-side distance is Radius; for example, Radius =
         ' 1.732 gives SeiteA of about 2. The constructors and the Radius setter compute it.
         Return _seiteA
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

      ' _radius must be set before berechneParameter, which reads it through Radius.
      _radius = radius
      _height = height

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

      _brushAussen = brushAussen
      _brushInnen = brushInnen

      _mainViewport = mainViewport

      berechneParameter()
   End Sub


   '#End Region

   '#Region "Private Methoden"

   ''' <summary>
   ''' Berechnet Parameter 
   ''' </summary>
   Private Sub berechneParameter()

      'Laenge der Seite A berechnen
      _seiteA = 2 * Radius / Math.Sqrt(3)


   End Sub

   '#End Region

   '#Region "Geerbte Methoden"

   ''' <summary>
   ''' Zeichnet eine 3D Grafik Form 
   ''' </summary>
   ''' <param name="clearViewportVar">
   ''' True: Vorher wird alle aus dem viewport-Objekt entfernt
   ''' </param>
   Public Sub Draw(ByVal clearViewportVar As Boolean)

      ' With True, everything is removed from the viewport before the new parts are built and
      ' drawn.
      If clearViewportVar Then
         ClearViewport(MainViewport)
      End If

      ' Each call builds a new tube and new caps from the current Radius, Height and
      ' BrushAussen.
      KonfiguriereForm()

      MyBase.Draw()

   End Sub


   ''' <summary>
   ''' Zeichnet eine 3D Grafik Form 
   ''' </summary>
   Public Overloads Sub KonfiguriereForm()

      ' The walls come from an open tube with the same radius and height. The four-argument
      ' constructor gives it BrushAussen for both face sets.
      Dim sechseckigePrismaRohrY1 As New SechseckigePrismaRohrY(Radius, _
                                                                Height, _
                                                                BrushAussen, _
                                                                MainViewport)

      Dim sechseck2, sechseck3 As Sechseck

      ' Two equal hexagons close the two open ends of the tube.
      sechseck2 = New Sechseck(Radius, BrushAussen, MainViewport)
      sechseck3 = New Sechseck(Radius, BrushAussen, MainViewport)

      sechseckigePrismaRohrY1.KonfiguriereForm()

      sechseck2.KonfiguriereForm()
      sechseck3.KonfiguriereForm()

      Add(sechseckigePrismaRohrY1.Model)
      Add(sechseck2.Model)

      ' Only the second cap is moved, by Height along y, so the two caps lie exactly as far
      ' apart as the tube is high.
      Translate3DTransform(sechseck3.Model, 0, Height, 0)


      Add(sechseck3.Model)


   End Sub

   ''' <summary>
   ''' Zeichnet eine 3D Grafik Form 
   ''' </summary>
   ''' <param name="segments1">nicht verwendet</param>
   ''' <param name="segments2">nicht verwendet</param>
   Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, _
                                         ByVal segments2 As Integer)

      ' The walls and caps are flat, so the segment counts are not used.
      KonfiguriereForm()

   End Sub


   '#End Region


End Class

Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Controls
Imports System.Windows.Media.Media3D


''' <summary>
''' Dieses Klasse stellt eine Gittersinuskurve dar
''' </summary>
''' <remarks>Erbt von Wpf3DGrafik.Oberklasse3DGrafik</remarks>
Public Class SinusFlaecheXY

   Inherits Oberklasse3DGrafik

   '#Region "Attribute"

   ''' <summary>
   ''' Attribut fuer die Laenge der Sinusflaeche
   ''' </summary>
   Private _laenge As Double


   '#End Region

   '#Region "Oeffentliche Properties"

   ''' <summary>
   ''' Eigenschaft welche fuer die Laenge der Sinuskurve verantwortlich ist
   ''' </summary>
   ''' <value>Wert der Laenge</value>
   Public Property Laenge() As Double
      Get
         ' Laenge is read each time KonfiguriereForm builds the mesh. A value of 0 makes the
         ' column step 0, and the column loop then never ends.
         Return _laenge
      End Get
      Set(ByVal value As Double)
         _laenge = value
      End Set
   End Property


   '#End Region

   '#Region "Oeffentliche Konstruktoren"

   ''' <summary>
   ''' Konstruktor 
   ''' </summary>
   ''' <param name="laenge">Wert der Laenge der Sinuskurve</param>
   ''' <param name="brushColor">Farbe der Malutensilie</param>
   ''' <param name="brushOpacity">Staerke der Farbe</param>
   ''' <param name="mainViewport">Viewport 3D Objekt</param>
   Public Sub New(ByVal laenge As Double, _
                  ByVal brushColor As Color, _
                  ByVal brushOpacity As Double, _
                  ByVal mainViewport As Viewport3D)

      _laenge = laenge

      _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
      _brushInnen = _brushAussen

      _mainViewport = mainViewport

   End Sub

   ''' <summary>
   ''' Konstruktor 
   ''' </summary>
   ''' <param name="laenge">Wert der Laenge der Sinuskurve</param>
   ''' <param name="brushObj">Malutensilie mit der die Form gefuellt wird</param>
   ''' <param name="mainViewport">Viewport 3D Objekt</param>
   Public Sub New(ByVal laenge As Double, _
                  ByVal brushObj As Brush, _
                  ByVal mainViewport As Viewport3D)

      _laenge = laenge

      _brushAussen = brushObj
      _brushInnen = brushObj

      _mainViewport = mainViewport

   End Sub

   ''' <summary>
   ''' Konstruktor 
   ''' </summary>
   ''' <param name="laenge">Wert der Laenge der Sinuskurve</param>
   ''' <param name="brushAussen">Fuellobjekt fuer die Aussenflaeche</param>
   ''' <param name="brushInnen">Fuellobjekt fuer die Innenflaeche</param>
   ''' <param name="mainViewport">Viewport 3D Objekt</param>
   Public Sub New(ByVal laenge As Double, _
                  ByVal brushAussen As Brush, _
                  ByVal brushInnen As Brush, _
                  ByVal mainViewport As Viewport3D)

      _laenge = laenge

      _brushAussen = brushAussen
      _brushInnen = brushInnen

      _mainViewport = mainViewport

   End Sub

   '#End Region

   '#Region "Geerbte Methoden"

   ''' <summary>
   ''' Zeichnet eine 3D Grafik Form
   ''' </summary>
   ''' <param name="segments1">Anzahl der Segmente: Hoehe</param>
   ''' <param name="segments2">Anzahl der Segmente: Breite</param>
   Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)

      ' The positions must exist before the triangle indices that refer to them are added.
      Dim mesh As MeshGeometry3D = Get3DMeshKoordinatenpunkte(segments1, segments2)

      Set3DMeshDreiecksTripel(segments1, segments2, mesh)

      Set3DGeometryObjectProperties(BrushAussen, _
                                    _brushInnen, _
                                    mesh, Model)

   End Sub

   '#End Region

   '#Region "Private Methoden"

   ''' <summary>
   ''' Erstellt die Koordinaten eines Meshes
   ''' </summary>
   ''' <param name="segments1">Anzahl der Segmente: Hoehe</param>
   ''' <param name="segments2">Anzahl der Segmente: Breite</param>
   ''' <returns>3D Mesh</returns>
   Private Function Get3DMeshKoordinatenpunkte(ByVal segments1 As Integer, _
                                               ByVal segments2 As Integer) As MeshGeometry3D

      Dim mesh As New MeshGeometry3D

      ' The rows: j runs from 0 to 1 in steps of 1/segments1 and scales the curve height, from
      ' a flat line at j = 0 to the full curve at j = 1. The extra 0.0001 on the end bound keeps
      ' rounding in the repeated Double step (e.g. segments1 = 9) from dropping the last row.
      ' Because / is floating-point division, segments1 = 0 gives an infinite step and a single
      ' row rather than an exception.
      For j As Double = 0 To 1 + 0.0001 Step 1 / segments1
         ' The columns: i runs across Laenge in steps of Laenge/segments2. The extra margin on
         ' the end bound (0.05, at most half a step) keeps rounding in the repeated Double step
         ' from dropping the last column, so each row gets segments2 + 1 points.
         For i As Double = -Math.PI / 2 To (Laenge - Math.PI / 2) + Math.Min(0.05, Laenge / segments2 / 2) Step Laenge / segments2

            ' Shifting by π/2 puts x in the range 0 to Laenge and gives y = (1 - cos x) * j,
            ' which is 0 at x = 0. For example, at j = 1 the point x = π has y = 2. Every point
            ' lies in the plane z = 0.
            Dim point3D As New Point3D(i + Math.PI / 2, (Math.Sin(i) + 1) * j, 0)

            mesh.Positions.Add(point3D)
         Next
      Next

      Return mesh

   End Function

   ''' <summary>
   ''' Erstellt die Koordinaten eines TriangleIndices
   ''' </summary>
   ''' <param name="segments1">Anzahl der Segmente: Hoehe</param>
   ''' <param name="segments2">Anzahl der Segmente: Breite</param>
   ''' <param name="mesh">Verweis auf das 3D Mesh</param>
   Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer, _
                                       ByVal segments2 As Integer, _
                                       ByRef mesh As MeshGeometry3D)

      For j As Integer = 0 To segments1 - 1

         For i As Integer = 0 To segments2 - 1

            ' The two triangles share the edge from i + j * (segments2 + 1) to i + 1 + (j + 1) *
            ' (segments2 + 1).
            mesh.TriangleIndices.Add(i + j * (segments2 + 1))
            mesh.TriangleIndices.Add(i + 1 + j * (segments2 + 1))
            mesh.TriangleIndices.Add(i + 1 + (j + 1) * (segments2 + 1))

            mesh.TriangleIndices.Add(i + 1 + (j + 1) * (segments2 + 1))
            mesh.TriangleIndices.Add(i + (j + 1) * (segments2 + 1))
            mesh.TriangleIndices.Add(i + j * (segments2 + 1))

         Next

      Next

   End Sub


   '#End Region


End Class

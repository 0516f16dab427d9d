' Assembles a half ring with thickness from three separately built parts: a flat half ring at the
' origin, a second one offset by Tiefe along Y, and a HalbkreisKante built from RadiusAus and
' Tiefe. Each part builds its own Model through its KonfiguriereForm before that Model is passed
' to MyBase.Add, so the container only gathers finished models. Every part gets the same segment
' counts, which keeps their rims subdivided alike.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Public Class HalbRingMitTiefe
    Inherits ContainerForWpf3DGrafik

#Region "Properties"
    Private _radiusIn As Double

    Public Property RadiusIn() As Double
        Get
            Return _radiusIn
        End Get
        Set(value As Double)
            _radiusIn = value
        End Set
    End Property

    Private _radiusAus As Double

    Public Property RadiusAus() As Double
        Get
            Return _radiusAus
        End Get
        Set(value As Double)
            _radiusAus = value
        End Set
    End Property

    Private _tiefe As Double

    Public Property Tiefe() As Double
        Get
            Return _tiefe
        End Get
        Set(value As Double)
            _tiefe = value
        End Set
    End Property
#End Region

#Region "Konstruktoren"
    Public Sub New(radiusIn As Double, radiusAus As Double, tiefe As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me._radiusIn = radiusIn
        Me._radiusAus = radiusAus
        Me._tiefe = tiefe
        Me._BrushAussen = GetMySolidBrush(brushColor, brushOpacity)
        Me._BrushInnen = Me._BrushAussen
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radiusIn As Double, radiusAus As Double, tiefe As Double, brushObj As Brush, mainViewport As Viewport3D)
        Me._radiusIn = radiusIn
        Me._radiusAus = radiusAus
        Me._tiefe = tiefe
        Me._BrushAussen = brushObj
        Me._BrushInnen = brushObj
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radiusIn As Double, radiusAus As Double, tiefe As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me._radiusIn = radiusIn
        Me._radiusAus = radiusAus
        Me._tiefe = tiefe
        Me._BrushAussen = brushAussen
        Me._BrushInnen = brushInnen
        Me._mainViewport = mainViewport
    End Sub
#End Region

#Region "Methoden"

    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        ' Both flat rings are always opaque silver, whatever brushes the constructor received.
        ' Only the edge piece uses BrushAussen, and BrushInnen is not read here.
        Dim oHalbRing As New HalbRing(RadiusIn, RadiusAus, Colors.Silver, 1, MainViewport)
        oHalbRing.KonfiguriereForm(segments1, segments2)
        MyBase.Add(oHalbRing.Model)

        Dim oHalbRing2 As New HalbRing(RadiusIn, RadiusAus, Colors.Silver, 1, MainViewport)
        oHalbRing2.KonfiguriereForm(segments1, segments2)
        ' Only the second ring is moved, with Tiefe as its Y offset. For example, Tiefe = 2 puts
        ' it at Y = 2, the same Tiefe the edge piece receives.
        Translate3DTransform(oHalbRing2.Model, 0, Tiefe, 0)
        MyBase.Add(oHalbRing2.Model)


        Dim oHalbkreisKante As New HalbkreisKante(RadiusAus, Tiefe, MyBase.BrushAussen, MainViewport)
        oHalbkreisKante.KonfiguriereForm(segments1, segments2)
        MyBase.Add(oHalbkreisKante.Model)
    End Sub
#End Region
End Class

' Builds composite solids around the Y axis from a side surface and Kreis discs. Each
' KonfiguriereForm creates the side surface and the discs with the outer brush, configures every
' part with the same segment counts, and adds each part's model to the container. KegelY closes
' its surface with one disc at y = 0. KegelstumpfY uses one disc per radius and shifts the RadiusD
' disc up by Height.
Imports Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

''' <summary>
''' A cone made of a KegelRohrY surface and one base disc. Radius and height are kept so that
''' KonfiguriereForm can build the parts from their current values.
''' </summary>
Public Class KegelY
    Inherits ContainerForWpf3DGrafik

    Private _radius As Double
    Private _height As Double
    ''' <summary>
    ''' The three constructor forms match the other shapes: a colour plus opacity builds one solid
    ''' brush for both sides, a single brush serves both sides, or separate outer and inner brushes
    ''' are given.
    ''' </summary>
    Public Sub New(ByVal radius As Double, ByVal height As Double, _
       ByVal brushColor As Color, ByVal brushOpacity As Double, _
       ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radius = radius
        _height = height
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    Public Sub New(ByVal radius As Double, ByVal height As Double, _
     ByVal brushObj As Brush, _
     ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radius = radius
        _height = height
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    Public Sub New(ByVal radius As Double, ByVal height As Double, _
     ByVal brushAussen As Brush, ByVal brushInnen As Brush, _
     ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radius = radius
        _height = height
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub
    ''' <summary>
    ''' Only BrushAussen reaches the parts, so an inner brush from the third constructor has no
    ''' effect here. The parts are built from the current property values, so changing Radius or
    ''' Height before the next call changes the shape.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim rohr As KegelRohrY = New KegelRohrY(Me.Radius, Me.Height, Me.BrushAussen, Me.MainViewport)
        rohr.KonfiguriereForm(segments1, segments2)
        ' The disc mesh lies in the y = 0 plane and is added without a transform.
        Dim kreis As Kreis = New Kreis(Radius, BrushAussen, MainViewport)
        kreis.KonfiguriereForm(segments1, segments2)

        Add(rohr.Model)
        Add(kreis.Model)
    End Sub
    Public Property Radius() As Double
        Get
            Return _radius
        End Get
        Set(ByVal value As Double)
            _radius = value
        End Set
    End Property
    Public Property Height() As Double
        Get
            Return _height
        End Get
        Set(ByVal value As Double)
            _height = value
        End Set
    End Property
End Class 'Kegel

''' <summary>
''' A frustum made of a KegelstumpfRohrY surface and two discs, one for RadiusG and one for RadiusD,
''' a distance of Height apart along Y.
''' </summary>
Public Class KegelstumpfY
    Inherits ContainerForWpf3DGrafik

    Private _radiusG As Double
    Private _radiusD As Double
    Private _height As Double
    Public Sub New(ByVal radiusG As Double, ByVal radiusD As Double, ByVal height As Double, _
           ByVal brushColor As Color, ByVal brushOpacity As Double, _
           ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radiusG = radiusG
        _radiusD = radiusD
        _height = height
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    Public Sub New(ByVal radiusG As Double, ByVal radiusD As Double, ByVal height As Double, _
             ByVal brushObj As Brush, _
             ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radiusG = radiusG
        _radiusD = radiusD
        _height = height
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    Public Sub New(ByVal radiusG As Double, ByVal radiusD As Double, ByVal height As Double, _
             ByVal brushAussen As Brush, ByVal brushInnen As Brush, _
             ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radiusG = radiusG
        _radiusD = radiusD
        _height = height
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub
    ''' <summary>
    ''' As in KegelY, only BrushAussen is used for the surface and both discs. The discs get the
    ''' same segment counts as the surface, although Kreis uses only segments2.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim rohr As KegelstumpfRohrY = New KegelstumpfRohrY(Me.RadiusG, Me.RadiusD, Me.Height, Me.BrushAussen, Me.MainViewport)
        rohr.KonfiguriereForm(segments1, segments2)
        Dim kreisG As Kreis = New Kreis(Me.RadiusG, Me.BrushAussen, Me.MainViewport)
        kreisG.KonfiguriereForm(segments1, segments2)
        Dim kreisD As Kreis = New Kreis(Me.RadiusD, Me.BrushAussen, Me.MainViewport)
        kreisD.KonfiguriereForm(segments1, segments2)

        Add(rohr.Model)
        Add(kreisG.Model)
        ' Kreis meshes lie in y = 0, so the RadiusD disc is shifted by Height along Y while the
        ' RadiusG disc stays at y = 0. For example, Height 3 puts the RadiusD disc at y = 3.
        Translate3DTransform(kreisD.Model, 0, Height, 0)
        Add(kreisD.Model)
    End Sub

    Public Property RadiusG() As Double
        Get
            Return _radiusG
        End Get
        Set(ByVal value As Double)
            _radiusG = value
        End Set
    End Property
    Public Property RadiusD() As Double
        Get
            Return _radiusD
        End Get
        Set(ByVal value As Double)
            _radiusD = value
        End Set
    End Property
    Public Property Height() As Double
        Get
            Return _height
        End Get
        Set(ByVal value As Double)
            _height = value
        End Set
    End Property
End Class 'KegelstumpfY

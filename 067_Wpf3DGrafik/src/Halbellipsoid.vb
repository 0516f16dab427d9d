' Produces a half ellipsoid by building a Halbkugel of radius 1 and configuring it with the
' caller's segment counts. Its model is then scaled by RadiusX, RadiusY and RadiusZ along x, y and
' z and added to this container.
#Region "Imports"

Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports Wpf3DGrafik.Oberklasse3DGrafik
Imports Wpf3DGrafik.Grafik3DStructurenInterface

#End Region 'Imports

#Region "Class <Halbellipsoid>"
Public Class Halbellipsoid
    Inherits ContainerForWpf3DGrafik

#Region "Member instVars"

    Private _radiusX As Double
    Private _radiusY As Double
    Private _radiusZ As Double

#End Region

#Region "Member Accessory"
    ''' <summary>
    ''' Changing a radius afterwards does not rescale a model already added; it only affects the
    ''' next KonfiguriereForm.
    ''' </summary>
    Property RadiusX() As Double
        Get
            Return Me._radiusX
        End Get
        Set(value As Double)
            Me._radiusX = value
        End Set
    End Property

    Property RadiusY() As Double
        Get
            Return Me._radiusY
        End Get
        Set(value As Double)
            Me._radiusY = value
        End Set
    End Property

    Property RadiusZ() As Double
        Get
            Return Me._radiusZ
        End Get
        Set(value As Double)
            Me._radiusZ = value
        End Set
    End Property

#End Region

#Region "Member Constructors"


    ''' <summary>
    ''' Color and opacity are combined into one brush that serves as both outer and inner brush.
    ''' </summary>
    Sub New(ByVal radiusX As Double, ByVal radiusY As Double, ByVal radiusZ As Double,
            ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)

        'Radien
        _radiusX = radiusX
        _radiusY = radiusY
        ' _radiusz is the same field as _radiusZ, because Visual Basic identifiers are
        ' case-insensitive.
        _radiusz = radiusZ

        'Color-Brush
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        'Viewport
        _mainViewport = mainViewport

    End Sub

    Sub New(ByVal radiusX As Double, ByVal radiusY As Double, ByVal radiusZ As Double,
            ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)

        'Radien
        _radiusX = radiusX
        _radiusY = radiusY
        _radiusz = radiusZ

        'Color-Brush
        _brushAussen = brushObj
        _brushInnen = brushObj

        'Viewport
        _mainViewport = mainViewport

    End Sub

    Sub New(ByVal radiusX As Double, ByVal radiusY As Double, ByVal radiusZ As Double,
            ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)

        'Radien
        _radiusX = radiusX
        _radiusY = radiusY
        _radiusz = radiusZ

        'Color-Brush
        _brushAussen = brushAussen
        _brushInnen = brushInnen

        'Viewport
        _mainViewport = mainViewport

    End Sub


#End Region

#Region "Methods"
#End Region

#Region "Overridden Methods"

    ''' <summary>
    ''' Starting from radius 1 makes each scale factor equal the final semi-axis: with radii 2, 2,
    ''' 5, a unit point (0, 0, 1) ends at (0, 0, 5). Only BrushAussen reaches the Halbkugel, and
    ''' each call adds one more scaled model.
    ''' </summary>
    Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)

        'Eine halbe Kugel erzeugen:
        Dim kugel As New Halbkugel(1, BrushAussen, MainViewport)
        kugel.KonfiguriereForm(segments1, segments2)
        Scale3DTransform(kugel.Model, RadiusX, RadiusY, RadiusZ)
        Me.Add(kugel.Model)

    End Sub
#End Region
End Class

#End Region '<Halbellipsoid>

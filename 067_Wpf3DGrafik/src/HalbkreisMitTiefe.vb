' Assembles a half disc with thickness as a container of three models: a Halbkreis at the origin,
' a second Halbkreis offset by Tiefe along Y, and a HalbkreisKante built from Radius and Tiefe.
' Each part is configured with the same segment counts before its Model goes to MyBase.Add. All
' three parts use BrushAussen; BrushInnen is set by the constructors but not read by
' KonfiguriereForm.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Public Class HalbkreisMitTiefe
    Inherits ContainerForWpf3DGrafik

#Region "Properties"
    Private _radius As Double

    Public Property Radius() As Double
        Get
            Return _radius
        End Get
        Set(value As Double)
            _radius = value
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
    Public Sub New(radius As Double, tiefe As Double, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me._radius = radius
        Me._tiefe = tiefe
        Me._BrushAussen = GetMySolidBrush(brushColor, brushOpacity)
        Me._BrushInnen = Me._BrushAussen
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, tiefe As Double, brushObj As Brush, mainViewport As Viewport3D)
        Me._radius = radius
        Me._tiefe = tiefe
        Me._BrushAussen = brushObj
        Me._BrushInnen = brushObj
        Me._mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, tiefe As Double, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        Me._radius = radius
        Me._tiefe = tiefe
        Me._BrushAussen = brushAussen
        Me._BrushInnen = brushInnen
        Me._mainViewport = mainViewport
    End Sub
#End Region

#Region "Methoden"

    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        Dim oHalbkreis As New Halbkreis(Radius, MyBase.BrushAussen, MainViewport)
        oHalbkreis.KonfiguriereForm(segments1, segments2)
        MyBase.Add(oHalbkreis.Model)

        Dim oHalbkreis2 As New Halbkreis(Radius, MyBase.BrushAussen, MainViewport)
        oHalbkreis2.KonfiguriereForm(segments1, segments2)
        ' Only this copy is moved, so the two faces lie Tiefe apart, at Y = 0 and Y = 3 for Tiefe
        ' = 3.
        Translate3DTransform(oHalbkreis2.Model, 0, Tiefe, 0)
        MyBase.Add(oHalbkreis2.Model)


        Dim oHalbkreisKante As New HalbkreisKante(Radius, Tiefe, MyBase.BrushAussen, MainViewport)
        oHalbkreisKante.KonfiguriereForm(segments1, segments2)
        MyBase.Add(oHalbkreisKante.Model)
    End Sub
#End Region
End Class

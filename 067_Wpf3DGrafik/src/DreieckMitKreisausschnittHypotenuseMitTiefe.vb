' Assembles a piece of depth Tiefe from three separate models. Two are the flat corner shape with
' the quarter-circle cut: one at y = 0 and a copy offset by Tiefe along y. The third is a
' ViertelKreisKante built with the same Radius and Tiefe. Each part is created, configured with
' the same segment counts, and its Model is handed to Add of this container. Radius and Tiefe must
' therefore be set before KonfiguriereForm, and later changes do not alter parts already added.
#Region "Imports"

Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports Wpf3DGrafik.Grafik3DStructurenInterface

#End Region 'Imports

#Region "Class <DreieckMitKreisausschnittHypotenuseMitTiefe>"

Public Class DreieckMitKreisausschnittHypotenuseMitTiefe
    Inherits ContainerForWpf3DGrafik

#Region "Member instVars"

    Private _radius As Double
    Private _Tiefe As Double

#End Region

#Region "Member Accessory"

    Property Radius() As Double
        Get
            Return Me._radius
        End Get
        Set(value As Double)
            Me._radius = value
        End Set
    End Property
    Property Tiefe() As Double
        Get
            Return Me._Tiefe
        End Get
        Set(value As Double)
            Me._Tiefe = value
        End Set
    End Property


#End Region

#Region "Member Constructors"


    ''' <summary>
    ''' Of the brushes set by any constructor, KonfiguriereForm passes only BrushAussen on, and only
    ''' to the ViertelKreisKante part.
    ''' </summary>
    Sub New(ByVal radius As Double, ByVal tiefe As Double,
            ByVal brushColor As Color, ByVal brushOpacity As Double, ByVal mainViewport As Viewport3D)

        'Radien
        _radius = radius
        _Tiefe = tiefe

        'Color-Brush
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        'Viewport
        _mainViewport = mainViewport


    End Sub

    Sub New(ByVal radius As Double, ByVal tiefe As Double,
            ByVal brushObj As Brush, ByVal mainViewport As Viewport3D)

        _radius = radius
        _Tiefe = tiefe
        'Color-Brush
        _brushAussen = brushObj
        _brushInnen = brushObj

        'Viewport
        _mainViewport = mainViewport


    End Sub

    Sub New(ByVal radius As Double, ByVal tiefe As Double,
            ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByVal mainViewport As Viewport3D)

        _radius = radius
        _Tiefe = tiefe

        'Color-Brush
        _brushAussen = brushAussen
        _brushInnen = brushInnen

        'Viewport
        _mainViewport = mainViewport

    End Sub

#End Region 'Constructors

#Region "Methods"

#End Region

#Region "Overridden Methods"

    ''' <summary>
    ''' Both caps are always drawn in opaque Colors.Silver, whatever brushes this object holds. The
    ''' second cap is a separate, identically configured object offset by (0, Tiefe, 0) before it is
    ''' added, so with Tiefe = 2 it lies in the plane y = 2. Each call creates three new parts and
    ''' passes them to Add.
    ''' </summary>
    Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        ' Reused for both caps: the first cap's Model is handed to Add before the variable is
        ' overwritten, so overwriting it loses nothing.
        Dim myDreieckMitKreisausschnittHypotenuse As DreieckMitKreisausschnittHypotenuse
        Dim myViertelKreisKante As ViertelKreisKante

        'Neue Form erzeugen
        myDreieckMitKreisausschnittHypotenuse = New DreieckMitKreisausschnittHypotenuse(Radius, Colors.Silver, 1.0, Me.MainViewport)
        'das Form konfigurieren und Koordinatenpunkte berechnen lassen
        myDreieckMitKreisausschnittHypotenuse.KonfiguriereForm(segments1, segments2)

        'und dann dem Viewport als 3D-Model hinzufügen:
        Me.Add(myDreieckMitKreisausschnittHypotenuse.Model)

        'Neue Form erzeugen
        myDreieckMitKreisausschnittHypotenuse = New DreieckMitKreisausschnittHypotenuse(Radius, Colors.Silver, 1.0, Me.MainViewport)
        'das Form konfigurieren und Koordinatenpunkte berechnen lassen
        myDreieckMitKreisausschnittHypotenuse.KonfiguriereForm(segments1, segments2)

        'jetzt Backside mit grau erstellen

        'translate
        Translate3DTransform(myDreieckMitKreisausschnittHypotenuse.Model, 0, Tiefe, 0)

        'und dann dem Viewport als 3D-Model hinzufügen:
        Me.Add(myDreieckMitKreisausschnittHypotenuse.Model)

        'Neue Form erzeugen
        myViertelKreisKante = New ViertelKreisKante(Radius, Tiefe, Me.BrushAussen, Me.MainViewport)
        'das Form konfigurieren und Koordinatenpunkte berechnen lassen
        myViertelKreisKante.KonfiguriereForm(segments1, segments2)

        'und dann dem Viewport als 3D-Model hinzufügen:
        Me.Add(myViertelKreisKante.Model)

    End Sub

#End Region


End Class
#End Region 'Class <DreieckMitKreisausschnittHypotenuse>

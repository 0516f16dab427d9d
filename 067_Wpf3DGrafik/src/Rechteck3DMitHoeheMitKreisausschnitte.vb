' Builds open rectangular boxes from flat WPF 3D pieces: a Laenge by Breite base in the XY plane,
' which may have circular cutouts, and four plain walls of height Hoehe standing on its edges.
' Both classes only store their measures and brushes when constructed. Geometry is created when
' KonfiguriereForm is called, which builds each piece, configures it and adds its model to the
' container. RechteckMitHoeheMitKreisAusschnitteKantenObenXY leaves the base at z = 0 so the walls
' rise from it, while RechteckMitHoeheMitKreisAusschnitteKantenUntenXY moves the base to z = Hoehe
' so the walls hang below it.
Option Strict On
Option Explicit On

Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass


''' <summary>
''' Box whose base stays at z = 0 with the walls rising to z = Hoehe, so the side at z = Hoehe is
''' left open.
''' </summary>
Public Class RechteckMitHoeheMitKreisAusschnitteKantenObenXY
    Inherits ContainerForWpf3DGrafik

#Region " Klassen-Variablen "

    Private _laenge As Double
    Private _breite As Double
    ''' <summary>
    ''' Passed unchanged to the base; null or an empty array gives a base without holes, and the
    ''' walls are never cut.
    ''' </summary>
    Private _kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt()
    Private _hoehe As Double

#End Region

#Region " Properties "

    ''' <summary>
    ''' Extent along x for base and walls; KonfiguriereForm reads it at call time, so a change shows
    ''' only after configuring again.
    ''' </summary>
    Public Property Laenge As Double
        Get
            Return _laenge
        End Get
        Set(ByVal value As Double)
            _laenge = value
        End Set
    End Property

    ''' <summary>
    ''' Extent along y for base and walls, read the same way as Laenge.
    ''' </summary>
    Public Property Breite As Double
        Get
            Return _breite
        End Get
        Set(ByVal value As Double)
            _breite = value
        End Set
    End Property

    Public Property Kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt()
        Get
            Return _kreisausschnitte
        End Get
        Set(ByVal value As Grafik3DStructurenInterface.Kreisausschnitt())
            _kreisausschnitte = value
        End Set
    End Property

    ''' <summary>
    ''' Wall height along z; the base itself has no thickness.
    ''' </summary>
    Public Property Hoehe As Double
        Get
            Return _hoehe
        End Get
        Set(ByVal value As Double)
            _hoehe = value
        End Set
    End Property

#End Region

#Region " Konstruktoren und Destruktoren "

    ''' <summary>
    ''' One solid brush is made from colour and opacity, and that single instance serves as both
    ''' outside and inside brush.
    ''' </summary>
    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal hoehe As Double, _
           ByVal kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt(), _
           ByVal brushColor As Color, _
           ByVal brushOpacity As Double, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _hoehe = hoehe
        _kreisausschnitte = kreisausschnitte
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' The given brush is used for both sides of every piece.
    ''' </summary>
    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal hoehe As Double, _
           ByVal kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt(), _
           ByVal brushObj As Brush, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _hoehe = hoehe
        _kreisausschnitte = kreisausschnitte
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' BrushAussen ends up on the outer faces of base and walls and BrushInnen on the inner faces,
    ''' through the brush order chosen in KonfiguriereForm.
    ''' </summary>
    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal hoehe As Double, _
           ByVal kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt(), _
           ByVal brushAussen As Brush, _
           ByVal brushInnen As Brush, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _hoehe = hoehe
        _kreisausschnitte = kreisausschnitte
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub

#End Region

#Region " Public Methoden "

    ''' <summary>
    ''' Only the base receives segments1, segments2 and the cutouts; each wall is a full quad
    ''' configured with zero segments. The pieces are built in the order base, y = 0, x = 0, x =
    ''' Laenge, y = Breite.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm( _
           ByVal segments1 As Integer, _
           ByVal segments2 As Integer)

        Dim V1 As Viereck
        Dim V2 As Viereck
        Dim V3 As Viereck
        Dim V4 As Viereck
        Dim Rechteck As RechteckMitKreisAusschnitteXY
        Dim point1 As Point3D
        Dim point2 As Point3D
        Dim point3 As Point3D
        Dim point4 As Point3D

        ' The base's front side faces -z, out of the box, so it gets BrushAussen and its back BrushInnen.
        Rechteck = New RechteckMitKreisAusschnitteXY(Laenge, Breite, Kreisausschnitte, BrushAussen, BrushInnen, MainViewport)
        ' The base has to be configured before its Model is added, because KonfiguriereForm is
        ' what fills that model with mesh and brushes.
        Rechteck.KonfiguriereForm(segments1, segments2)
        Add(Rechteck.Model)

        ' This wall lies in the plane y = 0 and spans x from 0 to Laenge and z from 0 to Hoehe.
        ' Viereck gives its first brush to the front side. That side faces into the box for every
        ' wall but the one at x = 0, so the order of the brushes keeps BrushAussen outside.
        point1 = New Point3D(0, 0, 0)
        point2 = New Point3D(0, 0, Hoehe)
        point3 = New Point3D(Laenge, 0, Hoehe)
        point4 = New Point3D(Laenge, 0, 0)
        V1 = New Viereck(point1, point2, point3, point4, BrushInnen, BrushAussen, MainViewport)
        V1.KonfiguriereForm(0, 0)
        Add(V1.Model)

        ' Wall in the plane x = 0, spanning y from 0 to Breite and z from 0 to Hoehe.
        point1 = New Point3D(0, 0, 0)
        point2 = New Point3D(0, 0, Hoehe)
        point3 = New Point3D(0, Breite, Hoehe)
        point4 = New Point3D(0, Breite, 0)
        V2 = New Viereck(point1, point2, point3, point4, BrushAussen, BrushInnen, MainViewport)
        V2.KonfiguriereForm(0, 0)
        Add(V2.Model)

        ' Wall in the plane x = Laenge; its corners follow the same pattern as the x = 0 wall, so
        ' its front side also points to -x, which here is into the box.
        point1 = New Point3D(Laenge, 0, 0)
        point2 = New Point3D(Laenge, 0, Hoehe)
        point3 = New Point3D(Laenge, Breite, Hoehe)
        point4 = New Point3D(Laenge, Breite, 0)
        V3 = New Viereck(point1, point2, point3, point4, BrushInnen, BrushAussen, MainViewport)
        V3.KonfiguriereForm(0, 0)
        Add(V3.Model)

        ' Wall in the plane y = Breite; its corners run in the opposite turning order to the y = 0
        ' wall, which points its front side to -y, back into the box, so the same brush order
        ' applies.
        point1 = New Point3D(0, Breite, 0)
        point2 = New Point3D(Laenge, Breite, 0)
        point3 = New Point3D(Laenge, Breite, Hoehe)
        point4 = New Point3D(0, Breite, Hoehe)
        V4 = New Viereck(point1, point2, point3, point4, BrushInnen, BrushAussen, MainViewport)
        V4.KonfiguriereForm(0, 0)
        Add(V4.Model)


    End Sub

#End Region

End Class

''' <summary>
''' Box whose base is moved up to z = Hoehe, so the walls hang from it down to z = 0 and the side at
''' z = 0 is left open.
''' </summary>
Public Class RechteckMitHoeheMitKreisAusschnitteKantenUntenXY
    Inherits ContainerForWpf3DGrafik

#Region " Klassen-Variablen "

    Private _laenge As Double
    Private _breite As Double
    ''' <summary>
    ''' Cutout centres are tested in the base's own plane z = 0, before the base is moved up.
    ''' </summary>
    Private _kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt()
    Private _hoehe As Double

#End Region

#Region " Properties "

    Public Property Laenge As Double
        Get
            Return _laenge
        End Get
        Set(ByVal value As Double)
            _laenge = value
        End Set
    End Property

    Public Property Breite As Double
        Get
            Return _breite
        End Get
        Set(ByVal value As Double)
            _breite = value
        End Set
    End Property

    Public Property Kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt()
        Get
            Return _kreisausschnitte
        End Get
        Set(ByVal value As Grafik3DStructurenInterface.Kreisausschnitt())
            _kreisausschnitte = value
        End Set
    End Property

    ''' <summary>
    ''' Wall height, and also the distance along z by which the base is moved.
    ''' </summary>
    Public Property Hoehe As Double
        Get
            Return _hoehe
        End Get
        Set(ByVal value As Double)
            _hoehe = value
        End Set
    End Property

#End Region

#Region " Konstruktoren und Destruktoren "

    ''' <summary>
    ''' One solid brush from colour and opacity, shared by outside and inside.
    ''' </summary>
    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal hoehe As Double, _
           ByVal kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt(), _
           ByVal brushColor As Color, _
           ByVal brushOpacity As Double, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _hoehe = hoehe
        _kreisausschnitte = kreisausschnitte
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' The given brush serves both sides of every piece.
    ''' </summary>
    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal hoehe As Double, _
           ByVal kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt(), _
           ByVal brushObj As Brush, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _hoehe = hoehe
        _kreisausschnitte = kreisausschnitte
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Separate outside and inside brushes; KonfiguriereForm swaps the base's brush order relative
    ''' to RechteckMitHoeheMitKreisAusschnitteKantenObenXY.
    ''' </summary>
    Public Sub New( _
           ByVal laenge As Double, _
           ByVal breite As Double, _
           ByVal hoehe As Double, _
           ByVal kreisausschnitte As Grafik3DStructurenInterface.Kreisausschnitt(), _
           ByVal brushAussen As Brush, _
           ByVal brushInnen As Brush, _
           ByVal mainViewport As Viewport3D)

        _laenge = laenge
        _breite = breite
        _hoehe = hoehe
        _kreisausschnitte = kreisausschnitte
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub

#End Region

#Region " Public Methoden "

    ''' <summary>
    ''' The walls match RechteckMitHoeheMitKreisAusschnitteKantenObenXY exactly; only the base's
    ''' brush order and its position along z differ.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm( _
           ByVal segments1 As Integer, _
           ByVal segments2 As Integer)

        Dim V1 As Viereck
        Dim V2 As Viereck
        Dim V3 As Viereck
        Dim V4 As Viereck
        Dim Rechteck As RechteckMitKreisAusschnitteXY
        Dim point1 As Point3D
        Dim point2 As Point3D
        Dim point3 As Point3D
        Dim point4 As Point3D
        Dim Rechteck_model As Model3D

        ' The base's front side faces -z, into the box below it, so it gets BrushInnen and its back BrushAussen.
        Rechteck = New RechteckMitKreisAusschnitteXY(Laenge, Breite, Kreisausschnitte, BrushInnen, BrushAussen, MainViewport)
        Rechteck.KonfiguriereForm(segments1, segments2)
        ' Rechteck_model is a reference to the same model that is added below, so the move made
        ' through it is carried by the added base.
        Rechteck_model = Rechteck.Model
        Translate3DTransform(Rechteck_model, 0, 0, Hoehe)
        Add(Rechteck.Model)

        ' This wall lies in the plane y = 0 and spans x from 0 to Laenge and z from 0 to Hoehe.
        ' Viereck gives its first brush to the front side. That side faces into the box for every
        ' wall but the one at x = 0, so the order of the brushes keeps BrushAussen outside.
        point1 = New Point3D(0, 0, 0)
        point2 = New Point3D(0, 0, Hoehe)
        point3 = New Point3D(Laenge, 0, Hoehe)
        point4 = New Point3D(Laenge, 0, 0)
        V1 = New Viereck(point1, point2, point3, point4, BrushInnen, BrushAussen, MainViewport)
        V1.KonfiguriereForm(0, 0)
        Add(V1.Model)

        ' Wall in the plane x = 0, with its front side facing out of the box.
        point1 = New Point3D(0, 0, 0)
        point2 = New Point3D(0, 0, Hoehe)
        point3 = New Point3D(0, Breite, Hoehe)
        point4 = New Point3D(0, Breite, 0)
        V2 = New Viereck(point1, point2, point3, point4, BrushAussen, BrushInnen, MainViewport)
        V2.KonfiguriereForm(0, 0)
        Add(V2.Model)

        ' Wall in the plane x = Laenge, spanning y from 0 to Breite and z from 0 to Hoehe.
        point1 = New Point3D(Laenge, 0, 0)
        point2 = New Point3D(Laenge, 0, Hoehe)
        point3 = New Point3D(Laenge, Breite, Hoehe)
        point4 = New Point3D(Laenge, Breite, 0)
        V3 = New Viereck(point1, point2, point3, point4, BrushInnen, BrushAussen, MainViewport)
        V3.KonfiguriereForm(0, 0)
        Add(V3.Model)

        ' Wall in the plane y = Breite; its reversed corner order turns its front side toward the
        ' box.
        point1 = New Point3D(0, Breite, 0)
        point2 = New Point3D(Laenge, Breite, 0)
        point3 = New Point3D(Laenge, Breite, Hoehe)
        point4 = New Point3D(0, Breite, Hoehe)
        V4 = New Viereck(point1, point2, point3, point4, BrushInnen, BrushAussen, MainViewport)
        V4.KonfiguriereForm(0, 0)
        Add(V4.Model)


    End Sub

#End Region

End Class

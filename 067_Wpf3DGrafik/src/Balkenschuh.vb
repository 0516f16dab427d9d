' Builds a composite WPF 3D model out of simpler parts: a floor slab, a front and a back side
' plate with circular cutouts and a sine-curved edge, a wing standing out from each side plate
' with its own sine edge, optional triangular prisms, and optional Sicken. The constructors only
' store dimensions, cutout arrays and brushes; all geometry is created in KonfiguriereForm, which
' must run before the model shows anything. Each part is built, configured with KonfiguriereForm,
' positioned with a transform or with corner points, and its Model is handed to the inherited Add.
' Every part is painted with BrushAussen.
Imports Wpf3DGrafik.ContainerForWpf3DGrafik
Imports Wpf3DGrafik.RechteckMitHoeheMitKreisAusschnitteKantenUntenXY
Imports Wpf3DGrafik.RechteckMitHoeheMitKreisAusschnitteKantenObenXY
Imports Wpf3DGrafik.RechteckMitKreisAusschnitteXY
Imports Wpf3DGrafik.SinusMitKante
Imports Wpf3DGrafik.SickeYZ
Imports Wpf3DGrafik.ParallelepipedWithTriangles
Imports Wpf3DGrafik.DreieckigePrisma
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports Wpf3DGrafik.Grafik3DStructurenInterface
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls

Public Class Balkenschuh
    Inherits ContainerForWpf3DGrafik

    ''' <summary>
    ''' Dimensions read by KonfiguriereForm: Boden values size the floor, Seite values the side
    ''' plates and their sine curves, Fluegel values the wings, and Tiefe is shared by all of them
    ''' as the floor's Y depth, the prisms' Z depth and the Z shift of the back plates.
    ''' </summary>
    Private _breiteBoden As Double
    Private _hoeheBoden As Double
    Private _hoeheSeite As Double
    Private _laengeSeite As Double
    Private _laengeSinusKurveSeite As Double
    Private _anzahlSinusKurveSeite As Double
    Private _hoeheSinusKurveSeite As Double
    ''' <summary>
    ''' The Seite cutout array goes to both the outer and the inner face of each side plate, so the
    ''' cutouts line up on both faces; the Dreieck arrays are only tested for Nothing, which decides
    ''' whether the triangular prisms are built.
    ''' </summary>
    Private _kreisausschnitteSeite() As Kreisausschnitt
    Private _kreisausschnitteSeiteDreieck() As Kreisausschnitt
    Private _breiteFluegel As Double
    Private _abstandSinusKurveFluegel As Double
    Private _laengeSinusKurveFluegel As Double
    Private _anzahlSinusKurveFluegel As Double
    Private _hoeheSinusKurveFluegel As Double
    Private _kreisausschnitteFluegel() As Kreisausschnitt
    Private _kreisausschnitteFluegelDreieck() As Kreisausschnitt
    ''' <summary>
    ''' Each entry is placed twice by KonfiguriereForm, once per side; Nothing means no Sicken at
    ''' all.
    ''' </summary>
    Private _sicken() As SickeStrukture
    Private _tiefe As Double

    ''' <summary>
    ''' The properties only hold values; changing one after KonfiguriereForm has run does not alter
    ''' models that were already added, only a later KonfiguriereForm call picks it up.
    ''' </summary>
    Public Property BreiteBoden As Double
        Get
            Return _breiteBoden
        End Get
        Set(value As Double)
            _breiteBoden = value
        End Set
    End Property

    Public Property HoeheBoden As Double
        Get
            Return _hoeheBoden
        End Get
        Set(value As Double)
            _hoeheBoden = value
        End Set
    End Property

    Public Property HoeheSeite As Double
        Get
            Return _hoeheSeite
        End Get
        Set(value As Double)
            _hoeheSeite = value
        End Set
    End Property

    Public Property LaengeSeite As Double
        Get
            Return _laengeSeite
        End Get
        Set(value As Double)
            _laengeSeite = value
        End Set
    End Property

    Public Property LaengeSinusKurveSeite As Double
        Get
            Return _laengeSinusKurveSeite
        End Get
        Set(value As Double)
            _laengeSinusKurveSeite = value
        End Set
    End Property

    Public Property AnzahlSinusKurveSeite As Double
        Get
            Return _anzahlSinusKurveSeite
        End Get
        Set(value As Double)
            _anzahlSinusKurveSeite = value
        End Set
    End Property

    Public Property HoeheSinusKurveSeite As Double
        Get
            Return _hoeheSinusKurveSeite
        End Get
        Set(value As Double)
            _hoeheSinusKurveSeite = value
        End Set
    End Property

    ''' <summary>
    ''' Arrays are reference types, so the getter hands out the stored array itself and changes made
    ''' to its elements are seen by the next KonfiguriereForm call.
    ''' </summary>
    Public Property KreisausschnitteSeite() As Kreisausschnitt()
        Get
            Return _kreisausschnitteSeite
        End Get
        Set(value As Kreisausschnitt())
            _kreisausschnitteSeite = value
        End Set
    End Property

    Public Property KreisausschnitteSeiteDreieck() As Kreisausschnitt()
        Get
            Return _kreisausschnitteSeiteDreieck
        End Get
        Set(value As Kreisausschnitt())
            _kreisausschnitteSeiteDreieck = value
        End Set
    End Property

    Public Property BreiteFluegel As Double
        Get
            Return _breiteFluegel
        End Get
        Set(value As Double)
            _breiteFluegel = value
        End Set
    End Property

    Public Property AbstandSinusKurveFluegel As Double
        Get
            Return _abstandSinusKurveFluegel
        End Get
        Set(value As Double)
            _abstandSinusKurveFluegel = value
        End Set
    End Property

    Public Property LaengeSinusKurveFluegel As Double
        Get
            Return _laengeSinusKurveFluegel
        End Get
        Set(value As Double)
            _laengeSinusKurveFluegel = value
        End Set
    End Property

    Public Property AnzahlSinusKurveFluegel As Double
        Get
            Return _anzahlSinusKurveFluegel
        End Get
        Set(value As Double)
            _anzahlSinusKurveFluegel = value
        End Set
    End Property

    Public Property HoeheSinusKurveFluegel As Double
        Get
            Return _hoeheSinusKurveFluegel
        End Get
        Set(value As Double)
            _hoeheSinusKurveFluegel = value
        End Set
    End Property

    Public Property KreisausschnitteFluegel() As Kreisausschnitt()
        Get
            Return _kreisausschnitteFluegel
        End Get
        Set(value As Kreisausschnitt())
            _kreisausschnitteFluegel = value
        End Set
    End Property

    Public Property KreisausschnitteFluegelDreieck() As Kreisausschnitt()
        Get
            Return _kreisausschnitteFluegelDreieck
        End Get
        Set(value As Kreisausschnitt())
            _kreisausschnitteFluegelDreieck = value
        End Set
    End Property

    Public Property Tiefe As Double
        Get
            Return _tiefe
        End Get
        Set(value As Double)
            _tiefe = value
        End Set
    End Property

    ''' <summary>
    ''' Inside KonfiguriereForm the name sicken resolves to this property, because Visual Basic
    ''' ignores case and the backing field is named _sicken.
    ''' </summary>
    Public Property sicken() As SickeStrukture()
        Get
            Return _sicken
        End Get
        Set(value As SickeStrukture())
            _sicken = value
        End Set
    End Property

    ''' <summary>
    ''' Takes a color and an opacity and turns them into one solid brush used for the outer and the
    ''' inner brush alike.
    ''' </summary>
    Public Sub New( _
    ByVal breiteBoden As Double, _
    ByVal hoeheBoden As Double, _
    ByVal hoeheSeite As Double, _
    ByVal laengeSeite As Double, _
    ByVal laengeSinusKurveSeite As Double, _
    ByVal anzahlSinusKurveSeite As Double, _
    ByVal hoeheSinusKurveSeite As Double, _
    ByVal kreisausschnitteSeite() As Kreisausschnitt, _
    ByVal kreisausschnitteSeiteDreieck() As Kreisausschnitt, _
    ByVal breiteFluegel As Double, _
    ByVal abstandSinusKurveFluegel As Double, _
    ByVal laengeSinusKurveFluegel As Double, _
    ByVal anzahlSinusKurveFluegel As Double, _
    ByVal hoeheSinusKurveFluegel As Double, _
    ByVal kreisausschnitteFluegel() As Kreisausschnitt, _
    ByVal kreisausschnitteFluegelDreieck() As Kreisausschnitt, _
    ByVal sicken() As SickeStrukture, _
    ByVal tiefe As Double, _
    ByVal brushColor As System.Windows.Media.Color, _
    ByVal brushOpacity As Double, _
    ByVal mainViewport As System.Windows.Controls.Viewport3D)

        _breiteBoden = breiteBoden
        _hoeheBoden = hoeheBoden
        _hoeheSeite = hoeheSeite
        _laengeSeite = laengeSeite
        _laengeSinusKurveSeite = laengeSinusKurveSeite
        _anzahlSinusKurveSeite = anzahlSinusKurveSeite
        _hoeheSinusKurveSeite = hoeheSinusKurveSeite
        _kreisausschnitteSeite = kreisausschnitteSeite
        _kreisausschnitteSeiteDreieck = kreisausschnitteSeiteDreieck
        _breiteFluegel = breiteFluegel
        _abstandSinusKurveFluegel = abstandSinusKurveFluegel
        _laengeSinusKurveFluegel = laengeSinusKurveFluegel
        _anzahlSinusKurveFluegel = anzahlSinusKurveFluegel
        _hoeheSinusKurveFluegel = hoeheSinusKurveFluegel
        _kreisausschnitteFluegel = kreisausschnitteFluegel
        _kreisausschnitteFluegelDreieck = kreisausschnitteFluegelDreieck
        _sicken = sicken
        _tiefe = tiefe

        ' GetMySolidBrush builds the brush once from color and opacity.
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        ' The inner brush is the same object as the outer one, not a second brush.
        _brushInnen = _brushAussen

        _mainViewport = mainViewport

    End Sub

    ''' <summary>
    ''' Same as the color overload, except that a ready-made brush is used for both the outer and
    ''' the inner brush.
    ''' </summary>
    Public Sub New( _
    ByVal breiteBoden As Double, _
    ByVal hoeheBoden As Double, _
    ByVal hoeheSeite As Double, _
    ByVal laengeSeite As Double, _
    ByVal laengeSinusKurveSeite As Double, _
    ByVal anzahlSinusKurveSeite As Double, _
    ByVal hoeheSinusKurveSeite As Double, _
    ByVal kreisausschnitteSeite() As Kreisausschnitt, _
    ByVal kreisausschnitteSeiteDreieck() As Kreisausschnitt, _
    ByVal breiteFluegel As Double, _
    ByVal abstandSinusKurveFluegel As Double, _
    ByVal laengeSinusKurveFluegel As Double, _
    ByVal anzahlSinusKurveFluegel As Double, _
    ByVal hoeheSinusKurveFluegel As Double, _
    ByVal kreisausschnitteFluegel() As Kreisausschnitt, _
    ByVal kreisausschnitteFluegelDreieck() As Kreisausschnitt, _
    ByVal sicken() As SickeStrukture, _
    ByVal tiefe As Double, _
    ByVal brushObj As System.Windows.Media.Brush, _
    ByVal mainViewport As System.Windows.Controls.Viewport3D)

        _breiteBoden = breiteBoden
        _hoeheBoden = hoeheBoden
        _hoeheSeite = hoeheSeite
        _laengeSeite = laengeSeite
        _laengeSinusKurveSeite = laengeSinusKurveSeite
        _anzahlSinusKurveSeite = anzahlSinusKurveSeite
        _hoeheSinusKurveSeite = hoeheSinusKurveSeite
        _kreisausschnitteSeite = kreisausschnitteSeite
        _kreisausschnitteSeiteDreieck = kreisausschnitteSeiteDreieck
        _breiteFluegel = breiteFluegel
        _abstandSinusKurveFluegel = abstandSinusKurveFluegel
        _laengeSinusKurveFluegel = laengeSinusKurveFluegel
        _anzahlSinusKurveFluegel = anzahlSinusKurveFluegel
        _hoeheSinusKurveFluegel = hoeheSinusKurveFluegel
        _kreisausschnitteFluegel = kreisausschnitteFluegel
        _kreisausschnitteFluegelDreieck = kreisausschnitteFluegelDreieck
        _sicken = sicken
        _tiefe = tiefe

        ' Both fields refer to the single brush that was passed in.
        _brushAussen = brushObj
        _brushInnen = brushObj

        _mainViewport = mainViewport

    End Sub

    ''' <summary>
    ''' The only overload that accepts different brushes for the outer and the inner side.
    ''' </summary>
    Public Sub New( _
    ByVal breiteBoden As Double, _
    ByVal hoeheBoden As Double, _
    ByVal hoeheSeite As Double, _
    ByVal laengeSeite As Double, _
    ByVal laengeSinusKurveSeite As Double, _
    ByVal anzahlSinusKurveSeite As Double, _
    ByVal hoeheSinusKurveSeite As Double, _
    ByVal kreisausschnitteSeite() As Kreisausschnitt, _
    ByVal kreisausschnitteSeiteDreieck() As Kreisausschnitt, _
    ByVal breiteFluegel As Double, _
    ByVal abstandSinusKurveFluegel As Double, _
    ByVal laengeSinusKurveFluegel As Double, _
    ByVal anzahlSinusKurveFluegel As Double, _
    ByVal hoeheSinusKurveFluegel As Double, _
    ByVal kreisausschnitteFluegel() As Kreisausschnitt, _
    ByVal kreisausschnitteFluegelDreieck() As Kreisausschnitt, _
    ByVal sicken() As SickeStrukture, _
    ByVal tiefe As Double, _
    ByVal brushAussen As System.Windows.Media.Brush, _
    ByVal brushInnen As System.Windows.Media.Brush, _
    ByVal mainViewport As System.Windows.Controls.Viewport3D)

        _breiteBoden = breiteBoden
        _hoeheBoden = hoeheBoden
        _hoeheSeite = hoeheSeite
        _laengeSeite = laengeSeite
        _laengeSinusKurveSeite = laengeSinusKurveSeite
        _anzahlSinusKurveSeite = anzahlSinusKurveSeite
        _hoeheSinusKurveSeite = hoeheSinusKurveSeite
        _kreisausschnitteSeite = kreisausschnitteSeite
        _kreisausschnitteSeiteDreieck = kreisausschnitteSeiteDreieck
        _breiteFluegel = breiteFluegel
        _abstandSinusKurveFluegel = abstandSinusKurveFluegel
        _laengeSinusKurveFluegel = laengeSinusKurveFluegel
        _anzahlSinusKurveFluegel = anzahlSinusKurveFluegel
        _hoeheSinusKurveFluegel = hoeheSinusKurveFluegel
        _kreisausschnitteFluegel = kreisausschnitteFluegel
        _kreisausschnitteFluegelDreieck = kreisausschnitteFluegelDreieck
        _sicken = sicken
        _tiefe = tiefe

        ' Stored separately; the geometry built in KonfiguriereForm paints every part with
        ' BrushAussen.
        _brushAussen = brushAussen
        _brushInnen = brushInnen

        _mainViewport = mainViewport

    End Sub

    ''' <summary>
    ''' Builds every part and adds its Model to this container. segments1 and segments2 are passed
    ''' on to most parts, the plates with cutouts always get 500 as their second count, the floor
    ''' gets 0 and 0, and the Sicken get segments2 for both counts. When a Dreieck array or sicken
    ''' is Nothing, the matching parts are simply left out.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)

        '******************************************************
        'Boden
        '*******************************
        Dim ppiBoden As ParallelepipedWithTriangles
        ' The eight corners span X from 0 to HoeheBoden, Z from 0 to BreiteBoden and Y from -Tiefe
        ' to 0, so the slab's top face lies in the plane Y = 0, where the side plates start; the
        ' color Chocolate and the 1 are only passed through to the part.
        ppiBoden = New ParallelepipedWithTriangles( _
        New Point3D(0, -Tiefe, 0), _
        New Point3D(HoeheBoden, -Tiefe, 0), _
        New Point3D(HoeheBoden, -Tiefe, BreiteBoden), _
        New Point3D(0, -Tiefe, BreiteBoden), _
        New Point3D(0, 0, 0), _
        New Point3D(HoeheBoden, 0, 0), _
        New Point3D(HoeheBoden, 0, BreiteBoden), _
        New Point3D(0, 0, BreiteBoden), _
        BrushAussen, _
        System.Windows.Media.Colors.Chocolate, _
        1, _
        MainViewport)

        ' As with every part here, KonfiguriereForm is called before the part's Model is read and
        ' added.
        ppiBoden.KonfiguriereForm(0, 0)

        Add(ppiBoden.Model)



        '******************************************************


        '******************************************************
        'Seiten
        '*******************************

        '*******************************
        'vorne außen
        Dim rechteckMitHoeheMitKreisAusschnitteKantenUntenXYVorneAussen As New RechteckMitHoeheMitKreisAusschnitteKantenUntenXY(HoeheSeite, LaengeSeite, Tiefe, KreisausschnitteSeite, BrushAussen, MainViewport)
        ' The front outer plate gets no transform, so it stays at the origin with Z starting at 0,
        ' on the same edge as the floor's Z = 0 face.
        rechteckMitHoeheMitKreisAusschnitteKantenUntenXYVorneAussen.KonfiguriereForm(segments1, 500)
        Add(rechteckMitHoeheMitKreisAusschnitteKantenUntenXYVorneAussen.Model)

        'vorne innen
        Dim vorneInnen As New RechteckMitKreisAusschnitteXY(HoeheSeite, LaengeSeite, KreisausschnitteSeite, BrushAussen, MainViewport)
        vorneInnen.KonfiguriereForm(segments1, 500)
        Add(vorneInnen.Model)

        '*******************************
        'vorne Kurve
        Dim rechteckMitSinusKurveVorne As New SinusMitKante(Tiefe, 2 * AnzahlSinusKurveSeite * Math.PI, BrushAussen, MainViewport)
        rechteckMitSinusKurveVorne.KonfiguriereForm(segments1, segments2)

        ' X is scaled by LaengeSinusKurveSeite / (2πn) to fit the angular span into the requested
        ' length: for n = 2 and a length of 40 the span 4π ≈ 12.57 gets the factor ≈ 3.18 and ends
        ' up 40 long. Y is scaled by half of HoeheSinusKurveSeite, so a y-extent of 2, such as a
        ' sine between -1 and 1, becomes HoeheSinusKurveSeite.
        Dim scale3dSinusMitKanteKurve As Transform3DGroup = _
        GetTransform3DGroup(GetScale3DTransform(LaengeSinusKurveSeite / (2 * AnzahlSinusKurveSeite * Math.PI), HoeheSinusKurveSeite / 2, 1))

        ' A rotation of -90° about +Z maps (x, y) to (y, -x): the curve that ran along +x now runs
        ' along -y, and its height turns into the x direction.
        Dim rotate3dSinusMitKanteKurve As Transform3D = _
        GetRotate3DTransform(New Vector3D(0, 0, 1), -90, New Point3D(0, 0, 0))

        ' The shift puts the start of the curve at the top corner of the plate, (HoeheSeite,
        ' LaengeSeite).
        Dim translate3dSinusMitKanteKurve As Transform3D = _
        GetTranslate3DTransform(HoeheSeite, LaengeSeite, 0)

        ' The group holds the scale first, then the rotation, then the shift. WPF applies a
        ' Transform3DGroup's children in sequence, so the scaling acts in the shape's own axes.
        ' With LaengeSeite 100 and a curve length of 40 the curve runs along x = HoeheSeite from y
        ' = 100 down to y = 60.
        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurve, rotate3dSinusMitKanteKurve)
        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurve, translate3dSinusMitKanteKurve)

        ' The whole group goes on the model; if the order of the steps is swapped, the curve ends
        ' up somewhere else.
        rechteckMitSinusKurveVorne.Model.Transform = scale3dSinusMitKanteKurve

        Add(rechteckMitSinusKurveVorne.Model)


        '*******************************
        'hinten außen
        Dim rechteckMitHoeheMitKreisAusschnitteKantenUntenXYHintenAussen As New RechteckMitHoeheMitKreisAusschnitteKantenUntenXY(HoeheSeite, LaengeSeite, Tiefe, KreisausschnitteSeite, BrushAussen, MainViewport)
        rechteckMitHoeheMitKreisAusschnitteKantenUntenXYHintenAussen.KonfiguriereForm(segments1, 500)
        ' Shifting by BreiteBoden - Tiefe, for example 100 - 2 = 98, makes the back plate start
        ' Tiefe short of the floor's far edge.
        Translate3DTransform(rechteckMitHoeheMitKreisAusschnitteKantenUntenXYHintenAussen.Model, 0, 0, BreiteBoden - Tiefe)
        Add(rechteckMitHoeheMitKreisAusschnitteKantenUntenXYHintenAussen.Model)

        'hinten innen
        Dim hintenInnen As New RechteckMitKreisAusschnitteXY(HoeheSeite, LaengeSeite, KreisausschnitteSeite, BrushAussen, MainViewport)
        hintenInnen.KonfiguriereForm(segments1, 500)
        ' The inner face moves by the same Z shift as the outer plate, so the two stay together.
        Translate3DTransform(hintenInnen.Model, 0, 0, BreiteBoden - Tiefe)
        Add(hintenInnen.Model)


        '*******************************
        'hinten Kurve
        Dim rechteckMitSinusKurveHinten As New SinusMitKante(Tiefe, 2 * AnzahlSinusKurveSeite * Math.PI, BrushAussen, MainViewport)
        rechteckMitSinusKurveHinten.KonfiguriereForm(segments1, segments2)

        Dim scale3dSinusMitKanteKurveHinten As Transform3DGroup = _
        GetTransform3DGroup(GetScale3DTransform(LaengeSinusKurveSeite / (2 * AnzahlSinusKurveSeite * Math.PI), HoeheSinusKurveSeite / 2, 1))

        Dim rotate3dSinusMitKanteKurveHinten As Transform3D = _
        GetRotate3DTransform(New Vector3D(0, 0, 1), -90, New Point3D(0, 0, 0))

        ' Again the corner (HoeheSeite, LaengeSeite), now at Z = BreiteBoden - Tiefe to match the
        ' back plate.
        Dim translate3dSinusMitKanteKurveHinten As Transform3D = _
        GetTranslate3DTransform(HoeheSeite, LaengeSeite, BreiteBoden - Tiefe)

        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurveHinten, rotate3dSinusMitKanteKurveHinten)
        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurveHinten, translate3dSinusMitKanteKurveHinten)

        rechteckMitSinusKurveHinten.Model.Transform = scale3dSinusMitKanteKurveHinten

        Add(rechteckMitSinusKurveHinten.Model)


        '*******************************
        'seiten dreiecke
        If IsNothing(KreisausschnitteSeiteDreieck) Or KreisausschnitteSeiteDreieck Is Nothing Then
            'vorne
            'Dreiecksprisma
            Dim dreieckigePrismaVorne As ContainerForWpf3DGrafik
            ' The triangle (HoeheSeite, 0), (HoeheBoden, 0), (HoeheSeite, LaengeSeite -
            ' LaengeSinusKurveSeite) is pushed from Z = 0 to Z = Tiefe. Its top corner lies
            ' exactly where the sine curve ends, for example at y = 60 when LaengeSeite is 100 and
            ' the curve length is 40.
            dreieckigePrismaVorne = New DreieckigePrisma( _
            New Point3D(HoeheSeite, 0, 0), _
            New Point3D(HoeheBoden, 0, 0), _
            New Point3D(HoeheSeite, LaengeSeite - LaengeSinusKurveSeite, 0), _
            New Point3D(HoeheSeite, 0, Tiefe), _
            New Point3D(HoeheBoden, 0, Tiefe), _
            New Point3D(HoeheSeite, LaengeSeite - LaengeSinusKurveSeite, Tiefe), _
            BrushAussen, _
            MainViewport)

            dreieckigePrismaVorne.KonfiguriereForm(segments1, segments2)
            Add(dreieckigePrismaVorne.Model)

            'hinten
            Dim dreieckigePrismaHinten As ContainerForWpf3DGrafik
            ' Same triangle, pushed from Z = BreiteBoden - Tiefe to Z = BreiteBoden, which is the
            ' back plate's Z range.
            dreieckigePrismaHinten = New DreieckigePrisma( _
            New Point3D(HoeheSeite, 0, BreiteBoden - Tiefe), _
            New Point3D(HoeheBoden, 0, BreiteBoden - Tiefe), _
            New Point3D(HoeheSeite, LaengeSeite - LaengeSinusKurveSeite, BreiteBoden - Tiefe), _
            New Point3D(HoeheSeite, 0, BreiteBoden), _
            New Point3D(HoeheBoden, 0, BreiteBoden), _
            New Point3D(HoeheSeite, LaengeSeite - LaengeSinusKurveSeite, BreiteBoden), _
            BrushAussen, _
            MainViewport)

            dreieckigePrismaHinten.KonfiguriereForm(segments1, segments2)
            Add(dreieckigePrismaHinten.Model)
        End If

        '******************************************************


        '******************************************************
        'Füße
        '*******************************
        'rechteck außen
        Dim rechteckMitHoeheMitKreisAusschnitteKantenUntenXYAussen As New RechteckMitHoeheMitKreisAusschnitteKantenUntenXY(BreiteFluegel, LaengeSinusKurveFluegel + AbstandSinusKurveFluegel, Tiefe, KreisausschnitteFluegel, BrushAussen, MainViewport)
        rechteckMitHoeheMitKreisAusschnitteKantenUntenXYAussen.KonfiguriereForm(segments1, 500)

        ' A +90° turn about Y maps x to -z, so the wing's width points out in -Z, away from the
        ' front plate.
        Dim vorneInnenHoehePrallel As Transform3DGroup = GetTransform3DGroup(GetRotate3DTransform(New Vector3D(0, 1, 0), 90, New Point3D(0, 0, 0)))
        ' The Y shift of LaengeSeite - LF - AF, with LF the curve length and AF the gap, makes the
        ' wing end at y = LaengeSeite: with 100, 20 and 10 it covers y from 70 to 100.
        SetTransformToTransform3DGroup(vorneInnenHoehePrallel, GetTranslate3DTransform(0, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, 0))
        rechteckMitHoeheMitKreisAusschnitteKantenUntenXYAussen.Model.Transform = vorneInnenHoehePrallel

        Add(rechteckMitHoeheMitKreisAusschnitteKantenUntenXYAussen.Model)

        '*******************************
        'vorne rechteck Kurve
        Dim rechteckMitSinusKurveVorneRechteck As New SinusMitKante(Tiefe, 2 * AnzahlSinusKurveFluegel * Math.PI, BrushAussen, MainViewport)
        rechteckMitSinusKurveVorneRechteck.KonfiguriereForm(segments1, segments2)

        ' The scaling follows the same rule as for the sides, using the wing's curve length and
        ' height.
        Dim scale3dSinusMitKanteKurveVorneRechteck As Transform3DGroup = _
        GetTransform3DGroup(GetScale3DTransform(LaengeSinusKurveFluegel / (2 * AnzahlSinusKurveFluegel * Math.PI), HoeheSinusKurveFluegel / 2, 1))

        ' The first turn makes the curve run along -y with its height along +x. The second turn,
        ' +90° about Y, then sends that height into -Z.
        Dim rotate3dSinusMitKanteKurveVorneRechteck1 As Transform3D = _
        GetRotate3DTransform(New Vector3D(0, 0, 1), -90, New Point3D(0, 0, 0))

        Dim rotate3dSinusMitKanteKurveVorneRechteck2 As Transform3D = _
        GetRotate3DTransform(New Vector3D(0, 1, 0), 90, New Point3D(0, 0, 0))

        ' The shift puts the curve at the wing's outer edge z = -BreiteFluegel, running downward
        ' from y = LaengeSeite - AF: with the numbers above it covers y from 70 to 90, leaving the
        ' last AF (90 to 100) without a curve.
        Dim translate3dSinusMitKanteKurveVorneRechteck As Transform3D = _
        GetTranslate3DTransform(0, LaengeSeite - AbstandSinusKurveFluegel, -BreiteFluegel)

        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurveVorneRechteck, rotate3dSinusMitKanteKurveVorneRechteck1)
        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurveVorneRechteck, rotate3dSinusMitKanteKurveVorneRechteck2)
        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurveVorneRechteck, translate3dSinusMitKanteKurveVorneRechteck)

        rechteckMitSinusKurveVorneRechteck.Model.Transform = scale3dSinusMitKanteKurveVorneRechteck

        Add(rechteckMitSinusKurveVorneRechteck.Model)

        'rechteck innen
        Dim rechteckMitHoeheMitKreisAusschnitteKantenObenXYInnen As New RechteckMitHoeheMitKreisAusschnitteKantenObenXY(BreiteFluegel, LaengeSinusKurveFluegel + AbstandSinusKurveFluegel, Tiefe, KreisausschnitteFluegel, BrushAussen, MainViewport)
        rechteckMitHoeheMitKreisAusschnitteKantenObenXYInnen.KonfiguriereForm(segments1, 500)

        ' A -90° turn about Y maps x to +z, so this wing's width points out in +Z, past the back
        ' plate. It also maps the shape's +z onto -x.
        Dim vorneInnenHoehePrallelInnen As Transform3DGroup = GetTransform3DGroup(GetRotate3DTransform(New Vector3D(0, 1, 0), -90, New Point3D(0, 0, 0)))
        ' The X shift of Tiefe offsets that z-to-minus-x flip, so content that spans z from 0 to
        ' Tiefe lands at x from 0 to Tiefe like the front wing. The Z shift of BreiteBoden starts
        ' the wing at the floor's far edge.
        SetTransformToTransform3DGroup(vorneInnenHoehePrallelInnen, GetTranslate3DTransform(Tiefe, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, BreiteBoden))
        rechteckMitHoeheMitKreisAusschnitteKantenObenXYInnen.Model.Transform = vorneInnenHoehePrallelInnen

        Add(rechteckMitHoeheMitKreisAusschnitteKantenObenXYInnen.Model)


        '*******************************
        'hinten rechteckige Kurve
        Dim rechteckMitSinusKurveHintenRechteck As New SinusMitKante(Tiefe, 2 * AnzahlSinusKurveFluegel * Math.PI, BrushAussen, MainViewport)
        rechteckMitSinusKurveHintenRechteck.KonfiguriereForm(segments1, segments2)

        Dim scale3dSinusMitKanteKurveHintenRechteck As Transform3DGroup = _
        GetTransform3DGroup(GetScale3DTransform(LaengeSinusKurveFluegel / (2 * AnzahlSinusKurveFluegel * Math.PI), HoeheSinusKurveFluegel / 2, 1))

        Dim rotate3dSinusMitKanteKurveHintenRechteck1 As Transform3D = _
        GetRotate3DTransform(New Vector3D(0, 0, 1), -90, New Point3D(0, 0, 0))

        Dim rotate3dSinusMitKanteKurveHintenRechteck2 As Transform3D = _
        GetRotate3DTransform(New Vector3D(0, 1, 0), -90, New Point3D(0, 0, 0))

        ' The shift puts the curve at the outer edge z = BreiteBoden + BreiteFluegel. The X offset
        ' of Tiefe matches the inner wing plate.
        Dim translate3dSinusMitKanteKurveHintenRechteck As Transform3D = _
        GetTranslate3DTransform(Tiefe, LaengeSeite - AbstandSinusKurveFluegel, BreiteFluegel + BreiteBoden)

        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurveHintenRechteck, rotate3dSinusMitKanteKurveHintenRechteck1)
        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurveHintenRechteck, rotate3dSinusMitKanteKurveHintenRechteck2)
        SetTransformToTransform3DGroup(scale3dSinusMitKanteKurveHintenRechteck, translate3dSinusMitKanteKurveHintenRechteck)

        rechteckMitSinusKurveHintenRechteck.Model.Transform = scale3dSinusMitKanteKurveHintenRechteck
        Add(rechteckMitSinusKurveHintenRechteck.Model)

        '*******************************
        'fuess dreiecke
        If IsNothing(KreisausschnitteFluegelDreieck) Or KreisausschnitteFluegelDreieck Is Nothing Then
            'vorne
            'Dreiecksprisma
            Dim dreieckigePrismaVorneFluegel As ContainerForWpf3DGrafik
            ' The triangle has its corners at the origin, at the wing's lower end on the plate,
            ' and at the wing's outer lower corner z = -BreiteFluegel. It is pushed from x = 0 to
            ' x = Tiefe and fills the area below the wing: y from 0 to 70 in the example.
            dreieckigePrismaVorneFluegel = New DreieckigePrisma( _
            New Point3D(0, 0, 0), _
            New Point3D(0, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, 0), _
            New Point3D(0, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, -BreiteFluegel), _
            New Point3D(Tiefe, 0, 0), _
            New Point3D(Tiefe, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, 0), _
            New Point3D(Tiefe, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, -BreiteFluegel), _
            BrushAussen, _
            MainViewport)

            dreieckigePrismaVorneFluegel.KonfiguriereForm(segments1, segments2)
            Add(dreieckigePrismaVorneFluegel.Model)

            'hinten
            Dim dreieckigePrismaHintenFluegel As ContainerForWpf3DGrafik
            ' Same triangle on the back side, widening from z = BreiteBoden to BreiteBoden +
            ' BreiteFluegel.
            dreieckigePrismaHintenFluegel = New DreieckigePrisma( _
            New Point3D(0, 0, BreiteBoden), _
            New Point3D(0, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, BreiteBoden), _
            New Point3D(0, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, BreiteFluegel + BreiteBoden), _
            New Point3D(Tiefe, 0, BreiteBoden), _
            New Point3D(Tiefe, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, BreiteBoden), _
            New Point3D(Tiefe, LaengeSeite - LaengeSinusKurveFluegel - AbstandSinusKurveFluegel, BreiteFluegel + BreiteBoden), _
            BrushAussen, _
            MainViewport)

            dreieckigePrismaHintenFluegel.KonfiguriereForm(segments1, segments2)
            Add(dreieckigePrismaHintenFluegel.Model)
        End If
        '******************************************************

        '******************************************************
        'Sicken Seite
        '*******************************
        If IsNothing(sicken) Or sicken Is Nothing Then

        Else
            'Sicke vorne
            Dim sickeVorne((sicken.Length - 1)) As SickeYZ
            Dim sickeVorneRotate((sicken.Length - 1)) As Transform3D
            Dim sickeVorneGroup((sicken.Length - 1)) As Transform3DGroup

            For i1 As Integer = 0 To sicken.Length - 1
                ' Each entry passes half of its breite, laenge1, laenge2 and the fixed angle 90 to
                ' SickeYZ. The segment counts are segments2 for both directions.
                sickeVorne(i1) = New SickeYZ(sicken(i1).breite / 2, sicken(i1).laenge1, sicken(i1).laenge2, 90, BrushAussen, MainViewport)
                sickeVorne(i1).KonfiguriereForm(segments2, segments2)
                ' A rotation of 90° about -Z, which is the same as -90° about +Z.
                sickeVorneRotate(i1) = GetRotate3DTransform(New Vector3D(0, 0, -1), 90, New Point3D(0, 0, 0))
                sickeVorneGroup(i1) = GetTransform3DGroup(sickeVorneRotate(i1))
                ' The entry's zentrum moves it first. The next shift adds (Tiefe, 0, BreiteBoden),
                ' so a zentrum of (0, 50, -10) ends at (Tiefe, 50, BreiteBoden - 10).
                SetTransformToTransform3DGroup(sickeVorneGroup(i1), _
                    GetTranslate3DTransform(sicken(i1).zentrum.X, sicken(i1).zentrum.Y, sicken(i1).zentrum.Z))
                ' Because shifts add up, the order of these two translations does not change where
                ' the Sicke ends up; they only have to come after the rotation.
                SetTransformToTransform3DGroup(sickeVorneGroup(i1), _
                    GetTranslate3DTransform(Tiefe, 0, BreiteBoden))

                sickeVorne(i1).Model.Transform = sickeVorneGroup(i1)
                Add(sickeVorne(i1).Model)
            Next

            'Sicke hinten
            Dim sickeHinten((sicken.Length - 1)) As SickeYZ
            Dim sickeHintenRotate1((sicken.Length - 1)) As Transform3D
            Dim sickeHintenRotate2((sicken.Length - 1)) As Transform3D
            Dim sickeHintenGroup((sicken.Length - 1)) As Transform3DGroup

            For i1 As Integer = 0 To sicken.Length - 1
                ' The second copy of every entry uses the same SickeYZ arguments as the first.
                sickeHinten(i1) = New SickeYZ(sicken(i1).breite / 2, sicken(i1).laenge1, sicken(i1).laenge2, 90, BrushAussen, MainViewport)
                sickeHinten(i1).KonfiguriereForm(segments2, segments2)
                ' Same first turn as the front copy.
                sickeHintenRotate1(i1) = GetRotate3DTransform(New Vector3D(0, 0, 1), -90, New Point3D(0, 0, 0))
                sickeHintenGroup(i1) = GetTransform3DGroup(sickeHintenRotate1(i1))
                ' The extra +90° turn about Y, applied after the Z turn, maps x to -z. That gives
                ' this copy a different orientation from the first one.
                sickeHintenRotate2(i1) = GetRotate3DTransform(New Vector3D(0, 1, 0), 90, New Point3D(0, 0, 0))
                SetTransformToTransform3DGroup(sickeHintenGroup(i1), sickeHintenRotate2(i1))
                SetTransformToTransform3DGroup(sickeHintenGroup(i1), _
                    GetTranslate3DTransform(sicken(i1).zentrum.X, sicken(i1).zentrum.Y, sicken(i1).zentrum.Z))
                ' Here the final shift is (Tiefe, 0, 0). So zentrum.Z is measured from Z = 0 for
                ' this copy, but from Z = BreiteBoden for the first one.
                SetTransformToTransform3DGroup(sickeHintenGroup(i1), _
                    GetTranslate3DTransform(Tiefe, 0, 0))

                sickeHinten(i1).Model.Transform = sickeHintenGroup(i1)
                Add(sickeHinten(i1).Model)
            Next

        End If
        '******************************************************

    End Sub

End Class

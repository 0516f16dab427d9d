' Builds a 3D screw model in three layers of containers. SchraubeY assembles the parts along +Y,
' from the tip at y = 0 up to the outer end of the head at y = Laenge: a tip cone, a core
' cylinder, up to two thread helices and a head chosen by the Kopfform string.
' SchraubeNegativeRichtungY wraps SchraubeY and shifts it down by Laenge, so the head end sits at
' the origin and the shank points to -Y. SchraubeBeliebig wraps that class, rotates it about the
' origin and then translates it to CenterSchraubenKopf. All three classes derive the same
' dimensions from their constructor arguments in identical BerechneParameter methods, and no
' geometry exists until KonfiguriereForm is called with the segment counts.
Imports System.Windows.Media.Media3D
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows.Media
Imports System.Windows.Controls
''' <summary>
''' Places a screw anywhere in the scene. It builds a SchraubeNegativeRichtungY and then turns it
''' so that RichtungsVector points from the tip to the head, and moves it so the head end sits at
''' CenterSchraubenKopf.
''' </summary>
Public Class SchraubeBeliebig
    Inherits ContainerForWpf3DGrafik

    ''' <summary>
    ''' These hold the inputs as given. The length, thread and radius fields below are derived from
    ''' them in BerechneParameter, which runs only in a constructor, so setting Laenge,
    ''' AussenDurchmesser or HatSpitze later does not update the derived values.
    ''' </summary>
    Private _kopfform As String
    Private _hatSpitze As Boolean
    Private _aussenDurchmesser As Double
    ''' <summary>
    ''' The core radius is 7/16 of the outer diameter when any thread exists. Otherwise it is half
    ''' the diameter, so a threadless shank has the full outer size.
    ''' </summary>
    Private _innenRadius As Double
    Private _ganghoehe As Double
    Private _helixBreite As Double
    Private _laenge As Double
    ''' <summary>
    ''' Stored as a negative length, or 0 without a tip. Most uses take Math.Abs of it; the tip cone
    ''' receives the raw negative value.
    ''' </summary>
    Private _spitzLaenge As Double
    Private _kopfLaenge As Double
    Private _kopfDurchmesser As Double
    ''' <summary>
    ''' The main thread starts above the tip and the second thread ends below the head. Together
    ''' they are clamped to the free shank length in BerechneParameter.
    ''' </summary>
    Private _gewindelaenge As Double
    Private _gewindelaengeKopf As Double
    Private _hat2Gewinde As Boolean
    Private _hatKeineGewinde As Boolean
    ''' <summary>
    ''' This vector points from the tip to the head. Only exact axis unit vectors get the fixed
    ''' rotations in KonfiguriereForm; every other vector takes the general rotation.
    ''' </summary>
    Private _richtungsVector As Vector3D
    ''' <summary>
    ''' The outer end of the head, which sits at the origin of the inner screw, is moved to this
    ''' point.
    ''' </summary>
    Private _centerSchraubenKopf As Point3D

    Public Property Kopfform As String
        Get
            Return _kopfform
        End Get
        Set(ByVal value As String)
            _kopfform = value
        End Set
    End Property

    Public Property HatSpitze As Boolean
        Get
            Return _hatSpitze
        End Get
        Set(ByVal value As Boolean)
            _hatSpitze = value
        End Set
    End Property

    Public Property AussenDurchmesser As Double
        Get
            Return _aussenDurchmesser
        End Get
        Set(ByVal value As Double)
            _aussenDurchmesser = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only because it follows from AussenDurchmesser and the clamped thread lengths.
    ''' </summary>
    Public ReadOnly Property InnenRadius As Double
        Get
            Return _innenRadius
        End Get
    End Property

    Public ReadOnly Property Ganghoehe As Double
        Get
            Return _ganghoehe
        End Get
    End Property

    Public ReadOnly Property HelixBreite As Double
        Get
            Return _helixBreite
        End Get
    End Property

    Public Property Laenge As Double
        Get
            Return _laenge
        End Get
        Set(ByVal value As Double)
            _laenge = value
        End Set
    End Property

    Public ReadOnly Property SpitzLaenge As Double
        Get
            Return _spitzLaenge
        End Get
    End Property

    ''' <summary>
    ''' Setting this directly skips the rule in BerechneParameter that Kopfform "0" forces the head
    ''' length to 0.
    ''' </summary>
    Public Property KopfLaenge As Double
        Get
            Return _kopfLaenge
        End Get
        Set(ByVal value As Double)
            _kopfLaenge = value
        End Set
    End Property

    Public Property KopfDurchmesser As Double
        Get
            Return _kopfDurchmesser
        End Get
        Set(ByVal value As Double)
            _kopfDurchmesser = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this directly skips the clamping and does not recompute Hat2Gewinde, HatKeineGewinde
    ''' or InnenRadius.
    ''' </summary>
    Public Property Gewindelaenge As Double
        Get
            Return _gewindelaenge
        End Get
        Set(ByVal value As Double)
            _gewindelaenge = value
        End Set
    End Property

    Public Property GewindelaengeKopf As Double
        Get
            Return _gewindelaengeKopf
        End Get
        Set(ByVal value As Double)
            _gewindelaengeKopf = value
        End Set
    End Property

    ''' <summary>
    ''' True only when both thread lengths are nonzero after clamping.
    ''' </summary>
    Public ReadOnly Property Hat2Gewinde As Boolean
        Get
            Return _hat2Gewinde
        End Get
    End Property

    ''' <summary>
    ''' True only when both thread lengths are zero after clamping. The core radius then becomes
    ''' half the outer diameter.
    ''' </summary>
    Public ReadOnly Property HatKeineGewinde As Boolean
        Get
            Return _hatKeineGewinde
        End Get
    End Property

    Public Property RichtungsVector As Vector3D
        Get
            Return _richtungsVector
        End Get
        Set(ByVal value As Vector3D)
            _richtungsVector = value
        End Set
    End Property

    Public Property CenterSchraubenKopf As Point3D
        Get
            Return _centerSchraubenKopf
        End Get
        Set(ByVal value As Point3D)
            _centerSchraubenKopf = value
        End Set
    End Property

    ''' <summary>
    ''' Colour variant: a brush is made from brushColor and brushOpacity and used for both surfaces.
    ''' The four properties read by BerechneParameter are assigned first, and kopfLaenge and the
    ''' thread lengths go only through BerechneParameter. kopfform must not be Nothing, because
    ''' Equals is called on it.
    ''' </summary>
    Sub New(ByVal kopfform As String, ByVal hatSpitze As Boolean, ByVal aussendurchmesser As Double, ByVal laenge As Double, _
            ByVal kopfLaenge As Double, kopfDurchmesser As Double, ByVal gewindelaenge As Double, ByVal gewindelaengeKopf As Double, _
            ByVal centerSchraubenKopf As Point3D, ByVal richtungsVector As Vector3D, ByVal brushColor As Color, ByVal brushOpacity As Double, _
            mainViewport As Viewport3D)
        Me.Kopfform = kopfform
        Me.HatSpitze = hatSpitze
        Me.AussenDurchmesser = aussendurchmesser
        Me.Laenge = laenge
        Me.KopfDurchmesser = kopfDurchmesser
        ' Must follow the four assignments above, since it reads Kopfform, HatSpitze,
        ' AussenDurchmesser and Laenge through the properties.
        BerechneParameter(kopfLaenge, gewindelaenge, gewindelaengeKopf)
        Me.CenterSchraubenKopf = centerSchraubenKopf
        Me.RichtungsVector = richtungsVector
        Me._brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        ' The inner surface shares the very brush object made for the outer one.
        Me._brushInnen = Me._brushAussen
        Me._mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Brush variant with the same assignment order. The one brush given serves both the outer and
    ''' inner surface.
    ''' </summary>
    Sub New(ByVal kopfform As String, ByVal hatSpitze As Boolean, ByVal aussendurchmesser As Double, ByVal laenge As Double, _
           ByVal kopfLaenge As Double, kopfDurchmesser As Double, ByVal gewindelaenge As Double, ByVal gewindelaengeKopf As Double, _
           ByVal centerSchraubenKopf As Point3D, ByVal richtungsVector As Vector3D, ByVal brushObj As Brush, _
           mainViewport As Viewport3D)
        Me.Kopfform = kopfform
        Me.HatSpitze = hatSpitze
        Me.AussenDurchmesser = aussendurchmesser
        Me.Laenge = laenge
        Me.KopfDurchmesser = kopfDurchmesser
        BerechneParameter(kopfLaenge, gewindelaenge, gewindelaengeKopf)
        Me.CenterSchraubenKopf = centerSchraubenKopf
        Me.RichtungsVector = richtungsVector
        Me._brushAussen = brushObj
        Me._brushInnen = brushObj
        Me._mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Derives all dependent dimensions. Example: AussenDurchmesser 8, HatSpitze True, Laenge 50,
    ''' kopfLaenge 5 and a Kopfform other than "0" give Ganghoehe 7, HelixBreite 1.6, SpitzLaenge -7
    ''' and a free shank of 50 - 5 - 7 = 38. Threads of 20 and 10 (sum 30 &lt; 38) are kept,
    ''' Hat2Gewinde is True and InnenRadius is 3.5. Threads of 30 and 10 (sum 40 &gt;= 38) become 38
    ''' and 0, and Hat2Gewinde is False.
    ''' </summary>
    Private Sub BerechneParameter(ByVal kopfLaenge As Double, ByVal gewindelaenge As Double, ByVal gewindelaengeKopf As Double)
        ' Kopfform "0" means no head, so the head length is forced to 0 whatever was passed. The
        ' comparison is exact and case-sensitive.
        If Me.Kopfform.Equals("0") Then
            Me._kopfLaenge = 0
        Else
            Me._kopfLaenge = kopfLaenge
        End If
        ' Pitch and thread width scale with the outer diameter, at 7/8 and 1/5 of it.
        Me._ganghoehe = Me.AussenDurchmesser * 7 / 8
        Me._helixBreite = Me.AussenDurchmesser * 0.2
        If Me.HatSpitze = True Then
            ' The tip is as long as one pitch and is stored negative. This must be set before the
            ' clamp below, which subtracts its absolute value.
            Me._spitzLaenge = -(Me.AussenDurchmesser * 7 / 8)
        Else
            Me._spitzLaenge = 0
        End If
        ' Free shank = Laenge minus head and tip. If the main thread alone, or both threads
        ' together, reach that length, the main thread fills the whole free shank and the head
        ' thread is dropped. If head and tip together are longer than Laenge, the free shank and
        ' so Gewindelaenge come out negative.
        If gewindelaenge >= Me.Laenge - Math.Abs(Me.KopfLaenge) - Math.Abs(Me.SpitzLaenge) Or _
           gewindelaenge + gewindelaengeKopf >= Me.Laenge - Math.Abs(Me.KopfLaenge) - Math.Abs(Me.SpitzLaenge) Then
            Me._gewindelaenge = Me.Laenge - Math.Abs(Me.KopfLaenge) - Math.Abs(Me.SpitzLaenge)
            Me._gewindelaengeKopf = 0
            Me._hat2Gewinde = False
        Else
            Me._gewindelaenge = gewindelaenge
            Me._gewindelaengeKopf = gewindelaengeKopf
        End If

        ' Recomputed from the final lengths, so both must be nonzero. With threads of 0 and 10,
        ' Hat2Gewinde is False and HatKeineGewinde is False. SchraubeY then builds only the main
        ' helix with length 0 and no head thread.
        If Me.GewindelaengeKopf = 0 Or Me.Gewindelaenge = 0 Then
            Me._hat2Gewinde = False
        Else
            Me._hat2Gewinde = True
        End If
        If Me.GewindelaengeKopf = 0 And Me.Gewindelaenge = 0 Then
            Me._hatKeineGewinde = True
        Else
            Me._hatKeineGewinde = False
        End If
        ' With no thread the core takes the whole outer radius (diameter 8 gives 4). With thread
        ' it takes 7/16 of the diameter (8 gives 3.5).
        If Me.HatKeineGewinde = True Then
            Me._innenRadius = Me.AussenDurchmesser * 0.5
        Else
            Me._innenRadius = Me.AussenDurchmesser * 7 / 16
        End If
    End Sub

    ''' <summary>
    ''' Builds the screw with its head end at the origin and its shank along -Y, then gives its
    ''' model one Transform3DGroup. The group holds a rotation about the origin, followed by a
    ''' translation to CenterSchraubenKopf. The rotation is added first so it pivots about the head
    ''' end; translating first would swing the head away from CenterSchraubenKopf.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim schraubeRotate3DTransform As Transform3D
        ' The derived lengths are passed down and derived again there. A clamped pair clamps to
        ' itself (38 and 0 stay 38 and 0), so the inner screw gets the same dimensions as this
        ' one. The call has ten arguments, which selects the brush constructor.
        Dim SchraubeY As New SchraubeNegativeRichtungY(Me.Kopfform, Me.HatSpitze, Me.AussenDurchmesser, _
                                                        Me.Laenge, Me.KopfLaenge, Me.KopfDurchmesser, _
                                                        Me.Gewindelaenge, Me.GewindelaengeKopf, _
                                                        Me.BrushAussen, Me.MainViewport)
        ' The inner geometry must exist before its Model is given the transform below.
        SchraubeY.KonfiguriereForm(segments1, segments2)

        ' Stays Nothing when RichtungsVector lies on an axis but its component is not exactly 1 or
        ' -1, e.g. (0, 2, 0) or (0, 0, 0). The model is then added without any transform, still at
        ' the origin and pointing to -Y.
        Dim schraubeTransform3Dgroup As Transform3DGroup = Nothing
        Dim schraubeTranslate3DTransform As Transform3D
        ' Vectors with one nonzero component, or none, fall into the three axis branches, which
        ' use fixed half or quarter turns. The final Else receives every vector with at least two
        ' nonzero components.
        If Me.RichtungsVector.X = 0 And Me.RichtungsVector.Z = 0 Then
            ' Like every branch below, the screw extends from its head against RichtungsVector.
            ' A half turn about X makes it extend toward +Y instead of -Y.
            If Me.RichtungsVector.Y = -1 Then
                Dim rotationsVector As New Vector3D(1, 0, 0)
                Dim rotationsWinkelGrad As Double = 180
                Dim rotationsCenter As New Point3D(0, 0, 0)
                schraubeRotate3DTransform = GetRotate3DTransform(rotationsVector, rotationsWinkelGrad, rotationsCenter)
                schraubeTranslate3DTransform = GetTranslate3DTransform(Me.CenterSchraubenKopf.X, Me.CenterSchraubenKopf.Y, Me.CenterSchraubenKopf.Z)
                schraubeTransform3Dgroup = GetTransform3DGroup(schraubeRotate3DTransform)
                SetTransformToTransform3DGroup(schraubeTransform3Dgroup, schraubeTranslate3DTransform)
            ElseIf Me.RichtungsVector.Y = 1 Then
                schraubeTranslate3DTransform = GetTranslate3DTransform(Me.CenterSchraubenKopf.X, Me.CenterSchraubenKopf.Y, Me.CenterSchraubenKopf.Z)
                schraubeTransform3Dgroup = GetTransform3DGroup(schraubeTranslate3DTransform)
            End If
        ElseIf Me.RichtungsVector.X = 0 And Me.RichtungsVector.Y = 0 Then
            ' A +90 degree turn about X maps -Y onto -Z. The shank then extends to -Z and the head
            ' faces +Z, as RichtungsVector asks.
            If Me.RichtungsVector.Z = 1 Then
                Dim rotationsVector As New Vector3D(1, 0, 0)
                Dim rotationsWinkelGrad As Double = 90
                Dim rotationsCenter As New Point3D(0, 0, 0)
                schraubeRotate3DTransform = GetRotate3DTransform(rotationsVector, rotationsWinkelGrad, rotationsCenter)
                schraubeTranslate3DTransform = GetTranslate3DTransform(Me.CenterSchraubenKopf.X, Me.CenterSchraubenKopf.Y, Me.CenterSchraubenKopf.Z)
                schraubeTransform3Dgroup = GetTransform3DGroup(schraubeRotate3DTransform)
                SetTransformToTransform3DGroup(schraubeTransform3Dgroup, schraubeTranslate3DTransform)
            ElseIf Me.RichtungsVector.Z = -1 Then
                Dim rotationsVector As New Vector3D(1, 0, 0)
                Dim rotationsWinkelGrad As Double = -90
                Dim rotationsCenter As New Point3D(0, 0, 0)
                schraubeRotate3DTransform = GetRotate3DTransform(rotationsVector, rotationsWinkelGrad, rotationsCenter)
                schraubeTranslate3DTransform = GetTranslate3DTransform(Me.CenterSchraubenKopf.X, Me.CenterSchraubenKopf.Y, Me.CenterSchraubenKopf.Z)
                schraubeTransform3Dgroup = GetTransform3DGroup(schraubeRotate3DTransform)
                SetTransformToTransform3DGroup(schraubeTransform3Dgroup, schraubeTranslate3DTransform)
            End If
        ElseIf Me.RichtungsVector.Z = 0 And Me.RichtungsVector.Y = 0 Then
            ' A -90 degree turn about Z maps -Y onto -X, so the shank extends to -X and the head
            ' faces +X.
            If Me.RichtungsVector.X = 1 Then
                Dim rotationsVector As New Vector3D(0, 0, 1)
                Dim rotationsWinkelGrad As Double = -90
                Dim rotationsCenter As New Point3D(0, 0, 0)
                schraubeRotate3DTransform = GetRotate3DTransform(rotationsVector, rotationsWinkelGrad, rotationsCenter)
                schraubeTranslate3DTransform = GetTranslate3DTransform(Me.CenterSchraubenKopf.X, Me.CenterSchraubenKopf.Y, Me.CenterSchraubenKopf.Z)
                schraubeTransform3Dgroup = GetTransform3DGroup(schraubeRotate3DTransform)
                SetTransformToTransform3DGroup(schraubeTransform3Dgroup, schraubeTranslate3DTransform)
            ElseIf Me.RichtungsVector.X = -1 Then
                Dim rotationsVector As New Vector3D(0, 0, 1)
                Dim rotationsWinkelGrad As Double = 90
                Dim rotationsCenter As New Point3D(0, 0, 0)
                schraubeRotate3DTransform = GetRotate3DTransform(rotationsVector, rotationsWinkelGrad, rotationsCenter)
                schraubeTranslate3DTransform = GetTranslate3DTransform(Me.CenterSchraubenKopf.X, Me.CenterSchraubenKopf.Y, Me.CenterSchraubenKopf.Z)
                schraubeTransform3Dgroup = GetTransform3DGroup(schraubeRotate3DTransform)
                SetTransformToTransform3DGroup(schraubeTransform3Dgroup, schraubeTranslate3DTransform)
            End If
        Else
            ' In the general case the rotation goes from +Y, the direction the inner screw's head
            ' already faces, to RichtungsVector. CalculateNormal of the two supplies the axis, and
            ' berechneWinkelZwischenVectorenGrad supplies the angle in degrees. Both are centred
            ' on the origin, where the head end sits.
            Dim richtungsVectorOriginal As New Vector3D(0, 1, 0)
            Dim rotationsVector As Vector3D = CalculateNormal(richtungsVectorOriginal, Me.RichtungsVector)
            Dim winkelGradZwischenRichtungsvector As Double = berechneWinkelZwischenVectorenGrad(richtungsVectorOriginal, Me.RichtungsVector)
            schraubeRotate3DTransform = GetRotate3DTransform(rotationsVector, winkelGradZwischenRichtungsvector, New Point3D(0, 0, 0))
            schraubeTranslate3DTransform = GetTranslate3DTransform(Me.CenterSchraubenKopf.X, Me.CenterSchraubenKopf.Y, Me.CenterSchraubenKopf.Z)
            schraubeTransform3Dgroup = GetTransform3DGroup(schraubeRotate3DTransform)
            SetTransformToTransform3DGroup(schraubeTransform3Dgroup, schraubeTranslate3DTransform)
        End If

        ' The transform is set on the whole inner screw model before that model is added to this
        ' container.
        SchraubeY.Model.Transform = schraubeTransform3Dgroup
        Add(SchraubeY.Model)
    End Sub
End Class

''' <summary>
''' Places SchraubeY so its head end lies at the origin and its shank runs down to y = -Laenge, the
''' pose SchraubeBeliebig's rotations assume. It keeps its own copy of the inputs and derives them
''' with the same rules.
''' </summary>
Public Class SchraubeNegativeRichtungY
    Inherits ContainerForWpf3DGrafik

    Private _kopfform As String
    Private _hatSpitze As Boolean
    Private _aussenDurchmesser As Double
    Private _innenRadius As Double
    Private _ganghoehe As Double
    Private _helixBreite As Double
    Private _laenge As Double
    Private _spitzLaenge As Double
    Private _kopfLaenge As Double
    Private _kopfDurchmesser As Double
    Private _gewindelaenge As Double
    Private _gewindelaengeKopf As Double
    Private _hat2Gewinde As Boolean
    Private _hatKeineGewinde As Boolean

    Public Property Kopfform As String
        Get
            Return _kopfform
        End Get
        Set(ByVal value As String)
            _kopfform = value
        End Set
    End Property

    Public Property HatSpitze As Boolean
        Get
            Return _hatSpitze
        End Get
        Set(ByVal value As Boolean)
            _hatSpitze = value
        End Set
    End Property

    Public Property AussenDurchmesser As Double
        Get
            Return _aussenDurchmesser
        End Get
        Set(ByVal value As Double)
            _aussenDurchmesser = value
        End Set
    End Property

    Public ReadOnly Property InnenRadius As Double
        Get
            Return _innenRadius
        End Get
    End Property

    Public ReadOnly Property Ganghoehe As Double
        Get
            Return _ganghoehe
        End Get
    End Property

    Public ReadOnly Property HelixBreite As Double
        Get
            Return _helixBreite
        End Get
    End Property

    Public Property Laenge As Double
        Get
            Return _laenge
        End Get
        Set(ByVal value As Double)
            _laenge = value
        End Set
    End Property

    Public ReadOnly Property SpitzLaenge As Double
        Get
            Return _spitzLaenge
        End Get
    End Property

    Public Property KopfLaenge As Double
        Get
            Return _kopfLaenge
        End Get
        Set(ByVal value As Double)
            _kopfLaenge = value
        End Set
    End Property

    Public Property KopfDurchmesser As Double
        Get
            Return _kopfDurchmesser
        End Get
        Set(ByVal value As Double)
            _kopfDurchmesser = value
        End Set
    End Property

    Public Property Gewindelaenge As Double
        Get
            Return _gewindelaenge
        End Get
        Set(ByVal value As Double)
            _gewindelaenge = value
        End Set
    End Property

    Public Property GewindelaengeKopf As Double
        Get
            Return _gewindelaengeKopf
        End Get
        Set(ByVal value As Double)
            _gewindelaengeKopf = value
        End Set
    End Property

    Public ReadOnly Property Hat2Gewinde As Boolean
        Get
            Return _hat2Gewinde
        End Get
    End Property

    Public ReadOnly Property HatKeineGewinde As Boolean
        Get
            Return _hatKeineGewinde
        End Get
    End Property

    ''' <summary>
    ''' Colour variant: the inputs are assigned before BerechneParameter reads them, then one brush
    ''' made from colour and opacity serves both surfaces.
    ''' </summary>
    Sub New(ByVal kopfform As String, ByVal hatSpitze As Boolean, ByVal aussendurchmesser As Double, ByVal laenge As Double, _
            ByVal kopfLaenge As Double, kopfDurchmesser As Double, ByVal gewindelaenge As Double, ByVal gewindelaengeKopf As Double, _
            ByVal brushColor As Color, ByVal brushOpacity As Double, mainViewport As Viewport3D)
        Me.Kopfform = kopfform
        Me.HatSpitze = hatSpitze
        Me.AussenDurchmesser = aussendurchmesser
        Me.Laenge = laenge
        Me.KopfDurchmesser = kopfDurchmesser
        BerechneParameter(kopfLaenge, gewindelaenge, gewindelaengeKopf)
        Me._brushAussen = GetMySolidBrush(brushColor, brushOpacity)

        Me._brushInnen = Me._brushAussen
        Me._mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Brush variant, selected by SchraubeBeliebig's ten-argument call. The given brush serves both
    ''' surfaces.
    ''' </summary>
    Sub New(ByVal kopfform As String, ByVal hatSpitze As Boolean, ByVal aussendurchmesser As Double, ByVal laenge As Double, _
            ByVal kopfLaenge As Double, kopfDurchmesser As Double, ByVal gewindelaenge As Double, ByVal gewindelaengeKopf As Double, _
            ByVal brushObj As Brush, mainViewport As Viewport3D)
        Me.Kopfform = kopfform
        Me.HatSpitze = hatSpitze
        Me.AussenDurchmesser = aussendurchmesser
        Me.Laenge = laenge
        Me.KopfDurchmesser = kopfDurchmesser
        BerechneParameter(kopfLaenge, gewindelaenge, gewindelaengeKopf)
        Me._brushAussen = brushObj
        Me._brushInnen = brushObj
        Me._mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Same derivation as SchraubeBeliebig.BerechneParameter. A change to one of the three copies
    ''' has to be made in all of them, or the wrapper and the inner screw will derive different
    ''' lengths.
    ''' </summary>
    Private Sub BerechneParameter(ByVal kopfLaenge As Double, ByVal gewindelaenge As Double, ByVal gewindelaengeKopf As Double)
        If Me.Kopfform.Equals("0") Then
            Me._kopfLaenge = 0
        Else
            Me._kopfLaenge = kopfLaenge
        End If
        Me._ganghoehe = Me.AussenDurchmesser * 7 / 8
        Me._helixBreite = Me.AussenDurchmesser * 0.2
        If Me.HatSpitze = True Then
            Me._spitzLaenge = -(Me.AussenDurchmesser * 7 / 8)
        Else
            Me._spitzLaenge = 0
        End If
        If gewindelaenge >= Me.Laenge - Math.Abs(Me.KopfLaenge) - Math.Abs(Me.SpitzLaenge) Or _
            gewindelaenge + gewindelaengeKopf >= Me.Laenge - Math.Abs(Me.KopfLaenge) - Math.Abs(Me.SpitzLaenge) Then
            Me._gewindelaenge = Me.Laenge - Math.Abs(Me.KopfLaenge) - Math.Abs(Me.SpitzLaenge)
            Me._gewindelaengeKopf = 0
            Me._hat2Gewinde = False
        Else
            Me._gewindelaenge = gewindelaenge
            Me._gewindelaengeKopf = gewindelaengeKopf
        End If
        If Me.GewindelaengeKopf = 0 Or Me.Gewindelaenge = 0 Then
            Me._hat2Gewinde = False
        Else
            Me._hat2Gewinde = True
        End If
        If Me.GewindelaengeKopf = 0 And Me.Gewindelaenge = 0 Then
            Me._hatKeineGewinde = True
        Else
            Me._hatKeineGewinde = False
        End If
        If Me.HatKeineGewinde = True Then
            Me._innenRadius = Me.AussenDurchmesser * 0.5
        Else
            Me._innenRadius = Me.AussenDurchmesser * 7 / 16
        End If
    End Sub

    ''' <summary>
    ''' Builds SchraubeY with the tip at y = 0 and the head end at y = Laenge, then shifts it by
    ''' -Laenge. With Laenge 50 the tip lands at y = -50 and the head end at 0.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim SchraubeY As New SchraubeY(Me.Kopfform, Me.HatSpitze, Me.AussenDurchmesser, Me.Laenge, _
                                                Me.KopfLaenge, Me.KopfDurchmesser, Me.Gewindelaenge, Me.GewindelaengeKopf, _
                                                Me.BrushAussen, Me.MainViewport)
        SchraubeY.KonfiguriereForm(segments1, segments2)
        SchraubeY.Model.Transform = GetTranslate3DTransform(0, -Me.Laenge, 0)

        Add(SchraubeY.Model)
    End Sub
End Class

''' <summary>
''' Assembles the screw along +Y from primitive shapes. Each part is built, translated into place
''' and added in turn, with the tip at the bottom and the head ending at y = Laenge.
''' </summary>
Public Class SchraubeY
    Inherits ContainerForWpf3DGrafik

    Private _kopfform As String
    Private _hatSpitze As Boolean
    Private _aussenDurchmesser As Double
    Private _innenRadius As Double
    Private _ganghoehe As Double
    Private _helixBreite As Double
    Private _laenge As Double
    Private _spitzLaenge As Double
    Private _kopfLaenge As Double
    Private _kopfDurchmesser As Double
    Private _gewindelaenge As Double
    Private _gewindelaengeKopf As Double
    Private _hat2Gewinde As Boolean
    Private _hatKeineGewinde As Boolean

    Public Property Kopfform As String
        Get
            Return _kopfform
        End Get
        Set(ByVal value As String)
            _kopfform = value
        End Set
    End Property

    Public Property HatSpitze As Boolean
        Get
            Return _hatSpitze
        End Get
        Set(ByVal value As Boolean)
            _hatSpitze = value
        End Set
    End Property

    Public Property AussenDurchmesser As Double
        Get
            Return _aussenDurchmesser
        End Get
        Set(ByVal value As Double)
            _aussenDurchmesser = value
        End Set
    End Property

    Public ReadOnly Property InnenRadius As Double
        Get
            Return _innenRadius
        End Get
    End Property

    Public ReadOnly Property Ganghoehe As Double
        Get
            Return _ganghoehe
        End Get
    End Property

    Public ReadOnly Property HelixBreite As Double
        Get
            Return _helixBreite
        End Get
    End Property

    Public Property Laenge As Double
        Get
            Return _laenge
        End Get
        Set(ByVal value As Double)
            _laenge = value
        End Set
    End Property

    Public ReadOnly Property SpitzLaenge As Double
        Get
            Return _spitzLaenge
        End Get
    End Property

    Public Property KopfLaenge As Double
        Get
            Return _kopfLaenge
        End Get
        Set(ByVal value As Double)
            _kopfLaenge = value
        End Set
    End Property

    Public Property KopfDurchmesser As Double
        Get
            Return _kopfDurchmesser
        End Get
        Set(ByVal value As Double)
            _kopfDurchmesser = value
        End Set
    End Property

    Public Property Gewindelaenge As Double
        Get
            Return _gewindelaenge
        End Get
        Set(ByVal value As Double)
            _gewindelaenge = value
        End Set
    End Property

    Public Property GewindelaengeKopf As Double
        Get
            Return _gewindelaengeKopf
        End Get
        Set(ByVal value As Double)
            _gewindelaengeKopf = value
        End Set
    End Property

    Public ReadOnly Property Hat2Gewinde As Boolean
        Get
            Return _hat2Gewinde
        End Get
    End Property

    Public ReadOnly Property HatKeineGewinde As Boolean
        Get
            Return _hatKeineGewinde
        End Get
    End Property

    Sub New(ByVal kopfform As String, ByVal hatSpitze As Boolean, ByVal aussendurchmesser As Double, ByVal laenge As Double, _
            ByVal kopfLaenge As Double, kopfDurchmesser As Double, ByVal gewindelaenge As Double, ByVal gewindelaengeKopf As Double, _
            ByVal brushColor As Color, ByVal brushOpacity As Double, mainViewport As Viewport3D)
        Me.Kopfform = kopfform
        Me.HatSpitze = hatSpitze
        Me.AussenDurchmesser = aussendurchmesser
        Me.Laenge = laenge
        Me.KopfDurchmesser = kopfDurchmesser
        BerechneParameter(kopfLaenge, gewindelaenge, gewindelaengeKopf)
        Me._brushAussen = GetMySolidBrush(brushColor, brushOpacity)

        Me._brushInnen = Me._brushAussen
        Me._mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Brush variant, selected by SchraubeNegativeRichtungY's ten-argument call. The one brush
    ''' serves both surfaces.
    ''' </summary>
    Sub New(ByVal kopfform As String, ByVal hatSpitze As Boolean, ByVal aussendurchmesser As Double, ByVal laenge As Double, _
            ByVal kopfLaenge As Double, kopfDurchmesser As Double, ByVal gewindelaenge As Double, ByVal gewindelaengeKopf As Double, _
            ByVal brushObj As Brush, mainViewport As Viewport3D)
        Me.Kopfform = kopfform
        Me.HatSpitze = hatSpitze
        Me.AussenDurchmesser = aussendurchmesser
        Me.Laenge = laenge
        Me.KopfDurchmesser = kopfDurchmesser
        BerechneParameter(kopfLaenge, gewindelaenge, gewindelaengeKopf)
        Me._brushAussen = brushObj
        Me._brushInnen = brushObj
        Me._mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' Third copy of the same derivation. Its results are the ones the geometry in KonfiguriereForm
    ''' is built from.
    ''' </summary>
    Private Sub BerechneParameter(ByVal kopfLaenge As Double, ByVal gewindelaenge As Double, ByVal gewindelaengeKopf As Double)
        If Me.Kopfform.Equals("0") Then
            Me._kopfLaenge = 0
        Else
            Me._kopfLaenge = kopfLaenge
        End If
        Me._ganghoehe = Me.AussenDurchmesser * 7 / 8
        Me._helixBreite = Me.AussenDurchmesser * 0.2
        If Me.HatSpitze = True Then
            Me._spitzLaenge = -(Me.AussenDurchmesser * 7 / 8)
        Else
            Me._spitzLaenge = 0
        End If
        If gewindelaenge >= Me.Laenge - Math.Abs(Me.KopfLaenge) - Math.Abs(Me.SpitzLaenge) Or _
            gewindelaenge + gewindelaengeKopf >= Me.Laenge - Math.Abs(Me.KopfLaenge) - Math.Abs(Me.SpitzLaenge) Then
            Me._gewindelaenge = Me.Laenge - Math.Abs(Me.KopfLaenge) - Math.Abs(Me.SpitzLaenge)
            Me._gewindelaengeKopf = 0
            Me._hat2Gewinde = False
        Else
            Me._gewindelaenge = gewindelaenge
            Me._gewindelaengeKopf = gewindelaengeKopf
        End If
        If Me.GewindelaengeKopf = 0 Or Me.Gewindelaenge = 0 Then
            Me._hat2Gewinde = False
        Else
            Me._hat2Gewinde = True
        End If
        If Me.GewindelaengeKopf = 0 And Me.Gewindelaenge = 0 Then
            Me._hatKeineGewinde = True
        Else
            Me._hatKeineGewinde = False
        End If
        If Me.HatKeineGewinde = True Then
            Me._innenRadius = Me.AussenDurchmesser * 0.5
        Else
            Me._innenRadius = Me.AussenDurchmesser * 7 / 16
        End If
    End Sub

    ''' <summary>
    ''' Stacks the parts bottom-up. Example with Laenge 50, KopfLaenge 5, AussenDurchmesser 8 and a
    ''' tip: the cone reaches y = 7, the core cylinder runs from 7 to 45 (length 50 - 7 - 5 = 38),
    ''' the main thread starts at 7, a head thread of 10 runs from 35 to 45 and the head runs from
    ''' 45 to 50. segments1 and segments2 go to every part except the hexagonal prism.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        ' All main parts are created up front, even those that are not drawn. Only those whose
        ' flag allows it are configured and added.
        Dim zylinder As New ZylinderY(Me.InnenRadius, Me.Laenge - Math.Abs(Me.SpitzLaenge) - Math.Abs(Me.KopfLaenge), Me.BrushAussen, Me.MainViewport)
        Dim helixGewinde As Oberklasse3DGrafik = New ZylindrischeSpirale(Me.InnenRadius, Me.Ganghoehe, Me.HelixBreite, Me.Gewindelaenge, Me.BrushAussen, Me.MainViewport)
        Dim helixGewindeKopf As Oberklasse3DGrafik = New ZylindrischeSpirale(Me.InnenRadius, Me.Ganghoehe, Me.HelixBreite, Me.GewindelaengeKopf, Me.BrushAussen, Me.MainViewport)
        Dim kegel As New KegelY(Me.InnenRadius, Me.SpitzLaenge, Me.BrushAussen, Me.MainViewport)
        Dim Kopf As ZylinderY

        Dim kegelstumpf As KegelstumpfY
        Dim prisma As SechseckigePrismaY
        Dim scheibe As ZylinderY
        Dim negativeScheibe As ZylinderY
        Dim teilModel As Model3D
        ' The cone is built with the negative SpitzLaenge as its height, then lifted by the
        ' absolute value so it meets the bottom of the core cylinder.
        If Me.HatSpitze = True Then
            kegel.KonfiguriereForm(segments1, segments2)
            teilModel = kegel.Model
            Translate3DTransform(teilModel, 0, Math.Abs(Me.SpitzLaenge), 0)
            Add(kegel.Model)
        End If
        zylinder.KonfiguriereForm(segments1, segments2)
        teilModel = zylinder.Model
        ' Without a tip the lift is 0, so the cylinder and main thread start at y = 0.
        Translate3DTransform(teilModel, 0, Math.Abs(Me.SpitzLaenge), 0)
        Add(zylinder.Model)
        ' The main thread is drawn whenever any thread length is nonzero, even if Gewindelaenge
        ' itself is 0.
        If Me.HatKeineGewinde = False Then
            helixGewinde.KonfiguriereForm(segments1, segments2)
            teilModel = helixGewinde.Model
            Translate3DTransform(teilModel, 0, Math.Abs(Me.SpitzLaenge), 0)
            Add(helixGewinde.Model)
        End If
        ' The head thread ends exactly where the head begins: Laenge - |KopfLaenge| -
        ' GewindelaengeKopf, e.g. 50 - 5 - 10 = 35, so it spans 35 to 45.
        If Me.Hat2Gewinde = True Then
            helixGewindeKopf.KonfiguriereForm(segments1, segments2)
            teilModel = helixGewindeKopf.Model
            Translate3DTransform(teilModel, 0, Me.Laenge - Math.Abs(Me.KopfLaenge) - Me.GewindelaengeKopf, 0)
            Add(helixGewindeKopf.Model)
        End If

        ' The head is chosen by exact, case-sensitive name. Every test also needs a nonzero
        ' KopfLaenge, and Kopfform "0" already forced that to 0, so a headless screw passes
        ' through all branches without adding anything.
        If Me.Kopfform.Equals("Zylinderkopf") And Not Me.KopfLaenge = 0 Then
            Kopf = New ZylinderY(Me.KopfDurchmesser * 0.5, Me.KopfLaenge, Me.BrushAussen, Me.MainViewport)
            Kopf.KonfiguriereForm(segments1, segments2)
            teilModel = Kopf.Model
            Translate3DTransform(teilModel, 0, Me.Laenge - Me.KopfLaenge, 0)
            Add(Kopf.Model)
        ElseIf Me.Kopfform.Equals("Senkkopf") And Not Me.KopfLaenge = 0 Then
            ' The countersunk head is a frustum built from radii KopfDurchmesser / 2 and
            ' InnenRadius. It gets height -KopfLaenge and is anchored at y = Laenge, the same
            ' negative-height pattern as the tip cone. The other heads start at Laenge -
            ' KopfLaenge with a positive height.
            kegelstumpf = New KegelstumpfY(Me.KopfDurchmesser * 0.5, Me.InnenRadius, -Me.KopfLaenge, Me.BrushAussen, Me.MainViewport)
            kegelstumpf.KonfiguriereForm(segments1, segments2)
            teilModel = kegelstumpf.Model
            Translate3DTransform(teilModel, 0, Me.Laenge, 0)
            Add(kegelstumpf.Model)
        ElseIf Me.Kopfform.Equals("Sechskantenkopf") And Not Me.KopfLaenge = 0 Then
            prisma = New SechseckigePrismaY(Me.KopfDurchmesser * 0.5, Me.KopfLaenge, Me.BrushAussen, Me.MainViewport)
            ' The prism's KonfiguriereForm takes no arguments, so segments1 and segments2 do not
            ' reach it.
            prisma.KonfiguriereForm()
            teilModel = prisma.Model
            Translate3DTransform(teilModel, 0, Me.Laenge - Me.KopfLaenge, 0)
            Add(prisma.Model)
        ElseIf Me.Kopfform.Equals("Scheibenkopf") And Not Me.KopfLaenge = 0 Then
            ' Built exactly like Zylinderkopf: a cylinder of the head diameter that ends at y =
            ' Laenge.
            scheibe = New ZylinderY(Me.KopfDurchmesser * 0.5, Me.KopfLaenge, Me.BrushAussen, Me.MainViewport)
            scheibe.KonfiguriereForm(segments1, segments2)
            teilModel = scheibe.Model
            Translate3DTransform(teilModel, 0, Me.Laenge - Me.KopfLaenge, 0)
            Add(scheibe.Model)
        ElseIf Not (Me.Kopfform.Equals("0") Or Me.KopfLaenge = 0) Then
            negativeScheibe = New ZylinderY(Me.KopfDurchmesser * 0.5, Me.KopfLaenge, Me.BrushAussen, Me.MainViewport)
            negativeScheibe.KonfiguriereForm(segments1, segments2)

            teilModel = negativeScheibe.Model
            Translate3DTransform(teilModel, 0, Me.Laenge - Me.KopfLaenge, 0)

            Add(negativeScheibe.Model)
        End If
    End Sub
End Class

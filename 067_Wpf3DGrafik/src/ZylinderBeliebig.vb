' Places a closed cylinder between two arbitrary points, Center1 and Center2. The class stores the
' radius and the two end points, and derives the length (Height) and the direction
' (RichtungsVector) from them. KonfiguriereForm builds an upright ZylinderY of that radius and
' length along +Y with its base on the origin, then orients the model to the direction and moves
' its base to Center1. Directions with components of exactly 0 and ±1 get a fixed turn about x or
' z. Any other direction is rotated about a normal to +Y and the direction, and the transformed
' model is added to this container.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

Public Class ZylinderBeliebig
    Inherits ContainerForWpf3DGrafik

    ' Felder
    Private _center1 As Point3D
    ''' <summary>
    ''' The two end points are the pair from which Height and RichtungsVector are derived; _center1
    ''' is also the point the base is moved to.
    ''' </summary>
    Private _center2 As Point3D
    Private _radius As Double
    ''' <summary>
    ''' Set only from the two centres and exposed read-only; it becomes the length of the upright
    ''' cylinder before that cylinder is turned.
    ''' </summary>
    Private _height As Double
    ''' <summary>
    ''' KonfiguriereForm compares its components with exactly 0, 1 and -1, so only exactly
    ''' axis-aligned values reach the fixed-rotation branches.
    ''' </summary>
    Private _richtungsVector As Vector3D

    ' Eigenschaften
    Public Property Center1 As Point3D
        Get
            Return _center1
        End Get
        Set(value As Point3D)
            _center1 = value
            ' The recomputation uses the centre already stored, so setting Center1 and then
            ' Center2 leaves both derived values matching the final pair.
            _height = berechneAbstand(_center1, _center2)
            _richtungsVector = berechneRichtungsVector(_center1, _center2)
        End Set
    End Property
    Public Property Center2 As Point3D
        Get
            Return _center2
        End Get
        Set(value As Point3D)
            _center2 = value
            _height = berechneAbstand(_center1, _center2)
            _richtungsVector = berechneRichtungsVector(_center1, _center2)
        End Set
    End Property
    Public Property Radius As Double
        Get
            Return _radius
        End Get
        Set(value As Double)
            _radius = value
        End Set
    End Property
    Public ReadOnly Property Height As Double
        Get
            Return _height
        End Get
    End Property
    Public ReadOnly Property RichtungsVector As Vector3D
        Get
            Return _richtungsVector
        End Get
    End Property

    ' Konstruktoren
    Public Sub New(radius As Double, center1 As Point3D, center2 As Point3D, brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        _radius = radius
        _center1 = center1
        _center2 = center2
        ' Height and RichtungsVector are computed in the constructors and again in the Center1
        ' and Center2 setters; KonfiguriereForm reads Center1 again for the translation.
        _height = berechneAbstand(center1, center2)
        _richtungsVector = berechneRichtungsVector(center1, center2)
        ' The colour overload creates one solid brush and uses that same instance for the outer
        ' and the inner side.
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, center1 As Point3D, center2 As Point3D, brushObj As Brush, mainViewport As Viewport3D)
        _radius = radius
        _center1 = center1
        _center2 = center2
        _height = berechneAbstand(center1, center2)
        _richtungsVector = berechneRichtungsVector(center1, center2)
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    Public Sub New(radius As Double, center1 As Point3D, center2 As Point3D, brushAussen As Brush, brushInnen As Brush, mainViewport As Viewport3D)
        _radius = radius
        _center1 = center1
        _center2 = center2
        _height = berechneAbstand(center1, center2)
        _richtungsVector = berechneRichtungsVector(center1, center2)
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub

    ' Methden
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)

        ' "Oberklasse3DGrafik" (Basisobjekt) konfigurieren
        Dim basisObjekt As New ZylinderY(Radius, Height, BrushAussen, BrushInnen, MainViewport)
        ' Builds the cylinder in its own frame, standing on the origin and reaching up to y =
        ' Height; the rest of this method only orients and moves that finished model.
        basisObjekt.KonfiguriereForm(segments1, segments2)

        ' Variablen vorbereiten
        Dim normaleVector, achsenVector As Vector3D
        Dim winkelGrad As Double
        Dim rotationTransform As Transform3D = Nothing
        Dim translationTransform As Transform3D
        Dim transformGroup As Transform3DGroup = Nothing

        ' Transformationen durchführen
        If RichtungsVector.X = 0 And RichtungsVector.Z = 0 Then
            If RichtungsVector.Y = 1 Then
                translationTransform = GetTranslate3DTransform(Center1.X, Center1.Y, Center1.Z)
                transformGroup = GetTransform3DGroup(translationTransform)
            ElseIf RichtungsVector.Y = -1 Then
                achsenVector = New Vector3D(1, 0, 0)
                ' Half a turn about x flips +Y to -Y; the rotation centre is the origin, where the
                ' base sits, so the base stays put until it is translated.
                rotationTransform = GetRotate3DTransform(achsenVector, 180, New Point3D(0, 0, 0))
                translationTransform = GetTranslate3DTransform(Center1.X, Center1.Y, Center1.Z)
                transformGroup = GetTransform3DGroup(rotationTransform)
                SetTransformToTransform3DGroup(transformGroup, translationTransform)
            End If
        ElseIf RichtungsVector.X = 0 And RichtungsVector.Y = 0 Then
            If RichtungsVector.Z = 1 Then
                achsenVector = New Vector3D(1, 0, 0)
                ' A 90° turn about x carries +Y onto +Z, e.g. the top centre (0, Height, 0) lands
                ' on (0, 0, Height); the -90° case below gives -Z.
                rotationTransform = GetRotate3DTransform(achsenVector, 90, New Point3D(0, 0, 0))
                translationTransform = GetTranslate3DTransform(Center1.X, Center1.Y, Center1.Z)
                transformGroup = GetTransform3DGroup(rotationTransform)
                SetTransformToTransform3DGroup(transformGroup, translationTransform)
            ElseIf RichtungsVector.Z = -1 Then
                achsenVector = New Vector3D(1, 0, 0)
                rotationTransform = GetRotate3DTransform(achsenVector, -90, New Point3D(0, 0, 0))
                translationTransform = GetTranslate3DTransform(Center1.X, Center1.Y, Center1.Z)
                transformGroup = GetTransform3DGroup(rotationTransform)
                SetTransformToTransform3DGroup(transformGroup, translationTransform)
            End If
        ElseIf RichtungsVector.Z = 0 And RichtungsVector.Y = 0 Then
            If RichtungsVector.X = 1 Then
                achsenVector = New Vector3D(0, 0, 1)
                ' About z the signs are reversed: -90° carries +Y onto +X, and +90° carries it
                ' onto -X.
                rotationTransform = GetRotate3DTransform(achsenVector, -90, New Point3D(0, 0, 0))
                translationTransform = GetTranslate3DTransform(Center1.X, Center1.Y, Center1.Z)
                transformGroup = GetTransform3DGroup(rotationTransform)
                SetTransformToTransform3DGroup(transformGroup, translationTransform)
            ElseIf RichtungsVector.X = -1 Then
                achsenVector = New Vector3D(0, 0, 1)
                rotationTransform = GetRotate3DTransform(achsenVector, 90, New Point3D(0, 0, 0))
                translationTransform = GetTranslate3DTransform(Center1.X, Center1.Y, Center1.Z)
                transformGroup = GetTransform3DGroup(rotationTransform)
                SetTransformToTransform3DGroup(transformGroup, translationTransform)
            End If
        Else
            achsenVector = New Vector3D(0, 1, 0)
            ' General case: the model is rotated about a normal to +Y and the direction by the
            ' angle between those two vectors; e.g. a direction of (1, 1, 0) gives 45°.
            normaleVector = CalculateNormal(achsenVector, RichtungsVector)
            achsenVector = New Vector3D(0, 1, 0)
            winkelGrad = berechneWinkelZwischenVectorenGrad(achsenVector, RichtungsVector)
            rotationTransform = GetRotate3DTransform(normaleVector, winkelGrad, New Point3D(0, 0, 0))
            translationTransform = GetTranslate3DTransform(Center1.X, Center1.Y, Center1.Z)
            ' The rotation goes into the group before the translation, so the cylinder turns about
            ' its base at the origin and then moves to Center1; in the other order it would swing
            ' around the world origin.
            transformGroup = GetTransform3DGroup(rotationTransform)
            SetTransformToTransform3DGroup(transformGroup, translationTransform)
        End If
        ' Transformationen zu Model hinzufügen
        basisObjekt.Model.Transform = transformGroup

        ' Model zur Sammlung hinzufügen
        MyBase.Add(basisObjekt.Model)

    End Sub

End Class

' Places an open cylindrical tube between two arbitrary points. The radius and both end points are
' stored, and Height and RichtungsVector are derived from the end points. KonfiguriereForm builds
' a ZylindrischeRohrY of that radius and height, upright along +Y with its base on the origin,
' then orients and moves it. Directions with components of exactly 0 and ±1 get a fixed quarter or
' half turn about x or z. Every other direction is rotated about a normal to +Y and the direction,
' and the single transformed tube model is added to this container.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

Public Class ZylindrischeRohrBeliebig
    Inherits ContainerForWpf3DGrafik

    ' Felder
    Private _center1 As Point3D
    ''' <summary>
    ''' Both end points feed Height and RichtungsVector, and _center1 is also the base point that
    ''' the tube is moved to.
    ''' </summary>
    Private _center2 As Point3D
    Private _radius As Double
    ''' <summary>
    ''' Read-only from outside: it changes only through the centres and becomes the length of the
    ''' upright tube.
    ''' </summary>
    Private _height As Double
    ''' <summary>
    ''' Compared component by component with exact 0, 1 and -1 in KonfiguriereForm, so only exactly
    ''' axis-aligned values take the fixed-rotation branches.
    ''' </summary>
    Private _richtungsVector As Vector3D

    ' Eigenschaften
    Public Property Center1 As Point3D
        Get
            Return _center1
        End Get
        Set(value As Point3D)
            _center1 = value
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
            ' Uses the _center1 already stored, so whichever centre is set last decides the final
            ' length and direction.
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
        ' Height and RichtungsVector are set here and again whenever Center1 or Center2 changes,
        ' so KonfiguriereForm always builds the tube between the current end points.
        _height = berechneAbstand(center1, center2)
        _richtungsVector = berechneRichtungsVector(center1, center2)
        ' One solid brush is built from the colour and opacity, and the same instance serves the
        ' outer and the inner side.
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
        Dim basisObjekt As New ZylindrischeRohrY(Radius, Height, BrushAussen, BrushInnen, MainViewport)
        ' The tube is built first in its own frame, spanning y = 0 to Height around the y axis;
        ' the code below only sets its transform.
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
                ' 180° about x turns +Y into -Y; the rotation centre is the origin, where the
                ' tube's base sits.
                rotationTransform = GetRotate3DTransform(achsenVector, 180, New Point3D(0, 0, 0))
                translationTransform = GetTranslate3DTransform(Center1.X, Center1.Y, Center1.Z)
                transformGroup = GetTransform3DGroup(rotationTransform)
                SetTransformToTransform3DGroup(transformGroup, translationTransform)
            End If
        ElseIf RichtungsVector.X = 0 And RichtungsVector.Y = 0 Then
            If RichtungsVector.Z = 1 Then
                achsenVector = New Vector3D(1, 0, 0)
                ' About x, +90° turns +Y into +Z and -90° turns it into -Z; e.g. the top centre
                ' (0, Height, 0) goes to (0, 0, Height) for +Z.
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
                ' About z the signs are reversed: -90° turns +Y into +X, and +90° turns it into
                ' -X.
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
            normaleVector = CalculateNormal(achsenVector, RichtungsVector)
            achsenVector = New Vector3D(0, 1, 0)
            ' The tube is rotated about the normal by the angle between +Y and the direction; e.g.
            ' a direction of (0, 1, 1) gives 45°.
            winkelGrad = berechneWinkelZwischenVectorenGrad(achsenVector, RichtungsVector)
            rotationTransform = GetRotate3DTransform(normaleVector, winkelGrad, New Point3D(0, 0, 0))
            translationTransform = GetTranslate3DTransform(Center1.X, Center1.Y, Center1.Z)
            transformGroup = GetTransform3DGroup(rotationTransform)
            ' Rotation first, then translation: the tube turns about its base at the origin, and
            ' then the base lands on Center1. In the other order the rotation would also swing the
            ' moved base around the origin.
            SetTransformToTransform3DGroup(transformGroup, translationTransform)
        End If
        ' Transformationen zu Model hinzufügen
        basisObjekt.Model.Transform = transformGroup

        ' Model zur Sammlung hinzufügen
        MyBase.Add(basisObjekt.Model)

    End Sub

End Class

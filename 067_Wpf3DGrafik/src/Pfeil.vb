' Builds a 3D arrow from a shaft and a cone-shaped tip. The shaft is a MyLine between PunktSpitze
' and PunktEnde. The tip is a KegelRohrY built from SpitzenRadius and SpitzenHoehe, then moved and
' turned so it points along RichtungsVector at PunktSpitze. KonfiguriereForm(segments1, segments2)
' passes the segment counts to both parts and adds both models to this container. The constructors
' only store data: from two points they derive Laenge and RichtungsVector, and shorter overloads
' fill in width 1, black and opacity 1.0 when not given.
Imports System.Windows
Imports System.Windows.Media.Media3D
Imports System.Windows.Media

Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass


Partial Public Class Pfeil
    Inherits ContainerForWpf3DGrafik

#Region "Constructors"


    ''' <summary>
    ''' This is the shortest form: black, fully opaque and width 1.
    ''' </summary>
    Sub New(ByVal punktSpitze As Point3D, ByVal punktEnde As Point3D,
            ByVal mainViewport As Controls.Viewport3D)
        Me.New(1, punktSpitze, punktEnde, Colors.Black, 1.0, mainViewport)
    End Sub

    Sub New(ByVal punktSpitze As Point3D, ByVal punktEnde As Point3D,
            ByVal brushColor As Color,
            ByVal mainViewport As Controls.Viewport3D)
        Me.New(1,
           punktSpitze, punktEnde,
           brushColor, 1.0,
           mainViewport)
    End Sub

    ''' <summary>
    ''' The main two-point constructor derives length and direction once. The direction is computed
    ''' with the end point first and the tip second, and the tip cone is later turned along it.
    ''' </summary>
    Sub New(ByVal breite As Integer,
            ByVal punktSpitze As Point3D, ByVal punktEnde As Point3D,
            ByVal brushColor As Color, ByVal brushOpacity As Double,
            ByVal mainViewport As Controls.Viewport3D)

        _breite = breite
        _punktSpitze = punktSpitze
        _punktEnde = punktEnde
        _laenge = berechneAbstand(punktSpitze, punktEnde)

        _richtungsVector = berechneRichtungsVector(punktEnde, punktSpitze)

        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen

        _mainViewport = mainViewport
    End Sub


    ''' <summary>
    ''' The tip-plus-direction forms forward to the overload taking width, length, direction, colour
    ''' and opacity. They use width 1, and black or opacity 1.0 where those are omitted.
    ''' </summary>
    Sub New(ByVal punktSpitze As Point3D,
            ByVal laenge As Double, ByVal richtungsVector As Vector3D,
            ByVal mainViewport As Controls.Viewport3D)
        Me.New(1,
                 punktSpitze,
                 laenge, richtungsVector,
                 Colors.Black, 1.0,
                 mainViewport)
    End Sub

    Sub New(ByVal punktSpitze As Point3D,
            ByVal laenge As Double, ByVal richtungsVector As Vector3D,
            ByVal brushColor As Color,
            ByVal mainViewport As Controls.Viewport3D)
        Me.New(1,
                 punktSpitze,
                 laenge, richtungsVector,
                 brushColor, 1.0,
                 mainViewport)
    End Sub

    Sub New(ByVal punktSpitze As Point3D,
            ByVal laenge As Double, ByVal richtungsVector As Vector3D,
            ByVal brushColor As Color, ByVal brushOpacity As Double,
            ByVal mainViewport As Controls.Viewport3D)
        Me.New(1,
                  punktSpitze,
                  laenge, richtungsVector,
                  brushColor, brushOpacity,
                  mainViewport)
    End Sub

#End Region ' Constructors

#Region "Properties"

    Private _breite As Integer
    Property Breite As Integer
        Get
            Return _breite
        End Get
        Set(ByVal value As Integer)
            _breite = value
        End Set
    End Property


    ''' <summary>
    ''' Set from the distance between the two points in the two-point constructor. The setters of
    ''' Laenge, PunktSpitze, PunktEnde and RichtungsVector only store their value, so changing one
    ''' does not update the others.
    ''' </summary>
    Private _laenge As Double
    Property Laenge As Double
        Get
            Return _laenge
        End Get
        Set(ByVal value As Double)
            _laenge = value
        End Set
    End Property


    Private _punktSpitze As Point3D
    Property PunktSpitze As Point3D
        Get
            Return _punktSpitze
        End Get
        Set(ByVal value As Point3D)
            _punktSpitze = value
        End Set
    End Property

    Private _punktEnde As Point3D
    Property PunktEnde As Point3D
        Get
            Return _punktEnde
        End Get
        Set(ByVal value As Point3D)
            _punktEnde = value
        End Set
    End Property

    Private _richtungsVector As Vector3D
    Property RichtungsVector As Vector3D
        Get
            Return _richtungsVector
        End Get
        Set(ByVal value As Vector3D)
            _richtungsVector = value
        End Set
    End Property

    ''' <summary>
    ''' These set the tip cone's size in model units. Every orientation branch also uses
    ''' SpitzenHoehe as the distance the cone is pulled back from PunktSpitze.
    ''' </summary>
    Private _spitzenRadius As Double = 0.05
    Property SpitzenRadius As Double
        Get
            Return _spitzenRadius
        End Get
        Set(ByVal value As Double)
            _spitzenRadius = value
        End Set
    End Property

    Private _spitzenHoehe As Double = 0.1
    Property SpitzenHoehe As Double
        Get
            Return _spitzenHoehe
        End Get
        Set(ByVal value As Double)
            _spitzenHoehe = value
        End Set
    End Property


#End Region ' Properties

#Region "Configuration"

    ''' <summary>
    ''' The shaft is configured and added first. The cone is then configured in its own +Y
    ''' orientation and only afterwards given the group transform, so its shape does not depend on
    ''' the direction.
    ''' </summary>
    Overrides Sub KonfiguriereForm(ByVal segments1 As Integer,
                                   ByVal segments2 As Integer)

        'Rohr darstellen
        Dim aMyRohr As New MyLine(Breite,
                        PunktSpitze, PunktEnde,
                        BrushAussen, MainViewport)
        ' The same segment counts go to both the shaft and the cone.
        aMyRohr.KonfiguriereForm(segments1, segments2)
        Add(aMyRohr.Model)


        'Spitze darstellen
        Dim aKegelRohr As New KegelRohrY(SpitzenRadius, SpitzenHoehe,
                                         BrushAussen, MainViewport)
        aKegelRohr.KonfiguriereForm(segments1, segments2)


        Dim aRotateTransform3D As Transform3D
        ' Every branch below sets it before it is assigned as the cone's transform; the zero
        ' vector takes the +Y branch.
        Dim aGroupTransform3D As Transform3DGroup = Nothing
        Dim aTranslateTransform3D As Transform3D

        Dim normalV As Vector3D
        Dim winkel As Double
        Dim aTranslateTransform3D_2 As Transform3D

        ' Axis-aligned directions are matched by exact comparison with 0, and And evaluates both
        ' sides. A direction parallel to Y gives no usable rotation axis from its normal with +Y.
        ' So it is handled here either with no turn or with a fixed 180-degree turn. A direction
        ' such as (0, 0, 3) fails this test and reaches the Z branch.
        If RichtungsVector.X = 0 And
            RichtungsVector.Z = 0 Then
            ' +Y needs no turn, so the cone's modelled axis is +Y and it is moved to the tip,
            ' shifted back by SpitzenHoehe.
            If RichtungsVector.Y >= 0 Then
                aTranslateTransform3D = GetTranslate3DTransform(
                        PunktSpitze.X, PunktSpitze.Y - SpitzenHoehe, PunktSpitze.Z)
                aGroupTransform3D = GetTransform3DGroup(aTranslateTransform3D)
            ElseIf RichtungsVector.Y < 0 Then
                ' When the direction points down, turning +Y by 180 degrees about X gives -Y. The
                ' pull-back becomes +SpitzenHoehe because the cone now faces the opposite way.
                aRotateTransform3D = GetRotate3DTransform(
                        New Vector3D(1, 0, 0),
                        180.0,
                        New Point3D(0, 0, 0))
                aTranslateTransform3D = GetTranslate3DTransform(
                        PunktSpitze.X, PunktSpitze.Y + SpitzenHoehe, PunktSpitze.Z)
                aGroupTransform3D = GetTransform3DGroup(aRotateTransform3D)
                SetTransformToTransform3DGroup(aGroupTransform3D, aTranslateTransform3D)
            End If

        ElseIf RichtungsVector.X = 0 And RichtungsVector.Y = 0 Then
            If RichtungsVector.Z > 0 Then
                ' Quarter turn about X, where the sign of the angle selects +Z or -Z. The X and Z
                ' branches shift the cone back by SpitzenHoehe along the arrow direction.
                aRotateTransform3D = GetRotate3DTransform(
                        New Vector3D(1, 0, 0),
                        90.0,
                        New Point3D(0, 0, 0))
                aTranslateTransform3D = GetTranslate3DTransform(
                        PunktSpitze.X, PunktSpitze.Y, PunktSpitze.Z - SpitzenHoehe)
                aGroupTransform3D = GetTransform3DGroup(aRotateTransform3D)
                SetTransformToTransform3DGroup(aGroupTransform3D, aTranslateTransform3D)
            ElseIf RichtungsVector.Z < 0 Then
                aRotateTransform3D = GetRotate3DTransform(
                        New Vector3D(1, 0, 0),
                        -90.0,
                        New Point3D(0, 0, 0))
                aTranslateTransform3D = GetTranslate3DTransform(
                        PunktSpitze.X, PunktSpitze.Y, PunktSpitze.Z + SpitzenHoehe)
                aGroupTransform3D = GetTransform3DGroup(aRotateTransform3D)
                SetTransformToTransform3DGroup(aGroupTransform3D, aTranslateTransform3D)
            End If

        ElseIf RichtungsVector.Z = 0 And RichtungsVector.Y = 0 Then
            If RichtungsVector.X > 0 Then
                ' Rotating +Y by -90 degrees about Z gives +X, since x' = -sin(-90) = 1. The X
                ' branches are reached only when Y and Z are both 0 and X is not.
                aRotateTransform3D = GetRotate3DTransform(
                        New Vector3D(0, 0, 1),
                        -90.0,
                        New Point3D(0, 0, 0))
                aTranslateTransform3D = GetTranslate3DTransform(
                        PunktSpitze.X - SpitzenHoehe, PunktSpitze.Y, PunktSpitze.Z)
                aGroupTransform3D = GetTransform3DGroup(aRotateTransform3D)
                SetTransformToTransform3DGroup(aGroupTransform3D, aTranslateTransform3D)
            ElseIf RichtungsVector.X < 0 Then
                aRotateTransform3D = GetRotate3DTransform(
                        New Vector3D(0, 0, 1),
                        90.0,
                        New Point3D(0, 0, 0))
                aTranslateTransform3D = GetTranslate3DTransform(
                        PunktSpitze.X + SpitzenHoehe, PunktSpitze.Y, PunktSpitze.Z)
                aGroupTransform3D = GetTransform3DGroup(aRotateTransform3D)
                SetTransformToTransform3DGroup(aGroupTransform3D, aTranslateTransform3D)
            End If

        Else
            'das gilt immer

            'Reihenfolge:
            'Erstens: Verschiebung des Kegelzylinders um Gesamtpfeillaenge minus Zylindeerhoehe; in negativen Tangentialrichtung von Pfeillaenge plus mal Einheitsvector -> Translate3DTransform
            normalV = CalculateNormal(New Vector3D(0, 1, 0),
                                                 RichtungsVector)
            ' For example, for (1, 1, 0) the angle to +Y is 45 degrees, since its cosine is 1/√2.
            ' The turn is then made about normalV.
            winkel = berechneWinkelZwischenVectorenGrad(New Vector3D(0, 1, 0),
                                                        RichtungsVector)
            aTranslateTransform3D_2 = GetTranslate3DTransform(
                    0, -SpitzenHoehe, 0)


            'Zweitens: Drehung um den Winkel des Einheitsvektors um Normale-Face-Vektor bezgl originaer y-Richtung -> RotateTransform3D
            aRotateTransform3D = GetRotate3DTransform(normalV,
                                                      winkel,
                                                      New Point3D(0, 0, 0))

            'Drittens: Verschiebung auf Punktspitze
            aTranslateTransform3D = GetTranslate3DTransform(
                    PunktSpitze.X, PunktSpitze.Y, PunktSpitze.Z)

            ' The group applies its children in order. First the cone is shifted by -SpitzenHoehe
            ' along its own Y axis, then turned so +Y lines up with RichtungsVector, then moved to
            ' PunktSpitze. Because the shift happens before the turn, it ends up along the arrow
            ' direction.
            aGroupTransform3D = GetTransform3DGroup(aTranslateTransform3D_2)
            SetTransformToTransform3DGroup(aGroupTransform3D, aRotateTransform3D)
            SetTransformToTransform3DGroup(aGroupTransform3D, aTranslateTransform3D)

        End If

        ' The transform is set on the cone's model before the model is added, so the added model
        ' already carries its placement.
        aKegelRohr.Model.Transform = aGroupTransform3D
        Add(aKegelRohr.Model)

    End Sub


#End Region ' Configuration

End Class

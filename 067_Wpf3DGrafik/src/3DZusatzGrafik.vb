' Builds thin 3D line segments for WPF scenes, and holds the data for a Masskette. MyLine stores
' two end points and, from them, the length, direction and a normal. Its KonfiguriereForm renders
' the segment as a ZylindrischeRohrBeliebig tube whose radius comes from the integer width times
' Einheit, and adds that tube's model to the container. The shared DrawMyLine overloads build the
' same tube without keeping a MyLine, optionally clearing the viewport first, and place it
' directly into the viewport. Masskette keeps points, text, offsets, colour and an orthogonal
' vector, recomputes length and direction whenever either end point is set, and builds its brush
' once from the colour.
Imports Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

Partial Public Class MyLine
    Inherits ContainerForWpf3DGrafik

    ''' <summary>
    ''' Scale from integer width to model units. The tube radius is Breite * Einheit / 2, so width 1
    ''' gives radius 0.01 (diameter 0.02) and width 5 gives radius 0.05.
    ''' </summary>
    Public Const Einheit As Double = 0.02

    Private _breite As Integer
    ''' <summary>
    ''' Changing the width after construction only affects tubes built later by KonfiguriereForm;
    ''' the stored points, length and vectors do not depend on it.
    ''' </summary>
    Public Property Breite() As Integer
        Get
            Breite = _breite
        End Get
        Set(ByVal value As Integer)
            _breite = value
        End Set
    End Property

    Private _laenge As Double
    ''' <summary>
    ''' Laenge and the point and vector properties below have no setters, so everything derived from
    ''' the end points stays consistent with them after construction.
    ''' </summary>
    ReadOnly Property Laenge() As Double
        Get
            Laenge = _laenge
        End Get
    End Property
    Private _punkt1 As Point3D
    ReadOnly Property Punkt1() As Point3D
        Get
            Punkt1 = _punkt1
        End Get
    End Property
    Private _punkt2 As Point3D
    ReadOnly Property Punkt2() As Point3D
        Get
            Punkt2 = _punkt2
        End Get
    End Property
    Private _richtungsVector As Vector3D
    ReadOnly Property RichtungsVector() As Vector3D
        Get
            RichtungsVector = _richtungsVector
        End Get
    End Property
    Private _normalVector As Vector3D
    ReadOnly Property NormalVector() As Vector3D
        Get
            NormalVector = _normalVector
        End Get
    End Property

    ''' <summary>
    ''' Convenience overload; it forwards to the full colour constructor with width 1, black and
    ''' opacity 1. The next two overloads do the same but take the colour, or the colour and
    ''' opacity, from the caller.
    ''' </summary>
    Public Sub New(ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
                   ByVal mainViewport As Viewport3D)
        Me.New(1, _
               punkt1, punkt2, _
               Colors.Black, 1, _
               mainViewport)
    End Sub
    Public Sub New(ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
                   ByVal brushColor As Color, _
                   ByVal mainViewport As Viewport3D)
        Me.New(1, _
               punkt1, punkt2, _
               brushColor, 1, _
               mainViewport)
    End Sub
    Public Sub New(ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
                   ByVal brushColor As Color, ByVal brushOpacity As Double, _
                   ByVal mainViewport As Viewport3D)
        Me.New(1, _
               punkt1, punkt2, _
               brushColor, brushOpacity, _
               mainViewport)
    End Sub
    ''' <summary>
    ''' Main colour constructor. The solid brush is created once and the same reference serves as
    ''' both the outer and the inner brush; replacing one later through its property leaves the
    ''' other unchanged.
    ''' </summary>
    Public Sub New(ByVal breite As Integer, _
                   ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
                   ByVal brushColor As Color, ByVal brushOpacity As Double, _
                   ByVal mainViewport As Viewport3D)
        MyBase.New()
        _breite = breite
        _punkt1 = punkt1
        _punkt2 = punkt2
        ' Length and direction are derived once here from the two points, before the normal, which
        ' needs the direction.
        _laenge = berechneAbstand(punkt1, punkt2)
        _richtungsVector = berechneRichtungsVector(punkt1, punkt2)
        ' The normal comes from CalculateNormal over three points: the origin, (0, 1, 0) and the
        ' tip of the direction vector. For a line parallel to Y those three points lie on one
        ' line.
        _normalVector = CalculateNormal(New Point3D(0, 0, 0), New Point3D(0, 1, 0), New Point3D(_richtungsVector.X, _richtungsVector.Y, _richtungsVector.Z))
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    ''' <summary>
    ''' Same as the colour constructor, but it takes a ready brush, so no opacity is applied here;
    ''' the one brush is stored for both sides.
    ''' </summary>
    Public Sub New(ByVal breite As Integer, _
                   ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
                   ByVal brushObj As Brush, _
                   ByVal mainViewport As Viewport3D)
        MyBase.New()
        _breite = breite
        _punkt1 = punkt1
        _punkt2 = punkt2
        _laenge = berechneAbstand(punkt1, punkt2)
        _richtungsVector = berechneRichtungsVector(punkt1, punkt2)
        _normalVector = CalculateNormal(New Point3D(0, 0, 0), New Point3D(0, 1, 0), New Point3D(_richtungsVector.X, _richtungsVector.Y, _richtungsVector.Z))
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub

    ''' <summary>
    ''' These overloads describe the line by a start point, a length and a direction instead of two
    ''' points. Each forwards with width 1 (and black and opacity 1 where not given) to a
    ''' constructor taking those values.
    ''' </summary>
    Public Sub New(ByVal punkt1 As Point3D, ByVal laenge As Double, ByVal richtungsVector As Vector3D, ByVal mainViewport As Viewport3D)
        Me.New(1, punkt1, laenge, richtungsVector, _
               Colors.Black, 1, _
               mainViewport)
    End Sub
    Public Sub New(ByVal punkt1 As Point3D, ByVal laenge As Double, ByVal richtungsVector As Vector3D, _
                  ByVal brushColor As Color, _
                  ByVal mainViewport As Viewport3D)
        Me.New(1, punkt1, laenge, richtungsVector, _
               brushColor, 1, _
               mainViewport)
    End Sub
    Public Sub New(ByVal punkt1 As Point3D, ByVal laenge As Double, ByVal richtungsVector As Vector3D, _
                  ByVal brushColor As Color, ByVal brushOpacity As Double, _
                  ByVal mainViewport As Viewport3D)
        Me.New(1, punkt1, laenge, richtungsVector, _
               brushColor, brushOpacity, _
               mainViewport)
    End Sub
    ''' <summary>
    ''' Builds the geometry as a tube from Punkt1 to Punkt2 with radius Breite * Einheit / 2 and the
    ''' outer brush, meshed with the caller's segment counts. Only the tube's model is added to this
    ''' container; the temporary tube object is not kept.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim rohr As New ZylindrischeRohrBeliebig(Me.Breite * Einheit / 2, Me.Punkt1, Me.Punkt2, Me.BrushAussen, Me.MainViewport)
        rohr.KonfiguriereForm(segments1, segments2)
        Add(rohr.Model)
    End Sub

    ''' <summary>
    ''' Draws a line without keeping a MyLine object. It clears the viewport if asked, builds a
    ''' solid brush from the colour and opacity, and puts the tube straight into the viewport with
    ''' Set3DVisual.
    ''' </summary>
    Public Shared Sub DrawMyLine(ByVal clearViewportVar As Boolean, _
                       ByVal breite As Integer, _
                       ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
                       ByVal brushColor As Color, ByVal brushOpacity As Double, _
                       ByRef mainViewport As Viewport3D)
        If clearViewportVar Then ClearViewport(mainViewport)
        Dim brush As Brush = GetMySolidBrush(brushColor, brushOpacity)
        Dim rohr As New ZylindrischeRohrBeliebig(breite * Einheit / 2, punkt1, punkt2, _
        brush, mainViewport)
        ' The segment counts are fixed at 50 x 50 here, unlike KonfiguriereForm, which uses the
        ' caller's counts.
        rohr.KonfiguriereForm(50, 50)
        Set3DVisual(rohr.Model, mainViewport)
    End Sub
    ''' <summary>
    ''' Shorthand that never clears the viewport and always draws at full opacity.
    ''' </summary>
    Public Shared Sub DrawMyLine(ByVal breite As Integer, _
                      ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
                      ByVal brushColor As Color, _
                      ByRef mainViewport As Viewport3D)
        DrawMyLine(False, breite, punkt1, punkt2, brushColor, 1, mainViewport)
    End Sub
    ''' <summary>
    ''' Brush variant of the drawing routine; the brush is used as given, with no opacity applied.
    ''' </summary>
    Public Shared Sub DrawMyLine(ByVal clearViewportVar As Boolean, _
                      ByVal breite As Integer, _
                      ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
                      ByVal brushObj As Brush, _
                      ByRef mainViewport As Viewport3D)
        If clearViewportVar Then ClearViewport(mainViewport)
        Dim rohr As New ZylindrischeRohrBeliebig(breite * Einheit / 2, punkt1, punkt2, _
        brushObj, mainViewport)
        rohr.KonfiguriereForm(50, 50)
        Set3DVisual(rohr.Model, mainViewport)
    End Sub
    ''' <summary>
    ''' Shorthand for the brush variant that never clears the viewport.
    ''' </summary>
    Public Shared Sub DrawMyLine(ByVal breite As Integer, _
      ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
      ByVal brushObj As Brush, _
      ByRef mainViewport As Viewport3D)

        DrawMyLine(False, breite, punkt1, punkt2, brushObj, mainViewport)
    End Sub

End Class

Partial Public Class Masskette
    Inherits ContainerForWpf3DGrafik

    ''' <summary>
    ''' Dividing by 1 leaves each value unchanged, so these constants are 0.2, 0.1, 0.1 and 0.05 in
    ''' model units.
    ''' </summary>
    Public Const BEM_ExtensionUp As Double = 0.2 / 1  ' Sorgt dafür, daß die Hilfslinien wesentlich größerer sind
    Public Const BEM_ExtensionDown As Double = 0.1 / 1  ' Sorgt dafür, daß die Hilfslinien wesentlich größerer sind
    Public Const BEM_ExtensionSide As Double = 0.1 / 1  ' Sorgt dafür, daß die Hilfslinien wesentlich größerer sind
    Public Const BEM_SubLine As Double = 0.05 / 1  ' Sorgt dafür, daß die Hilfslinien wesentlich größerer sind

    Private _nameOfTextBox As String
    Private _lineWidth As Integer = 1
    Private _length As Double
    Private _punkt1 As Point3D
    Private _punkt2 As Point3D
    Private _massText As String = ""
    Private _d_BaseLine As Double
    Private _altPos As Char
    Private _curColor As Color
    Private _richtungsVector As Vector3D
    Private _orthogonalVector As Vector3D

    Public Property NameOfTextBox() As String
        Get
            Return _nameOfTextBox
        End Get
        Set(ByVal value As String)
            _nameOfTextBox = value
        End Set
    End Property
    Public Property LineWidth() As Integer
        Get
            Return _lineWidth
        End Get
        Set(ByVal value As Integer)
            _lineWidth = value
        End Set
    End Property
    Public Property MassText() As String
        Get
            Return _massText
        End Get
        Set(ByVal value As String)
            _massText = value
        End Set
    End Property
    Public Property d_BaseLine() As Double
        Get
            Return _d_BaseLine
        End Get
        Set(ByVal value As Double)
            _d_BaseLine = value
        End Set
    End Property
    Public Property AltPos() As Char
        Get
            Return _altPos
        End Get
        Set(ByVal value As Char)
            _altPos = value
        End Set
    End Property
    ''' <summary>
    ''' Only the constructor turns the colour into _brushAussen and _brushInnen. Setting CurColor
    ''' later changes the stored colour, not the brushes.
    ''' </summary>
    Public Property CurColor() As Color
        Get
            Return _curColor
        End Get
        Set(ByVal value As Color)
            _curColor = value
        End Set
    End Property
    ''' <summary>
    ''' Each point setter stores its point and then recomputes Length and RichtungsVector from the
    ''' new value and the other point's current value, so setting both points one after the other
    ''' leaves both derived values matching the pair. OrthogonalVector is not recomputed here.
    ''' </summary>
    Public Property Punkt1() As Point3D
        Get
            Return _punkt1
        End Get
        Set(ByVal value As Point3D)
            _punkt1 = value
            _length = berechneAbstand(Punkt1, Punkt2)
            _richtungsVector = berechneRichtungsVector(Punkt1, Punkt2)
        End Set
    End Property
    Public Property Punkt2() As Point3D
        Get
            Return _punkt2
        End Get
        Set(ByVal value As Point3D)
            _punkt2 = value
            _length = berechneAbstand(Punkt1, Punkt2)
            _richtungsVector = berechneRichtungsVector(Punkt1, Punkt2)
        End Set
    End Property
    Public ReadOnly Property Length() As Double
        Get
            Return _length
        End Get
    End Property
    Public ReadOnly Property RichtungsVector() As Vector3D
        Get
            Return _richtungsVector
        End Get
    End Property
    Public Property OrthogonalVector() As Vector3D
        Get
            Return _orthogonalVector
        End Get
        Set(ByVal value As Vector3D)
            _orthogonalVector = value
        End Set
    End Property

    ''' <summary>
    ''' d_BaseLine arrives as Single and is widened to Double. The brush is built from curColor at
    ''' opacity 1 and used for both sides. Fields are assigned directly, so the point setters'
    ''' recomputation is repeated here by hand.
    ''' </summary>
    Public Sub New(ByVal punkt1 As Point3D, ByVal punkt2 As Point3D, _
                   ByVal orthogonalVector As Vector3D, _
                   ByVal nameOfTextBox As String, ByVal massText As String, _
                   ByVal altPos As Char, ByVal d_BaseLine As Single, _
                   ByVal curColor As Color, ByVal lineWidth As Integer, _
                   ByVal mainViewport As Viewport3D)
        MyBase.New()
        _punkt1 = punkt1
        _punkt2 = punkt2
        _length = berechneAbstand(punkt1, punkt2)
        _richtungsVector = berechneRichtungsVector(punkt1, punkt2)
        _orthogonalVector = orthogonalVector
        _nameOfTextBox = nameOfTextBox
        _massText = massText
        _altPos = altPos
        _d_BaseLine = d_BaseLine
        _curColor = curColor
        _brushAussen = GetMySolidBrush(curColor, 1)
        _brushInnen = _brushAussen
        _lineWidth = lineWidth
        _mainViewport = mainViewport
    End Sub
End Class 'Masskette

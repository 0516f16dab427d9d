' Stores a set of dimensions, a count and a variant key, and builds its geometry along one of four
' paths chosen by that key. KonfiguriereForm dispatches to a variant routine. Each routine
' configures the base form with KonfiguriereBodenForm before its own Blech form, and it passes the
' same segment counts through. The solid-colour constructor gives both sides one brush.
Option Explicit On
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

' Biegesteife Verbindung
' (nur Durchzugsträger ohne Stirnplatten)
' (an einem Stahlbinder und 2 Durchzugsträgern)
' => Einsatz für Brettschichtbinder oder an Stahlbeton-Fertigteilen
' => Modell unvollstaendig
Partial Public Class VerbindungselementBiegesteifeRahmenecke
    Inherits ContainerForWpf3DGrafik

    ''' <summary>
    ''' Selects the build path in KonfiguriereForm. Only the exact strings "1", "21", "22" and "3"
    ''' lead to any geometry.
    ''' </summary>
    Public Property Variante As String
    Public Property Breite1 As Double
    Public Property Breite2 As Double
    Public Property Breite3 As Double
    Public Property Tiefe1 As Double
    Public Property Tiefe2 As Double
    Public Property Laenge1 As Double
    Public Property Laenge2 As Double
    Public Property Abstand1 As Double
    Public Property Abstand2 As Double
    Public Property Durchmesser As Double
    Public Property AnzahlBlech As Integer

    ''' <summary>
    ''' Takes every dimension plus a solid colour and opacity. Both brushes end up as the same
    ''' GetMySolidBrush result.
    ''' </summary>
    Public Sub New(variante As String, breite1 As Double, breite2 As Double, breite3 As Double,
                   tiefe1 As Double, tiefe2 As Double, laenge1 As Double, laenge2 As Double,
                   abstand1 As Double, abstand2 As Double, durchmesser As Double, anzahlBlech As Integer,
                   brushColor As Color, brushOpacity As Double, mainViewport As Viewport3D)
        Me.Variante = variante
        Me.Breite1 = breite1
        Me.Breite2 = breite2
        Me.Breite3 = breite3
        Me.Tiefe1 = tiefe1
        Me.Tiefe2 = tiefe2
        Me.Laenge1 = laenge1
        Me.Laenge2 = laenge2
        Me.Abstand1 = abstand1
        Me.Abstand2 = abstand2
        Me.Durchmesser = durchmesser
        Me.AnzahlBlech = anzahlBlech
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub

    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)
        ' String.Equals compares exactly and case-sensitively. So "21" and "22" are separate
        ' variants, and a value such as " 1" or "2" matches none, leaving the container without
        ' geometry from this call. A Variante of Nothing throws a NullReferenceException here.
        If Variante.Equals("1") Then
            KonfiguriereFormVariante1(segments1, segments2)
        ElseIf Variante.Equals("21") Then
            KonfiguriereFormVariante21(segments1, segments2)
        ElseIf Variante.Equals("22") Then
            KonfiguriereFormVariante22(segments1, segments2)
        ElseIf Variante.Equals("3") Then
            KonfiguriereFormVariante3(segments1, segments2)
        End If
    End Sub

    ''' <summary>
    ''' Every variant path shares this order: the base form first, then the variant-specific Blech
    ''' form, both with the same segments1 and segments2.
    ''' </summary>
    Private Sub KonfiguriereFormVariante1(segments1 As Integer, segments2 As Integer)
        Me.KonfiguriereBodenForm(segments1, segments2)
        Me.KonfiguriereBlechFormVariante1(segments1, segments2)
    End Sub

    Private Sub KonfiguriereFormVariante21(segments1 As Integer, segments2 As Integer)
        Me.KonfiguriereBodenForm(segments1, segments2)
        Me.KonfiguriereBlechFormVariante21(segments1, segments2)
    End Sub

    Private Sub KonfiguriereFormVariante22(segments1 As Integer, segments2 As Integer)
        Me.KonfiguriereBodenForm(segments1, segments2)
        Me.KonfiguriereBlechFormVariante22(segments1, segments2)
    End Sub

    Private Sub KonfiguriereFormVariante3(segments1 As Integer, segments2 As Integer)
        Me.KonfiguriereBodenForm(segments1, segments2)
        Me.KonfiguriereBlechFormVariante3(segments1, segments2)
    End Sub

End Class

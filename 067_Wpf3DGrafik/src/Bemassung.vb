' Combines an array of dimension chains into one 3D model and highlights the chain whose text box
' name equals the current one. KonfiguriereForm colours each non-null chain, configures it with
' the given segment counts, and adds its model to this container's group.
Imports System.Windows.Media.Media3D
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Controls
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports MyColorEinstellungen
Public Class Bemassung
    Inherits ContainerForWpf3DGrafik

    Private _bemKetten As Masskette()
    Private _nameOfCurrentTextBox As String

    ''' <summary>
    ''' Changes to BemKetten or NameOfCurrentTextBox show only after KonfiguriereForm runs again,
    ''' because colouring and adding happen there.
    ''' </summary>
    Public Property BemKetten() As Masskette()
        Get
            Return _bemKetten
        End Get
        Set(ByVal value As Masskette())
            _bemKetten = value
        End Set
    End Property

    Public Property NameOfCurrentTextBox() As String
        Get
            Return _nameOfCurrentTextBox
        End Get
        Set(ByVal value As String)
            _nameOfCurrentTextBox = value
        End Set
    End Property


    Public Sub New(ByVal bemKetten() As Masskette, _
                   ByVal nameOfCurrentTextBox As String, _
                   ByVal mainViewport As Viewport3D)
        _bemKetten = bemKetten
        _nameOfCurrentTextBox = nameOfCurrentTextBox
        _mainViewport = mainViewport
    End Sub

    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)

        Dim color As System.Windows.Media.Color

        ' BemKetten itself must not be Nothing, or Length throws; Nothing entries inside the array
        ' are skipped.
        For countBemKette As Integer = 0 To BemKetten.Length - 1
            If Not BemKetten(countBemKette) Is Nothing Then

                'Aktuelle Bemassung hervorheben
                If BemKetten(countBemKette).NameOfTextBox = NameOfCurrentTextBox And Not BemKetten(countBemKette).NameOfTextBox = "" Then
                    ' A chain is highlighted only when its name matches and is also non-empty;
                    ' every other chain gets the black 3D colour.
                    color = ColorEinstellungen.MyColorHighlight_3D
                Else
                    color = ColorEinstellungen.MyColorBlack_3D
                End If

                BemKetten(countBemKette).CurColor = color
                BemKetten(countBemKette).KonfiguriereForm(segments1, segments2)
                Add(BemKetten(countBemKette).Model)
            End If
        Next

    End Sub

End Class

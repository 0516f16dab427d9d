''' <summary>
''' Load applied along beam elements. It passes index, magnitude and DOF to Load, tags itself as
''' type "element", and keeps the registered elements together with one load distribution per
''' element.
''' </summary>
Public Class ElementLoad
    Inherits Load
    Private _type As String
    Private elements As New List(Of Beam2d)
    Private _loaddistributionbehaviour As New Dictionary(Of Beam2d, LoadDistributionBehaviour)

    Public Sub New(ByVal ind As Integer, ByVal mag As Single, ByVal dof As Integer)
        MyBase.New(ind, mag, dof)
        Me.type = "element"
    End Sub

    ''' <summary>
    ''' Each registered element gets its own load distribution, with its own length and angle.
    ''' </summary>
    Public Sub registerElement(ByRef element As Beam2d)
        elements.Add(element)

        ' The list can hold an element twice, but the key check keeps the first distribution built
        ' for it.
        If Not _loaddistributionbehaviour.ContainsKey(element) Then
            setLoadDistribution(element, New ConstLoadBehaviour(mag, dof, elements(elements.Count - 1)))
        End If
    End Sub

    Function getElements() As List(Of Beam2d)
        Return elements
    End Function

    Public ReadOnly Property loaddistributionbehaviour(ByVal element As Beam2d) As LoadDistributionBehaviour
        Get
            ' Throws KeyNotFoundException for an element that was never registered.
            Return _loaddistributionbehaviour(element)
        End Get
    End Property

    Private Sub setLoadDistribution(ByVal element As Beam2d, ByRef loaddistributionbehaviour As LoadDistributionBehaviour)
        _loaddistributionbehaviour(element) = loaddistributionbehaviour
    End Sub
End Class

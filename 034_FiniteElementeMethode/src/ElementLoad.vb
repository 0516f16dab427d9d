Public Class ElementLoad
    Inherits Load
    Private _type As String
    Private elements As New List(Of Beam2d)
    Private _loaddistributionbehaviour As LoadDistributionBehaviour

    Public Sub New(ByVal ind As Integer, ByVal mag As Single, ByVal dof As Integer)
        MyBase.New(ind, mag, dof)
        Me.type = "element"
    End Sub

    ''' <summary>
    ''' Only the first registered element creates the load distribution; later elements share it,
    ''' with the first element's length and angle.
    ''' </summary>
    Public Sub registerElement(ByRef element As Beam2d)
        elements.Add(element)

        If _loaddistributionbehaviour Is Nothing Then
            setLoadDistribution(New ConstLoadBehaviour(mag, dof, elements(elements.Count - 1)))
        End If
    End Sub

    ''' <summary>
    ''' Returns the internal list itself, so changes made by the caller affect this load.
    ''' </summary>
    Function getElements() As List(Of Beam2d)
        Return elements
    End Function

    Public ReadOnly Property loaddistributionbehaviour() As LoadDistributionBehaviour
        Get
            Return _loaddistributionbehaviour
        End Get
    End Property

    Private Sub setLoadDistribution(ByRef loaddistributionbehaviour As LoadDistributionBehaviour)
        _loaddistributionbehaviour = loaddistributionbehaviour
    End Sub
End Class

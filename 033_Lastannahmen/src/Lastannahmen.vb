''' <summary>
''' Keeps one shared instance whose load model is fixed by the first getInstance call; later calls
''' return it and ignore their arguments. Only the norm "EC1" builds an EC1, registers it with the
''' observable and exposes it as both the wind and snow view; otherwise both stay Nothing.
''' </summary>
Public Class Lastannahmen
    Private Sub New(ByVal norm As String, ByRef observable As IObservable)
        Me.id = Rnd()
        If norm = "EC1" Then
            Dim normEc1 As New EC1
            normEc1.observe(observable)
            Me.wind = normEc1
            Me.schnee = normEc1
        End If

    End Sub

    Public Shared Function getInstance(ByVal norm As String, ByRef observable As IObservable) As Lastannahmen


        If instance Is Nothing Then
            instance = New Lastannahmen(norm, observable)
        End If
        Return instance

    End Function


    Public Function getWind() As IWind
        Return wind
    End Function
    Public Function getSchnee() As ISchnee
        Return schnee
    End Function
    Public id As Single = 0
    Private ec1w As EC1Wrapper
    Private panel_locked As Boolean = False
    Private wind As IWind
    Private schnee As ISchnee
    Private Shared instance As Lastannahmen

End Class

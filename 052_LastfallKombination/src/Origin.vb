' Holds an origin's index, name and direction, set once by the constructor; a Load keeps a
' reference to one.
Imports System.Console
Public Class Origin
    Dim debug As Boolean = False
    Private ind As Integer
    Private name As String
    Private direction As Single
    Public Sub New(ByVal ind As Integer, ByVal name As String, ByVal direction As Single)
        If debug Then WriteLine("Public Sub New(); Origin")
        Me.ind = ind
        Me.name = name
        Me.direction = direction
    End Sub
End Class

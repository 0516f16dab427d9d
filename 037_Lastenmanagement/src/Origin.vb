''' <summary>
''' Describes where a load comes from: an index, name, direction, a list of load factors and a kled
''' category. LoadManager.permutation reads loadfac entries from index 1 upward as permutation
''' values and uses kled to label each permutation column.
''' </summary>
Public Class Origin
    Private debug As Boolean = False
    Friend ind As Integer
    Private name As String
    Private direction As Single
    Friend loadfac As New List(Of Single)
    Friend kled As Integer

    'Erstellt einen neuen Origin.
    Public Sub New(ByVal ind As Integer, ByVal name As String, ByVal direction As Single, ByVal loadfac As List(Of Single), ByVal kled As Integer)
        If debug Then
            Console.WriteLine("Public Sub New(); Origin")
        End If
        Me.ind = ind
        Me.name = name
        Me.direction = direction
        ' Stores the caller's list object itself, so later changes to that list show here too.
        Me.loadfac = loadfac
        Me.kled = kled
    End Sub

    'Getter des Attributes ind
    Public Function getInd() As Integer
        Return ind
    End Function

    'Getter des Attributes kled
    Public Function getKled() As Integer
        Return kled
    End Function
    'Setter des Attributes kled
    Public Sub setKled(ByVal kled As Integer)
        Me.kled = kled
    End Sub
End Class

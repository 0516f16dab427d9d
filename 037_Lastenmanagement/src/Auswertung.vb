''' <summary>
''' Carries combinations, loads and results into the later stress evaluation.
''' </summary>
Public Class Auswertung
    Dim debug As Boolean = False

    Dim l As Single = 500
    Dim perm(,) As Single
    Dim loads As Dictionary(Of Integer, Load) 'set of all loads in order 
    Dim erg_list As New List(Of Single(,))
    Dim W As Single = 512
    Dim A As Single = 192

    'evt schon hier gimmicks um dinge zu testen/zu sehen wie man weitermacht
    Public Sub New(ByVal perm(,) As Single, ByVal loads As Dictionary(Of Integer, Load), ByVal erg_list As List(Of Single(,)))

        If (debug) Then
            Console.WriteLine("Public Sub New(); DummyNachweis")
        End If
        ' Arrays and the list are kept by reference, so later changes by the caller show up here.
        Me.perm = perm
        Me.loads = loads
        Me.erg_list = erg_list

    End Sub

    Public Function getStresses() As Single(,)

        Dim stress(,) As Single

        Return stress

    End Function


End Class

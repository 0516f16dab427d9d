''' <summary>
''' Holds one load: its magnitude, degree of freedom, Origin, form, group and erg index.
''' DummyNachweis multiplies mag by a permutation factor and uses erg to pick a result matrix from
''' its list.
''' </summary>
Public Class Load
    Private debug As Boolean = False
    Public ind As Integer
    Public mag As Single
    Public dof As Integer
    Public origin As Origin
    Public erg As Integer
    ''' <summary>
    ''' The constructor does not set this, so it stays 0 unless assigned directly.
    ''' </summary>
    Public loadsys As Integer
    Public group As Integer
    Public form As Integer

    'Erstellt eine neue Load.
    Public Sub New(ByVal ind As Integer, ByVal mag As Single, ByVal dof As Integer, ByVal origin As Origin, ByVal form As Integer, ByVal erg As Integer, ByVal group As Integer)
        If debug Then
            Console.WriteLine("Public Sub New(); EC1")
        End If
        Me.ind = ind
        Me.mag = mag
        Me.dof = dof
        Me.origin = origin
        Me.form = form
        Me.erg = erg
        Me.group = group
    End Sub
    'Getter des Attributes origin
    Public Function getOrigin() As Origin
        Return origin
    End Function
    'Setter des Attributes origin
    Public Sub setOrigin(ByVal org As Origin)
        origin = org
    End Sub
End Class

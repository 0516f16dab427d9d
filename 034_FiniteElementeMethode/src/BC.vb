''' <summary>
''' Holds one boundary condition as a plain record: an index, a degree-of-freedom number and the
''' node it applies to. All three are set in the constructor and can be replaced through public
''' properties without any checks.
''' </summary>
Public Class BC
    Private debug As Boolean
    Private _ind As Integer
    Private _dof As Integer
    Private _node As Node

    Public Sub New(ByVal ind As Integer, ByVal dof As Integer, ByRef node As Node)
        _ind = ind
        _dof = dof
        _node = node
    End Sub

    Public Property ind() As Integer
        Get
            Return _ind
        End Get
        Set(ByVal value As Integer)
            _ind = value
        End Set
    End Property

    Public Property dof() As Integer
        Get
            Return _dof
        End Get
        Set(ByVal value As Integer)
            _dof = value
        End Set
    End Property


    Public Property node() As Node
        Get
            Return _node
        End Get
        Set(ByVal value As Node)
            _node = value
        End Set
    End Property
End Class

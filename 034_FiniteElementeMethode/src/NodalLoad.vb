''' <summary>
''' A Load bound to a Node: the constructor sets type to "nodal" and appends itself to the node's
''' load list, so the node passed in must not be Nothing.
''' </summary>
Public Class NodalLoad
    Inherits Load

    Private _node As Node

    ' ----- >>> Konstruktoren <<< -----
    Public Sub New(ByVal ind As Integer, ByVal mag As Single, ByVal dof As Integer, ByVal node As Node)
        MyBase.New(ind, mag, dof)
        type = "nodal"

        _node = node
        _node.appendLoad(Me)
    End Sub

    ' ----- >>> Getter / Setter / Properties <<< -----
    Public Property node() As Node
        Get
            Return _node
        End Get
        Set(ByVal value As Node)
            _node = value
        End Set
    End Property

End Class

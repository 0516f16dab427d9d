''' <summary>
''' Holds a geometric point with an index and x/y coordinates, optionally tied to a Node, and
''' collects the Joint, NodalLoad and BC objects attached to it in lists that start empty for each
''' instance. Because their setters are private, the index and coordinates can be set only through
''' the constructors, while the node can also be attached later with addNode. getLoad and getBc
''' return the internal lists themselves, so callers that add to them change this keypoint. The add
''' methods append without checking for duplicates or Nothing.
''' </summary>
Public Class Keypoint
    Private debug As Boolean


    Private _ind As Integer
    Private _x As Single
    Private _y As Single
    Private _node As Node
    Private joints As List(Of Joint) = New List(Of Joint)()
    Private loads As List(Of NodalLoad) = New List(Of NodalLoad)()
    Private bc As List(Of BC) = New List(Of BC)()

    ' ----- >>> Konstruktoren <<< -----
    Public Sub New(ByVal ind As Integer, ByVal x As Single, ByVal y As Single)
        debug = True
        _ind = ind
        _x = x
        _y = y
    End Sub
    Public Sub New(ByVal ind As Integer, ByVal x As Single, ByVal y As Single, ByRef node As Node)
        debug = True
        _ind = ind
        _x = x
        _y = y
        _node = node
    End Sub

    ' ----- >>> Methoden <<< -----
    Public Sub addNode(ByRef no As Node)
        node = no
    End Sub
    Public Sub addJoint(ByRef joint As Joint)
        joints.Add(joint)
    End Sub
    Public Sub addLoad(ByRef load As NodalLoad)
        loads.Add(load)
    End Sub
    Public Function getLoad() As List(Of NodalLoad)
        Return loads
    End Function
    Public Sub addBc(ByRef bc As BC)
        Me.bc.Add(bc)
    End Sub
    Public Function getBc() As List(Of BC)
        Return bc
    End Function
    Public Function getNode() As Node
        Return _node
    End Function

    ' ----- >>> Getter / Setter / Properties <<< -----
    Public Property ind() As Integer
        Get
            Return _ind
        End Get
        Private Set(ByVal value As Integer)
            _ind = value
        End Set
    End Property
    Public Property x() As Single
        Get
            Return _x
        End Get
        Private Set(ByVal value As Single)
            _x = value
        End Set
    End Property
    Public Property y() As Single
        Get
            Return _y
        End Get
        Private Set(ByVal value As Single)
            _y = value
        End Set
    End Property
    Public Property node() As Node
        Get
            Return _node
        End Get
        Private Set(ByVal value As Node)
            _node = value
        End Set
    End Property

End Class

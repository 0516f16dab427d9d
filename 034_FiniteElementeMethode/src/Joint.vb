''' <summary>
''' Diese Klasse erzeugt eine Verknüpfung zwischen einem bestimmten Knoten (Node) und einem dof in einem bestimmten Stabelement (Beam2d).
''' </summary>
''' <remarks>
''' Die Methode setElement wir beim Anlegen einer Joint aufgerufen die mindestens einen dof aufweisen muss und die keine Shell ist!
''' </remarks>
Public Class Joint
    ' Die Klasse erzeugt eine Verknüpfung zwischen einem bestimmten Knoten
    ' und einem dof in einem bestimmten Stabelement.
    Private debug As Boolean = False

    ''' <summary>
    ''' _dof is used as a zero-based index into the element's degrees of freedom, so it must be
    ''' below element.dof.
    ''' </summary>
    Private _ind As Integer
    Private _dof As Integer
    Private _node As Node
    Private _element As Beam2d

    ' ----- >>> Konstruktoren <<< -----
    Public Sub New(ByVal ind As Integer, ByVal dof As Integer, ByRef node As Node)
        debug = True
        _ind = ind
        _dof = dof
        _node = node
    End Sub
    Public Sub New(ByVal ind As Integer, ByVal dof As Integer, ByRef node As Node, ByRef element As Beam2d)
        debug = True
        _ind = ind
        _dof = dof
        _node = node
        _element = element
        ' A dof outside the element only writes a console message. The joint is still inserted.
        If Me.element.dof < Me.dof + 1 Then
            Console.WriteLine("Fehler: Falscher dof")
        End If
        insertJoint()
    End Sub

    ' ----- >>> Methoden <<< -----
    Public Sub setElement(ByRef element As Beam2d)
        ' Setting the element through the property alone does not insert the joint. Only
        ' setElement and the full constructor call insertJoint.
        Me.element = element
        insertJoint()
    End Sub
    Private Sub insertJoint()
        element.insertJoint(_node, _dof)
    End Sub

    ' ----- >>> Getter / Setter / Properties <<< -----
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
    Public Property element() As Beam2d
        Get
            Return _element
        End Get
        Set(ByVal value As Beam2d)
            _element = value
        End Set
    End Property

End Class

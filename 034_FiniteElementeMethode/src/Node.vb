''' <summary>
''' Diese Klasse erzeugt einen Knoten reinen Knoten, der als Freiheitgradtäger fungieren kann.
''' </summary>
''' <remarks>
''' Die Freiheitsgrade werden in der Klasse Joint erzeugt.
''' </remarks>
Public Class Node
    ' Bei der Erzeugung eines Node's wird der ind festgelegt.
    ' Der Node ist ein Freiheitsgradtäger, dazu wird ein dof
    ' festgelegt. Der node bekommt einen Wert für jeden dof
    ' (jeder Freiheitsgrad ist an den node gekoppelt.)
    ' Der node besitzt Beam2d's, die an ihm angreifen.
    Private debug As Boolean = True

    ''' <summary>
    ''' ind, x and y have private setters and are fixed once the node is built.
    ''' </summary>
    Private _ind As Integer
    Private _x As Single
    Private _y As Single
    Private _elements As List(Of Beam2d) = New List(Of Beam2d)()
    Private _nodalloads As List(Of NodalLoad) = New List(Of NodalLoad)()

    ' ----- >>> Konstruktoren <<< -----
    Public Sub New(ByVal ind As Integer, ByVal x As Single, Optional ByVal y As Single = 0)
        debug = True
        _ind = ind
        _x = x
        _y = y
    End Sub

    ' ----- >>> Methoden <<< -----
    Public Sub appendElement(ByRef element As Beam2d)
        _elements.Add(element)
    End Sub
    ''' <summary>
    ''' Called by the NodalLoad constructor. List.Add accepts duplicates, so calling it again for
    ''' the same load lists the load twice.
    ''' </summary>
    Public Sub appendLoad(ByRef load As NodalLoad)
        _nodalloads.Add(load)
    End Sub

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
    ''' <summary>
    ''' Returns the live list and does not copy it, so callers can change the node's elements.
    ''' </summary>
    Public ReadOnly Property elements() As List(Of Beam2d)
        Get
            Return _elements
        End Get
    End Property
    Public ReadOnly Property loads() As List(Of NodalLoad)
        Get
            Return _nodalloads
        End Get
    End Property

End Class

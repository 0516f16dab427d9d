''' <summary>
''' Describes a structural member made of a list of Keypoint objects with the section values I, E
''' and A, a type string and a division count div, and holds the Load objects and Beam2d elements
''' attached to it. The one-argument constructor sets only the index and leaves the lists empty and
''' the numbers at 0. The full constructor adopts the passed keypoint list itself, so addKp also
''' appends to the caller's list. getLoads, getElement and setLoads pass list objects without
''' copying, and getElement(ind) fails for an index outside the element list.
''' </summary>
Public Class Struct
    ' Bei der Erzeugung eines Strukturelements wird der
    ' ind, die Liste der Keypoints, der Typ, das Flächenmoment,
    ' der E-Modul und die Fläche festgelegt. Ebenso wird eine
    ' Liste der Lasten angelegt und eine später verwendete Liste
    ' von Beam2d's
    Private debug As Boolean = True

    Private _ind As Integer
    Private _kps As List(Of Keypoint) = New List(Of Keypoint)()
    Private _type As String
    Private _I As Single
    Private _E As Single
    Private _A As Single
    Private _div As Integer
    Private loads As List(Of Load) = New List(Of Load)()
    Private elements As List(Of Beam2d) = New List(Of Beam2d)()

    ' ----- >>> Konstruktoren <<< -----
    Public Sub New(ByVal id)
        debug = True
        _ind = id
    End Sub
    Public Sub New(ByVal ind As Integer, ByRef kps As List(Of Keypoint), ByVal type As String, ByVal I As Single, ByVal E As Single, ByVal A As Single, ByVal div As Integer)
        debug = True
        _ind = ind
        _kps = kps
        _type = type
        _I = I
        _E = E
        _A = A
        _div = div
    End Sub

    ' ----- >>> Methoden <<< -----
    Public Sub addKp(ByRef kp As Keypoint)
        kps.Add(kp)
    End Sub
    ' Load
    Public Sub addLoad(ByRef load As Load)
        loads.Add(load)
    End Sub
    Public Function getLoads() As List(Of Load)
        Return loads
    End Function
    Public Sub setLoads(ByRef loads As List(Of Load))
        Me.loads = loads
    End Sub

    ' Element
    Public Sub addElement(ByRef el As Beam2d)
        elements.Add(el)
    End Sub
    Public Function getElement() As List(Of Beam2d)
        Return elements
    End Function
    Public Function getElement(ind As Integer) As Beam2d
        Return elements(ind)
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
    Public Property type() As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            _type = value
        End Set
    End Property
    Public Property I() As Single
        Get
            Return _I
        End Get
        Set(ByVal value As Single)
            _I = value
        End Set
    End Property
    Public Property E() As Single
        Get
            Return _E
        End Get
        Set(ByVal value As Single)
            _E = value
        End Set
    End Property
    Public Property A() As Single
        Get
            Return _A
        End Get
        Set(ByVal value As Single)
            _A = value
        End Set
    End Property
    Public Property div() As Integer
        Get
            Return _div
        End Get
        Set(ByVal value As Integer)
            _div = value
        End Set
    End Property
    Public Property kps() As List(Of Keypoint)
        Get
            Return _kps
        End Get
        Set(ByVal value As List(Of Keypoint))
            _kps = value
        End Set
    End Property

End Class

''' <summary>
''' Base record for a load: an index, a magnitude and the degree of freedom it acts on, all set by
''' the constructor and changeable through public properties. The type string is not set here and
''' stays Nothing unless a subclass or caller assigns it, as NodalLoad does with "nodal".
''' </summary>
Public Class Load
    Private debug As Boolean = True

    Private _ind As Integer
    Private _dof As Integer
    Private _mag As Single
    Private _type As String

    ' ----- >>> Konstruktoren <<< -----
    Public Sub New(ByVal ind As Integer, ByVal mag As Single, ByVal dof As Integer)
        _ind = ind
        _mag = mag
        _dof = dof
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
    Public Property mag() As Single
        Get
            Return _mag
        End Get
        Set(ByVal value As Single)
            _mag = value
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

End Class

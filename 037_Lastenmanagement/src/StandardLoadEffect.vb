''' <summary>
''' Stores one load effect as an unchanging record. The constructor takes its index, text, KLED
''' number and text, three Xi values and an origin ID, and the read-only properties return them as
''' given. Nothing is checked or derived.
''' </summary>
Public Class StandardLoadEffect
    Dim MyID As Integer
    Dim MyText As String
    Dim MyKLED As Integer
    Dim MyTextKLED As String
    Dim MyXi0 As Single
    Dim MyXi1 As Single
    Dim MyXi2 As Single
    Dim MyOriginID As Integer
    Public ReadOnly Property Index() As Integer
        Get
            Return MyID
        End Get
    End Property
    Public ReadOnly Property Text() As String
        Get
            Return MyText
        End Get
    End Property
    Public ReadOnly Property KLED() As Integer
        Get
            Return MyKLED
        End Get
    End Property
    Public ReadOnly Property KLED_Text() As String
        Get
            Return MyTextKLED
        End Get
    End Property
    Public ReadOnly Property Xi0() As Single
        Get
            Return MyXi0
        End Get
    End Property
    Public ReadOnly Property Xi1() As Single
        Get
            Return MyXi1
        End Get
    End Property
    Public ReadOnly Property Xi2() As Single
        Get
            Return MyXi2
        End Get
    End Property
    Public ReadOnly Property OriginID() As Integer
        Get
            Return MyOriginID
        End Get
    End Property
    ''' <summary>
    ''' Arguments map one-to-one onto the backing fields in the order given; Index returns CurIndex
    ''' and OriginID returns CurOriginID, so swapped arguments go unnoticed.
    ''' </summary>
    Public Sub New(ByVal CurIndex As Integer, ByVal CurText As String, ByVal CurKLED As Integer, ByVal CurTextKLED As String, ByVal CurXi0 As Single, ByVal CurXi1 As Single, ByVal CurXi2 As Single, ByVal CurOriginID As Integer)
        MyID = CurIndex
        MyText = CurText
        MyKLED = CurKLED
        MyTextKLED = CurTextKLED
        MyXi0 = CurXi0
        MyXi1 = CurXi1
        MyXi2 = CurXi2
        MyOriginID = CurOriginID
    End Sub
End Class

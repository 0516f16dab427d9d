''' <summary>
''' Stores cross-section data (index, b, h, area A, I, E, E90 and a list f_i) and returns it through
''' get methods. Each of the four constructors fills a different subset of fields; the fields it
''' skips stay 0, and f_i stays an empty list unless it is replaced. The b/h constructor computes A
''' = b*h only when A is passed as 0, so b = 0.1 and h = 0.2 give 0.02. setf_i and the list
''' constructor keep the passed list object itself, so later outside changes to it show up here.
''' </summary>
Public Class Querschnitt
    Private ind As Integer
    Private b As Single
    Private h As Single
    Private A As Single
    Private I As Single
    Private E As Single
    Private E90 As Single
    Private f_i As List(Of Single) = New List(Of Single)()

    ' ----- >>> Konstruktoren <<< -----
    Public Sub New(ByVal ind As Integer, ByVal A As Single, ByVal I As Single, ByVal E As Single)
        Me.ind = ind
        Me.A = A
        Me.I = I
        Me.E = E
    End Sub
    Public Sub New(ByVal ind As Integer, ByVal A As Single, ByVal I As Single, ByVal E As Single, ByVal E90 As Single, ByVal flag As Integer)
        Me.ind = ind
        Me.A = A
        Me.I = I
        Me.E = E
        Me.E90 = E90
    End Sub
    Public Sub New(ByVal ind As Integer, ByVal b As Single, ByVal h As Single, ByVal I As Single, ByVal E As Single, Optional ByVal E90 As Single = 0, Optional ByVal A As Single = 0)
        Me.ind = ind
        Me.b = b
        Me.h = h
        If A = 0 Then
            Me.A = b * h
        Else
            Me.A = A
        End If
        Me.I = I
        Me.E = E
        Me.E90 = E90
    End Sub


    Public Sub New(ByVal ind As Integer, ByVal A As Single, ByVal I As Single, ByVal E As Single, ByVal f_i As List(Of Single))
        Me.ind = ind
        Me.A = A
        Me.I = I
        Me.E = E
        Me.f_i = f_i
    End Sub

    ' ----- >>> Methoden <<< -----
    Public Function getb() As Single
        Return Me.b
    End Function
    Public Function geth() As Single
        Return Me.h
    End Function
    Public Function getA() As Single
        Return Me.A
    End Function
    Public Function getE() As Single
        Return Me.E
    End Function
    Public Function getE90() As Single
        Return Me.E90
    End Function
    Public Function getI() As Single
        Return Me.I
    End Function
    Public Sub setf_i(ByVal f_i As List(Of Single))
        Me.f_i = f_i
    End Sub
    Public Function getf_i() As List(Of Single)
        Return Me.f_i
    End Function
End Class

' Stores one load's index, magnitude, degree-of-freedom code, origin and form in private fields,
' which only the constructor sets.
Imports System.Console
Public Class Load
    Dim debug As Boolean = False
    Private ind As Integer
    Private mag As Single
    Private dof As Integer 'links -100; 'unten -010;  drehen -001;
    Private origin As Origin
    Private loadfac As New List(Of Single)
    Private form As Integer
    Public Sub New(ByVal ind As Integer, ByVal mag As Single, ByVal dof As Integer, ByVal origin As Origin, ByVal form As Integer)
        ' Writes a trace line only when debug is True, and it is initialised False.
        If debug Then WriteLine("Public Sub New(); EC1")
        Me.ind = ind
        Me.mag = mag
        Me.dof = dof
        Me.origin = origin
        Me.form = form
    End Sub
End Class

''' <summary>
''' Holds one named input parameter: its label text, numeric value and a checked flag, all set by
''' the constructor.
''' </summary>
Public Class Parameter_Strukt
    Public text As String
    Public value As Single
    Public checked As Boolean
    Public Sub New(ByVal text As String, ByVal value As Single, ByVal checked As Boolean)
        Me.text = text
        Me.value = value
        Me.checked = checked
    End Sub
End Class

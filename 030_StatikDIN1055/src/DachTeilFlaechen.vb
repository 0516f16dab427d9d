''' <summary>
''' One roof sub-area for the snow load of Statik_DIN1055_T5Iso (the fields of
''' StatikParameterDIN1055T5_2005_Teilflaechen).
''' </summary>
Public Class DachTeilFlaechen
    Public ALFA_Grad As Single
    Public mue1 As Single
    Public mue2 As Single
    Public si As Single
    Public Schneefanggitter As Boolean
    Public b_Fanggitter As Single
    Public Se As Single
    Public Fs As Single
End Class

''' <summary>
''' Plain data holder with six public Single values and four lists of Single arrays; it has no logic
''' of its own.
''' </summary>
Public Class StructOut

    Public x0 As Single, x1 As Single, y0 As Single, y1 As Single, l As Single, phi As Single
    Public ui As New List(Of Single())
    Public uk As New List(Of Single())
    Public si As New List(Of Single())
    Public sk As New List(Of Single())

End Class

''' <summary>
''' Output object of the Iso tension-perpendicular check. StatikM10_BerechnungIso creates it with
''' its DB control; no report of its own is built from it (M06 prints the M10 values itself).
''' </summary>
Public Class StatikM10_AusgabeIso
    Dim MyDBControl As MyDBCom.DBManagement

    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        Me.MyDBControl = CurDBControl
    End Sub
End Class

Public Class StatikM08_AusgabeIso
    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
    End Sub
End Class

Namespace Global.StatikAusklinkung
    ''' <summary>
    ''' Notch (Ausklinkung) calculation object that frm_Modul03, frm_Modul03_PRIROTO and
    ''' frm_Modul03_SOLLAVO hold as a field; none of them uses a member of it.
    ''' </summary>
    Public Class StatikAusklinkungClass
    End Class
End Namespace

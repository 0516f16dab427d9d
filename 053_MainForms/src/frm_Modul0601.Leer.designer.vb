Partial Class frm_Modul0601
    Inherits System.Windows.Forms.Form

End Class

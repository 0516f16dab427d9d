Partial Public Class frm_Modul14
    Inherits System.Windows.Forms.Form


End Class

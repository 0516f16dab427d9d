Partial Class frm_Modul06
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents PicSystemImage3D As System.Windows.Forms.Control
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton
End Class

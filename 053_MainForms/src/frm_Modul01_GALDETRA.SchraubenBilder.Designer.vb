Partial Class frm_Modul01_GALDETRA
    Inherits System.Windows.Forms.Form

    Friend WithEvents txt_SrTyp As MyControls.MyTextBox
    Friend WithEvents lab_t54head As System.Windows.Forms.Label
    Friend WithEvents lab_t53head As System.Windows.Forms.Label
    Friend WithEvents lab_t52head As System.Windows.Forms.Label
    Friend WithEvents lab_t51head As System.Windows.Forms.Label
    Friend WithEvents Tree_VM As System.Windows.Forms.TreeView
    Friend WithEvents btn_P05 As System.Windows.Forms.Button
    Friend WithEvents P06 As System.Windows.Forms.Panel
    Friend WithEvents txt_Pakete As MyControls.MyTextBox
    Friend WithEvents lab_t61head As System.Windows.Forms.Label
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents btn_P06 As System.Windows.Forms.Button
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V1 As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V2B As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_BereichePult As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V2 As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V1B As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_BereicheSattel As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V0 As System.Windows.Forms.PictureBox
    Friend WithEvents dd_SelVM As System.Windows.Forms.ComboBox
    Friend WithEvents txt_dd_SelVM As MyControls.MyTextBox
    Friend WithEvents lab_t48head As System.Windows.Forms.Label
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents opt_GL17 As System.Windows.Forms.RadioButton
    Friend WithEvents lab_t48_4 As System.Windows.Forms.Label
    Friend WithEvents txt_qWind As MyControls.MyTextBox
    Friend WithEvents lab_t27index As System.Windows.Forms.Label
    Friend WithEvents lab_t27unit As System.Windows.Forms.Label
    Friend WithEvents lab_t27symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t27head As System.Windows.Forms.Label
    Friend WithEvents opt_WLZ0 As System.Windows.Forms.RadioButton
    Friend WithEvents lab_t48_2 As System.Windows.Forms.Label
    Friend WithEvents lab_t48_3 As System.Windows.Forms.Label
    Friend WithEvents lab_t48_1 As System.Windows.Forms.Label
End Class

Partial Class frm_Modul03_SOLLAVO
    Inherits System.Windows.Forms.Form

    Friend WithEvents lab_t15unit As System.Windows.Forms.Label
    Friend WithEvents lab_t15symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t15head As System.Windows.Forms.Label
    Friend WithEvents txt_Vorgebohrt As MyControls.MyTextBox
    Friend WithEvents opt16B As System.Windows.Forms.RadioButton
    Friend WithEvents opt16A As System.Windows.Forms.RadioButton
    Friend WithEvents lab_t14head As System.Windows.Forms.Label
    Friend WithEvents lab_t13head As System.Windows.Forms.Label
    Friend WithEvents lab_t12head As System.Windows.Forms.Label
    Friend WithEvents lab_t11head As System.Windows.Forms.Label
    Friend WithEvents grp12 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Schichtfolge As MyControls.MyTextBox
    Friend WithEvents opt15 As System.Windows.Forms.RadioButton
    Friend WithEvents opt14 As System.Windows.Forms.RadioButton
    Friend WithEvents opt13 As System.Windows.Forms.RadioButton
    Friend WithEvents grp11 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Schnittigkeit As MyControls.MyTextBox
    Friend WithEvents opt11B As System.Windows.Forms.RadioButton
    Friend WithEvents opt11A As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.Button
    Friend WithEvents btn_P05 As System.Windows.Forms.Button
    Friend WithEvents btn_P04 As System.Windows.Forms.Button
    Friend WithEvents btn_P02 As System.Windows.Forms.Button
    Friend WithEvents btn_P01 As System.Windows.Forms.Button
End Class

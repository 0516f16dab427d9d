Partial Class frm_Modul06_SOLLAVO
    Inherits System.Windows.Forms.Form

    Friend WithEvents lab_FKLBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil1 As System.Windows.Forms.ComboBox

    Friend WithEvents lab_MatBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil1 As System.Windows.Forms.ComboBox

    Friend WithEvents btn_P01 As System.Windows.Forms.Button

    Friend WithEvents P02 As System.Windows.Forms.Panel
    Friend WithEvents grp24 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_HTLager As MyControls.MyTextBox
    Friend WithEvents opt22B As System.Windows.Forms.RadioButton
    Friend WithEvents opt22A As System.Windows.Forms.RadioButton
    Friend WithEvents grp23 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_SrBild As MyControls.MyTextBox
    Friend WithEvents opt21B As System.Windows.Forms.RadioButton
    Friend WithEvents opt21A As System.Windows.Forms.RadioButton
    Friend WithEvents grp22 As System.Windows.Forms.GroupBox
    Friend WithEvents dd_nVMGrp As System.Windows.Forms.ComboBox
    Friend WithEvents lab_t23index As System.Windows.Forms.Label
    Friend WithEvents txt_nVMGrp As MyControls.MyTextBox
    Friend WithEvents lab_t23unit As System.Windows.Forms.Label
    Friend WithEvents lab_t23symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t23head As System.Windows.Forms.Label
    Friend WithEvents grp21 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents opt23B As System.Windows.Forms.RadioButton
    Friend WithEvents opt23A As System.Windows.Forms.RadioButton
    Friend WithEvents txt_AlfaSr As MyControls.MyTextBox
    Friend WithEvents txt_AlfaH As MyControls.MyTextBox
    Friend WithEvents lab_t22index As System.Windows.Forms.Label
    Friend WithEvents lab_t22unit As System.Windows.Forms.Label
    Friend WithEvents lab_t22symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t22head As System.Windows.Forms.Label
    Friend WithEvents txt_AlfaV As MyControls.MyTextBox
    Friend WithEvents lab_t21index As System.Windows.Forms.Label
    Friend WithEvents lab_t21unit As System.Windows.Forms.Label
    Friend WithEvents lab_t21symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t21head As System.Windows.Forms.Label
    Friend WithEvents btn_P02 As System.Windows.Forms.Button
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents btn_P03 As System.Windows.Forms.Button
    Friend WithEvents grp_Belastung As System.Windows.Forms.GroupBox
    Friend WithEvents txt_V_d As MyControls.MyTextBox
    Friend WithEvents lab_t31index As System.Windows.Forms.Label
    Friend WithEvents lab_t31unit As System.Windows.Forms.Label
    Friend WithEvents lab_t31symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t31head As System.Windows.Forms.Label
    Friend WithEvents grp_LED As System.Windows.Forms.GroupBox
    Friend WithEvents txt_LED As MyControls.MyTextBox
    Friend WithEvents opt_LED5 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp_NKL As System.Windows.Forms.GroupBox
    Friend WithEvents txt_NKL As MyControls.MyTextBox
    Friend WithEvents opt_NKL3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NKL2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NKL1 As System.Windows.Forms.RadioButton
    Friend WithEvents P04 As System.Windows.Forms.Panel
    Friend WithEvents txt_lSr As MyControls.MyTextBox
    Friend WithEvents txt_dSr As MyControls.MyTextBox
    Friend WithEvents txt_Kopfform As MyControls.MyTextBox
    Friend WithEvents txt_SrTyp As MyControls.MyTextBox
    Friend WithEvents lab_t44head As System.Windows.Forms.Label
    Friend WithEvents lab_t43head As System.Windows.Forms.Label
    Friend WithEvents lab_t42head As System.Windows.Forms.Label
    Friend WithEvents lab_t41head As System.Windows.Forms.Label
    Friend WithEvents Tree_VM As System.Windows.Forms.TreeView
    Friend WithEvents btn_P04 As System.Windows.Forms.Button
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents btn_P05 As System.Windows.Forms.Button
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents lab_t01head As System.Windows.Forms.Label

End Class

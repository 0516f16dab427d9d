Partial Class frm_Modul14_SOLLAVO
    Inherits System.Windows.Forms.Form

    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents grp34 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Richtung As MyControls.MyTextBox
    Friend WithEvents opt33B As System.Windows.Forms.RadioButton
    Friend WithEvents opt33A As System.Windows.Forms.RadioButton
    Friend WithEvents grp32 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_vorgebohrt As MyControls.MyTextBox
    Friend WithEvents txt_sVM As MyControls.MyTextBox
    Friend WithEvents cbox_31 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_ALFA_Sr_GRAD As MyControls.MyTextBox
    Friend WithEvents txt_VMAnordnung As MyControls.MyTextBox
    Friend WithEvents opt32C As System.Windows.Forms.RadioButton
    Friend WithEvents opt32B As System.Windows.Forms.RadioButton
    Friend WithEvents opt32A As System.Windows.Forms.RadioButton
    Friend WithEvents grp24 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_FKLBauteil2 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil2 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt_h2 As MyControls.MyTextBox
    Friend WithEvents lab_t22index As System.Windows.Forms.Label
    Friend WithEvents lab_t22unit As System.Windows.Forms.Label
    Friend WithEvents lab_t22symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t22head As System.Windows.Forms.Label
    Friend WithEvents txt_b2 As MyControls.MyTextBox
    Friend WithEvents lab_t21index As System.Windows.Forms.Label
    Friend WithEvents lab_t21unit As System.Windows.Forms.Label
    Friend WithEvents lab_t21symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t21head As System.Windows.Forms.Label
    Friend WithEvents grp12 As System.Windows.Forms.GroupBox
    Friend WithEvents lab_t14index As System.Windows.Forms.Label
    Friend WithEvents lab_t14unit As System.Windows.Forms.Label
    Friend WithEvents lab_t14symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t14head As System.Windows.Forms.Label
    Friend WithEvents txt_LSys As MyControls.MyTextBox
    Friend WithEvents lab_t13index As System.Windows.Forms.Label
    Friend WithEvents lab_t13unit As System.Windows.Forms.Label
    Friend WithEvents lab_t13symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t13head As System.Windows.Forms.Label
    Friend WithEvents lab_t25index As System.Windows.Forms.Label
    Friend WithEvents lab_t25unit As System.Windows.Forms.Label
    Friend WithEvents lab_t25symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t25head As System.Windows.Forms.Label

End Class

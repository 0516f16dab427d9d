Partial Class frm_Modul07
    Inherits System.Windows.Forms.Form

    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents grp14 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Scherfugen As MyControls.MyTextBox
    Friend WithEvents opt12B As System.Windows.Forms.RadioButton
    Friend WithEvents opt12A As System.Windows.Forms.RadioButton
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
    Friend WithEvents grp31 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents txt_SrVar As MyControls.MyTextBox
    Friend WithEvents MainPanelM07 As System.Windows.Forms.Panel
    Friend WithEvents opt31B As System.Windows.Forms.RadioButton
    Friend WithEvents opt31A As System.Windows.Forms.RadioButton
    Friend WithEvents txt_BetaSr As MyControls.MyTextBox
    Friend WithEvents lab_t32index As System.Windows.Forms.Label
    Friend WithEvents lab_t32unit As System.Windows.Forms.Label
    Friend WithEvents lab_t32symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t32head As System.Windows.Forms.Label
    Friend WithEvents txt_sVM As MyControls.MyTextBox
    Friend WithEvents lab_t31index As System.Windows.Forms.Label
    Friend WithEvents lab_t31unit As System.Windows.Forms.Label
    Friend WithEvents lab_t31symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t31head As System.Windows.Forms.Label
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
End Class

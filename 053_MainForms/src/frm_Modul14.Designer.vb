Partial Class frm_Modul14
    Inherits System.Windows.Forms.Form

    Friend WithEvents opt33B As System.Windows.Forms.RadioButton
    Friend WithEvents lab_t31head As System.Windows.Forms.Label
    Friend WithEvents txt_vorgebohrt As MyControls.MyTextBox
    Friend WithEvents txt_sVM As MyControls.MyTextBox
    Friend WithEvents lab_t32index As System.Windows.Forms.Label
    Friend WithEvents lab_t32unit As System.Windows.Forms.Label
    Friend WithEvents lab_t32symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t32head As System.Windows.Forms.Label
    Friend WithEvents cbox_31 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_Richtung As MyControls.MyTextBox
    Friend WithEvents txt_gRest As MyControls.MyTextBox
    Friend WithEvents lab_t43index As System.Windows.Forms.Label
    Friend WithEvents lab_t43unit As System.Windows.Forms.Label
    Friend WithEvents lab_t43symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t43head As System.Windows.Forms.Label
End Class

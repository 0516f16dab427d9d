Partial Class frm_Modul_St01
    Inherits System.Windows.Forms.Form

    Friend WithEvents P03 As System.Windows.Forms.Panel

    Friend WithEvents txt_dH As MyControls.MyTextBox
    Friend WithEvents txt_DN2 As MyControls.MyTextBox
    Friend WithEvents txt_optsAdd As MyControls.MyTextBox
    Friend WithEvents txt_sk As MyControls.MyTextBox
    Friend WithEvents txt_StSys As MyControls.MyTextBox
    Friend WithEvents txt_LSys As MyControls.MyTextBox
    Friend WithEvents lab_t35i As System.Windows.Forms.Label
    Friend WithEvents lab_t35u As System.Windows.Forms.Label
    Friend WithEvents lab_t35s As System.Windows.Forms.Label
    Friend WithEvents lab_t35h As System.Windows.Forms.Label
    Friend WithEvents lab_t34i As System.Windows.Forms.Label
    Friend WithEvents lab_t34u As System.Windows.Forms.Label
    Friend WithEvents lab_t34s As System.Windows.Forms.Label
    Friend WithEvents lab_t34h As System.Windows.Forms.Label
    Friend WithEvents lab_t33i As System.Windows.Forms.Label
    Friend WithEvents lab_t33u As System.Windows.Forms.Label
    Friend WithEvents lab_t33s As System.Windows.Forms.Label
    Friend WithEvents lab_t33h As System.Windows.Forms.Label
    Friend WithEvents lab_t32i As System.Windows.Forms.Label
    Friend WithEvents lab_t32u As System.Windows.Forms.Label
    Friend WithEvents lab_t32s As System.Windows.Forms.Label
    Friend WithEvents lab_t32h As System.Windows.Forms.Label
    Friend WithEvents lab_t31i As System.Windows.Forms.Label
    Friend WithEvents lab_t31u As System.Windows.Forms.Label
    Friend WithEvents lab_t31s As System.Windows.Forms.Label
    Friend WithEvents lab_t31h As System.Windows.Forms.Label
    Friend WithEvents opt31c As System.Windows.Forms.RadioButton
    Friend WithEvents opt31b As System.Windows.Forms.RadioButton
    Friend WithEvents opt31a As System.Windows.Forms.RadioButton
    Friend WithEvents imgListSys As System.Windows.Forms.ImageList
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents btn_SearchWLZ As System.Windows.Forms.Button
    Friend WithEvents picBox_Sattel As System.Windows.Forms.PictureBox
    Friend WithEvents picBox_Pult As System.Windows.Forms.PictureBox
    Friend WithEvents picBox_Walm As System.Windows.Forms.PictureBox
    Friend WithEvents picBox_Flach As System.Windows.Forms.PictureBox
    Friend WithEvents picBox_SamSattel As System.Windows.Forms.PictureBox
    Friend WithEvents picBox_SamShed As System.Windows.Forms.PictureBox
    Friend WithEvents picBox_SamSprung As System.Windows.Forms.PictureBox
    Friend WithEvents txt_b1 As MyControls.MyTextBox
    Friend WithEvents opt31d As System.Windows.Forms.RadioButton
    Friend WithEvents WebClient1 As System.Net.WebClient
    Friend WithEvents opt20a As System.Windows.Forms.RadioButton
    Friend WithEvents opt20b As System.Windows.Forms.RadioButton
    Friend WithEvents opt20c As System.Windows.Forms.RadioButton
    Friend WithEvents txt_optSys As MyControls.MyTextBox
End Class

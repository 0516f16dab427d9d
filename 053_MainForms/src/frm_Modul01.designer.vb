Partial Class frm_Modul01
    Inherits System.Windows.Forms.Form

    Private CheckCurrentTextBox As Boolean = True
    Private ColOfPanels As New System.Collections.ArrayList
    Private ColOfPanelButtons As New System.Collections.ArrayList
    Private ColOfMyControlInM01 As New System.Collections.ArrayList
    Private CalculationDone As Boolean = False
    Private ListeStandortSituation(3) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V2 As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V2B As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V1B As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V1 As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_BereichePult As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_BereicheSattel As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V0 As System.Windows.Forms.PictureBox
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents txt_Mail As MyControls.MyTextBox
    Friend WithEvents lab_t17head As System.Windows.Forms.Label
    Friend WithEvents txt_Fax As MyControls.MyTextBox
    Friend WithEvents lab_t16head As System.Windows.Forms.Label
    Friend WithEvents txt_Tel As MyControls.MyTextBox
    Friend WithEvents lab_t15head As System.Windows.Forms.Label
    Friend WithEvents txt_Ort As MyControls.MyTextBox
    Friend WithEvents lab_t14head As System.Windows.Forms.Label
    Friend WithEvents txt_Strasse As MyControls.MyTextBox
    Friend WithEvents lab_t13head As System.Windows.Forms.Label
    Friend WithEvents txt_Auftrag As MyControls.MyTextBox
    Friend WithEvents lab_t12head As System.Windows.Forms.Label
    Friend WithEvents txt_Projekt As MyControls.MyTextBox
    Friend WithEvents lab_t11head As System.Windows.Forms.Label
    Friend WithEvents P02 As System.Windows.Forms.Panel
    Friend WithEvents grp24 As System.Windows.Forms.GroupBox
    Friend WithEvents dd_Standort As System.Windows.Forms.ComboBox
    Friend WithEvents txt_ddOrt As MyControls.MyTextBox
    Friend WithEvents txt_optWLZ As MyControls.MyTextBox
    Friend WithEvents opt_WLZ4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_WLZ3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_WLZ2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_WLZ1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp22 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_eSp As MyControls.MyTextBox
    Friend WithEvents lab_t22index As System.Windows.Forms.Label
    Friend WithEvents lab_t22unit As System.Windows.Forms.Label
    Friend WithEvents lab_t22symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t22head As System.Windows.Forms.Label
    Friend WithEvents txt_DN As MyControls.MyTextBox
    Friend WithEvents lab_t21index As System.Windows.Forms.Label
    Friend WithEvents lab_t21unit As System.Windows.Forms.Label
    Friend WithEvents lab_t21symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t21head As System.Windows.Forms.Label
    Friend WithEvents txt_optDach As MyControls.MyTextBox
    Friend WithEvents lab_t26head As System.Windows.Forms.Label
    Friend WithEvents opt25 As System.Windows.Forms.RadioButton
    Friend WithEvents opt24 As System.Windows.Forms.RadioButton
    Friend WithEvents txt_lSp As MyControls.MyTextBox
    Friend WithEvents lab_t23index As System.Windows.Forms.Label
    Friend WithEvents lab_t23unit As System.Windows.Forms.Label
    Friend WithEvents lab_t23symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t23head As System.Windows.Forms.Label
    Friend WithEvents txt_A As MyControls.MyTextBox
    Friend WithEvents lab_t24index As System.Windows.Forms.Label
    Friend WithEvents lab_t24unit As System.Windows.Forms.Label
    Friend WithEvents lab_t24symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t24head As System.Windows.Forms.Label
    Friend WithEvents grp21 As System.Windows.Forms.GroupBox
    Friend WithEvents lab_t25index As System.Windows.Forms.Label
    Friend WithEvents lab_t25unit As System.Windows.Forms.Label
    Friend WithEvents lab_t25symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t25head As System.Windows.Forms.Label
    Friend WithEvents txt_optHoehe As MyControls.MyTextBox
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents grp32 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_opts As MyControls.MyTextBox
    Friend WithEvents lab_t32index As System.Windows.Forms.Label
    Friend WithEvents lab_t32unit As System.Windows.Forms.Label
    Friend WithEvents lab_t32symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t32head As System.Windows.Forms.Label
    Friend WithEvents opt_s5 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_s4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_s3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_s2 As System.Windows.Forms.RadioButton
End Class

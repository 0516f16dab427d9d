Imports OleDb
Imports DBCom.ReadData
Imports MyControls
Partial Public Class frm_Modul03_PRIROTO
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form-Designer generierter Code "

    Friend WithEvents lab_MatBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil1 As System.Windows.Forms.ComboBox
    Friend WithEvents P06 As System.Windows.Forms.Panel
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents lab_t54head As System.Windows.Forms.Label
    Friend WithEvents lab_t53head As System.Windows.Forms.Label
    Friend WithEvents lab_t52head As System.Windows.Forms.Label
    Friend WithEvents lab_t51head As System.Windows.Forms.Label
    Friend WithEvents P04 As System.Windows.Forms.Panel
    Friend WithEvents lab_t43index As System.Windows.Forms.Label
    Friend WithEvents lab_t43unit As System.Windows.Forms.Label
    Friend WithEvents lab_t43symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t43head As System.Windows.Forms.Label
    Friend WithEvents lab_t42index As System.Windows.Forms.Label
    Friend WithEvents lab_t42unit As System.Windows.Forms.Label
    Friend WithEvents lab_t42symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t42head As System.Windows.Forms.Label
    Friend WithEvents lab_t41index As System.Windows.Forms.Label
    Friend WithEvents lab_t41unit As System.Windows.Forms.Label
    Friend WithEvents lab_t41symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t41head As System.Windows.Forms.Label
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents grp31 As System.Windows.Forms.GroupBox
    Friend WithEvents lab_t31index As System.Windows.Forms.Label
    Friend WithEvents lab_t31unit As System.Windows.Forms.Label
    Friend WithEvents lab_t31symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t31head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil3 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil3 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil3 As System.Windows.Forms.Label
    Friend WithEvents lab_MatBauteil3 As System.Windows.Forms.Label
    Friend WithEvents lab_t33head As System.Windows.Forms.Label
    Friend WithEvents lab_t32head As System.Windows.Forms.Label
    Friend WithEvents lab_t34head As System.Windows.Forms.Label
    Friend WithEvents lab_t35head As System.Windows.Forms.Label
    Friend WithEvents pic_M03_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents txt_starr As MyControls.MyTextBox
    Friend WithEvents dd_FKLBauteil3 As System.Windows.Forms.ComboBox
    Friend WithEvents dd_MatBauteil3 As System.Windows.Forms.ComboBox
    Friend WithEvents opt31A As System.Windows.Forms.RadioButton
    Friend WithEvents opt31B As System.Windows.Forms.RadioButton
    Friend WithEvents txt_t3 As MyControls.MyTextBox
    Friend WithEvents ContextMenuVM As System.Windows.Forms.ContextMenu
    Friend WithEvents AddVM As System.Windows.Forms.MenuItem
    Friend WithEvents P07 As System.Windows.Forms.Panel
    Friend WithEvents lab77h As System.Windows.Forms.Label
    Friend WithEvents txt_TFKKopf As MyControls.MyTextBox
    Friend WithEvents dd_TFKKopf As System.Windows.Forms.ComboBox
    Friend WithEvents lab76h As System.Windows.Forms.Label
    Friend WithEvents txt_TFKSchaft As MyControls.MyTextBox
    Friend WithEvents dd_TFKSchaft As System.Windows.Forms.ComboBox
    Friend WithEvents txt_fuk As MyControls.MyTextBox
    Friend WithEvents lab75i As System.Windows.Forms.Label
    Friend WithEvents lab75u As System.Windows.Forms.Label
    Friend WithEvents lab75s As System.Windows.Forms.Label
    Friend WithEvents lab75h As System.Windows.Forms.Label
    Friend WithEvents txt_ls As MyControls.MyTextBox
    Friend WithEvents lab74i As System.Windows.Forms.Label
    Friend WithEvents lab74u As System.Windows.Forms.Label
    Friend WithEvents lab74s As System.Windows.Forms.Label
    Friend WithEvents lab74h As System.Windows.Forms.Label
    Friend WithEvents txt_dk As MyControls.MyTextBox
    Friend WithEvents lab73i As System.Windows.Forms.Label
    Friend WithEvents lab73u As System.Windows.Forms.Label
    Friend WithEvents lab73s As System.Windows.Forms.Label
    Friend WithEvents lab73h As System.Windows.Forms.Label
    Friend WithEvents txt_d1 As MyControls.MyTextBox
    Friend WithEvents lab72i As System.Windows.Forms.Label
    Friend WithEvents lab72u As System.Windows.Forms.Label
    Friend WithEvents lab72s As System.Windows.Forms.Label
    Friend WithEvents lab72h As System.Windows.Forms.Label
    Friend WithEvents txt_Bez As MyControls.MyTextBox
    Friend WithEvents lab71i As System.Windows.Forms.Label
    Friend WithEvents lab71u As System.Windows.Forms.Label

#End Region

End Class

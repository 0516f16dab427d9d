Imports MyDBCom
Imports MyControls
Imports Ausgabe
Imports MaterialVerwalten
Imports LastfallKombination
Imports SteuerelementeVerwalten
Imports VMTreeVerwalten
Imports StatikM0601

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Modul0601
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainPanelM0601 As System.Windows.Forms.Panel
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents P02 As System.Windows.Forms.Panel
    Friend WithEvents grp22 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_VerbundSys As MyControls.MyTextBox
    Friend WithEvents opt22C As System.Windows.Forms.RadioButton
    Friend WithEvents opt22B As System.Windows.Forms.RadioButton
    Friend WithEvents opt22A As System.Windows.Forms.RadioButton
    Friend WithEvents grp21 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Konstruktion As MyControls.MyTextBox
    Friend WithEvents opt21C As System.Windows.Forms.RadioButton
    Friend WithEvents opt21B As System.Windows.Forms.RadioButton
    Friend WithEvents opt21A As System.Windows.Forms.RadioButton
    Friend WithEvents opt22D As System.Windows.Forms.RadioButton
    Friend WithEvents opt21D As System.Windows.Forms.RadioButton
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents grp33 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_hBeton As MyControls.MyTextBox
    Friend WithEvents lab_t35index As System.Windows.Forms.Label
    Friend WithEvents lab_t35unit As System.Windows.Forms.Label
    Friend WithEvents lab_t35symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t35head As System.Windows.Forms.Label
    Friend WithEvents grp32 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_hT2 As MyControls.MyTextBox
    Friend WithEvents lab_t34index As System.Windows.Forms.Label
    Friend WithEvents lab_t34unit As System.Windows.Forms.Label
    Friend WithEvents lab_t34symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t34head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil2 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil2 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents grp31 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_bT2 As MyControls.MyTextBox
    Friend WithEvents lab_t33index As System.Windows.Forms.Label
    Friend WithEvents lab_t33unit As System.Windows.Forms.Label
    Friend WithEvents lab_t33symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t33head As System.Windows.Forms.Label
    Friend WithEvents txt_hT1 As MyControls.MyTextBox
    Friend WithEvents lab_t32index As System.Windows.Forms.Label
    Friend WithEvents lab_t32unit As System.Windows.Forms.Label
    Friend WithEvents lab_t32symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t32head As System.Windows.Forms.Label
    Friend WithEvents txt_bT1 As MyControls.MyTextBox
    Friend WithEvents lab_t31index As System.Windows.Forms.Label
    Friend WithEvents lab_t31unit As System.Windows.Forms.Label
    Friend WithEvents lab_t31symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t31head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil1 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil1 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil1 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil1 As System.Windows.Forms.ComboBox
    Friend WithEvents CHECK_Stoss As System.Windows.Forms.CheckBox
    Friend WithEvents txt_CHECK_Stoss As MyControls.MyTextBox
    Friend WithEvents grp23 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_CHECK_Wand As MyControls.MyTextBox
    Friend WithEvents CHECKBOX_Wand As System.Windows.Forms.CheckBox
    Friend WithEvents P04 As System.Windows.Forms.Panel
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents txt_lSr As MyControls.MyTextBox
    Friend WithEvents txt_dSr As MyControls.MyTextBox
    Friend WithEvents txt_Kopfform As MyControls.MyTextBox
    Friend WithEvents txt_SrTyp As MyControls.MyTextBox
    Friend WithEvents lab_t54head As System.Windows.Forms.Label
    Friend WithEvents lab_t53head As System.Windows.Forms.Label
    Friend WithEvents lab_t52head As System.Windows.Forms.Label
    Friend WithEvents lab_t51head As System.Windows.Forms.Label
    Friend WithEvents Tree_VM As System.Windows.Forms.TreeView
    Friend WithEvents P06 As System.Windows.Forms.Panel
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents btn_P06 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P05 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P04 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P02 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents TabConLoads As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MyLoadImageList As System.Windows.Forms.ImageList
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txt_LastTyp11 As MyControls.MyTextBox
    Friend WithEvents txt_LastTyp21 As MyControls.MyTextBox
    Friend WithEvents txt_LastTyp31 As MyControls.MyTextBox
    Friend WithEvents grp12 As System.Windows.Forms.GroupBox
    Friend WithEvents TBox_L1 As MyControls.MyTextBox
    Friend WithEvents PicBox_StatSys As System.Windows.Forms.PictureBox
    Friend WithEvents TBox_L6 As MyControls.MyTextBox
    Friend WithEvents TBox_L5 As MyControls.MyTextBox
    Friend WithEvents TBox_L4 As MyControls.MyTextBox
    Friend WithEvents TBox_L3 As MyControls.MyTextBox
    Friend WithEvents TBox_L2 As MyControls.MyTextBox
    Friend WithEvents TBox_LLager1 As MyControls.MyTextBox
    Friend WithEvents TBox_LLager5 As MyControls.MyTextBox
    Friend WithEvents TBox_LLager4 As MyControls.MyTextBox
    Friend WithEvents TBox_LLager3 As MyControls.MyTextBox
    Friend WithEvents TBox_LLager2 As MyControls.MyTextBox
    Friend WithEvents txt_StSys As MyControls.MyTextBox
    Friend WithEvents btn_StSys As System.Windows.Forms.Button
    Friend WithEvents grp11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBox_e_cL As MyControls.MyTextBox
    Friend WithEvents TBox_e_cR As MyControls.MyTextBox
    Friend WithEvents grp14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TBox_eM As MyControls.MyTextBox
    Friend WithEvents grp13 As System.Windows.Forms.GroupBox
    Friend WithEvents opt101a As System.Windows.Forms.RadioButton
    Friend WithEvents opt102b As System.Windows.Forms.RadioButton
    Friend WithEvents opt102a As System.Windows.Forms.RadioButton
    Friend WithEvents opt103b As System.Windows.Forms.RadioButton
    Friend WithEvents opt103a As System.Windows.Forms.RadioButton
    Friend WithEvents opt101b As System.Windows.Forms.RadioButton
    Friend WithEvents TBox_Lager5 As MyControls.MyTextBox
    Friend WithEvents TBox_Lager4 As MyControls.MyTextBox
    Friend WithEvents TBox_Lager3 As MyControls.MyTextBox
    Friend WithEvents TBox_Lager2 As MyControls.MyTextBox
    Friend WithEvents TBox_Lager1 As MyControls.MyTextBox

    Private Const MY_NUM_BEAMS As Integer = 6

    Private OldButton As RadioButton
    Private CheckedButton As RadioButton

    Private CurPanelNr As Integer

    Private NameOfCurTBox As String
    Private StringStatSys As String

    Private CurLagerNr As Integer                                    'Lager Number

    Private Einsetze3DGrafik As Boolean
    Private CurBtnPlatenEnde As Button

    Private MyGraph As System.Drawing.Graphics
    Private MySysBMP As Image                               'Bild für-Schriftfeld

    Private MyStatikM0601_Berechnung_Obj As StatikM0601_Berechnung
    Private _StatikM0601_Ausgabe_Obj As StatikM0601_Ausgabe
    Private _StatikM0601_Grafik_Obj As StatikM0601_Grafik
    Private _DBCom As DBCommands

    Private _FIRM As String
    Private _GlobalBackroundColor As System.Drawing.Color

    Private _ComboBoxVerwaltenObj As ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As AusgabeFormel
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwaltenClass

    Private _LastfallKombinationObj As LastfallKombinationClass

End Class

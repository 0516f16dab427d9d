' Declares part of a Windows Forms form whose shown code holds its state. That state includes
' WithEvents controls for two input group boxes, lists of panels and panel buttons, and the radio
' buttons last and currently selected. It also holds a calculation object, bitmaps and graphics
' for results and printing, and helper objects for database, language, combo boxes, text boxes,
' materials and output. The constructor only builds the designer layout, and Dispose releases the
' component container before the base form. Other members of this partial class share these
' private and Friend fields as common state.
Partial Public Class frm_Modul06
    Inherits System.Windows.Forms.Form

#Region "Variablendeklartion"

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents so methods of this class can bind to their events
    ''' with Handles clauses, and Friend exposes them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents lab_t01head As System.Windows.Forms.Label
    Friend WithEvents MainPanelM06 As System.Windows.Forms.Panel
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents grp12 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_hNT As MyControls.MyTextBox
    Friend WithEvents lab_t14index As System.Windows.Forms.Label
    Friend WithEvents lab_t14unit As System.Windows.Forms.Label
    Friend WithEvents lab_t14symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t14head As System.Windows.Forms.Label
    Friend WithEvents txt_bNT As MyControls.MyTextBox
    Friend WithEvents lab_t13index As System.Windows.Forms.Label
    Friend WithEvents lab_t13unit As System.Windows.Forms.Label
    Friend WithEvents lab_t13symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t13head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil2 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil2 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents grp11 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_VarHT As MyControls.MyTextBox
    Friend WithEvents opt11B As System.Windows.Forms.RadioButton
    Friend WithEvents opt11A As System.Windows.Forms.RadioButton
    Friend WithEvents txt_hHT As MyControls.MyTextBox
    Friend WithEvents lab_t12index As System.Windows.Forms.Label
    Friend WithEvents lab_t12unit As System.Windows.Forms.Label
    Friend WithEvents lab_t12symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t12head As System.Windows.Forms.Label

    ''' <summary>
    ''' Typed as Object and not declared WithEvents, so no Handles clause can attach to it and its
    ''' members are resolved at run time.
    ''' </summary>
    Friend UserControl11 As Object

    ''' <summary>
    ''' ColOfPanels是一个动态数组，用于存储面板对象。
    ''' </summary>
    Private ColOfPanels As New ArrayList
    ''' <summary>
    ''' ColOfPanelButtons动态数组用于存储面板按钮
    ''' </summary>
    Private ColOfPanelButtons As New ArrayList

    ''' <summary>
    ''' OldButton是一个RadioButton类型的变量，用于表示旧的按钮
    ''' </summary>
    Private OldButton As RadioButton

    ''' <summary>
    ''' CheckedButton表示当前被选中的按钮
    ''' </summary>
    Private CheckedButton As RadioButton

    ''' <summary>
    ''' NachweisM06是一个StatikM06_Berechnung.Statik_M06类型的对象。
    ''' </summary>
    Private NachweisM06 As StatikM06.StatikM06_Berechnung.Statik_M06

    ''' <summary>
    ''' ColOfMyControlInM06是一个动态数组，用于存储M06中的控件。
    ''' </summary>
    Private ColOfMyControlInM06 As New ArrayList

    ''' <summary>
    ''' 当前文本框的名称
    ''' </summary>
    Private NameOfCurTBox As String

    ''' <summary>
    ''' 当前面板的编号
    ''' </summary>
    Private CurPanelNr As Integer

    ''' <summary>
    ''' 记录计算是否已经完成
    ''' </summary>
    Private CalculationDone As Boolean = False

    ''' <summary>
    ''' SoluBMP表示一个Bitmap对象，用于计算过程的结果。
    ''' </summary>
    Private SoluBMP As Bitmap

    ''' <summary>
    ''' PrintArea是一个Graphics对象，用于在打印过程中绘图。
    ''' </summary>
    Private PrintArea As Graphics

    ''' <summary>
    ''' CurSysBMP是一个图片对象，用于保存系统图片。
    ''' </summary>
    Private CurSysBMP As Image

    ''' <summary>
    ''' Also held as Object, so calls on it are resolved at run time rather than against a
    ''' compile-time type.
    ''' </summary>
    Private MainViewport3D As Object

    ''' <summary>
    ''' Starts False, the Boolean default, until other code sets it.
    ''' </summary>
    Private Einsetze3DGrafik As Boolean

    Private _StatikM_Berechnung_Obj As StatikM06.StatikM06_Berechnung
    Private _StatikM_Ausgabe_Obj As StatikM06.StatikM06_Ausgabe
    ''' <summary>
    ''' Held as Object: StatikM06_Grafik derives from the WPF 3D classes, so a field of that type
    ''' would keep the form from loading where WPF is missing.
    ''' </summary>
    Private _StatikM_Grafik_Obj As Object
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String
    Private _GlobalBackroundColor As System.Drawing.Color

    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung

    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

    ''' <summary>
    ''' Unlike CalculationDone, this flag starts True.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True

    Private _Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF

    Private _ActivatedButtonColor As System.Drawing.Color
    Private _MovingButtonColor As System.Drawing.Color

#End Region

    ''' <summary>
    ''' Field initializers such as the ArrayLists and CalculationDone run before this body, so those
    ''' objects already exist when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Frees the container's components only on an explicit Dispose, not on the finalizer path
    ''' where disposing is False, and only when the container was created.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case and after the components, so the form itself is released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class

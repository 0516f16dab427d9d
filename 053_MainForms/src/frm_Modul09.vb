' Declares the controls and working fields of a Windows Forms dialog. The dialog's inputs are
' grouped into panels P01 to P05, and radio buttons btn_P01 to btn_P06 sit beside them. The form
' also keeps references to calculation, output, graphics, database, language, material, combo box,
' tree and text box helper objects, plus a bitmap and a Graphics for a result picture. The
' constructor builds the control tree, and the Dispose override releases the designer's component
' container before the base form cleans up.
Option Explicit On
Imports System.Math
Imports MyTextBox
Imports StatikM09.StatikM09_Berechnung
Imports StatikM09.Pic3DErgebnis
Imports StatikM09
Imports MyDBCom.KDBSprachbausteine
Imports MyDBCom
Imports MaterialVerwalten
Imports GlobaleVariablen
Imports DateiVerwaltung
Imports NormEinstellungen
Imports MyColorEinstellungen.MyColorClass
Imports Ausgabe
Imports StatikElemente.Statik_Elemente
Imports DemoModus
Imports StatikM09.StatikM09_Grafik
Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports VMTreeVerwalten
Imports Statik_DIN
Partial Public Class frm_Modul09
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control instance to one of them moves
    ''' any Handles-clause handlers to that instance. Friend makes each control reachable from
    ''' anywhere in the assembly, not only from this form.
    ''' </summary>
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents MainPanelM09 As System.Windows.Forms.Panel
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents grp_Traeger As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These inputs use the project's MyControls.MyTextBox type rather than the standard TextBox,
    ''' so their behaviour depends on that class.
    ''' </summary>
    Friend WithEvents txt_FKL As MyControls.MyTextBox
    Friend WithEvents txt_Mat As MyControls.MyTextBox
    Friend WithEvents txt_h As MyControls.MyTextBox
    Friend WithEvents txt_b As MyControls.MyTextBox
    Friend WithEvents lab_t12index As System.Windows.Forms.Label
    Friend WithEvents lab_t12unit As System.Windows.Forms.Label
    Friend WithEvents lab_t12symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t12head As System.Windows.Forms.Label
    Friend WithEvents lab_t11index As System.Windows.Forms.Label
    Friend WithEvents lab_t11unit As System.Windows.Forms.Label
    Friend WithEvents lab_t11symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t11head As System.Windows.Forms.Label
    Friend WithEvents lab_FKLTraeger As System.Windows.Forms.Label
    Friend WithEvents dd_FKLTraeger As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatTraeger As System.Windows.Forms.Label
    Friend WithEvents dd_MatTraeger As System.Windows.Forms.ComboBox
    Friend WithEvents P02 As System.Windows.Forms.Panel
    Friend WithEvents grp_Lage As System.Windows.Forms.GroupBox
    Friend WithEvents txt_L_A As MyControls.MyTextBox
    Friend WithEvents txt_L_V As MyControls.MyTextBox
    Friend WithEvents lab_t26index As System.Windows.Forms.Label
    Friend WithEvents lab_t26unit As System.Windows.Forms.Label
    Friend WithEvents lab_t26symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t26head As System.Windows.Forms.Label
    Friend WithEvents lab_t25index As System.Windows.Forms.Label
    Friend WithEvents lab_t25unit As System.Windows.Forms.Label
    Friend WithEvents lab_t25symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t25head As System.Windows.Forms.Label
    Friend WithEvents grp_Form As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' opt_Kreis and opt_Rec share grp_Form as their container, so WinForms keeps at most one of
    ''' them checked at a time.
    ''' </summary>
    Friend WithEvents opt_Kreis As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Rec As System.Windows.Forms.RadioButton
    Friend WithEvents txt_Form As MyControls.MyTextBox
    Friend WithEvents grp_AbmessungDB As System.Windows.Forms.GroupBox
    Friend WithEvents txt_a As MyControls.MyTextBox
    Friend WithEvents txt_h_d As MyControls.MyTextBox
    Friend WithEvents txt_h_ru As MyControls.MyTextBox
    Friend WithEvents txt_h_ro As MyControls.MyTextBox
    Friend WithEvents lab_t24index As System.Windows.Forms.Label
    Friend WithEvents lab_t24unit As System.Windows.Forms.Label
    Friend WithEvents lab_t24symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t24head As System.Windows.Forms.Label
    Friend WithEvents lab_t23index As System.Windows.Forms.Label
    Friend WithEvents lab_t23unit As System.Windows.Forms.Label
    Friend WithEvents lab_t23symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t23head As System.Windows.Forms.Label
    Friend WithEvents lab_t22index As System.Windows.Forms.Label
    Friend WithEvents lab_t22unit As System.Windows.Forms.Label
    Friend WithEvents lab_t22symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t22head As System.Windows.Forms.Label
    Friend WithEvents lab_t21index As System.Windows.Forms.Label
    Friend WithEvents lab_t21unit As System.Windows.Forms.Label
    Friend WithEvents lab_t21symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t21head As System.Windows.Forms.Label
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents grp_Belastung As System.Windows.Forms.GroupBox
    Friend WithEvents txt_M_d As MyControls.MyTextBox
    Friend WithEvents lab_t32index As System.Windows.Forms.Label
    Friend WithEvents lab_t32unit As System.Windows.Forms.Label
    Friend WithEvents lab_t32symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t32head As System.Windows.Forms.Label
    Friend WithEvents txt_V_d As MyControls.MyTextBox
    Friend WithEvents lab_t31index As System.Windows.Forms.Label
    Friend WithEvents lab_t31unit As System.Windows.Forms.Label
    Friend WithEvents lab_t31symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t31head As System.Windows.Forms.Label
    Friend WithEvents grp_LED As System.Windows.Forms.GroupBox
    Friend WithEvents txt_LED As MyControls.MyTextBox
    ''' <summary>
    ''' The five LED options are exclusive within grp_LED, and the three NKL options below are
    ''' exclusive within grp_NKL. Checking one clears the others in the same group box.
    ''' </summary>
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
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents btn_P06 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P05 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P04 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P02 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' At class level, Dim declares a private field. Both lists are untyped ArrayLists, so their
    ''' items come back as Object and must be cast before use as Panel or RadioButton.
    ''' </summary>
    Dim ColOfPanels As New ArrayList
    Dim ColOfPanelButtons As New ArrayList
    ''' <summary>
    ''' In VB.NET this one declaration gives both names the RadioButton type. Both start as Nothing
    ''' until they are assigned.
    ''' </summary>
    Dim OldButton, CheckedButton As RadioButton

    ''' <summary>
    ''' The field stays Nothing until a Statik_M09 instance is assigned, so any access before that
    ''' fails.
    ''' </summary>
    Dim NachweisM09 As Statik_M09
    Dim ColOfMyControlInM09 As New ArrayList

    Dim NameOfCurTBox As String
    ''' <summary>
    ''' CurPanelNr starts at 0 and NameOfCurTBox starts as Nothing, since neither has an
    ''' initializer.
    ''' </summary>
    Dim CurPanelNr As Integer
    Dim CalculationDone As Boolean = False

    ''' <summary>
    ''' SoluBMP, PrintArea and CurSysBMP all start as Nothing. A Graphics object holds an unmanaged
    ''' drawing handle until it is disposed.
    ''' </summary>
    Dim SoluBMP As Bitmap
    Dim PrintArea As Graphics
    Dim CurSysBMP As Image

    ''' <summary>
    ''' These helper references have no initializer, so each is Nothing until it is explicitly
    ''' created or assigned.
    ''' </summary>
    Private _StatikM_Berechnung_Obj As StatikM09.StatikM09_Berechnung 'Class für M09
    Private _StatikM_Ausgabe_Obj As StatikM09.StatikM09_Ausgabe 'Class für M09
    Private _StatikM_Grafik_Obj As StatikM09.StatikM09_Grafik

    Private _DBCom As DBCommands
    Private _Sprache As Spracheinstellungen
    Private _FIRM As String

    Private _GlobalBackroundColor As Color

    Private _ComboBoxVerwaltenObj As ComboBoxVerwalten 'Verwaltung der ComboBox
    Private _VM_TreeVerwaltenObj As VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As AusgabeFormel 'Klasse zur Ausgabe der Formeln
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwaltenClass

    'Setzt bzw. Verändert die angezeigten Werte im Dropdown-Hauptfeld
    Private CheckCurrentTextBox As Boolean = True

    Private _Statik_DIN_AnhangF_Obj As Statik_DIN_AnhangF

    ''' <summary>
    ''' InitializeComponent must run before any control field is read. Until it runs, every
    ''' WithEvents field above is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing argument is True when Dispose is called from code, and False when the
        ' finalizer calls it. Managed components are released only in the first case. The Nothing
        ' check covers a form whose designer never created a component container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must always run, even when there is no container, because it releases the
        ' form's window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class

' Declares a Windows form together with its controls and working state: radio buttons, panels,
' custom text boxes, labels, a tree view and picture boxes, plus private references to
' calculation, output, graphics, database, language, material and tree helper objects. The
' constructor builds the controls through InitializeComponent. Dispose frees the components
' container before handing off to the base form. Most state fields start as Nothing. Only the
' ArrayList collections and the two Boolean flags get initial values, so code reading any other
' reference has to allow for Nothing.
Option Explicit On
Option Strict On

Imports MyColorEinstellungen.ColorSettings
Imports GrafikGrundeinstellungen.GrundEinstellungen
Imports AllgemeineFormate.Formate
Imports System.ComponentModel
Imports SteuerelementeVerwalten

Imports MyTextBox.EventWrapper

Partial Public Class frm_Modul03
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for components owned by the form. Dispose only touches it when it is not Nothing,
    ''' so a form that never created it still closes without an exception.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent is the only step here. Code that reads the control fields declared below
    ''' has to run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True for an explicit Dispose call and False on the finalizer path. Other
        ' managed objects such as the container are released only in the first case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whatever the value of disposing, so the form's own window resources
        ' are always freed.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events. Assigning a
    ''' different control to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents MainPanelM03 As System.Windows.Forms.Panel
    Friend WithEvents btn_P06 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P05 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P04 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P02 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents P04 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The text box fields use the MyControls.MyTextBox type rather than the standard TextBox.
    ''' </summary>
    Friend WithEvents txt_lSr As MyControls.MyTextBox
    Friend WithEvents txt_dSr As MyControls.MyTextBox
    Friend WithEvents txt_Kopfform As MyControls.MyTextBox
    Friend WithEvents txt_SrTyp As MyControls.MyTextBox
    Friend WithEvents lab_t44head As System.Windows.Forms.Label
    Friend WithEvents lab_t43head As System.Windows.Forms.Label
    Friend WithEvents lab_t42head As System.Windows.Forms.Label
    Friend WithEvents lab_t41head As System.Windows.Forms.Label
    Friend WithEvents Tree_VM As System.Windows.Forms.TreeView
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents grp_Belastung As System.Windows.Forms.GroupBox
    Friend WithEvents txt_N_d As MyControls.MyTextBox
    Friend WithEvents lab_t33index As System.Windows.Forms.Label
    Friend WithEvents lab_t33unit As System.Windows.Forms.Label
    Friend WithEvents lab_t33symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t16unit As System.Windows.Forms.Label
    Friend WithEvents lab_t16symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t16head As System.Windows.Forms.Label
    Friend WithEvents txt_sVM As MyControls.MyTextBox
    Friend WithEvents lab_t15index As System.Windows.Forms.Label
    Friend WithEvents lab_t15unit As System.Windows.Forms.Label
    Friend WithEvents lab_t15symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t15head As System.Windows.Forms.Label
    Friend WithEvents txt_Vorgebohrt As MyControls.MyTextBox
    Friend WithEvents opt16B As System.Windows.Forms.RadioButton
    Friend WithEvents opt16A As System.Windows.Forms.RadioButton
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
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents pic_M03_1 As System.Windows.Forms.PictureBox

#Region "Deklarationen für den StatikteilM03:"
    'Variablen:'---------------------------------------
    Private ColOfPanels As New ArrayList
    ''' <summary>
    ''' ArrayList stores items as Object. Under Option Strict On, every item read back needs an
    ''' explicit cast such as CType or DirectCast to RadioButton or Panel.
    ''' </summary>
    Private ColOfPanelButtons As New ArrayList
    ''' <summary>
    ''' OldButton and CheckedButton start as Nothing, so the first comparison or property access on
    ''' either must check for that.
    ''' </summary>
    Private OldButton As RadioButton
    Private CheckedButton As RadioButton
    Private NachweisM03 As StatikM03.StatikM03_Berechnung.Statik_M03
    Private ColOfMyControlInM03 As New ArrayList
    Private NameOfCurTBox As String '---> Speichert den Namen der momentan verwendeten Textbox ab!
    ''' <summary>
    ''' CurPanelNr starts at 0 by Integer default.
    ''' </summary>
    Private CurPanelNr As Integer
    ''' <summary>
    ''' Starts False, so any check on it treats the form as not yet calculated until code sets it to
    ''' True.
    ''' </summary>
    Private CalculationDone As Boolean = False
    ''' <summary>
    ''' SoluBMP, PrintArea and CurSysBMP hold GDI+ objects, each of which wraps native resources
    ''' that are released through its Dispose method.
    ''' </summary>
    Private SoluBMP As Bitmap
    Private PrintArea As System.Drawing.Graphics
    Private CurSysBMP As System.Drawing.Image
    '---------------------------------------
    'In dieser Klasse können Routinen hinzugefügt werden,
    'die an beliebi7ger Stelle im Quelltext mit:
    ' Me._StatikM_Berechnung_Obj. anzusprechen sind!
    Private _StatikM_Berechnung_Obj As StatikM03.StatikM03_Berechnung
    ''' <summary>
    ''' The output object is declared alongside the calculation and graphics objects of the same
    ''' StatikM03 namespace.
    ''' </summary>
    Private _StatikM_Ausgabe_Obj As StatikM03.StatikM03_Ausgabe
    '---------------------------------------
    'In dieser Klasse können Routinen hinzugefügt werden,
    'die an beliebi7ger Stelle im Quelltext mit:
    ' Me._StatikM_Grafik_Obj. anzusprechen sind!
    Private _StatikM_Grafik_Obj As StatikM03.StatikM03_Grafik
#End Region
#Region "Deklarationen für Datenaustausch zwischen den Untermodulen:"
    ''' <summary>
    ''' Holds a MyDBCom.DBCommands reference, which is Nothing until assigned.
    ''' </summary>
    Private _DBCom As MyDBCom.DBCommands

#End Region
#Region "Deklarationen für Sprachverwaltung"
    ''' <summary>
    ''' The language settings object, the _FIRM string and the background color all start as Nothing
    ''' or the default Color.Empty.
    ''' </summary>
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String
    Private _GlobalBackroundColor As Color

#End Region
#Region "Deklarationen für Systemverwaltung in Statik_M03:"
    Private _ComboBoxVerwaltenObj As ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _frmMainMDI As MainForms.frm_MainMDI
    Private _TextBoxVerwaltungObj As TextBoxVerwaltung

    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass
#End Region
#Region "Deklarationen für Hilfsfunktion im Zusammenhang mit der Anzeige von Tooltipps für Controles in der Statik:"
    ''' <summary>
    ''' Starts True, unlike CalculationDone, so the text box check is active from the first use.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True
#End Region
#Region "Deklarationen für die Berücksichtigung von Ausklinkungen:"
    Private _StatikAusklinkungObj As StatikAusklinkung.StatikAusklinkungClass
#End Region
#Region "Deklarationen für Berücksichtigung der DIN vom 01.08.2009:"
    Private _Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF
#End Region
#Region "Deklarationen für Anzeige von bestimmten Besonderheiten in der Systemauswahl:"
    ''' <summary>
    ''' Both colors start as Color.Empty until assigned. Color.Empty is a default value, not a
    ''' visible color.
    ''' </summary>
    Private _ActivatedButtonColor As Color
    Private _MovingButtonColor As Color
#End Region
End Class

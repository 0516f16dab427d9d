' Partial form class holding the controls and working state of a multi-page input dialog: text
' boxes, labels, picture boxes, a tree view, panels and the radio buttons btn_P01 to btn_P06. Next
' to the controls it keeps calculation, output, database, language, combo box, tree and text box
' helper objects, plus flags and images for the current page, the current text box and whether a
' calculation has finished. The constructor only runs InitializeComponent, and Dispose releases
' the designer container before the base form cleans up. Option Strict Off allows late binding and
' implicit narrowing conversions here.
Option Strict Off

Imports MyDBCom.DBCommands
Imports MyDBCom.Spracheinstellungen

Imports StatikM01.StatikM01_Berechnung
Imports StatikM01.StatikM01_Ausgabe

Imports SteuerelementeVerwalten.ComboBoxVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports Lastannahmen.EC1Wrapper

Imports MyControls

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Modul01_DIN
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in the partial class attach to these controls'
    ''' events, and assigning a new control to the field moves those handlers to it automatically.
    ''' </summary>
    Friend WithEvents txt_E_Dae As MyControls.MyTextBox
    Friend WithEvents lab_t42index As System.Windows.Forms.Label
    Friend WithEvents lab_t42unit As System.Windows.Forms.Label
    Friend WithEvents lab_t42symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t42head As System.Windows.Forms.Label
    Friend WithEvents txt_d_Dae As MyControls.MyTextBox
    Friend WithEvents lab_t41index As System.Windows.Forms.Label
    Friend WithEvents lab_t41unit As System.Windows.Forms.Label
    Friend WithEvents lab_t41symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t41head As System.Windows.Forms.Label


    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents opt51C As System.Windows.Forms.RadioButton
    Friend WithEvents txt_opt51 As MyControls.MyTextBox
    Friend WithEvents opt51B As System.Windows.Forms.RadioButton
    Friend WithEvents opt51A As System.Windows.Forms.RadioButton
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
    Friend WithEvents txt_Pakete As MyControls.MyTextBox
    Friend WithEvents lab_t61head As System.Windows.Forms.Label
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents btn_P06 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P05 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P04 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P02 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton
    Friend WithEvents picbox_Projektion As System.Windows.Forms.PictureBox
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V1 As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V2B As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_BereichePult As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V2 As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V1B As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_BereicheSattel As System.Windows.Forms.PictureBox
    Friend WithEvents picbox_V0 As System.Windows.Forms.PictureBox
    Friend WithEvents grp23 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_optHNN As MyControls.MyTextBox
    Friend WithEvents opt27 As System.Windows.Forms.RadioButton
    Friend WithEvents opt26 As System.Windows.Forms.RadioButton

    ' Deklaration globaler INTERNER Objekte für Klassen in einem anderen Projekt
    Private _StatikM_Berechnung_Obj As StatikM01.StatikM01_Berechnung
    Private _StatikM_Ausgabe_Obj As StatikM01.StatikM01_Ausgabe

    '' Deklaration globaler Objekte für Klassen in einem anderen Projekt
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String
    Private _GlobalBackroundColor As System.Drawing.Color

    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel

    Private _frmMainMDI As MainForms.frm_MainMDI  '' Eigenschaften vom Parent!?!?????

    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    ''' <summary>
    ''' Starts as True on every new form instance, before any handler has run.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True

    Private _M01_INTERN As Boolean

    Private _MovingButtonColor As Color
    Private _ActivatedButtonColor As Color

    '' define OptionButton
    Private OldButton, CheckedButton As RadioButton

    ''' <summary>
    ''' ArrayList stores its items as Object, so each element must be converted back to Panel or
    ''' RadioButton when read; with Option Strict Off that conversion can happen implicitly and
    ''' fails only at run time if the wrong type was added.
    ''' </summary>
    Private ColOfPanels As New ArrayList       '' ArrayList mit allen Panels bzw. Pages
    Private ColOfPanelButtons As New ArrayList '' ArrayList mit allen Buttons

    '' Nachweis für Statik
    Private NachweisM01 As StatikM01.StatikM01_Berechnung.StatikM01

    '' Deklaration der ControlArrays als ArrayList
    Private ColOfMyControlInM01 As ArrayList = New ArrayList()
    Private NameOfCurTBox As String

    Private CurPanelNr As Integer

    '' Ergebnisse: Problem --> Berechnung noch nicht abgeschlossen
    Private CalculationDone As Boolean = False
    Private SoluBMP As Bitmap
    Private PrintArea As Graphics

    Private CurSysBMP As Image
    Private PicBereiche As Image

    ''' <summary>
    ''' A VB array bound of 3 gives four elements, indexes 0 to 3, each starting as Nothing.
    ''' </summary>
    Private ListeStandortSituation(3) As String

    Private Cur_EC1 As Lastannahmen.EC1Wrapper

    ''' <summary>
    ''' All control creation and layout happens in InitializeComponent, so the control fields stay
    ''' Nothing until it runs; the helper objects declared above are not created here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' The container is released only on explicit disposal (disposing True), not on the
            ' finalizer path, and the Nothing check covers a form whose designer code never
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

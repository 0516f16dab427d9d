' Declares the fields of a Windows Forms form: a main panel, six btn_P radio buttons, text boxes,
' option groups, combo boxes, a tree view and a picture box, plus private references to
' calculation, output, graphics, database, material, message-box and control-management objects.
' The controls are declared WithEvents, so handlers in the partial class can attach to their
' events with Handles clauses. The private fields are state shared by the class's parts and hold
' Nothing, zero or an empty Color until code assigns them.
Imports MyControls
Imports StatikM03
Imports StatikM03.StatikM03_Berechnung
Imports MyDBCom
Imports MyMsgBox

Partial Public Class frm_Modul03_PRIROTO
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainPanelM03 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Only one of these radio buttons can be checked at a time within a shared parent container,
    ''' which is the switch the OldButton and CheckedButton fields below can record.
    ''' </summary>
    Friend WithEvents btn_P06 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P05 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P04 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P02 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' MyTextBox resolves through the MyControls import, so removing that Imports line breaks every
    ''' MyTextBox declaration in this class.
    ''' </summary>
    Friend WithEvents txt_lSr As MyTextBox
    Friend WithEvents txt_dSr As MyTextBox
    Friend WithEvents txt_Kopfform As MyTextBox
    Friend WithEvents txt_SrTyp As MyTextBox
    Friend WithEvents Tree_VM As System.Windows.Forms.TreeView
    Friend WithEvents grp_Belastung As System.Windows.Forms.GroupBox
    Friend WithEvents txt_N_d As MyTextBox
    Friend WithEvents txt_ALFA_XY As MyTextBox
    Friend WithEvents txt_V_d As MyTextBox
    Friend WithEvents grp_LED As System.Windows.Forms.GroupBox
    Friend WithEvents txt_LED As MyTextBox
    ''' <summary>
    ''' There are five opt_LED options but only three opt_NKL options, so code mapping a checked
    ''' option to txt_LED or txt_NKL has to cover each group's own count.
    ''' </summary>
    Friend WithEvents opt_LED5 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp_NKL As System.Windows.Forms.GroupBox
    Friend WithEvents txt_NKL As MyTextBox
    Friend WithEvents opt_NKL3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NKL2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NKL1 As System.Windows.Forms.RadioButton
    Friend WithEvents P02 As System.Windows.Forms.Panel
    Friend WithEvents grp24 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_ALFA1 As MyTextBox
    Friend WithEvents lab_t24index As System.Windows.Forms.Label
    Friend WithEvents lab_t24unit As System.Windows.Forms.Label
    Friend WithEvents lab_t24symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t24head As System.Windows.Forms.Label
    Friend WithEvents grp23 As System.Windows.Forms.GroupBox
    Friend WithEvents lab_t28head As System.Windows.Forms.Label
    Friend WithEvents lab_t27head As System.Windows.Forms.Label
    Friend WithEvents opt22 As System.Windows.Forms.RadioButton
    Friend WithEvents opt21 As System.Windows.Forms.RadioButton
    Friend WithEvents txt_tSt As MyTextBox
    Friend WithEvents lab_t23index As System.Windows.Forms.Label
    Friend WithEvents lab_t23unit As System.Windows.Forms.Label
    Friend WithEvents lab_t23symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t23head As System.Windows.Forms.Label
    Friend WithEvents txt_Stahlguete As MyTextBox
    Friend WithEvents grp22 As System.Windows.Forms.GroupBox
    Friend WithEvents lab_t26head As System.Windows.Forms.Label
    Friend WithEvents lab_t25head As System.Windows.Forms.Label
    Friend WithEvents txt_t2 As MyTextBox
    Friend WithEvents lab_t22index As System.Windows.Forms.Label
    Friend WithEvents lab_t22unit As System.Windows.Forms.Label
    Friend WithEvents lab_t22symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t22head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil2 As MyTextBox
    Friend WithEvents txt_MatBauteil2 As MyTextBox
    Friend WithEvents lab_FKLBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents grp21 As System.Windows.Forms.GroupBox
    Friend WithEvents lab_t210head As System.Windows.Forms.Label
    Friend WithEvents lab_t29head As System.Windows.Forms.Label
    Friend WithEvents txt_t1 As MyTextBox
    Friend WithEvents lab_t21index As System.Windows.Forms.Label
    Friend WithEvents lab_t21unit As System.Windows.Forms.Label
    Friend WithEvents lab_t21symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t21head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil1 As MyTextBox
    Friend WithEvents txt_MatBauteil1 As MyTextBox
    Friend WithEvents lab_FKLBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil1 As System.Windows.Forms.ComboBox

#Region "Declaration"

    ''' <summary>
    ''' Both button fields start as Nothing, so code comparing the old and current button has to
    ''' allow for the first click, when OldButton is still unset.
    ''' </summary>
    Private OldButton As System.Windows.Forms.RadioButton 'Beinhaltet den alten "geklickten" Button

    Private CheckedButton As System.Windows.Forms.RadioButton 'Beinhaltet den aktuell "geklickten" Button

    ''' <summary>
    ''' Statik_M03 resolves through the StatikM03 import.
    ''' </summary>
    Private NachweisM03 As Statik_M03 'Hier werden zunächst ale Instanzen der Berechnungsklasse abgehandelt, Danach werden sie in den Steuerelementen gespeichert

    ''' <summary>
    ''' Starts as Nothing until a text box name is stored.
    ''' </summary>
    Private NameOfCurTBox As String 'Beinhaltet den Namen der aktuellen bzw. der zuletzt geklickten Textbox, wird dann zur Berechnung verwendet zu Speichern des Textbox Names in den Berechnungsklassen

    '############## PRIVATE VARIABLEN FÜR DIE DRUCKFUNKTION ############################
    Dim CurPanelNr As Integer

    'Sobald Berechnung erfolgt ist wird diese Variable auf true gesetzt
    'Sie dient nur zur Druckfunktion - Ausgabe

    'Beinhaltet das Bild für den jeweiligen Arbeitsbereich (Lösung z.B.) und wird beim Drucken verwendet
    Dim SoluBMP As Bitmap

    'Wird zum Drucken verwendet
    Dim PrintArea As Graphics

    'Wird zum Drucken verwendet
    Dim CurSysBMP As Image

    'Wird zum Drucken verwendet
    Dim InfoArea As Graphics
    ''' <summary>
    ''' Dim at class level declares a Private field, so these print fields have the same access as
    ''' the Private fields beside them.
    ''' </summary>
    Dim CurInfoBMP As Image

    'Wird zum Drucken verwendet
    Private Text_DefVM As String
    '###################################################################################

    Dim _StatikM_Berechnung_Obj As StatikM03_Berechnung
    ''' <summary>
    ''' The calculation, output and graphics objects are three independent references, and nothing
    ''' here links them, so each has to be assigned before it is used. The
    ''' StatikM03.StatikM03_Berechnung import also brings that class's shared members and nested
    ''' types into scope unqualified.
    ''' </summary>
    Dim _StatikM_Ausgabe_Obj As StatikM03_Ausgabe
    Private _StatikM_Grafik_Obj As StatikM03_Grafik

    ''' <summary>
    ''' DBCommands comes from the MyDBCom import.
    ''' </summary>
    Private _DBCom As DBCommands

    Private _FIRM As String

    ''' <summary>
    ''' Color is a structure, so before assignment this field holds Color.Empty rather than Nothing.
    ''' </summary>
    Private _GlobalBackroundColor As Color

    ''' <summary>
    ''' These helper types are reached through qualifying prefixes rather than imports, so renaming
    ''' those containers means updating these declarations.
    ''' </summary>
    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass

    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel

    'Die Variable hat nur temporäre also provisorischen Charakter und stellt nur zwischendurch die Verbindung 
    'zwischen den Masterform und dem Modul richtig her
    Private _frmMainMDI As frm_MainMDI

    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung

    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

    Private _StatikAusklinkungObj As StatikAusklinkung.StatikAusklinkungClass

    Private _Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF

    ''' <summary>
    ''' ClassMyMsgBox comes from the MyMsgBox import.
    ''' </summary>
    Private _MBox As ClassMyMsgBox

    ''' <summary>
    ''' This is kept separately from the tree view's own SelectedNode property, so the two can
    ''' differ unless code keeps them in step.
    ''' </summary>
    Private SelectedTreeNode As System.Windows.Forms.TreeNode

#End Region

End Class

' Declares part of a Windows form whose WithEvents fields hold group boxes, labels, combo boxes,
' radio buttons and custom text boxes, alongside private fields for calculation, graphics, output,
' database, tree view and input-helper objects that other parts of the class use. The constructor
' builds the controls through InitializeComponent, so no control field can be used before it
' returns, and the Dispose override releases the designer's component container before handing
' cleanup to the base form.
Partial Public Class frm_Modul06_SOLLAVO
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class attach to these controls'
    ''' events; each field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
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
    Friend WithEvents txt_bHT As MyControls.MyTextBox
    Friend WithEvents lab_t11index As System.Windows.Forms.Label
    Friend WithEvents lab_t11unit As System.Windows.Forms.Label
    Friend WithEvents lab_t11symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t11head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil1 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil1 As MyControls.MyTextBox

#Region "Variablen"

    ' - Treeview-Objekt für alle treeview-spezifischen Prozeduren (Initialisieren, Selektieren, etc)
    Private MyTreeViewManagement As VMTreeVerwalten.FastenerTreeViewManagement

    ' - Klasse, die alle Berechnungen für M06 beinhaltet
    Private M06_Object As StatikM06.StatikM06_BerechnungIso

    '--- New as at 03.05.2012
    ' - Klasse, die alle Berechnungen für M06_GrafikIso beinhaltet
    Private M06_GrafikObj As StatikM06.StatikM06_GrafikIso

    '--- New as at 31.12.2012
    ' - Collection mit allen Panels
    Private ColOfPanels As New ArrayList
    ' - Collection mit allen Panel-Button
    Private ColOfPanelButtons As New ArrayList

    '--- New as at 31.12.2012 (27.01.13)
    Private ColOfMyControlInM06 As New ArrayList

    '--- New as at 21.01.2013
    Private NameOfCurTBox As String
    ''' <summary>
    ''' Integer field that reads 0 until some code assigns it.
    ''' </summary>
    Private CurPanelNr As Integer

    '--- New as at 21.01.2012 - Für den Ausdruck wichtig
    Private CalculationDone As Boolean = False

    ''' <summary>
    ''' The Bitmap and Graphics here are disposable GDI+ objects; the Dispose override below does
    ''' not touch them, so their lifetime rests with the code that creates them.
    ''' </summary>
    Private SoluBMP As Bitmap
    Private PrintArea As Graphics

    Private CurSysBMP As Image
    ' - aktuelles System

    ' - für den Textausdruck
    Private _StatikM_Ausgabe_Obj As StatikM06.StatikM06_Ausgabe

    ' - Instanz von DBComnands, die ALLE GRUNDLEGENDEN DATENBANKPROZEDUREN enthählt
    Private _DBCom As MyDBCom.DBCommands

    Private _FIRM As String

    ''' <summary>
    ''' Color is a value type, so this holds Color.Empty until it is set.
    ''' </summary>
    Private _GlobalBackroundColor As System.Drawing.Color

    '--- New as at 09.09.2012
    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten

    ' - 21.09.2012
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass

    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel

    Private _frmMainMDI As frm_MainMDI

    ' - als Eingabehilfe in die Textboxen
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung

    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

    '--- New as at 14.03.2014
    Private CheckCurrentTextBox As Boolean = True

#End Region

    ''' <summary>
    ''' InitializeComponent lives in the designer part of this partial class; running it first means
    ''' every WithEvents field is populated before any later setup code reads it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' disposing is True when called through Dispose() and False from the finalizer; managed
    ''' components are released only in the first case, and components may be Nothing when the
    ''' designer created no components.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form still releases its window handle and child
        ' controls even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class

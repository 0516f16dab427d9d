' Declares the Windows Forms window for module 03. It combines the control fields and the
' constructor and disposal logic with private state for panel navigation, calculation status and
' printing bitmaps. Controls are declared WithEvents so that handler methods can bind to them
' through Handles clauses. The remaining fields hold references to calculation, graphics, output,
' database, material, combo box, text box and fastener tree helper objects. The constructor runs
' InitializeComponent first, and Dispose releases the component container before the base form
' cleans up.
Imports MyControls
Imports MainMenuProjekt
Imports KopfFuss
Imports MyDBCom
Imports MyMsgBox
Imports MaterialVerwalten
Imports Ausgabe
Imports StatikAusklinkung

Partial Public Class frm_Modul03_SOLLAVO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for the form's components. It stays Nothing unless it is assigned, which is why
    ''' Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets code in the same assembly reach these controls and lets handler
    ''' methods attach to their events through Handles clauses. Each field is Nothing until it is
    ''' assigned.
    ''' </summary>
    Friend WithEvents pic_M03_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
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
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents grp_Belastung As System.Windows.Forms.GroupBox
    Friend WithEvents txt_N_d As MyControls.MyTextBox
    Friend WithEvents lab_t33index As System.Windows.Forms.Label
    Friend WithEvents lab_t33unit As System.Windows.Forms.Label
    Friend WithEvents lab_t33symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t33head As System.Windows.Forms.Label
    Friend WithEvents txt_ALFA_XY As MyControls.MyTextBox
    Friend WithEvents lab_t32index As System.Windows.Forms.Label
    Friend WithEvents lab_t32unit As System.Windows.Forms.Label
    Friend WithEvents lab_t32symbol As System.Windows.Forms.Label

#Region "Initialisieren des Projektes"

    ''' <summary>
    ''' InitializeComponent runs before any other construction code, so the control fields are set
    ''' up before anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the container when disposing is False, which is the finalizer path, or
        ' when no container exists. This avoids a null reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the form itself is released whether or not the
        ' container was disposed.
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region "Deklaration der Variablen, Konstanten und Strukturen"

    'Klassenvariablen
#Region "Verwaltung der Steuerelemente"
    ''' <summary>
    ''' Both lists are created together with the form, so they are empty rather than Nothing when
    ''' first read.
    ''' </summary>
    Private ColOfPanels As New ArrayList
    Private ColOfPanelButtons As New ArrayList

    Private OldButton As RadioButton
    Private CheckedButton As RadioButton

    'In dieser Coll-Liste werden alle Steuerelemente geführt: TextBoxen, Optionfelder, Comboboxen
    Private ColOfMyControlInM03 As New System.Collections.ArrayList
    Private NameOfCurTBox As String

    'Ubergibt die aktuelle Panelnr an M03_Grafik
    Private CurPanelNr As Integer

#End Region

#Region "Allgemeine Variablen"

    ''' <summary>
    ''' Each new form instance starts in the state where no calculation has finished.
    ''' </summary>
    Private CalculationDone As Boolean = False

    Private SoluBMP As Bitmap
    Private PrintArea As Graphics
    Private CurSysBMP As System.Drawing.Image
    Private CheckCurrentTextBox As Boolean = True
#End Region


#Region "Treeview"
    Private MyTreeViewManagement As VMTreeVerwalten.FastenerTreeViewManagement
#End Region


#Region "Definieren Automatischer Ereignisse und Fremd-DLL"


    Private M03_Object As StatikM03.StatikM03_BerechnungIso
    Private M03_GrafikObj As StatikM03.StatikM03_GrafikIso
    Private _StatikM_Ausgabe_Obj As StatikM03.StatikM03_Ausgabe

    Private _DBCom As MyDBCom.DBCommands
    Private _FIRM As String

    Private _GlobalBackroundColor As System.Drawing.Color

    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _frmMainMDI As MainForms.frm_MainMDI
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

    Private _StatikAusklinkungObj As StatikAusklinkung.StatikAusklinkungClass
    Private _Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF

#End Region

#End Region

End Class

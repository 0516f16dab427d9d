' Holds one part of a partial Windows Forms form class: the panels, group boxes, text boxes,
' labels and combo boxes it uses, state for panel switching and calculation, drawing surfaces, and
' references to helper objects for database access, language settings, output, materials and load
' case combinations. The constructor only calls InitializeComponent, and Dispose releases the
' designer's component container before the base form cleans up.
Imports System.Math
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Imports System.ComponentModel
Imports OleDb
Imports system.IO
Imports System.Resources

Imports MyDBCom
Imports MyMsgBox
Imports GlobaleVariablen
Imports DateiVerwaltung
Imports AllgemeineRoutinen
Imports VersionsKonverter
Imports Statik_Anschluesse
Imports DemoModus
Imports Lizenzierung
Imports NormEinstellungen
Imports Statik_DIN
Imports StatikElemente
Imports MaterialVerwalten
Imports StatikM13.StatikM13_Berechnung
Imports StatikM13
Imports StatikM15


Partial Public Class frm_Modul15
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents means any handler in the class with a Handles clause on
    ''' one of these fields is attached or detached automatically whenever the field is assigned.
    ''' </summary>
    Friend WithEvents MainPanelM15 As System.Windows.Forms.Panel
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents grp12 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_hT2 As MyControls.MyTextBox
    Friend WithEvents lab_t14index As System.Windows.Forms.Label
    Friend WithEvents lab_t14unit As System.Windows.Forms.Label
    Friend WithEvents lab_t14symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t14head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil2 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil2 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents grp11 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_hT1 As MyControls.MyTextBox
    Friend WithEvents lab_t12index As System.Windows.Forms.Label
    Friend WithEvents lab_t12unit As System.Windows.Forms.Label
    Friend WithEvents lab_t12symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t12head As System.Windows.Forms.Label

    ''' <summary>
    ''' Both lists are untyped ArrayLists, so items read back come out as Object and must be cast to
    ''' Panel or RadioButton by the caller.
    ''' </summary>
    Private ColOfPanels As New ArrayList
    Private ColOfPanelButtons As New ArrayList

    ''' <summary>
    ''' Both references stay Nothing until code elsewhere in the class assigns them, so readers must
    ''' allow for Nothing.
    ''' </summary>
    Private OldButton As RadioButton
    Private CheckedButton As RadioButton

    Private NachweisM15 As StatikM13.StatikM13_Berechnung.StatikM13
    Private ColOfMyControlInM15 As New ArrayList
    Private NameOfCurTBox As String

    ''' <summary>
    ''' As an Integer field this starts at 0 before any panel is selected.
    ''' </summary>
    Private CurPanelNr As Integer
    ''' <summary>
    ''' Starts False, so the form treats a freshly opened instance as having no calculation result
    ''' yet.
    ''' </summary>
    Private CalculationDone As Boolean = False

    Private SoluBMP As Bitmap
    Private PrintArea As Graphics
    Private CurSysBMP As Image

#Region "Klassendefinitionen"
    Private _StatikM13_Berechnung_Obj As StatikM13.StatikM13_Berechnung
    Private _StatikM15_Ausgabe_Obj As StatikM15.StatikM15_Ausgabe
    Private _StatikM13_Grafik_Obj As StatikM13.StatikM13_Grafik
    Private _DBCom As MyDBCom.DBCommands                            'Datenbankverbindung   
    Private _Sprache As MyDBCom.Spracheinstellungen                 'Spracheinstellungen
    Private _FIRM As String
    Private _GlobalBackroundColor As Color
    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass
    Private CheckCurrentTextBox As Boolean = True      'true gibt Textboxen aktuelle Berechnung, false vorhergehende Berechnung aus
    Private _LastfallKombinationObj As LastfallKombination.LastfallKombinationClass
#End Region

    ''' <summary>
    ''' Only builds the designer controls; the helper objects in the region above stay Nothing until
    ''' assigned elsewhere.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so the managed component
        ' container must not be touched; the Nothing check covers a form that created no
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the form's own handle and child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

End Class

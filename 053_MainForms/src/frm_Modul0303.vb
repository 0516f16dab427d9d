' Declares the designer-managed fields of a Windows Forms window and the private state used by the
' rest of this partial class. The fields cover labels, radio buttons, group boxes, picture boxes
' and custom text boxes, collections of panels and panel buttons, calculation, output and graphics
' objects, database and language helpers, and several colors. No methods appear here, and every
' field starts at its type's default (Nothing, False, 0 or an empty Color) except the two
' ArrayLists created with New. Controls marked WithEvents can have their events bound by handler
' methods with a Handles clause in any part of the class.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports MyDBCom.DBCommands
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Bitmap
Imports System.Windows.Forms.Integration

Imports System.Windows.Media.Media3D

Imports MainMenuProjekt
Imports TabCell
Imports StatikM0303
Imports MaterialVerwalten
Imports Statik_DIN
Imports SteuerelementeIdentifizieren
Imports AllgemeineRoutinen
Imports Pic3DErgebnis

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Modul0303
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Lab5_09 As System.Windows.Forms.Label
    Friend WithEvents Lab5_08 As System.Windows.Forms.Label
    Friend WithEvents Lab5_07 As System.Windows.Forms.Label
    Friend WithEvents Lab5_19 As System.Windows.Forms.Label
    Friend WithEvents Lab5_18 As System.Windows.Forms.Label
    Friend WithEvents Lab5_17 As System.Windows.Forms.Label
    Friend WithEvents Lab5_16 As System.Windows.Forms.Label
    Friend WithEvents Lab5_15 As System.Windows.Forms.Label
    Friend WithEvents Lab5_14 As System.Windows.Forms.Label
    Friend WithEvents P06 As System.Windows.Forms.Panel
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents btn_P06 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P05 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P04 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P02 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents opt11D As System.Windows.Forms.RadioButton
    Friend WithEvents opt11C As System.Windows.Forms.RadioButton
    Friend WithEvents lab5_041 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lab5_081 As System.Windows.Forms.Label
    Friend WithEvents Lab5_071 As System.Windows.Forms.Label
    Friend WithEvents lab5_061 As System.Windows.Forms.Label
    Friend WithEvents lab5_051 As System.Windows.Forms.Label
    ''' <summary>
    ''' The 3D picture of the system is shown here, apart from the 2D picture in PicSystemImage.
    ''' With 3D it becomes the ElementHost that hosts the WPF content (Wpf3DGrafikErzeugen).
    ''' </summary>
    Friend WithEvents PicSystemImage3D As System.Windows.Forms.Control
    ''' <summary>
    ''' Typed as Object and not marked WithEvents, so no Handles clause can bind to its events, and
    ''' member calls on it are resolved only at run time.
    ''' </summary>
    Friend UserControl11 As Object
    Friend WithEvents grp_NKL As System.Windows.Forms.GroupBox
    Friend WithEvents txt_NKL As MyControls.MyTextBox
    Friend WithEvents opt_NKL3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NKL2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NKL1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp42 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_opt42 As MyControls.MyTextBox
    Friend WithEvents opt42c As System.Windows.Forms.RadioButton
    Friend WithEvents opt42b As System.Windows.Forms.RadioButton
    Friend WithEvents opt42a As System.Windows.Forms.RadioButton
    Friend WithEvents txt_51_1 As MyControls.MyTextBox
    Friend WithEvents txt_51_9 As MyControls.MyTextBox
    Friend WithEvents txt_51_8 As MyControls.MyTextBox
    Friend WithEvents txt_51_7 As MyControls.MyTextBox
    Friend WithEvents txt_51_6 As MyControls.MyTextBox
    Friend WithEvents txt_51_5 As MyControls.MyTextBox
    Friend WithEvents txt_51_4 As MyControls.MyTextBox
    Friend WithEvents txt_51_3 As MyControls.MyTextBox
    Friend WithEvents txt_51_2 As MyControls.MyTextBox
    Friend WithEvents Lab5_10 As System.Windows.Forms.Label

    ' Steuerelementevariablen der Form  --------------------------------------------------------------------------------------------------
    ' Colektionen
    Private ColOfPanels As New ArrayList
    ''' <summary>
    ''' Both collections are created with New at declaration, so they exist before any constructor
    ''' code runs. Because they are untyped ArrayLists, their items come back as Object and need a
    ''' cast before control members can be used.
    ''' </summary>
    Private ColOfPanelButtons As New ArrayList

    ''' <summary>
    ''' Both start as Nothing, so code that reads them must allow for no button having been recorded
    ''' yet.
    ''' </summary>
    Private OldButton As RadioButton
    Private CheckedButton As RadioButton

    Private M0303 As StatikM0303_Berechnung.StatikM0303

    ''' <summary>
    ''' Unlike ColOfPanels, this list has no New, so it stays Nothing until it is assigned, and
    ''' calling Add on it before then throws a NullReferenceException.
    ''' </summary>
    Private ColOfMyControlInM0303 As ArrayList

    '' Für Druckausgabe: ---------------------------------------------------------------------------------------------------------
    ''Zellenbereich
    Private CellMatrix(,) As TabCell.TabCell

    ''Textbereich
    Private TabLineMatrix() As MyControls.MyTextBox

    ''' <summary>
    ''' Arrays declared without bounds, like this one and the two above, are Nothing until ReDim or
    ''' an assignment gives them a size.
    ''' </summary>
    Private TabComboBoxMatrix() As ComboBox

    Private NameOfCurTBox As String
    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Private CurPanelNr As Integer

    ''' <summary>
    ''' Starts False until it is set.
    ''' </summary>
    Private CalculationDone As Boolean
    '' ---------------------------------------------------------------------------------------------

    Private SoluBMP As Bitmap
    ''' <summary>
    ''' A Graphics object wraps an unmanaged drawing surface, so one held here needs Dispose once it
    ''' is no longer used.
    ''' </summary>
    Private PrintArea As Graphics

    Private CurSysBMP As Image

    '' 3D Grafik ----
    Private MainViewport3D As Object
    ''' <summary>
    ''' Defaults to False, so the 3D path stays off until this flag is set True.
    ''' </summary>
    Private Einsetze3DGrafik As Boolean

    Private _StatikM_Berechnung_Obj As StatikM0303_Berechnung
    Private _StatikM_Ausgabe_Obj As StatikM0303_Ausgabe
    ''' <summary>
    ''' Held as Object, as in frm_Modul06: StatikM0303_Grafik derives from the WPF 3D classes.
    ''' </summary>
    Private _StatikM_Grafik_Obj As Object

    ''' <summary>
    ''' Dim at class level declares a Private field, the same as the Private declarations around it.
    ''' </summary>
    Dim _DBCom As MyDBCom.DBCommands
    Dim _Sprache As MyDBCom.Spracheinstellungen

    Private _FIRM As String

    ''' <summary>
    ''' Color is a structure, so this field and the two button colors at the end start as
    ''' Color.Empty until they are assigned.
    ''' </summary>
    Private _GlobalBackroundColor As Color

    Dim _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Dim _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Dim _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Dim _frmMainMDI As MainForms.frm_MainMDI
    Dim _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Dim _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass
    ''' <summary>
    ''' Starts False until it is set.
    ''' </summary>
    Dim CheckCurrentTextBox As Boolean
    Dim _Statik_DIN_AnhangF_Obj As Statik_DIN_AnhangF
    Private _ActivatedButtonColor As Color
    Private _MovingButtonColor As Color

    ' ---------------------------------------------------------------------------------------

End Class

' Partial Windows Forms form that declares six radio buttons, two panels, and text boxes, labels
' and combo boxes from the MyControls library and Windows Forms, plus fields for panel lists,
' selected buttons, a calculation flag, bitmaps and text. Dispose frees the component container
' before the base form disposes itself. The constructor calls InitializeComponent.
Option Explicit On

Imports MyControls
Imports System.Drawing.Drawing2D
Imports System.Math
Imports MyDBCom

Imports MyControls.MyTextBox
Imports MyControls.MyLabel
Imports MyControls.MyPictureBox


Imports System.Net

Partial Public Class frm_Modul_St01
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check runs only when disposing is True, so managed components are freed on an
        ' explicit Dispose call; components is Nothing if the container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the Form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_P06 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P05 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P04 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P02 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents MainPanelSt01 As System.Windows.Forms.Panel
    Friend WithEvents txt_FKLBauteil1 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil1 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil1 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil1 As System.Windows.Forms.ComboBox
    Friend WithEvents txt_bSp As MyControls.MyTextBox
    Friend WithEvents lab_t12i As System.Windows.Forms.Label
    Friend WithEvents lab_t12u As System.Windows.Forms.Label
    Friend WithEvents lab_t12s As System.Windows.Forms.Label
    Friend WithEvents lab_t12h As System.Windows.Forms.Label
    Friend WithEvents txt_eSp As MyControls.MyTextBox
    Friend WithEvents lab_t11i As System.Windows.Forms.Label

    ''' <summary>
    ''' The ArrayLists are untyped, so each item must be cast back when read.
    ''' </summary>
    Private ColOfPanels As New ArrayList
    Private ColOfPanelButtons As New ArrayList
    Private OldButton As RadioButton
    Private CheckedButton As RadioButton

    Private NachweisSt01 As StatikSt01.StatikSt01_Berechnung.StatikParaSt01

    Private ColOfMyControlInSt01 As New ArrayList

    Private NameOfCurTBox As String
    Private CurPanelNr As Integer

    ''' <summary>
    ''' Starts False and keeps that value until code sets it.
    ''' </summary>
    Private CalculationDone As Boolean = False
    Private SoluBMP As System.Drawing.Bitmap
    Private PrintArea As System.Drawing.Graphics

    Private CurSysBMP As System.Drawing.Image
    Private PicBereiche As System.Drawing.Image

    Private StringStatSys As String

    ''' <summary>
    ''' VB array bounds are upper indices, so (3) gives four slots, indices 0 to 3, each Nothing at
    ''' first.
    ''' </summary>
    Private ListeStandortSituation(3) As String

    ''' <summary>
    ''' (5) gives six TabCell slots, indices 0 to 5, none created here.
    ''' </summary>
    Private ColTabStab(5) As TabCell.TabCell

    ''' <summary>
    ''' Field initializers run before the constructor body, so this instance exists before
    ''' InitializeComponent is called.
    ''' </summary>
    Private LoadConfigControl1 As LoadConfig.LoadConfigControl = New LoadConfig.LoadConfigControl
    ''Objekt der Klasse DBCommands()
    ''Objekt der Klasse DBCommands()

    ''Objekt der Klasse Spracheinstellungen()

    ''Objekt der Klasse ComboBoxVerwalten()

    'Objekt der Klasse frm_MainMDI() 
    'Steuerelemente in Panel1 verwalten (Text1Panel1bis Text24Panel1)

    Public Sub New()
        InitializeComponent()
    End Sub
End Class

' Holds the state of a Windows Forms form: the controls it shows, the panel and radio-button
' collections, the current text box and panel number, a calculation flag, drawing objects, and
' references to calculation, output, graphics and database helpers. The constructor builds the
' controls through InitializeComponent, and Dispose releases the component container before
' handing off to the base form.
Imports StatikM10
Imports DBModul10_Tabellen_Verwalten
Imports Statik_Anschluesse


Partial Public Class frm_Modul10
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents grp_Traeger As System.Windows.Forms.GroupBox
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
    Friend WithEvents grp_VMGrp As System.Windows.Forms.GroupBox
    Friend WithEvents txt_VMGrp As MyControls.MyTextBox
    Friend WithEvents lab_t27index As System.Windows.Forms.Label
    Friend WithEvents lab_t27unit As System.Windows.Forms.Label
    Friend WithEvents lab_t27symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t27head As System.Windows.Forms.Label
    Friend WithEvents grp_AnschlussTyp As System.Windows.Forms.GroupBox
    Friend WithEvents dd_VM As System.Windows.Forms.ComboBox
    Friend WithEvents txt_tVM As MyControls.MyTextBox
    Friend WithEvents lab_t26index As System.Windows.Forms.Label
    Friend WithEvents lab_t26unit As System.Windows.Forms.Label
    Friend WithEvents lab_t26symbol As System.Windows.Forms.Label

#Region " globale Deklaration: "

    ''' <summary>
    ''' Untyped ArrayList, so items come back as Object and must be cast to their control type when
    ''' read.
    ''' </summary>
    Dim ColOfPanels As New ArrayList
    Dim ColOfPanelButtons As New ArrayList
    ''' <summary>
    ''' OldButton and CheckedButton both start as Nothing until code assigns a radio button to them.
    ''' </summary>
    Dim OldButton As RadioButton
    Dim CheckedButton As RadioButton

    Private NachweisM10 As StatikM10_Berechnung.Statik_M10

    Dim ColOfMyControlInM10 As New ArrayList
    Dim NameOfCurTBox As String
    Dim CurPanelNr As Integer


    ''' <summary>
    ''' Starts False, so nothing counts as calculated until code sets it.
    ''' </summary>
    Dim CalculationDone As Boolean = False

    Dim SoluBMP As Bitmap
    Dim PrintArea As System.Drawing.Graphics
    Dim CurSysBMP As Image


    ''' <summary>
    ''' In Visual Basic the bound is the upper index, so this array holds two strings, at indexes 0
    ''' and 1.
    ''' </summary>
    Dim ListeAnschlussVM(1) As String

#End Region

#Region " Veraenderbare Variablen "

    Private _StatikM_Berechnung_Obj As StatikM10_Berechnung
    Private _StatikM_Ausgabe_Obj As StatikM10_Ausgabe
    Private _StatikM_Grafik_Obj As StatikM10_Grafik

    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String
    Private _GlobalBackroundColor As System.Drawing.Color

    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel

    ''' <summary>
    ''' Starts True, unlike CalculationDone.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True


#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it is created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed components are released only when disposing is True, and only if the container
    ''' exists; the base Dispose runs in every case.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

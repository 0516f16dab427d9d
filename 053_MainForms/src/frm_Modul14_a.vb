' A Windows Forms window class that holds the form's designer-declared labels, text box and
' picture boxes together with the fields its other members share: panel and button collections,
' radio-button tracking, calculation, output and graphics objects, database, language and helper
' objects. The constructor builds the controls, and Dispose releases the component container
' before the base form cleans up. Most of these fields start as Nothing, False or zero and are
' only set by other members of the class.
Imports System.Runtime.InteropServices
Imports System.Drawing.Bitmap
Imports GlobaleVariablen
Imports GlobaleVariablenDB
Imports DateiVerwaltung.DirectoryVerwaltung
Imports AllgemeineRoutinen.frm_Icon
Imports DemoModus.DemoModeClass
Imports System.Drawing.Color
Imports WindowsApplication.frm_MainMDI
Imports DateiVerwaltung.DateiVerwalten
Imports Lizenzierung.Lizenzierung
Imports MyDBCom.DBCommands
Imports MyDBCom.Spracheinstellungen
Imports SteuerelementeVerwalten.ComboBoxVerwalten
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports MaterialVerwalten.MaterialVerwaltenClass
Imports StatikM14_a
Imports System.Windows.Forms.MainMenu
Imports MainMenuProjekt.MainMenu_M14a
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports SteuerelementeIdentifizieren.MyControlsIntoGroup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Modul14_a
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lab_t43index As System.Windows.Forms.Label
    Friend WithEvents lab_t43unit As System.Windows.Forms.Label
    Friend WithEvents lab_t43symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t43head As System.Windows.Forms.Label
    Friend WithEvents txt_q As MyControls.MyTextBox
    Friend WithEvents lab_t42index As System.Windows.Forms.Label
    Friend WithEvents lab_t42unit As System.Windows.Forms.Label
    Friend WithEvents lab_t42symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t42head As System.Windows.Forms.Label
    Friend WithEvents PicLogoTordetroP5 As System.Windows.Forms.PictureBox
    Friend WithEvents PicLogoTordetroP4 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' The array stays Nothing until it is assigned, so any code that reads it must run after it
    ''' has been filled.
    ''' </summary>
    Dim BauteilDicken() As String 'einlesen, in welchen Dicken kann das 1. und 2. Bauteil kommen
    Dim MatKERTO As Boolean = False
    ''' <summary>
    ''' The KERTO properties object is created as soon as the form is built, whatever value MatKERTO
    ''' holds.
    ''' </summary>
    Dim Prop_KERTO As New Statik_DIN.Statik_KERTO

#Region "ZurVerfügungStellungObj"
    ''' <summary>
    ''' These ArrayLists hold untyped Object entries, so each element must be cast back to its
    ''' control type before use.
    ''' </summary>
    Dim ColOfPanels As New ArrayList
    Dim ColOfPanelButtons As New ArrayList

    ''' <summary>
    ''' Both buttons start as Nothing and stay that way until a radio button has been handled, so
    ''' code reading them must check for Nothing.
    ''' </summary>
    Private OldButton As RadioButton
    Private CheckedButton As RadioButton

    Dim NachweisM14a As StatikM14_a.StatikM14a_Berechnung.StatikM14a

    Private ColOfMyControlInM14 As New ArrayList
    Dim NameOfCurTBox As String


    Dim CurPanelNr As Integer
    ''' <summary>
    ''' False at startup, so the form always opens in the state where no calculation has been done
    ''' yet.
    ''' </summary>
    Dim CalculationDone As Boolean = False

    Private SoluBMP As Bitmap
    Private PrintArea As Graphics 'Das Ganze in eine Graphics um

    Dim CurSysBMP As Image 'Für das Zeichnen des Ergebnis-System

    Dim _StatikM_Berechnung_Obj As StatikM14_a.StatikM14a_Berechnung
    Dim _StatikM_Ausgabe_Obj As StatikM14_a.StatikM14a_Ausgabe
    Dim _StatikM_Grafik_Obj As StatikM14_a.StatikM14a_Grafik

    Dim _DBCom As MyDBCom.DBCommands


    Dim _Sprache As MyDBCom.Spracheinstellungen
    Dim _FIRM As String
    Dim _GlobalBackroundColor As System.Drawing.Color

    Dim _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Dim _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass

    Dim _AusgabeFormelObj As Ausgabe.AusgabeFormel

    Dim _frmMainMDI As frm_MainMDI

    Dim _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung

    Dim _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass

    Dim _LastfallKombinationObj As LastfallKombination.LastfallKombinationClass

    Dim CheckCurrentTextBox As Boolean = True

    Dim _MovingButtonColor As Color
    Dim _ActivatedButtonColor As System.Drawing.Color

    Dim _Statik_DIN1052_Abs7_1_2_Tab4_Obj As StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4

#End Region
    ''' <summary>
    ''' InitializeComponent must run first because it creates the WithEvents controls that any later
    ''' initialization would use.
    ''' </summary>
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Code zum Initialisieren ist nach dem Aufruf InitializeComponent() hinzuzufügen.

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed components
            ' are left alone and only the base class cleans up.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

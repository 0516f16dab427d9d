Imports System.Math
Imports System.Drawing
Partial Public Class frm_Modul01_GALDETRA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components. It is disposed together with the form in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new instance moves any Handles-bound event
    ''' handlers to that instance, and assigning Nothing detaches them. Each of the panels P01 to
    ''' P06 has a button of matching name, btn_P01 to btn_P06.
    ''' </summary>
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents btn_P01 As System.Windows.Forms.Button
    Friend WithEvents txt_Mail As MyControls.MyTextBox
    Friend WithEvents lab_t17head As System.Windows.Forms.Label

    ''' <summary>
    ''' Neither object has an initializer, so both are Nothing until assigned, and a call made
    ''' before that throws NullReferenceException.
    ''' </summary>
    Private _StatikM_Berechnung_Obj As StatikM01.StatikM01_Berechnung
    Private _StatikM_Ausgabe_Obj As StatikM01.StatikM01_Ausgabe
    ''' <summary>Datenbank-Kommunikationsklasse</summary>
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen

    ''' <summary>Firmenname</summary>
    ''' <remarks>Kein LOG</remarks>
    Private _FIRM As String

    ''' <summary>Globale Hintergrundfarbe</summary>
    Private _GlobalBackroundColor As System.Drawing.Color

    ''' <summary>Klasse zur Verwaltung der Comboboxen</summary>
    ''' <remarks>Kein LOG</remarks>
    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten

    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    ''' <summary>Klasse zur Ausgabe der Texte im QLB</summary>
    ''' <remarks>Kein LOG</remarks>
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel

    ''' <summary>Übergeordnetes Formular</summary>
    Private _frmMainMDI As frm_MainMDI

    ''' <summary>Klasse zur Verwaltung der allgemeinen Inputfelder</summary>
    ''' <remarks>Kein LOG</remarks>
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung

    ''' <summary>
    ''' Starts True for every new instance of the form.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True

    Private _ModulInitialisierenObj As ModulInitialisierenClass

#Region "für die Größenveränderung"
    ''' <summary>
    ''' Höhe des Main_Panels1 zu Begin des Programms
    ''' </summary>
    Private _frmMainMDI_MainMDI_Panel1_Height As Integer
    ''' <summary>
    ''' Breite des Main_Panels1 zu Begin des Programms
    ''' </summary>
    Private _frmMainMDI_MainMDI_Panel1_Width As Integer
#End Region

#Region "Variablen für die Steuerung des Ablaufs in der Oberfläche"

    ''' <summary>Alle Panels eines Eingabeformulars die auf einem .Panel(??) angezeigt werden sollen vom Typ System.Windows.Forms.Panel zusammengefasst in einer Collection</summary>
    Private ColOfPanels As New ArrayList

    ''' <summary>
    ''' An ArrayList holds Object, so each item read back needs a cast to its control type. A wrong
    ''' cast fails only at run time, not at compile time.
    ''' </summary>
    Private ColOfPanelButtons As New ArrayList

    ''' <summary>Nachweis für eine Verbindungsart</summary>
    ''' <remarks>LOG</remarks>
    Private NachweisM01 As StatikM01.StatikM01_Berechnung.StatikM01

    ''' <summary>
    ''' Eine Liste für alle erzeugten Tbox Objekten erzeugt
    ''' </summary>
    Private ColOfMyControlInM01 As ArrayList = New ArrayList

    ''' <summary>
    ''' Name des gerade offenen TextBoxFensters, welcher als ID für den Aufruf des TB.Objekats benutzt wird
    ''' </summary>
    Private NameOfCurTBox As String

    ''' <summary>
    ''' Has no initializer, so it starts at 0 when the form is created.
    ''' </summary>
    Private CurPanelNr As Int32

#End Region

#Region "Variablen für das Ergebnisfenster"
    ''' <summary>
    ''' Flag, berechnen im Ergebnisfenster heißt einmal startet, nun bleibt er an
    ''' </summary>
    Private CalculationDone As Boolean = False

    ''' <summary>
    ''' BMP Basis auf das grafische Ausgaben geschrieben wird
    ''' </summary>
    Private SoluBMP As System.Drawing.Bitmap

    ''' <summary>
    ''' Zeichenfläche auf die Grafik geschrieben wird
    ''' </summary>
    Private PrintArea As System.Drawing.Graphics

    ''' <summary>
    ''' Image des aktuellen Systems - Draufsicht System
    ''' </summary>
    Private CurSysBMP As System.Drawing.Image


    ''' <summary>
    ''' Aktuelles Image der Bereichseinteilung
    ''' </summary>
    Private PicBereiche As System.Drawing.Image

    ''' <summary>
    ''' Speicherung der verschiedenen Standortsituationen
    ''' </summary>
    Private ListeStandortSituation(3) As String
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any other code touches a control. Until it has run,
    ''' every WithEvents field declared above is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed objects are released only when disposing is True. On the finalizer path they may
    ''' already have been finalized and must not be touched. MyBase.Dispose runs on both paths, so
    ''' the form's own handle and child controls are always released.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when no component needing a container was created, so it is
            ' checked before Dispose is called on it.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

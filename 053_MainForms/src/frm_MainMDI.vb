Imports MyDBCom
Imports MyMsgBox
Imports SteuerelementeVerwalten
Imports ProjektDateiLesenSchreibenMitXml
Imports VMTreeVerwalten
Imports UpdateVerwalten
Imports MainMenuProjekt
Imports KopfFuss
Imports Ausgabe
Imports Statik_DIN
Imports StatikDIN1052
Imports StatikStrukturenDefinieren
Imports StatikVerbindungsmittelAllgemein
Imports LastfallKombination
Imports Form_DruckVorschau_TXTextControl

Partial Public Class frm_MainMDI
    Inherits System.Windows.Forms.Form


    'Länendeinteilung

    'Allgemeine Variablendeklarationen
    Private _DBCom As DBCommands 'Schnittstellen-Objekt zum Datenbank-Modul 
    Private _MyPath As String 'Es wird immer ein Projekt angelegt, dass in der Regel über eine Datei geöffnet wird und dann alle Filnamen einliest 
    Private _FIRM As String 'Firmenname
    Private _ProjekteUndPositionenVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager 'Das Bindeglied für das Speicherhandling
    'Subroutinen aufrufen und Variablendeklaration
    Private frmDruckVorschauTXTC As frm_DruckVorschauMitTXTextControl 'Custum Objekt für Reporterstellung
    'VM--> Alle Verbindungsmittel


    Friend WithEvents MenuItem_050305 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050306 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050307 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050308 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050309 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050310 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    'Alle Verbindungsmittel
    Friend WithEvents MenuItem_050311 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050312 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050313 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_0504 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050401 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050402 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050403 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050404 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_050405 As System.Windows.Forms.MenuItem


    Friend WithEvents MenuItem_0302 As System.Windows.Forms.MenuItem
    Friend WithEvents Legende As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem_05010106 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_05010107 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_05020310 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_05020311 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_0505 As System.Windows.Forms.MenuItem
#Region "Handling MDIFormReset: Das innere Frame der MDI-Frames reseten.  min_version_lic"
    'Für einen Interface-Aufruf definieren, damit bei einem klick auf das IBN-Fenster das Child zurückgesetzt wird
    'z.B. aus einem Menu- oder ToolbarClick heraus wird das MDI-Child geschlossen
    Public Event MDIFormReset As MDIFormResetEventHandler
#End Region


#Region " Vom Windows Form Designer generierter Code "
    'Variablen für die Dokumentation       
    'Druckfunktionalität Übergabe
    Private components As System.ComponentModel.IContainer


#End Region
End Class

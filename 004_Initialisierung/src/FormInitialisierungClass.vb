' Builds and wires the whole main-menu application at startup: InitialisiereProject is the single
' public entry and calls the private setup steps in a fixed order. The FIRM constant picks
' per-customer database names, table names, colours, feature flags and the window title. These are
' held in fields and later copied into the forms and helper objects. One DBCommands instance, one
' language object and one message box are set up first and handed to most collaborators, so any
' step that reads the database or localized texts must come after them. The forms and helpers
' already exist from field initialisation, so a step can pass a reference to an object that is
' wired later; the sequence ends by showing the main MDI form, loading shared lists and opening a
' start project or dialog.
Imports MyDBCom
Imports MyMsgBox
Imports VersionsKonverter
Imports System.IO
Imports MainMenuProjekt
Imports Statik_DIN
Imports StatikDIN1052
Imports LastGruppen
Imports VMTreeVerwalten
Imports Ausgabe
Imports KopfFuss
Imports StatikVerbindungsmittelAllgemein
Imports UpdateVerwalten
Imports SteuerelementeVerwalten
Imports DemoModus
Imports LastfallKombination
Imports Lastannahmen
Imports MainForms
Imports MaterialVerwalten
Imports MyColorEinstellungen
Imports NormEinstellungen

Public Class FormInitialisierungClass


	''' <summary>
	''' Template file name handed to the database-backed project manager; the XML manager gets the
	''' XML template below instead.
	''' </summary>
	Private Const PROJECT_TEMPLATE As String = "file_temp.pbdb"
	Private Const PROJECT_TEMPLATE_XML As String = "file_temp.xml"

#Region "Beschreibung"
	'Beschreibung:	Klasse für alle technischen Initialisierungen im Mainmenu.
	'				Dies können sein: Pfade, Tabellen, usw.

	'				Die folgenden Tabellen und Dimensionen werden initialisiert:
	'				 1) Pfadnamen setzen
	'				 2) Tabellennamen setzen
	'				 3) Dimension aller Arrays für Belastungen
	'				 Die Variabelnamen für die Belastungen sind in der Struktur aufgenommen.

#End Region

	''' <summary>
	''' Default title; the FIRM branch in AllgemeineInitialisierungen and then ProgrammnameFestlegen
	''' may overwrite it before it is copied to the project managers, the main form and the
	''' header/footer object.
	''' </summary>
	Private PROGRAMM_NAME As String = "Bemessungs-Software"

	'Projekt-Motor	m01_defin_gv.vb
	'Projekt-Motor 2	Modul 01 - Holzbau
	'Projekt-Motor 3 Modul 03 - Anschlüsse
	'Projekt-Motor 4 Modul 04 - Hallentragwerk
	Private SingleModulKey As String = ""


	Private Const LicenseMakerSOLLAVO As Boolean = False

	''' <summary>
	''' Passed unchanged to the main form in frmMainMDIInitialisieren.
	''' </summary>
	Private Const CurProgramVersion = "1.01"
	Private ANAHNG_G_CHAR As Boolean = False
	Private M01_INTERN As Boolean = False
	''' <summary>
	''' Set only by the FIRM branch in AllgemeineInitialisierungen; a branch that does not assign a
	''' field leaves it at its declared or default value (Nothing for strings, False for Booleans).
	''' </summary>
	Private TabName_StandardDialog As String
	Private TabNameDistribution As String
	Private DBTabModule As String
	Private SubFirmKey As Integer
	''' <summary>
	''' Executable folder with a trailing backslash, set by getPath; every file path in this class
	''' is built by appending a file name to it.
	''' </summary>
	Private MyPath As String
	Private ProjectPath As String
	Private DefaultDataPath As String

	''' <summary>
	''' Receives the main MDI form when it is shown.
	''' </summary>
	Private FormsCollection As New ArrayList

	''' <summary>
	''' These three forms are created when this object is constructed, so later steps can cross-link
	''' them (for example the main form and frmSTRUCTURE referencing each other) before any of them
	''' is shown.
	''' </summary>
	Private frmMainMDI As New frm_MainMDI
	Private frmSTRUCTURE As New frm_Structure
	Private frmPosVerwaltung As New frm_PositionVerwaltung

	Private CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

	Private GlobalTextBox As MyControls.MyTextBox

	''' <summary>
	''' These Booleans and StructureWidth are handed to the forms by value, so later changes here do
	''' not reach forms that were already initialised.
	''' </summary>
	Private StructureVisible As Boolean = True
	Private StructureTreeVisible As Boolean = True
	''' <summary>
	''' Set to True by only one FIRM branch; it switches ProjectUndPositionInitialisieren to loading
	''' a fixed start project instead of checking for a current one.
	''' </summary>
	Private StartUpEmptyProject As Boolean = False
	''' <summary>
	''' Overwritten by every FIRM branch that assigns it; the declared value remains only where no
	''' branch sets it.
	''' </summary>
	Private GlobalBackroundColor As System.Drawing.Color = System.Drawing.Color.FromArgb(182, 172, 151)
	''' <summary>
	''' Default button colours; forwarded to TextBoxVerwaltungObj and
	''' frmModulePropertiesClass.ButtonColors unless a FIRM branch replaces these fields.
	''' </summary>
	Private ActivatedButtonColor As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(0, Byte), CType(255, Byte), CType(255, Byte))
	Private MovingButtonColor As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
	''' <summary>
	''' Width of the structure panel in the main form and frmSTRUCTURE; one FIRM branch widens it to
	''' 340.
	''' </summary>
	Private StructureWidth As Integer = 248

	''' <summary>
	''' Set by Dezimalzeichen before TextBoxVerwaltungObj receives them;
	''' ProjectUndPositionInitialisieren also picks the start-project file by comparing DecimalChar
	''' with ".".
	''' </summary>
	Private DecimalChar As Char
	Private OpositDecimalChar As Char
	Private Const DEMOMODUS As Boolean = False
	''' <summary>
	''' Compile-time selector: each Select Case FIRM in this class and DBCom.FIRM depend on it, and
	''' a change needs a rebuild.
	''' </summary>
	Private Const FIRM As String = "MELLENIA"
	Private MenuTXTextControl As Boolean
	Private XMLDatenhaltung As Boolean
	Private DarstellungMitWpf3DGrafik As Boolean
	''' <summary>
	''' Gets its database connection and language only in MsgBoxInitialisieren; the norm settings
	''' readers and several managers depend on that having run.
	''' </summary>
	Private MBox As New MyMsgBox.ClassMyMsgBox

	''' <summary>
	''' The one database command object; every step that sets a DBCom property passes this same
	''' instance.
	''' </summary>
	Private DBCom As New MyDBCom.DBCommands

	''' <summary>
	''' Created in SpracheinstellungenLesen from DBCom; Nothing until then, so anything reading
	''' Sprache.LandesKennungInput must run later.
	''' </summary>
	Private Sprache As Spracheinstellungen

	''' <summary>
	''' Helper objects created at construction and configured by the matching ...Initialisieren step
	''' in InitialisiereProject.
	''' </summary>
	Private MainMenuObj As New MainMenuClass
	Private SteuerelemeteInitialisierenObj As New SteuerelementeInitialisierenClass
	Private ModulInitialisierenObj As New ModulInitialisierenClass
	Private MaterialVerwObj As New MaterialVerwaltenClass(False)
	Private statik_DIN_AnhangF_Obj As New Statik_DIN_AnhangF

	Private Statik_DIN1052_Abs7_1_2_Tab4_Obj As New Statik_DIN1052_Abs7_1_2_Tab4
	Private VM_TreeVerwaltenObj As New VM_TreeVerwaltenClass
	Private VM_InitialisierenObj As New VerbindungsmittelInitialisieren
	Private AusgabeTabulatorObj As New AusgabeTabulator
	Private AusgabeKonstruktorObj As New AusgabeKonstruktor
	Private AusgabeFormelObj As New AusgabeFormel
	Private LastGruppenObj As New LastGruppenClass
	Private DemoModusObj As New EinstellungenDemoModusClass
	Private KopfFussZeilenObj As New KopfFussZeilen
	Private VersionsKonverterObj As New VersionsKonverterClass

	Private TextBoxVerwaltungObj As New TextBoxVerwaltung
	Private ComboBoxVerwaltenObj As New ComboBoxVerwalten
	Private BenutzeUpdateVerwalten As Boolean

	''' <summary>
	''' Created in UpdateVerwaltenObjectInitialisieren; VerwalteUpdate relies on it being set.
	''' </summary>
	Private UpdateVerw As ProgrammUpdateVerwalten

	Private ProjektTreeVerwaltungObj As New MainForms.ProjektTreeVerwaltenClass
	Private ProjekteVerwaltenObj As New MainForms.ProjekteVerwaltenClass
	Private ProjekteVerwaltenMitXmlObj As New MainForms.ProjekteVerwaltenMitXmlClass
	Private PositionenVerwaltenObj As New MainForms.PositionenVerwaltenClass
	Private PositionenVerwaltenMitXmlObj As New MainForms.PositionenVerwaltenMitXmlClass
	''' <summary>
	''' Bridges the database-backed and XML-backed project and position managers; its members are
	''' wired in ProjekteUndPositionenVerwaltenManagerObjInitialisieren, yet its reference is handed
	''' out earlier.
	''' </summary>
	Private ProjekteUndPositionenVerwaltenManagerObj As New MainForms.ProjekteUndPositionenVerwaltenManager

	Private PositionenVerwaltenManagerObj As New PositionenVerwaltenManager
	Private LastfallKombinationObj As New LastfallKombinationClass
	Private LastannahmenObj As New EC1

	Private Legend2DScrewGraficsObj As New frm_Legend2DScrewGrafics


	''' <summary>
	''' Fixes "." as the decimal separator and "," as the opposite one used by the text box
	''' handling; it runs first in InitialisiereProject.
	''' </summary>
	Private Sub Dezimalzeichen()
		DecimalChar = "."
		OpositDecimalChar = ","
	End Sub

	''' <summary>
	''' Sets the names of the fastener database and the structure database, plus the fastener
	''' database password, on DBCom for the FIRM selected. DatenbankObjectInitialisieren later opens
	''' the program databases with these values.
	''' </summary>
	Private Sub DatenbanknamenInitialisieren()

		Select Case FIRM
			Case "RENSAVIK"
				DBCom.VM_DB = "VM_W1_0_0"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_db"

			Case "SOLLAVO"
				DBCom.VM_DB = "VM_S1_0_0"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_dbs"

			Case "ALDENIA"
				DBCom.VM_DB = "VM14592hsk"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_dbw"

			Case "TORDETRO"
				DBCom.VM_DB = "VM14592w"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_dbw"

			Case "ELBETIA"
				DBCom.VM_DB = "VM14592w"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_ff_"

			Case "DORSANIX"
				DBCom.VM_DB = "VM14592ffm"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_ffm"

			Case "MELLENIA"
				DBCom.VM_DB = "VM_B1_0_0"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_dbb"

			Case "VELRETIX"
				DBCom.VM_DB = "VM_BE_1"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_dbbe"

			Case "GALDETRA"
				DBCom.VM_DB = "VM_SH1_0_0"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_db"

			Case "BELVARIA"
				DBCom.VM_DB = "VM14592uf"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_db"

			Case "PRIROTO"
				DBCom.VM_DB = "VM_H1_0_0"
				DBCom.VM_PW = "<VM_PASSWORD>"
				DBCom.Struc_DB = "struc_dbh"

			Case "MIVEDOR"

		End Select
	End Sub

	''' <summary>
	''' Derives the program folder from the full executable path, for example "D:\Prog\run.exe"
	''' gives "D:\Prog\". The data folder is set to the same value.
	''' </summary>
	Private Sub getPath(ByVal ExeName As String)
		MyPath = Path.GetDirectoryName(ExeName) & "\"
		DefaultDataPath = MyPath
	End Sub

	''' <summary>
	''' Applies the per-customer look and feature flags for the one FIRM branch that matches. These
	''' fields are only stored here; later steps copy them into the forms, so this step must run
	''' before frmSTRUCTUREInitialisieren, frmMainMDIInitialisieren and
	''' frmModulPropertiesInitialisieren.
	''' </summary>
	Private Sub AllgemeineInitialisierungen()

		Select Case FIRM

			Case "RENSAVIK"
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogRENSAVIK"
				DBTabModule = "rensavikTab_Module"
				TabNameDistribution = "rensavikTab_Distribution"
				' Timber colours are written straight to the shared ColorEinstellungen class, not
				' to fields of this class.
				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(254, Byte), CType(222, Byte), CType(126, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(194, Byte), CType(169, Byte), CType(96, Byte))
				PROGRAMM_NAME = "TALLADEX Holzbaustatik (TESTVERSION xxxx - NICHT FREIGEGEBEN !)"
				MenuTXTextControl = True
				XMLDatenhaltung = False
				DarstellungMitWpf3DGrafik = False
				BenutzeUpdateVerwalten = False

			Case "SOLLAVO"
				GlobalBackroundColor = System.Drawing.Color.FromArgb(CType(182, Byte), CType(172, Byte), CType(151, Byte))
				TabName_StandardDialog = "Tab_StandarddialogSOLLAVO"
				DBTabModule = "sollavoTab_Module"
				TabNameDistribution = "sollavoTab_Distribution"
				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(255, Byte), CType(190, Byte), CType(0, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(255, Byte), CType(190, Byte), CType(0, Byte))
				MenuTXTextControl = False
				XMLDatenhaltung = False
				DarstellungMitWpf3DGrafik = False
				BenutzeUpdateVerwalten = False

			Case "TORDETRO"
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogTORDETRO"
				DBTabModule = "tordetroTab_Module"
				TabNameDistribution = "tordetroTab_Distribution"
				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(254, Byte), CType(222, Byte), CType(126, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(194, Byte), CType(169, Byte), CType(96, Byte))
				MenuTXTextControl = True
				XMLDatenhaltung = True
				DarstellungMitWpf3DGrafik = True
				BenutzeUpdateVerwalten = True

			Case "ALDENIA"
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogTORDETRO"
				DBTabModule = "tordetroTab_Module"
				TabNameDistribution = "tordetroTab_Distribution"
				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(254, Byte), CType(222, Byte), CType(126, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(194, Byte), CType(169, Byte), CType(96, Byte))
				MenuTXTextControl = True
				XMLDatenhaltung = True
				DarstellungMitWpf3DGrafik = True
				BenutzeUpdateVerwalten = True

			Case "ELBETIA"
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogELBETIA"
				DBTabModule = "ff_Tab_Module"
				TabNameDistribution = "ff_Tab_Distribution"
				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(254, Byte), CType(222, Byte), CType(126, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(194, Byte), CType(169, Byte), CType(96, Byte))
				MenuTXTextControl = True
				XMLDatenhaltung = True
				DarstellungMitWpf3DGrafik = True
				BenutzeUpdateVerwalten = False

			Case "DORSANIX"
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogELBETIA"
				DBTabModule = "ffmTab_Module"
				TabNameDistribution = "ffmTab_Distribution"
				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(254, Byte), CType(222, Byte), CType(126, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(194, Byte), CType(169, Byte), CType(96, Byte))
				MenuTXTextControl = True
				XMLDatenhaltung = True
				DarstellungMitWpf3DGrafik = False
				BenutzeUpdateVerwalten = False

			Case "MELLENIA"
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogMELLENIA"
				DBTabModule = "MELLENIA_Tab_Module"
				TabNameDistribution = "MELLENIA_Tab_Distribution"
				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(254, Byte), CType(222, Byte), CType(126, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(194, Byte), CType(169, Byte), CType(96, Byte))
				ActivatedButtonColor = System.Drawing.Color.FromArgb(CType(238, Byte), CType(121, Byte), CType(0, Byte))
				MovingButtonColor = System.Drawing.Color.FromArgb(CType(238, Byte), CType(200, Byte), CType(0, Byte))
				' Loads the error icon from the program folder, which is why getPath must run
				' before this method.
				frmMainMDI.MainErrProv.Icon = New System.Drawing.Icon(MyPath & "ERROR-ORANGE16.ICO")
				PROGRAMM_NAME = "MELLENIA DoTec-Rechner (V2.00 - 14.09.2011)"
				MenuTXTextControl = True
				XMLDatenhaltung = False
				DarstellungMitWpf3DGrafik = False
				BenutzeUpdateVerwalten = False

			Case "VELRETIX"
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogVELRETIX"
				DBTabModule = "VELRETIX_Tab_Module"
				TabNameDistribution = "VELRETIX_Tab_Distribution"
				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(254, Byte), CType(222, Byte), CType(126, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(194, Byte), CType(169, Byte), CType(96, Byte))
				ActivatedButtonColor = System.Drawing.Color.FromArgb(CType(102, Byte), CType(102, Byte), CType(102, Byte))
				MovingButtonColor = System.Drawing.Color.FromArgb(CType(231, Byte), CType(239, Byte), CType(251, Byte))
				PROGRAMM_NAME = "VELRETIX EASYfast-Rechner (V1.00 - 20.09.2010)"
				MenuTXTextControl = True
				XMLDatenhaltung = True
				DarstellungMitWpf3DGrafik = False
				BenutzeUpdateVerwalten = False

			Case "GALDETRA"
				' Only this branch changes the structure width, from the default 248 to 340.
				StructureWidth = 340
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogGALDETRA"
				DBTabModule = "galdetraTab_Module"
				TabNameDistribution = "galdetraTab_Distribution"
				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(254, Byte), CType(222, Byte), CType(126, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(194, Byte), CType(169, Byte), CType(96, Byte))
				PROGRAMM_NAME = "Galdetra Bemessungsprogramm V1.01 (13.06.2008)"
				MenuTXTextControl = False
				XMLDatenhaltung = False
				DarstellungMitWpf3DGrafik = False
				BenutzeUpdateVerwalten = False

			Case "PRIROTO"
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogPRIROTO"
				DBTabModule = "prirotoTab_Module"
				TabNameDistribution = "prirotoTab_Distribution"

				ColorEinstellungen.MyColorTimberSH = System.Drawing.Color.FromArgb(CType(254, Byte), CType(222, Byte), CType(126, Byte))
				ColorEinstellungen.MyColorTimberHH = System.Drawing.Color.FromArgb(CType(194, Byte), CType(169, Byte), CType(96, Byte))
				ColorEinstellungen.MyColorTimberVSH = System.Drawing.Color.FromArgb(CType(185, Byte), CType(126, Byte), CType(58, Byte))
				ColorEinstellungen.MyColorTimberVHH = System.Drawing.Color.FromArgb(CType(145, Byte), CType(77, Byte), CType(0, Byte))

				' This branch writes the button colours to ColorEinstellungen, so the class fields
				' ActivatedButtonColor and MovingButtonColor keep their declared values for
				' TextBoxVerwaltungObj and ButtonColors.
				ColorEinstellungen.ActivatedButtonColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(110, Byte), CType(0, Byte))
				ColorEinstellungen.MovingButtonColor = System.Drawing.Color.FromArgb(CType(238, Byte), CType(200, Byte), CType(0, Byte))
				' The only branch that makes startup load the fixed start project in
				' ProjectUndPositionInitialisieren.
				StartUpEmptyProject = True
				MenuTXTextControl = True
				XMLDatenhaltung = True
				DarstellungMitWpf3DGrafik = False
				BenutzeUpdateVerwalten = False

			Case "MIVEDOR"
				GlobalBackroundColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
				TabName_StandardDialog = "Tab_StandarddialogMIVEDOR"
				DBTabModule = "mivedorTab_Module"
				XMLDatenhaltung = False
				DarstellungMitWpf3DGrafik = False
				BenutzeUpdateVerwalten = False

		End Select

	End Sub

	''' <summary>
	''' Hands FIRM and the program folder to DBCom before it opens the program databases; it
	''' therefore needs DatenbanknamenInitialisieren and getPath done first.
	''' </summary>
	Private Sub DatenbankObjectInitialisieren()
		DBCom.FIRM = FIRM
		DBCom.MyPath = MyPath
		DBCom.ProgrammDatenbankenInitialisieren()
	End Sub

	''' <summary>
	''' Builds the language settings from the database and passes the input and output language
	''' menus of the main form to the two readers.
	''' </summary>
	Private Sub SpracheinstellungenLesen()
		Sprache = New Spracheinstellungen(DBCom)
		Sprache.SpracheinstellungenLesenKennungFuerEingabe(Me.frmMainMDI.MenuItem_050101.MenuItems)
		Sprache.SpracheinstellungenLesenKennungFuerAusgabe(Me.frmMainMDI.MenuItem_050102.MenuItems)
	End Sub
	''' <summary>
	''' Gives the main-menu object the shared database, language and single-module key;
	''' EinwirkungenInitialisieren and the structure and main forms later receive this object.
	''' </summary>
	Private Sub MainMenuObjectInitialisieren()
		MainMenuObj.DBCom = DBCom
		MainMenuObj.Sprache = Sprache
		MainMenuObj.SingleModulKey = SingleModulKey
	End Sub

	''' <summary>
	''' Replaces the title for some FIRM values with a localized text from DBCom.TextByTextID plus a
	''' suffix. For the others, the title stays as AllgemeineInitialisierungen or the field default
	''' left it.
	''' </summary>
	Private Sub ProgrammnameFestlegen()

		Select Case FIRM

			Case "ALDENIA"
				PROGRAMM_NAME = DBCom.TextByTextID("ProgrNameTordetro", Sprache.LandesKennungInput) & " 1.01 (08.06.2011)"

			Case "TORDETRO"
				PROGRAMM_NAME = DBCom.TextByTextID("ProgrNameTordetro", Sprache.LandesKennungInput) & " 1.01 (02.05.2011)"

			Case "SOLLAVO"

				' Inside this branch only the language codes "D" and "I" are handled; any other
				' input language keeps the previous title.
				If SingleModulKey = "Modul01" Then
					Select Case Sprache.LandesKennungInput
						Case "D"
							PROGRAMM_NAME = "SOLLAVO Aufsparren-Bemessungssoftware TWIN UD (1.01 - 09.07.2011)"
						Case "I"
							PROGRAMM_NAME = "SOLLAVO Programma di dimensionamento - Listelli di copertura TWIN UD (1.01 - 09.07.2011)"
					End Select
				Else
					Select Case Sprache.LandesKennungInput
						Case "D"
							PROGRAMM_NAME = "SOLLAVO WT/WR-Bemessungssoftware (1.01 - 09.09.2011)"
						Case "I"
							PROGRAMM_NAME = "SOLLAVO-WT/WR Programma di dimensionamento (1.01 - 09.09.2011)"
					End Select
				End If


			Case "PRIROTO"
				PROGRAMM_NAME = DBCom.TextByTextID("Head_01", Sprache.LandesKennungInput) & " 1.01"

			Case "ELBETIA"
				PROGRAMM_NAME = DBCom.TextByTextID("Head_01ff", Sprache.LandesKennungInput) & " 1.01 (02.11.2010)"

			Case "DORSANIX"
				PROGRAMM_NAME = DBCom.TextByTextID("Head_01", Sprache.LandesKennungInput) & " 1.01 (BETA-Version 22.02.2010)"

		End Select
	End Sub

	''' <summary>
	''' Points the message box at the program database connection and the input language; it needs
	''' DatenbankObjectInitialisieren and SpracheinstellungenLesen first.
	''' </summary>
	Private Sub MsgBoxInitialisieren()
		MBox.DBCon = Me.DBCom.ConProgrDB
		MBox.LandesKennungInput = Me.Sprache.LandesKennungInput
	End Sub

	Private Sub DIN_AnhangF_ObjectInitialisieren()
		statik_DIN_AnhangF_Obj.DBCom = Me.DBCom
		statik_DIN_AnhangF_Obj.Sprache = Me.Sprache
		statik_DIN_AnhangF_Obj.MBox = Me.MBox
	End Sub

	''' <summary>
	''' Passes the decimal characters from Dezimalzeichen and the activated button colour left by
	''' AllgemeineInitialisierungen.
	''' </summary>
	Private Sub TextBoxVerwaltungObjectInitialisieren()
		TextBoxVerwaltungObj.DBCom = Me.DBCom
		TextBoxVerwaltungObj.Sprache = Me.Sprache
		TextBoxVerwaltungObj.DecimalChar = Me.DecimalChar
		TextBoxVerwaltungObj.OpositDecimalChar = Me.OpositDecimalChar
		TextBoxVerwaltungObj.ActivatedButtonColor = Me.ActivatedButtonColor
	End Sub
	Private Sub ComboBoxVerwaltenObjInitialisieren()
		ComboBoxVerwaltenObj.DBCom = Me.DBCom
		ComboBoxVerwaltenObj.Sprache = Me.Sprache

	End Sub

	''' <summary>
	''' Shares the text box handler configured just before, so both objects work with the same
	''' instance.
	''' </summary>
	Private Sub SteuerelemeteInitialisierenObjectInitialisieren()
		SteuerelemeteInitialisierenObj.DBCom = Me.DBCom
		SteuerelemeteInitialisierenObj.Sprache = Me.Sprache
		SteuerelemeteInitialisierenObj.TextBoxVerwaltungObj = Me.TextBoxVerwaltungObj
	End Sub

	Private Sub ProjektTreeVerwaltungObjInitialisieren()
		ProjektTreeVerwaltungObj.DBCom = DBCom
		ProjektTreeVerwaltungObj.Sprache = Sprache
		ProjektTreeVerwaltungObj.DBTabModule = DBTabModule
	End Sub

	Private Sub LastannahmenObjInitialisieren()
		LastannahmenObj.DBCom = DBCom
	End Sub

	''' <summary>
	''' Reads name, phone and fax of the current clerk from the first three lines of sb__01.pbd in
	''' the program folder. Any exception, such as a missing file, is caught silently and the fields
	''' keep their prior values. A file with fewer lines gives Nothing for the missing ones. The
	''' result is then published to the clerk form and the global variables, and
	''' KopfFussZeilenObjectInitialisieren reads it again later.
	''' </summary>
	Private Sub SachBearbeiterInitialisieren()
		Dim myStreamReader As StreamReader

		Try
			myStreamReader = New StreamReader(MyPath & "sb__01.pbd")
			CurSachbearbeiter.Name = myStreamReader.ReadLine
			CurSachbearbeiter.Tel = myStreamReader.ReadLine
			CurSachbearbeiter.Fax = myStreamReader.ReadLine
			myStreamReader.Close()
		Catch
		End Try

		frm_Sachbearbeiter.CurSachbearbeiter = CurSachbearbeiter
		GlobaleVariablen.GlobaleVariablenClass.CurSachbearbeiter = CurSachbearbeiter
	End Sub

	''' <summary>
	''' Creates a new update manager on each call and gives the main form the same reference, so the
	''' main form and VerwalteUpdate work on one instance.
	''' </summary>
	Private Sub UpdateVerwaltenObjectInitialisieren()
		Dim DataFilePath As String = ""
		UpdateVerw = New ProgrammUpdateVerwalten()
		UpdateVerw.DBCom = DBCom
		frmMainMDI.UpdateVerw = UpdateVerw
	End Sub


	''' <summary>
	''' Passes the control initialiser configured earlier; the same value 2 for EINGABE_PARA is also
	''' given to both position managers.
	''' </summary>
	Private Sub ModulInitialisierenObjectInitialisieren()
		ModulInitialisierenObj.DBCom = DBCom
		ModulInitialisierenObj.Sprache = Sprache
		ModulInitialisierenObj.DBTabModule = DBTabModule
		ModulInitialisierenObj.SteuerelementeInitialisierenObj = SteuerelemeteInitialisierenObj
		ModulInitialisierenObj.EINGABE_PARA = 2
	End Sub

	''' <summary>
	''' Forwards whether the update check was started by hand; UpdateVerwaltenObjectInitialisieren
	''' must have created UpdateVerw first.
	''' </summary>
	Private Sub VerwalteUpdate(ByVal ManuellStart As Boolean)
		UpdateVerw.VerwalteUpdate(ManuellStart)
	End Sub


	''' <summary>
	''' XML-backed position manager; it gets the same collaborators as the database-backed one
	''' below, so the two stay interchangeable behind PositionenVerwaltenManagerObj.
	''' </summary>
	Private Sub PositionenVerwaltenMitXmlObjInitialisieren()
		PositionenVerwaltenMitXmlObj.DBCom = Me.DBCom
		PositionenVerwaltenMitXmlObj.MBox = Me.MBox
		PositionenVerwaltenMitXmlObj.ModulInitialisierenObj = Me.ModulInitialisierenObj
		PositionenVerwaltenMitXmlObj.SingleModulKey = SingleModulKey
		PositionenVerwaltenMitXmlObj.EINGABE_PARA = 2
	End Sub

	Private Sub PositionenVerwaltenObjInitialisieren()
		PositionenVerwaltenObj.DBCom = Me.DBCom
		PositionenVerwaltenObj.MBox = Me.MBox
		PositionenVerwaltenObj.ModulInitialisierenObj = Me.ModulInitialisierenObj
		PositionenVerwaltenObj.SingleModulKey = SingleModulKey
		PositionenVerwaltenObj.EINGABE_PARA = 2
	End Sub


	''' <summary>
	''' Lets the manager choose between the database-backed and the XML-backed position handler.
	''' </summary>
	Private Sub PositionenVerwaltenManagerObjInitialisieren()
		PositionenVerwaltenManagerObj.PositionenVerwaltenObj = PositionenVerwaltenObj
		PositionenVerwaltenManagerObj.PositionentVerwaltenMitXmlObj = PositionenVerwaltenMitXmlObj
	End Sub

	''' <summary>
	''' Hands the position form references to the structure tree, its context menu and the main
	''' menu. The panel height is copied as a number taken now, before the main form is shown.
	''' </summary>
	Private Sub frmPositionVerwaltungInitialisieren()
		frmPosVerwaltung.DBCom = Me.DBCom
		frmPosVerwaltung.MBox = Me.MBox
		frmPosVerwaltung.GlobalBackroundColor = Me.GlobalBackroundColor
		frmPosVerwaltung.TextBoxVerwaltungObj = Me.TextBoxVerwaltungObj
		frmPosVerwaltung.frmSTRUCTURE_tree_Module = Me.frmSTRUCTURE.tree_Module
		frmPosVerwaltung.frmSTRUCTURE_ContextMenuStructure_MenuItems = Me.frmSTRUCTURE.ContextMenuStructure.MenuItems
		frmPosVerwaltung.frmMainMDI_MDIMenu_MenuItems = Me.frmMainMDI.MDIMenu.MenuItems
		frmPosVerwaltung.frmMainMDI_MainMDI_Panel3_Height = Me.frmMainMDI.MainMDI_Panel3.Height
	End Sub

	''' <summary>
	''' VB array bounds are upper indices, so the shared current position gets 51 T10 entries (0 to
	''' 50), 26 T50 entries and 5 MEMO entries.
	''' </summary>
	Private Sub CurPositionInitialisieren()
		PositionenVerwaltenClass.CurPosition.T10 = New String(50) {}
		PositionenVerwaltenClass.CurPosition.T50 = New String(25) {}
		PositionenVerwaltenClass.CurPosition.MEMO = New String(4) {}
	End Sub

	''' <summary>
	''' The formula output works through the output constructor, which is given the database and
	''' language first.
	''' </summary>
	Private Sub AusgabenInitialisieren()
		AusgabeKonstruktorObj.DBCom = Me.DBCom
		AusgabeKonstruktorObj.Sprache = Me.Sprache
		AusgabeFormelObj.AusgabeKonstruktorObj = AusgabeKonstruktorObj
	End Sub

	''' <summary>
	''' Copies settings and the main form's current panel and client sizes into the structure form.
	''' These are size values taken now, so later resizing is not seen unless passed again. The
	''' project manager reference is valid although its members are wired later.
	''' </summary>
	Private Sub frmSTRUCTUREInitialisieren()
		frmSTRUCTURE.DBCom = DBCom
		frmSTRUCTURE.Sprache = Sprache
		frmSTRUCTURE.MBox = MBox
		frmSTRUCTURE.StructureVisible = StructureVisible
		frmSTRUCTURE.StructureTreeVisible = StructureTreeVisible
		frmSTRUCTURE.StructureWidth = Me.StructureWidth
		frmSTRUCTURE.GlobalBackroundColor = GlobalBackroundColor
		frmSTRUCTURE.TabNameDistribution = TabNameDistribution
		frmSTRUCTURE.SingleModulKey = SingleModulKey
		frmSTRUCTURE.MainMenuObj = MainMenuObj
		frmSTRUCTURE.SubFirmKey = SubFirmKey
		frmSTRUCTURE.frmPosVerwaltung = frmPosVerwaltung
		frmSTRUCTURE.ProjektUndPositionenVerwaltenManagerObj = Me.ProjekteUndPositionenVerwaltenManagerObj
		frmSTRUCTURE.ProjektTreeVerwaltenObj = ProjektTreeVerwaltungObj
		frmSTRUCTURE.AusgabeFormelObj = AusgabeFormelObj
		frmSTRUCTURE.frmMainMDI_ToolTip = frmMainMDI.ToolTip
		frmSTRUCTURE.frmMainMDI_ClientSize_Height = frmMainMDI.ClientSize.Height
		frmSTRUCTURE.frmMainMDI_lab_MELLENIA_foot1_Height = frmMainMDI.lab_MELLENIA_foot1.Height
		frmSTRUCTURE.frmMainMDI_MainMDI_Panel3_Height = frmMainMDI.MainMDI_Panel3.Height
		frmSTRUCTURE.frmMainMDI_MainMDI_Panel3_Width = frmMainMDI.MainMDI_Panel3.Width
		frmSTRUCTURE.frmMainMDI_MainMDI_Panel2_Width = frmMainMDI.MainMDI_Panel2.Width
		frmSTRUCTURE.frmMainMDI_MainMDI_Panel1_ClientSize_Height = frmMainMDI.MainMDI_Panel1.ClientSize.Height
	End Sub


	''' <summary>
	''' XML variant: it gets the XML template and the XML position manager; the program name copied
	''' here is the one ProgrammnameFestlegen produced.
	''' </summary>
	Private Sub ProjekteVerwaltenMitXmlObjInitialisieren()
		ProjekteVerwaltenMitXmlObj.DBCom = Me.DBCom
		ProjekteVerwaltenMitXmlObj.Sprache = Me.Sprache
		ProjekteVerwaltenMitXmlObj.PROGRAMM_NAME = Me.PROGRAMM_NAME
		ProjekteVerwaltenMitXmlObj.PROJECT_TEMPLATE_XML = PROJECT_TEMPLATE_XML
		ProjekteVerwaltenMitXmlObj.SingleModulKey = Me.SingleModulKey
		ProjekteVerwaltenMitXmlObj.VersionsKonverterObj = Me.VersionsKonverterObj
		ProjekteVerwaltenMitXmlObj.PositionVerwaltenObj = Me.PositionenVerwaltenMitXmlObj
		ProjekteVerwaltenMitXmlObj.frmPosVerwaltung = Me.frmPosVerwaltung
		ProjekteVerwaltenMitXmlObj.frmSTRUCTURE = Me.frmSTRUCTURE
		ProjekteVerwaltenMitXmlObj.ProjektTreeVerwaltenObj = Me.ProjektTreeVerwaltungObj
	End Sub

	''' <summary>
	''' Database variant with the database template and position manager. InitialisiereProject calls
	''' this method twice; the second call re-applies the same assignments just before the start
	''' project is opened.
	''' </summary>
	Private Sub ProjekteVerwaltenObjInitialisieren()
		ProjekteVerwaltenObj.DBCom = Me.DBCom
		ProjekteVerwaltenObj.Sprache = Me.Sprache
		ProjekteVerwaltenObj.PROGRAMM_NAME = Me.PROGRAMM_NAME
		ProjekteVerwaltenObj.PROJECT_TEMPLATE = PROJECT_TEMPLATE
		ProjekteVerwaltenObj.SingleModulKey = Me.SingleModulKey
		ProjekteVerwaltenObj.VersionsKonverterObj = Me.VersionsKonverterObj
		ProjekteVerwaltenObj.PositionVerwaltenObj = Me.PositionenVerwaltenObj
		ProjekteVerwaltenObj.frmPosVerwaltung = Me.frmPosVerwaltung
		ProjekteVerwaltenObj.frmSTRUCTURE = Me.frmSTRUCTURE
		ProjekteVerwaltenObj.ProjektTreeVerwaltenObj = Me.ProjektTreeVerwaltungObj
	End Sub

	''' <summary>
	''' Connects the manager to both project managers, the position manager and the main form. The
	''' manager is then given to the position and structure forms as well, the structure form
	''' receiving it a second time.
	''' </summary>
	Private Sub ProjekteUndPositionenVerwaltenManagerObjInitialisieren()
		ProjekteUndPositionenVerwaltenManagerObj.ProjektVerwaltenObj = Me.ProjekteVerwaltenObj
		ProjekteUndPositionenVerwaltenManagerObj.ProjektVerwaltenMitXmlObj = Me.ProjekteVerwaltenMitXmlObj
		ProjekteUndPositionenVerwaltenManagerObj.PositionenVerwaltenManagerObj = Me.PositionenVerwaltenManagerObj
		ProjekteUndPositionenVerwaltenManagerObj.frmMainMDI = Me.frmMainMDI
		frmPosVerwaltung.ProjektUndPositionenVerwaltenManagerObj = Me.ProjekteUndPositionenVerwaltenManagerObj
		frmSTRUCTURE.ProjektUndPositionenVerwaltenManagerObj = Me.ProjekteUndPositionenVerwaltenManagerObj
	End Sub

	Private Sub VersionsKonverterObjectInitialisieren()
		VersionsKonverterObj.DBCom = Me.DBCom
	End Sub

	''' <summary>
	''' The load case combination shares the same Annex F object that the main form and module
	''' properties receive.
	''' </summary>
	Private Sub LastfallKombinationObjInitialisieren()
		LastfallKombinationObj.Statik_DIN_AnhangF_Obj = Me.statik_DIN_AnhangF_Obj
	End Sub


	''' <summary>
	''' All properties, including the main form's context menu for actions, must be set before
	''' InitialisiereEinwirkungen runs at the end of this method.
	''' </summary>
	Private Sub EinwirkungenInitialisieren()
		Statik_DIN1052_Abs7_1_2_Tab4_Obj.DBCom = Me.DBCom
		Statik_DIN1052_Abs7_1_2_Tab4_Obj.Sprache = Me.Sprache
		Statik_DIN1052_Abs7_1_2_Tab4_Obj.frmMainMDI_ContextMenuEinwirkungen_MenuItems = Me.frmMainMDI.ContextMenuEinwirkungen.MenuItems
		Statik_DIN1052_Abs7_1_2_Tab4_Obj.MainMenuObj = Me.MainMenuObj
		Statik_DIN1052_Abs7_1_2_Tab4_Obj.InitialisiereEinwirkungen()
	End Sub

	''' <summary>
	''' Passes all three tree image lists of the main form; which one is used is decided inside
	''' VM_TreeVerwaltenClass.
	''' </summary>
	Private Sub VM_TreeVerwaltenObjectInitialisieren()
		VM_TreeVerwaltenObj.DBCom = Me.DBCom
		VM_TreeVerwaltenObj.Sprache = Me.Sprache
		VM_TreeVerwaltenObj.frmMainMDI_imgList_TreeViewVM = Me.frmMainMDI.imgList_TreeViewVM
		VM_TreeVerwaltenObj.frmMainMDI_imgList_TreeViewVM_MELLENIA = Me.frmMainMDI.imgList_TreeViewVM_MELLENIA
		VM_TreeVerwaltenObj.frmMainMDI_imgList_TreeViewVM_VELRETIX = Me.frmMainMDI.imgList_TreeViewVM_VELRETIX
	End Sub
	Private Sub VM_InitialisierenObjectInitialisieren()
		VM_InitialisierenObj.DBCom = Me.DBCom
		VM_InitialisierenObj.Sprache = Me.Sprache
	End Sub


	''' <summary>
	''' Hands the main form every collaborator configured so far, so it has to run after all of them
	''' and before frmMainMDIAnzeigen. The last two lines set the back references from the position
	''' and structure forms to the main form.
	''' </summary>
	Private Sub frmMainMDIInitialisieren()
		frmMainMDI.DBCom = DBCom
		frmMainMDI.Sprache = Sprache
		frmMainMDI.MBox = MBox
		frmMainMDI.MainMenuObj = MainMenuObj
		frmMainMDI.PROGRAMM_NAME = PROGRAMM_NAME
		frmMainMDI.M01_INTERN = M01_INTERN
		frmMainMDI.ANAHNG_G_CHAR = ANAHNG_G_CHAR
		frmMainMDI.StructureVisible = StructureVisible
		frmMainMDI.StructureWidth = StructureWidth
		frmMainMDI.GlobalBackroundColor = GlobalBackroundColor
		frmMainMDI.SingleModulKey = SingleModulKey
		frmMainMDI.SteuerelemeteInitialisierenObj = SteuerelemeteInitialisierenObj
		frmMainMDI.DEMOMODUS = False
		frmMainMDI.statik_DIN_AnhangF_Obj = statik_DIN_AnhangF_Obj
		frmMainMDI.TabName_StandardDialog = TabName_StandardDialog
		frmMainMDI.TabNameDistribution = TabNameDistribution
		frmMainMDI.TextBoxVerwaltung_Obj = TextBoxVerwaltungObj
		frmMainMDI.ModulInitialisierenObj = ModulInitialisierenObj
		frmMainMDI.ProjekteUndPositionenVerwaltenManagerObj = ProjekteUndPositionenVerwaltenManagerObj
		frmMainMDI.VM_TreeVerwaltenObj = VM_TreeVerwaltenObj
		frmMainMDI.VM_InitialisierenObj = VM_InitialisierenObj
		frmMainMDI.CurProgramVersion = CurProgramVersion
		frmMainMDI.XMLDatenhaltung = XMLDatenhaltung
		frmMainMDI.DarstellungMitWpf3DGrafik = DarstellungMitWpf3DGrafik
		frmMainMDI.LastfallKombinationObj = Me.LastfallKombinationObj
		frmMainMDI.MenuTXTextControl = Me.MenuTXTextControl
		frmMainMDI.BenutzeUpdateVerwalten = Me.BenutzeUpdateVerwalten
		frmMainMDI.frmSTRUCTURE = Me.frmSTRUCTURE
		frmMainMDI.frmPosVerwaltung = frmPosVerwaltung
		frmMainMDI.AusgabeFormelObj = Me.AusgabeFormelObj


		frmPosVerwaltung.frmMainMDI = frmMainMDI
		frmSTRUCTURE.frmMainMDI = Me.frmMainMDI

	End Sub

	Private Sub MaterialienInitialisieren()
		MaterialVerwObj.DBCom = DBCom
		MaterialVerwObj.Sprache = Sprache
	End Sub

	''' <summary>
	''' Configures the shared module-properties form instance and the shared button colours with
	''' objects already wired above.
	''' </summary>
	Private Sub frmModulPropertiesInitialisieren()

		frmModulePropertiesClass.frmModProp.frmMainMDI = Me.frmMainMDI
		frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj = Me.ComboBoxVerwaltenObj
		frmModulePropertiesClass.frmModProp.GlobalBackroundColor = Me.GlobalBackroundColor
		frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj = Me.TextBoxVerwaltungObj
		frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj = Me.VM_TreeVerwaltenObj
		frmModulePropertiesClass.frmModProp.VM_InitialisierenObj = Me.VM_InitialisierenObj
		frmModulePropertiesClass.frmModProp.MaterialVerwObj = Me.MaterialVerwObj
		frmModulePropertiesClass.frmModProp.Statik_DIN1052_Abs7_1_2_Tab4_Obj = Me.Statik_DIN1052_Abs7_1_2_Tab4_Obj
		frmModulePropertiesClass.frmModProp.LastfallKombinationObj = Me.LastfallKombinationObj
		frmModulePropertiesClass.frmModProp.Statik_DIN_AnhangF_Obj = Me.statik_DIN_AnhangF_Obj
		frmModulePropertiesClass.ButtonColors.ActivatedButtonColor = ActivatedButtonColor
		frmModulePropertiesClass.ButtonColors.MovingButtonColor = MovingButtonColor

	End Sub

	''' <summary>
	''' The title and the visibility of menu item 0402 are set right after Show, from the final
	''' program name and the MenuTXTextControl flag.
	''' </summary>
	Private Sub frmMainMDIAnzeigen()
		FormsCollection.Add(frmMainMDI)
		frmMainMDI.Show()
		frmMainMDI.Text = PROGRAMM_NAME
		frmMainMDI.MenuItem_0402.Visible = MenuTXTextControl
	End Sub

	''' <summary>
	''' Runs after the main form is shown and after MaterialienInitialisieren has given the material
	''' manager its database and language.
	''' </summary>
	Private Sub GlobaleMateriallisteEinlesen()
		MaterialVerwObj.GlobaleMateriallisteEinlesen()
	End Sub

	''' <summary>
	''' After the load groups are built from the database, the shared LastGruppenClass.LastGruppen
	''' list is handed to the main form.
	''' </summary>
	Private Sub LastgruppenInitialisieren()
		LastGruppenObj.DBCom = DBCom
		LastGruppenObj.Sprache = Sprache
		LastGruppenObj.frmMainMDI_ContextMenuLastGrp_MenuItems = frmMainMDI.ContextMenuLastGrp.MenuItems
		LastGruppenObj.LastGruppenInitialisieren()
		frmMainMDI.LastGruppen = LastGruppenClass.LastGruppen
	End Sub

	Private Sub LEDKlassenInitialisieren()
		' Fills the shared ListeKLED with the load-duration class names in the output language.
		statik_DIN_AnhangF_Obj.get_ListeKLED()
	End Sub

	''' <summary>
	''' Delegates to the fastener tree manager, which has to be configured by
	''' VM_TreeVerwaltenObjectInitialisieren first.
	''' </summary>
	Private Sub UmschluesselungsTabelleSchrauben()
		VM_TreeVerwaltenObj.UmschluesselungsTabelleSchrauben()
	End Sub


	Private Sub LicFormAnzeigen()

		' While LicenseMakerSOLLAVO stays False this method changes nothing. frmSTRUCTURE and
		' frmMainMDI have already received StructureVisible and StructureTreeVisible as Boolean
		' copies earlier in InitialisiereProject. Changes made here reach them only if the values
		' are passed again.
		If LicenseMakerSOLLAVO = True Then
			If SingleModulKey = "Modul01" Then
				StructureVisible = False
				StructureTreeVisible = False
			ElseIf SingleModulKey = "Modul03" Then
				StructureVisible = True
				StructureTreeVisible = False
			End If
		End If
	End Sub

	''' <summary>
	''' Opens the startup project. With StartUpEmptyProject set, a fixed file is read, xpro.xml or
	''' xpro.pbdb, picked by storage mode for the "." decimal character; "xpro_" files are used
	''' otherwise. It then opens the position "SinglePosition", clears the project name and
	''' refreshes the title. Otherwise, with no current project, Dialog02 is shown. If one exists
	''' and SingleModulKey is not empty, the position named like the project is opened. In every
	''' path DBCom finally points at the current project.
	''' </summary>
	Private Sub ProjectUndPositionInitialisieren()

		If StartUpEmptyProject = True Then
			If Me.XMLDatenhaltung = True Then
				If DecimalChar = "." Then
					ProjekteUndPositionenVerwaltenManagerObj.ProjectRead(MyPath & "xpro.xml")
				Else
					ProjekteUndPositionenVerwaltenManagerObj.ProjectRead(MyPath & "xpro_.xml")
				End If
			Else
				If DecimalChar = "." Then
					ProjekteUndPositionenVerwaltenManagerObj.ProjectRead(MyPath & "xpro.pbdb")
				Else
					ProjekteUndPositionenVerwaltenManagerObj.ProjectRead(MyPath & "xpro_.pbdb")
				End If
			End If
			Dim PositionVerwaltenObj As PrivateClassPositionenVerwalten
			PositionVerwaltenObj = PositionenVerwaltenOberklasse.get_PositionByName("SinglePosition")
			ProjekteUndPositionenVerwaltenManagerObj.PositionOeffnen(PositionVerwaltenObj, frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, True)
			' The project name is cleared only after the position has been opened from the loaded
			' start project.
			ProjekteVerwaltenOberklasse.CurProject.ProjectName = ""
			If XMLDatenhaltung = True Then
				frmMainMDI.set_ProgramNameFromXml()
			Else
				frmMainMDI.set_ProgramName()
			End If
		Else
			If Me.XMLDatenhaltung = True Then
				If ProjekteUndPositionenVerwaltenManagerObj.ProjektVerwaltenMitXmlObj.check_ExistCurrentProject() = False Then
					ModulInitialisierenObj.DialogInitialisieren("Dialog02", frmPosVerwaltung, frmMainMDI)
				Else
					' With the default empty key, no position is opened automatically even though
					' a project exists.
					If SingleModulKey <> "" Then
						Dim PositionVerwaltenObj As PrivateClassPositionenVerwalten
						PositionVerwaltenObj = PositionenVerwaltenOberklasse.get_PositionByName(ProjekteVerwaltenOberklasse.CurProject.ProjectName)
						ProjekteUndPositionenVerwaltenManagerObj.PositionOeffnen(PositionVerwaltenObj, frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, True)
					End If
				End If
			Else
				If ProjekteUndPositionenVerwaltenManagerObj.ProjektVerwaltenObj.check_ExistCurrentProject() = False Then
					ModulInitialisierenObj.DialogInitialisieren("Dialog02", frmPosVerwaltung, frmMainMDI)
				Else
					If SingleModulKey <> "" Then
						Dim PositionVerwaltenObj As PrivateClassPositionenVerwalten
						PositionVerwaltenObj = PositionenVerwaltenOberklasse.get_PositionByName(ProjekteVerwaltenOberklasse.CurProject.ProjectName)
						ProjekteUndPositionenVerwaltenManagerObj.PositionOeffnen(PositionVerwaltenObj, frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, True)
					End If
				End If
			End If
		End If
		' Runs in every branch so database commands act on whichever project is current after
		' startup.
		DBCom.CurProject = ProjekteVerwaltenOberklasse.CurProject

	End Sub

	''' <summary>
	''' Last step: it uses the final program name and the clerk data read by
	''' SachBearbeiterInitialisieren, then gives the header/footer object to the main form.
	''' </summary>
	Private Sub KopfFussZeilenObjectInitialisieren()
		KopfFussZeilenObj.AusgabeFormelObj = AusgabeFormelObj
		KopfFussZeilenObj.SingleModulKey = SingleModulKey
		KopfFussZeilenObj.PROGRAMM_NAME = PROGRAMM_NAME
		KopfFussZeilenObj.CurSachbearbeiter = CurSachbearbeiter
		frmMainMDI.KopfFussZeilenObj = KopfFussZeilenObj
	End Sub

	Private Sub frm_Legend2DScrewGraficsInitialisieren()

		Legend2DScrewGraficsObj.DBCom = DBCom
		Legend2DScrewGraficsObj.Sprache = Sprache

	End Sub


	''' <summary>
	''' Public entry point. Each step depends on fields or objects set by earlier steps: paths and
	''' database names, then DBCom, then language and message box, then the managers and forms, then
	''' the main form, then data loading and project opening. Reordering can leave Nothing
	''' references or stale copied values.
	''' </summary>
	Public Sub InitialisiereProject(ByVal ExeName As String)

#Region "Technische Initialisierungen"
		Dezimalzeichen()
		' Database names must be on DBCom before DatenbankObjectInitialisieren opens the
		' databases.
		DatenbanknamenInitialisieren()
		getPath(ExeName)
		' The composite floor's model and the load combinations write their files to the Desktop
		' folder, which a home may lack.
		Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
		' Must follow getPath because one branch loads an icon from MyPath.
		AllgemeineInitialisierungen()
		DatenbankObjectInitialisieren()
		SpracheinstellungenLesen()
		MsgBoxInitialisieren()
		' Norm settings for timber and loads are read with the message box already configured for
		' error output.
		NormEinstellungenClass.NormEinstellungenTimberLesen(DBCom, MBox, "")
		NormEinstellungenClass.NormEinstellungenLoadsLesen(DBCom, MBox, "")
		MainMenuObjectInitialisieren()
		' Runs after the language is known, because the titles are looked up by input language.
		ProgrammnameFestlegen()
#End Region

#Region "Initialisiere Statik_DIN1052_Abs7_1_2_Obj"
		DIN_AnhangF_ObjectInitialisieren()
#End Region

#Region "TextBoxVerwaltungObj Initialisieren"
		TextBoxVerwaltungObjectInitialisieren()
#End Region

#Region "ComboBoxVerwaltenObj Initialisieren"
		ComboBoxVerwaltenObjInitialisieren()
#End Region

#Region "SteuerelemeteInitialisierenObj Initialisieren"
		SteuerelemeteInitialisierenObjectInitialisieren()
#End Region

#Region "ProjektTreeVerwaltungObj initialisieren"
		ProjektTreeVerwaltungObjInitialisieren()
#End Region

#Region "Sachbearbeiter lesen"
		SachBearbeiterInitialisieren()
#End Region


#Region "UpdateVerwaltenObj Initialisieren"
		' The update manager is created before the main form receives its reference in
		' frmMainMDIInitialisieren.
		UpdateVerwaltenObjectInitialisieren()
#End Region

#Region "ModulInitialisierenObj Initialisieren"
		ModulInitialisierenObjectInitialisieren()
		If BenutzeUpdateVerwalten = True Then
		End If
#End Region

#Region "Erst Postitionen verwalten einlesen"

		' The position managers are configured before the project managers that receive them at
		' 884 and 885.
		PositionenVerwaltenObjInitialisieren()
		PositionenVerwaltenMitXmlObjInitialisieren()
		PositionenVerwaltenManagerObjInitialisieren()

#End Region

#Region "frmPositionVerwaltung Objekt  initialisieren "
		frmPositionVerwaltungInitialisieren()
#End Region

#Region "CurPosition initialisieren"
		CurPositionInitialisieren()
#End Region

#Region "AusgabenInitialisieren"
		AusgabenInitialisieren()
#End Region

#Region "frmSTRUCTUREObj initialisieren "
		' The structure form needs frmPosVerwaltung, MainMenuObj and the output objects set up
		' before it.
		frmSTRUCTUREInitialisieren()

#End Region

#Region "Dialog initialisieren"

		ProjekteVerwaltenObjInitialisieren()
		ProjekteVerwaltenMitXmlObjInitialisieren()
		ProjekteUndPositionenVerwaltenManagerObjInitialisieren()

#End Region

#Region "Versions Konverter Initialisieren"
		VersionsKonverterObjectInitialisieren()
#End Region

#Region "privateWelnevexLastfallKombination Initialisieren"
		LastfallKombinationObjInitialisieren()
#End Region


#Region "InitialisiereEinwirkungen"
		EinwirkungenInitialisieren()
#End Region

#Region "VM_TreeVerwaltenObj Initialisieren"
		VM_TreeVerwaltenObjectInitialisieren()
#End Region

#Region "VM_InitialisierenObj Initialisieren"
		VM_InitialisierenObjectInitialisieren()
#End Region

#Region "frmMainMDI initialisieren"
		' Called after every object it passes on has been configured.
		frmMainMDIInitialisieren()
#End Region

#Region "Materialien initialisieren"
		MaterialienInitialisieren()
#End Region

#Region "frmModulProperties initialisieren"
		frmModulPropertiesInitialisieren()
#End Region

#Region "frmMainMDI anzeigen"
		' The main form is shown before the material list, load groups and screw table are loaded.
		frmMainMDIAnzeigen()
#End Region

#Region "GlobaleMaterialliste einlesen"
		GlobaleMateriallisteEinlesen()
#End Region

#Region "Lastgruppen initialisieren"
		LastgruppenInitialisieren()
#End Region

#Region "LEDKlassen initialisieren"
		LEDKlassenInitialisieren()
#End Region

#Region "UmschluesselungsTabelleSchrauben"
		UmschluesselungsTabelleSchrauben()
#End Region

#Region "LicenseMaker"
		LicFormAnzeigen()
#End Region

#Region "Dialog ausfüllen"
		' Re-applies the database project manager's settings right before the start project or
		' dialog is opened.
		ProjekteVerwaltenObjInitialisieren()
		ProjectUndPositionInitialisieren()
#End Region

#Region "Fußzeilen initialisieren"
		' Runs after the project is opened, using the final program name and clerk data.
		KopfFussZeilenObjectInitialisieren()
#End Region
	End Sub

End Class

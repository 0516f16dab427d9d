' Holds the main MDI window's state: references to helper objects, language and display settings,
' flags, and the controls created by the designer. Assigning DBCom also copies its FIRM and MyPath
' into cached fields, which the read-only FIRM and MyPath properties return, so DBCom must be
' assigned before those are read. Assigning the project and position manager links that manager
' back to this form. The constructor builds the controls through InitializeComponent, and Dispose
' frees the components container before the base form cleans up.
Imports SteuerelementeVerwalten
Imports UpdateVerwalten
Imports Statik_DIN
Imports MyDBCom
Imports StatikDIN1052

Partial Public Class frm_MainMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so every instance of the form sees the same list.
    ''' </summary>
    Public Shared BMPCollection As New ArrayList
    Public WithEvents lab_Elbetia As System.Windows.Forms.Label
    Public WithEvents lab_VELRETIX_Logo As System.Windows.Forms.Label
    Public WithEvents imgList_ButtonsVELRETIX As System.Windows.Forms.ImageList
    Public WithEvents imgList_TreeViewVM_VELRETIX As System.Windows.Forms.ImageList
    Public WithEvents lab_FENLARIX_Logo As System.Windows.Forms.Label

    Public CYNEZA_Intern As String = "CYNEZA"
    Public CountryID As String = ""

    Public Property MenuTXTextControl As Boolean

    ''' <summary>
    ''' The setter reads DBCom right after storing value, so the getter already returns the new
    ''' object. A value of Nothing fails when FIRM is read.
    ''' </summary>
    Public Property DBCom As DBCommands
        Get
            Return _DBCom
        End Get
        Set(value As DBCommands)
            _DBCom = value
            ' Cached when the setter runs, so FIRM keeps this value until DBCom is assigned again.
            _FIRM = DBCom.FIRM
            _MyPath = DBCom.MyPath
        End Set
    End Property

    Public Property Sprache As Spracheinstellungen

    Public ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property

    Public ReadOnly Property MyPath As String
        Get
            Return _MyPath
        End Get
    End Property

    ''' <summary>
    ''' Not stored here. Each read goes through frm_Structure.LogoBMP, so it reflects whatever that
    ''' member holds at the time.
    ''' </summary>
    Public ReadOnly Property LogoBMP As Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property

    Public Property MBox As MyMsgBox.ClassMyMsgBox

    Public Property UpdateVerw As ProgrammUpdateVerwalten

    Public Property frmSTRUCTURE As frm_Structure

    Public Property frmPosVerwaltung As frm_PositionVerwaltung

    Public Property MainMenuObj As MainMenuProjekt.MainMenuClass

    Public Property PROGRAMM_NAME As String

    Public Property M01_INTERN As String

    Public Property ANAHNG_G_CHAR As Boolean

    Public Property SteuerelemeteInitialisierenObj As SteuerelementeInitialisierenClass

    Public Property StructureVisible As Boolean

    Public Property StructureWidth As Integer

    Public Property GlobalBackroundColor As Color

    Public Property SingleModulKey As String

    Public Property DEMOMODUS As Boolean

#Region "X03 Kopf/Fuss"
    Public Property KopfFussZeilenObj As KopfFuss.KopfFussZeilen

#End Region

#Region "X04 Ausgabe"
    ''' <summary>
    ''' Property AusgabeFormelObj
    ''' </summary>
    Public Property AusgabeFormelObj As Ausgabe.AusgabeFormel

    Public Property ModulInitialisierenObj As ModulInitialisierenClass

    ''' <summary>
    ''' The setter gives the manager a back-reference to this form through frmMainMDI. Assigning
    ''' Nothing fails on that second step.
    ''' </summary>
    Public Property ProjekteUndPositionenVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager
        Set(value As ProjekteUndPositionenVerwaltenManager)
            _ProjekteUndPositionenVerwaltenManagerObj = value
            ' Runs after the field is stored, so the manager reaches the same form that now holds
            ' it.
            _ProjekteUndPositionenVerwaltenManagerObj.frmMainMDI = Me
        End Set
        Get
            Return _ProjekteUndPositionenVerwaltenManagerObj
        End Get
    End Property
    Public Property TabName_StandardDialog As String

    Public Property TabNameDistribution As String

    Public Property statik_DIN_AnhangF_Obj As Statik_DIN_AnhangF
#End Region

#Region "X06 Material"

    Public Property Statik_DIN1052_Abs7_1_2_Tab4_Obj As Statik_DIN1052_Abs7_1_2_Tab4


#End Region

#Region "X08 Lastfall"
    Public Property LastGruppen As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikPropertiesLastgruppe()

#End Region

#Region "Projekt"
#Region "SteuerungsElemente Verweaten"

    Public Property TextBoxVerwaltung_Obj As TextBoxVerwaltung

#End Region
#Region "Verbindungsmittel initialisieren"

    Public Property VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass

    Public Property VM_InitialisierenObj As StatikVerbindungsmittelAllgemein.VerbindungsmittelInitialisieren

#End Region
#End Region

    Public Property CurProgramVersion As String

    Public Property XMLDatenhaltung As Boolean

    Public Property DarstellungMitWpf3DGrafik As Boolean

#Region "LastfallKombinationClass"
    Public Property LastfallKombinationObj As LastfallKombination.LastfallKombinationClass
#End Region

#Region "3D Grafik Variable/Methode"

    Public Property MainLegendForm As frm_Legend2DScrewGrafics
#End Region

    Public Property BenutzeUpdateVerwalten As Boolean

    ''' <summary>
    ''' InitializeComponent fills the WithEvents control fields. Any Handles clauses attach to those
    ''' controls as the fields are assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not on finalization,
        ' and only if the components container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called last so the base form's own cleanup runs after this form's components are
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Designer-created controls. Because they are declared WithEvents, assigning a new control
    ''' moves Handles-based event wiring to that control.
    ''' </summary>
    Public WithEvents MainMDI_Panel1 As System.Windows.Forms.Panel
    Public WithEvents ProjektNeu As System.Windows.Forms.ToolBarButton
    Public WithEvents imgList_MainToolBar As System.Windows.Forms.ImageList
    Public WithEvents Drucken As System.Windows.Forms.ToolBarButton
    Public WithEvents LEER1 As System.Windows.Forms.ToolBarButton
    Public WithEvents DIN As System.Windows.Forms.ToolBarButton
    Public WithEvents EC As System.Windows.Forms.ToolBarButton
    Public WithEvents LEER2 As System.Windows.Forms.ToolBarButton
    Public WithEvents LanguageD As System.Windows.Forms.ToolBarButton
    Public WithEvents LanguageGB As System.Windows.Forms.ToolBarButton
    Public WithEvents LanguageF As System.Windows.Forms.ToolBarButton
    Public WithEvents LanguageESP As System.Windows.Forms.ToolBarButton
    Public WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Public WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Public WithEvents MenuItem_0100 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0200 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0101 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0102 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0103 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0104 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0105 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0106 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0300 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0201 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0202 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0203 As System.Windows.Forms.MenuItem
End Class

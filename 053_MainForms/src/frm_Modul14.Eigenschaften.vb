' Holds the shared state of the frm_Modul14 form: references to the calculation, output and
' graphics objects plus helper objects handed in from outside. Assigning the calculation object
' also copies its database access, language setting, FIRM string and load-case combination object
' into the form's own fields. Assigning the output object copies its formula output object in the
' same way. So the matching read-only properties only return values after those setters have run.
' Some properties read from other forms instead of storing anything here.
Option Explicit On
Option Strict On
Option Infer Off
Imports LastfallKombination
Imports MyDBCom
Imports MyControls.MyTextBox
Imports MyControls.MyCheckBox
Imports StatikM14
Imports SteuerelementeVerwalten
Imports VMTreeVerwalten
Imports Ausgabe
Imports MaterialVerwalten
Imports StatikDIN1052

Partial Public Class frm_Modul14
    Inherits System.Windows.Forms.Form

#Region "private KERTO-Klassenvariablen"
    ''' <summary>
    ''' Starts as False for each new form instance.
    ''' </summary>
    Private MatKERTO As Boolean = False
    ''' <summary>
    ''' Created together with the form, so it is never Nothing before first use.
    ''' </summary>
    Private Prop_KERTO As New Statik_DIN.Statik_KERTO
#End Region

#Region "private Klassenvariable für Anhang f (positive Hauptzugspannungen)"
    ''' <summary>
    ''' Created eagerly with the form, like the KERTO object above.
    ''' </summary>
    Private MyStatik_DIN_AnhangF_Obj As New Statik_DIN.Statik_DIN_AnhangF
#End Region

#Region "Klassenvariablen für Objekte"


#End Region

#Region "Properties der privaten Variablen"
    Public Property StatikM_Berechnung_Obj() As StatikM14_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM14_Berechnung)
            ' Setting Nothing here raises a NullReferenceException on the next line, because the
            ' setter reads members of the new value straight away.
            _StatikM_Berechnung_Obj = value
            ' The four values are copied once at assignment time. Later changes inside the
            ' calculation object are not reflected in DBCom, Sprache, FIRM or
            ' LastfallKombinationObj until this property is set again.
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = _StatikM_Berechnung_Obj.Sprache
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _LastfallKombinationObj = _StatikM_Berechnung_Obj.LastfallKombinationObj
        End Set
    End Property
    Public Property StatikM_Ausgabe_Obj() As StatikM14_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM14_Ausgabe)
            ' Setting Nothing fails on the next line, for the same reason as the calculation
            ' setter.
            _StatikM_Ausgabe_Obj = value
            ' AusgabeFormelObj has no setter of its own, so this is the only place it is filled.
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property
    Public Property StatikM_Grafik_Obj() As StatikM14_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(ByVal value As StatikM14_Grafik)
            _StatikM_Grafik_Obj = value
        End Set
    End Property

    ''' <summary>
    ''' Liefert LastfallKombination-Objekt
    ''' </summary>
    Public ReadOnly Property LastfallKombinationObj() As LastfallKombinationClass
        Get
            Return _LastfallKombinationObj
        End Get
    End Property
    ''' <summary>
    ''' Unlike the cached properties, this reads the calculation object on every call. It throws if
    ''' StatikM_Berechnung_Obj has not been assigned yet.
    ''' </summary>
    Public ReadOnly Property AnzIntervalle() As Integer
        Get
            Return _StatikM_Berechnung_Obj.AnzIntervalle
        End Get
    End Property
    ''' <summary>
    ''' Liefert DBCom-Objekt mit DB-Zugriffsfunktionen
    ''' </summary>
    Public ReadOnly Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
    End Property

    ''' <summary>
    ''' Liefert Spracheinstellung
    ''' </summary>
    Public ReadOnly Property Sprache() As Spracheinstellungen
        Get
            Return _Sprache
        End Get
    End Property

    ''' <summary>
    ''' Liefert FIRM
    ''' </summary>
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    ''' <summary>
    ''' Allgemeine Hintergrundfarbe (wird für MDI-ChildForm abgefragt)
    ''' </summary>
    Public Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property

    ''' <summary>
    ''' Liefert ComboBoxVerwalten-Objekt
    ''' </summary>
    Public Property ComboBoxVerwaltenObj() As ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property

    ''' <summary>
    ''' Liefert VM_TreeVerwaltenClass
    ''' </summary>
    Public Property VM_TreeVerwaltenObj() As VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
    End Property

    ''' <summary>
    ''' Liefert FormelausgabeObject
    ''' </summary>
    Public ReadOnly Property AusgabeFormelObj() As AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    ''' <summary>
    ''' Array --> MDI-Childform speichert BMP-Bilder im Speicher
    ''' kann mit Property angezeigt werden
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            ' Nothing is stored on this form: each call returns whatever frm_MainMDI currently
            ' exposes.
            Return frm_MainMDI.BMPCollection
        End Get
    End Property
    Public ReadOnly Property LogoBMP() As Image
        Get
            ' Also read through on each call, here from frm_Structure.
            Return frm_Structure.LogoBMP
        End Get
    End Property

    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property
    Public Property TextBoxVerwaltungObj() As TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property


    Public Property MaterialVerwObj() As MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property

    Public Property MovingButtonColor() As System.Drawing.Color
        Get
            Return _MovingButtonColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _MovingButtonColor = value
        End Set
    End Property

    Public Property ActivatedButtonColor() As System.Drawing.Color
        Get
            Return _ActivatedButtonColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _ActivatedButtonColor = value
        End Set
    End Property

    Public Property Statik_DIN1052_Abs7_1_2_Tab4_Obj() As Statik_DIN1052_Abs7_1_2_Tab4
        Get
            Return _Statik_DIN1052_Abs7_1_2_Tab4_Obj
        End Get
        Set(ByVal value As Statik_DIN1052_Abs7_1_2_Tab4)
            _Statik_DIN1052_Abs7_1_2_Tab4_Obj = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Three untyped lists, created empty with the form, that other parts of the class fill.
    ''' Elements come back as Object and must be cast under Option Strict.
    ''' </summary>
    Friend ColOfPanels As New ArrayList
    Friend ColOfPanelButtons As New ArrayList
    Friend ColOfMyControlInM14 As New ArrayList

    ''' <summary>
    ''' Wird nur benötigt um Resize-Event zu blockieren 
    ''' (vollständige Neuberechnung erforderlich bei Veränderung )
    ''' </summary>
    Friend CalculationDone As Boolean = False

    Friend CheckCurrentTextBox As Boolean = True  'TRUE = Prüfung aufrufen / 'FALSE = Prüfung nicht aufrufen

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before any property or
    ''' field above is used by event handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose, not when called from the
        ' finalizer path. The null check covers forms whose designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in both cases, after the components, so its own handles are
        ' cleaned up last.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.

End Class

' Holds the state of a module form whose controls come from the designer and whose calculation,
' output and graphics objects are assigned from outside through properties. Setting
' StatikM_Berechnung_Obj fills DBCom, Sprache, FIRM and LastfallKombinationObj from that object,
' and setting StatikM_Ausgabe_Obj fills AusgabeFormelObj, so those setters must run before the
' read-only properties are used. AnzIntervalle reads through the calculation object on each
' access. BMPCollection and LogoBMP are not stored here but read from frm_MainMDI and
' frm_Structure each time.
Imports System.Drawing.Printing

Imports StatikM13.StatikM13
Imports StatikM13.StatikM13_Berechnung
Imports StatikM13.StatikM13_Grafik

Imports MyApplication.Allgemeine_Routinen

Imports MyDBCom.Spracheinstellungen
Imports MyDBCom.DBCommands

Imports SteuerelementeVerwalten.ComboBoxVerwalten
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports MaterialVerwalten.MaterialVerwaltenClass

Imports GrafikGrundeinstellungen.Grafik

Imports SteuerelementeVerwalten.TextBoxVerwaltung

Partial Public Class frm_Modul13
    Inherits System.Windows.Forms.Form

    Private ColOfPanels As New System.Collections.ArrayList()
    Private ColOfPanelButtons As New System.Collections.ArrayList()
    Private OldButton As System.Windows.Forms.RadioButton
    Private CheckedButton As System.Windows.Forms.RadioButton
    Private NachweisM13 As StatikM13.StatikM13_Berechnung.StatikM13
    Private ColOfMyControlInM13 As New System.Collections.ArrayList()
    Private NameOfCurTBox As String
    Private CurPanelNr As Integer
    ''' <summary>
    ''' Starts False for every new form instance.
    ''' </summary>
    Private CalculationDone As Boolean = False
    Private SoluBMP As System.Drawing.Bitmap
    Private PrintArea As System.Drawing.Graphics
    Private CurSysBMP As System.Drawing.Image
    Private _StatikM_Berechnung_Obj As StatikM13.StatikM13_Berechnung
    ''' <summary>
    ''' The calculation object is the single source for the database, language, FIRM and load-case
    ''' values this form exposes as read-only properties.
    ''' </summary>
    Property StatikM_Berechnung_Obj() As StatikM13.StatikM13_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM13.StatikM13_Berechnung)
            ' The field is assigned before value is dereferenced, so passing Nothing stores
            ' Nothing and then throws a NullReferenceException on the next line, leaving the four
            ' derived fields unchanged.
            _StatikM_Berechnung_Obj = value
            ' The derived fields take the references the calculation object holds at this moment;
            ' if it later replaces its DBCom or Sprache, this form keeps the old ones until the
            ' property is set again.
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = _StatikM_Berechnung_Obj.Sprache
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _LastfallKombinationObj = _StatikM_Berechnung_Obj.LastfallKombinationObj
        End Set
    End Property


    Private _StatikM_Ausgabe_Obj As StatikM13.StatikM13_Ausgabe
    ''' <summary>
    ''' Setting this also takes AusgabeFormelObj from the output object, so AusgabeFormelObj stays
    ''' Nothing until this setter has run.
    ''' </summary>
    Property StatikM_Ausgabe_Obj() As StatikM13.StatikM13_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM13.StatikM13_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            ' As with the calculation setter, a Nothing value is stored first and then throws
            ' here.
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Private _StatikM_Grafik_Obj As StatikM13.StatikM13_Grafik
    Property StatikM_Grafik_Obj() As StatikM13.StatikM13_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(ByVal value As StatikM13.StatikM13_Grafik)
            _StatikM_Grafik_Obj = value
        End Set
    End Property

    ''' <summary>
    ''' Not cached, so it reflects the calculation object's current value, but it throws a
    ''' NullReferenceException if StatikM_Berechnung_Obj has not been set yet.
    ''' </summary>
    ReadOnly Property AnzIntervalle() As Integer
        Get
            Return _StatikM_Berechnung_Obj.AnzIntervalle
        End Get
    End Property

    Private _DBCom As MyDBCom.DBCommands
    ReadOnly Property DBCom As MyDBCom.DBCommands
        Get
            Return Me._DBCom
        End Get
    End Property

    Private _Sprache As MyDBCom.Spracheinstellungen
    ReadOnly Property Sprache As MyDBCom.Spracheinstellungen
        Get
            Return Me._Sprache
        End Get
    End Property

    Private _FIRM As String
    ReadOnly Property FIRM As String
        Get
            Return Me._FIRM
        End Get
    End Property

    Private _LastfallKombinationObj As LastfallKombination.LastfallKombinationClass
    ReadOnly Property LastfallKombinationObj() As LastfallKombination.LastfallKombinationClass
        Get
            Return _LastfallKombinationObj
        End Get
    End Property

    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property


    ReadOnly Property BMPCollection() As System.Collections.ArrayList
        Get
            ' Read through the frm_MainMDI type name on every access, so this returns whatever
            ' collection frm_MainMDI holds at that moment.
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    ReadOnly Property LogoBMP() As Image
        Get
            ' Read through the frm_Structure type name on every access, not copied into this form.
            Return frm_Structure.LogoBMP
        End Get
    End Property


    Private _GlobalBackroundColor As System.Drawing.Color
    Property GlobalBackroundColor() As System.Drawing.Color
        Get
            Return Me._GlobalBackroundColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me._GlobalBackroundColor = value
        End Set
    End Property

    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property


    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
    End Property

    Private _frmMainMDI As frm_MainMDI
    Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property

    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property

    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass
    Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property


    ''' <summary>
    ''' Starts True for every new form instance.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True

    Private _MovingButtonColor As System.Drawing.Color
    Property MovingButtonColor() As System.Drawing.Color
        Get
            Return Me._MovingButtonColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me._MovingButtonColor = value
        End Set
    End Property

    Private _ActivatedButtonColor As System.Drawing.Color
    Property ActivatedButtonColor() As System.Drawing.Color
        Get
            Return Me._ActivatedButtonColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me._ActivatedButtonColor = value
        End Set
    End Property

    ''' <summary>
    ''' Only builds the designer controls; the calculation, output and graphics objects and the
    ''' properties derived from them stay Nothing until a caller assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose, when disposing is True,
        ' and only if the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called in every case so the base form releases its own resources after the components.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so event handlers with a Handles clause on these controls are attached
    ''' when the designer assigns them.
    ''' </summary>
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents MainPanelM13 As System.Windows.Forms.Panel
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents grp12 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_hT2 As MyControls.MyTextBox
    Friend WithEvents lab_t14index As System.Windows.Forms.Label

End Class

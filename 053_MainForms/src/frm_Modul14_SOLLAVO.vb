' Partial form class that keeps the state and helper objects for one calculation form, plus its
' designer-made control fields. Other code hands in the shared helpers (database commands, combo
' box, text box, tree and material managers) through plain read/write properties before the form
' uses them. Setting StatikM_Ausgabe_Obj also caches that object's AusgabeFormelObj, which is then
' read through the read-only AusgabeFormelObj property. The bitmap list and the logo are not
' stored here; they are read on each call from frm_MainMDI and frm_Structure.
Option Explicit On

Imports StatikM14.StatikM14_Berechnung
Imports Statik_Berechnung
Imports StatikM14.StatikM14_Konst
Imports StatikM14

Imports MainForms.frm_MainMDI
Imports MainForms.frmMainBase
Imports MainForms.frm_Structure


Imports DateiVerwaltung.ProjektDateiLesen
Imports DateiVerwaltung.ProjektDateiSchreiben

Partial Public Class frm_Modul14_SOLLAVO
    Inherits System.Windows.Forms.Form

    Private _StatikM_Ausgabe_Obj As StatikM14.StatikM14_Ausgabe

    Public Property StatikM_Ausgabe_Obj() As StatikM14_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM14_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            ' The formula object is copied at assignment time, so if the output object later swaps
            ' its AusgabeFormelObj, this form keeps the old one until the property is set again.
            ' Assigning Nothing makes this line throw a NullReferenceException, so a value must
            ' always be passed.
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Private _DBCom As MyDBCom.DBCommands

    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
        End Set
    End Property

    Private _FIRM As String

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel

    Public ReadOnly Property AusgabeFormelObj As Ausgabe.AusgabeFormel
        Get
            Return Me._AusgabeFormelObj
        End Get
    End Property

    Public ReadOnly Property BMPCollection() As Collections.ArrayList
        Get
            ' Reads the list through the frm_MainMDI type rather than through the frmMainMDI
            ' property, so it works even when that property has not been set.
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

   
    Public ReadOnly Property LogoBMP() As Image
        Get
            ' Like BMPCollection, the image is fetched anew on every read and is not cached in
            ' this form.
            Return (frm_Structure.LogoBMP)
        End Get
    End Property



    Private _GlobalBackroundColor As System.Drawing.Color
    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass


    ''' <summary>
    ''' Auto-implemented property: the compiler provides its backing field, which stays Nothing
    ''' until some caller assigns it.
    ''' </summary>
    Public Property Statik_DIN1052_Abs7_1_2_Tab4_Obj() As StatikDIN1052.Statik_DIN1052_Abs7_1_2_Tab4


    Public Property GlobalBackroundColor() As System.Drawing.Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _GlobalBackroundColor = value
        End Set
    End Property

    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property

    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
    End Property

    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property

    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return Me._TextBoxVerwaltungObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            Me._TextBoxVerwaltungObj = value
        End Set
    End Property

    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return Me._MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            Me._MaterialVerwObj = value
        End Set
    End Property


    ''' <summary>
    ''' Starts as True when the form is created.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True
    Private MyTreeViewManagement As VMTreeVerwalten.FastenerTreeViewManagement

    Private M14_Object As StatikM14.StatikM14_BerechnungIso
    Private M14_GrafikObj As StatikM14.StatikM14_GrafikIso

    ''' <summary>
    ''' Both lists are created with the form, so they are empty but never Nothing before any code
    ''' fills them.
    ''' </summary>
    Private ColOfPanels As New Collections.ArrayList
    Private ColOfPanelButtons As New Collections.ArrayList
    Private OldButton As RadioButton
    Private CheckedButton As RadioButton
    Private NachweisM14 As StatikM14_Berechnung.StatikM14

    Private ColOfMyControlInM14 As New Collections.ArrayList
    Private NameOfCurTBox As String

    Private CurPanelNr As Integer
    ''' <summary>
    ''' Starts as False, so the form begins with no calculation recorded as done.
    ''' </summary>
    Private CalculationDone As Boolean = False

    Private SoluBMP As Bitmap
    Private PrintArea As Graphics
    Private CurSysBMP As Image


    ''' <summary>
    ''' InitializeComponent creates the controls held in the WithEvents fields below; until it has
    ''' run, those fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    '    Form Overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are disposed only on an explicit Dispose call, not when disposing is
        ' False, in which case managed objects may already be gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class call runs in both cases, so the form's own window and controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses, and that binding
    ''' follows whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents btn_P01 As System.Windows.Forms.Button
    Friend WithEvents grp11 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_h1 As MyControls.MyTextBox
    Friend WithEvents lab_t12index As System.Windows.Forms.Label
    Friend WithEvents lab_t12unit As System.Windows.Forms.Label
    Friend WithEvents lab_t12symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t12head As System.Windows.Forms.Label
    Friend WithEvents txt_b1 As MyControls.MyTextBox
    Friend WithEvents lab_t11index As System.Windows.Forms.Label
    Friend WithEvents lab_t11unit As System.Windows.Forms.Label
    Friend WithEvents lab_t11symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t11head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil1 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil1 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil1 As System.Windows.Forms.Label

End Class

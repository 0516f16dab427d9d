' Windows Forms form that holds a calculation object, an output object and a graphics object, and
' exposes them as properties along with shared helper objects. Assigning StatikM_Berechnung_Obj
' copies its FIRM, DBCom and Sprache into read-only properties. Assigning StatikM_Ausgabe_Obj
' copies its AusgabeFormelObj the same way, so those setters must run before the read-only
' properties return anything but Nothing. BMPCollection and LogoBMP store nothing here and read
' through frm_MainMDI and frm_Structure on every access. The radio buttons, panels, text boxes and
' labels declared at the end make up the form's layout.
Partial Public Class frm_Modul07
    Inherits System.Windows.Forms.Form

#Region "Formweite Definitionen"
    Dim ColOfPanels As New ArrayList
    Dim ColOfPanelButtons As New ArrayList
    Dim OldButton As RadioButton
    Dim CheckedButton As RadioButton
    Dim NachweisM07 As StatikM07.StatikM07_Berechnung.StatikM07
    Dim ColOfMyControlInM07 As New ArrayList
    Dim NameOfCurTBox As String
    Dim CurPanelNr As Integer
    ''' <summary>
    ''' Starts False and changes only where the form assigns it.
    ''' </summary>
    Dim CalculationDone As Boolean = False
    Dim SoluBMP As Bitmap
    Dim PrintArea As Graphics
    Dim CurSysBMP As Image
    Dim sVM_ENABLED As Boolean


    Private _StatikM_Berechnung_Obj As StatikM07.StatikM07_Berechnung
    Private _StatikM_Ausgabe_Obj As StatikM07.StatikM07_Ausgabe
    Private _StatikM_Grafik_Obj As StatikM07.StatikM07_Grafik

    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen

    Public Property StatikM_Berechnung_Obj() As StatikM07.StatikM07_Berechnung
        Get
            StatikM_Berechnung_Obj = _StatikM_Berechnung_Obj
        End Get
        Set(ByVal Value As StatikM07.StatikM07_Berechnung)
            ' Value must not be Nothing, because the next line dereferences it; assigning Nothing
            ' throws NullReferenceException after the field has already been overwritten.
            _StatikM_Berechnung_Obj = Value
            ' FIRM, DBCom and Sprache are read once here, so later reassignments of those members
            ' on the calculation object stay unseen until this setter runs again.
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            ' Goes through the property getter, which returns the field assigned above, so this
            ' reads from the same object as Value.
            _Sprache = StatikM_Berechnung_Obj.Sprache
        End Set
    End Property

    Public Property StatikM_Ausgabe_Obj() As StatikM07.StatikM07_Ausgabe
        Get
            StatikM_Ausgabe_Obj = _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal Value As StatikM07.StatikM07_Ausgabe)
            _StatikM_Ausgabe_Obj = Value
            ' As with the calculation setter, Value must not be Nothing; AusgabeFormelObj is
            ' captured once and not refreshed afterwards.
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Public Property StatikM_Grafik_Obj() As StatikM07.StatikM07_Grafik
        Get
            StatikM_Grafik_Obj = _StatikM_Grafik_Obj
        End Get
        Set(ByVal Value As StatikM07.StatikM07_Grafik)
            _StatikM_Grafik_Obj = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until StatikM_Berechnung_Obj has been assigned, because only that setter
    ''' writes _DBCom.
    ''' </summary>
    Public ReadOnly Property DBCom() As MyDBCom.DBCommands
        Get
            DBCom = _DBCom
        End Get
    End Property

    Public ReadOnly Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Sprache = _Sprache
        End Get
    End Property
    Private _FIRM As String
    Public ReadOnly Property FIRM() As String
        Get
            FIRM = _FIRM
        End Get
    End Property
    ''' <summary>
    ''' Written only by the StatikM_Ausgabe_Obj setter, never directly.
    ''' </summary>
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            AusgabeFormelObj = _AusgabeFormelObj
        End Get
    End Property


    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            ' Nothing is cached, so each read returns whatever list frm_MainMDI.BMPCollection
            ' holds at that moment.
            BMPCollection = frm_MainMDI.BMPCollection
        End Get
    End Property
    Public ReadOnly Property LogoBMP() As Image
        Get
            ' Like BMPCollection, this reads frm_Structure.LogoBMP at call time rather than
            ' keeping its own image.
            LogoBMP = frm_Structure.LogoBMP
        End Get
    End Property

    Private _GlobalBackroundColor As Color
    Public Property GlobalBackroundColor() As Color
        Get
            GlobalBackroundColor = _GlobalBackroundColor
        End Get
        Set(ByVal Value As Color)
            _GlobalBackroundColor = Value
        End Set
    End Property

    Private _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            ComboBoxVerwaltenObj = _ComboBoxVerwaltenObj
        End Get
        Set(ByVal Value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = Value
        End Set
    End Property

    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            VM_TreeVerwaltenObj = _VM_TreeVerwaltenObj
        End Get
        Set(ByVal Value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds an explicitly assigned instance, whereas BMPCollection goes through the type name
    ''' frm_MainMDI and never uses this field.
    ''' </summary>
    Private _frmMainMDI As frm_MainMDI
    Public Property frmMainMDI() As frm_MainMDI
        Get
            frmMainMDI = _frmMainMDI
        End Get
        Set(value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            TextBoxVerwaltungObj = _TextBoxVerwaltungObj
        End Get
        Set(ByVal Value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = Value
        End Set
    End Property
    Private _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass
    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            MaterialVerwObj = _MaterialVerwObj
        End Get
        Set(value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True and, unlike CalculationDone, has no public accessor.
    ''' </summary>
    Private CheckCurrentTextBox As Boolean = True
    Private _MovingButtonColor As Color
    Public Property MovingButtonColor() As Color
        Get
            MovingButtonColor = _MovingButtonColor
        End Get
        Set(ByVal Value As Color)
            _MovingButtonColor = Value
        End Set
    End Property

    Private _ActivatedButtonColor As Color
    Public Property ActivatedButtonColor() As Color
        Get
            ActivatedButtonColor = _ActivatedButtonColor
        End Get
        Set(ByVal Value As Color)
            _ActivatedButtonColor = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The control fields declared below stay Nothing until InitializeComponent assigns them, so no
    ''' control may be touched before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose, not during finalization, and
        ' a Nothing container is skipped; the base form is disposed in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that methods can attach to their events with Handles clauses;
    ''' replacing the field rebinds those handlers to the new control.
    ''' </summary>
    Friend WithEvents btn_P06 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P05 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P04 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P02 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton
    Friend WithEvents P06 As System.Windows.Forms.Panel
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents txt_lSr As MyControls.MyTextBox
    Friend WithEvents txt_dSr As MyControls.MyTextBox
    Friend WithEvents txt_Kopfform As MyControls.MyTextBox
    Friend WithEvents txt_SrTyp As MyControls.MyTextBox
    Friend WithEvents lab_t54head As System.Windows.Forms.Label
    Friend WithEvents lab_t53head As System.Windows.Forms.Label
    Friend WithEvents lab_t52head As System.Windows.Forms.Label
    Friend WithEvents lab_t51head As System.Windows.Forms.Label
End Class

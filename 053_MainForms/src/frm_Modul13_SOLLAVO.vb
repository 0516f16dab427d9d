' Holds the state and public surface of a Windows Forms form. It declares private fields for
' calculation, drawing and panel-navigation objects, and properties through which a caller hands
' in shared helpers such as database commands, combo box, text box, tree and material managers,
' and the parent MDI form. Most properties only read or write a backing field. StatikM_Ausgabe_Obj
' is different: its setter also caches the assigned object's AusgabeFormelObj for the read-only
' AusgabeFormelObj property. BMPCollection and LogoBMP keep nothing themselves and read through to
' frm_MainMDI and frm_Structure on each access.
Imports MyControls
Imports StatikM13
Imports MyDBCom
Imports StatikDIN1052

Partial Public Class frm_Modul13_SOLLAVO
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    Private MyTreeViewManagement As VMTreeVerwalten.FastenerTreeViewManagement
    Private M13_Object As StatikM13_BerechnungIso
    Private M13_GrafikObj As StatikM13_GrafikIso
    ''' <summary>
    ''' ColOfPanels, ColOfPanelButtons and ColOfMyControlInM13 are created together with the form,
    ''' so they start empty rather than Nothing. Their elements are untyped Object references and
    ''' need a cast when read back.
    ''' </summary>
    Private ColOfPanels As New ArrayList
    Private ColOfPanelButtons As New ArrayList
    Private OldButton As RadioButton
    Private CheckedButton As RadioButton
    Private NachweisM13 As StatikM13_Berechnung.StatikM13
    Private ColOfMyControlInM13 As New ArrayList
    Private NameOfCurTBox As String
    Private CurPanelNr As Integer
    ''' <summary>
    ''' Each new form instance starts with CalculationDone False and CheckCurrentTextBox True,
    ''' because of these initializers.
    ''' </summary>
    Private CalculationDone As Boolean = False
    Private SoluBMP As System.Drawing.Bitmap
    Private PrintArea As System.Drawing.Graphics
    Private CurSysBMP As System.Drawing.Image
    Private _DBCom As MyDBCom.DBCommands
    Private _FIRM As String
    Private _LastfallKombinationObj As LastfallKombination.LastfallKombinationClass
    Private CheckCurrentTextBox As Boolean = True

    Private _StatikM_Ausgabe_Obj As StatikM13_Ausgabe
    ''' <summary>
    ''' A property with no access modifier is Public in Visual Basic, so this one is as visible as
    ''' the properties marked Public below.
    ''' </summary>
    Property StatikM_Ausgabe_Obj() As StatikM13_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM13_Ausgabe)
            ' The backing field is assigned before the next line reads from value. Assigning
            ' Nothing therefore clears _StatikM_Ausgabe_Obj first and then throws
            ' NullReferenceException when AusgabeFormelObj is read.
            _StatikM_Ausgabe_Obj = value
            ' Only this setter writes _AusgabeFormelObj, so AusgabeFormelObj follows the output
            ' object assigned most recently. If that object later swaps its own AusgabeFormelObj,
            ' the cached reference here is not refreshed until the property is set again.
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    ''' <summary>
    ''' Dim at class level declares a Private field, the same as the fields declared with Private
    ''' above.
    ''' </summary>
    Dim _Statik_DIN1052_Abs7_1_2_Tab4_Obj As Statik_DIN1052_Abs7_1_2_Tab4
    Public Property Statik_DIN1052_Abs7_1_2_Tab4_Obj() As Statik_DIN1052_Abs7_1_2_Tab4
        Get
            Return _Statik_DIN1052_Abs7_1_2_Tab4_Obj
        End Get
        Set(ByVal value As Statik_DIN1052_Abs7_1_2_Tab4)
            _Statik_DIN1052_Abs7_1_2_Tab4_Obj = value
        End Set
    End Property

    ''' <summary>
    ''' There is no setter, and no declaration here assigns _LastfallKombinationObj, so this returns
    ''' Nothing unless code inside the class sets the field.
    ''' </summary>
    Public ReadOnly Property LastfallKombinationObj() As LastfallKombination.LastfallKombinationClass
        Get
            Return _LastfallKombinationObj
        End Get
    End Property
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only like LastfallKombinationObj. _FIRM has no initializer, so it is Nothing until the
    ''' class assigns it.
    ''' </summary>
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    ''' <summary>
    ''' The collection is reached through the type name frm_MainMDI on every call, not through the
    ''' frmMainMDI property. Assigning a different frmMainMDI instance does not change what this
    ''' returns.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As System.Collections.ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property
    ''' <summary>
    ''' Nothing is cached here, so each read returns whatever frm_Structure.LogoBMP holds at that
    ''' moment.
    ''' </summary>
    Public ReadOnly Property LogoBMP() As System.Drawing.Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property


    Dim _GlobalBackroundColor As Color
    Public Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property

    Dim _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property

    Dim _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing writes this field except the StatikM_Ausgabe_Obj setter. It stays Nothing until that
    ''' property has been assigned once.
    ''' </summary>
    Dim _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Dim _frmMainMDI As frm_MainMDI
    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property
    Dim _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property
    Dim _MaterialVerwObj As MaterialVerwalten.MaterialVerwaltenClass
    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Only the controls are built here. Every property-backed helper object stays Nothing until a
    ''' caller assigns it, so code that uses them needs those assignments to come first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The designer container is released only when disposing is True, meaning a call through
    ''' Dispose() rather than finalization. The base Form is always called afterwards so it can
    ''' release its window handle and child controls.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events through Handles clauses.
    ''' MyTextBox comes from the imported MyControls library, while the panels, buttons, labels and
    ''' group boxes are standard Windows Forms types.
    ''' </summary>
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents btn_P01 As System.Windows.Forms.Button
    Friend WithEvents grp12 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_hT2 As MyControls.MyTextBox
    Friend WithEvents lab_t14index As System.Windows.Forms.Label
    Friend WithEvents lab_t14unit As System.Windows.Forms.Label
    Friend WithEvents lab_t14symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t14head As System.Windows.Forms.Label
    Friend WithEvents txt_bT2 As MyControls.MyTextBox
    Friend WithEvents lab_t13index As System.Windows.Forms.Label
    Friend WithEvents lab_t13unit As System.Windows.Forms.Label
    Friend WithEvents lab_t38unit As System.Windows.Forms.Label
    Friend WithEvents lab_t38symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t38head As System.Windows.Forms.Label
    Friend WithEvents lab_t32index As System.Windows.Forms.Label
    Friend WithEvents lab_t32unit As System.Windows.Forms.Label
    Friend WithEvents lab_t32symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t32head As System.Windows.Forms.Label
    Friend WithEvents txt_g As MyControls.MyTextBox
    Friend WithEvents lab_t31index As System.Windows.Forms.Label
    Friend WithEvents lab_t31unit As System.Windows.Forms.Label
    Friend WithEvents lab_t31symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t31head As System.Windows.Forms.Label
    Friend WithEvents panel31B As System.Windows.Forms.Panel
    Friend WithEvents txt_L_ef As MyControls.MyTextBox
    Friend WithEvents lab_t37index As System.Windows.Forms.Label
    Friend WithEvents lab_t37unit As System.Windows.Forms.Label
    Friend WithEvents lab_t37symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t37head As System.Windows.Forms.Label
    Friend WithEvents txt_nd As MyControls.MyTextBox
    Friend WithEvents lab_t36index As System.Windows.Forms.Label
    Friend WithEvents lab_t36unit As System.Windows.Forms.Label
    Friend WithEvents lab_t36symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t36head As System.Windows.Forms.Label
    Friend WithEvents txt_Md As MyControls.MyTextBox
    Friend WithEvents lab_t35index As System.Windows.Forms.Label
    Friend WithEvents lab_t35unit As System.Windows.Forms.Label
    Friend WithEvents lab_t35symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t35head As System.Windows.Forms.Label
    Friend WithEvents txt_Vd As MyControls.MyTextBox
    Friend WithEvents lab_t34index As System.Windows.Forms.Label
    Friend WithEvents lab_t34unit As System.Windows.Forms.Label
    Friend WithEvents lab_t34symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t34head As System.Windows.Forms.Label
    Friend WithEvents P04 As System.Windows.Forms.Panel
    Friend WithEvents txt_lSr As MyControls.MyTextBox
    Friend WithEvents txt_dSr As MyControls.MyTextBox
    Friend WithEvents txt_Kopfform As MyControls.MyTextBox
    Friend WithEvents txt_SrTyp As MyControls.MyTextBox
    Friend WithEvents lab_t44head As System.Windows.Forms.Label
    Friend WithEvents lab_t43head As System.Windows.Forms.Label
    Friend WithEvents lab_t42head As System.Windows.Forms.Label
    Friend WithEvents lab_t41head As System.Windows.Forms.Label
    ''' <summary>
    ''' Tree_VM is a plain TreeView. The FastenerTreeViewManagement field declared above is a
    ''' separate object, and these declarations do not link the two.
    ''' </summary>
    Friend WithEvents Tree_VM As System.Windows.Forms.TreeView
    Friend WithEvents btn_P04 As System.Windows.Forms.Button
    Friend WithEvents P05 As System.Windows.Forms.Panel
    ''' <summary>
    ''' PicErgebnis and PicSystemImage are standard PictureBoxes. The SoluBMP and CurSysBMP fields
    ''' are held independently of them.
    ''' </summary>
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents btn_P05 As System.Windows.Forms.Button
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents txt_q1 As MyControls.MyTextBox
    Friend WithEvents grp24 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_LSys As MyControls.MyTextBox
    Friend WithEvents lab_t33index As System.Windows.Forms.Label
    Friend WithEvents lab_t33unit As System.Windows.Forms.Label
    Friend WithEvents lab_t33symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t33head As System.Windows.Forms.Label
    Friend WithEvents txt_q2 As MyControls.MyTextBox
    Friend WithEvents lab_t39index As System.Windows.Forms.Label
    Friend WithEvents lab_t39unit As System.Windows.Forms.Label
    Friend WithEvents lab_t39symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t39head As System.Windows.Forms.Label
    ''' <summary>
    ''' btn_31 and btn_32 are standard Buttons, whereas txt_btn31 and txt_btn32 are MyTextBox
    ''' controls despite the "btn" in their names.
    ''' </summary>
    Friend WithEvents btn_31 As System.Windows.Forms.Button
    Friend WithEvents btn_32 As System.Windows.Forms.Button
    Friend WithEvents txt_btn31 As MyControls.MyTextBox
    Friend WithEvents txt_btn32 As MyControls.MyTextBox

End Class

' Holds the shared state of one calculation form as a partial class: its properties hand out the
' calculation, output, graphics, load combination and helper objects that other code wires in. The
' constructor builds the calculation object right after the designer controls exist.
' frm_Modul0601_Initialize must run after the properties are set: it places three load
' configuration controls in the load tabs, fills the text box arrays and creates the drawing
' surface.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports MyControls.MyTextBox
Partial Public Class frm_Modul0601
    Inherits System.Windows.Forms.Form

#Region "Projektspezifische Pointer"


    ''' <summary>
    ''' Setting the output object also caches its AusgabeFormelObj, so the value assigned must not
    ''' be Nothing or the setter throws on that member access.
    ''' </summary>
    Public Property StatikM0601_Ausgabe_Obj() As StatikM0601.StatikM0601_Ausgabe
        Set(ByVal value As StatikM0601.StatikM0601_Ausgabe)
            _StatikM0601_Ausgabe_Obj = value

            ' AusgabeFormelObj keeps the formula object taken at this moment; it does not follow
            ' later changes inside the output object.
            _AusgabeFormelObj = _StatikM0601_Ausgabe_Obj.AusgabeFormelObj
        End Set
        Get
            ' In this VB getter, assigning to the property's own name sets the return value; the
            ' other getters below work the same way.
            StatikM0601_Ausgabe_Obj = _StatikM0601_Ausgabe_Obj
        End Get
    End Property

    Public Property StatikM0601_Grafik_Obj() As StatikM0601.StatikM0601_Grafik
        Set(ByVal value As StatikM0601.StatikM0601_Grafik)
            _StatikM0601_Grafik_Obj = value
        End Set

        Get
            StatikM0601_Grafik_Obj = _StatikM0601_Grafik_Obj
        End Get
    End Property


    ''' <summary>
    ''' Read-only because the constructor creates this object, so it exists for the whole life of
    ''' the form.
    ''' </summary>
    Public ReadOnly Property StatikM0601_Berechnung_Obj() As StatikM0601.StatikM0601_Berechnung
        Get
            StatikM0601_Berechnung_Obj = MyStatikM0601_Berechnung_Obj
        End Get
    End Property


    Public ReadOnly Property LastfallKombinationObj() As LastfallKombination.LastfallKombinationClass
        Get
            LastfallKombinationObj = _LastfallKombinationObj
        End Get
    End Property

    ''' <summary>
    ''' The database connection is not stored on the form; it is read through the calculation object
    ''' on every access.
    ''' </summary>
    Public ReadOnly Property DBCom() As MyDBCom.DBManagement
        Get
            DBCom = MyStatikM0601_Berechnung_Obj.MyDBCom
        End Get
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            FIRM = _FIRM
        End Get
    End Property

    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            AusgabeFormelObj = _AusgabeFormelObj
        End Get
    End Property

    ''' <summary>
    ''' BMPCollection and LogoBMP are forwarded from members of frm_MainMDI and frm_Structure, so
    ''' every form reading them sees the same objects.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            BMPCollection = frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property LogoBMP() As System.Drawing.Image
        Get
            LogoBMP = frm_Structure.LogoBMP
        End Get
    End Property


    Public Property GlobalBackroundColor() As System.Drawing.Color
        Set(ByVal value As System.Drawing.Color)
            _GlobalBackroundColor = value
        End Set
        Get
            GlobalBackroundColor = _GlobalBackroundColor
        End Get
    End Property

    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Set(ByVal value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
        Get
            ComboBoxVerwaltenObj = _ComboBoxVerwaltenObj
        End Get
    End Property


    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Set(ByVal value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
        Get
            VM_TreeVerwaltenObj = _VM_TreeVerwaltenObj
        End Get
    End Property


    Public Property frmMainMDI() As frm_MainMDI
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
        Get
            frmMainMDI = _frmMainMDI
        End Get
    End Property

    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
        Get
            TextBoxVerwaltungObj = _TextBoxVerwaltungObj
        End Get
    End Property


    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Set(ByVal value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
        Get
            MaterialVerwObj = _MaterialVerwObj
        End Get
    End Property

#End Region

    Public Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, _
                       ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String, ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String, _
                       ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)
        ' The base form is built first, then the designer controls, and only then the calculation
        ' object.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.

        MyStatikM0601_Berechnung_Obj = New StatikM0601.StatikM0601_Berechnung(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA) 'Class muss als erstes aufgerufen werden

        ' frm_Modul0601_Initialize runs once, from ModulInitialisierenClass.getNewFrmMod0601 once
        ' the properties are set: each run adds another row to each load table.

    End Sub

    ''' <summary>
    ''' Untyped lists for panels, panel buttons and controls of this form.
    ''' </summary>
    Dim ColOfPanels As New ArrayList
    Dim ColOfPanelButtons As New ArrayList

    Dim ColOfMyControlInM0601 As New ArrayList
    ''' <summary>
    ''' Starts False, meaning no calculation has been run yet.
    ''' </summary>
    Dim CalculationDone As Boolean = False

    'Im Designer erzeugte Controls
    Dim ColTBoxStab(5) As MyControls.MyTextBox

    ''' <summary>
    ''' VB array bounds are upper indices, so these arrays hold five elements (0 to 4), while
    ''' ColTBoxStab(5) holds six.
    ''' </summary>
    Dim ColTBoxLagerLaengen(4) As MyControls.MyTextBox
    Dim ColTBoxLagerDaten(4) As MyControls.MyTextBox
    Dim ColBtnLagerung(4) As System.Windows.Forms.CheckBox
    Dim ColBtnPlattenEnde(4) As System.Windows.Forms.Button

    ''' <summary>
    ''' One load configuration control per load tab; each one is created with the form but only
    ''' placed and set up in frm_Modul0601_Initialize.
    ''' </summary>
    Dim MyLoadConfigControlGSL As New LoadConfig.LoadConfigControl
    Dim MyLoadConfigControlTPL As New LoadConfig.LoadConfigControl
    Dim MyLoadConfigControlEZL As New LoadConfig.LoadConfigControl



    Dim EchoOn As Boolean = True
    Dim CheckCurrentTextBox As Boolean = True

    Public Sub frm_Modul0601_Initialize()

        ' The same system string is shown in txt_StSys and passed to all three InitializeControl
        ' calls, so all of them start from one structural system.
        StringStatSys = "010000"
        txt_StSys.Text = StringStatSys

        ' Each control is added to its tab page, takes its data text box, layout and DBCom, and
        ' only then runs InitializeControl; the three blocks differ only in tab page, text box and
        ' the second argument (11, 21, 31).
        With MyLoadConfigControlGSL
            TabConLoads.TabPages("TabPage1").Controls.Add(MyLoadConfigControlGSL)
            .SetMyDataTextBox = txt_LastTyp11
            .Width = 630
            .Height = 190
            .Top = 0
            .Left = 0
            ' All three controls get a MyMaxL of 5, matching the five support text boxes filled
            ' below.
            .MyMaxL = 5
            .DBCom = DBCom
            .InitializeControl(1, 11, StringStatSys)
            .AllowSourceSelect = False
        End With

        With MyLoadConfigControlTPL
            TabConLoads.TabPages("TabPage2").Controls.Add(MyLoadConfigControlTPL)
            .SetMyDataTextBox = txt_LastTyp21
            .Width = 630
            .Height = 190
            .Top = 0
            .Left = 0
            .MyMaxL = 5
            .DBCom = DBCom
            .InitializeControl(1, 21, StringStatSys)
            .AllowSourceSelect = False
        End With

        With MyLoadConfigControlEZL
            TabConLoads.TabPages("TabPage3").Controls.Add(MyLoadConfigControlEZL)
            .SetMyDataTextBox = txt_LastTyp31
            .Width = 630
            .Height = 190
            .Top = 0
            .Left = 0
            .MyMaxL = 5
            .DBCom = DBCom
            .InitializeControl(1, 31, StringStatSys)
            .AllowSourceSelect = False
        End With

        ' The six member lengths and five support length and data boxes go into arrays, so later
        ' code can reach the designer controls by index.
        ColTBoxStab(0) = TBox_L1
        ColTBoxStab(1) = TBox_L2
        ColTBoxStab(2) = TBox_L3
        ColTBoxStab(3) = TBox_L4
        ColTBoxStab(4) = TBox_L5
        ColTBoxStab(5) = TBox_L6

        ColTBoxLagerLaengen(0) = TBox_LLager1
        ColTBoxLagerLaengen(1) = TBox_LLager2
        ColTBoxLagerLaengen(2) = TBox_LLager3
        ColTBoxLagerLaengen(3) = TBox_LLager4
        ColTBoxLagerLaengen(4) = TBox_LLager5

        ColTBoxLagerDaten(0) = TBox_Lager1
        ColTBoxLagerDaten(1) = TBox_Lager2
        ColTBoxLagerDaten(2) = TBox_Lager3
        ColTBoxLagerDaten(3) = TBox_Lager4
        ColTBoxLagerDaten(4) = TBox_Lager5

        ' The bitmap takes the picture box's size in pixels at this moment; resizing the box later
        ' does not change it.
        MySysBMP = New Bitmap(PicBox_StatSys.Width, PicBox_StatSys.Height)
        MyGraph = Graphics.FromImage(MySysBMP)
        ' Drawing coordinates on MyGraph are in points (1/72 inch), not pixels.
        MyGraph.PageUnit = GraphicsUnit.Point

        ' Runs last, after the text box arrays and the drawing surface exist.
        Call StabFelderSchalten()
    End Sub

End Class

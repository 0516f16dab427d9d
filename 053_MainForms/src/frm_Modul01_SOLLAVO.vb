' Declares the fields of a Windows Forms form: input controls laid out as panels P01 to P03, each
' declared with its button, holding group boxes of radio buttons, custom text boxes and caption
' labels. It also holds private references to output, database, language, message-box, tree-view
' and calculation helpers, plus a few drawing fields. Every reference field starts as Nothing
' until assigned.
Imports MyMsgBox
Imports MyDBCom
Imports Ausgabe
Imports SteuerelementeVerwalten
Imports VMTreeVerwalten
Imports StatikM01
Imports Lastannahmen


Partial Public Class frm_Modul01_SOLLAVO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Erforderlich für den Windows Form-Designer
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause receive events from these controls; assigning
    ''' a new control to such a field moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents P01 As Panel
    Friend WithEvents btn_P01 As Button
    Friend WithEvents txt_Mail As MyControls.MyTextBox
    Friend WithEvents lab_t17head As Label
    Friend WithEvents txt_Fax As MyControls.MyTextBox
    Friend WithEvents lab_t16head As Label
    Friend WithEvents txt_Tel As MyControls.MyTextBox
    Friend WithEvents lab_t15head As Label
    Friend WithEvents txt_Ort As MyControls.MyTextBox
    Friend WithEvents lab_t14head As Label
    Friend WithEvents txt_Strasse As MyControls.MyTextBox
    Friend WithEvents lab_t13head As Label
    Friend WithEvents txt_Auftrag As MyControls.MyTextBox
    Friend WithEvents lab_t12head As Label
    Friend WithEvents txt_Projekt As MyControls.MyTextBox
    Friend WithEvents lab_t11head As Label
    Friend WithEvents P02 As Panel
    Friend WithEvents grp24 As GroupBox
    Friend WithEvents dd_Standort As ComboBox
    Friend WithEvents txt_ddOrt As MyControls.MyTextBox
    Friend WithEvents txt_optWLZ As MyControls.MyTextBox
    ''' <summary>
    ''' The four opt_WLZ buttons are declared together with txt_optWLZ; RadioButtons placed in one
    ''' container are mutually exclusive, so at most one of them can be checked within that
    ''' container.
    ''' </summary>
    Friend WithEvents opt_WLZ4 As RadioButton
    Friend WithEvents opt_WLZ3 As RadioButton
    Friend WithEvents opt_WLZ2 As RadioButton
    Friend WithEvents opt_WLZ1 As RadioButton
    Friend WithEvents grp23 As GroupBox
    Friend WithEvents txt_optHNN As MyControls.MyTextBox
    Friend WithEvents opt27 As RadioButton
    Friend WithEvents opt26 As RadioButton
    Friend WithEvents grp22 As GroupBox
    Friend WithEvents txt_eSp As MyControls.MyTextBox
    ''' <summary>
    ''' Inputs t21 to t25 and t32 each have four labels (head, symbol, unit and index) declared next
    ''' to their text box, while t11 to t17 and t26 have only a head label.
    ''' </summary>
    Friend WithEvents lab_t22index As Label
    Friend WithEvents lab_t22unit As Label
    Friend WithEvents lab_t22symbol As Label
    Friend WithEvents lab_t22head As Label
    Friend WithEvents txt_DN As MyControls.MyTextBox
    Friend WithEvents lab_t21index As Label
    Friend WithEvents lab_t21unit As Label
    Friend WithEvents lab_t21symbol As Label
    Friend WithEvents lab_t21head As Label
    Friend WithEvents txt_optDach As MyControls.MyTextBox
    Friend WithEvents lab_t26head As Label
    Friend WithEvents opt25 As RadioButton
    Friend WithEvents opt24 As RadioButton
    Friend WithEvents txt_lSp As MyControls.MyTextBox
    Friend WithEvents lab_t23index As Label
    Friend WithEvents lab_t23unit As Label
    Friend WithEvents lab_t23symbol As Label
    Friend WithEvents lab_t23head As Label
    Friend WithEvents txt_A As MyControls.MyTextBox
    Friend WithEvents lab_t24index As Label
    Friend WithEvents lab_t24unit As Label
    Friend WithEvents lab_t24symbol As Label
    Friend WithEvents lab_t24head As Label
    Friend WithEvents grp21 As GroupBox
    Friend WithEvents lab_t25index As Label
    Friend WithEvents lab_t25unit As Label
    Friend WithEvents lab_t25symbol As Label
    Friend WithEvents lab_t25head As Label
    Friend WithEvents txt_optHoehe As MyControls.MyTextBox
    Friend WithEvents opt23 As RadioButton
    Friend WithEvents opt22 As RadioButton
    Friend WithEvents opt21 As RadioButton
    Friend WithEvents btn_P02 As Button
    Friend WithEvents P03 As Panel
    Friend WithEvents grp32 As GroupBox
    Friend WithEvents txt_opts As MyControls.MyTextBox
    Friend WithEvents lab_t32index As Label
    Friend WithEvents lab_t32unit As Label
    Friend WithEvents lab_t32symbol As Label
    Friend WithEvents lab_t32head As Label
    Friend WithEvents opt_s5 As RadioButton
    Friend WithEvents opt_s4 As RadioButton
    Friend WithEvents opt_s3 As RadioButton
    Friend WithEvents opt_s2 As RadioButton
    Friend WithEvents opt_s1 As RadioButton

#Region "Standard Deklarationen"
    ''' <summary>
    ''' These helper fields for output, database commands, language settings and message boxes are
    ''' Nothing until assigned, so calling a member on one before it is set throws a
    ''' NullReferenceException.
    ''' </summary>
    Private _StatikM_Ausgabe_Obj As StatikM01_Ausgabe
    'Datenbank Connection
    Private _DBCom As DBCommands
    'Sprache
    Private _Sprache As Spracheinstellungen
    'MessageBox 
    Private _MBox As ClassMyMsgBox
    'Form Hintergrundcolor global
    Private _GlobalBackroundColor As Color
    Private _ComboBoxVerwaltenObj As ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VM_TreeVerwaltenClass
    '#########################################################################################################################
    '**** Damit Text auch inv Textfeldern der Result Tabellen geschrieben werden kann, ist folgendes Objekt dringend nötig ***
    Private _AusgabeFormelObj As AusgabeFormel
    Private _frmMainMDI As frm_MainMDI
    Private _TextBoxVerwaltungObj As TextBoxVerwaltung
    Private _ModulInitialisierenObj As ModulInitialisierenClass
    ''' <summary>
    ''' Dim inside a class declares a Private field, the same access as the fields around it.
    ''' </summary>
    Dim MyTreeViewManagement As FastenerTreeViewManagement

    ''' <summary>
    ''' Holds the calculation object; like the other references it is Nothing until assigned.
    ''' </summary>
    Private M01_Object As StatikM01_BerechnungIso
    '#########################################################################################################################
#End Region

    ''' <summary>
    ''' Before any assignment these hold Nothing and 0, so code reading the current text box name or
    ''' panel number sees those values until one is set.
    ''' </summary>
    Private NameOfCurTBox As String
    Private CurPanelNr As Integer
    'Graphische Verwaltung
    Private SoluBMP As Bitmap
    ''' <summary>
    ''' Graphics implements IDisposable, so its native handle is freed promptly only when Dispose is
    ''' called.
    ''' </summary>
    Private PrintArea As Graphics
    Private CurSysBMP As Image

    'M01
    Private PicBereiche As Image

    ''' <summary>
    ''' Holds an EC1Wrapper reference, Nothing until assigned.
    ''' </summary>
    Private Cur_EC1 As EC1Wrapper

End Class

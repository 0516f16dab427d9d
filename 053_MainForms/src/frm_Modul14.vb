Option Explicit On
Imports SteuerelementeVerwalten
Imports VMTreeVerwalten
Imports Ausgabe
Imports MaterialVerwalten
Imports LastfallKombination
Imports StatikDIN1052

Partial Public Class frm_Modul14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The array is Nothing until it is assigned or ReDim'd, so reading its Length or an element
    ''' before that throws.
    ''' </summary>
    Private BauteilDicken() As String

    ''' <summary>
    ''' OldButton and CheckedButton are both RadioButton references that start as Nothing. As
    ''' separate fields they can point at two different buttons or at the same one. Reading a member
    ''' of either before it is assigned throws a NullReferenceException.
    ''' </summary>
    Private OldButton As RadioButton
    Private CheckedButton As RadioButton
    ''' <summary>
    ''' Typed as a type nested in StatikM14.StatikM14_Berechnung, the same class used for
    ''' _StatikM_Berechnung_Obj. Like every object field here, it stays Nothing until code assigns
    ''' it.
    ''' </summary>
    Private NachweisM14 As StatikM14.StatikM14_Berechnung.StatikM14

    ''' <summary>
    ''' The name starts as Nothing, not as an empty string.
    ''' </summary>
    Private NameOfCurTBox As String

    ''' <summary>
    ''' Starts at 0.
    ''' </summary>
    Private CurPanelNr As Integer

    'Ziel-Bitmap erzeugen
    Private SoluBMP As Bitmap

    'Grafik-Objekt erzeugen, in dem gezeichnet wird
    Private PrintArea As Graphics

    ''' <summary>
    ''' An Image holds GDI+ resources that the garbage collector frees only late, so an image
    ''' replaced here should be disposed first.
    ''' </summary>
    Private CurSysBMP As System.Drawing.Image


    ''' <summary>
    ''' These three fields are Private and have no WithEvents, so no Handles clause can bind to
    ''' them. Events their classes raise reach this form only through AddHandler, and no other class
    ''' can replace the references.
    ''' </summary>
    Private _StatikM_Berechnung_Obj As StatikM14.StatikM14_Berechnung
    Private _StatikM_Ausgabe_Obj As StatikM14.StatikM14_Ausgabe
    Private _StatikM_Grafik_Obj As StatikM14.StatikM14_Grafik

    ''' <summary>
    ''' Both are reference fields that stay Nothing until set, so any call through them before
    ''' assignment throws.
    ''' </summary>
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    ''' <summary>
    ''' _FIRM starts as Nothing. In Visual Basic the = operator treats Nothing as equal to "", so
    ''' _FIRM = "" is True at that point, while _FIRM.Length throws a NullReferenceException.
    ''' </summary>
    Private _FIRM As String
    ''' <summary>
    ''' Color is a structure, so the field can never be Nothing. It holds Color.Empty until it is
    ''' set.
    ''' </summary>
    Private _GlobalBackroundColor As Color

    ''' <summary>
    ''' These helpers are plain Private fields, unlike the Friend WithEvents controls, so code
    ''' elsewhere in the assembly cannot swap them out.
    ''' </summary>
    Private _ComboBoxVerwaltenObj As ComboBoxVerwalten
    Private _VM_TreeVerwaltenObj As VM_TreeVerwaltenClass

    ''' <summary>
    ''' Holding the frm_MainMDI instance here keeps it reachable by the garbage collector for as
    ''' long as this form is reachable.
    ''' </summary>
    Private _AusgabeFormelObj As AusgabeFormel
    Private _frmMainMDI As frm_MainMDI


    Private _TextBoxVerwaltungObj As TextBoxVerwaltung
    Private _MaterialVerwObj As MaterialVerwaltenClass
    Private _LastfallKombinationObj As LastfallKombinationClass


    ''' <summary>
    ''' Color.Empty until it is assigned, as with the background color.
    ''' </summary>
    Private _MovingButtonColor As Color

    ''' <summary>
    ''' Friend lets any code in the assembly replace this control. WithEvents moves the
    ''' Handles-clause handlers to the new instance and unhooks the old one, so reassigning rewires
    ''' the events instead of losing them.
    ''' </summary>
    Friend WithEvents dd_KERTO As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Color.Empty until it is assigned.
    ''' </summary>
    Private _ActivatedButtonColor As Color

    Friend WithEvents grp_Belastung_q As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Every text box field in this class is a MyControls.MyTextBox, and no standard TextBox is
    ''' declared, so behaviour shared by these fields comes from that one type.
    ''' </summary>
    Friend WithEvents txt_btn31 As MyControls.MyTextBox
    ''' <summary>
    ''' btn_31 is a plain Button, unlike the btn_P radio buttons, so it keeps no checked state
    ''' between clicks.
    ''' </summary>
    Friend WithEvents btn_31 As System.Windows.Forms.Button
    Friend WithEvents txt_q As MyControls.MyTextBox
    ''' <summary>
    ''' The lab_t labels come in sets that share a two-digit number, such as t42 here, with index,
    ''' unit, symbol and head parts. The t31 set has no head label, and t26 and t51 to t54 have only
    ''' a head label.
    ''' </summary>
    Friend WithEvents lab_t42index As System.Windows.Forms.Label
    Friend WithEvents lab_t42unit As System.Windows.Forms.Label
    Friend WithEvents lab_t42symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t42head As System.Windows.Forms.Label
    Friend WithEvents grp45 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_chkGTN As MyControls.MyTextBox
    ''' <summary>
    ''' A CheckBox raises CheckedChanged when Checked is set from code as well as by a click, so its
    ''' handlers also run during any programmatic setup.
    ''' </summary>
    Friend WithEvents chk_GTN As System.Windows.Forms.CheckBox
    Friend WithEvents txt_chkEigenfrequenz As MyControls.MyTextBox
    Friend WithEvents chk_Eigenfrequenz As System.Windows.Forms.CheckBox
    Friend WithEvents grp25 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_hStahl As MyControls.MyTextBox
    Friend WithEvents lab_t24index As System.Windows.Forms.Label
    Friend WithEvents lab_t24unit As System.Windows.Forms.Label
    Friend WithEvents lab_t24symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t24head As System.Windows.Forms.Label
    Friend WithEvents txt_bStahl As MyControls.MyTextBox
    Friend WithEvents lab_t23index As System.Windows.Forms.Label
    Friend WithEvents lab_t23unit As System.Windows.Forms.Label
    Friend WithEvents lab_t23symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t23head As System.Windows.Forms.Label
    Friend WithEvents txt_SelProfilStahl As MyControls.MyTextBox
    Friend WithEvents lab_t26head As System.Windows.Forms.Label
    ''' <summary>
    ''' While no entry is chosen, a ComboBox has SelectedIndex -1 and SelectedItem Nothing, so
    ''' calling SelectedItem.ToString() before a choice throws.
    ''' </summary>
    Friend WithEvents dd_ProfilStahl As System.Windows.Forms.ComboBox
    Friend WithEvents txt_StahlGuete As MyControls.MyTextBox
    ''' <summary>
    ''' Setting Checked on a RadioButton from code raises CheckedChanged on it. Through the
    ''' automatic unchecking it also raises CheckedChanged on the sibling it replaces, so one change
    ''' can run two handlers.
    ''' </summary>
    Friend WithEvents opt24B As System.Windows.Forms.RadioButton
    Friend WithEvents opt24A As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' These two PictureBox fields differ only in the P4/P5 suffix of their names and match the
    ''' panels P04 and P05 by name alone.
    ''' </summary>
    Friend WithEvents PicLogoTordetroP5 As System.Windows.Forms.PictureBox
    Friend WithEvents PicLogoTordetroP4 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This field is declared between the control fields, but it is Private and not WithEvents, and
    ''' it starts as Nothing.
    ''' </summary>
    Private _Statik_DIN1052_Abs7_1_2_Tab4_Obj As Statik_DIN1052_Abs7_1_2_Tab4
    ''' <summary>
    ''' Components added to this container are disposed together with it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A field declaration sets no parent, so which of MainPanelM14 and P01 to P06 sits inside
    ''' which depends on the code that adds each panel to a Controls collection.
    ''' </summary>
    Friend WithEvents MainPanelM14 As System.Windows.Forms.Panel
    Friend WithEvents P02 As System.Windows.Forms.Panel
    Friend WithEvents grp23 As System.Windows.Forms.GroupBox
    Friend WithEvents opt23B As System.Windows.Forms.RadioButton
    Friend WithEvents opt23A As System.Windows.Forms.RadioButton
    Friend WithEvents grp22 As System.Windows.Forms.GroupBox
    Friend WithEvents opt22B As System.Windows.Forms.RadioButton
    Friend WithEvents opt22A As System.Windows.Forms.RadioButton
    Friend WithEvents grp21 As System.Windows.Forms.GroupBox
    Friend WithEvents opt21B As System.Windows.Forms.RadioButton
    Friend WithEvents opt21A As System.Windows.Forms.RadioButton
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents grp12 As System.Windows.Forms.GroupBox
    Friend WithEvents lab_t14index As System.Windows.Forms.Label
    Friend WithEvents lab_t14unit As System.Windows.Forms.Label
    Friend WithEvents lab_t14symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t14head As System.Windows.Forms.Label
    Friend WithEvents lab_t13index As System.Windows.Forms.Label
    Friend WithEvents lab_t13unit As System.Windows.Forms.Label
    Friend WithEvents lab_t13symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t13head As System.Windows.Forms.Label
    Friend WithEvents grp11 As System.Windows.Forms.GroupBox
    Friend WithEvents lab_t12index As System.Windows.Forms.Label
    Friend WithEvents lab_t12unit As System.Windows.Forms.Label
    Friend WithEvents lab_t12symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t12head As System.Windows.Forms.Label
    Friend WithEvents lab_t11index As System.Windows.Forms.Label
    Friend WithEvents lab_t11unit As System.Windows.Forms.Label
    Friend WithEvents lab_t11symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t11head As System.Windows.Forms.Label
    ''' <summary>
    ''' The MatBauteil and FKLBauteil controls come in matching sets. Each has a txt_, a lab_ and a
    ''' dd_ field with suffix 1, mirrored by the same three fields with suffix 2.
    ''' </summary>
    Friend WithEvents txt_FKLBauteil1 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil1 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil1 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil1 As System.Windows.Forms.ComboBox
    Friend WithEvents txt_MatVerstaerkung As MyControls.MyTextBox
    Friend WithEvents txt_nVerstaerkung As MyControls.MyTextBox
    Friend WithEvents txt_LSys As MyControls.MyTextBox
    Friend WithEvents txt_h1 As MyControls.MyTextBox
    Friend WithEvents txt_b1 As MyControls.MyTextBox
    Friend WithEvents grp24 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_FKLBauteil2 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil2 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_t22index As System.Windows.Forms.Label
    Friend WithEvents lab_t22unit As System.Windows.Forms.Label
    Friend WithEvents lab_t22symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t22head As System.Windows.Forms.Label
    Friend WithEvents txt_b2 As MyControls.MyTextBox
    Friend WithEvents lab_t21index As System.Windows.Forms.Label
    Friend WithEvents lab_t21unit As System.Windows.Forms.Label
    Friend WithEvents lab_t21symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t21head As System.Windows.Forms.Label
    Friend WithEvents P04 As System.Windows.Forms.Panel
    Friend WithEvents grp_Belastung_g As System.Windows.Forms.GroupBox
    Friend WithEvents lab_t41index As System.Windows.Forms.Label
    Friend WithEvents lab_t41unit As System.Windows.Forms.Label
    Friend WithEvents lab_t41symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t41head As System.Windows.Forms.Label
    Friend WithEvents grp_LED As System.Windows.Forms.GroupBox
    Friend WithEvents txt_LED As MyControls.MyTextBox
    ''' <summary>
    ''' Declaration order, here opt_LED5 down to opt_LED1, has no effect on tab order or placement,
    ''' which come from TabIndex and Location.
    ''' </summary>
    Friend WithEvents opt_LED5 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_LED1 As System.Windows.Forms.RadioButton
    Friend WithEvents grp_NKL As System.Windows.Forms.GroupBox
    Friend WithEvents txt_NKL As MyControls.MyTextBox
    Friend WithEvents opt_NKL3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NKL2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NKL1 As System.Windows.Forms.RadioButton
    Friend WithEvents txt_g As MyControls.MyTextBox
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents grp31 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_VM As MyControls.MyTextBox
    ''' <summary>
    ''' The opt31 series runs from A to F across two separate runs of declarations: opt31B and
    ''' opt31A here, and opt31C to opt31F further down. Field order does not group them.
    ''' </summary>
    Friend WithEvents opt31B As System.Windows.Forms.RadioButton
    Friend WithEvents opt31A As System.Windows.Forms.RadioButton
    Friend WithEvents grp32 As System.Windows.Forms.GroupBox
    Friend WithEvents opt32A As System.Windows.Forms.RadioButton
    Friend WithEvents opt32B As System.Windows.Forms.RadioButton
    Friend WithEvents opt32C As System.Windows.Forms.RadioButton
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents txt_lSr As MyControls.MyTextBox
    Friend WithEvents txt_dSr As MyControls.MyTextBox
    Friend WithEvents txt_Kopfform As MyControls.MyTextBox
    Friend WithEvents txt_SrTyp As MyControls.MyTextBox
    Friend WithEvents lab_t54head As System.Windows.Forms.Label
    Friend WithEvents lab_t53head As System.Windows.Forms.Label
    Friend WithEvents lab_t52head As System.Windows.Forms.Label
    Friend WithEvents lab_t51head As System.Windows.Forms.Label
    ''' <summary>
    ''' Adding many nodes to a TreeView one at a time repaints it after each change unless the
    ''' additions are wrapped in BeginUpdate and EndUpdate.
    ''' </summary>
    Friend WithEvents Tree_VM As System.Windows.Forms.TreeView
    Friend WithEvents P06 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A PictureBox does not dispose the Image it shows when that Image is replaced, so the code
    ''' that assigned it keeps that duty, as with CurSysBMP.
    ''' </summary>
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' RadioButtons that share one parent container uncheck each other while AutoCheck is on, so
    ''' the selection follows the last one clicked.
    ''' </summary>
    Friend WithEvents btn_P06 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The btn_P buttons are declared out of numeric order (P06, P05, P04, P02, P03, P01), which
    ''' has no effect at run time. Their numbers match the panels P01 to P06 by name only.
    ''' </summary>
    Friend WithEvents btn_P05 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P04 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P02 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P03 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_P01 As System.Windows.Forms.RadioButton
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox
    Friend WithEvents txt_VMAnordnung As MyControls.MyTextBox
    Friend WithEvents grp33 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_aGrp1 As MyControls.MyTextBox
    Friend WithEvents lab_t31index As System.Windows.Forms.Label
    Friend WithEvents lab_t31unit As System.Windows.Forms.Label
    Friend WithEvents lab_t31symbol As System.Windows.Forms.Label
    Friend WithEvents opt31C As System.Windows.Forms.RadioButton
    Friend WithEvents opt31D As System.Windows.Forms.RadioButton
    Friend WithEvents opt31E As System.Windows.Forms.RadioButton
    Friend WithEvents opt31F As System.Windows.Forms.RadioButton
    Friend WithEvents txt_h2 As MyControls.MyTextBox
    ''' <summary>
    ''' The text in this box becomes a number only through a conversion such as CDbl. That
    ''' conversion uses the current culture, so "1,5" and "1.5" can give different values or throw.
    ''' </summary>
    Friend WithEvents txt_VarStahlQuerschnitt As MyControls.MyTextBox
    Friend WithEvents txt_ALFA_Sr_GRAD As MyControls.MyTextBox
    Friend WithEvents grp34 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' opt33A is the only opt33 option declared. A RadioButton with AutoCheck on cannot be
    ''' unchecked by clicking it again, so if it has no sibling RadioButton in its parent, only code
    ''' can clear it.
    ''' </summary>
    Friend WithEvents opt33A As System.Windows.Forms.RadioButton

End Class

Partial Class frm_Modul0303
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainPanelM0303 As System.Windows.Forms.Panel
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents grp12 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_BetaSr As MyControls.MyTextBox
    Friend WithEvents lab_t16index As System.Windows.Forms.Label
    Friend WithEvents lab_t16unit As System.Windows.Forms.Label
    Friend WithEvents lab_t16symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t16head As System.Windows.Forms.Label
    Friend WithEvents txt_sVM As MyControls.MyTextBox
    Friend WithEvents lab_t15index As System.Windows.Forms.Label
    Friend WithEvents lab_t15unit As System.Windows.Forms.Label
    Friend WithEvents lab_t15symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t15head As System.Windows.Forms.Label
    Friend WithEvents txt_Vorgebohrt As MyControls.MyTextBox
    Friend WithEvents opt16B As System.Windows.Forms.RadioButton
    Friend WithEvents opt16A As System.Windows.Forms.RadioButton
    Friend WithEvents lab_t14head As System.Windows.Forms.Label
    Friend WithEvents lab_t13head As System.Windows.Forms.Label
    Friend WithEvents lab_t12head As System.Windows.Forms.Label
    Friend WithEvents lab_t11head As System.Windows.Forms.Label
    Friend WithEvents grp11 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Variante As MyControls.MyTextBox
    Friend WithEvents opt11B As System.Windows.Forms.RadioButton
    Friend WithEvents opt11A As System.Windows.Forms.RadioButton
    Friend WithEvents P02 As System.Windows.Forms.Panel
    Friend WithEvents grp22 As System.Windows.Forms.GroupBox
    Friend WithEvents grp21 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_bBinder As MyControls.MyTextBox
    Friend WithEvents lab_t21index As System.Windows.Forms.Label
    Friend WithEvents lab_t21unit As System.Windows.Forms.Label
    Friend WithEvents lab_t21symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t21head As System.Windows.Forms.Label
    Friend WithEvents txt_FKLBauteil1 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil1 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil1 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil1 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil1 As System.Windows.Forms.ComboBox
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents grp31 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_FKLBauteil2 As MyControls.MyTextBox
    Friend WithEvents txt_MatBauteil2 As MyControls.MyTextBox
    Friend WithEvents lab_FKLBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_FKLBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatBauteil2 As System.Windows.Forms.Label
    Friend WithEvents dd_MatBauteil2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt_AlfaInnenStuetze As MyControls.MyTextBox
    Friend WithEvents lab_t35index As System.Windows.Forms.Label
    Friend WithEvents lab_t35unit As System.Windows.Forms.Label
    Friend WithEvents lab_t35symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t35head As System.Windows.Forms.Label
    Friend WithEvents txt_AlfaAussenStuetze As MyControls.MyTextBox
    Friend WithEvents lab_t34index As System.Windows.Forms.Label
    Friend WithEvents lab_t34unit As System.Windows.Forms.Label
    Friend WithEvents lab_t34symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t34head As System.Windows.Forms.Label
    Friend WithEvents txt_hBinder As MyControls.MyTextBox
    Friend WithEvents lab_t22index As System.Windows.Forms.Label
    Friend WithEvents lab_t22unit As System.Windows.Forms.Label
    Friend WithEvents lab_t22symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t22head As System.Windows.Forms.Label
    Friend WithEvents txt_AlfaFaserBinder As MyControls.MyTextBox
    Friend WithEvents lab_t23index As System.Windows.Forms.Label
    Friend WithEvents lab_t23unit As System.Windows.Forms.Label
    Friend WithEvents lab_t23symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t23head As System.Windows.Forms.Label
    Friend WithEvents txt_AlfaInnenBinder As MyControls.MyTextBox
    Friend WithEvents lab_t24index As System.Windows.Forms.Label
    Friend WithEvents lab_t24unit As System.Windows.Forms.Label
    Friend WithEvents lab_t24symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t24head As System.Windows.Forms.Label
    Friend WithEvents txt_AlfaAussenBinder As MyControls.MyTextBox
    Friend WithEvents lab_t25index As System.Windows.Forms.Label
    Friend WithEvents lab_t25unit As System.Windows.Forms.Label
    Friend WithEvents lab_t25symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t25head As System.Windows.Forms.Label

    ''' <summary>
    ''' The form's layout. Each WithEvents control is created under its field name (Name and Text),
    ''' as the other module designers do; the label and control tables set texts and defaults.
    ''' PicSystemImage3D is a plain control until the 3D view is used (Wpf3DGrafikErzeugen).
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Flags As System.Reflection.BindingFlags = System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance
        For Each Feld As System.Reflection.FieldInfo In GetType(frm_Modul0303).GetFields(Flags Or System.Reflection.BindingFlags.DeclaredOnly)
            Dim Zugriff = DirectCast(Attribute.GetCustomAttribute(Feld, GetType(System.Runtime.CompilerServices.AccessedThroughPropertyAttribute)), System.Runtime.CompilerServices.AccessedThroughPropertyAttribute)
            If Zugriff Is Nothing Then Continue For
            Dim Neu As Control = Activator.CreateInstance(Feld.FieldType)
            Neu.Name = Zugriff.PropertyName
            Neu.Text = Zugriff.PropertyName
            GetType(frm_Modul0303).GetProperty(Zugriff.PropertyName, Flags).SetValue(Me, Neu, Nothing)
        Next
        Me.SuspendLayout()

        'Buttonleiste und Panels
        Dim i As Integer = 0
        For Each Knopf As RadioButton In New RadioButton() {btn_P01, btn_P02, btn_P03, btn_P04, btn_P05, btn_P06}
            Knopf.Appearance = Appearance.Button
            Knopf.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold)
            Knopf.ImageAlign = ContentAlignment.BottomCenter
            Knopf.TextAlign = ContentAlignment.TopCenter
            Knopf.Size = New Size(120, 45)
            Knopf.Tag = "2"
            MainPanelM0303.Controls.Add(Knopf)
        Next
        For Each Tafel As Panel In New Panel() {P01, P02, P03, P04, P05, P06}
            Tafel.Size = New Size(640, 270)
            MainPanelM0303.Controls.Add(Tafel)
        Next
        MainPanelM0303.Size = New Size(765, 270)

        'P01: Eckvariante, Verbindungsmittel
        Gruppe(P01, grp11, 5, 5, 310, 250)
        For Each Opt As RadioButton In New RadioButton() {opt11A, opt11B, opt11C, opt11D}
            Optionsknopf(grp11, Opt, 5, 20 + i * 45, 300, 40, i)
            i += 1
        Next
        Verborgen(grp11, txt_Variante, "RadioButton")
        Gruppe(P01, grp12, 320, 5, 310, 250)
        For Each Kopf As Label In New Label() {lab_t11head, lab_t12head, lab_t13head, lab_t14head}
            Kopf.SetBounds(7, 20 + grp12.Controls.Count * 20, 295, 16)
            grp12.Controls.Add(Kopf)
        Next
        Optionsknopf(grp12, opt16A, 5, 105, 150, 30, 1)
        Optionsknopf(grp12, opt16B, 155, 105, 150, 30, 0)
        Verborgen(grp12, txt_Vorgebohrt, "RadioButton")
        Zeile(grp12, 150, txt_sVM, lab_t15head, lab_t15symbol, lab_t15index, lab_t15unit)
        Zeile(grp12, 180, txt_BetaSr, lab_t16head, lab_t16symbol, lab_t16index, lab_t16unit)

        'P02: Binder
        Gruppe(P02, grp21, 5, 5, 310, 250)
        Material(grp21, dd_MatBauteil1, lab_MatBauteil1, txt_MatBauteil1, dd_FKLBauteil1, lab_FKLBauteil1, txt_FKLBauteil1)
        Zeile(grp21, 125, txt_bBinder, lab_t21head, lab_t21symbol, lab_t21index, lab_t21unit)
        Zeile(grp21, 155, txt_hBinder, lab_t22head, lab_t22symbol, lab_t22index, lab_t22unit)
        Gruppe(P02, grp22, 320, 5, 310, 190)
        Zeile(grp22, 20, txt_AlfaFaserBinder, lab_t23head, lab_t23symbol, lab_t23index, lab_t23unit)
        Zeile(grp22, 45, txt_AlfaInnenBinder, lab_t24head, lab_t24symbol, lab_t24index, lab_t24unit)
        Zeile(grp22, 70, txt_AlfaAussenBinder, lab_t25head, lab_t25symbol, lab_t25index, lab_t25unit)
        CHECKBOX_Kragarm.SetBounds(7, 95, 250, 20)
        grp22.Controls.Add(CHECKBOX_Kragarm)
        Verborgen(grp22, txt_CHECKBOX_Kragarm, "CHECKBOX_Kragarm")
        Zeile(grp22, 125, txt_LKragarm, lab_t26head, lab_t26symbol, lab_t26index, lab_t26unit)
        Zeile(grp22, 150, txt_AlfaKragarm, lab_t27head, lab_t27symbol, lab_t27index, lab_t27unit)
        Gruppe(P02, grp23, 320, 200, 310, 55)
        CHECKBOX_BinderFix.SetBounds(7, 22, 250, 20)
        grp23.Controls.Add(CHECKBOX_BinderFix)
        Verborgen(grp23, txt_CHECKBOX_BinderFix, "CHECKBOX_BinderFix")

        'P03: Stütze
        Gruppe(P03, grp31, 5, 5, 310, 250)
        Material(grp31, dd_MatBauteil2, lab_MatBauteil2, txt_MatBauteil2, dd_FKLBauteil2, lab_FKLBauteil2, txt_FKLBauteil2)
        Zeile(grp31, 120, txt_bStuetze, lab_t31head, lab_t31symbol, lab_t31index, lab_t31unit)
        Zeile(grp31, 145, txt_hStuetze, lab_t32head, lab_t32symbol, lab_t32index, lab_t32unit)
        Zeile(grp31, 170, txt_AlfaFaserStuetze, lab_t33head, lab_t33symbol, lab_t33index, lab_t33unit)
        Zeile(grp31, 195, txt_AlfaAussenStuetze, lab_t34head, lab_t34symbol, lab_t34index, lab_t34unit)
        Zeile(grp31, 220, txt_AlfaInnenStuetze, lab_t35head, lab_t35symbol, lab_t35index, lab_t35unit)
        Gruppe(P03, grp32, 320, 5, 310, 250)
        Zeile(grp32, 20, txt_nd, lab_t36head, lab_t36symbol, lab_t36index, lab_t36unit)
        Zeile(grp32, 45, txt_L_ef, lab_t37head, lab_t37symbol, lab_t37index, lab_t37unit)
        CHECKBOX_StuetzeFix.SetBounds(7, 75, 250, 20)
        grp32.Controls.Add(CHECKBOX_StuetzeFix)
        Verborgen(grp32, txt_CHECKBOX_StuetzeFix, "CHECKBOX_StuetzeFix")

        'P04: Belastung, Nutzungsklasse
        Gruppe(P04, grp41, 5, 5, 205, 130)
        Gruppe(P04, grp42, 215, 5, 205, 130)
        Gruppe(P04, grp_NKL, 425, 5, 210, 130)
        i = 0
        For Each Opt As RadioButton In New RadioButton() {opt41a, opt41b, opt41c, opt42a, opt42b, opt42c, opt_NKL1, opt_NKL2, opt_NKL3}
            Optionsknopf(CType(Choose(i \ 3 + 1, grp41, grp42, grp_NKL), GroupBox), Opt, 5, 20 + (i Mod 3) * 35, 195, 30, i Mod 3 + 1)
            i += 1
        Next
        Verborgen(grp41, txt_opt41, "RadioButton")
        Verborgen(grp42, txt_opt42, "RadioButton")
        Verborgen(grp_NKL, txt_NKL, "RadioButton")
        Gruppe(P04, grp43, 5, 140, 630, 125)
        Zeile(grp43, 20, txt_V_d, lab_t41head, lab_t41symbol, lab_t41index, lab_t41unit)
        Zeile(grp43, 45, txt_ALFA_XY, lab_t42head, lab_t42symbol, lab_t42index, lab_t42unit)
        Zeile(grp43, 70, txt_N_d, lab_t43head, lab_t43symbol, lab_t43index, lab_t43unit)

        'P05: Lastfalltabelle (Zellen und Auswahllisten erzeugt Load)
        Gruppe(P05, grp51, 5, 0, 630, 268)
        i = 0
        For Each Kopf As Label In New Label() {Lab5_11, Lab5_12, Lab5_13, Lab5_14, Lab5_15, Lab5_16, Lab5_10, lab5_041, lab5_051, lab5_061, Lab5_071, Lab5_081, Label1, Lab5_17, Lab5_18, Lab5_19}
            If i < 13 Then Kopf.SetBounds(35 + (i Mod 7) * 60, 30 + (i \ 7) * 18, 60, 16) Else Kopf.SetBounds(35 + (i - 13) * 180, 12, 180, 16)
            Kopf.TextAlign = ContentAlignment.TopCenter
            grp51.Controls.Add(Kopf)
            i += 1
        Next
        For Each Zeilenkopf As Label In New Label() {Lab5_01, Lab5_02, Lab5_03, Lab5_04, Lab5_05, Lab5_06, Lab5_07, Lab5_08, Lab5_09}
            Zeilenkopf.SetBounds(5, 72 + (CInt(Strings.Right(Zeilenkopf.Name, 2)) - 1) * 21, 30, 16)
            grp51.Controls.Add(Zeilenkopf)
        Next
        For Each Zeilentext As MyControls.MyTextBox In New MyControls.MyTextBox() {txt_51_1, txt_51_2, txt_51_3, txt_51_4, txt_51_5, txt_51_6, txt_51_7, txt_51_8, txt_51_9}
            Verborgen(grp51, Zeilentext, Nothing)
        Next

        'P06: Ergebnis
        PicErgebnis.SetBounds(15, 5, 620, 256)
        P06.Controls.Add(PicErgebnis)

        'Skizze, Überschrift der Form
        PicSystemImage.BorderStyle = BorderStyle.Fixed3D
        PicSystemImage3D.Visible = False
        Me.ClientSize = New Size(1721, 864)
        Me.ControlBox = False
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Name = "frm_Modul0303"
        Me.Controls.Add(MainPanelM0303)
        Me.Controls.Add(PicSystemImage)
        Me.Controls.Add(PicSystemImage3D)
        Me.ResumeLayout(False)
    End Sub

    Private Sub Gruppe(ByVal Tafel As Panel, ByVal grp As GroupBox, ByVal x As Integer, ByVal y As Integer, ByVal b As Integer, ByVal h As Integer)
        grp.SetBounds(x, y, b, h)
        grp.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold)
        Tafel.Controls.Add(grp)
    End Sub

    ''' <summary>Input row as in frm_Modul06: heading, symbol, index, text box, unit.</summary>
    Private Sub Zeile(ByVal grp As GroupBox, ByVal y As Integer, ByVal txt As MyControls.MyTextBox, ByVal head As Label, ByVal symbol As Label, ByVal index As Label, ByVal unit As Label)
        head.SetBounds(7, y, 165, 16)
        symbol.SetBounds(172, y, 20, 16)
        symbol.TextAlign = ContentAlignment.TopRight
        index.SetBounds(192, y + 8, 20, 16)
        txt.SetBounds(217, y - 4, 55, 20)
        unit.SetBounds(277, y, 30, 16)
        For Each Element As Control In New Control() {head, symbol, index, txt, unit}
            Element.Font = New Font("Microsoft Sans Serif", 8.25!)
            grp.Controls.Add(Element)
        Next
    End Sub

    Private Sub Optionsknopf(ByVal grp As GroupBox, ByVal Opt As RadioButton, ByVal x As Integer, ByVal y As Integer, ByVal b As Integer, ByVal h As Integer, ByVal Wert As Integer)
        Opt.Appearance = Appearance.Button
        Opt.TextAlign = ContentAlignment.MiddleCenter
        Opt.Font = New Font("Microsoft Sans Serif", 8.25!)
        Opt.SetBounds(x, y, b, h)
        Opt.Tag = CStr(Wert)
        grp.Controls.Add(Opt)
    End Sub

    ''' <summary>Hidden text box that keeps the state of an option group, combo or check box for the project file.</summary>
    Private Sub Verborgen(ByVal grp As GroupBox, ByVal txt As MyControls.MyTextBox, ByVal Verweis As String)
        txt.Tag = Verweis
        txt.Visible = False
        grp.Controls.Add(txt)
    End Sub

    Private Sub Material(ByVal grp As GroupBox, ByVal ddMat As ComboBox, ByVal labMat As Label, ByVal txtMat As MyControls.MyTextBox, ByVal ddFKL As ComboBox, ByVal labFKL As Label, ByVal txtFKL As MyControls.MyTextBox)
        labMat.SetBounds(8, 20, 276, 16)
        ddMat.SetBounds(8, 38, 276, 21)
        labFKL.SetBounds(8, 65, 276, 16)
        ddFKL.SetBounds(8, 83, 276, 21)
        For Each Auswahl As ComboBox In New ComboBox() {ddMat, ddFKL}
            Auswahl.DropDownStyle = ComboBoxStyle.DropDownList
            Auswahl.Font = New Font("Microsoft Sans Serif", 8.25!)
        Next
        grp.Controls.AddRange(New Control() {labMat, ddMat, labFKL, ddFKL})
        Verborgen(grp, txtMat, ddMat.Name)
        Verborgen(grp, txtFKL, ddFKL.Name)
    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frm_Modul08_SOLLAVO
	Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents btn_P01 As System.Windows.Forms.Button
    Friend WithEvents grp_Traeger As System.Windows.Forms.GroupBox
    Friend WithEvents txt_FKL As MyControls.MyTextBox
    Friend WithEvents txt_Mat As MyControls.MyTextBox
    Friend WithEvents txt_h As MyControls.MyTextBox
    Friend WithEvents txt_b As MyControls.MyTextBox
    Friend WithEvents lab_t12index As System.Windows.Forms.Label
    Friend WithEvents lab_t12unit As System.Windows.Forms.Label
    Friend WithEvents lab_t12symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t12head As System.Windows.Forms.Label
    Friend WithEvents lab_t11index As System.Windows.Forms.Label
    Friend WithEvents lab_t11unit As System.Windows.Forms.Label
    Friend WithEvents lab_t11symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t11head As System.Windows.Forms.Label
    Friend WithEvents lab_FKLTraeger As System.Windows.Forms.Label
    Friend WithEvents dd_FKLTraeger As System.Windows.Forms.ComboBox
    Friend WithEvents lab_MatTraeger As System.Windows.Forms.Label
    Friend WithEvents dd_MatTraeger As System.Windows.Forms.ComboBox
    Friend WithEvents P02 As System.Windows.Forms.Panel
    Friend WithEvents grp_GeoAK As System.Windows.Forms.GroupBox
    Friend WithEvents txt_eps As MyControls.MyTextBox
    Friend WithEvents txt_l_eps As MyControls.MyTextBox
    Friend WithEvents txt_c As MyControls.MyTextBox
    Friend WithEvents txt_h_e As MyControls.MyTextBox
    Friend WithEvents lab_t24index As System.Windows.Forms.Label
    Friend WithEvents lab_t24unit As System.Windows.Forms.Label
    Friend WithEvents lab_t24symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t24head As System.Windows.Forms.Label
    Friend WithEvents lab_t23index As System.Windows.Forms.Label
    Friend WithEvents lab_t23unit As System.Windows.Forms.Label
    Friend WithEvents lab_t23symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t23head As System.Windows.Forms.Label
    Friend WithEvents lab_t22index As System.Windows.Forms.Label
    Friend WithEvents lab_t22unit As System.Windows.Forms.Label
    Friend WithEvents lab_t22symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t22head As System.Windows.Forms.Label
    Friend WithEvents lab_t21index As System.Windows.Forms.Label
    Friend WithEvents lab_t21unit As System.Windows.Forms.Label
    Friend WithEvents lab_t21symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t21head As System.Windows.Forms.Label
    Friend WithEvents btn_P02 As System.Windows.Forms.Button
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents btn_P03 As System.Windows.Forms.Button
    Friend WithEvents grp_Belastung As System.Windows.Forms.GroupBox
    Friend WithEvents txt_V_d As MyControls.MyTextBox
    Friend WithEvents lab_t31index As System.Windows.Forms.Label
    Friend WithEvents lab_t31unit As System.Windows.Forms.Label
    Friend WithEvents lab_t31symbol As System.Windows.Forms.Label
    Friend WithEvents lab_t31head As System.Windows.Forms.Label
    Friend WithEvents grp_LED As System.Windows.Forms.GroupBox
    Friend WithEvents txt_LED As MyControls.MyTextBox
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
    Friend WithEvents P04 As System.Windows.Forms.Panel
    Friend WithEvents txt_lSr As MyControls.MyTextBox
    Friend WithEvents txt_dSr As MyControls.MyTextBox
    Friend WithEvents txt_Kopfform As MyControls.MyTextBox
    Friend WithEvents txt_SrTyp As MyControls.MyTextBox
    Friend WithEvents lab_t44head As System.Windows.Forms.Label
    Friend WithEvents lab_t43head As System.Windows.Forms.Label
    Friend WithEvents lab_t42head As System.Windows.Forms.Label
    Friend WithEvents lab_t41head As System.Windows.Forms.Label
    Friend WithEvents Tree_VM As System.Windows.Forms.TreeView
    Friend WithEvents btn_P04 As System.Windows.Forms.Button
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents PicErgebnis As System.Windows.Forms.PictureBox
    Friend WithEvents btn_P05 As System.Windows.Forms.Button
    Friend WithEvents PicSystemImage As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.P01 = New System.Windows.Forms.Panel
        Me.btn_P01 = New System.Windows.Forms.Button
        Me.grp_Traeger = New System.Windows.Forms.GroupBox
        Me.txt_FKL = New MyControls.MyTextBox
        Me.txt_Mat = New MyControls.MyTextBox
        Me.txt_h = New MyControls.MyTextBox
        Me.txt_b = New MyControls.MyTextBox
        Me.lab_t12index = New System.Windows.Forms.Label
        Me.lab_t12unit = New System.Windows.Forms.Label
        Me.lab_t12symbol = New System.Windows.Forms.Label
        Me.lab_t12head = New System.Windows.Forms.Label
        Me.lab_t11index = New System.Windows.Forms.Label
        Me.lab_t11unit = New System.Windows.Forms.Label
        Me.lab_t11symbol = New System.Windows.Forms.Label
        Me.lab_t11head = New System.Windows.Forms.Label
        Me.lab_FKLTraeger = New System.Windows.Forms.Label
        Me.dd_FKLTraeger = New System.Windows.Forms.ComboBox
        Me.lab_MatTraeger = New System.Windows.Forms.Label
        Me.dd_MatTraeger = New System.Windows.Forms.ComboBox
        Me.P02 = New System.Windows.Forms.Panel
        Me.grp_GeoAK = New System.Windows.Forms.GroupBox
        Me.txt_eps = New MyControls.MyTextBox
        Me.txt_l_eps = New MyControls.MyTextBox
        Me.txt_c = New MyControls.MyTextBox
        Me.txt_h_e = New MyControls.MyTextBox
        Me.lab_t24index = New System.Windows.Forms.Label
        Me.lab_t24unit = New System.Windows.Forms.Label
        Me.lab_t24symbol = New System.Windows.Forms.Label
        Me.lab_t24head = New System.Windows.Forms.Label
        Me.lab_t23index = New System.Windows.Forms.Label
        Me.lab_t23unit = New System.Windows.Forms.Label
        Me.lab_t23symbol = New System.Windows.Forms.Label
        Me.lab_t23head = New System.Windows.Forms.Label
        Me.lab_t22index = New System.Windows.Forms.Label
        Me.lab_t22unit = New System.Windows.Forms.Label
        Me.lab_t22symbol = New System.Windows.Forms.Label
        Me.lab_t22head = New System.Windows.Forms.Label
        Me.lab_t21index = New System.Windows.Forms.Label
        Me.lab_t21unit = New System.Windows.Forms.Label
        Me.lab_t21symbol = New System.Windows.Forms.Label
        Me.lab_t21head = New System.Windows.Forms.Label
        Me.btn_P02 = New System.Windows.Forms.Button
        Me.P03 = New System.Windows.Forms.Panel
        Me.btn_P03 = New System.Windows.Forms.Button
        Me.grp_Belastung = New System.Windows.Forms.GroupBox
        Me.txt_V_d = New MyControls.MyTextBox
        Me.lab_t31index = New System.Windows.Forms.Label
        Me.lab_t31unit = New System.Windows.Forms.Label
        Me.lab_t31symbol = New System.Windows.Forms.Label
        Me.lab_t31head = New System.Windows.Forms.Label
        Me.grp_LED = New System.Windows.Forms.GroupBox
        Me.txt_LED = New MyControls.MyTextBox
        Me.opt_LED5 = New System.Windows.Forms.RadioButton
        Me.opt_LED4 = New System.Windows.Forms.RadioButton
        Me.opt_LED3 = New System.Windows.Forms.RadioButton
        Me.opt_LED2 = New System.Windows.Forms.RadioButton
        Me.opt_LED1 = New System.Windows.Forms.RadioButton
        Me.grp_NKL = New System.Windows.Forms.GroupBox
        Me.txt_NKL = New MyControls.MyTextBox
        Me.opt_NKL3 = New System.Windows.Forms.RadioButton
        Me.opt_NKL2 = New System.Windows.Forms.RadioButton
        Me.opt_NKL1 = New System.Windows.Forms.RadioButton
        Me.P04 = New System.Windows.Forms.Panel
        Me.txt_lSr = New MyControls.MyTextBox
        Me.txt_dSr = New MyControls.MyTextBox
        Me.txt_Kopfform = New MyControls.MyTextBox
        Me.txt_SrTyp = New MyControls.MyTextBox
        Me.lab_t44head = New System.Windows.Forms.Label
        Me.lab_t43head = New System.Windows.Forms.Label
        Me.lab_t42head = New System.Windows.Forms.Label
        Me.lab_t41head = New System.Windows.Forms.Label
        Me.Tree_VM = New System.Windows.Forms.TreeView
        Me.btn_P04 = New System.Windows.Forms.Button
        Me.P05 = New System.Windows.Forms.Panel
        Me.PicErgebnis = New System.Windows.Forms.PictureBox
        Me.btn_P05 = New System.Windows.Forms.Button
        Me.PicSystemImage = New System.Windows.Forms.PictureBox
        Me.P01.SuspendLayout()
        Me.grp_Traeger.SuspendLayout()
        Me.P02.SuspendLayout()
        Me.grp_GeoAK.SuspendLayout()
        Me.P03.SuspendLayout()
        Me.grp_Belastung.SuspendLayout()
        Me.grp_LED.SuspendLayout()
        Me.grp_NKL.SuspendLayout()
        Me.P04.SuspendLayout()
        Me.P05.SuspendLayout()
        Me.SuspendLayout()
        '
        'P01
        '
        Me.P01.Controls.Add(Me.btn_P01)
        Me.P01.Controls.Add(Me.grp_Traeger)
        Me.P01.Location = New System.Drawing.Point(5, 5)
        Me.P01.Name = "P01"
        Me.P01.Size = New System.Drawing.Size(655, 290)
        Me.P01.TabIndex = 5
        '
        'btn_P01
        '
        Me.btn_P01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P01.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P01.Location = New System.Drawing.Point(0, 0)
        Me.btn_P01.Name = "btn_P01"
        Me.btn_P01.Size = New System.Drawing.Size(655, 20)
        Me.btn_P01.TabIndex = 7
        Me.btn_P01.Text = "          btn_P01"
        Me.btn_P01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Traeger
        '
        Me.grp_Traeger.Controls.Add(Me.txt_FKL)
        Me.grp_Traeger.Controls.Add(Me.txt_Mat)
        Me.grp_Traeger.Controls.Add(Me.txt_h)
        Me.grp_Traeger.Controls.Add(Me.txt_b)
        Me.grp_Traeger.Controls.Add(Me.lab_t12index)
        Me.grp_Traeger.Controls.Add(Me.lab_t12unit)
        Me.grp_Traeger.Controls.Add(Me.lab_t12symbol)
        Me.grp_Traeger.Controls.Add(Me.lab_t12head)
        Me.grp_Traeger.Controls.Add(Me.lab_t11index)
        Me.grp_Traeger.Controls.Add(Me.lab_t11unit)
        Me.grp_Traeger.Controls.Add(Me.lab_t11symbol)
        Me.grp_Traeger.Controls.Add(Me.lab_t11head)
        Me.grp_Traeger.Controls.Add(Me.lab_FKLTraeger)
        Me.grp_Traeger.Controls.Add(Me.dd_FKLTraeger)
        Me.grp_Traeger.Controls.Add(Me.lab_MatTraeger)
        Me.grp_Traeger.Controls.Add(Me.dd_MatTraeger)
        Me.grp_Traeger.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Traeger.Location = New System.Drawing.Point(10, 30)
        Me.grp_Traeger.Name = "grp_Traeger"
        Me.grp_Traeger.Size = New System.Drawing.Size(308, 255)
        Me.grp_Traeger.TabIndex = 6
        Me.grp_Traeger.TabStop = False
        Me.grp_Traeger.Text = "Träger"
        '
        'txt_FKL
        '
        Me.txt_FKL.DefaultValue = Nothing
        Me.txt_FKL.DiplayText = Nothing
        Me.txt_FKL.ErrorNr = 0
        Me.txt_FKL.Format = Nothing
        Me.txt_FKL.GrpIndex = 0
        Me.txt_FKL.InputTyp = 0
        Me.txt_FKL.Linked = Nothing
        Me.txt_FKL.Location = New System.Drawing.Point(268, 80)
        Me.txt_FKL.MaxDef = 0.0R
        Me.txt_FKL.MaxDefInclude = False
        Me.txt_FKL.MinDef = 0.0R
        Me.txt_FKL.MinDefInclude = False
        Me.txt_FKL.MustInput = False
        Me.txt_FKL.Name = "txt_FKL"
        Me.txt_FKL.Size = New System.Drawing.Size(40, 21)
        Me.txt_FKL.TabIndex = 27
        Me.txt_FKL.Tag = "dd_FKLTraeger"
        Me.txt_FKL.Text = "txt_FKL"
        Me.txt_FKL.Visible = False
        '
        'txt_Mat
        '
        Me.txt_Mat.DefaultValue = Nothing
        Me.txt_Mat.DiplayText = Nothing
        Me.txt_Mat.ErrorNr = 0
        Me.txt_Mat.Format = Nothing
        Me.txt_Mat.GrpIndex = 0
        Me.txt_Mat.InputTyp = 0
        Me.txt_Mat.Linked = Nothing
        Me.txt_Mat.Location = New System.Drawing.Point(268, 24)
        Me.txt_Mat.MaxDef = 0.0R
        Me.txt_Mat.MaxDefInclude = False
        Me.txt_Mat.MinDef = 0.0R
        Me.txt_Mat.MinDefInclude = False
        Me.txt_Mat.MustInput = False
        Me.txt_Mat.Name = "txt_Mat"
        Me.txt_Mat.Size = New System.Drawing.Size(40, 21)
        Me.txt_Mat.TabIndex = 26
        Me.txt_Mat.Tag = "dd_MatTraeger"
        Me.txt_Mat.Text = "txt_Mat"
        Me.txt_Mat.Visible = False
        '
        'txt_h
        '
        Me.txt_h.DefaultValue = Nothing
        Me.txt_h.DiplayText = Nothing
        Me.txt_h.ErrorNr = 0
        Me.txt_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_h.Format = Nothing
        Me.txt_h.GrpIndex = 0
        Me.txt_h.InputTyp = 0
        Me.txt_h.Linked = Nothing
        Me.txt_h.Location = New System.Drawing.Point(216, 180)
        Me.txt_h.MaxDef = 0.0R
        Me.txt_h.MaxDefInclude = False
        Me.txt_h.MinDef = 0.0R
        Me.txt_h.MinDefInclude = False
        Me.txt_h.MustInput = False
        Me.txt_h.Name = "txt_h"
        Me.txt_h.Size = New System.Drawing.Size(42, 20)
        Me.txt_h.TabIndex = 25
        Me.txt_h.Text = "txt_h"
        '
        'txt_b
        '
        Me.txt_b.DefaultValue = Nothing
        Me.txt_b.DiplayText = Nothing
        Me.txt_b.ErrorNr = 0
        Me.txt_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_b.Format = Nothing
        Me.txt_b.GrpIndex = 0
        Me.txt_b.InputTyp = 0
        Me.txt_b.Linked = Nothing
        Me.txt_b.Location = New System.Drawing.Point(216, 148)
        Me.txt_b.MaxDef = 0.0R
        Me.txt_b.MaxDefInclude = False
        Me.txt_b.MinDef = 0.0R
        Me.txt_b.MinDefInclude = False
        Me.txt_b.MustInput = False
        Me.txt_b.Name = "txt_b"
        Me.txt_b.Size = New System.Drawing.Size(42, 20)
        Me.txt_b.TabIndex = 24
        Me.txt_b.Text = "txt_b"
        '
        'lab_t12index
        '
        Me.lab_t12index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12index.Location = New System.Drawing.Point(192, 192)
        Me.lab_t12index.Name = "lab_t12index"
        Me.lab_t12index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t12index.TabIndex = 23
        '
        'lab_t12unit
        '
        Me.lab_t12unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12unit.Location = New System.Drawing.Point(280, 184)
        Me.lab_t12unit.Name = "lab_t12unit"
        Me.lab_t12unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t12unit.TabIndex = 22
        Me.lab_t12unit.Text = "cm"
        '
        'lab_t12symbol
        '
        Me.lab_t12symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12symbol.Location = New System.Drawing.Point(184, 184)
        Me.lab_t12symbol.Name = "lab_t12symbol"
        Me.lab_t12symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t12symbol.TabIndex = 20
        Me.lab_t12symbol.Text = "h"
        '
        'lab_t12head
        '
        Me.lab_t12head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12head.Location = New System.Drawing.Point(8, 184)
        Me.lab_t12head.Name = "lab_t12head"
        Me.lab_t12head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t12head.TabIndex = 19
        Me.lab_t12head.Text = "Trägerbreite"
        '
        'lab_t11index
        '
        Me.lab_t11index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11index.Location = New System.Drawing.Point(192, 160)
        Me.lab_t11index.Name = "lab_t11index"
        Me.lab_t11index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t11index.TabIndex = 18
        '
        'lab_t11unit
        '
        Me.lab_t11unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11unit.Location = New System.Drawing.Point(280, 152)
        Me.lab_t11unit.Name = "lab_t11unit"
        Me.lab_t11unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t11unit.TabIndex = 17
        Me.lab_t11unit.Text = "cm"
        '
        'lab_t11symbol
        '
        Me.lab_t11symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11symbol.Location = New System.Drawing.Point(184, 152)
        Me.lab_t11symbol.Name = "lab_t11symbol"
        Me.lab_t11symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t11symbol.TabIndex = 15
        Me.lab_t11symbol.Text = "b"
        '
        'lab_t11head
        '
        Me.lab_t11head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11head.Location = New System.Drawing.Point(8, 152)
        Me.lab_t11head.Name = "lab_t11head"
        Me.lab_t11head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t11head.TabIndex = 14
        Me.lab_t11head.Text = "Trägerbreite"
        '
        'lab_FKLTraeger
        '
        Me.lab_FKLTraeger.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_FKLTraeger.Location = New System.Drawing.Point(8, 84)
        Me.lab_FKLTraeger.Name = "lab_FKLTraeger"
        Me.lab_FKLTraeger.Size = New System.Drawing.Size(272, 16)
        Me.lab_FKLTraeger.TabIndex = 3
        Me.lab_FKLTraeger.Text = "Festigkeitsklasse :"
        '
        'dd_FKLTraeger
        '
        Me.dd_FKLTraeger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_FKLTraeger.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_FKLTraeger.Location = New System.Drawing.Point(8, 104)
        Me.dd_FKLTraeger.Name = "dd_FKLTraeger"
        Me.dd_FKLTraeger.Size = New System.Drawing.Size(276, 21)
        Me.dd_FKLTraeger.TabIndex = 2
        '
        'lab_MatTraeger
        '
        Me.lab_MatTraeger.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_MatTraeger.Location = New System.Drawing.Point(8, 28)
        Me.lab_MatTraeger.Name = "lab_MatTraeger"
        Me.lab_MatTraeger.Size = New System.Drawing.Size(272, 16)
        Me.lab_MatTraeger.TabIndex = 1
        Me.lab_MatTraeger.Text = "Material :"
        '
        'dd_MatTraeger
        '
        Me.dd_MatTraeger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_MatTraeger.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_MatTraeger.Location = New System.Drawing.Point(8, 48)
        Me.dd_MatTraeger.Name = "dd_MatTraeger"
        Me.dd_MatTraeger.Size = New System.Drawing.Size(276, 21)
        Me.dd_MatTraeger.TabIndex = 0
        '
        'P02
        '
        Me.P02.Controls.Add(Me.grp_GeoAK)
        Me.P02.Controls.Add(Me.btn_P02)
        Me.P02.Location = New System.Drawing.Point(60, 55)
        Me.P02.Name = "P02"
        Me.P02.Size = New System.Drawing.Size(655, 290)
        Me.P02.TabIndex = 8
        '
        'grp_GeoAK
        '
        Me.grp_GeoAK.Controls.Add(Me.txt_eps)
        Me.grp_GeoAK.Controls.Add(Me.txt_l_eps)
        Me.grp_GeoAK.Controls.Add(Me.txt_c)
        Me.grp_GeoAK.Controls.Add(Me.txt_h_e)
        Me.grp_GeoAK.Controls.Add(Me.lab_t24index)
        Me.grp_GeoAK.Controls.Add(Me.lab_t24unit)
        Me.grp_GeoAK.Controls.Add(Me.lab_t24symbol)
        Me.grp_GeoAK.Controls.Add(Me.lab_t24head)
        Me.grp_GeoAK.Controls.Add(Me.lab_t23index)
        Me.grp_GeoAK.Controls.Add(Me.lab_t23unit)
        Me.grp_GeoAK.Controls.Add(Me.lab_t23symbol)
        Me.grp_GeoAK.Controls.Add(Me.lab_t23head)
        Me.grp_GeoAK.Controls.Add(Me.lab_t22index)
        Me.grp_GeoAK.Controls.Add(Me.lab_t22unit)
        Me.grp_GeoAK.Controls.Add(Me.lab_t22symbol)
        Me.grp_GeoAK.Controls.Add(Me.lab_t22head)
        Me.grp_GeoAK.Controls.Add(Me.lab_t21index)
        Me.grp_GeoAK.Controls.Add(Me.lab_t21unit)
        Me.grp_GeoAK.Controls.Add(Me.lab_t21symbol)
        Me.grp_GeoAK.Controls.Add(Me.lab_t21head)
        Me.grp_GeoAK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_GeoAK.Location = New System.Drawing.Point(10, 30)
        Me.grp_GeoAK.Name = "grp_GeoAK"
        Me.grp_GeoAK.Size = New System.Drawing.Size(308, 160)
        Me.grp_GeoAK.TabIndex = 23
        Me.grp_GeoAK.TabStop = False
        Me.grp_GeoAK.Text = "grp_GeoAK"
        '
        'txt_eps
        '
        Me.txt_eps.DefaultValue = Nothing
        Me.txt_eps.DiplayText = Nothing
        Me.txt_eps.Enabled = False
        Me.txt_eps.ErrorNr = 0
        Me.txt_eps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_eps.Format = Nothing
        Me.txt_eps.GrpIndex = 0
        Me.txt_eps.InputTyp = 0
        Me.txt_eps.Linked = Nothing
        Me.txt_eps.Location = New System.Drawing.Point(220, 125)
        Me.txt_eps.MaxDef = 0.0R
        Me.txt_eps.MaxDefInclude = False
        Me.txt_eps.MinDef = 0.0R
        Me.txt_eps.MinDefInclude = False
        Me.txt_eps.MustInput = False
        Me.txt_eps.Name = "txt_eps"
        Me.txt_eps.Size = New System.Drawing.Size(42, 20)
        Me.txt_eps.TabIndex = 32
        Me.txt_eps.Text = "txt_eps"
        '
        'txt_l_eps
        '
        Me.txt_l_eps.DefaultValue = Nothing
        Me.txt_l_eps.DiplayText = Nothing
        Me.txt_l_eps.Enabled = False
        Me.txt_l_eps.ErrorNr = 0
        Me.txt_l_eps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_l_eps.Format = Nothing
        Me.txt_l_eps.GrpIndex = 0
        Me.txt_l_eps.InputTyp = 0
        Me.txt_l_eps.Linked = Nothing
        Me.txt_l_eps.Location = New System.Drawing.Point(220, 95)
        Me.txt_l_eps.MaxDef = 0.0R
        Me.txt_l_eps.MaxDefInclude = False
        Me.txt_l_eps.MinDef = 0.0R
        Me.txt_l_eps.MinDefInclude = False
        Me.txt_l_eps.MustInput = False
        Me.txt_l_eps.Name = "txt_l_eps"
        Me.txt_l_eps.Size = New System.Drawing.Size(42, 20)
        Me.txt_l_eps.TabIndex = 31
        Me.txt_l_eps.Text = "txt_l_eps"
        '
        'txt_c
        '
        Me.txt_c.DefaultValue = Nothing
        Me.txt_c.DiplayText = Nothing
        Me.txt_c.ErrorNr = 0
        Me.txt_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_c.Format = Nothing
        Me.txt_c.GrpIndex = 0
        Me.txt_c.InputTyp = 0
        Me.txt_c.Linked = Nothing
        Me.txt_c.Location = New System.Drawing.Point(220, 55)
        Me.txt_c.MaxDef = 0.0R
        Me.txt_c.MaxDefInclude = False
        Me.txt_c.MinDef = 0.0R
        Me.txt_c.MinDefInclude = False
        Me.txt_c.MustInput = False
        Me.txt_c.Name = "txt_c"
        Me.txt_c.Size = New System.Drawing.Size(42, 20)
        Me.txt_c.TabIndex = 30
        Me.txt_c.Text = "txt_c"
        '
        'txt_h_e
        '
        Me.txt_h_e.DefaultValue = Nothing
        Me.txt_h_e.DiplayText = Nothing
        Me.txt_h_e.ErrorNr = 0
        Me.txt_h_e.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_h_e.Format = Nothing
        Me.txt_h_e.GrpIndex = 0
        Me.txt_h_e.InputTyp = 0
        Me.txt_h_e.Linked = Nothing
        Me.txt_h_e.Location = New System.Drawing.Point(220, 25)
        Me.txt_h_e.MaxDef = 0.0R
        Me.txt_h_e.MaxDefInclude = False
        Me.txt_h_e.MinDef = 0.0R
        Me.txt_h_e.MinDefInclude = False
        Me.txt_h_e.MustInput = False
        Me.txt_h_e.Name = "txt_h_e"
        Me.txt_h_e.Size = New System.Drawing.Size(42, 20)
        Me.txt_h_e.TabIndex = 29
        Me.txt_h_e.Text = "txt_h_e"
        '
        'lab_t24index
        '
        Me.lab_t24index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24index.Location = New System.Drawing.Point(195, 137)
        Me.lab_t24index.Name = "lab_t24index"
        Me.lab_t24index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t24index.TabIndex = 28
        Me.lab_t24index.Text = "ru"
        '
        'lab_t24unit
        '
        Me.lab_t24unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24unit.Location = New System.Drawing.Point(280, 130)
        Me.lab_t24unit.Name = "lab_t24unit"
        Me.lab_t24unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t24unit.TabIndex = 27
        Me.lab_t24unit.Text = "cm"
        '
        'lab_t24symbol
        '
        Me.lab_t24symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24symbol.Location = New System.Drawing.Point(185, 130)
        Me.lab_t24symbol.Name = "lab_t24symbol"
        Me.lab_t24symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t24symbol.TabIndex = 25
        Me.lab_t24symbol.Text = "h"
        '
        'lab_t24head
        '
        Me.lab_t24head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24head.Location = New System.Drawing.Point(10, 130)
        Me.lab_t24head.Name = "lab_t24head"
        Me.lab_t24head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t24head.TabIndex = 24
        Me.lab_t24head.Text = "Resthöhe unten"
        '
        'lab_t23index
        '
        Me.lab_t23index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23index.Location = New System.Drawing.Point(195, 107)
        Me.lab_t23index.Name = "lab_t23index"
        Me.lab_t23index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t23index.TabIndex = 23
        Me.lab_t23index.Text = "ru"
        '
        'lab_t23unit
        '
        Me.lab_t23unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23unit.Location = New System.Drawing.Point(280, 100)
        Me.lab_t23unit.Name = "lab_t23unit"
        Me.lab_t23unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t23unit.TabIndex = 22
        Me.lab_t23unit.Text = "cm"
        '
        'lab_t23symbol
        '
        Me.lab_t23symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23symbol.Location = New System.Drawing.Point(185, 100)
        Me.lab_t23symbol.Name = "lab_t23symbol"
        Me.lab_t23symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t23symbol.TabIndex = 20
        Me.lab_t23symbol.Text = "h"
        '
        'lab_t23head
        '
        Me.lab_t23head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23head.Location = New System.Drawing.Point(10, 100)
        Me.lab_t23head.Name = "lab_t23head"
        Me.lab_t23head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t23head.TabIndex = 19
        Me.lab_t23head.Text = "Resthöhe oben"
        '
        'lab_t22index
        '
        Me.lab_t22index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22index.Location = New System.Drawing.Point(195, 67)
        Me.lab_t22index.Name = "lab_t22index"
        Me.lab_t22index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t22index.TabIndex = 18
        '
        'lab_t22unit
        '
        Me.lab_t22unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22unit.Location = New System.Drawing.Point(280, 60)
        Me.lab_t22unit.Name = "lab_t22unit"
        Me.lab_t22unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t22unit.TabIndex = 17
        Me.lab_t22unit.Text = "cm"
        '
        'lab_t22symbol
        '
        Me.lab_t22symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22symbol.Location = New System.Drawing.Point(185, 60)
        Me.lab_t22symbol.Name = "lab_t22symbol"
        Me.lab_t22symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t22symbol.TabIndex = 15
        Me.lab_t22symbol.Text = "a"
        '
        'lab_t22head
        '
        Me.lab_t22head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22head.Location = New System.Drawing.Point(10, 60)
        Me.lab_t22head.Name = "lab_t22head"
        Me.lab_t22head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t22head.TabIndex = 14
        Me.lab_t22head.Text = "Durchbruchlänge"
        '
        'lab_t21index
        '
        Me.lab_t21index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21index.Location = New System.Drawing.Point(195, 37)
        Me.lab_t21index.Name = "lab_t21index"
        Me.lab_t21index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t21index.TabIndex = 13
        Me.lab_t21index.Text = "d"
        '
        'lab_t21unit
        '
        Me.lab_t21unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21unit.Location = New System.Drawing.Point(280, 30)
        Me.lab_t21unit.Name = "lab_t21unit"
        Me.lab_t21unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t21unit.TabIndex = 12
        Me.lab_t21unit.Text = "cm"
        '
        'lab_t21symbol
        '
        Me.lab_t21symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21symbol.Location = New System.Drawing.Point(185, 30)
        Me.lab_t21symbol.Name = "lab_t21symbol"
        Me.lab_t21symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t21symbol.TabIndex = 10
        Me.lab_t21symbol.Text = "h"
        '
        'lab_t21head
        '
        Me.lab_t21head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21head.Location = New System.Drawing.Point(10, 30)
        Me.lab_t21head.Name = "lab_t21head"
        Me.lab_t21head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t21head.TabIndex = 9
        Me.lab_t21head.Text = "Durchbruchhöhe :"
        '
        'btn_P02
        '
        Me.btn_P02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P02.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P02.Location = New System.Drawing.Point(0, 0)
        Me.btn_P02.Name = "btn_P02"
        Me.btn_P02.Size = New System.Drawing.Size(655, 20)
        Me.btn_P02.TabIndex = 22
        Me.btn_P02.Text = "          btn_P02"
        Me.btn_P02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P03
        '
        Me.P03.Controls.Add(Me.btn_P03)
        Me.P03.Controls.Add(Me.grp_Belastung)
        Me.P03.Controls.Add(Me.grp_LED)
        Me.P03.Controls.Add(Me.grp_NKL)
        Me.P03.Location = New System.Drawing.Point(145, 100)
        Me.P03.Name = "P03"
        Me.P03.Size = New System.Drawing.Size(655, 290)
        Me.P03.TabIndex = 9
        '
        'btn_P03
        '
        Me.btn_P03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P03.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P03.Location = New System.Drawing.Point(0, 0)
        Me.btn_P03.Name = "btn_P03"
        Me.btn_P03.Size = New System.Drawing.Size(655, 20)
        Me.btn_P03.TabIndex = 22
        Me.btn_P03.Text = "          btn_P03"
        Me.btn_P03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Belastung
        '
        Me.grp_Belastung.Controls.Add(Me.txt_V_d)
        Me.grp_Belastung.Controls.Add(Me.lab_t31index)
        Me.grp_Belastung.Controls.Add(Me.lab_t31unit)
        Me.grp_Belastung.Controls.Add(Me.lab_t31symbol)
        Me.grp_Belastung.Controls.Add(Me.lab_t31head)
        Me.grp_Belastung.Location = New System.Drawing.Point(10, 190)
        Me.grp_Belastung.Name = "grp_Belastung"
        Me.grp_Belastung.Size = New System.Drawing.Size(576, 64)
        Me.grp_Belastung.TabIndex = 21
        Me.grp_Belastung.TabStop = False
        Me.grp_Belastung.Text = "grp_Belastung"
        '
        'txt_V_d
        '
        Me.txt_V_d.DefaultValue = Nothing
        Me.txt_V_d.DiplayText = Nothing
        Me.txt_V_d.ErrorNr = 0
        Me.txt_V_d.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_V_d.Format = Nothing
        Me.txt_V_d.GrpIndex = 0
        Me.txt_V_d.InputTyp = 0
        Me.txt_V_d.Linked = Nothing
        Me.txt_V_d.Location = New System.Drawing.Point(216, 28)
        Me.txt_V_d.MaxDef = 0.0R
        Me.txt_V_d.MaxDefInclude = False
        Me.txt_V_d.MinDef = 0.0R
        Me.txt_V_d.MinDefInclude = False
        Me.txt_V_d.MustInput = False
        Me.txt_V_d.Name = "txt_V_d"
        Me.txt_V_d.Size = New System.Drawing.Size(42, 20)
        Me.txt_V_d.TabIndex = 30
        Me.txt_V_d.Text = "txt_V_d"
        '
        'lab_t31index
        '
        Me.lab_t31index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31index.Location = New System.Drawing.Point(192, 40)
        Me.lab_t31index.Name = "lab_t31index"
        Me.lab_t31index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t31index.TabIndex = 17
        Me.lab_t31index.Text = "lab_t31index"
        '
        'lab_t31unit
        '
        Me.lab_t31unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31unit.Location = New System.Drawing.Point(280, 32)
        Me.lab_t31unit.Name = "lab_t31unit"
        Me.lab_t31unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t31unit.TabIndex = 16
        Me.lab_t31unit.Text = "lab_t31unit"
        '
        'lab_t31symbol
        '
        Me.lab_t31symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31symbol.Location = New System.Drawing.Point(184, 32)
        Me.lab_t31symbol.Name = "lab_t31symbol"
        Me.lab_t31symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t31symbol.TabIndex = 15
        Me.lab_t31symbol.Text = "lab_t31symbol"
        '
        'lab_t31head
        '
        Me.lab_t31head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31head.Location = New System.Drawing.Point(8, 32)
        Me.lab_t31head.Name = "lab_t31head"
        Me.lab_t31head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t31head.TabIndex = 14
        Me.lab_t31head.Text = "lab_t31head"
        '
        'grp_LED
        '
        Me.grp_LED.Controls.Add(Me.txt_LED)
        Me.grp_LED.Controls.Add(Me.opt_LED5)
        Me.grp_LED.Controls.Add(Me.opt_LED4)
        Me.grp_LED.Controls.Add(Me.opt_LED3)
        Me.grp_LED.Controls.Add(Me.opt_LED2)
        Me.grp_LED.Controls.Add(Me.opt_LED1)
        Me.grp_LED.Location = New System.Drawing.Point(315, 30)
        Me.grp_LED.Name = "grp_LED"
        Me.grp_LED.Size = New System.Drawing.Size(272, 152)
        Me.grp_LED.TabIndex = 20
        Me.grp_LED.TabStop = False
        Me.grp_LED.Text = "grp_LED"
        '
        'txt_LED
        '
        Me.txt_LED.DefaultValue = Nothing
        Me.txt_LED.DiplayText = Nothing
        Me.txt_LED.ErrorNr = 0
        Me.txt_LED.Format = Nothing
        Me.txt_LED.GrpIndex = 0
        Me.txt_LED.InputTyp = 0
        Me.txt_LED.Linked = Nothing
        Me.txt_LED.Location = New System.Drawing.Point(232, 128)
        Me.txt_LED.MaxDef = 0.0R
        Me.txt_LED.MaxDefInclude = False
        Me.txt_LED.MinDef = 0.0R
        Me.txt_LED.MinDefInclude = False
        Me.txt_LED.MustInput = False
        Me.txt_LED.Name = "txt_LED"
        Me.txt_LED.Size = New System.Drawing.Size(40, 20)
        Me.txt_LED.TabIndex = 5
        Me.txt_LED.Tag = "RadioButton"
        Me.txt_LED.Text = "txt_LED"
        Me.txt_LED.Visible = False
        '
        'opt_LED5
        '
        Me.opt_LED5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED5.Location = New System.Drawing.Point(16, 120)
        Me.opt_LED5.Name = "opt_LED5"
        Me.opt_LED5.Size = New System.Drawing.Size(240, 16)
        Me.opt_LED5.TabIndex = 4
        Me.opt_LED5.Tag = "5"
        Me.opt_LED5.Text = "sehr kur&z"
        '
        'opt_LED4
        '
        Me.opt_LED4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED4.Location = New System.Drawing.Point(16, 96)
        Me.opt_LED4.Name = "opt_LED4"
        Me.opt_LED4.Size = New System.Drawing.Size(240, 16)
        Me.opt_LED4.TabIndex = 3
        Me.opt_LED4.Tag = "4"
        Me.opt_LED4.Text = "&kurz"
        '
        'opt_LED3
        '
        Me.opt_LED3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED3.Location = New System.Drawing.Point(16, 72)
        Me.opt_LED3.Name = "opt_LED3"
        Me.opt_LED3.Size = New System.Drawing.Size(240, 16)
        Me.opt_LED3.TabIndex = 2
        Me.opt_LED3.Tag = "3"
        Me.opt_LED3.Text = "&mittel"
        '
        'opt_LED2
        '
        Me.opt_LED2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED2.Location = New System.Drawing.Point(16, 48)
        Me.opt_LED2.Name = "opt_LED2"
        Me.opt_LED2.Size = New System.Drawing.Size(240, 16)
        Me.opt_LED2.TabIndex = 1
        Me.opt_LED2.Tag = "2"
        Me.opt_LED2.Text = "&lang"
        '
        'opt_LED1
        '
        Me.opt_LED1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED1.Location = New System.Drawing.Point(16, 24)
        Me.opt_LED1.Name = "opt_LED1"
        Me.opt_LED1.Size = New System.Drawing.Size(240, 16)
        Me.opt_LED1.TabIndex = 0
        Me.opt_LED1.Tag = "1"
        Me.opt_LED1.Text = "&ständig"
        '
        'grp_NKL
        '
        Me.grp_NKL.Controls.Add(Me.txt_NKL)
        Me.grp_NKL.Controls.Add(Me.opt_NKL3)
        Me.grp_NKL.Controls.Add(Me.opt_NKL2)
        Me.grp_NKL.Controls.Add(Me.opt_NKL1)
        Me.grp_NKL.Location = New System.Drawing.Point(10, 30)
        Me.grp_NKL.Name = "grp_NKL"
        Me.grp_NKL.Size = New System.Drawing.Size(280, 152)
        Me.grp_NKL.TabIndex = 19
        Me.grp_NKL.TabStop = False
        Me.grp_NKL.Text = "grp_NKL"
        '
        'txt_NKL
        '
        Me.txt_NKL.DefaultValue = Nothing
        Me.txt_NKL.DiplayText = Nothing
        Me.txt_NKL.ErrorNr = 0
        Me.txt_NKL.Format = Nothing
        Me.txt_NKL.GrpIndex = 0
        Me.txt_NKL.InputTyp = 0
        Me.txt_NKL.Linked = Nothing
        Me.txt_NKL.Location = New System.Drawing.Point(240, 128)
        Me.txt_NKL.MaxDef = 0.0R
        Me.txt_NKL.MaxDefInclude = False
        Me.txt_NKL.MinDef = 0.0R
        Me.txt_NKL.MinDefInclude = False
        Me.txt_NKL.MustInput = False
        Me.txt_NKL.Name = "txt_NKL"
        Me.txt_NKL.Size = New System.Drawing.Size(40, 20)
        Me.txt_NKL.TabIndex = 3
        Me.txt_NKL.Tag = "RadioButton"
        Me.txt_NKL.Text = "txt_NKL"
        Me.txt_NKL.Visible = False
        '
        'opt_NKL3
        '
        Me.opt_NKL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_NKL3.Location = New System.Drawing.Point(16, 72)
        Me.opt_NKL3.Name = "opt_NKL3"
        Me.opt_NKL3.Size = New System.Drawing.Size(240, 16)
        Me.opt_NKL3.TabIndex = 2
        Me.opt_NKL3.Tag = "3"
        Me.opt_NKL3.Text = "opt_NKL3"
        '
        'opt_NKL2
        '
        Me.opt_NKL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_NKL2.Location = New System.Drawing.Point(16, 48)
        Me.opt_NKL2.Name = "opt_NKL2"
        Me.opt_NKL2.Size = New System.Drawing.Size(240, 16)
        Me.opt_NKL2.TabIndex = 1
        Me.opt_NKL2.Tag = "2"
        Me.opt_NKL2.Text = "opt_NKL2"
        '
        'opt_NKL1
        '
        Me.opt_NKL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_NKL1.Location = New System.Drawing.Point(16, 24)
        Me.opt_NKL1.Name = "opt_NKL1"
        Me.opt_NKL1.Size = New System.Drawing.Size(240, 16)
        Me.opt_NKL1.TabIndex = 0
        Me.opt_NKL1.Tag = "1"
        Me.opt_NKL1.Text = "opt_NKL1"
        '
        'P04
        '
        Me.P04.Controls.Add(Me.txt_lSr)
        Me.P04.Controls.Add(Me.txt_dSr)
        Me.P04.Controls.Add(Me.txt_Kopfform)
        Me.P04.Controls.Add(Me.txt_SrTyp)
        Me.P04.Controls.Add(Me.lab_t44head)
        Me.P04.Controls.Add(Me.lab_t43head)
        Me.P04.Controls.Add(Me.lab_t42head)
        Me.P04.Controls.Add(Me.lab_t41head)
        Me.P04.Controls.Add(Me.Tree_VM)
        Me.P04.Controls.Add(Me.btn_P04)
        Me.P04.Location = New System.Drawing.Point(225, 155)
        Me.P04.Name = "P04"
        Me.P04.Size = New System.Drawing.Size(655, 290)
        Me.P04.TabIndex = 10
        '
        'txt_lSr
        '
        Me.txt_lSr.DefaultValue = Nothing
        Me.txt_lSr.DiplayText = Nothing
        Me.txt_lSr.Enabled = False
        Me.txt_lSr.ErrorNr = 0
        Me.txt_lSr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_lSr.Format = Nothing
        Me.txt_lSr.GrpIndex = 0
        Me.txt_lSr.InputTyp = 0
        Me.txt_lSr.Linked = Nothing
        Me.txt_lSr.Location = New System.Drawing.Point(390, 215)
        Me.txt_lSr.MaxDef = 0.0R
        Me.txt_lSr.MaxDefInclude = False
        Me.txt_lSr.MinDef = 0.0R
        Me.txt_lSr.MinDefInclude = False
        Me.txt_lSr.MustInput = False
        Me.txt_lSr.Name = "txt_lSr"
        Me.txt_lSr.Size = New System.Drawing.Size(225, 20)
        Me.txt_lSr.TabIndex = 32
        Me.txt_lSr.Text = "txt_lSr"
        '
        'txt_dSr
        '
        Me.txt_dSr.DefaultValue = Nothing
        Me.txt_dSr.DiplayText = Nothing
        Me.txt_dSr.Enabled = False
        Me.txt_dSr.ErrorNr = 0
        Me.txt_dSr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_dSr.Format = Nothing
        Me.txt_dSr.GrpIndex = 0
        Me.txt_dSr.InputTyp = 0
        Me.txt_dSr.Linked = Nothing
        Me.txt_dSr.Location = New System.Drawing.Point(390, 160)
        Me.txt_dSr.MaxDef = 0.0R
        Me.txt_dSr.MaxDefInclude = False
        Me.txt_dSr.MinDef = 0.0R
        Me.txt_dSr.MinDefInclude = False
        Me.txt_dSr.MustInput = False
        Me.txt_dSr.Name = "txt_dSr"
        Me.txt_dSr.Size = New System.Drawing.Size(225, 20)
        Me.txt_dSr.TabIndex = 31
        Me.txt_dSr.Text = "txt_dSr"
        '
        'txt_Kopfform
        '
        Me.txt_Kopfform.DefaultValue = Nothing
        Me.txt_Kopfform.DiplayText = Nothing
        Me.txt_Kopfform.Enabled = False
        Me.txt_Kopfform.ErrorNr = 0
        Me.txt_Kopfform.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Kopfform.Format = Nothing
        Me.txt_Kopfform.GrpIndex = 0
        Me.txt_Kopfform.InputTyp = 0
        Me.txt_Kopfform.Linked = Nothing
        Me.txt_Kopfform.Location = New System.Drawing.Point(390, 105)
        Me.txt_Kopfform.MaxDef = 0.0R
        Me.txt_Kopfform.MaxDefInclude = False
        Me.txt_Kopfform.MinDef = 0.0R
        Me.txt_Kopfform.MinDefInclude = False
        Me.txt_Kopfform.MustInput = False
        Me.txt_Kopfform.Name = "txt_Kopfform"
        Me.txt_Kopfform.Size = New System.Drawing.Size(225, 20)
        Me.txt_Kopfform.TabIndex = 30
        Me.txt_Kopfform.Text = "txt_Kopfform"
        '
        'txt_SrTyp
        '
        Me.txt_SrTyp.DefaultValue = Nothing
        Me.txt_SrTyp.DiplayText = Nothing
        Me.txt_SrTyp.Enabled = False
        Me.txt_SrTyp.ErrorNr = 0
        Me.txt_SrTyp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SrTyp.Format = Nothing
        Me.txt_SrTyp.GrpIndex = 0
        Me.txt_SrTyp.InputTyp = 0
        Me.txt_SrTyp.Linked = Nothing
        Me.txt_SrTyp.Location = New System.Drawing.Point(390, 50)
        Me.txt_SrTyp.MaxDef = 0.0R
        Me.txt_SrTyp.MaxDefInclude = False
        Me.txt_SrTyp.MinDef = 0.0R
        Me.txt_SrTyp.MinDefInclude = False
        Me.txt_SrTyp.MustInput = False
        Me.txt_SrTyp.Name = "txt_SrTyp"
        Me.txt_SrTyp.Size = New System.Drawing.Size(225, 20)
        Me.txt_SrTyp.TabIndex = 29
        Me.txt_SrTyp.Text = "txt_SrTyp"
        '
        'lab_t44head
        '
        Me.lab_t44head.Location = New System.Drawing.Point(390, 195)
        Me.lab_t44head.Name = "lab_t44head"
        Me.lab_t44head.Size = New System.Drawing.Size(255, 15)
        Me.lab_t44head.TabIndex = 28
        Me.lab_t44head.Text = "lab_t44head"
        '
        'lab_t43head
        '
        Me.lab_t43head.Location = New System.Drawing.Point(390, 140)
        Me.lab_t43head.Name = "lab_t43head"
        Me.lab_t43head.Size = New System.Drawing.Size(255, 15)
        Me.lab_t43head.TabIndex = 27
        Me.lab_t43head.Text = "lab_t43head"
        '
        'lab_t42head
        '
        Me.lab_t42head.Location = New System.Drawing.Point(390, 85)
        Me.lab_t42head.Name = "lab_t42head"
        Me.lab_t42head.Size = New System.Drawing.Size(255, 15)
        Me.lab_t42head.TabIndex = 25
        Me.lab_t42head.Text = "lab_t42head"
        '
        'lab_t41head
        '
        Me.lab_t41head.Location = New System.Drawing.Point(390, 30)
        Me.lab_t41head.Name = "lab_t41head"
        Me.lab_t41head.Size = New System.Drawing.Size(255, 15)
        Me.lab_t41head.TabIndex = 24
        Me.lab_t41head.Text = "lab_t41head"
        '
        'Tree_VM
        '
        Me.Tree_VM.HideSelection = False
        Me.Tree_VM.ImageIndex = -1
        Me.Tree_VM.Location = New System.Drawing.Point(10, 30)
        Me.Tree_VM.Name = "Tree_VM"
        Me.Tree_VM.SelectedImageIndex = -1
        Me.Tree_VM.Size = New System.Drawing.Size(368, 255)
        Me.Tree_VM.TabIndex = 23
        '
        'btn_P04
        '
        Me.btn_P04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P04.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P04.Location = New System.Drawing.Point(0, 0)
        Me.btn_P04.Name = "btn_P04"
        Me.btn_P04.Size = New System.Drawing.Size(655, 20)
        Me.btn_P04.TabIndex = 22
        Me.btn_P04.Text = "          btn_P04"
        Me.btn_P04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P05
        '
        Me.P05.Controls.Add(Me.PicErgebnis)
        Me.P05.Controls.Add(Me.btn_P05)
        Me.P05.Location = New System.Drawing.Point(305, 246)
        Me.P05.Name = "P05"
        Me.P05.Size = New System.Drawing.Size(655, 290)
        Me.P05.TabIndex = 11
        '
        'PicErgebnis
        '
        Me.PicErgebnis.Location = New System.Drawing.Point(8, 32)
        Me.PicErgebnis.Name = "PicErgebnis"
        Me.PicErgebnis.Size = New System.Drawing.Size(640, 256)
        Me.PicErgebnis.TabIndex = 23
        Me.PicErgebnis.TabStop = False
        '
        'btn_P05
        '
        Me.btn_P05.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P05.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P05.Location = New System.Drawing.Point(0, 0)
        Me.btn_P05.Name = "btn_P05"
        Me.btn_P05.Size = New System.Drawing.Size(655, 20)
        Me.btn_P05.TabIndex = 22
        Me.btn_P05.Text = "          btn_P05"
        Me.btn_P05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicSystemImage
        '
        Me.PicSystemImage.BackColor = System.Drawing.SystemColors.Control
        Me.PicSystemImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSystemImage.Location = New System.Drawing.Point(40, 460)
        Me.PicSystemImage.Name = "PicSystemImage"
        Me.PicSystemImage.Size = New System.Drawing.Size(655, 304)
        Me.PicSystemImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSystemImage.TabIndex = 12
        Me.PicSystemImage.TabStop = False
        '
        'frm_Modul08_SOLLAVO
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1197, 782)
        Me.ControlBox = False
        Me.Controls.Add(Me.PicSystemImage)
        Me.Controls.Add(Me.P05)
        Me.Controls.Add(Me.P04)
        Me.Controls.Add(Me.P03)
        Me.Controls.Add(Me.P02)
        Me.Controls.Add(Me.P01)
        Me.Name = "frm_Modul08_SOLLAVO"
        Me.P01.ResumeLayout(False)
        Me.grp_Traeger.ResumeLayout(False)
        Me.P02.ResumeLayout(False)
        Me.grp_GeoAK.ResumeLayout(False)
        Me.P03.ResumeLayout(False)
        Me.grp_Belastung.ResumeLayout(False)
        Me.grp_LED.ResumeLayout(False)
        Me.grp_NKL.ResumeLayout(False)
        Me.P04.ResumeLayout(False)
        Me.P05.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

Imports SteuerelementeVerwalten
Imports System.Windows.Controls

Partial Class frm_Modul06_SOLLAVO
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.P01 = New System.Windows.Forms.Panel
        Me.grp12 = New System.Windows.Forms.GroupBox
        Me.txt_hNT = New MyControls.MyTextBox
        Me.lab_t14index = New System.Windows.Forms.Label
        Me.lab_t14unit = New System.Windows.Forms.Label
        Me.lab_t14symbol = New System.Windows.Forms.Label
        Me.lab_t14head = New System.Windows.Forms.Label
        Me.txt_bNT = New MyControls.MyTextBox
        Me.lab_t13index = New System.Windows.Forms.Label
        Me.lab_t13unit = New System.Windows.Forms.Label
        Me.lab_t13symbol = New System.Windows.Forms.Label
        Me.lab_t13head = New System.Windows.Forms.Label
        Me.txt_FKLBauteil2 = New MyControls.MyTextBox
        Me.txt_MatBauteil2 = New MyControls.MyTextBox
        Me.lab_FKLBauteil2 = New System.Windows.Forms.Label
        Me.dd_FKLBauteil2 = New System.Windows.Forms.ComboBox
        Me.lab_MatBauteil2 = New System.Windows.Forms.Label
        Me.dd_MatBauteil2 = New System.Windows.Forms.ComboBox
        Me.grp11 = New System.Windows.Forms.GroupBox
        Me.txt_VarHT = New MyControls.MyTextBox
        Me.opt11B = New System.Windows.Forms.RadioButton
        Me.opt11A = New System.Windows.Forms.RadioButton
        Me.txt_hHT = New MyControls.MyTextBox
        Me.lab_t12index = New System.Windows.Forms.Label
        Me.lab_t12unit = New System.Windows.Forms.Label
        Me.lab_t12symbol = New System.Windows.Forms.Label
        Me.lab_t12head = New System.Windows.Forms.Label
        Me.txt_bHT = New MyControls.MyTextBox
        Me.lab_t11index = New System.Windows.Forms.Label
        Me.lab_t11unit = New System.Windows.Forms.Label
        Me.lab_t11symbol = New System.Windows.Forms.Label
        Me.lab_t11head = New System.Windows.Forms.Label
        Me.txt_FKLBauteil1 = New MyControls.MyTextBox
        Me.txt_MatBauteil1 = New MyControls.MyTextBox
        Me.lab_FKLBauteil1 = New System.Windows.Forms.Label
        Me.dd_FKLBauteil1 = New System.Windows.Forms.ComboBox
        Me.lab_MatBauteil1 = New System.Windows.Forms.Label
        Me.dd_MatBauteil1 = New System.Windows.Forms.ComboBox
        Me.btn_P01 = New System.Windows.Forms.Button
        Me.P02 = New System.Windows.Forms.Panel
        Me.grp24 = New System.Windows.Forms.GroupBox
        Me.txt_HTLager = New MyControls.MyTextBox
        Me.opt22B = New System.Windows.Forms.RadioButton
        Me.opt22A = New System.Windows.Forms.RadioButton
        Me.grp23 = New System.Windows.Forms.GroupBox
        Me.txt_SrBild = New MyControls.MyTextBox
        Me.opt21B = New System.Windows.Forms.RadioButton
        Me.opt21A = New System.Windows.Forms.RadioButton
        Me.grp22 = New System.Windows.Forms.GroupBox
        Me.dd_nVMGrp = New System.Windows.Forms.ComboBox
        Me.lab_t23index = New System.Windows.Forms.Label
        Me.txt_nVMGrp = New MyControls.MyTextBox
        Me.lab_t23unit = New System.Windows.Forms.Label
        Me.lab_t23symbol = New System.Windows.Forms.Label
        Me.lab_t23head = New System.Windows.Forms.Label
        Me.grp21 = New System.Windows.Forms.GroupBox
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.opt23B = New System.Windows.Forms.RadioButton
        Me.opt23A = New System.Windows.Forms.RadioButton
        Me.txt_AlfaSr = New MyControls.MyTextBox
        Me.txt_AlfaH = New MyControls.MyTextBox
        Me.lab_t22index = New System.Windows.Forms.Label
        Me.lab_t22unit = New System.Windows.Forms.Label
        Me.lab_t22symbol = New System.Windows.Forms.Label
        Me.lab_t22head = New System.Windows.Forms.Label
        Me.txt_AlfaV = New MyControls.MyTextBox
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
        Me.lab_t01head = New System.Windows.Forms.Label
        Me.P01.SuspendLayout()
        Me.grp12.SuspendLayout()
        Me.grp11.SuspendLayout()
        Me.P02.SuspendLayout()
        Me.grp24.SuspendLayout()
        Me.grp23.SuspendLayout()
        Me.grp22.SuspendLayout()
        Me.grp21.SuspendLayout()
        Me.Panel21.SuspendLayout()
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
        Me.P01.Controls.Add(Me.grp12)
        Me.P01.Controls.Add(Me.grp11)
        Me.P01.Controls.Add(Me.btn_P01)
        Me.P01.Location = New System.Drawing.Point(8, 8)
        Me.P01.Name = "P01"
        Me.P01.Size = New System.Drawing.Size(655, 290)
        Me.P01.TabIndex = 1
        '
        'grp12
        '
        Me.grp12.Controls.Add(Me.txt_hNT)
        Me.grp12.Controls.Add(Me.lab_t14index)
        Me.grp12.Controls.Add(Me.lab_t14unit)
        Me.grp12.Controls.Add(Me.lab_t14symbol)
        Me.grp12.Controls.Add(Me.lab_t14head)
        Me.grp12.Controls.Add(Me.txt_bNT)
        Me.grp12.Controls.Add(Me.lab_t13index)
        Me.grp12.Controls.Add(Me.lab_t13unit)
        Me.grp12.Controls.Add(Me.lab_t13symbol)
        Me.grp12.Controls.Add(Me.lab_t13head)
        Me.grp12.Controls.Add(Me.txt_FKLBauteil2)
        Me.grp12.Controls.Add(Me.txt_MatBauteil2)
        Me.grp12.Controls.Add(Me.lab_FKLBauteil2)
        Me.grp12.Controls.Add(Me.dd_FKLBauteil2)
        Me.grp12.Controls.Add(Me.lab_MatBauteil2)
        Me.grp12.Controls.Add(Me.dd_MatBauteil2)
        Me.grp12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp12.Location = New System.Drawing.Point(333, 32)
        Me.grp12.Name = "grp12"
        Me.grp12.Size = New System.Drawing.Size(308, 252)
        Me.grp12.TabIndex = 26
        Me.grp12.TabStop = False
        Me.grp12.Text = "grp12"
        '
        'txt_hNT
        '
        Me.txt_hNT.DefaultValue = Nothing
        Me.txt_hNT.DiplayText = Nothing
        Me.txt_hNT.ErrorNr = 0
        Me.txt_hNT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_hNT.Format = Nothing
        Me.txt_hNT.GrpIndex = 0
        Me.txt_hNT.InputTyp = 0
        Me.txt_hNT.Linked = Nothing
        Me.txt_hNT.Location = New System.Drawing.Point(216, 180)
        Me.txt_hNT.MaxDef = 0
        Me.txt_hNT.MaxDefInclude = False
        Me.txt_hNT.MinDef = 0
        Me.txt_hNT.MinDefInclude = False
        Me.txt_hNT.MustInput = False
        Me.txt_hNT.Name = "txt_hNT"
        Me.txt_hNT.Size = New System.Drawing.Size(42, 20)
        Me.txt_hNT.TabIndex = 3
        Me.txt_hNT.Text = "txt_hNT"
        '
        'lab_t14index
        '
        Me.lab_t14index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t14index.Location = New System.Drawing.Point(192, 192)
        Me.lab_t14index.Name = "lab_t14index"
        Me.lab_t14index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t14index.TabIndex = 38
        Me.lab_t14index.Text = "14"
        '
        'lab_t14unit
        '
        Me.lab_t14unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t14unit.Location = New System.Drawing.Point(276, 184)
        Me.lab_t14unit.Name = "lab_t14unit"
        Me.lab_t14unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t14unit.TabIndex = 37
        Me.lab_t14unit.Text = "14"
        '
        'lab_t14symbol
        '
        Me.lab_t14symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t14symbol.Location = New System.Drawing.Point(172, 184)
        Me.lab_t14symbol.Name = "lab_t14symbol"
        Me.lab_t14symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t14symbol.TabIndex = 36
        Me.lab_t14symbol.Text = "14"
        Me.lab_t14symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t14head
        '
        Me.lab_t14head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t14head.Location = New System.Drawing.Point(8, 184)
        Me.lab_t14head.Name = "lab_t14head"
        Me.lab_t14head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t14head.TabIndex = 35
        Me.lab_t14head.Text = "lab_t14head"
        '
        'txt_bNT
        '
        Me.txt_bNT.DefaultValue = Nothing
        Me.txt_bNT.DiplayText = Nothing
        Me.txt_bNT.ErrorNr = 0
        Me.txt_bNT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bNT.Format = Nothing
        Me.txt_bNT.GrpIndex = 0
        Me.txt_bNT.InputTyp = 0
        Me.txt_bNT.Linked = Nothing
        Me.txt_bNT.Location = New System.Drawing.Point(217, 148)
        Me.txt_bNT.MaxDef = 0
        Me.txt_bNT.MaxDefInclude = False
        Me.txt_bNT.MinDef = 0
        Me.txt_bNT.MinDefInclude = False
        Me.txt_bNT.MustInput = False
        Me.txt_bNT.Name = "txt_bNT"
        Me.txt_bNT.Size = New System.Drawing.Size(42, 20)
        Me.txt_bNT.TabIndex = 2
        Me.txt_bNT.Text = "txt_bNT"
        '
        'lab_t13index
        '
        Me.lab_t13index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t13index.Location = New System.Drawing.Point(192, 160)
        Me.lab_t13index.Name = "lab_t13index"
        Me.lab_t13index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t13index.TabIndex = 33
        Me.lab_t13index.Text = "13"
        '
        'lab_t13unit
        '
        Me.lab_t13unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t13unit.Location = New System.Drawing.Point(277, 152)
        Me.lab_t13unit.Name = "lab_t13unit"
        Me.lab_t13unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t13unit.TabIndex = 32
        Me.lab_t13unit.Text = "13"
        '
        'lab_t13symbol
        '
        Me.lab_t13symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t13symbol.Location = New System.Drawing.Point(172, 152)
        Me.lab_t13symbol.Name = "lab_t13symbol"
        Me.lab_t13symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t13symbol.TabIndex = 31
        Me.lab_t13symbol.Text = "13"
        Me.lab_t13symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t13head
        '
        Me.lab_t13head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t13head.Location = New System.Drawing.Point(7, 152)
        Me.lab_t13head.Name = "lab_t13head"
        Me.lab_t13head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t13head.TabIndex = 30
        Me.lab_t13head.Text = "lab_t13head"
        '
        'txt_FKLBauteil2
        '
        Me.txt_FKLBauteil2.DefaultValue = Nothing
        Me.txt_FKLBauteil2.DiplayText = Nothing
        Me.txt_FKLBauteil2.ErrorNr = 0
        Me.txt_FKLBauteil2.Format = Nothing
        Me.txt_FKLBauteil2.GrpIndex = 0
        Me.txt_FKLBauteil2.InputTyp = 0
        Me.txt_FKLBauteil2.Linked = Nothing
        Me.txt_FKLBauteil2.Location = New System.Drawing.Point(268, 80)
        Me.txt_FKLBauteil2.MaxDef = 0
        Me.txt_FKLBauteil2.MaxDefInclude = False
        Me.txt_FKLBauteil2.MinDef = 0
        Me.txt_FKLBauteil2.MinDefInclude = False
        Me.txt_FKLBauteil2.MustInput = False
        Me.txt_FKLBauteil2.Name = "txt_FKLBauteil2"
        Me.txt_FKLBauteil2.Size = New System.Drawing.Size(40, 21)
        Me.txt_FKLBauteil2.TabIndex = 27
        Me.txt_FKLBauteil2.Tag = "dd_FKLBauteil2"
        Me.txt_FKLBauteil2.Text = "txt_FKLBauteil2"
        Me.txt_FKLBauteil2.Visible = False
        '
        'txt_MatBauteil2
        '
        Me.txt_MatBauteil2.DefaultValue = Nothing
        Me.txt_MatBauteil2.DiplayText = Nothing
        Me.txt_MatBauteil2.ErrorNr = 0
        Me.txt_MatBauteil2.Format = Nothing
        Me.txt_MatBauteil2.GrpIndex = 0
        Me.txt_MatBauteil2.InputTyp = 0
        Me.txt_MatBauteil2.Linked = Nothing
        Me.txt_MatBauteil2.Location = New System.Drawing.Point(268, 24)
        Me.txt_MatBauteil2.MaxDef = 0
        Me.txt_MatBauteil2.MaxDefInclude = False
        Me.txt_MatBauteil2.MinDef = 0
        Me.txt_MatBauteil2.MinDefInclude = False
        Me.txt_MatBauteil2.MustInput = False
        Me.txt_MatBauteil2.Name = "txt_MatBauteil2"
        Me.txt_MatBauteil2.Size = New System.Drawing.Size(40, 21)
        Me.txt_MatBauteil2.TabIndex = 26
        Me.txt_MatBauteil2.Tag = "dd_MatBauteil2"
        Me.txt_MatBauteil2.Text = "txt_MatBauteil2"
        Me.txt_MatBauteil2.Visible = False
        '
        'lab_FKLBauteil2
        '
        Me.lab_FKLBauteil2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_FKLBauteil2.Location = New System.Drawing.Point(8, 84)
        Me.lab_FKLBauteil2.Name = "lab_FKLBauteil2"
        Me.lab_FKLBauteil2.Size = New System.Drawing.Size(272, 16)
        Me.lab_FKLBauteil2.TabIndex = 3
        Me.lab_FKLBauteil2.Text = "lab_FKLBauteil2"
        '
        'dd_FKLBauteil2
        '
        Me.dd_FKLBauteil2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_FKLBauteil2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_FKLBauteil2.Location = New System.Drawing.Point(8, 104)
        Me.dd_FKLBauteil2.Name = "dd_FKLBauteil2"
        Me.dd_FKLBauteil2.Size = New System.Drawing.Size(276, 21)
        Me.dd_FKLBauteil2.TabIndex = 1
        '
        'lab_MatBauteil2
        '
        Me.lab_MatBauteil2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_MatBauteil2.Location = New System.Drawing.Point(8, 28)
        Me.lab_MatBauteil2.Name = "lab_MatBauteil2"
        Me.lab_MatBauteil2.Size = New System.Drawing.Size(272, 16)
        Me.lab_MatBauteil2.TabIndex = 1
        Me.lab_MatBauteil2.Text = "lab_MatBauteil2"
        '
        'dd_MatBauteil2
        '
        Me.dd_MatBauteil2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_MatBauteil2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_MatBauteil2.Location = New System.Drawing.Point(8, 48)
        Me.dd_MatBauteil2.Name = "dd_MatBauteil2"
        Me.dd_MatBauteil2.Size = New System.Drawing.Size(276, 21)
        Me.dd_MatBauteil2.TabIndex = 0
        '
        'grp11
        '
        Me.grp11.Controls.Add(Me.txt_VarHT)
        Me.grp11.Controls.Add(Me.opt11B)
        Me.grp11.Controls.Add(Me.opt11A)
        Me.grp11.Controls.Add(Me.txt_hHT)
        Me.grp11.Controls.Add(Me.lab_t12index)
        Me.grp11.Controls.Add(Me.lab_t12unit)
        Me.grp11.Controls.Add(Me.lab_t12symbol)
        Me.grp11.Controls.Add(Me.lab_t12head)
        Me.grp11.Controls.Add(Me.txt_bHT)
        Me.grp11.Controls.Add(Me.lab_t11index)
        Me.grp11.Controls.Add(Me.lab_t11unit)
        Me.grp11.Controls.Add(Me.lab_t11symbol)
        Me.grp11.Controls.Add(Me.lab_t11head)
        Me.grp11.Controls.Add(Me.txt_FKLBauteil1)
        Me.grp11.Controls.Add(Me.txt_MatBauteil1)
        Me.grp11.Controls.Add(Me.lab_FKLBauteil1)
        Me.grp11.Controls.Add(Me.dd_FKLBauteil1)
        Me.grp11.Controls.Add(Me.lab_MatBauteil1)
        Me.grp11.Controls.Add(Me.dd_MatBauteil1)
        Me.grp11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp11.Location = New System.Drawing.Point(13, 32)
        Me.grp11.Name = "grp11"
        Me.grp11.Size = New System.Drawing.Size(308, 252)
        Me.grp11.TabIndex = 25
        Me.grp11.TabStop = False
        Me.grp11.Text = "grp11"
        '
        'txt_VarHT
        '
        Me.txt_VarHT.DefaultValue = Nothing
        Me.txt_VarHT.DiplayText = Nothing
        Me.txt_VarHT.ErrorNr = 0
        Me.txt_VarHT.Format = Nothing
        Me.txt_VarHT.GrpIndex = 0
        Me.txt_VarHT.InputTyp = 0
        Me.txt_VarHT.Linked = Nothing
        Me.txt_VarHT.Location = New System.Drawing.Point(268, 204)
        Me.txt_VarHT.MaxDef = 0
        Me.txt_VarHT.MaxDefInclude = False
        Me.txt_VarHT.MinDef = 0
        Me.txt_VarHT.MinDefInclude = False
        Me.txt_VarHT.MustInput = False
        Me.txt_VarHT.Name = "txt_VarHT"
        Me.txt_VarHT.Size = New System.Drawing.Size(40, 21)
        Me.txt_VarHT.TabIndex = 41
        Me.txt_VarHT.Tag = "RadioButton"
        Me.txt_VarHT.Text = "txt_VarHT"
        Me.txt_VarHT.Visible = False
        '
        'opt11B
        '
        Me.opt11B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt11B.Location = New System.Drawing.Point(156, 212)
        Me.opt11B.Name = "opt11B"
        Me.opt11B.Size = New System.Drawing.Size(148, 32)
        Me.opt11B.TabIndex = 40
        Me.opt11B.Text = "opt11B"
        Me.opt11B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt11A
        '
        Me.opt11A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt11A.Location = New System.Drawing.Point(8, 212)
        Me.opt11A.Name = "opt11A"
        Me.opt11A.Size = New System.Drawing.Size(148, 32)
        Me.opt11A.TabIndex = 39
        Me.opt11A.Text = "opt11A"
        Me.opt11A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_hHT
        '
        Me.txt_hHT.DefaultValue = Nothing
        Me.txt_hHT.DiplayText = Nothing
        Me.txt_hHT.ErrorNr = 0
        Me.txt_hHT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_hHT.Format = Nothing
        Me.txt_hHT.GrpIndex = 0
        Me.txt_hHT.InputTyp = 0
        Me.txt_hHT.Linked = Nothing
        Me.txt_hHT.Location = New System.Drawing.Point(217, 180)
        Me.txt_hHT.MaxDef = 0
        Me.txt_hHT.MaxDefInclude = False
        Me.txt_hHT.MinDef = 0
        Me.txt_hHT.MinDefInclude = False
        Me.txt_hHT.MustInput = False
        Me.txt_hHT.Name = "txt_hHT"
        Me.txt_hHT.Size = New System.Drawing.Size(42, 20)
        Me.txt_hHT.TabIndex = 3
        Me.txt_hHT.Text = "txt_hHT"
        '
        'lab_t12index
        '
        Me.lab_t12index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12index.Location = New System.Drawing.Point(192, 192)
        Me.lab_t12index.Name = "lab_t12index"
        Me.lab_t12index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t12index.TabIndex = 38
        Me.lab_t12index.Text = "12"
        '
        'lab_t12unit
        '
        Me.lab_t12unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12unit.Location = New System.Drawing.Point(277, 184)
        Me.lab_t12unit.Name = "lab_t12unit"
        Me.lab_t12unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t12unit.TabIndex = 37
        Me.lab_t12unit.Text = "12"
        '
        'lab_t12symbol
        '
        Me.lab_t12symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12symbol.Location = New System.Drawing.Point(172, 184)
        Me.lab_t12symbol.Name = "lab_t12symbol"
        Me.lab_t12symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t12symbol.TabIndex = 36
        Me.lab_t12symbol.Text = "12"
        Me.lab_t12symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t12head
        '
        Me.lab_t12head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12head.Location = New System.Drawing.Point(7, 184)
        Me.lab_t12head.Name = "lab_t12head"
        Me.lab_t12head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t12head.TabIndex = 35
        Me.lab_t12head.Text = "lab_t12head"
        '
        'txt_bHT
        '
        Me.txt_bHT.DefaultValue = Nothing
        Me.txt_bHT.DiplayText = Nothing
        Me.txt_bHT.ErrorNr = 0
        Me.txt_bHT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bHT.Format = Nothing
        Me.txt_bHT.GrpIndex = 0
        Me.txt_bHT.InputTyp = 0
        Me.txt_bHT.Linked = Nothing
        Me.txt_bHT.Location = New System.Drawing.Point(217, 148)
        Me.txt_bHT.MaxDef = 0
        Me.txt_bHT.MaxDefInclude = False
        Me.txt_bHT.MinDef = 0
        Me.txt_bHT.MinDefInclude = False
        Me.txt_bHT.MustInput = False
        Me.txt_bHT.Name = "txt_bHT"
        Me.txt_bHT.Size = New System.Drawing.Size(42, 20)
        Me.txt_bHT.TabIndex = 2
        Me.txt_bHT.Text = "txt_bHT"
        '
        'lab_t11index
        '
        Me.lab_t11index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11index.Location = New System.Drawing.Point(192, 160)
        Me.lab_t11index.Name = "lab_t11index"
        Me.lab_t11index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t11index.TabIndex = 33
        Me.lab_t11index.Text = "11"
        '
        'lab_t11unit
        '
        Me.lab_t11unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11unit.Location = New System.Drawing.Point(277, 152)
        Me.lab_t11unit.Name = "lab_t11unit"
        Me.lab_t11unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t11unit.TabIndex = 32
        Me.lab_t11unit.Text = "11"
        '
        'lab_t11symbol
        '
        Me.lab_t11symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11symbol.Location = New System.Drawing.Point(172, 152)
        Me.lab_t11symbol.Name = "lab_t11symbol"
        Me.lab_t11symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t11symbol.TabIndex = 31
        Me.lab_t11symbol.Text = "11"
        Me.lab_t11symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t11head
        '
        Me.lab_t11head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11head.Location = New System.Drawing.Point(7, 152)
        Me.lab_t11head.Name = "lab_t11head"
        Me.lab_t11head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t11head.TabIndex = 30
        Me.lab_t11head.Text = "lab_t11head"
        '
        'txt_FKLBauteil1
        '
        Me.txt_FKLBauteil1.DefaultValue = Nothing
        Me.txt_FKLBauteil1.DiplayText = Nothing
        Me.txt_FKLBauteil1.ErrorNr = 0
        Me.txt_FKLBauteil1.Format = Nothing
        Me.txt_FKLBauteil1.GrpIndex = 0
        Me.txt_FKLBauteil1.InputTyp = 0
        Me.txt_FKLBauteil1.Linked = Nothing
        Me.txt_FKLBauteil1.Location = New System.Drawing.Point(268, 80)
        Me.txt_FKLBauteil1.MaxDef = 0
        Me.txt_FKLBauteil1.MaxDefInclude = False
        Me.txt_FKLBauteil1.MinDef = 0
        Me.txt_FKLBauteil1.MinDefInclude = False
        Me.txt_FKLBauteil1.MustInput = False
        Me.txt_FKLBauteil1.Name = "txt_FKLBauteil1"
        Me.txt_FKLBauteil1.Size = New System.Drawing.Size(40, 21)
        Me.txt_FKLBauteil1.TabIndex = 27
        Me.txt_FKLBauteil1.Tag = "dd_FKLBauteil1"
        Me.txt_FKLBauteil1.Text = "txt_FKLBauteil1"
        Me.txt_FKLBauteil1.Visible = False
        '
        'txt_MatBauteil1
        '
        Me.txt_MatBauteil1.DefaultValue = Nothing
        Me.txt_MatBauteil1.DiplayText = Nothing
        Me.txt_MatBauteil1.ErrorNr = 0
        Me.txt_MatBauteil1.Format = Nothing
        Me.txt_MatBauteil1.GrpIndex = 0
        Me.txt_MatBauteil1.InputTyp = 0
        Me.txt_MatBauteil1.Linked = Nothing
        Me.txt_MatBauteil1.Location = New System.Drawing.Point(268, 24)
        Me.txt_MatBauteil1.MaxDef = 0
        Me.txt_MatBauteil1.MaxDefInclude = False
        Me.txt_MatBauteil1.MinDef = 0
        Me.txt_MatBauteil1.MinDefInclude = False
        Me.txt_MatBauteil1.MustInput = False
        Me.txt_MatBauteil1.Name = "txt_MatBauteil1"
        Me.txt_MatBauteil1.Size = New System.Drawing.Size(40, 21)
        Me.txt_MatBauteil1.TabIndex = 26
        Me.txt_MatBauteil1.Tag = "dd_MatBauteil1"
        Me.txt_MatBauteil1.Text = "txt_MatBauteil1"
        Me.txt_MatBauteil1.Visible = False
        '
        'lab_FKLBauteil1
        '
        Me.lab_FKLBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_FKLBauteil1.Location = New System.Drawing.Point(8, 84)
        Me.lab_FKLBauteil1.Name = "lab_FKLBauteil1"
        Me.lab_FKLBauteil1.Size = New System.Drawing.Size(272, 16)
        Me.lab_FKLBauteil1.TabIndex = 3
        Me.lab_FKLBauteil1.Text = "Festigkeitsklasse :"
        '
        'dd_FKLBauteil1
        '
        Me.dd_FKLBauteil1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_FKLBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_FKLBauteil1.Location = New System.Drawing.Point(8, 104)
        Me.dd_FKLBauteil1.Name = "dd_FKLBauteil1"
        Me.dd_FKLBauteil1.Size = New System.Drawing.Size(276, 21)
        Me.dd_FKLBauteil1.TabIndex = 1
        '
        'lab_MatBauteil1
        '
        Me.lab_MatBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_MatBauteil1.Location = New System.Drawing.Point(8, 28)
        Me.lab_MatBauteil1.Name = "lab_MatBauteil1"
        Me.lab_MatBauteil1.Size = New System.Drawing.Size(272, 16)
        Me.lab_MatBauteil1.TabIndex = 1
        Me.lab_MatBauteil1.Text = "Material :"
        '
        'dd_MatBauteil1
        '
        Me.dd_MatBauteil1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_MatBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_MatBauteil1.Location = New System.Drawing.Point(8, 48)
        Me.dd_MatBauteil1.Name = "dd_MatBauteil1"
        Me.dd_MatBauteil1.Size = New System.Drawing.Size(276, 21)
        Me.dd_MatBauteil1.TabIndex = 0
        '
        'btn_P01
        '
        Me.btn_P01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P01.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P01.Location = New System.Drawing.Point(0, 0)
        Me.btn_P01.Name = "btn_P01"
        Me.btn_P01.Size = New System.Drawing.Size(655, 20)
        Me.btn_P01.TabIndex = 0
        Me.btn_P01.Text = "          btn_P01"
        Me.btn_P01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P02
        '
        Me.P02.Controls.Add(Me.grp24)
        Me.P02.Controls.Add(Me.grp23)
        Me.P02.Controls.Add(Me.grp22)
        Me.P02.Controls.Add(Me.grp21)
        Me.P02.Controls.Add(Me.btn_P02)
        Me.P02.Location = New System.Drawing.Point(64, 480)
        Me.P02.Name = "P02"
        Me.P02.Size = New System.Drawing.Size(655, 290)
        Me.P02.TabIndex = 2
        '
        'grp24
        '
        Me.grp24.Controls.Add(Me.txt_HTLager)
        Me.grp24.Controls.Add(Me.opt22B)
        Me.grp24.Controls.Add(Me.opt22A)
        Me.grp24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp24.Location = New System.Drawing.Point(336, 128)
        Me.grp24.Name = "grp24"
        Me.grp24.Size = New System.Drawing.Size(312, 72)
        Me.grp24.TabIndex = 26
        Me.grp24.TabStop = False
        Me.grp24.Text = "grp24"
        '
        'txt_HTLager
        '
        Me.txt_HTLager.DefaultValue = Nothing
        Me.txt_HTLager.DiplayText = Nothing
        Me.txt_HTLager.ErrorNr = 0
        Me.txt_HTLager.Format = Nothing
        Me.txt_HTLager.GrpIndex = 0
        Me.txt_HTLager.InputTyp = 0
        Me.txt_HTLager.Linked = Nothing
        Me.txt_HTLager.Location = New System.Drawing.Point(272, 8)
        Me.txt_HTLager.MaxDef = 0
        Me.txt_HTLager.MaxDefInclude = False
        Me.txt_HTLager.MinDef = 0
        Me.txt_HTLager.MinDefInclude = False
        Me.txt_HTLager.MustInput = False
        Me.txt_HTLager.Name = "txt_HTLager"
        Me.txt_HTLager.Size = New System.Drawing.Size(40, 21)
        Me.txt_HTLager.TabIndex = 5
        Me.txt_HTLager.Tag = "RadioButton"
        Me.txt_HTLager.Text = "txt_HTLager"
        Me.txt_HTLager.Visible = False
        '
        'opt22B
        '
        Me.opt22B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt22B.Location = New System.Drawing.Point(156, 28)
        Me.opt22B.Name = "opt22B"
        Me.opt22B.Size = New System.Drawing.Size(152, 32)
        Me.opt22B.TabIndex = 1
        Me.opt22B.Text = "opt22B"
        Me.opt22B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt22A
        '
        Me.opt22A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt22A.Location = New System.Drawing.Point(4, 28)
        Me.opt22A.Name = "opt22A"
        Me.opt22A.Size = New System.Drawing.Size(152, 32)
        Me.opt22A.TabIndex = 0
        Me.opt22A.Text = "opt22A"
        Me.opt22A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp23
        '
        Me.grp23.Controls.Add(Me.txt_SrBild)
        Me.grp23.Controls.Add(Me.opt21B)
        Me.grp23.Controls.Add(Me.opt21A)
        Me.grp23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp23.Location = New System.Drawing.Point(336, 32)
        Me.grp23.Name = "grp23"
        Me.grp23.Size = New System.Drawing.Size(312, 72)
        Me.grp23.TabIndex = 25
        Me.grp23.TabStop = False
        Me.grp23.Text = "grp23"
        '
        'txt_SrBild
        '
        Me.txt_SrBild.DefaultValue = Nothing
        Me.txt_SrBild.DiplayText = Nothing
        Me.txt_SrBild.ErrorNr = 0
        Me.txt_SrBild.Format = Nothing
        Me.txt_SrBild.GrpIndex = 0
        Me.txt_SrBild.InputTyp = 0
        Me.txt_SrBild.Linked = Nothing
        Me.txt_SrBild.Location = New System.Drawing.Point(272, 8)
        Me.txt_SrBild.MaxDef = 0
        Me.txt_SrBild.MaxDefInclude = False
        Me.txt_SrBild.MinDef = 0
        Me.txt_SrBild.MinDefInclude = False
        Me.txt_SrBild.MustInput = False
        Me.txt_SrBild.Name = "txt_SrBild"
        Me.txt_SrBild.Size = New System.Drawing.Size(40, 21)
        Me.txt_SrBild.TabIndex = 4
        Me.txt_SrBild.Tag = "RadioButton"
        Me.txt_SrBild.Text = "txt_SrBild"
        Me.txt_SrBild.Visible = False
        '
        'opt21B
        '
        Me.opt21B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21B.Location = New System.Drawing.Point(156, 28)
        Me.opt21B.Name = "opt21B"
        Me.opt21B.Size = New System.Drawing.Size(152, 32)
        Me.opt21B.TabIndex = 1
        Me.opt21B.Text = "opt21B"
        Me.opt21B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt21A
        '
        Me.opt21A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21A.Location = New System.Drawing.Point(4, 28)
        Me.opt21A.Name = "opt21A"
        Me.opt21A.Size = New System.Drawing.Size(152, 32)
        Me.opt21A.TabIndex = 0
        Me.opt21A.Text = "opt21A"
        Me.opt21A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp22
        '
        Me.grp22.Controls.Add(Me.dd_nVMGrp)
        Me.grp22.Controls.Add(Me.lab_t23index)
        Me.grp22.Controls.Add(Me.txt_nVMGrp)
        Me.grp22.Controls.Add(Me.lab_t23unit)
        Me.grp22.Controls.Add(Me.lab_t23symbol)
        Me.grp22.Controls.Add(Me.lab_t23head)
        Me.grp22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp22.Location = New System.Drawing.Point(336, 216)
        Me.grp22.Name = "grp22"
        Me.grp22.Size = New System.Drawing.Size(312, 64)
        Me.grp22.TabIndex = 24
        Me.grp22.TabStop = False
        Me.grp22.Text = "grp22"
        '
        'dd_nVMGrp
        '
        Me.dd_nVMGrp.Location = New System.Drawing.Point(220, 24)
        Me.dd_nVMGrp.Name = "dd_nVMGrp"
        Me.dd_nVMGrp.Size = New System.Drawing.Size(56, 23)
        Me.dd_nVMGrp.TabIndex = 0
        Me.dd_nVMGrp.Text = "dd_nVMGrp"
        '
        'lab_t23index
        '
        Me.lab_t23index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23index.Location = New System.Drawing.Point(192, 36)
        Me.lab_t23index.Name = "lab_t23index"
        Me.lab_t23index.Size = New System.Drawing.Size(28, 16)
        Me.lab_t23index.TabIndex = 39
        Me.lab_t23index.Text = "23"
        '
        'txt_nVMGrp
        '
        Me.txt_nVMGrp.DefaultValue = Nothing
        Me.txt_nVMGrp.DiplayText = Nothing
        Me.txt_nVMGrp.ErrorNr = 0
        Me.txt_nVMGrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nVMGrp.Format = Nothing
        Me.txt_nVMGrp.GrpIndex = 0
        Me.txt_nVMGrp.InputTyp = 0
        Me.txt_nVMGrp.Linked = Nothing
        Me.txt_nVMGrp.Location = New System.Drawing.Point(268, 8)
        Me.txt_nVMGrp.MaxDef = 0
        Me.txt_nVMGrp.MaxDefInclude = False
        Me.txt_nVMGrp.MinDef = 0
        Me.txt_nVMGrp.MinDefInclude = False
        Me.txt_nVMGrp.MustInput = False
        Me.txt_nVMGrp.Name = "txt_nVMGrp"
        Me.txt_nVMGrp.Size = New System.Drawing.Size(42, 20)
        Me.txt_nVMGrp.TabIndex = 38
        Me.txt_nVMGrp.Text = "txt_nVMGrp"
        Me.txt_nVMGrp.Visible = False
        '
        'lab_t23unit
        '
        Me.lab_t23unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23unit.Location = New System.Drawing.Point(280, 28)
        Me.lab_t23unit.Name = "lab_t23unit"
        Me.lab_t23unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t23unit.TabIndex = 37
        Me.lab_t23unit.Text = "23"
        '
        'lab_t23symbol
        '
        Me.lab_t23symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23symbol.Location = New System.Drawing.Point(172, 28)
        Me.lab_t23symbol.Name = "lab_t23symbol"
        Me.lab_t23symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t23symbol.TabIndex = 36
        Me.lab_t23symbol.Text = "23"
        Me.lab_t23symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t23head
        '
        Me.lab_t23head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23head.Location = New System.Drawing.Point(8, 28)
        Me.lab_t23head.Name = "lab_t23head"
        Me.lab_t23head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t23head.TabIndex = 35
        Me.lab_t23head.Text = "lab_t23head"
        '
        'grp21
        '
        Me.grp21.Controls.Add(Me.Panel21)
        Me.grp21.Controls.Add(Me.txt_AlfaSr)
        Me.grp21.Controls.Add(Me.txt_AlfaH)
        Me.grp21.Controls.Add(Me.lab_t22index)
        Me.grp21.Controls.Add(Me.lab_t22unit)
        Me.grp21.Controls.Add(Me.lab_t22symbol)
        Me.grp21.Controls.Add(Me.lab_t22head)
        Me.grp21.Controls.Add(Me.txt_AlfaV)
        Me.grp21.Controls.Add(Me.lab_t21index)
        Me.grp21.Controls.Add(Me.lab_t21unit)
        Me.grp21.Controls.Add(Me.lab_t21symbol)
        Me.grp21.Controls.Add(Me.lab_t21head)
        Me.grp21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp21.Location = New System.Drawing.Point(8, 32)
        Me.grp21.Name = "grp21"
        Me.grp21.Size = New System.Drawing.Size(320, 168)
        Me.grp21.TabIndex = 23
        Me.grp21.TabStop = False
        Me.grp21.Text = "grp21"
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.opt23B)
        Me.Panel21.Controls.Add(Me.opt23A)
        Me.Panel21.Location = New System.Drawing.Point(4, 112)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(312, 52)
        Me.Panel21.TabIndex = 43
        '
        'opt23B
        '
        Me.opt23B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt23B.Location = New System.Drawing.Point(156, 12)
        Me.opt23B.Name = "opt23B"
        Me.opt23B.Size = New System.Drawing.Size(152, 32)
        Me.opt23B.TabIndex = 46
        Me.opt23B.Text = "opt23B"
        Me.opt23B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt23A
        '
        Me.opt23A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt23A.Location = New System.Drawing.Point(4, 12)
        Me.opt23A.Name = "opt23A"
        Me.opt23A.Size = New System.Drawing.Size(152, 32)
        Me.opt23A.TabIndex = 45
        Me.opt23A.Text = "opt23A"
        Me.opt23A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_AlfaSr
        '
        Me.txt_AlfaSr.DefaultValue = Nothing
        Me.txt_AlfaSr.DiplayText = Nothing
        Me.txt_AlfaSr.ErrorNr = 0
        Me.txt_AlfaSr.Format = Nothing
        Me.txt_AlfaSr.GrpIndex = 0
        Me.txt_AlfaSr.InputTyp = 0
        Me.txt_AlfaSr.Linked = Nothing
        Me.txt_AlfaSr.Location = New System.Drawing.Point(272, 80)
        Me.txt_AlfaSr.MaxDef = 0
        Me.txt_AlfaSr.MaxDefInclude = False
        Me.txt_AlfaSr.MinDef = 0
        Me.txt_AlfaSr.MinDefInclude = False
        Me.txt_AlfaSr.MustInput = False
        Me.txt_AlfaSr.Name = "txt_AlfaSr"
        Me.txt_AlfaSr.Size = New System.Drawing.Size(40, 21)
        Me.txt_AlfaSr.TabIndex = 42
        Me.txt_AlfaSr.Tag = "RadioButton"
        Me.txt_AlfaSr.Text = "txt_AlfaSr"
        Me.txt_AlfaSr.Visible = False
        '
        'txt_AlfaH
        '
        Me.txt_AlfaH.DefaultValue = Nothing
        Me.txt_AlfaH.DiplayText = Nothing
        Me.txt_AlfaH.ErrorNr = 0
        Me.txt_AlfaH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AlfaH.Format = Nothing
        Me.txt_AlfaH.GrpIndex = 0
        Me.txt_AlfaH.InputTyp = 0
        Me.txt_AlfaH.Linked = Nothing
        Me.txt_AlfaH.Location = New System.Drawing.Point(220, 56)
        Me.txt_AlfaH.MaxDef = 0
        Me.txt_AlfaH.MaxDefInclude = False
        Me.txt_AlfaH.MinDef = 0
        Me.txt_AlfaH.MinDefInclude = False
        Me.txt_AlfaH.MustInput = False
        Me.txt_AlfaH.Name = "txt_AlfaH"
        Me.txt_AlfaH.Size = New System.Drawing.Size(42, 20)
        Me.txt_AlfaH.TabIndex = 1
        Me.txt_AlfaH.Text = "txt_AlfaH"
        '
        'lab_t22index
        '
        Me.lab_t22index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22index.Location = New System.Drawing.Point(192, 68)
        Me.lab_t22index.Name = "lab_t22index"
        Me.lab_t22index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t22index.TabIndex = 38
        Me.lab_t22index.Text = "22"
        '
        'lab_t22unit
        '
        Me.lab_t22unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22unit.Location = New System.Drawing.Point(280, 60)
        Me.lab_t22unit.Name = "lab_t22unit"
        Me.lab_t22unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t22unit.TabIndex = 37
        Me.lab_t22unit.Text = "22"
        '
        'lab_t22symbol
        '
        Me.lab_t22symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22symbol.Location = New System.Drawing.Point(172, 60)
        Me.lab_t22symbol.Name = "lab_t22symbol"
        Me.lab_t22symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t22symbol.TabIndex = 36
        Me.lab_t22symbol.Text = "22"
        Me.lab_t22symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t22head
        '
        Me.lab_t22head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22head.Location = New System.Drawing.Point(8, 60)
        Me.lab_t22head.Name = "lab_t22head"
        Me.lab_t22head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t22head.TabIndex = 35
        Me.lab_t22head.Text = "lab_t22head"
        '
        'txt_AlfaV
        '
        Me.txt_AlfaV.DefaultValue = Nothing
        Me.txt_AlfaV.DiplayText = Nothing
        Me.txt_AlfaV.ErrorNr = 0
        Me.txt_AlfaV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AlfaV.Format = Nothing
        Me.txt_AlfaV.GrpIndex = 0
        Me.txt_AlfaV.InputTyp = 0
        Me.txt_AlfaV.Linked = Nothing
        Me.txt_AlfaV.Location = New System.Drawing.Point(220, 24)
        Me.txt_AlfaV.MaxDef = 0
        Me.txt_AlfaV.MaxDefInclude = False
        Me.txt_AlfaV.MinDef = 0
        Me.txt_AlfaV.MinDefInclude = False
        Me.txt_AlfaV.MustInput = False
        Me.txt_AlfaV.Name = "txt_AlfaV"
        Me.txt_AlfaV.Size = New System.Drawing.Size(42, 20)
        Me.txt_AlfaV.TabIndex = 0
        Me.txt_AlfaV.Text = "txt_AlfaV"
        '
        'lab_t21index
        '
        Me.lab_t21index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21index.Location = New System.Drawing.Point(192, 36)
        Me.lab_t21index.Name = "lab_t21index"
        Me.lab_t21index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t21index.TabIndex = 33
        Me.lab_t21index.Text = "21"
        '
        'lab_t21unit
        '
        Me.lab_t21unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21unit.Location = New System.Drawing.Point(280, 28)
        Me.lab_t21unit.Name = "lab_t21unit"
        Me.lab_t21unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t21unit.TabIndex = 32
        Me.lab_t21unit.Text = "21"
        '
        'lab_t21symbol
        '
        Me.lab_t21symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21symbol.Location = New System.Drawing.Point(172, 28)
        Me.lab_t21symbol.Name = "lab_t21symbol"
        Me.lab_t21symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t21symbol.TabIndex = 31
        Me.lab_t21symbol.Text = "21"
        Me.lab_t21symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t21head
        '
        Me.lab_t21head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21head.Location = New System.Drawing.Point(8, 28)
        Me.lab_t21head.Name = "lab_t21head"
        Me.lab_t21head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t21head.TabIndex = 30
        Me.lab_t21head.Text = "lab_t21head"
        '
        'btn_P02
        '
        Me.btn_P02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P02.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P02.Location = New System.Drawing.Point(0, 0)
        Me.btn_P02.Name = "btn_P02"
        Me.btn_P02.Size = New System.Drawing.Size(655, 20)
        Me.btn_P02.TabIndex = 0
        Me.btn_P02.Text = "          btn_P02"
        Me.btn_P02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P03
        '
        Me.P03.Controls.Add(Me.btn_P03)
        Me.P03.Controls.Add(Me.grp_Belastung)
        Me.P03.Controls.Add(Me.grp_LED)
        Me.P03.Controls.Add(Me.grp_NKL)
        Me.P03.Location = New System.Drawing.Point(144, 112)
        Me.P03.Name = "P03"
        Me.P03.Size = New System.Drawing.Size(655, 290)
        Me.P03.TabIndex = 3
        '
        'btn_P03
        '
        Me.btn_P03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P03.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P03.Location = New System.Drawing.Point(0, 0)
        Me.btn_P03.Name = "btn_P03"
        Me.btn_P03.Size = New System.Drawing.Size(655, 20)
        Me.btn_P03.TabIndex = 0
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
        Me.grp_Belastung.Size = New System.Drawing.Size(310, 66)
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
        Me.txt_V_d.MaxDef = 0
        Me.txt_V_d.MaxDefInclude = False
        Me.txt_V_d.MinDef = 0
        Me.txt_V_d.MinDefInclude = False
        Me.txt_V_d.MustInput = False
        Me.txt_V_d.Name = "txt_V_d"
        Me.txt_V_d.Size = New System.Drawing.Size(42, 20)
        Me.txt_V_d.TabIndex = 0
        Me.txt_V_d.Text = "txt_V_d"
        '
        'lab_t31index
        '
        Me.lab_t31index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31index.Location = New System.Drawing.Point(192, 40)
        Me.lab_t31index.Name = "lab_t31index"
        Me.lab_t31index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t31index.TabIndex = 17
        Me.lab_t31index.Text = "31"
        '
        'lab_t31unit
        '
        Me.lab_t31unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31unit.Location = New System.Drawing.Point(280, 32)
        Me.lab_t31unit.Name = "lab_t31unit"
        Me.lab_t31unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t31unit.TabIndex = 16
        Me.lab_t31unit.Text = "31"
        '
        'lab_t31symbol
        '
        Me.lab_t31symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31symbol.Location = New System.Drawing.Point(170, 32)
        Me.lab_t31symbol.Name = "lab_t31symbol"
        Me.lab_t31symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t31symbol.TabIndex = 15
        Me.lab_t31symbol.Text = "31"
        Me.lab_t31symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.grp_LED.Location = New System.Drawing.Point(335, 30)
        Me.grp_LED.Name = "grp_LED"
        Me.grp_LED.Size = New System.Drawing.Size(310, 152)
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
        Me.txt_LED.MaxDef = 0
        Me.txt_LED.MaxDefInclude = False
        Me.txt_LED.MinDef = 0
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
        Me.grp_NKL.Size = New System.Drawing.Size(310, 152)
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
        Me.txt_NKL.MaxDef = 0
        Me.txt_NKL.MaxDefInclude = False
        Me.txt_NKL.MinDef = 0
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
        Me.P04.Location = New System.Drawing.Point(224, 160)
        Me.P04.Name = "P04"
        Me.P04.Size = New System.Drawing.Size(655, 290)
        Me.P04.TabIndex = 4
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
        Me.txt_lSr.MaxDef = 0
        Me.txt_lSr.MaxDefInclude = False
        Me.txt_lSr.MinDef = 0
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
        Me.txt_dSr.MaxDef = 0
        Me.txt_dSr.MaxDefInclude = False
        Me.txt_dSr.MinDef = 0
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
        Me.txt_Kopfform.MaxDef = 0
        Me.txt_Kopfform.MaxDefInclude = False
        Me.txt_Kopfform.MinDef = 0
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
        Me.txt_SrTyp.MaxDef = 0
        Me.txt_SrTyp.MaxDefInclude = False
        Me.txt_SrTyp.MinDef = 0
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
        Me.Tree_VM.TabIndex = 1
        '
        'btn_P04
        '
        Me.btn_P04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P04.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P04.Location = New System.Drawing.Point(0, 0)
        Me.btn_P04.Name = "btn_P04"
        Me.btn_P04.Size = New System.Drawing.Size(655, 20)
        Me.btn_P04.TabIndex = 0
        Me.btn_P04.Text = "          btn_P04"
        Me.btn_P04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P05
        '
        Me.P05.Controls.Add(Me.PicErgebnis)
        Me.P05.Controls.Add(Me.btn_P05)
        Me.P05.Location = New System.Drawing.Point(320, 232)
        Me.P05.Name = "P05"
        Me.P05.Size = New System.Drawing.Size(655, 290)
        Me.P05.TabIndex = 5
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
        Me.btn_P05.TabIndex = 0
        Me.btn_P05.Text = "          btn_P05"
        Me.btn_P05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicSystemImage
        '
        Me.PicSystemImage.BackColor = System.Drawing.SystemColors.Control
        Me.PicSystemImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSystemImage.Location = New System.Drawing.Point(888, 544)
        Me.PicSystemImage.Name = "PicSystemImage"
        Me.PicSystemImage.Size = New System.Drawing.Size(655, 304)
        Me.PicSystemImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSystemImage.TabIndex = 30
        Me.PicSystemImage.TabStop = False
        '
        'lab_t01head
        '
        Me.lab_t01head.Location = New System.Drawing.Point(1064, 8)
        Me.lab_t01head.Name = "lab_t01head"
        Me.lab_t01head.Size = New System.Drawing.Size(120, 16)
        Me.lab_t01head.TabIndex = 31
        Me.lab_t01head.Text = "lab_t01head"
        '
        'frm_Modul06_SOLLAVO
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1192, 750)
        Me.ControlBox = False
        Me.Controls.Add(Me.lab_t01head)
        Me.Controls.Add(Me.PicSystemImage)
        Me.Controls.Add(Me.P05)
        Me.Controls.Add(Me.P04)
        Me.Controls.Add(Me.P03)
        Me.Controls.Add(Me.P02)
        Me.Controls.Add(Me.P01)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_Modul06_SOLLAVO"
        Me.P01.ResumeLayout(False)
        Me.grp12.ResumeLayout(False)
        Me.grp11.ResumeLayout(False)
        Me.P02.ResumeLayout(False)
        Me.grp24.ResumeLayout(False)
        Me.grp23.ResumeLayout(False)
        Me.grp22.ResumeLayout(False)
        Me.grp21.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.P03.ResumeLayout(False)
        Me.grp_Belastung.ResumeLayout(False)
        Me.grp_LED.ResumeLayout(False)
        Me.grp_NKL.ResumeLayout(False)
        Me.P04.ResumeLayout(False)
        Me.P05.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

Partial Class frm_Modul10
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PicSystemImage = New System.Windows.Forms.PictureBox
        Me.MainPanelM10 = New System.Windows.Forms.Panel
        Me.btn_P06 = New System.Windows.Forms.RadioButton
        Me.btn_P05 = New System.Windows.Forms.RadioButton
        Me.btn_P04 = New System.Windows.Forms.RadioButton
        Me.btn_P02 = New System.Windows.Forms.RadioButton
        Me.btn_P03 = New System.Windows.Forms.RadioButton
        Me.btn_P01 = New System.Windows.Forms.RadioButton
        Me.P05 = New System.Windows.Forms.Panel
        Me.PicErgebnis = New System.Windows.Forms.PictureBox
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
        Me.P03 = New System.Windows.Forms.Panel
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
        Me.grp_Belastung = New System.Windows.Forms.GroupBox
        Me.txt_V_d = New MyControls.MyTextBox
        Me.lab_t31index = New System.Windows.Forms.Label
        Me.lab_t31unit = New System.Windows.Forms.Label
        Me.lab_t31symbol = New System.Windows.Forms.Label
        Me.lab_t31head = New System.Windows.Forms.Label
        Me.P02 = New System.Windows.Forms.Panel
        Me.grp_VMGrp = New System.Windows.Forms.GroupBox
        Me.txt_VMGrp = New MyControls.MyTextBox
        Me.lab_t27index = New System.Windows.Forms.Label
        Me.lab_t27unit = New System.Windows.Forms.Label
        Me.lab_t27symbol = New System.Windows.Forms.Label
        Me.lab_t27head = New System.Windows.Forms.Label
        Me.grp_AnschlussTyp = New System.Windows.Forms.GroupBox
        Me.dd_VM = New System.Windows.Forms.ComboBox
        Me.txt_tVM = New MyControls.MyTextBox
        Me.lab_t26index = New System.Windows.Forms.Label
        Me.lab_t26unit = New System.Windows.Forms.Label
        Me.lab_t26symbol = New System.Windows.Forms.Label
        Me.lab_t26head = New System.Windows.Forms.Label
        Me.txt_dVM = New MyControls.MyTextBox
        Me.lab_t25index = New System.Windows.Forms.Label
        Me.lab_t25unit = New System.Windows.Forms.Label
        Me.lab_t25symbol = New System.Windows.Forms.Label
        Me.lab_t25head = New System.Windows.Forms.Label
        Me.txt_AnschlussTyp = New MyControls.MyTextBox
        Me.grp_AnzahlBauteil = New System.Windows.Forms.GroupBox
        Me.txt_AnzahlBauteil = New MyControls.MyTextBox
        Me.opt_2s = New System.Windows.Forms.RadioButton
        Me.opt_1s = New System.Windows.Forms.RadioButton
        Me.grp_VMBild = New System.Windows.Forms.GroupBox
        Me.txt_a1 = New MyControls.MyTextBox
        Me.txt_ar = New MyControls.MyTextBox
        Me.txt_h1 = New MyControls.MyTextBox
        Me.txt_n = New MyControls.MyTextBox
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
        Me.P01 = New System.Windows.Forms.Panel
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
        CType(Me.PicSystemImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanelM10.SuspendLayout()
        Me.P05.SuspendLayout()
        CType(Me.PicErgebnis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P04.SuspendLayout()
        Me.P03.SuspendLayout()
        Me.grp_LED.SuspendLayout()
        Me.grp_NKL.SuspendLayout()
        Me.grp_Belastung.SuspendLayout()
        Me.P02.SuspendLayout()
        Me.grp_VMGrp.SuspendLayout()
        Me.grp_AnschlussTyp.SuspendLayout()
        Me.grp_AnzahlBauteil.SuspendLayout()
        Me.grp_VMBild.SuspendLayout()
        Me.P01.SuspendLayout()
        Me.grp_Traeger.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicSystemImage
        '
        Me.PicSystemImage.BackColor = System.Drawing.SystemColors.Control
        Me.PicSystemImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSystemImage.Location = New System.Drawing.Point(1010, 190)
        Me.PicSystemImage.Name = "PicSystemImage"
        Me.PicSystemImage.Size = New System.Drawing.Size(655, 304)
        Me.PicSystemImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSystemImage.TabIndex = 27
        Me.PicSystemImage.TabStop = False
        '
        'MainPanelM10
        '
        Me.MainPanelM10.Controls.Add(Me.btn_P06)
        Me.MainPanelM10.Controls.Add(Me.btn_P05)
        Me.MainPanelM10.Controls.Add(Me.btn_P04)
        Me.MainPanelM10.Controls.Add(Me.btn_P02)
        Me.MainPanelM10.Controls.Add(Me.btn_P03)
        Me.MainPanelM10.Controls.Add(Me.btn_P01)
        Me.MainPanelM10.Controls.Add(Me.P05)
        Me.MainPanelM10.Controls.Add(Me.P04)
        Me.MainPanelM10.Controls.Add(Me.P03)
        Me.MainPanelM10.Controls.Add(Me.P02)
        Me.MainPanelM10.Controls.Add(Me.P01)
        Me.MainPanelM10.Location = New System.Drawing.Point(5, 5)
        Me.MainPanelM10.Name = "MainPanelM10"
        Me.MainPanelM10.Size = New System.Drawing.Size(995, 865)
        Me.MainPanelM10.TabIndex = 28
        '
        'btn_P06
        '
        Me.btn_P06.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P06.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P06.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P06.Location = New System.Drawing.Point(860, 230)
        Me.btn_P06.Name = "btn_P06"
        Me.btn_P06.Size = New System.Drawing.Size(130, 45)
        Me.btn_P06.TabIndex = 61
        Me.btn_P06.Tag = "2"
        Me.btn_P06.Text = "btn_P06"
        Me.btn_P06.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_P06.UseVisualStyleBackColor = False
        '
        'btn_P05
        '
        Me.btn_P05.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P05.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P05.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P05.Location = New System.Drawing.Point(860, 185)
        Me.btn_P05.Name = "btn_P05"
        Me.btn_P05.Size = New System.Drawing.Size(130, 45)
        Me.btn_P05.TabIndex = 8
        Me.btn_P05.Tag = "2"
        Me.btn_P05.Text = "btn_P05"
        Me.btn_P05.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_P05.UseVisualStyleBackColor = False
        '
        'btn_P04
        '
        Me.btn_P04.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P04.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P04.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P04.Location = New System.Drawing.Point(860, 140)
        Me.btn_P04.Name = "btn_P04"
        Me.btn_P04.Size = New System.Drawing.Size(130, 45)
        Me.btn_P04.TabIndex = 6
        Me.btn_P04.Tag = "2"
        Me.btn_P04.Text = "btn_P04"
        Me.btn_P04.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_P04.UseVisualStyleBackColor = False
        '
        'btn_P02
        '
        Me.btn_P02.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P02.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P02.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P02.Location = New System.Drawing.Point(860, 50)
        Me.btn_P02.Name = "btn_P02"
        Me.btn_P02.Size = New System.Drawing.Size(130, 45)
        Me.btn_P02.TabIndex = 2
        Me.btn_P02.Tag = "2"
        Me.btn_P02.Text = "btn_P02"
        Me.btn_P02.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_P02.UseVisualStyleBackColor = False
        '
        'btn_P03
        '
        Me.btn_P03.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P03.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P03.Checked = True
        Me.btn_P03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P03.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P03.Location = New System.Drawing.Point(860, 95)
        Me.btn_P03.Name = "btn_P03"
        Me.btn_P03.Size = New System.Drawing.Size(130, 45)
        Me.btn_P03.TabIndex = 4
        Me.btn_P03.TabStop = True
        Me.btn_P03.Tag = "2"
        Me.btn_P03.Text = "btn_P03"
        Me.btn_P03.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_P03.UseVisualStyleBackColor = False
        '
        'btn_P01
        '
        Me.btn_P01.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P01.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P01.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P01.Location = New System.Drawing.Point(860, 5)
        Me.btn_P01.Name = "btn_P01"
        Me.btn_P01.Size = New System.Drawing.Size(130, 45)
        Me.btn_P01.TabIndex = 0
        Me.btn_P01.Tag = "2"
        Me.btn_P01.Text = "btn_P01"
        Me.btn_P01.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_P01.UseVisualStyleBackColor = False
        '
        'P05
        '
        Me.P05.Controls.Add(Me.PicErgebnis)
        Me.P05.Location = New System.Drawing.Point(250, 130)
        Me.P05.Name = "P05"
        Me.P05.Size = New System.Drawing.Size(640, 270)
        Me.P05.TabIndex = 9
        '
        'PicErgebnis
        '
        Me.PicErgebnis.Location = New System.Drawing.Point(15, 5)
        Me.PicErgebnis.Name = "PicErgebnis"
        Me.PicErgebnis.Size = New System.Drawing.Size(620, 260)
        Me.PicErgebnis.TabIndex = 23
        Me.PicErgebnis.TabStop = False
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
        Me.P04.Location = New System.Drawing.Point(180, 80)
        Me.P04.Name = "P04"
        Me.P04.Size = New System.Drawing.Size(640, 270)
        Me.P04.TabIndex = 7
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
        Me.txt_lSr.Location = New System.Drawing.Point(385, 195)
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
        Me.txt_dSr.Location = New System.Drawing.Point(385, 140)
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
        Me.txt_Kopfform.Location = New System.Drawing.Point(385, 85)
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
        Me.txt_SrTyp.Location = New System.Drawing.Point(385, 30)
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
        Me.lab_t44head.Location = New System.Drawing.Point(385, 175)
        Me.lab_t44head.Name = "lab_t44head"
        Me.lab_t44head.Size = New System.Drawing.Size(240, 15)
        Me.lab_t44head.TabIndex = 28
        Me.lab_t44head.Text = "lab_t44head"
        '
        'lab_t43head
        '
        Me.lab_t43head.Location = New System.Drawing.Point(385, 120)
        Me.lab_t43head.Name = "lab_t43head"
        Me.lab_t43head.Size = New System.Drawing.Size(240, 15)
        Me.lab_t43head.TabIndex = 27
        Me.lab_t43head.Text = "lab_t43head"
        '
        'lab_t42head
        '
        Me.lab_t42head.Location = New System.Drawing.Point(385, 65)
        Me.lab_t42head.Name = "lab_t42head"
        Me.lab_t42head.Size = New System.Drawing.Size(240, 15)
        Me.lab_t42head.TabIndex = 25
        Me.lab_t42head.Text = "lab_t42head"
        '
        'lab_t41head
        '
        Me.lab_t41head.Location = New System.Drawing.Point(385, 10)
        Me.lab_t41head.Name = "lab_t41head"
        Me.lab_t41head.Size = New System.Drawing.Size(240, 15)
        Me.lab_t41head.TabIndex = 24
        Me.lab_t41head.Text = "lab_t41head"
        '
        'Tree_VM
        '
        Me.Tree_VM.HideSelection = False
        Me.Tree_VM.Location = New System.Drawing.Point(5, 5)
        Me.Tree_VM.Name = "Tree_VM"
        Me.Tree_VM.Size = New System.Drawing.Size(368, 260)
        Me.Tree_VM.TabIndex = 0
        '
        'P03
        '
        Me.P03.Controls.Add(Me.grp_LED)
        Me.P03.Controls.Add(Me.grp_NKL)
        Me.P03.Controls.Add(Me.grp_Belastung)
        Me.P03.Location = New System.Drawing.Point(709, 424)
        Me.P03.Name = "P03"
        Me.P03.Size = New System.Drawing.Size(640, 270)
        Me.P03.TabIndex = 5
        '
        'grp_LED
        '
        Me.grp_LED.Controls.Add(Me.txt_LED)
        Me.grp_LED.Controls.Add(Me.opt_LED5)
        Me.grp_LED.Controls.Add(Me.opt_LED4)
        Me.grp_LED.Controls.Add(Me.opt_LED3)
        Me.grp_LED.Controls.Add(Me.opt_LED2)
        Me.grp_LED.Controls.Add(Me.opt_LED1)
        Me.grp_LED.Location = New System.Drawing.Point(325, 5)
        Me.grp_LED.Name = "grp_LED"
        Me.grp_LED.Size = New System.Drawing.Size(310, 152)
        Me.grp_LED.TabIndex = 1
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
        Me.opt_LED5.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_LED5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED5.Location = New System.Drawing.Point(5, 120)
        Me.opt_LED5.Name = "opt_LED5"
        Me.opt_LED5.Size = New System.Drawing.Size(300, 25)
        Me.opt_LED5.TabIndex = 4
        Me.opt_LED5.Tag = "5"
        Me.opt_LED5.Text = "sehr kur&z"
        Me.opt_LED5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_LED4
        '
        Me.opt_LED4.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_LED4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED4.Location = New System.Drawing.Point(5, 95)
        Me.opt_LED4.Name = "opt_LED4"
        Me.opt_LED4.Size = New System.Drawing.Size(300, 25)
        Me.opt_LED4.TabIndex = 3
        Me.opt_LED4.Tag = "4"
        Me.opt_LED4.Text = "&kurz"
        Me.opt_LED4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_LED3
        '
        Me.opt_LED3.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_LED3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED3.Location = New System.Drawing.Point(5, 70)
        Me.opt_LED3.Name = "opt_LED3"
        Me.opt_LED3.Size = New System.Drawing.Size(300, 25)
        Me.opt_LED3.TabIndex = 2
        Me.opt_LED3.Tag = "3"
        Me.opt_LED3.Text = "&mittel"
        Me.opt_LED3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_LED2
        '
        Me.opt_LED2.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_LED2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED2.Location = New System.Drawing.Point(5, 45)
        Me.opt_LED2.Name = "opt_LED2"
        Me.opt_LED2.Size = New System.Drawing.Size(300, 25)
        Me.opt_LED2.TabIndex = 1
        Me.opt_LED2.Tag = "2"
        Me.opt_LED2.Text = "&lang"
        Me.opt_LED2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_LED1
        '
        Me.opt_LED1.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_LED1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_LED1.Location = New System.Drawing.Point(5, 20)
        Me.opt_LED1.Name = "opt_LED1"
        Me.opt_LED1.Size = New System.Drawing.Size(300, 25)
        Me.opt_LED1.TabIndex = 0
        Me.opt_LED1.Tag = "1"
        Me.opt_LED1.Text = "&ständig"
        Me.opt_LED1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_NKL
        '
        Me.grp_NKL.Controls.Add(Me.txt_NKL)
        Me.grp_NKL.Controls.Add(Me.opt_NKL3)
        Me.grp_NKL.Controls.Add(Me.opt_NKL2)
        Me.grp_NKL.Controls.Add(Me.opt_NKL1)
        Me.grp_NKL.Location = New System.Drawing.Point(5, 5)
        Me.grp_NKL.Name = "grp_NKL"
        Me.grp_NKL.Size = New System.Drawing.Size(310, 152)
        Me.grp_NKL.TabIndex = 0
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
        Me.opt_NKL3.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_NKL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_NKL3.Location = New System.Drawing.Point(5, 70)
        Me.opt_NKL3.Name = "opt_NKL3"
        Me.opt_NKL3.Size = New System.Drawing.Size(300, 25)
        Me.opt_NKL3.TabIndex = 2
        Me.opt_NKL3.Tag = "3"
        Me.opt_NKL3.Text = "opt_NKL3"
        Me.opt_NKL3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_NKL2
        '
        Me.opt_NKL2.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_NKL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_NKL2.Location = New System.Drawing.Point(5, 45)
        Me.opt_NKL2.Name = "opt_NKL2"
        Me.opt_NKL2.Size = New System.Drawing.Size(300, 25)
        Me.opt_NKL2.TabIndex = 1
        Me.opt_NKL2.Tag = "2"
        Me.opt_NKL2.Text = "opt_NKL2"
        Me.opt_NKL2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_NKL1
        '
        Me.opt_NKL1.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_NKL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_NKL1.Location = New System.Drawing.Point(5, 20)
        Me.opt_NKL1.Name = "opt_NKL1"
        Me.opt_NKL1.Size = New System.Drawing.Size(300, 25)
        Me.opt_NKL1.TabIndex = 0
        Me.opt_NKL1.Tag = "1"
        Me.opt_NKL1.Text = "opt_NKL1"
        Me.opt_NKL1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Belastung
        '
        Me.grp_Belastung.Controls.Add(Me.txt_V_d)
        Me.grp_Belastung.Controls.Add(Me.lab_t31index)
        Me.grp_Belastung.Controls.Add(Me.lab_t31unit)
        Me.grp_Belastung.Controls.Add(Me.lab_t31symbol)
        Me.grp_Belastung.Controls.Add(Me.lab_t31head)
        Me.grp_Belastung.Location = New System.Drawing.Point(5, 170)
        Me.grp_Belastung.Name = "grp_Belastung"
        Me.grp_Belastung.Size = New System.Drawing.Size(630, 64)
        Me.grp_Belastung.TabIndex = 2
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
        Me.txt_V_d.Location = New System.Drawing.Point(225, 28)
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
        Me.lab_t31index.Size = New System.Drawing.Size(33, 16)
        Me.lab_t31index.TabIndex = 17
        Me.lab_t31index.Text = "lab_t31index"
        '
        'lab_t31unit
        '
        Me.lab_t31unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31unit.Location = New System.Drawing.Point(290, 32)
        Me.lab_t31unit.Name = "lab_t31unit"
        Me.lab_t31unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t31unit.TabIndex = 16
        Me.lab_t31unit.Text = "lab_t31unit"
        '
        'lab_t31symbol
        '
        Me.lab_t31symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31symbol.Location = New System.Drawing.Point(175, 32)
        Me.lab_t31symbol.Name = "lab_t31symbol"
        Me.lab_t31symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t31symbol.TabIndex = 15
        Me.lab_t31symbol.Text = "lab_t31symbol"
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
        'P02
        '
        Me.P02.Controls.Add(Me.grp_VMGrp)
        Me.P02.Controls.Add(Me.grp_AnschlussTyp)
        Me.P02.Controls.Add(Me.grp_AnzahlBauteil)
        Me.P02.Controls.Add(Me.grp_VMBild)
        Me.P02.Location = New System.Drawing.Point(42, 569)
        Me.P02.Name = "P02"
        Me.P02.Size = New System.Drawing.Size(640, 270)
        Me.P02.TabIndex = 3
        '
        'grp_VMGrp
        '
        Me.grp_VMGrp.Controls.Add(Me.txt_VMGrp)
        Me.grp_VMGrp.Controls.Add(Me.lab_t27index)
        Me.grp_VMGrp.Controls.Add(Me.lab_t27unit)
        Me.grp_VMGrp.Controls.Add(Me.lab_t27symbol)
        Me.grp_VMGrp.Controls.Add(Me.lab_t27head)
        Me.grp_VMGrp.Location = New System.Drawing.Point(325, 135)
        Me.grp_VMGrp.Name = "grp_VMGrp"
        Me.grp_VMGrp.Size = New System.Drawing.Size(310, 56)
        Me.grp_VMGrp.TabIndex = 3
        Me.grp_VMGrp.TabStop = False
        Me.grp_VMGrp.Text = "grp_VMGrp"
        '
        'txt_VMGrp
        '
        Me.txt_VMGrp.DefaultValue = Nothing
        Me.txt_VMGrp.DiplayText = Nothing
        Me.txt_VMGrp.ErrorNr = 0
        Me.txt_VMGrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_VMGrp.Format = Nothing
        Me.txt_VMGrp.GrpIndex = 0
        Me.txt_VMGrp.InputTyp = 0
        Me.txt_VMGrp.Linked = Nothing
        Me.txt_VMGrp.Location = New System.Drawing.Point(220, 25)
        Me.txt_VMGrp.MaxDef = 0
        Me.txt_VMGrp.MaxDefInclude = False
        Me.txt_VMGrp.MinDef = 0
        Me.txt_VMGrp.MinDefInclude = False
        Me.txt_VMGrp.MustInput = False
        Me.txt_VMGrp.Name = "txt_VMGrp"
        Me.txt_VMGrp.Size = New System.Drawing.Size(42, 20)
        Me.txt_VMGrp.TabIndex = 0
        Me.txt_VMGrp.Text = "txt_VMGrp"
        '
        'lab_t27index
        '
        Me.lab_t27index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t27index.Location = New System.Drawing.Point(195, 30)
        Me.lab_t27index.Name = "lab_t27index"
        Me.lab_t27index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t27index.TabIndex = 44
        Me.lab_t27index.Text = "d"
        '
        'lab_t27unit
        '
        Me.lab_t27unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t27unit.Location = New System.Drawing.Point(280, 25)
        Me.lab_t27unit.Name = "lab_t27unit"
        Me.lab_t27unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t27unit.TabIndex = 43
        Me.lab_t27unit.Text = "cm"
        '
        'lab_t27symbol
        '
        Me.lab_t27symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t27symbol.Location = New System.Drawing.Point(185, 25)
        Me.lab_t27symbol.Name = "lab_t27symbol"
        Me.lab_t27symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t27symbol.TabIndex = 42
        Me.lab_t27symbol.Text = "h"
        '
        'lab_t27head
        '
        Me.lab_t27head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t27head.Location = New System.Drawing.Point(10, 25)
        Me.lab_t27head.Name = "lab_t27head"
        Me.lab_t27head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t27head.TabIndex = 41
        Me.lab_t27head.Text = "lab_t27symbol"
        '
        'grp_AnschlussTyp
        '
        Me.grp_AnschlussTyp.Controls.Add(Me.dd_VM)
        Me.grp_AnschlussTyp.Controls.Add(Me.txt_tVM)
        Me.grp_AnschlussTyp.Controls.Add(Me.lab_t26index)
        Me.grp_AnschlussTyp.Controls.Add(Me.lab_t26unit)
        Me.grp_AnschlussTyp.Controls.Add(Me.lab_t26symbol)
        Me.grp_AnschlussTyp.Controls.Add(Me.lab_t26head)
        Me.grp_AnschlussTyp.Controls.Add(Me.txt_dVM)
        Me.grp_AnschlussTyp.Controls.Add(Me.lab_t25index)
        Me.grp_AnschlussTyp.Controls.Add(Me.lab_t25unit)
        Me.grp_AnschlussTyp.Controls.Add(Me.lab_t25symbol)
        Me.grp_AnschlussTyp.Controls.Add(Me.lab_t25head)
        Me.grp_AnschlussTyp.Controls.Add(Me.txt_AnschlussTyp)
        Me.grp_AnschlussTyp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_AnschlussTyp.Location = New System.Drawing.Point(325, 5)
        Me.grp_AnschlussTyp.Name = "grp_AnschlussTyp"
        Me.grp_AnschlussTyp.Size = New System.Drawing.Size(310, 120)
        Me.grp_AnschlussTyp.TabIndex = 2
        Me.grp_AnschlussTyp.TabStop = False
        Me.grp_AnschlussTyp.Text = "grp_AnschlussTyp"
        '
        'dd_VM
        '
        Me.dd_VM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_VM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dd_VM.Location = New System.Drawing.Point(10, 25)
        Me.dd_VM.Name = "dd_VM"
        Me.dd_VM.Size = New System.Drawing.Size(290, 21)
        Me.dd_VM.TabIndex = 0
        '
        'txt_tVM
        '
        Me.txt_tVM.DefaultValue = Nothing
        Me.txt_tVM.DiplayText = Nothing
        Me.txt_tVM.ErrorNr = 0
        Me.txt_tVM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tVM.Format = Nothing
        Me.txt_tVM.GrpIndex = 0
        Me.txt_tVM.InputTyp = 0
        Me.txt_tVM.Linked = Nothing
        Me.txt_tVM.Location = New System.Drawing.Point(220, 85)
        Me.txt_tVM.MaxDef = 0
        Me.txt_tVM.MaxDefInclude = False
        Me.txt_tVM.MinDef = 0
        Me.txt_tVM.MinDefInclude = False
        Me.txt_tVM.MustInput = False
        Me.txt_tVM.Name = "txt_tVM"
        Me.txt_tVM.Size = New System.Drawing.Size(42, 20)
        Me.txt_tVM.TabIndex = 2
        Me.txt_tVM.Text = "txt_tVM"
        '
        'lab_t26index
        '
        Me.lab_t26index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t26index.Location = New System.Drawing.Point(195, 95)
        Me.lab_t26index.Name = "lab_t26index"
        Me.lab_t26index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t26index.TabIndex = 39
        Me.lab_t26index.Text = "d"
        '
        'lab_t26unit
        '
        Me.lab_t26unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t26unit.Location = New System.Drawing.Point(280, 90)
        Me.lab_t26unit.Name = "lab_t26unit"
        Me.lab_t26unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t26unit.TabIndex = 38
        Me.lab_t26unit.Text = "cm"
        '
        'lab_t26symbol
        '
        Me.lab_t26symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t26symbol.Location = New System.Drawing.Point(185, 90)
        Me.lab_t26symbol.Name = "lab_t26symbol"
        Me.lab_t26symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t26symbol.TabIndex = 37
        Me.lab_t26symbol.Text = "h"
        '
        'lab_t26head
        '
        Me.lab_t26head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t26head.Location = New System.Drawing.Point(10, 90)
        Me.lab_t26head.Name = "lab_t26head"
        Me.lab_t26head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t26head.TabIndex = 36
        Me.lab_t26head.Text = "Durchbruchhöhe :"
        '
        'txt_dVM
        '
        Me.txt_dVM.DefaultValue = Nothing
        Me.txt_dVM.DiplayText = Nothing
        Me.txt_dVM.ErrorNr = 0
        Me.txt_dVM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_dVM.Format = Nothing
        Me.txt_dVM.GrpIndex = 0
        Me.txt_dVM.InputTyp = 0
        Me.txt_dVM.Linked = Nothing
        Me.txt_dVM.Location = New System.Drawing.Point(220, 55)
        Me.txt_dVM.MaxDef = 0
        Me.txt_dVM.MaxDefInclude = False
        Me.txt_dVM.MinDef = 0
        Me.txt_dVM.MinDefInclude = False
        Me.txt_dVM.MustInput = False
        Me.txt_dVM.Name = "txt_dVM"
        Me.txt_dVM.Size = New System.Drawing.Size(42, 20)
        Me.txt_dVM.TabIndex = 1
        Me.txt_dVM.Text = "txt_dVM"
        '
        'lab_t25index
        '
        Me.lab_t25index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t25index.Location = New System.Drawing.Point(195, 65)
        Me.lab_t25index.Name = "lab_t25index"
        Me.lab_t25index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t25index.TabIndex = 34
        Me.lab_t25index.Text = "d"
        '
        'lab_t25unit
        '
        Me.lab_t25unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t25unit.Location = New System.Drawing.Point(280, 60)
        Me.lab_t25unit.Name = "lab_t25unit"
        Me.lab_t25unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t25unit.TabIndex = 33
        Me.lab_t25unit.Text = "cm"
        '
        'lab_t25symbol
        '
        Me.lab_t25symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t25symbol.Location = New System.Drawing.Point(185, 60)
        Me.lab_t25symbol.Name = "lab_t25symbol"
        Me.lab_t25symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t25symbol.TabIndex = 32
        Me.lab_t25symbol.Text = "h"
        '
        'lab_t25head
        '
        Me.lab_t25head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t25head.Location = New System.Drawing.Point(10, 60)
        Me.lab_t25head.Name = "lab_t25head"
        Me.lab_t25head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t25head.TabIndex = 31
        Me.lab_t25head.Text = "Durchbruchhöhe :"
        '
        'txt_AnschlussTyp
        '
        Me.txt_AnschlussTyp.DefaultValue = Nothing
        Me.txt_AnschlussTyp.DiplayText = Nothing
        Me.txt_AnschlussTyp.ErrorNr = 0
        Me.txt_AnschlussTyp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AnschlussTyp.Format = Nothing
        Me.txt_AnschlussTyp.GrpIndex = 0
        Me.txt_AnschlussTyp.InputTyp = 0
        Me.txt_AnschlussTyp.Linked = Nothing
        Me.txt_AnschlussTyp.Location = New System.Drawing.Point(260, 10)
        Me.txt_AnschlussTyp.MaxDef = 0
        Me.txt_AnschlussTyp.MaxDefInclude = False
        Me.txt_AnschlussTyp.MinDef = 0
        Me.txt_AnschlussTyp.MinDefInclude = False
        Me.txt_AnschlussTyp.MustInput = False
        Me.txt_AnschlussTyp.Name = "txt_AnschlussTyp"
        Me.txt_AnschlussTyp.Size = New System.Drawing.Size(42, 20)
        Me.txt_AnschlussTyp.TabIndex = 30
        Me.txt_AnschlussTyp.Tag = "dd_VM"
        Me.txt_AnschlussTyp.Text = "txt_AnzahlBauteil"
        Me.txt_AnschlussTyp.Visible = False
        '
        'grp_AnzahlBauteil
        '
        Me.grp_AnzahlBauteil.Controls.Add(Me.txt_AnzahlBauteil)
        Me.grp_AnzahlBauteil.Controls.Add(Me.opt_2s)
        Me.grp_AnzahlBauteil.Controls.Add(Me.opt_1s)
        Me.grp_AnzahlBauteil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_AnzahlBauteil.Location = New System.Drawing.Point(5, 5)
        Me.grp_AnzahlBauteil.Name = "grp_AnzahlBauteil"
        Me.grp_AnzahlBauteil.Size = New System.Drawing.Size(310, 80)
        Me.grp_AnzahlBauteil.TabIndex = 0
        Me.grp_AnzahlBauteil.TabStop = False
        Me.grp_AnzahlBauteil.Text = "grp_AnzahlBauteil"
        '
        'txt_AnzahlBauteil
        '
        Me.txt_AnzahlBauteil.DefaultValue = Nothing
        Me.txt_AnzahlBauteil.DiplayText = Nothing
        Me.txt_AnzahlBauteil.ErrorNr = 0
        Me.txt_AnzahlBauteil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AnzahlBauteil.Format = Nothing
        Me.txt_AnzahlBauteil.GrpIndex = 0
        Me.txt_AnzahlBauteil.InputTyp = 0
        Me.txt_AnzahlBauteil.Linked = Nothing
        Me.txt_AnzahlBauteil.Location = New System.Drawing.Point(260, 15)
        Me.txt_AnzahlBauteil.MaxDef = 0
        Me.txt_AnzahlBauteil.MaxDefInclude = False
        Me.txt_AnzahlBauteil.MinDef = 0
        Me.txt_AnzahlBauteil.MinDefInclude = False
        Me.txt_AnzahlBauteil.MustInput = False
        Me.txt_AnzahlBauteil.Name = "txt_AnzahlBauteil"
        Me.txt_AnzahlBauteil.Size = New System.Drawing.Size(42, 20)
        Me.txt_AnzahlBauteil.TabIndex = 30
        Me.txt_AnzahlBauteil.Tag = "RadioButton"
        Me.txt_AnzahlBauteil.Text = "txt_AnzahlBauteil"
        Me.txt_AnzahlBauteil.Visible = False
        '
        'opt_2s
        '
        Me.opt_2s.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_2s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_2s.Location = New System.Drawing.Point(5, 45)
        Me.opt_2s.Name = "opt_2s"
        Me.opt_2s.Size = New System.Drawing.Size(300, 25)
        Me.opt_2s.TabIndex = 1
        Me.opt_2s.Tag = "2"
        Me.opt_2s.Text = "opt_zweiseitig"
        Me.opt_2s.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_1s
        '
        Me.opt_1s.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_1s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_1s.Location = New System.Drawing.Point(5, 20)
        Me.opt_1s.Name = "opt_1s"
        Me.opt_1s.Size = New System.Drawing.Size(300, 25)
        Me.opt_1s.TabIndex = 0
        Me.opt_1s.Tag = "1"
        Me.opt_1s.Text = "opt_einseitig"
        Me.opt_1s.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_VMBild
        '
        Me.grp_VMBild.Controls.Add(Me.txt_a1)
        Me.grp_VMBild.Controls.Add(Me.txt_ar)
        Me.grp_VMBild.Controls.Add(Me.txt_h1)
        Me.grp_VMBild.Controls.Add(Me.txt_n)
        Me.grp_VMBild.Controls.Add(Me.lab_t24index)
        Me.grp_VMBild.Controls.Add(Me.lab_t24unit)
        Me.grp_VMBild.Controls.Add(Me.lab_t24symbol)
        Me.grp_VMBild.Controls.Add(Me.lab_t24head)
        Me.grp_VMBild.Controls.Add(Me.lab_t23index)
        Me.grp_VMBild.Controls.Add(Me.lab_t23unit)
        Me.grp_VMBild.Controls.Add(Me.lab_t23symbol)
        Me.grp_VMBild.Controls.Add(Me.lab_t23head)
        Me.grp_VMBild.Controls.Add(Me.lab_t22index)
        Me.grp_VMBild.Controls.Add(Me.lab_t22unit)
        Me.grp_VMBild.Controls.Add(Me.lab_t22symbol)
        Me.grp_VMBild.Controls.Add(Me.lab_t22head)
        Me.grp_VMBild.Controls.Add(Me.lab_t21index)
        Me.grp_VMBild.Controls.Add(Me.lab_t21unit)
        Me.grp_VMBild.Controls.Add(Me.lab_t21symbol)
        Me.grp_VMBild.Controls.Add(Me.lab_t21head)
        Me.grp_VMBild.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grp_VMBild.Location = New System.Drawing.Point(5, 95)
        Me.grp_VMBild.Name = "grp_VMBild"
        Me.grp_VMBild.Size = New System.Drawing.Size(310, 172)
        Me.grp_VMBild.TabIndex = 1
        Me.grp_VMBild.TabStop = False
        Me.grp_VMBild.Text = "grp_VMBild"
        '
        'txt_a1
        '
        Me.txt_a1.DefaultValue = Nothing
        Me.txt_a1.DiplayText = Nothing
        Me.txt_a1.ErrorNr = 0
        Me.txt_a1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_a1.Format = Nothing
        Me.txt_a1.GrpIndex = 0
        Me.txt_a1.InputTyp = 0
        Me.txt_a1.Linked = Nothing
        Me.txt_a1.Location = New System.Drawing.Point(220, 133)
        Me.txt_a1.MaxDef = 0
        Me.txt_a1.MaxDefInclude = False
        Me.txt_a1.MinDef = 0
        Me.txt_a1.MinDefInclude = False
        Me.txt_a1.MustInput = False
        Me.txt_a1.Name = "txt_a1"
        Me.txt_a1.Size = New System.Drawing.Size(42, 20)
        Me.txt_a1.TabIndex = 3
        Me.txt_a1.Text = "txt_a1"
        '
        'txt_ar
        '
        Me.txt_ar.DefaultValue = Nothing
        Me.txt_ar.DiplayText = Nothing
        Me.txt_ar.ErrorNr = 0
        Me.txt_ar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ar.Format = Nothing
        Me.txt_ar.GrpIndex = 0
        Me.txt_ar.InputTyp = 0
        Me.txt_ar.Linked = Nothing
        Me.txt_ar.Location = New System.Drawing.Point(220, 97)
        Me.txt_ar.MaxDef = 0
        Me.txt_ar.MaxDefInclude = False
        Me.txt_ar.MinDef = 0
        Me.txt_ar.MinDefInclude = False
        Me.txt_ar.MustInput = False
        Me.txt_ar.Name = "txt_ar"
        Me.txt_ar.Size = New System.Drawing.Size(42, 20)
        Me.txt_ar.TabIndex = 2
        Me.txt_ar.Text = "txt_ar"
        '
        'txt_h1
        '
        Me.txt_h1.DefaultValue = Nothing
        Me.txt_h1.DiplayText = Nothing
        Me.txt_h1.ErrorNr = 0
        Me.txt_h1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_h1.Format = Nothing
        Me.txt_h1.GrpIndex = 0
        Me.txt_h1.InputTyp = 0
        Me.txt_h1.Linked = Nothing
        Me.txt_h1.Location = New System.Drawing.Point(220, 61)
        Me.txt_h1.MaxDef = 0
        Me.txt_h1.MaxDefInclude = False
        Me.txt_h1.MinDef = 0
        Me.txt_h1.MinDefInclude = False
        Me.txt_h1.MustInput = False
        Me.txt_h1.Name = "txt_h1"
        Me.txt_h1.Size = New System.Drawing.Size(42, 20)
        Me.txt_h1.TabIndex = 1
        Me.txt_h1.Text = "txt_h1"
        '
        'txt_n
        '
        Me.txt_n.DefaultValue = Nothing
        Me.txt_n.DiplayText = Nothing
        Me.txt_n.ErrorNr = 0
        Me.txt_n.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_n.Format = Nothing
        Me.txt_n.GrpIndex = 0
        Me.txt_n.InputTyp = 0
        Me.txt_n.Linked = Nothing
        Me.txt_n.Location = New System.Drawing.Point(220, 25)
        Me.txt_n.MaxDef = 0
        Me.txt_n.MaxDefInclude = False
        Me.txt_n.MinDef = 0
        Me.txt_n.MinDefInclude = False
        Me.txt_n.MustInput = False
        Me.txt_n.Name = "txt_n"
        Me.txt_n.Size = New System.Drawing.Size(42, 20)
        Me.txt_n.TabIndex = 0
        Me.txt_n.Text = "txt_n"
        '
        'lab_t24index
        '
        Me.lab_t24index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24index.Location = New System.Drawing.Point(195, 143)
        Me.lab_t24index.Name = "lab_t24index"
        Me.lab_t24index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t24index.TabIndex = 28
        Me.lab_t24index.Text = "ru"
        '
        'lab_t24unit
        '
        Me.lab_t24unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24unit.Location = New System.Drawing.Point(280, 138)
        Me.lab_t24unit.Name = "lab_t24unit"
        Me.lab_t24unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t24unit.TabIndex = 27
        Me.lab_t24unit.Text = "cm"
        '
        'lab_t24symbol
        '
        Me.lab_t24symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24symbol.Location = New System.Drawing.Point(185, 138)
        Me.lab_t24symbol.Name = "lab_t24symbol"
        Me.lab_t24symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t24symbol.TabIndex = 25
        Me.lab_t24symbol.Text = "h"
        '
        'lab_t24head
        '
        Me.lab_t24head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24head.Location = New System.Drawing.Point(10, 132)
        Me.lab_t24head.Name = "lab_t24head"
        Me.lab_t24head.Size = New System.Drawing.Size(175, 32)
        Me.lab_t24head.TabIndex = 24
        Me.lab_t24head.Text = "Resthöhe unten"
        Me.lab_t24head.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lab_t23unit.Location = New System.Drawing.Point(280, 102)
        Me.lab_t23unit.Name = "lab_t23unit"
        Me.lab_t23unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t23unit.TabIndex = 22
        Me.lab_t23unit.Text = "cm"
        '
        'lab_t23symbol
        '
        Me.lab_t23symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23symbol.Location = New System.Drawing.Point(185, 102)
        Me.lab_t23symbol.Name = "lab_t23symbol"
        Me.lab_t23symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t23symbol.TabIndex = 20
        Me.lab_t23symbol.Text = "h"
        '
        'lab_t23head
        '
        Me.lab_t23head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23head.Location = New System.Drawing.Point(10, 96)
        Me.lab_t23head.Name = "lab_t23head"
        Me.lab_t23head.Size = New System.Drawing.Size(175, 32)
        Me.lab_t23head.TabIndex = 19
        Me.lab_t23head.Text = "Resthöhe oben"
        Me.lab_t23head.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_t22index
        '
        Me.lab_t22index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22index.Location = New System.Drawing.Point(195, 73)
        Me.lab_t22index.Name = "lab_t22index"
        Me.lab_t22index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t22index.TabIndex = 18
        '
        'lab_t22unit
        '
        Me.lab_t22unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22unit.Location = New System.Drawing.Point(280, 66)
        Me.lab_t22unit.Name = "lab_t22unit"
        Me.lab_t22unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t22unit.TabIndex = 17
        Me.lab_t22unit.Text = "cm"
        '
        'lab_t22symbol
        '
        Me.lab_t22symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22symbol.Location = New System.Drawing.Point(185, 66)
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
        Me.lab_t22head.Size = New System.Drawing.Size(175, 32)
        Me.lab_t22head.TabIndex = 14
        Me.lab_t22head.Text = "Durchbruchlänge"
        Me.lab_t22head.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lab_t21head.Location = New System.Drawing.Point(10, 24)
        Me.lab_t21head.Name = "lab_t21head"
        Me.lab_t21head.Size = New System.Drawing.Size(175, 32)
        Me.lab_t21head.TabIndex = 9
        Me.lab_t21head.Text = "Durchbruchhöhe :"
        Me.lab_t21head.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P01
        '
        Me.P01.Controls.Add(Me.grp_Traeger)
        Me.P01.Location = New System.Drawing.Point(5, 5)
        Me.P01.Name = "P01"
        Me.P01.Size = New System.Drawing.Size(640, 270)
        Me.P01.TabIndex = 1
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
        Me.grp_Traeger.Location = New System.Drawing.Point(5, 5)
        Me.grp_Traeger.Name = "grp_Traeger"
        Me.grp_Traeger.Size = New System.Drawing.Size(310, 255)
        Me.grp_Traeger.TabIndex = 0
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
        Me.txt_FKL.MaxDef = 0
        Me.txt_FKL.MaxDefInclude = False
        Me.txt_FKL.MinDef = 0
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
        Me.txt_Mat.MaxDef = 0
        Me.txt_Mat.MaxDefInclude = False
        Me.txt_Mat.MinDef = 0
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
        Me.txt_h.MaxDef = 0
        Me.txt_h.MaxDefInclude = False
        Me.txt_h.MinDef = 0
        Me.txt_h.MinDefInclude = False
        Me.txt_h.MustInput = False
        Me.txt_h.Name = "txt_h"
        Me.txt_h.Size = New System.Drawing.Size(42, 20)
        Me.txt_h.TabIndex = 3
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
        Me.txt_b.MaxDef = 0
        Me.txt_b.MaxDefInclude = False
        Me.txt_b.MinDef = 0
        Me.txt_b.MinDefInclude = False
        Me.txt_b.MustInput = False
        Me.txt_b.Name = "txt_b"
        Me.txt_b.Size = New System.Drawing.Size(42, 20)
        Me.txt_b.TabIndex = 2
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
        Me.dd_FKLTraeger.TabIndex = 1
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
        'frm_Modul10
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1212, 870)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainPanelM10)
        Me.Controls.Add(Me.PicSystemImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_Modul10"
        CType(Me.PicSystemImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanelM10.ResumeLayout(False)
        Me.P05.ResumeLayout(False)
        CType(Me.PicErgebnis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P04.ResumeLayout(False)
        Me.P04.PerformLayout()
        Me.P03.ResumeLayout(False)
        Me.grp_LED.ResumeLayout(False)
        Me.grp_LED.PerformLayout()
        Me.grp_NKL.ResumeLayout(False)
        Me.grp_NKL.PerformLayout()
        Me.grp_Belastung.ResumeLayout(False)
        Me.grp_Belastung.PerformLayout()
        Me.P02.ResumeLayout(False)
        Me.grp_VMGrp.ResumeLayout(False)
        Me.grp_VMGrp.PerformLayout()
        Me.grp_AnschlussTyp.ResumeLayout(False)
        Me.grp_AnschlussTyp.PerformLayout()
        Me.grp_AnzahlBauteil.ResumeLayout(False)
        Me.grp_AnzahlBauteil.PerformLayout()
        Me.grp_VMBild.ResumeLayout(False)
        Me.grp_VMBild.PerformLayout()
        Me.P01.ResumeLayout(False)
        Me.grp_Traeger.ResumeLayout(False)
        Me.grp_Traeger.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

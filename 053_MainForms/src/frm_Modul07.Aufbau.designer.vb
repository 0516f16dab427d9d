Partial Class frm_Modul07
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist erforderlich für den Windows Form-Designer
    'Sie kann mit dem Windows Form-Designer modifiziert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainPanelM07 = New System.Windows.Forms.Panel
        Me.btn_P06 = New System.Windows.Forms.RadioButton
        Me.btn_P05 = New System.Windows.Forms.RadioButton
        Me.btn_P04 = New System.Windows.Forms.RadioButton
        Me.btn_P02 = New System.Windows.Forms.RadioButton
        Me.btn_P03 = New System.Windows.Forms.RadioButton
        Me.btn_P01 = New System.Windows.Forms.RadioButton
        Me.P06 = New System.Windows.Forms.Panel
        Me.PicErgebnis = New System.Windows.Forms.PictureBox
        Me.P05 = New System.Windows.Forms.Panel
        Me.txt_lSr = New MyControls.MyTextBox
        Me.txt_dSr = New MyControls.MyTextBox
        Me.txt_Kopfform = New MyControls.MyTextBox
        Me.txt_SrTyp = New MyControls.MyTextBox
        Me.lab_t54head = New System.Windows.Forms.Label
        Me.lab_t53head = New System.Windows.Forms.Label
        Me.lab_t52head = New System.Windows.Forms.Label
        Me.lab_t51head = New System.Windows.Forms.Label
        Me.Tree_VM = New System.Windows.Forms.TreeView
        Me.P04 = New System.Windows.Forms.Panel
        Me.grp_Belastung = New System.Windows.Forms.GroupBox
        Me.txt_N_d = New MyControls.MyTextBox
        Me.lab_t43index = New System.Windows.Forms.Label
        Me.lab_t43unit = New System.Windows.Forms.Label
        Me.lab_t43symbol = New System.Windows.Forms.Label
        Me.lab_t43head = New System.Windows.Forms.Label
        Me.txt_ALFA_XY = New MyControls.MyTextBox
        Me.lab_t42index = New System.Windows.Forms.Label
        Me.lab_t42unit = New System.Windows.Forms.Label
        Me.lab_t42symbol = New System.Windows.Forms.Label
        Me.lab_t42head = New System.Windows.Forms.Label
        Me.txt_V_d = New MyControls.MyTextBox
        Me.lab_t41index = New System.Windows.Forms.Label
        Me.lab_t41unit = New System.Windows.Forms.Label
        Me.lab_t41symbol = New System.Windows.Forms.Label
        Me.lab_t41head = New System.Windows.Forms.Label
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
        Me.P03 = New System.Windows.Forms.Panel
        Me.grp31 = New System.Windows.Forms.GroupBox
        Me.txt_BetaSr = New MyControls.MyTextBox
        Me.lab_t32index = New System.Windows.Forms.Label
        Me.lab_t32unit = New System.Windows.Forms.Label
        Me.lab_t32symbol = New System.Windows.Forms.Label
        Me.lab_t32head = New System.Windows.Forms.Label
        Me.txt_sVM = New MyControls.MyTextBox
        Me.lab_t31index = New System.Windows.Forms.Label
        Me.lab_t31unit = New System.Windows.Forms.Label
        Me.lab_t31symbol = New System.Windows.Forms.Label
        Me.lab_t31head = New System.Windows.Forms.Label
        Me.txt_SrVar = New MyControls.MyTextBox
        Me.opt31B = New System.Windows.Forms.RadioButton
        Me.opt31A = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.P02 = New System.Windows.Forms.Panel
        Me.grp24 = New System.Windows.Forms.GroupBox
        Me.txt_ALFA1 = New MyControls.MyTextBox
        Me.lab_t24index = New System.Windows.Forms.Label
        Me.lab_t24unit = New System.Windows.Forms.Label
        Me.lab_t24symbol = New System.Windows.Forms.Label
        Me.lab_t24head = New System.Windows.Forms.Label
        Me.grp23 = New System.Windows.Forms.GroupBox
        Me.lab_t28head = New System.Windows.Forms.Label
        Me.lab_t27head = New System.Windows.Forms.Label
        Me.opt22 = New System.Windows.Forms.RadioButton
        Me.opt21 = New System.Windows.Forms.RadioButton
        Me.txt_tSt = New MyControls.MyTextBox
        Me.lab_t23index = New System.Windows.Forms.Label
        Me.lab_t23unit = New System.Windows.Forms.Label
        Me.lab_t23symbol = New System.Windows.Forms.Label
        Me.lab_t23head = New System.Windows.Forms.Label
        Me.txt_Stahlguete = New MyControls.MyTextBox
        Me.grp22 = New System.Windows.Forms.GroupBox
        Me.lab_t26head = New System.Windows.Forms.Label
        Me.lab_t25head = New System.Windows.Forms.Label
        Me.txt_t2 = New MyControls.MyTextBox
        Me.lab_t22index = New System.Windows.Forms.Label
        Me.lab_t22unit = New System.Windows.Forms.Label
        Me.lab_t22symbol = New System.Windows.Forms.Label
        Me.lab_t22head = New System.Windows.Forms.Label
        Me.txt_FKLBauteil2 = New MyControls.MyTextBox
        Me.txt_MatBauteil2 = New MyControls.MyTextBox
        Me.lab_FKLBauteil2 = New System.Windows.Forms.Label
        Me.dd_FKLBauteil2 = New System.Windows.Forms.ComboBox
        Me.lab_MatBauteil2 = New System.Windows.Forms.Label
        Me.dd_MatBauteil2 = New System.Windows.Forms.ComboBox
        Me.grp21 = New System.Windows.Forms.GroupBox
        Me.lab_t210head = New System.Windows.Forms.Label
        Me.lab_t29head = New System.Windows.Forms.Label
        Me.txt_t1 = New MyControls.MyTextBox
        Me.lab_t21index = New System.Windows.Forms.Label
        Me.lab_t21unit = New System.Windows.Forms.Label
        Me.lab_t21symbol = New System.Windows.Forms.Label
        Me.lab_t21head = New System.Windows.Forms.Label
        Me.txt_FKLBauteil1 = New MyControls.MyTextBox
        Me.txt_MatBauteil1 = New MyControls.MyTextBox
        Me.lab_FKLBauteil1 = New System.Windows.Forms.Label
        Me.dd_FKLBauteil1 = New System.Windows.Forms.ComboBox
        Me.lab_MatBauteil1 = New System.Windows.Forms.Label
        Me.dd_MatBauteil1 = New System.Windows.Forms.ComboBox
        Me.P01 = New System.Windows.Forms.Panel
        Me.grp14 = New System.Windows.Forms.GroupBox
        Me.txt_Scherfugen = New MyControls.MyTextBox
        Me.opt12B = New System.Windows.Forms.RadioButton
        Me.opt12A = New System.Windows.Forms.RadioButton
        Me.lab_t14head = New System.Windows.Forms.Label
        Me.lab_t13head = New System.Windows.Forms.Label
        Me.lab_t12head = New System.Windows.Forms.Label
        Me.lab_t11head = New System.Windows.Forms.Label
        Me.grp12 = New System.Windows.Forms.GroupBox
        Me.txt_Schichtfolge = New MyControls.MyTextBox
        Me.opt15 = New System.Windows.Forms.RadioButton
        Me.opt14 = New System.Windows.Forms.RadioButton
        Me.opt13 = New System.Windows.Forms.RadioButton
        Me.grp11 = New System.Windows.Forms.GroupBox
        Me.txt_Schnittigkeit = New MyControls.MyTextBox
        Me.opt11B = New System.Windows.Forms.RadioButton
        Me.opt11A = New System.Windows.Forms.RadioButton
        Me.PicSystemImage = New System.Windows.Forms.PictureBox
        Me.MainPanelM07.SuspendLayout()
        Me.P06.SuspendLayout()
        Me.P05.SuspendLayout()
        Me.P04.SuspendLayout()
        Me.grp_Belastung.SuspendLayout()
        Me.grp_LED.SuspendLayout()
        Me.grp_NKL.SuspendLayout()
        Me.P03.SuspendLayout()
        Me.grp31.SuspendLayout()
        Me.P02.SuspendLayout()
        Me.grp24.SuspendLayout()
        Me.grp23.SuspendLayout()
        Me.grp22.SuspendLayout()
        Me.grp21.SuspendLayout()
        Me.P01.SuspendLayout()
        Me.grp14.SuspendLayout()
        Me.grp12.SuspendLayout()
        Me.grp11.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainPanelM07
        '
        Me.MainPanelM07.Controls.Add(Me.btn_P06)
        Me.MainPanelM07.Controls.Add(Me.btn_P05)
        Me.MainPanelM07.Controls.Add(Me.btn_P04)
        Me.MainPanelM07.Controls.Add(Me.btn_P02)
        Me.MainPanelM07.Controls.Add(Me.btn_P03)
        Me.MainPanelM07.Controls.Add(Me.btn_P01)
        Me.MainPanelM07.Controls.Add(Me.P06)
        Me.MainPanelM07.Controls.Add(Me.P05)
        Me.MainPanelM07.Controls.Add(Me.P04)
        Me.MainPanelM07.Controls.Add(Me.P03)
        Me.MainPanelM07.Controls.Add(Me.P02)
        Me.MainPanelM07.Controls.Add(Me.P01)
        Me.MainPanelM07.Location = New System.Drawing.Point(5, 5)
        Me.MainPanelM07.Name = "MainPanelM07"
        Me.MainPanelM07.Size = New System.Drawing.Size(1480, 807)
        Me.MainPanelM07.TabIndex = 1
        '
        'btn_P06
        '
        Me.btn_P06.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P06.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P06.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P06.Location = New System.Drawing.Point(1325, 755)
        Me.btn_P06.Name = "btn_P06"
        Me.btn_P06.Size = New System.Drawing.Size(130, 45)
        Me.btn_P06.TabIndex = 55
        Me.btn_P06.Tag = "2"
        Me.btn_P06.Text = "btn_P06"
        Me.btn_P06.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_P05
        '
        Me.btn_P05.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P05.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P05.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P05.Location = New System.Drawing.Point(1325, 710)
        Me.btn_P05.Name = "btn_P05"
        Me.btn_P05.Size = New System.Drawing.Size(130, 45)
        Me.btn_P05.TabIndex = 8
        Me.btn_P05.Tag = "2"
        Me.btn_P05.Text = "btn_P05"
        Me.btn_P05.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_P04
        '
        Me.btn_P04.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P04.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P04.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P04.Location = New System.Drawing.Point(1325, 665)
        Me.btn_P04.Name = "btn_P04"
        Me.btn_P04.Size = New System.Drawing.Size(130, 45)
        Me.btn_P04.TabIndex = 6
        Me.btn_P04.Tag = "2"
        Me.btn_P04.Text = "btn_P04"
        Me.btn_P04.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_P02
        '
        Me.btn_P02.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P02.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P02.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P02.Location = New System.Drawing.Point(1325, 575)
        Me.btn_P02.Name = "btn_P02"
        Me.btn_P02.Size = New System.Drawing.Size(130, 45)
        Me.btn_P02.TabIndex = 2
        Me.btn_P02.Tag = "2"
        Me.btn_P02.Text = "btn_P02"
        Me.btn_P02.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_P03
        '
        Me.btn_P03.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P03.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P03.Checked = True
        Me.btn_P03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P03.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P03.Location = New System.Drawing.Point(1325, 620)
        Me.btn_P03.Name = "btn_P03"
        Me.btn_P03.Size = New System.Drawing.Size(130, 45)
        Me.btn_P03.TabIndex = 4
        Me.btn_P03.TabStop = True
        Me.btn_P03.Tag = "2"
        Me.btn_P03.Text = "btn_P03"
        Me.btn_P03.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_P01
        '
        Me.btn_P01.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P01.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P01.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P01.Location = New System.Drawing.Point(1325, 530)
        Me.btn_P01.Name = "btn_P01"
        Me.btn_P01.Size = New System.Drawing.Size(130, 45)
        Me.btn_P01.TabIndex = 0
        Me.btn_P01.Tag = "2"
        Me.btn_P01.Text = "btn_P01"
        Me.btn_P01.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'P06
        '
        Me.P06.Controls.Add(Me.PicErgebnis)
        Me.P06.Location = New System.Drawing.Point(670, 570)
        Me.P06.Name = "P06"
        Me.P06.Size = New System.Drawing.Size(640, 270)
        Me.P06.TabIndex = 9
        '
        'PicErgebnis
        '
        Me.PicErgebnis.Location = New System.Drawing.Point(15, 5)
        Me.PicErgebnis.Name = "PicErgebnis"
        Me.PicErgebnis.Size = New System.Drawing.Size(620, 265)
        Me.PicErgebnis.TabIndex = 23
        Me.PicErgebnis.TabStop = False
        '
        'P05
        '
        Me.P05.Controls.Add(Me.txt_lSr)
        Me.P05.Controls.Add(Me.txt_dSr)
        Me.P05.Controls.Add(Me.txt_Kopfform)
        Me.P05.Controls.Add(Me.txt_SrTyp)
        Me.P05.Controls.Add(Me.lab_t54head)
        Me.P05.Controls.Add(Me.lab_t53head)
        Me.P05.Controls.Add(Me.lab_t52head)
        Me.P05.Controls.Add(Me.lab_t51head)
        Me.P05.Controls.Add(Me.Tree_VM)
        Me.P05.Location = New System.Drawing.Point(670, 290)
        Me.P05.Name = "P05"
        Me.P05.Size = New System.Drawing.Size(640, 270)
        Me.P05.TabIndex = 7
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
        'lab_t54head
        '
        Me.lab_t54head.Location = New System.Drawing.Point(385, 175)
        Me.lab_t54head.Name = "lab_t54head"
        Me.lab_t54head.Size = New System.Drawing.Size(240, 15)
        Me.lab_t54head.TabIndex = 28
        Me.lab_t54head.Text = "lab_t54head"
        '
        'lab_t53head
        '
        Me.lab_t53head.Location = New System.Drawing.Point(385, 120)
        Me.lab_t53head.Name = "lab_t53head"
        Me.lab_t53head.Size = New System.Drawing.Size(240, 15)
        Me.lab_t53head.TabIndex = 27
        Me.lab_t53head.Text = "lab_t53head"
        '
        'lab_t52head
        '
        Me.lab_t52head.Location = New System.Drawing.Point(385, 65)
        Me.lab_t52head.Name = "lab_t52head"
        Me.lab_t52head.Size = New System.Drawing.Size(240, 15)
        Me.lab_t52head.TabIndex = 25
        Me.lab_t52head.Text = "lab_t52head"
        '
        'lab_t51head
        '
        Me.lab_t51head.Location = New System.Drawing.Point(385, 10)
        Me.lab_t51head.Name = "lab_t51head"
        Me.lab_t51head.Size = New System.Drawing.Size(240, 15)
        Me.lab_t51head.TabIndex = 24
        Me.lab_t51head.Text = "lab_t51head"
        '
        'Tree_VM
        '
        Me.Tree_VM.HideSelection = False
        Me.Tree_VM.ImageIndex = -1
        Me.Tree_VM.Location = New System.Drawing.Point(5, 5)
        Me.Tree_VM.Name = "Tree_VM"
        Me.Tree_VM.SelectedImageIndex = -1
        Me.Tree_VM.Size = New System.Drawing.Size(368, 260)
        Me.Tree_VM.TabIndex = 23
        '
        'P04
        '
        Me.P04.Controls.Add(Me.grp_Belastung)
        Me.P04.Controls.Add(Me.grp_LED)
        Me.P04.Controls.Add(Me.grp_NKL)
        Me.P04.Location = New System.Drawing.Point(670, 10)
        Me.P04.Name = "P04"
        Me.P04.Size = New System.Drawing.Size(640, 270)
        Me.P04.TabIndex = 4
        '
        'grp_Belastung
        '
        Me.grp_Belastung.Controls.Add(Me.txt_N_d)
        Me.grp_Belastung.Controls.Add(Me.lab_t43index)
        Me.grp_Belastung.Controls.Add(Me.lab_t43unit)
        Me.grp_Belastung.Controls.Add(Me.lab_t43symbol)
        Me.grp_Belastung.Controls.Add(Me.lab_t43head)
        Me.grp_Belastung.Controls.Add(Me.txt_ALFA_XY)
        Me.grp_Belastung.Controls.Add(Me.lab_t42index)
        Me.grp_Belastung.Controls.Add(Me.lab_t42unit)
        Me.grp_Belastung.Controls.Add(Me.lab_t42symbol)
        Me.grp_Belastung.Controls.Add(Me.lab_t42head)
        Me.grp_Belastung.Controls.Add(Me.txt_V_d)
        Me.grp_Belastung.Controls.Add(Me.lab_t41index)
        Me.grp_Belastung.Controls.Add(Me.lab_t41unit)
        Me.grp_Belastung.Controls.Add(Me.lab_t41symbol)
        Me.grp_Belastung.Controls.Add(Me.lab_t41head)
        Me.grp_Belastung.Location = New System.Drawing.Point(5, 165)
        Me.grp_Belastung.Name = "grp_Belastung"
        Me.grp_Belastung.Size = New System.Drawing.Size(630, 90)
        Me.grp_Belastung.TabIndex = 2
        Me.grp_Belastung.TabStop = False
        Me.grp_Belastung.Text = "grp_Belastung"
        '
        'txt_N_d
        '
        Me.txt_N_d.DefaultValue = Nothing
        Me.txt_N_d.DiplayText = Nothing
        Me.txt_N_d.ErrorNr = 0
        Me.txt_N_d.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_N_d.Format = Nothing
        Me.txt_N_d.GrpIndex = 0
        Me.txt_N_d.InputTyp = 0
        Me.txt_N_d.Linked = Nothing
        Me.txt_N_d.Location = New System.Drawing.Point(215, 25)
        Me.txt_N_d.MaxDef = 0
        Me.txt_N_d.MaxDefInclude = False
        Me.txt_N_d.MinDef = 0
        Me.txt_N_d.MinDefInclude = False
        Me.txt_N_d.MustInput = False
        Me.txt_N_d.Name = "txt_N_d"
        Me.txt_N_d.Size = New System.Drawing.Size(42, 20)
        Me.txt_N_d.TabIndex = 2
        Me.txt_N_d.Text = "txt_N_d"
        '
        'lab_t43index
        '
        Me.lab_t43index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t43index.Location = New System.Drawing.Point(192, 30)
        Me.lab_t43index.Name = "lab_t43index"
        Me.lab_t43index.Size = New System.Drawing.Size(25, 16)
        Me.lab_t43index.TabIndex = 39
        Me.lab_t43index.Text = "43"
        '
        'lab_t43unit
        '
        Me.lab_t43unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t43unit.Location = New System.Drawing.Point(280, 25)
        Me.lab_t43unit.Name = "lab_t43unit"
        Me.lab_t43unit.Size = New System.Drawing.Size(20, 16)
        Me.lab_t43unit.TabIndex = 38
        Me.lab_t43unit.Text = "43"
        '
        'lab_t43symbol
        '
        Me.lab_t43symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t43symbol.Location = New System.Drawing.Point(170, 25)
        Me.lab_t43symbol.Name = "lab_t43symbol"
        Me.lab_t43symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t43symbol.TabIndex = 37
        Me.lab_t43symbol.Text = "43"
        Me.lab_t43symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t43head
        '
        Me.lab_t43head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t43head.Location = New System.Drawing.Point(10, 25)
        Me.lab_t43head.Name = "lab_t43head"
        Me.lab_t43head.Size = New System.Drawing.Size(165, 16)
        Me.lab_t43head.TabIndex = 36
        Me.lab_t43head.Text = "lab_t43head"
        '
        'txt_ALFA_XY
        '
        Me.txt_ALFA_XY.DefaultValue = Nothing
        Me.txt_ALFA_XY.DiplayText = Nothing
        Me.txt_ALFA_XY.ErrorNr = 0
        Me.txt_ALFA_XY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ALFA_XY.Format = Nothing
        Me.txt_ALFA_XY.GrpIndex = 0
        Me.txt_ALFA_XY.InputTyp = 0
        Me.txt_ALFA_XY.Linked = Nothing
        Me.txt_ALFA_XY.Location = New System.Drawing.Point(215, 55)
        Me.txt_ALFA_XY.MaxDef = 0
        Me.txt_ALFA_XY.MaxDefInclude = False
        Me.txt_ALFA_XY.MinDef = 0
        Me.txt_ALFA_XY.MinDefInclude = False
        Me.txt_ALFA_XY.MustInput = False
        Me.txt_ALFA_XY.Name = "txt_ALFA_XY"
        Me.txt_ALFA_XY.Size = New System.Drawing.Size(42, 20)
        Me.txt_ALFA_XY.TabIndex = 1
        Me.txt_ALFA_XY.Text = "txt_ALFA_XY"
        '
        'lab_t42index
        '
        Me.lab_t42index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t42index.Location = New System.Drawing.Point(192, 70)
        Me.lab_t42index.Name = "lab_t42index"
        Me.lab_t42index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t42index.TabIndex = 34
        Me.lab_t42index.Text = "42"
        '
        'lab_t42unit
        '
        Me.lab_t42unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t42unit.Location = New System.Drawing.Point(280, 60)
        Me.lab_t42unit.Name = "lab_t42unit"
        Me.lab_t42unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t42unit.TabIndex = 33
        Me.lab_t42unit.Text = "42"
        '
        'lab_t42symbol
        '
        Me.lab_t42symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t42symbol.Location = New System.Drawing.Point(170, 60)
        Me.lab_t42symbol.Name = "lab_t42symbol"
        Me.lab_t42symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t42symbol.TabIndex = 32
        Me.lab_t42symbol.Text = "42"
        Me.lab_t42symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t42head
        '
        Me.lab_t42head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t42head.Location = New System.Drawing.Point(10, 60)
        Me.lab_t42head.Name = "lab_t42head"
        Me.lab_t42head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t42head.TabIndex = 31
        Me.lab_t42head.Text = "lab_t42head"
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
        Me.txt_V_d.Location = New System.Drawing.Point(544, 56)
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
        'lab_t41index
        '
        Me.lab_t41index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t41index.Location = New System.Drawing.Point(520, 64)
        Me.lab_t41index.Name = "lab_t41index"
        Me.lab_t41index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t41index.TabIndex = 17
        Me.lab_t41index.Text = "lab_t41index"
        '
        'lab_t41unit
        '
        Me.lab_t41unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t41unit.Location = New System.Drawing.Point(608, 56)
        Me.lab_t41unit.Name = "lab_t41unit"
        Me.lab_t41unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t41unit.TabIndex = 16
        Me.lab_t41unit.Text = "lab_t41unit"
        '
        'lab_t41symbol
        '
        Me.lab_t41symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t41symbol.Location = New System.Drawing.Point(496, 56)
        Me.lab_t41symbol.Name = "lab_t41symbol"
        Me.lab_t41symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t41symbol.TabIndex = 15
        Me.lab_t41symbol.Text = "lab_t41symbol"
        Me.lab_t41symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t41head
        '
        Me.lab_t41head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t41head.Location = New System.Drawing.Point(336, 56)
        Me.lab_t41head.Name = "lab_t41head"
        Me.lab_t41head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t41head.TabIndex = 14
        Me.lab_t41head.Text = "lab_t41head"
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
        'P03
        '
        Me.P03.Controls.Add(Me.grp31)
        Me.P03.Controls.Add(Me.Label9)
        Me.P03.Controls.Add(Me.Label10)
        Me.P03.Controls.Add(Me.Label11)
        Me.P03.Controls.Add(Me.Label12)
        Me.P03.Location = New System.Drawing.Point(10, 570)
        Me.P03.Name = "P03"
        Me.P03.Size = New System.Drawing.Size(640, 270)
        Me.P03.TabIndex = 56
        '
        'grp31
        '
        Me.grp31.Controls.Add(Me.txt_BetaSr)
        Me.grp31.Controls.Add(Me.lab_t32index)
        Me.grp31.Controls.Add(Me.lab_t32unit)
        Me.grp31.Controls.Add(Me.lab_t32symbol)
        Me.grp31.Controls.Add(Me.lab_t32head)
        Me.grp31.Controls.Add(Me.txt_sVM)
        Me.grp31.Controls.Add(Me.lab_t31index)
        Me.grp31.Controls.Add(Me.lab_t31unit)
        Me.grp31.Controls.Add(Me.lab_t31symbol)
        Me.grp31.Controls.Add(Me.lab_t31head)
        Me.grp31.Controls.Add(Me.txt_SrVar)
        Me.grp31.Controls.Add(Me.opt31B)
        Me.grp31.Controls.Add(Me.opt31A)
        Me.grp31.Location = New System.Drawing.Point(8, 8)
        Me.grp31.Name = "grp31"
        Me.grp31.Size = New System.Drawing.Size(310, 260)
        Me.grp31.TabIndex = 3
        Me.grp31.TabStop = False
        Me.grp31.Text = "grp31"
        '
        'txt_BetaSr
        '
        Me.txt_BetaSr.DefaultValue = Nothing
        Me.txt_BetaSr.DiplayText = Nothing
        Me.txt_BetaSr.ErrorNr = 0
        Me.txt_BetaSr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_BetaSr.Format = Nothing
        Me.txt_BetaSr.GrpIndex = 0
        Me.txt_BetaSr.InputTyp = 0
        Me.txt_BetaSr.Linked = Nothing
        Me.txt_BetaSr.Location = New System.Drawing.Point(215, 140)
        Me.txt_BetaSr.MaxDef = 0
        Me.txt_BetaSr.MaxDefInclude = False
        Me.txt_BetaSr.MinDef = 0
        Me.txt_BetaSr.MinDefInclude = False
        Me.txt_BetaSr.MustInput = False
        Me.txt_BetaSr.Name = "txt_BetaSr"
        Me.txt_BetaSr.Size = New System.Drawing.Size(42, 20)
        Me.txt_BetaSr.TabIndex = 3
        Me.txt_BetaSr.Text = "txt_BetaSr"
        '
        'lab_t32index
        '
        Me.lab_t32index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32index.Location = New System.Drawing.Point(195, 155)
        Me.lab_t32index.Name = "lab_t32index"
        Me.lab_t32index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t32index.TabIndex = 44
        Me.lab_t32index.Text = "32"
        '
        'lab_t32unit
        '
        Me.lab_t32unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32unit.Location = New System.Drawing.Point(280, 145)
        Me.lab_t32unit.Name = "lab_t32unit"
        Me.lab_t32unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t32unit.TabIndex = 43
        Me.lab_t32unit.Text = "32"
        '
        'lab_t32symbol
        '
        Me.lab_t32symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32symbol.Location = New System.Drawing.Point(170, 145)
        Me.lab_t32symbol.Name = "lab_t32symbol"
        Me.lab_t32symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t32symbol.TabIndex = 42
        Me.lab_t32symbol.Text = "32"
        Me.lab_t32symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t32head
        '
        Me.lab_t32head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32head.Location = New System.Drawing.Point(10, 145)
        Me.lab_t32head.Name = "lab_t32head"
        Me.lab_t32head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t32head.TabIndex = 41
        Me.lab_t32head.Text = "lab_t32head"
        '
        'txt_sVM
        '
        Me.txt_sVM.DefaultValue = Nothing
        Me.txt_sVM.DiplayText = Nothing
        Me.txt_sVM.ErrorNr = 0
        Me.txt_sVM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_sVM.Format = Nothing
        Me.txt_sVM.GrpIndex = 0
        Me.txt_sVM.InputTyp = 0
        Me.txt_sVM.Linked = Nothing
        Me.txt_sVM.Location = New System.Drawing.Point(215, 105)
        Me.txt_sVM.MaxDef = 0
        Me.txt_sVM.MaxDefInclude = False
        Me.txt_sVM.MinDef = 0
        Me.txt_sVM.MinDefInclude = False
        Me.txt_sVM.MustInput = False
        Me.txt_sVM.Name = "txt_sVM"
        Me.txt_sVM.Size = New System.Drawing.Size(42, 20)
        Me.txt_sVM.TabIndex = 2
        Me.txt_sVM.Text = "txt_sVM"
        '
        'lab_t31index
        '
        Me.lab_t31index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31index.Location = New System.Drawing.Point(195, 120)
        Me.lab_t31index.Name = "lab_t31index"
        Me.lab_t31index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t31index.TabIndex = 39
        Me.lab_t31index.Text = "31"
        '
        'lab_t31unit
        '
        Me.lab_t31unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31unit.Location = New System.Drawing.Point(280, 110)
        Me.lab_t31unit.Name = "lab_t31unit"
        Me.lab_t31unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t31unit.TabIndex = 38
        Me.lab_t31unit.Text = "31"
        '
        'lab_t31symbol
        '
        Me.lab_t31symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31symbol.Location = New System.Drawing.Point(170, 110)
        Me.lab_t31symbol.Name = "lab_t31symbol"
        Me.lab_t31symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t31symbol.TabIndex = 37
        Me.lab_t31symbol.Text = "31"
        Me.lab_t31symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t31head
        '
        Me.lab_t31head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31head.Location = New System.Drawing.Point(10, 110)
        Me.lab_t31head.Name = "lab_t31head"
        Me.lab_t31head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t31head.TabIndex = 36
        Me.lab_t31head.Text = "lab_t31head"
        '
        'txt_SrVar
        '
        Me.txt_SrVar.DefaultValue = Nothing
        Me.txt_SrVar.DiplayText = Nothing
        Me.txt_SrVar.ErrorNr = 0
        Me.txt_SrVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SrVar.Format = Nothing
        Me.txt_SrVar.GrpIndex = 0
        Me.txt_SrVar.InputTyp = 0
        Me.txt_SrVar.Linked = Nothing
        Me.txt_SrVar.Location = New System.Drawing.Point(260, 5)
        Me.txt_SrVar.MaxDef = 0
        Me.txt_SrVar.MaxDefInclude = False
        Me.txt_SrVar.MinDef = 0
        Me.txt_SrVar.MinDefInclude = False
        Me.txt_SrVar.MustInput = False
        Me.txt_SrVar.Name = "txt_SrVar"
        Me.txt_SrVar.Size = New System.Drawing.Size(42, 20)
        Me.txt_SrVar.TabIndex = 31
        Me.txt_SrVar.Tag = "RadioButton"
        Me.txt_SrVar.Text = "txt_SrVar"
        Me.txt_SrVar.Visible = False
        '
        'opt31B
        '
        Me.opt31B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt31B.Location = New System.Drawing.Point(5, 45)
        Me.opt31B.Name = "opt31B"
        Me.opt31B.Size = New System.Drawing.Size(300, 25)
        Me.opt31B.TabIndex = 1
        Me.opt31B.Tag = "2"
        Me.opt31B.Text = "opt31B"
        Me.opt31B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt31A
        '
        Me.opt31A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt31A.Location = New System.Drawing.Point(5, 20)
        Me.opt31A.Name = "opt31A"
        Me.opt31A.Size = New System.Drawing.Size(300, 25)
        Me.opt31A.TabIndex = 0
        Me.opt31A.Tag = "1"
        Me.opt31A.Text = "opt31A"
        Me.opt31A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(560, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 15)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "lab_t14head"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(495, 275)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 15)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "lab_t13head"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(420, 275)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 15)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "lab_t12head"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(345, 275)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 15)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "lab_t11head"
        Me.Label12.Visible = False
        '
        'P02
        '
        Me.P02.Controls.Add(Me.grp24)
        Me.P02.Controls.Add(Me.grp23)
        Me.P02.Controls.Add(Me.grp22)
        Me.P02.Controls.Add(Me.grp21)
        Me.P02.Location = New System.Drawing.Point(10, 290)
        Me.P02.Name = "P02"
        Me.P02.Size = New System.Drawing.Size(640, 270)
        Me.P02.TabIndex = 3
        '
        'grp24
        '
        Me.grp24.Controls.Add(Me.txt_ALFA1)
        Me.grp24.Controls.Add(Me.lab_t24index)
        Me.grp24.Controls.Add(Me.lab_t24unit)
        Me.grp24.Controls.Add(Me.lab_t24symbol)
        Me.grp24.Controls.Add(Me.lab_t24head)
        Me.grp24.Location = New System.Drawing.Point(5, 195)
        Me.grp24.Name = "grp24"
        Me.grp24.Size = New System.Drawing.Size(310, 55)
        Me.grp24.TabIndex = 3
        Me.grp24.TabStop = False
        Me.grp24.Text = "grp24"
        '
        'txt_ALFA1
        '
        Me.txt_ALFA1.DefaultValue = Nothing
        Me.txt_ALFA1.DiplayText = Nothing
        Me.txt_ALFA1.ErrorNr = 0
        Me.txt_ALFA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ALFA1.Format = Nothing
        Me.txt_ALFA1.GrpIndex = 0
        Me.txt_ALFA1.InputTyp = 0
        Me.txt_ALFA1.Linked = Nothing
        Me.txt_ALFA1.Location = New System.Drawing.Point(220, 25)
        Me.txt_ALFA1.MaxDef = 0
        Me.txt_ALFA1.MaxDefInclude = False
        Me.txt_ALFA1.MinDef = 0
        Me.txt_ALFA1.MinDefInclude = False
        Me.txt_ALFA1.MustInput = False
        Me.txt_ALFA1.Name = "txt_ALFA1"
        Me.txt_ALFA1.Size = New System.Drawing.Size(42, 20)
        Me.txt_ALFA1.TabIndex = 0
        Me.txt_ALFA1.Text = "txt_ALFA1"
        '
        'lab_t24index
        '
        Me.lab_t24index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24index.Location = New System.Drawing.Point(195, 35)
        Me.lab_t24index.Name = "lab_t24index"
        Me.lab_t24index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t24index.TabIndex = 38
        Me.lab_t24index.Text = "24"
        '
        'lab_t24unit
        '
        Me.lab_t24unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24unit.Location = New System.Drawing.Point(280, 30)
        Me.lab_t24unit.Name = "lab_t24unit"
        Me.lab_t24unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t24unit.TabIndex = 37
        Me.lab_t24unit.Text = "24"
        '
        'lab_t24symbol
        '
        Me.lab_t24symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24symbol.Location = New System.Drawing.Point(175, 30)
        Me.lab_t24symbol.Name = "lab_t24symbol"
        Me.lab_t24symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t24symbol.TabIndex = 36
        Me.lab_t24symbol.Text = "24"
        Me.lab_t24symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t24head
        '
        Me.lab_t24head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24head.Location = New System.Drawing.Point(10, 30)
        Me.lab_t24head.Name = "lab_t24head"
        Me.lab_t24head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t24head.TabIndex = 35
        Me.lab_t24head.Text = "lab_t24head"
        '
        'grp23
        '
        Me.grp23.Controls.Add(Me.lab_t28head)
        Me.grp23.Controls.Add(Me.lab_t27head)
        Me.grp23.Controls.Add(Me.opt22)
        Me.grp23.Controls.Add(Me.opt21)
        Me.grp23.Controls.Add(Me.txt_tSt)
        Me.grp23.Controls.Add(Me.lab_t23index)
        Me.grp23.Controls.Add(Me.lab_t23unit)
        Me.grp23.Controls.Add(Me.lab_t23symbol)
        Me.grp23.Controls.Add(Me.lab_t23head)
        Me.grp23.Controls.Add(Me.txt_Stahlguete)
        Me.grp23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp23.Location = New System.Drawing.Point(352, 144)
        Me.grp23.Name = "grp23"
        Me.grp23.Size = New System.Drawing.Size(310, 180)
        Me.grp23.TabIndex = 2
        Me.grp23.TabStop = False
        Me.grp23.Text = "grp23"
        '
        'lab_t28head
        '
        Me.lab_t28head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t28head.Location = New System.Drawing.Point(15, 145)
        Me.lab_t28head.Name = "lab_t28head"
        Me.lab_t28head.Size = New System.Drawing.Size(80, 16)
        Me.lab_t28head.TabIndex = 38
        Me.lab_t28head.Text = "lab_t28head"
        Me.lab_t28head.Visible = False
        '
        'lab_t27head
        '
        Me.lab_t27head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t27head.Location = New System.Drawing.Point(15, 125)
        Me.lab_t27head.Name = "lab_t27head"
        Me.lab_t27head.Size = New System.Drawing.Size(80, 16)
        Me.lab_t27head.TabIndex = 37
        Me.lab_t27head.Text = "lab_t27head"
        Me.lab_t27head.Visible = False
        '
        'opt22
        '
        Me.opt22.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt22.Location = New System.Drawing.Point(5, 45)
        Me.opt22.Name = "opt22"
        Me.opt22.Size = New System.Drawing.Size(300, 25)
        Me.opt22.TabIndex = 1
        Me.opt22.Tag = "360"
        Me.opt22.Text = "opt22"
        '
        'opt21
        '
        Me.opt21.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt21.Location = New System.Drawing.Point(5, 20)
        Me.opt21.Name = "opt21"
        Me.opt21.Size = New System.Drawing.Size(300, 25)
        Me.opt21.TabIndex = 0
        Me.opt21.Tag = "240"
        Me.opt21.Text = "opt21"
        '
        'txt_tSt
        '
        Me.txt_tSt.DefaultValue = Nothing
        Me.txt_tSt.DiplayText = Nothing
        Me.txt_tSt.ErrorNr = 0
        Me.txt_tSt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tSt.Format = Nothing
        Me.txt_tSt.GrpIndex = 0
        Me.txt_tSt.InputTyp = 0
        Me.txt_tSt.Linked = Nothing
        Me.txt_tSt.Location = New System.Drawing.Point(220, 90)
        Me.txt_tSt.MaxDef = 0
        Me.txt_tSt.MaxDefInclude = False
        Me.txt_tSt.MinDef = 0
        Me.txt_tSt.MinDefInclude = False
        Me.txt_tSt.MustInput = False
        Me.txt_tSt.Name = "txt_tSt"
        Me.txt_tSt.Size = New System.Drawing.Size(42, 20)
        Me.txt_tSt.TabIndex = 2
        Me.txt_tSt.Text = "txt_tSt"
        '
        'lab_t23index
        '
        Me.lab_t23index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23index.Location = New System.Drawing.Point(200, 105)
        Me.lab_t23index.Name = "lab_t23index"
        Me.lab_t23index.Size = New System.Drawing.Size(16, 16)
        Me.lab_t23index.TabIndex = 33
        Me.lab_t23index.Text = "23"
        '
        'lab_t23unit
        '
        Me.lab_t23unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23unit.Location = New System.Drawing.Point(275, 95)
        Me.lab_t23unit.Name = "lab_t23unit"
        Me.lab_t23unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t23unit.TabIndex = 32
        Me.lab_t23unit.Text = "23"
        '
        'lab_t23symbol
        '
        Me.lab_t23symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23symbol.Location = New System.Drawing.Point(190, 95)
        Me.lab_t23symbol.Name = "lab_t23symbol"
        Me.lab_t23symbol.Size = New System.Drawing.Size(16, 16)
        Me.lab_t23symbol.TabIndex = 31
        Me.lab_t23symbol.Text = "23"
        '
        'lab_t23head
        '
        Me.lab_t23head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23head.Location = New System.Drawing.Point(15, 95)
        Me.lab_t23head.Name = "lab_t23head"
        Me.lab_t23head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t23head.TabIndex = 30
        Me.lab_t23head.Text = "lab_t23head"
        '
        'txt_Stahlguete
        '
        Me.txt_Stahlguete.DefaultValue = Nothing
        Me.txt_Stahlguete.DiplayText = Nothing
        Me.txt_Stahlguete.ErrorNr = 0
        Me.txt_Stahlguete.Format = Nothing
        Me.txt_Stahlguete.GrpIndex = 0
        Me.txt_Stahlguete.InputTyp = 0
        Me.txt_Stahlguete.Linked = Nothing
        Me.txt_Stahlguete.Location = New System.Drawing.Point(260, 130)
        Me.txt_Stahlguete.MaxDef = 0
        Me.txt_Stahlguete.MaxDefInclude = False
        Me.txt_Stahlguete.MinDef = 0
        Me.txt_Stahlguete.MinDefInclude = False
        Me.txt_Stahlguete.MustInput = False
        Me.txt_Stahlguete.Name = "txt_Stahlguete"
        Me.txt_Stahlguete.Size = New System.Drawing.Size(40, 21)
        Me.txt_Stahlguete.TabIndex = 26
        Me.txt_Stahlguete.Tag = "RadioButton"
        Me.txt_Stahlguete.Text = "txt_Stahlguete"
        Me.txt_Stahlguete.Visible = False
        '
        'grp22
        '
        Me.grp22.Controls.Add(Me.lab_t26head)
        Me.grp22.Controls.Add(Me.lab_t25head)
        Me.grp22.Controls.Add(Me.txt_t2)
        Me.grp22.Controls.Add(Me.lab_t22index)
        Me.grp22.Controls.Add(Me.lab_t22unit)
        Me.grp22.Controls.Add(Me.lab_t22symbol)
        Me.grp22.Controls.Add(Me.lab_t22head)
        Me.grp22.Controls.Add(Me.txt_FKLBauteil2)
        Me.grp22.Controls.Add(Me.txt_MatBauteil2)
        Me.grp22.Controls.Add(Me.lab_FKLBauteil2)
        Me.grp22.Controls.Add(Me.dd_FKLBauteil2)
        Me.grp22.Controls.Add(Me.lab_MatBauteil2)
        Me.grp22.Controls.Add(Me.dd_MatBauteil2)
        Me.grp22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp22.Location = New System.Drawing.Point(325, 5)
        Me.grp22.Name = "grp22"
        Me.grp22.Size = New System.Drawing.Size(310, 180)
        Me.grp22.TabIndex = 1
        Me.grp22.TabStop = False
        Me.grp22.Text = "grp22"
        '
        'lab_t26head
        '
        Me.lab_t26head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t26head.Location = New System.Drawing.Point(160, 12)
        Me.lab_t26head.Name = "lab_t26head"
        Me.lab_t26head.Size = New System.Drawing.Size(64, 16)
        Me.lab_t26head.TabIndex = 36
        Me.lab_t26head.Text = "lab_t26head"
        Me.lab_t26head.Visible = False
        '
        'lab_t25head
        '
        Me.lab_t25head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t25head.Location = New System.Drawing.Point(88, 12)
        Me.lab_t25head.Name = "lab_t25head"
        Me.lab_t25head.Size = New System.Drawing.Size(64, 16)
        Me.lab_t25head.TabIndex = 35
        Me.lab_t25head.Text = "lab_t25head"
        Me.lab_t25head.Visible = False
        '
        'txt_t2
        '
        Me.txt_t2.DefaultValue = Nothing
        Me.txt_t2.DiplayText = Nothing
        Me.txt_t2.ErrorNr = 0
        Me.txt_t2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_t2.Format = Nothing
        Me.txt_t2.GrpIndex = 0
        Me.txt_t2.InputTyp = 0
        Me.txt_t2.Linked = Nothing
        Me.txt_t2.Location = New System.Drawing.Point(217, 148)
        Me.txt_t2.MaxDef = 0
        Me.txt_t2.MaxDefInclude = False
        Me.txt_t2.MinDef = 0
        Me.txt_t2.MinDefInclude = False
        Me.txt_t2.MustInput = False
        Me.txt_t2.Name = "txt_t2"
        Me.txt_t2.Size = New System.Drawing.Size(42, 20)
        Me.txt_t2.TabIndex = 2
        Me.txt_t2.Text = "txt_t2"
        '
        'lab_t22index
        '
        Me.lab_t22index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22index.Location = New System.Drawing.Point(192, 160)
        Me.lab_t22index.Name = "lab_t22index"
        Me.lab_t22index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t22index.TabIndex = 33
        Me.lab_t22index.Text = "22"
        '
        'lab_t22unit
        '
        Me.lab_t22unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22unit.Location = New System.Drawing.Point(277, 152)
        Me.lab_t22unit.Name = "lab_t22unit"
        Me.lab_t22unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t22unit.TabIndex = 32
        Me.lab_t22unit.Text = "22"
        '
        'lab_t22symbol
        '
        Me.lab_t22symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22symbol.Location = New System.Drawing.Point(172, 152)
        Me.lab_t22symbol.Name = "lab_t22symbol"
        Me.lab_t22symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t22symbol.TabIndex = 31
        Me.lab_t22symbol.Text = "22"
        Me.lab_t22symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t22head
        '
        Me.lab_t22head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22head.Location = New System.Drawing.Point(7, 152)
        Me.lab_t22head.Name = "lab_t22head"
        Me.lab_t22head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t22head.TabIndex = 30
        Me.lab_t22head.Text = "lab_t22head"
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
        'grp21
        '
        Me.grp21.Controls.Add(Me.lab_t210head)
        Me.grp21.Controls.Add(Me.lab_t29head)
        Me.grp21.Controls.Add(Me.txt_t1)
        Me.grp21.Controls.Add(Me.lab_t21index)
        Me.grp21.Controls.Add(Me.lab_t21unit)
        Me.grp21.Controls.Add(Me.lab_t21symbol)
        Me.grp21.Controls.Add(Me.lab_t21head)
        Me.grp21.Controls.Add(Me.txt_FKLBauteil1)
        Me.grp21.Controls.Add(Me.txt_MatBauteil1)
        Me.grp21.Controls.Add(Me.lab_FKLBauteil1)
        Me.grp21.Controls.Add(Me.dd_FKLBauteil1)
        Me.grp21.Controls.Add(Me.lab_MatBauteil1)
        Me.grp21.Controls.Add(Me.dd_MatBauteil1)
        Me.grp21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp21.Location = New System.Drawing.Point(5, 5)
        Me.grp21.Name = "grp21"
        Me.grp21.Size = New System.Drawing.Size(310, 180)
        Me.grp21.TabIndex = 0
        Me.grp21.TabStop = False
        Me.grp21.Text = "grp21"
        '
        'lab_t210head
        '
        Me.lab_t210head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t210head.Location = New System.Drawing.Point(168, 12)
        Me.lab_t210head.Name = "lab_t210head"
        Me.lab_t210head.Size = New System.Drawing.Size(64, 16)
        Me.lab_t210head.TabIndex = 38
        Me.lab_t210head.Text = "lab_t210head"
        Me.lab_t210head.Visible = False
        '
        'lab_t29head
        '
        Me.lab_t29head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t29head.Location = New System.Drawing.Point(96, 12)
        Me.lab_t29head.Name = "lab_t29head"
        Me.lab_t29head.Size = New System.Drawing.Size(64, 16)
        Me.lab_t29head.TabIndex = 37
        Me.lab_t29head.Text = "lab_t29head"
        Me.lab_t29head.Visible = False
        '
        'txt_t1
        '
        Me.txt_t1.DefaultValue = Nothing
        Me.txt_t1.DiplayText = Nothing
        Me.txt_t1.ErrorNr = 0
        Me.txt_t1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_t1.Format = Nothing
        Me.txt_t1.GrpIndex = 0
        Me.txt_t1.InputTyp = 0
        Me.txt_t1.Linked = Nothing
        Me.txt_t1.Location = New System.Drawing.Point(217, 148)
        Me.txt_t1.MaxDef = 0
        Me.txt_t1.MaxDefInclude = False
        Me.txt_t1.MinDef = 0
        Me.txt_t1.MinDefInclude = False
        Me.txt_t1.MustInput = False
        Me.txt_t1.Name = "txt_t1"
        Me.txt_t1.Size = New System.Drawing.Size(42, 20)
        Me.txt_t1.TabIndex = 2
        Me.txt_t1.Text = "txt_t1"
        '
        'lab_t21index
        '
        Me.lab_t21index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21index.Location = New System.Drawing.Point(192, 160)
        Me.lab_t21index.Name = "lab_t21index"
        Me.lab_t21index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t21index.TabIndex = 33
        Me.lab_t21index.Text = "21"
        '
        'lab_t21unit
        '
        Me.lab_t21unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21unit.Location = New System.Drawing.Point(277, 152)
        Me.lab_t21unit.Name = "lab_t21unit"
        Me.lab_t21unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t21unit.TabIndex = 32
        Me.lab_t21unit.Text = "21"
        '
        'lab_t21symbol
        '
        Me.lab_t21symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21symbol.Location = New System.Drawing.Point(172, 152)
        Me.lab_t21symbol.Name = "lab_t21symbol"
        Me.lab_t21symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t21symbol.TabIndex = 31
        Me.lab_t21symbol.Text = "21"
        Me.lab_t21symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t21head
        '
        Me.lab_t21head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21head.Location = New System.Drawing.Point(7, 152)
        Me.lab_t21head.Name = "lab_t21head"
        Me.lab_t21head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t21head.TabIndex = 30
        Me.lab_t21head.Text = "lab_t21head"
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
        'P01
        '
        Me.P01.Controls.Add(Me.grp14)
        Me.P01.Controls.Add(Me.lab_t14head)
        Me.P01.Controls.Add(Me.lab_t13head)
        Me.P01.Controls.Add(Me.lab_t12head)
        Me.P01.Controls.Add(Me.lab_t11head)
        Me.P01.Controls.Add(Me.grp12)
        Me.P01.Controls.Add(Me.grp11)
        Me.P01.Location = New System.Drawing.Point(10, 10)
        Me.P01.Name = "P01"
        Me.P01.Size = New System.Drawing.Size(640, 270)
        Me.P01.TabIndex = 1
        '
        'grp14
        '
        Me.grp14.Controls.Add(Me.txt_Scherfugen)
        Me.grp14.Controls.Add(Me.opt12B)
        Me.grp14.Controls.Add(Me.opt12A)
        Me.grp14.Location = New System.Drawing.Point(5, 85)
        Me.grp14.Name = "grp14"
        Me.grp14.Size = New System.Drawing.Size(310, 75)
        Me.grp14.TabIndex = 1
        Me.grp14.TabStop = False
        Me.grp14.Text = "grp14"
        '
        'txt_Scherfugen
        '
        Me.txt_Scherfugen.DefaultValue = Nothing
        Me.txt_Scherfugen.DiplayText = Nothing
        Me.txt_Scherfugen.ErrorNr = 0
        Me.txt_Scherfugen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Scherfugen.Format = Nothing
        Me.txt_Scherfugen.GrpIndex = 0
        Me.txt_Scherfugen.InputTyp = 0
        Me.txt_Scherfugen.Linked = Nothing
        Me.txt_Scherfugen.Location = New System.Drawing.Point(260, 5)
        Me.txt_Scherfugen.MaxDef = 0
        Me.txt_Scherfugen.MaxDefInclude = False
        Me.txt_Scherfugen.MinDef = 0
        Me.txt_Scherfugen.MinDefInclude = False
        Me.txt_Scherfugen.MustInput = False
        Me.txt_Scherfugen.Name = "txt_Scherfugen"
        Me.txt_Scherfugen.Size = New System.Drawing.Size(42, 20)
        Me.txt_Scherfugen.TabIndex = 31
        Me.txt_Scherfugen.Tag = "RadioButton"
        Me.txt_Scherfugen.Text = ""
        Me.txt_Scherfugen.Visible = False
        '
        'opt12B
        '
        Me.opt12B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt12B.Location = New System.Drawing.Point(5, 45)
        Me.opt12B.Name = "opt12B"
        Me.opt12B.Size = New System.Drawing.Size(300, 25)
        Me.opt12B.TabIndex = 1
        Me.opt12B.Tag = "2"
        Me.opt12B.Text = "opt12B"
        Me.opt12B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt12A
        '
        Me.opt12A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt12A.Location = New System.Drawing.Point(5, 20)
        Me.opt12A.Name = "opt12A"
        Me.opt12A.Size = New System.Drawing.Size(300, 25)
        Me.opt12A.TabIndex = 0
        Me.opt12A.Tag = "1"
        Me.opt12A.Text = "opt12A"
        Me.opt12A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_t14head
        '
        Me.lab_t14head.Location = New System.Drawing.Point(560, 275)
        Me.lab_t14head.Name = "lab_t14head"
        Me.lab_t14head.Size = New System.Drawing.Size(55, 15)
        Me.lab_t14head.TabIndex = 16
        Me.lab_t14head.Text = "lab_t14head"
        Me.lab_t14head.Visible = False
        '
        'lab_t13head
        '
        Me.lab_t13head.Location = New System.Drawing.Point(495, 275)
        Me.lab_t13head.Name = "lab_t13head"
        Me.lab_t13head.Size = New System.Drawing.Size(55, 15)
        Me.lab_t13head.TabIndex = 15
        Me.lab_t13head.Text = "lab_t13head"
        Me.lab_t13head.Visible = False
        '
        'lab_t12head
        '
        Me.lab_t12head.Location = New System.Drawing.Point(420, 275)
        Me.lab_t12head.Name = "lab_t12head"
        Me.lab_t12head.Size = New System.Drawing.Size(65, 15)
        Me.lab_t12head.TabIndex = 14
        Me.lab_t12head.Text = "lab_t12head"
        Me.lab_t12head.Visible = False
        '
        'lab_t11head
        '
        Me.lab_t11head.Location = New System.Drawing.Point(345, 275)
        Me.lab_t11head.Name = "lab_t11head"
        Me.lab_t11head.Size = New System.Drawing.Size(65, 15)
        Me.lab_t11head.TabIndex = 13
        Me.lab_t11head.Text = "lab_t11head"
        Me.lab_t11head.Visible = False
        '
        'grp12
        '
        Me.grp12.Controls.Add(Me.txt_Schichtfolge)
        Me.grp12.Controls.Add(Me.opt15)
        Me.grp12.Controls.Add(Me.opt14)
        Me.grp12.Controls.Add(Me.opt13)
        Me.grp12.Location = New System.Drawing.Point(5, 165)
        Me.grp12.Name = "grp12"
        Me.grp12.Size = New System.Drawing.Size(310, 100)
        Me.grp12.TabIndex = 2
        Me.grp12.TabStop = False
        Me.grp12.Text = "grp12"
        '
        'txt_Schichtfolge
        '
        Me.txt_Schichtfolge.DefaultValue = Nothing
        Me.txt_Schichtfolge.DiplayText = Nothing
        Me.txt_Schichtfolge.ErrorNr = 0
        Me.txt_Schichtfolge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Schichtfolge.Format = Nothing
        Me.txt_Schichtfolge.GrpIndex = 0
        Me.txt_Schichtfolge.InputTyp = 0
        Me.txt_Schichtfolge.Linked = Nothing
        Me.txt_Schichtfolge.Location = New System.Drawing.Point(255, 5)
        Me.txt_Schichtfolge.MaxDef = 0
        Me.txt_Schichtfolge.MaxDefInclude = False
        Me.txt_Schichtfolge.MinDef = 0
        Me.txt_Schichtfolge.MinDefInclude = False
        Me.txt_Schichtfolge.MustInput = False
        Me.txt_Schichtfolge.Name = "txt_Schichtfolge"
        Me.txt_Schichtfolge.Size = New System.Drawing.Size(42, 20)
        Me.txt_Schichtfolge.TabIndex = 32
        Me.txt_Schichtfolge.Tag = "RadioButton"
        Me.txt_Schichtfolge.Text = ""
        Me.txt_Schichtfolge.Visible = False
        '
        'opt15
        '
        Me.opt15.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt15.Location = New System.Drawing.Point(5, 70)
        Me.opt15.Name = "opt15"
        Me.opt15.Size = New System.Drawing.Size(300, 25)
        Me.opt15.TabIndex = 2
        Me.opt15.Tag = "HS"
        Me.opt15.Text = "opt15"
        Me.opt15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt14
        '
        Me.opt14.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt14.Location = New System.Drawing.Point(5, 45)
        Me.opt14.Name = "opt14"
        Me.opt14.Size = New System.Drawing.Size(300, 25)
        Me.opt14.TabIndex = 1
        Me.opt14.Tag = "SH"
        Me.opt14.Text = "opt14"
        Me.opt14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt13
        '
        Me.opt13.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt13.Location = New System.Drawing.Point(5, 20)
        Me.opt13.Name = "opt13"
        Me.opt13.Size = New System.Drawing.Size(300, 25)
        Me.opt13.TabIndex = 0
        Me.opt13.Tag = "HH"
        Me.opt13.Text = "opt13"
        Me.opt13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp11
        '
        Me.grp11.Controls.Add(Me.txt_Schnittigkeit)
        Me.grp11.Controls.Add(Me.opt11B)
        Me.grp11.Controls.Add(Me.opt11A)
        Me.grp11.Location = New System.Drawing.Point(5, 5)
        Me.grp11.Name = "grp11"
        Me.grp11.Size = New System.Drawing.Size(310, 75)
        Me.grp11.TabIndex = 0
        Me.grp11.TabStop = False
        Me.grp11.Text = "grp11"
        '
        'txt_Schnittigkeit
        '
        Me.txt_Schnittigkeit.DefaultValue = Nothing
        Me.txt_Schnittigkeit.DiplayText = Nothing
        Me.txt_Schnittigkeit.ErrorNr = 0
        Me.txt_Schnittigkeit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Schnittigkeit.Format = Nothing
        Me.txt_Schnittigkeit.GrpIndex = 0
        Me.txt_Schnittigkeit.InputTyp = 0
        Me.txt_Schnittigkeit.Linked = Nothing
        Me.txt_Schnittigkeit.Location = New System.Drawing.Point(260, 5)
        Me.txt_Schnittigkeit.MaxDef = 0
        Me.txt_Schnittigkeit.MaxDefInclude = False
        Me.txt_Schnittigkeit.MinDef = 0
        Me.txt_Schnittigkeit.MinDefInclude = False
        Me.txt_Schnittigkeit.MustInput = False
        Me.txt_Schnittigkeit.Name = "txt_Schnittigkeit"
        Me.txt_Schnittigkeit.Size = New System.Drawing.Size(42, 20)
        Me.txt_Schnittigkeit.TabIndex = 31
        Me.txt_Schnittigkeit.Tag = "RadioButton"
        Me.txt_Schnittigkeit.Text = ""
        Me.txt_Schnittigkeit.Visible = False
        '
        'opt11B
        '
        Me.opt11B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt11B.Location = New System.Drawing.Point(5, 45)
        Me.opt11B.Name = "opt11B"
        Me.opt11B.Size = New System.Drawing.Size(300, 25)
        Me.opt11B.TabIndex = 1
        Me.opt11B.Tag = "2"
        Me.opt11B.Text = "opt11B"
        Me.opt11B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt11A
        '
        Me.opt11A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt11A.Location = New System.Drawing.Point(5, 20)
        Me.opt11A.Name = "opt11A"
        Me.opt11A.Size = New System.Drawing.Size(300, 25)
        Me.opt11A.TabIndex = 0
        Me.opt11A.Tag = "1"
        Me.opt11A.Text = "opt11A"
        Me.opt11A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicSystemImage
        '
        Me.PicSystemImage.BackColor = System.Drawing.SystemColors.Control
        Me.PicSystemImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSystemImage.Location = New System.Drawing.Point(1505, 5)
        Me.PicSystemImage.Name = "PicSystemImage"
        Me.PicSystemImage.Size = New System.Drawing.Size(655, 304)
        Me.PicSystemImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSystemImage.TabIndex = 50
        Me.PicSystemImage.TabStop = False
        '
        'frm_Modul07
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1805, 802)
        Me.ControlBox = False
        Me.Controls.Add(Me.PicSystemImage)
        Me.Controls.Add(Me.MainPanelM07)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_Modul07"
        Me.MainPanelM07.ResumeLayout(False)
        Me.P06.ResumeLayout(False)
        Me.P05.ResumeLayout(False)
        Me.P04.ResumeLayout(False)
        Me.grp_Belastung.ResumeLayout(False)
        Me.grp_LED.ResumeLayout(False)
        Me.grp_NKL.ResumeLayout(False)
        Me.P03.ResumeLayout(False)
        Me.grp31.ResumeLayout(False)
        Me.P02.ResumeLayout(False)
        Me.grp24.ResumeLayout(False)
        Me.grp23.ResumeLayout(False)
        Me.grp22.ResumeLayout(False)
        Me.grp21.ResumeLayout(False)
        Me.P01.ResumeLayout(False)
        Me.grp14.ResumeLayout(False)
        Me.grp12.ResumeLayout(False)
        Me.grp11.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

Partial Class frm_Modul0601
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Modul0601))
        Me.MainPanelM0601 = New System.Windows.Forms.Panel()
        Me.btn_P06 = New System.Windows.Forms.RadioButton()
        Me.btn_P05 = New System.Windows.Forms.RadioButton()
        Me.btn_P04 = New System.Windows.Forms.RadioButton()
        Me.btn_P02 = New System.Windows.Forms.RadioButton()
        Me.btn_P03 = New System.Windows.Forms.RadioButton()
        Me.btn_P01 = New System.Windows.Forms.RadioButton()
        Me.P06 = New System.Windows.Forms.Panel()
        Me.PicErgebnis = New System.Windows.Forms.PictureBox()
        Me.P05 = New System.Windows.Forms.Panel()
        Me.txt_lSr = New MyControls.MyTextBox()
        Me.txt_dSr = New MyControls.MyTextBox()
        Me.txt_Kopfform = New MyControls.MyTextBox()
        Me.txt_SrTyp = New MyControls.MyTextBox()
        Me.lab_t54head = New System.Windows.Forms.Label()
        Me.lab_t53head = New System.Windows.Forms.Label()
        Me.lab_t52head = New System.Windows.Forms.Label()
        Me.lab_t51head = New System.Windows.Forms.Label()
        Me.Tree_VM = New System.Windows.Forms.TreeView()
        Me.P04 = New System.Windows.Forms.Panel()
        Me.TabConLoads = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txt_LastTyp11 = New MyControls.MyTextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txt_LastTyp21 = New MyControls.MyTextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txt_LastTyp31 = New MyControls.MyTextBox()
        Me.MyLoadImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.P03 = New System.Windows.Forms.Panel()
        Me.grp33 = New System.Windows.Forms.GroupBox()
        Me.txt_CHECK_Stoss = New MyControls.MyTextBox()
        Me.CHECK_Stoss = New System.Windows.Forms.CheckBox()
        Me.txt_hBeton = New MyControls.MyTextBox()
        Me.lab_t35index = New System.Windows.Forms.Label()
        Me.lab_t35unit = New System.Windows.Forms.Label()
        Me.lab_t35symbol = New System.Windows.Forms.Label()
        Me.lab_t35head = New System.Windows.Forms.Label()
        Me.grp32 = New System.Windows.Forms.GroupBox()
        Me.txt_hT2 = New MyControls.MyTextBox()
        Me.lab_t34index = New System.Windows.Forms.Label()
        Me.lab_t34unit = New System.Windows.Forms.Label()
        Me.lab_t34symbol = New System.Windows.Forms.Label()
        Me.lab_t34head = New System.Windows.Forms.Label()
        Me.txt_FKLBauteil2 = New MyControls.MyTextBox()
        Me.txt_MatBauteil2 = New MyControls.MyTextBox()
        Me.lab_FKLBauteil2 = New System.Windows.Forms.Label()
        Me.dd_FKLBauteil2 = New System.Windows.Forms.ComboBox()
        Me.lab_MatBauteil2 = New System.Windows.Forms.Label()
        Me.dd_MatBauteil2 = New System.Windows.Forms.ComboBox()
        Me.grp31 = New System.Windows.Forms.GroupBox()
        Me.txt_bT2 = New MyControls.MyTextBox()
        Me.lab_t33index = New System.Windows.Forms.Label()
        Me.lab_t33unit = New System.Windows.Forms.Label()
        Me.lab_t33symbol = New System.Windows.Forms.Label()
        Me.lab_t33head = New System.Windows.Forms.Label()
        Me.txt_hT1 = New MyControls.MyTextBox()
        Me.lab_t32index = New System.Windows.Forms.Label()
        Me.lab_t32unit = New System.Windows.Forms.Label()
        Me.lab_t32symbol = New System.Windows.Forms.Label()
        Me.lab_t32head = New System.Windows.Forms.Label()
        Me.txt_bT1 = New MyControls.MyTextBox()
        Me.lab_t31index = New System.Windows.Forms.Label()
        Me.lab_t31unit = New System.Windows.Forms.Label()
        Me.lab_t31symbol = New System.Windows.Forms.Label()
        Me.lab_t31head = New System.Windows.Forms.Label()
        Me.txt_FKLBauteil1 = New MyControls.MyTextBox()
        Me.txt_MatBauteil1 = New MyControls.MyTextBox()
        Me.lab_FKLBauteil1 = New System.Windows.Forms.Label()
        Me.dd_FKLBauteil1 = New System.Windows.Forms.ComboBox()
        Me.lab_MatBauteil1 = New System.Windows.Forms.Label()
        Me.dd_MatBauteil1 = New System.Windows.Forms.ComboBox()
        Me.P02 = New System.Windows.Forms.Panel()
        Me.grp23 = New System.Windows.Forms.GroupBox()
        Me.txt_CHECK_Wand = New MyControls.MyTextBox()
        Me.CHECKBOX_Wand = New System.Windows.Forms.CheckBox()
        Me.grp22 = New System.Windows.Forms.GroupBox()
        Me.txt_VerbundSys = New MyControls.MyTextBox()
        Me.opt22D = New System.Windows.Forms.RadioButton()
        Me.opt22C = New System.Windows.Forms.RadioButton()
        Me.opt22B = New System.Windows.Forms.RadioButton()
        Me.opt22A = New System.Windows.Forms.RadioButton()
        Me.grp21 = New System.Windows.Forms.GroupBox()
        Me.txt_Konstruktion = New MyControls.MyTextBox()
        Me.opt21D = New System.Windows.Forms.RadioButton()
        Me.opt21C = New System.Windows.Forms.RadioButton()
        Me.opt21B = New System.Windows.Forms.RadioButton()
        Me.opt21A = New System.Windows.Forms.RadioButton()
        Me.P01 = New System.Windows.Forms.Panel()
        Me.grp13 = New System.Windows.Forms.GroupBox()
        Me.opt102b = New System.Windows.Forms.RadioButton()
        Me.opt102a = New System.Windows.Forms.RadioButton()
        Me.grp14 = New System.Windows.Forms.GroupBox()
        Me.opt103b = New System.Windows.Forms.RadioButton()
        Me.opt103a = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TBox_eM = New MyControls.MyTextBox()
        Me.grp11 = New System.Windows.Forms.GroupBox()
        Me.opt101b = New System.Windows.Forms.RadioButton()
        Me.opt101a = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TBox_e_cL = New MyControls.MyTextBox()
        Me.TBox_e_cR = New MyControls.MyTextBox()
        Me.grp12 = New System.Windows.Forms.GroupBox()
        Me.TBox_Lager5 = New MyControls.MyTextBox()
        Me.TBox_Lager4 = New MyControls.MyTextBox()
        Me.TBox_Lager3 = New MyControls.MyTextBox()
        Me.TBox_Lager2 = New MyControls.MyTextBox()
        Me.TBox_Lager1 = New MyControls.MyTextBox()
        Me.txt_StSys = New MyControls.MyTextBox()
        Me.btn_StSys = New System.Windows.Forms.Button()
        Me.TBox_LLager5 = New MyControls.MyTextBox()
        Me.TBox_LLager4 = New MyControls.MyTextBox()
        Me.TBox_LLager3 = New MyControls.MyTextBox()
        Me.TBox_LLager2 = New MyControls.MyTextBox()
        Me.TBox_LLager1 = New MyControls.MyTextBox()
        Me.TBox_L6 = New MyControls.MyTextBox()
        Me.TBox_L5 = New MyControls.MyTextBox()
        Me.TBox_L4 = New MyControls.MyTextBox()
        Me.TBox_L3 = New MyControls.MyTextBox()
        Me.TBox_L2 = New MyControls.MyTextBox()
        Me.TBox_L1 = New MyControls.MyTextBox()
        Me.PicBox_StatSys = New System.Windows.Forms.PictureBox()
        Me.PicSystemImage = New System.Windows.Forms.PictureBox()
        Me.MainPanelM0601.SuspendLayout()
        Me.P06.SuspendLayout()
        CType(Me.PicErgebnis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P05.SuspendLayout()
        Me.P04.SuspendLayout()
        Me.TabConLoads.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.P03.SuspendLayout()
        Me.grp33.SuspendLayout()
        Me.grp32.SuspendLayout()
        Me.grp31.SuspendLayout()
        Me.P02.SuspendLayout()
        Me.grp23.SuspendLayout()
        Me.grp22.SuspendLayout()
        Me.grp21.SuspendLayout()
        Me.P01.SuspendLayout()
        Me.grp13.SuspendLayout()
        Me.grp14.SuspendLayout()
        Me.grp11.SuspendLayout()
        Me.grp12.SuspendLayout()
        CType(Me.PicBox_StatSys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSystemImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainPanelM0601
        '
        Me.MainPanelM0601.Controls.Add(Me.btn_P06)
        Me.MainPanelM0601.Controls.Add(Me.btn_P05)
        Me.MainPanelM0601.Controls.Add(Me.btn_P04)
        Me.MainPanelM0601.Controls.Add(Me.btn_P02)
        Me.MainPanelM0601.Controls.Add(Me.btn_P03)
        Me.MainPanelM0601.Controls.Add(Me.btn_P01)
        Me.MainPanelM0601.Controls.Add(Me.P06)
        Me.MainPanelM0601.Controls.Add(Me.P05)
        Me.MainPanelM0601.Controls.Add(Me.P04)
        Me.MainPanelM0601.Controls.Add(Me.P03)
        Me.MainPanelM0601.Controls.Add(Me.P02)
        Me.MainPanelM0601.Controls.Add(Me.P01)
        Me.MainPanelM0601.Location = New System.Drawing.Point(1, 3)
        Me.MainPanelM0601.Name = "MainPanelM0601"
        Me.MainPanelM0601.Size = New System.Drawing.Size(1724, 899)
        Me.MainPanelM0601.TabIndex = 0
        '
        'btn_P06
        '
        Me.btn_P06.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P06.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P06.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P06.Location = New System.Drawing.Point(1393, 614)
        Me.btn_P06.Name = "btn_P06"
        Me.btn_P06.Size = New System.Drawing.Size(130, 45)
        Me.btn_P06.TabIndex = 59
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
        Me.btn_P05.Location = New System.Drawing.Point(1393, 569)
        Me.btn_P05.Name = "btn_P05"
        Me.btn_P05.Size = New System.Drawing.Size(130, 45)
        Me.btn_P05.TabIndex = 58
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
        Me.btn_P04.Location = New System.Drawing.Point(1393, 524)
        Me.btn_P04.Name = "btn_P04"
        Me.btn_P04.Size = New System.Drawing.Size(130, 45)
        Me.btn_P04.TabIndex = 57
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
        Me.btn_P02.Location = New System.Drawing.Point(1393, 434)
        Me.btn_P02.Name = "btn_P02"
        Me.btn_P02.Size = New System.Drawing.Size(130, 45)
        Me.btn_P02.TabIndex = 56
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
        Me.btn_P03.Location = New System.Drawing.Point(1393, 479)
        Me.btn_P03.Name = "btn_P03"
        Me.btn_P03.Size = New System.Drawing.Size(130, 45)
        Me.btn_P03.TabIndex = 55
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
        Me.btn_P01.Location = New System.Drawing.Point(1393, 389)
        Me.btn_P01.Name = "btn_P01"
        Me.btn_P01.Size = New System.Drawing.Size(130, 45)
        Me.btn_P01.TabIndex = 54
        Me.btn_P01.Tag = "2"
        Me.btn_P01.Text = "btn_P01"
        Me.btn_P01.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_P01.UseVisualStyleBackColor = False
        '
        'P06
        '
        Me.P06.Controls.Add(Me.PicErgebnis)
        Me.P06.Location = New System.Drawing.Point(667, 582)
        Me.P06.Name = "P06"
        Me.P06.Size = New System.Drawing.Size(640, 270)
        Me.P06.TabIndex = 53
        '
        'PicErgebnis
        '
        Me.PicErgebnis.Location = New System.Drawing.Point(15, 5)
        Me.PicErgebnis.Name = "PicErgebnis"
        Me.PicErgebnis.Size = New System.Drawing.Size(620, 260)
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
        Me.P05.Location = New System.Drawing.Point(667, 295)
        Me.P05.Name = "P05"
        Me.P05.Size = New System.Drawing.Size(640, 270)
        Me.P05.TabIndex = 52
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
        Me.txt_lSr.InputTyp = CType(0, Short)
        Me.txt_lSr.Linked = Nothing
        Me.txt_lSr.Location = New System.Drawing.Point(385, 195)
        Me.txt_lSr.MaxDef = 0R
        Me.txt_lSr.MaxDefInclude = False
        Me.txt_lSr.MinDef = 0R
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
        Me.txt_dSr.InputTyp = CType(0, Short)
        Me.txt_dSr.Linked = Nothing
        Me.txt_dSr.Location = New System.Drawing.Point(385, 140)
        Me.txt_dSr.MaxDef = 0R
        Me.txt_dSr.MaxDefInclude = False
        Me.txt_dSr.MinDef = 0R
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
        Me.txt_Kopfform.InputTyp = CType(0, Short)
        Me.txt_Kopfform.Linked = Nothing
        Me.txt_Kopfform.Location = New System.Drawing.Point(385, 85)
        Me.txt_Kopfform.MaxDef = 0R
        Me.txt_Kopfform.MaxDefInclude = False
        Me.txt_Kopfform.MinDef = 0R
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
        Me.txt_SrTyp.InputTyp = CType(0, Short)
        Me.txt_SrTyp.Linked = Nothing
        Me.txt_SrTyp.Location = New System.Drawing.Point(385, 30)
        Me.txt_SrTyp.MaxDef = 0R
        Me.txt_SrTyp.MaxDefInclude = False
        Me.txt_SrTyp.MinDef = 0R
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
        Me.Tree_VM.Location = New System.Drawing.Point(5, 5)
        Me.Tree_VM.Name = "Tree_VM"
        Me.Tree_VM.Size = New System.Drawing.Size(368, 260)
        Me.Tree_VM.TabIndex = 1
        '
        'P04
        '
        Me.P04.Controls.Add(Me.TabConLoads)
        Me.P04.Location = New System.Drawing.Point(1028, 9)
        Me.P04.Name = "P04"
        Me.P04.Size = New System.Drawing.Size(640, 270)
        Me.P04.TabIndex = 51
        '
        'TabConLoads
        '
        Me.TabConLoads.Controls.Add(Me.TabPage1)
        Me.TabConLoads.Controls.Add(Me.TabPage2)
        Me.TabConLoads.Controls.Add(Me.TabPage3)
        Me.TabConLoads.HotTrack = True
        Me.TabConLoads.ImageList = Me.MyLoadImageList
        Me.TabConLoads.Location = New System.Drawing.Point(1, 1)
        Me.TabConLoads.Name = "TabConLoads"
        Me.TabConLoads.SelectedIndex = 0
        Me.TabConLoads.Size = New System.Drawing.Size(638, 265)
        Me.TabConLoads.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txt_LastTyp11)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 71)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabPage1.Size = New System.Drawing.Size(630, 190)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txt_LastTyp11
        '
        Me.txt_LastTyp11.DefaultValue = Nothing
        Me.txt_LastTyp11.DiplayText = Nothing
        Me.txt_LastTyp11.ErrorNr = 0
        Me.txt_LastTyp11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_LastTyp11.Format = Nothing
        Me.txt_LastTyp11.GrpIndex = 0
        Me.txt_LastTyp11.InputTyp = CType(0, Short)
        Me.txt_LastTyp11.Linked = Nothing
        Me.txt_LastTyp11.Location = New System.Drawing.Point(6, 6)
        Me.txt_LastTyp11.MaxDef = 0R
        Me.txt_LastTyp11.MaxDefInclude = False
        Me.txt_LastTyp11.MaxLength = 0
        Me.txt_LastTyp11.MinDef = 0R
        Me.txt_LastTyp11.MinDefInclude = False
        Me.txt_LastTyp11.MustInput = False
        Me.txt_LastTyp11.Name = "txt_LastTyp11"
        Me.txt_LastTyp11.Size = New System.Drawing.Size(456, 21)
        Me.txt_LastTyp11.TabIndex = 93
        Me.txt_LastTyp11.Tag = ""
        Me.txt_LastTyp11.Text = "txt_LastTyp11"
        Me.txt_LastTyp11.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txt_LastTyp21)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 71)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(630, 190)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txt_LastTyp21
        '
        Me.txt_LastTyp21.DefaultValue = Nothing
        Me.txt_LastTyp21.DiplayText = Nothing
        Me.txt_LastTyp21.ErrorNr = 0
        Me.txt_LastTyp21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_LastTyp21.Format = Nothing
        Me.txt_LastTyp21.GrpIndex = 0
        Me.txt_LastTyp21.InputTyp = CType(0, Short)
        Me.txt_LastTyp21.Linked = Nothing
        Me.txt_LastTyp21.Location = New System.Drawing.Point(6, 6)
        Me.txt_LastTyp21.MaxDef = 0R
        Me.txt_LastTyp21.MaxDefInclude = False
        Me.txt_LastTyp21.MaxLength = 0
        Me.txt_LastTyp21.MinDef = 0R
        Me.txt_LastTyp21.MinDefInclude = False
        Me.txt_LastTyp21.MustInput = False
        Me.txt_LastTyp21.Name = "txt_LastTyp21"
        Me.txt_LastTyp21.Size = New System.Drawing.Size(456, 21)
        Me.txt_LastTyp21.TabIndex = 94
        Me.txt_LastTyp21.Tag = ""
        Me.txt_LastTyp21.Text = "txt_LastTyp21"
        Me.txt_LastTyp21.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txt_LastTyp31)
        Me.TabPage3.ImageIndex = 2
        Me.TabPage3.Location = New System.Drawing.Point(4, 71)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(630, 190)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txt_LastTyp31
        '
        Me.txt_LastTyp31.DefaultValue = Nothing
        Me.txt_LastTyp31.DiplayText = Nothing
        Me.txt_LastTyp31.ErrorNr = 0
        Me.txt_LastTyp31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_LastTyp31.Format = Nothing
        Me.txt_LastTyp31.GrpIndex = 0
        Me.txt_LastTyp31.InputTyp = CType(0, Short)
        Me.txt_LastTyp31.Linked = Nothing
        Me.txt_LastTyp31.Location = New System.Drawing.Point(3, 6)
        Me.txt_LastTyp31.MaxDef = 0R
        Me.txt_LastTyp31.MaxDefInclude = False
        Me.txt_LastTyp31.MaxLength = 0
        Me.txt_LastTyp31.MinDef = 0R
        Me.txt_LastTyp31.MinDefInclude = False
        Me.txt_LastTyp31.MustInput = False
        Me.txt_LastTyp31.Name = "txt_LastTyp31"
        Me.txt_LastTyp31.Size = New System.Drawing.Size(456, 21)
        Me.txt_LastTyp31.TabIndex = 95
        Me.txt_LastTyp31.Tag = ""
        Me.txt_LastTyp31.Text = "txt_LastTyp31"
        Me.txt_LastTyp31.Visible = False
        '
        'MyLoadImageList
        '
        Me.MyLoadImageList.ImageStream = CType(resources.GetObject("MyLoadImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.MyLoadImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.MyLoadImageList.Images.SetKeyName(0, "qz.png")
        Me.MyLoadImageList.Images.SetKeyName(1, "qz_t.png")
        Me.MyLoadImageList.Images.SetKeyName(2, "Fz.png")
        '
        'P03
        '
        Me.P03.Controls.Add(Me.grp33)
        Me.P03.Controls.Add(Me.grp32)
        Me.P03.Controls.Add(Me.grp31)
        Me.P03.Location = New System.Drawing.Point(11, 582)
        Me.P03.Name = "P03"
        Me.P03.Size = New System.Drawing.Size(640, 270)
        Me.P03.TabIndex = 47
        '
        'grp33
        '
        Me.grp33.Controls.Add(Me.txt_CHECK_Stoss)
        Me.grp33.Controls.Add(Me.CHECK_Stoss)
        Me.grp33.Controls.Add(Me.txt_hBeton)
        Me.grp33.Controls.Add(Me.lab_t35index)
        Me.grp33.Controls.Add(Me.lab_t35unit)
        Me.grp33.Controls.Add(Me.lab_t35symbol)
        Me.grp33.Controls.Add(Me.lab_t35head)
        Me.grp33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp33.Location = New System.Drawing.Point(325, 170)
        Me.grp33.Name = "grp33"
        Me.grp33.Size = New System.Drawing.Size(310, 95)
        Me.grp33.TabIndex = 27
        Me.grp33.TabStop = False
        Me.grp33.Text = "grp33"
        '
        'txt_CHECK_Stoss
        '
        Me.txt_CHECK_Stoss.DefaultValue = Nothing
        Me.txt_CHECK_Stoss.DiplayText = Nothing
        Me.txt_CHECK_Stoss.ErrorNr = 0
        Me.txt_CHECK_Stoss.Format = Nothing
        Me.txt_CHECK_Stoss.GrpIndex = 0
        Me.txt_CHECK_Stoss.InputTyp = CType(0, Short)
        Me.txt_CHECK_Stoss.Linked = Nothing
        Me.txt_CHECK_Stoss.Location = New System.Drawing.Point(221, 66)
        Me.txt_CHECK_Stoss.MaxDef = 0R
        Me.txt_CHECK_Stoss.MaxDefInclude = False
        Me.txt_CHECK_Stoss.MinDef = 0R
        Me.txt_CHECK_Stoss.MinDefInclude = False
        Me.txt_CHECK_Stoss.MustInput = False
        Me.txt_CHECK_Stoss.Name = "txt_CHECK_Stoss"
        Me.txt_CHECK_Stoss.Size = New System.Drawing.Size(78, 21)
        Me.txt_CHECK_Stoss.TabIndex = 78
        Me.txt_CHECK_Stoss.Tag = "CHECK_Stoss"
        Me.txt_CHECK_Stoss.Text = "txt_CHECK_Stoss"
        Me.txt_CHECK_Stoss.Visible = False
        '
        'CHECK_Stoss
        '
        Me.CHECK_Stoss.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHECK_Stoss.Location = New System.Drawing.Point(10, 64)
        Me.CHECK_Stoss.Name = "CHECK_Stoss"
        Me.CHECK_Stoss.Size = New System.Drawing.Size(291, 25)
        Me.CHECK_Stoss.TabIndex = 44
        Me.CHECK_Stoss.Text = "CHECK_Stoss"
        Me.CHECK_Stoss.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHECK_Stoss.UseVisualStyleBackColor = True
        '
        'txt_hBeton
        '
        Me.txt_hBeton.DefaultValue = Nothing
        Me.txt_hBeton.DiplayText = Nothing
        Me.txt_hBeton.ErrorNr = 0
        Me.txt_hBeton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_hBeton.Format = Nothing
        Me.txt_hBeton.GrpIndex = 0
        Me.txt_hBeton.InputTyp = CType(0, Short)
        Me.txt_hBeton.Linked = Nothing
        Me.txt_hBeton.Location = New System.Drawing.Point(217, 21)
        Me.txt_hBeton.MaxDef = 0R
        Me.txt_hBeton.MaxDefInclude = False
        Me.txt_hBeton.MinDef = 0R
        Me.txt_hBeton.MinDefInclude = False
        Me.txt_hBeton.MustInput = False
        Me.txt_hBeton.Name = "txt_hBeton"
        Me.txt_hBeton.Size = New System.Drawing.Size(42, 20)
        Me.txt_hBeton.TabIndex = 39
        Me.txt_hBeton.Text = "txt_hBeton"
        '
        'lab_t35index
        '
        Me.lab_t35index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t35index.Location = New System.Drawing.Point(193, 35)
        Me.lab_t35index.Name = "lab_t35index"
        Me.lab_t35index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t35index.TabIndex = 43
        Me.lab_t35index.Text = "35"
        '
        'lab_t35unit
        '
        Me.lab_t35unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t35unit.Location = New System.Drawing.Point(277, 25)
        Me.lab_t35unit.Name = "lab_t35unit"
        Me.lab_t35unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t35unit.TabIndex = 42
        Me.lab_t35unit.Text = "35"
        '
        'lab_t35symbol
        '
        Me.lab_t35symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t35symbol.Location = New System.Drawing.Point(173, 25)
        Me.lab_t35symbol.Name = "lab_t35symbol"
        Me.lab_t35symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t35symbol.TabIndex = 41
        Me.lab_t35symbol.Text = "35"
        Me.lab_t35symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t35head
        '
        Me.lab_t35head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t35head.Location = New System.Drawing.Point(8, 25)
        Me.lab_t35head.Name = "lab_t35head"
        Me.lab_t35head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t35head.TabIndex = 40
        Me.lab_t35head.Text = "lab_t35head"
        '
        'grp32
        '
        Me.grp32.Controls.Add(Me.txt_hT2)
        Me.grp32.Controls.Add(Me.lab_t34index)
        Me.grp32.Controls.Add(Me.lab_t34unit)
        Me.grp32.Controls.Add(Me.lab_t34symbol)
        Me.grp32.Controls.Add(Me.lab_t34head)
        Me.grp32.Controls.Add(Me.txt_FKLBauteil2)
        Me.grp32.Controls.Add(Me.txt_MatBauteil2)
        Me.grp32.Controls.Add(Me.lab_FKLBauteil2)
        Me.grp32.Controls.Add(Me.dd_FKLBauteil2)
        Me.grp32.Controls.Add(Me.lab_MatBauteil2)
        Me.grp32.Controls.Add(Me.dd_MatBauteil2)
        Me.grp32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp32.Location = New System.Drawing.Point(325, 5)
        Me.grp32.Name = "grp32"
        Me.grp32.Size = New System.Drawing.Size(310, 155)
        Me.grp32.TabIndex = 26
        Me.grp32.TabStop = False
        Me.grp32.Text = "grp32"
        '
        'txt_hT2
        '
        Me.txt_hT2.DefaultValue = Nothing
        Me.txt_hT2.DiplayText = Nothing
        Me.txt_hT2.ErrorNr = 0
        Me.txt_hT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_hT2.Format = Nothing
        Me.txt_hT2.GrpIndex = 0
        Me.txt_hT2.InputTyp = CType(0, Short)
        Me.txt_hT2.Linked = Nothing
        Me.txt_hT2.Location = New System.Drawing.Point(216, 126)
        Me.txt_hT2.MaxDef = 0R
        Me.txt_hT2.MaxDefInclude = False
        Me.txt_hT2.MinDef = 0R
        Me.txt_hT2.MinDefInclude = False
        Me.txt_hT2.MustInput = False
        Me.txt_hT2.Name = "txt_hT2"
        Me.txt_hT2.Size = New System.Drawing.Size(42, 20)
        Me.txt_hT2.TabIndex = 3
        Me.txt_hT2.Text = "txt_hT2"
        '
        'lab_t34index
        '
        Me.lab_t34index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t34index.Location = New System.Drawing.Point(192, 138)
        Me.lab_t34index.Name = "lab_t34index"
        Me.lab_t34index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t34index.TabIndex = 38
        Me.lab_t34index.Text = "34"
        '
        'lab_t34unit
        '
        Me.lab_t34unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t34unit.Location = New System.Drawing.Point(276, 130)
        Me.lab_t34unit.Name = "lab_t34unit"
        Me.lab_t34unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t34unit.TabIndex = 37
        Me.lab_t34unit.Text = "34"
        '
        'lab_t34symbol
        '
        Me.lab_t34symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t34symbol.Location = New System.Drawing.Point(172, 130)
        Me.lab_t34symbol.Name = "lab_t34symbol"
        Me.lab_t34symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t34symbol.TabIndex = 36
        Me.lab_t34symbol.Text = "34"
        Me.lab_t34symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t34head
        '
        Me.lab_t34head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t34head.Location = New System.Drawing.Point(8, 130)
        Me.lab_t34head.Name = "lab_t34head"
        Me.lab_t34head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t34head.TabIndex = 35
        Me.lab_t34head.Text = "lab_t34head"
        '
        'txt_FKLBauteil2
        '
        Me.txt_FKLBauteil2.DefaultValue = Nothing
        Me.txt_FKLBauteil2.DiplayText = Nothing
        Me.txt_FKLBauteil2.ErrorNr = 0
        Me.txt_FKLBauteil2.Format = Nothing
        Me.txt_FKLBauteil2.GrpIndex = 0
        Me.txt_FKLBauteil2.InputTyp = CType(0, Short)
        Me.txt_FKLBauteil2.Linked = Nothing
        Me.txt_FKLBauteil2.Location = New System.Drawing.Point(182, 76)
        Me.txt_FKLBauteil2.MaxDef = 0R
        Me.txt_FKLBauteil2.MaxDefInclude = False
        Me.txt_FKLBauteil2.MinDef = 0R
        Me.txt_FKLBauteil2.MinDefInclude = False
        Me.txt_FKLBauteil2.MustInput = False
        Me.txt_FKLBauteil2.Name = "txt_FKLBauteil2"
        Me.txt_FKLBauteil2.Size = New System.Drawing.Size(126, 21)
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
        Me.txt_MatBauteil2.InputTyp = CType(0, Short)
        Me.txt_MatBauteil2.Linked = Nothing
        Me.txt_MatBauteil2.Location = New System.Drawing.Point(182, 24)
        Me.txt_MatBauteil2.MaxDef = 0R
        Me.txt_MatBauteil2.MaxDefInclude = False
        Me.txt_MatBauteil2.MinDef = 0R
        Me.txt_MatBauteil2.MinDefInclude = False
        Me.txt_MatBauteil2.MustInput = False
        Me.txt_MatBauteil2.Name = "txt_MatBauteil2"
        Me.txt_MatBauteil2.Size = New System.Drawing.Size(126, 21)
        Me.txt_MatBauteil2.TabIndex = 26
        Me.txt_MatBauteil2.Tag = "dd_MatBauteil2"
        Me.txt_MatBauteil2.Text = "txt_MatBauteil2"
        Me.txt_MatBauteil2.Visible = False
        '
        'lab_FKLBauteil2
        '
        Me.lab_FKLBauteil2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_FKLBauteil2.Location = New System.Drawing.Point(8, 75)
        Me.lab_FKLBauteil2.Name = "lab_FKLBauteil2"
        Me.lab_FKLBauteil2.Size = New System.Drawing.Size(272, 16)
        Me.lab_FKLBauteil2.TabIndex = 3
        Me.lab_FKLBauteil2.Text = "lab_FKLBauteil2"
        '
        'dd_FKLBauteil2
        '
        Me.dd_FKLBauteil2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_FKLBauteil2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_FKLBauteil2.Location = New System.Drawing.Point(8, 95)
        Me.dd_FKLBauteil2.Name = "dd_FKLBauteil2"
        Me.dd_FKLBauteil2.Size = New System.Drawing.Size(276, 21)
        Me.dd_FKLBauteil2.TabIndex = 1
        '
        'lab_MatBauteil2
        '
        Me.lab_MatBauteil2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_MatBauteil2.Location = New System.Drawing.Point(8, 25)
        Me.lab_MatBauteil2.Name = "lab_MatBauteil2"
        Me.lab_MatBauteil2.Size = New System.Drawing.Size(272, 16)
        Me.lab_MatBauteil2.TabIndex = 1
        Me.lab_MatBauteil2.Text = "lab_MatBauteil2"
        '
        'dd_MatBauteil2
        '
        Me.dd_MatBauteil2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_MatBauteil2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_MatBauteil2.Location = New System.Drawing.Point(8, 45)
        Me.dd_MatBauteil2.Name = "dd_MatBauteil2"
        Me.dd_MatBauteil2.Size = New System.Drawing.Size(276, 21)
        Me.dd_MatBauteil2.TabIndex = 0
        '
        'grp31
        '
        Me.grp31.Controls.Add(Me.txt_bT2)
        Me.grp31.Controls.Add(Me.lab_t33index)
        Me.grp31.Controls.Add(Me.lab_t33unit)
        Me.grp31.Controls.Add(Me.lab_t33symbol)
        Me.grp31.Controls.Add(Me.lab_t33head)
        Me.grp31.Controls.Add(Me.txt_hT1)
        Me.grp31.Controls.Add(Me.lab_t32index)
        Me.grp31.Controls.Add(Me.lab_t32unit)
        Me.grp31.Controls.Add(Me.lab_t32symbol)
        Me.grp31.Controls.Add(Me.lab_t32head)
        Me.grp31.Controls.Add(Me.txt_bT1)
        Me.grp31.Controls.Add(Me.lab_t31index)
        Me.grp31.Controls.Add(Me.lab_t31unit)
        Me.grp31.Controls.Add(Me.lab_t31symbol)
        Me.grp31.Controls.Add(Me.lab_t31head)
        Me.grp31.Controls.Add(Me.txt_FKLBauteil1)
        Me.grp31.Controls.Add(Me.txt_MatBauteil1)
        Me.grp31.Controls.Add(Me.lab_FKLBauteil1)
        Me.grp31.Controls.Add(Me.dd_FKLBauteil1)
        Me.grp31.Controls.Add(Me.lab_MatBauteil1)
        Me.grp31.Controls.Add(Me.dd_MatBauteil1)
        Me.grp31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp31.Location = New System.Drawing.Point(5, 5)
        Me.grp31.Name = "grp31"
        Me.grp31.Size = New System.Drawing.Size(310, 260)
        Me.grp31.TabIndex = 25
        Me.grp31.TabStop = False
        Me.grp31.Text = "grp31"
        '
        'txt_bT2
        '
        Me.txt_bT2.DefaultValue = Nothing
        Me.txt_bT2.DiplayText = Nothing
        Me.txt_bT2.ErrorNr = 0
        Me.txt_bT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bT2.Format = Nothing
        Me.txt_bT2.GrpIndex = 0
        Me.txt_bT2.InputTyp = CType(0, Short)
        Me.txt_bT2.Linked = Nothing
        Me.txt_bT2.Location = New System.Drawing.Point(218, 186)
        Me.txt_bT2.MaxDef = 0R
        Me.txt_bT2.MaxDefInclude = False
        Me.txt_bT2.MinDef = 0R
        Me.txt_bT2.MinDefInclude = False
        Me.txt_bT2.MustInput = False
        Me.txt_bT2.Name = "txt_bT2"
        Me.txt_bT2.Size = New System.Drawing.Size(42, 20)
        Me.txt_bT2.TabIndex = 39
        Me.txt_bT2.Text = "txt_bT2"
        '
        'lab_t33index
        '
        Me.lab_t33index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33index.Location = New System.Drawing.Point(193, 198)
        Me.lab_t33index.Name = "lab_t33index"
        Me.lab_t33index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t33index.TabIndex = 43
        Me.lab_t33index.Text = "33"
        '
        'lab_t33unit
        '
        Me.lab_t33unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33unit.Location = New System.Drawing.Point(278, 190)
        Me.lab_t33unit.Name = "lab_t33unit"
        Me.lab_t33unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t33unit.TabIndex = 42
        Me.lab_t33unit.Text = "33"
        '
        'lab_t33symbol
        '
        Me.lab_t33symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33symbol.Location = New System.Drawing.Point(173, 190)
        Me.lab_t33symbol.Name = "lab_t33symbol"
        Me.lab_t33symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t33symbol.TabIndex = 41
        Me.lab_t33symbol.Text = "33"
        Me.lab_t33symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t33head
        '
        Me.lab_t33head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33head.Location = New System.Drawing.Point(8, 190)
        Me.lab_t33head.Name = "lab_t33head"
        Me.lab_t33head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t33head.TabIndex = 40
        Me.lab_t33head.Text = "lab_t33head"
        '
        'txt_hT1
        '
        Me.txt_hT1.DefaultValue = Nothing
        Me.txt_hT1.DiplayText = Nothing
        Me.txt_hT1.ErrorNr = 0
        Me.txt_hT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_hT1.Format = Nothing
        Me.txt_hT1.GrpIndex = 0
        Me.txt_hT1.InputTyp = CType(0, Short)
        Me.txt_hT1.Linked = Nothing
        Me.txt_hT1.Location = New System.Drawing.Point(218, 156)
        Me.txt_hT1.MaxDef = 0R
        Me.txt_hT1.MaxDefInclude = False
        Me.txt_hT1.MinDef = 0R
        Me.txt_hT1.MinDefInclude = False
        Me.txt_hT1.MustInput = False
        Me.txt_hT1.Name = "txt_hT1"
        Me.txt_hT1.Size = New System.Drawing.Size(42, 20)
        Me.txt_hT1.TabIndex = 3
        Me.txt_hT1.Text = "txt_hT1"
        '
        'lab_t32index
        '
        Me.lab_t32index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32index.Location = New System.Drawing.Point(193, 168)
        Me.lab_t32index.Name = "lab_t32index"
        Me.lab_t32index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t32index.TabIndex = 38
        Me.lab_t32index.Text = "32"
        '
        'lab_t32unit
        '
        Me.lab_t32unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32unit.Location = New System.Drawing.Point(278, 160)
        Me.lab_t32unit.Name = "lab_t32unit"
        Me.lab_t32unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t32unit.TabIndex = 37
        Me.lab_t32unit.Text = "32"
        '
        'lab_t32symbol
        '
        Me.lab_t32symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32symbol.Location = New System.Drawing.Point(173, 160)
        Me.lab_t32symbol.Name = "lab_t32symbol"
        Me.lab_t32symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t32symbol.TabIndex = 36
        Me.lab_t32symbol.Text = "32"
        Me.lab_t32symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t32head
        '
        Me.lab_t32head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32head.Location = New System.Drawing.Point(8, 160)
        Me.lab_t32head.Name = "lab_t32head"
        Me.lab_t32head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t32head.TabIndex = 35
        Me.lab_t32head.Text = "lab_t32head"
        '
        'txt_bT1
        '
        Me.txt_bT1.DefaultValue = Nothing
        Me.txt_bT1.DiplayText = Nothing
        Me.txt_bT1.ErrorNr = 0
        Me.txt_bT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bT1.Format = Nothing
        Me.txt_bT1.GrpIndex = 0
        Me.txt_bT1.InputTyp = CType(0, Short)
        Me.txt_bT1.Linked = Nothing
        Me.txt_bT1.Location = New System.Drawing.Point(218, 126)
        Me.txt_bT1.MaxDef = 0R
        Me.txt_bT1.MaxDefInclude = False
        Me.txt_bT1.MinDef = 0R
        Me.txt_bT1.MinDefInclude = False
        Me.txt_bT1.MustInput = False
        Me.txt_bT1.Name = "txt_bT1"
        Me.txt_bT1.Size = New System.Drawing.Size(42, 20)
        Me.txt_bT1.TabIndex = 2
        Me.txt_bT1.Text = "txt_bT1"
        '
        'lab_t31index
        '
        Me.lab_t31index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31index.Location = New System.Drawing.Point(193, 138)
        Me.lab_t31index.Name = "lab_t31index"
        Me.lab_t31index.Size = New System.Drawing.Size(20, 16)
        Me.lab_t31index.TabIndex = 33
        Me.lab_t31index.Text = "31"
        '
        'lab_t31unit
        '
        Me.lab_t31unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31unit.Location = New System.Drawing.Point(278, 130)
        Me.lab_t31unit.Name = "lab_t31unit"
        Me.lab_t31unit.Size = New System.Drawing.Size(25, 16)
        Me.lab_t31unit.TabIndex = 32
        Me.lab_t31unit.Text = "31"
        '
        'lab_t31symbol
        '
        Me.lab_t31symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31symbol.Location = New System.Drawing.Point(173, 130)
        Me.lab_t31symbol.Name = "lab_t31symbol"
        Me.lab_t31symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t31symbol.TabIndex = 31
        Me.lab_t31symbol.Text = "31"
        Me.lab_t31symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t31head
        '
        Me.lab_t31head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31head.Location = New System.Drawing.Point(8, 130)
        Me.lab_t31head.Name = "lab_t31head"
        Me.lab_t31head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t31head.TabIndex = 30
        Me.lab_t31head.Text = "lab_t31head"
        '
        'txt_FKLBauteil1
        '
        Me.txt_FKLBauteil1.DefaultValue = Nothing
        Me.txt_FKLBauteil1.DiplayText = Nothing
        Me.txt_FKLBauteil1.ErrorNr = 0
        Me.txt_FKLBauteil1.Format = Nothing
        Me.txt_FKLBauteil1.GrpIndex = 0
        Me.txt_FKLBauteil1.InputTyp = CType(0, Short)
        Me.txt_FKLBauteil1.Linked = Nothing
        Me.txt_FKLBauteil1.Location = New System.Drawing.Point(187, 76)
        Me.txt_FKLBauteil1.MaxDef = 0R
        Me.txt_FKLBauteil1.MaxDefInclude = False
        Me.txt_FKLBauteil1.MinDef = 0R
        Me.txt_FKLBauteil1.MinDefInclude = False
        Me.txt_FKLBauteil1.MustInput = False
        Me.txt_FKLBauteil1.Name = "txt_FKLBauteil1"
        Me.txt_FKLBauteil1.Size = New System.Drawing.Size(121, 21)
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
        Me.txt_MatBauteil1.InputTyp = CType(0, Short)
        Me.txt_MatBauteil1.Linked = Nothing
        Me.txt_MatBauteil1.Location = New System.Drawing.Point(187, 24)
        Me.txt_MatBauteil1.MaxDef = 0R
        Me.txt_MatBauteil1.MaxDefInclude = False
        Me.txt_MatBauteil1.MinDef = 0R
        Me.txt_MatBauteil1.MinDefInclude = False
        Me.txt_MatBauteil1.MustInput = False
        Me.txt_MatBauteil1.Name = "txt_MatBauteil1"
        Me.txt_MatBauteil1.Size = New System.Drawing.Size(121, 21)
        Me.txt_MatBauteil1.TabIndex = 26
        Me.txt_MatBauteil1.Tag = "dd_MatBauteil1"
        Me.txt_MatBauteil1.Text = "txt_MatBauteil1"
        Me.txt_MatBauteil1.Visible = False
        '
        'lab_FKLBauteil1
        '
        Me.lab_FKLBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_FKLBauteil1.Location = New System.Drawing.Point(8, 75)
        Me.lab_FKLBauteil1.Name = "lab_FKLBauteil1"
        Me.lab_FKLBauteil1.Size = New System.Drawing.Size(272, 16)
        Me.lab_FKLBauteil1.TabIndex = 3
        Me.lab_FKLBauteil1.Text = "lab_FKLBauteil1"
        '
        'dd_FKLBauteil1
        '
        Me.dd_FKLBauteil1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_FKLBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_FKLBauteil1.Location = New System.Drawing.Point(8, 95)
        Me.dd_FKLBauteil1.Name = "dd_FKLBauteil1"
        Me.dd_FKLBauteil1.Size = New System.Drawing.Size(276, 21)
        Me.dd_FKLBauteil1.TabIndex = 1
        '
        'lab_MatBauteil1
        '
        Me.lab_MatBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_MatBauteil1.Location = New System.Drawing.Point(8, 25)
        Me.lab_MatBauteil1.Name = "lab_MatBauteil1"
        Me.lab_MatBauteil1.Size = New System.Drawing.Size(272, 16)
        Me.lab_MatBauteil1.TabIndex = 1
        Me.lab_MatBauteil1.Text = "lab_MatBauteil1"
        '
        'dd_MatBauteil1
        '
        Me.dd_MatBauteil1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_MatBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_MatBauteil1.Location = New System.Drawing.Point(8, 45)
        Me.dd_MatBauteil1.Name = "dd_MatBauteil1"
        Me.dd_MatBauteil1.Size = New System.Drawing.Size(276, 21)
        Me.dd_MatBauteil1.TabIndex = 0
        '
        'P02
        '
        Me.P02.Controls.Add(Me.grp23)
        Me.P02.Controls.Add(Me.grp22)
        Me.P02.Controls.Add(Me.grp21)
        Me.P02.Location = New System.Drawing.Point(11, 295)
        Me.P02.Name = "P02"
        Me.P02.Size = New System.Drawing.Size(640, 270)
        Me.P02.TabIndex = 46
        '
        'grp23
        '
        Me.grp23.Controls.Add(Me.txt_CHECK_Wand)
        Me.grp23.Controls.Add(Me.CHECKBOX_Wand)
        Me.grp23.Location = New System.Drawing.Point(5, 197)
        Me.grp23.Name = "grp23"
        Me.grp23.Size = New System.Drawing.Size(627, 68)
        Me.grp23.TabIndex = 25
        Me.grp23.TabStop = False
        Me.grp23.Text = "grp23"
        '
        'txt_CHECK_Wand
        '
        Me.txt_CHECK_Wand.DefaultValue = Nothing
        Me.txt_CHECK_Wand.DiplayText = Nothing
        Me.txt_CHECK_Wand.ErrorNr = 0
        Me.txt_CHECK_Wand.Format = Nothing
        Me.txt_CHECK_Wand.GrpIndex = 0
        Me.txt_CHECK_Wand.InputTyp = CType(0, Short)
        Me.txt_CHECK_Wand.Linked = Nothing
        Me.txt_CHECK_Wand.Location = New System.Drawing.Point(502, 33)
        Me.txt_CHECK_Wand.MaxDef = 0R
        Me.txt_CHECK_Wand.MaxDefInclude = False
        Me.txt_CHECK_Wand.MinDef = 0R
        Me.txt_CHECK_Wand.MinDefInclude = False
        Me.txt_CHECK_Wand.MustInput = False
        Me.txt_CHECK_Wand.Name = "txt_CHECK_Wand"
        Me.txt_CHECK_Wand.Size = New System.Drawing.Size(78, 20)
        Me.txt_CHECK_Wand.TabIndex = 80
        Me.txt_CHECK_Wand.Tag = "CHECKBOX_Wand"
        Me.txt_CHECK_Wand.Text = "txt_CHECK_Wand"
        Me.txt_CHECK_Wand.Visible = False
        '
        'CHECKBOX_Wand
        '
        Me.CHECKBOX_Wand.Appearance = System.Windows.Forms.Appearance.Button
        Me.CHECKBOX_Wand.Location = New System.Drawing.Point(5, 22)
        Me.CHECKBOX_Wand.Name = "CHECKBOX_Wand"
        Me.CHECKBOX_Wand.Size = New System.Drawing.Size(618, 40)
        Me.CHECKBOX_Wand.TabIndex = 79
        Me.CHECKBOX_Wand.Text = "CHECKBOX_Wand"
        Me.CHECKBOX_Wand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CHECKBOX_Wand.UseVisualStyleBackColor = True
        '
        'grp22
        '
        Me.grp22.Controls.Add(Me.txt_VerbundSys)
        Me.grp22.Controls.Add(Me.opt22D)
        Me.grp22.Controls.Add(Me.opt22C)
        Me.grp22.Controls.Add(Me.opt22B)
        Me.grp22.Controls.Add(Me.opt22A)
        Me.grp22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp22.Location = New System.Drawing.Point(3, 100)
        Me.grp22.Name = "grp22"
        Me.grp22.Size = New System.Drawing.Size(630, 89)
        Me.grp22.TabIndex = 24
        Me.grp22.TabStop = False
        Me.grp22.Text = "grp22"
        '
        'txt_VerbundSys
        '
        Me.txt_VerbundSys.DefaultValue = Nothing
        Me.txt_VerbundSys.DiplayText = Nothing
        Me.txt_VerbundSys.ErrorNr = 0
        Me.txt_VerbundSys.Format = Nothing
        Me.txt_VerbundSys.GrpIndex = 0
        Me.txt_VerbundSys.InputTyp = CType(0, Short)
        Me.txt_VerbundSys.Linked = Nothing
        Me.txt_VerbundSys.Location = New System.Drawing.Point(504, 0)
        Me.txt_VerbundSys.MaxDef = 0R
        Me.txt_VerbundSys.MaxDefInclude = False
        Me.txt_VerbundSys.MinDef = 0R
        Me.txt_VerbundSys.MinDefInclude = False
        Me.txt_VerbundSys.MustInput = False
        Me.txt_VerbundSys.Name = "txt_VerbundSys"
        Me.txt_VerbundSys.Size = New System.Drawing.Size(117, 21)
        Me.txt_VerbundSys.TabIndex = 50
        Me.txt_VerbundSys.Tag = "RadioButton"
        Me.txt_VerbundSys.Text = "txt_VerbundSys"
        Me.txt_VerbundSys.Visible = False
        '
        'opt22D
        '
        Me.opt22D.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt22D.Image = CType(resources.GetObject("opt22D.Image"), System.Drawing.Image)
        Me.opt22D.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt22D.Location = New System.Drawing.Point(470, 22)
        Me.opt22D.Name = "opt22D"
        Me.opt22D.Size = New System.Drawing.Size(155, 65)
        Me.opt22D.TabIndex = 64
        Me.opt22D.Tag = ""
        Me.opt22D.Text = "opt22D"
        Me.opt22D.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'opt22C
        '
        Me.opt22C.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt22C.Image = CType(resources.GetObject("opt22C.Image"), System.Drawing.Image)
        Me.opt22C.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt22C.Location = New System.Drawing.Point(315, 22)
        Me.opt22C.Name = "opt22C"
        Me.opt22C.Size = New System.Drawing.Size(155, 65)
        Me.opt22C.TabIndex = 49
        Me.opt22C.Tag = ""
        Me.opt22C.Text = "opt22C"
        Me.opt22C.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'opt22B
        '
        Me.opt22B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt22B.Image = CType(resources.GetObject("opt22B.Image"), System.Drawing.Image)
        Me.opt22B.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt22B.Location = New System.Drawing.Point(160, 22)
        Me.opt22B.Name = "opt22B"
        Me.opt22B.Size = New System.Drawing.Size(155, 65)
        Me.opt22B.TabIndex = 48
        Me.opt22B.Tag = ""
        Me.opt22B.Text = "opt22B"
        Me.opt22B.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'opt22A
        '
        Me.opt22A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt22A.Image = CType(resources.GetObject("opt22A.Image"), System.Drawing.Image)
        Me.opt22A.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt22A.Location = New System.Drawing.Point(5, 22)
        Me.opt22A.Name = "opt22A"
        Me.opt22A.Size = New System.Drawing.Size(155, 65)
        Me.opt22A.TabIndex = 47
        Me.opt22A.Tag = ""
        Me.opt22A.Text = "opt22A"
        Me.opt22A.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'grp21
        '
        Me.grp21.Controls.Add(Me.txt_Konstruktion)
        Me.grp21.Controls.Add(Me.opt21D)
        Me.grp21.Controls.Add(Me.opt21C)
        Me.grp21.Controls.Add(Me.opt21B)
        Me.grp21.Controls.Add(Me.opt21A)
        Me.grp21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp21.Location = New System.Drawing.Point(5, 5)
        Me.grp21.Name = "grp21"
        Me.grp21.Size = New System.Drawing.Size(630, 89)
        Me.grp21.TabIndex = 23
        Me.grp21.TabStop = False
        Me.grp21.Text = "grp21"
        '
        'txt_Konstruktion
        '
        Me.txt_Konstruktion.DefaultValue = Nothing
        Me.txt_Konstruktion.DiplayText = Nothing
        Me.txt_Konstruktion.ErrorNr = 0
        Me.txt_Konstruktion.Format = Nothing
        Me.txt_Konstruktion.GrpIndex = 0
        Me.txt_Konstruktion.InputTyp = CType(0, Short)
        Me.txt_Konstruktion.Linked = Nothing
        Me.txt_Konstruktion.Location = New System.Drawing.Point(502, 20)
        Me.txt_Konstruktion.MaxDef = 0R
        Me.txt_Konstruktion.MaxDefInclude = False
        Me.txt_Konstruktion.MinDef = 0R
        Me.txt_Konstruktion.MinDefInclude = False
        Me.txt_Konstruktion.MustInput = False
        Me.txt_Konstruktion.Name = "txt_Konstruktion"
        Me.txt_Konstruktion.Size = New System.Drawing.Size(119, 21)
        Me.txt_Konstruktion.TabIndex = 50
        Me.txt_Konstruktion.Tag = "RadioButton"
        Me.txt_Konstruktion.Text = "txt_Konstruktion"
        Me.txt_Konstruktion.Visible = False
        '
        'opt21D
        '
        Me.opt21D.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21D.Image = CType(resources.GetObject("opt21D.Image"), System.Drawing.Image)
        Me.opt21D.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt21D.Location = New System.Drawing.Point(470, 22)
        Me.opt21D.Name = "opt21D"
        Me.opt21D.Size = New System.Drawing.Size(155, 65)
        Me.opt21D.TabIndex = 51
        Me.opt21D.Tag = ""
        Me.opt21D.Text = "opt21D"
        Me.opt21D.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'opt21C
        '
        Me.opt21C.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21C.Image = CType(resources.GetObject("opt21C.Image"), System.Drawing.Image)
        Me.opt21C.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt21C.Location = New System.Drawing.Point(315, 22)
        Me.opt21C.Name = "opt21C"
        Me.opt21C.Size = New System.Drawing.Size(155, 65)
        Me.opt21C.TabIndex = 49
        Me.opt21C.Tag = ""
        Me.opt21C.Text = "opt21C"
        Me.opt21C.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'opt21B
        '
        Me.opt21B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21B.Image = CType(resources.GetObject("opt21B.Image"), System.Drawing.Image)
        Me.opt21B.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt21B.Location = New System.Drawing.Point(160, 22)
        Me.opt21B.Name = "opt21B"
        Me.opt21B.Size = New System.Drawing.Size(155, 65)
        Me.opt21B.TabIndex = 48
        Me.opt21B.Tag = ""
        Me.opt21B.Text = "opt21B"
        Me.opt21B.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'opt21A
        '
        Me.opt21A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21A.Image = CType(resources.GetObject("opt21A.Image"), System.Drawing.Image)
        Me.opt21A.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt21A.Location = New System.Drawing.Point(5, 22)
        Me.opt21A.Name = "opt21A"
        Me.opt21A.Size = New System.Drawing.Size(155, 65)
        Me.opt21A.TabIndex = 47
        Me.opt21A.Tag = ""
        Me.opt21A.Text = "opt21A"
        Me.opt21A.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'P01
        '
        Me.P01.Controls.Add(Me.grp13)
        Me.P01.Controls.Add(Me.grp14)
        Me.P01.Controls.Add(Me.grp11)
        Me.P01.Controls.Add(Me.grp12)
        Me.P01.Location = New System.Drawing.Point(11, 9)
        Me.P01.Name = "P01"
        Me.P01.Size = New System.Drawing.Size(640, 270)
        Me.P01.TabIndex = 44
        '
        'grp13
        '
        Me.grp13.Controls.Add(Me.opt102b)
        Me.grp13.Controls.Add(Me.opt102a)
        Me.grp13.Location = New System.Drawing.Point(215, 130)
        Me.grp13.Name = "grp13"
        Me.grp13.Size = New System.Drawing.Size(205, 134)
        Me.grp13.TabIndex = 128
        Me.grp13.TabStop = False
        Me.grp13.Text = "grp13"
        '
        'opt102b
        '
        Me.opt102b.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt102b.Image = CType(resources.GetObject("opt102b.Image"), System.Drawing.Image)
        Me.opt102b.Location = New System.Drawing.Point(105, 20)
        Me.opt102b.Name = "opt102b"
        Me.opt102b.Size = New System.Drawing.Size(95, 90)
        Me.opt102b.TabIndex = 50
        Me.opt102b.TabStop = True
        Me.opt102b.Text = "RadioButton1"
        Me.opt102b.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.opt102b.UseVisualStyleBackColor = True
        '
        'opt102a
        '
        Me.opt102a.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt102a.Image = CType(resources.GetObject("opt102a.Image"), System.Drawing.Image)
        Me.opt102a.Location = New System.Drawing.Point(5, 20)
        Me.opt102a.Name = "opt102a"
        Me.opt102a.Size = New System.Drawing.Size(95, 90)
        Me.opt102a.TabIndex = 49
        Me.opt102a.TabStop = True
        Me.opt102a.Text = "RadioButton1"
        Me.opt102a.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.opt102a.UseVisualStyleBackColor = True
        '
        'grp14
        '
        Me.grp14.Controls.Add(Me.opt103b)
        Me.grp14.Controls.Add(Me.opt103a)
        Me.grp14.Controls.Add(Me.Label6)
        Me.grp14.Controls.Add(Me.TBox_eM)
        Me.grp14.Location = New System.Drawing.Point(425, 130)
        Me.grp14.Name = "grp14"
        Me.grp14.Size = New System.Drawing.Size(205, 134)
        Me.grp14.TabIndex = 127
        Me.grp14.TabStop = False
        Me.grp14.Text = "grp14"
        '
        'opt103b
        '
        Me.opt103b.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt103b.Image = CType(resources.GetObject("opt103b.Image"), System.Drawing.Image)
        Me.opt103b.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt103b.Location = New System.Drawing.Point(105, 20)
        Me.opt103b.Name = "opt103b"
        Me.opt103b.Size = New System.Drawing.Size(95, 90)
        Me.opt103b.TabIndex = 50
        Me.opt103b.TabStop = True
        Me.opt103b.Text = "RadioButton1"
        Me.opt103b.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.opt103b.UseVisualStyleBackColor = True
        '
        'opt103a
        '
        Me.opt103a.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt103a.Image = CType(resources.GetObject("opt103a.Image"), System.Drawing.Image)
        Me.opt103a.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt103a.Location = New System.Drawing.Point(5, 20)
        Me.opt103a.Name = "opt103a"
        Me.opt103a.Size = New System.Drawing.Size(95, 90)
        Me.opt103a.TabIndex = 49
        Me.opt103a.TabStop = True
        Me.opt103a.Text = "RadioButton1"
        Me.opt103a.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.opt103a.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(107, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 19)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Maße [cm]"
        '
        'TBox_eM
        '
        Me.TBox_eM.DefaultValue = Nothing
        Me.TBox_eM.DiplayText = Nothing
        Me.TBox_eM.ErrorNr = 0
        Me.TBox_eM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_eM.Format = Nothing
        Me.TBox_eM.GrpIndex = 0
        Me.TBox_eM.InputTyp = CType(0, Short)
        Me.TBox_eM.Linked = Nothing
        Me.TBox_eM.Location = New System.Drawing.Point(59, 110)
        Me.TBox_eM.MaxDef = 0R
        Me.TBox_eM.MaxDefInclude = False
        Me.TBox_eM.MinDef = 0R
        Me.TBox_eM.MinDefInclude = True
        Me.TBox_eM.MustInput = False
        Me.TBox_eM.Name = "TBox_eM"
        Me.TBox_eM.Size = New System.Drawing.Size(42, 20)
        Me.TBox_eM.TabIndex = 44
        Me.TBox_eM.Text = "TBox_eM"
        '
        'grp11
        '
        Me.grp11.Controls.Add(Me.opt101b)
        Me.grp11.Controls.Add(Me.opt101a)
        Me.grp11.Controls.Add(Me.Label5)
        Me.grp11.Controls.Add(Me.TBox_e_cL)
        Me.grp11.Controls.Add(Me.TBox_e_cR)
        Me.grp11.Location = New System.Drawing.Point(5, 130)
        Me.grp11.Name = "grp11"
        Me.grp11.Size = New System.Drawing.Size(205, 134)
        Me.grp11.TabIndex = 126
        Me.grp11.TabStop = False
        Me.grp11.Text = "grp11"
        '
        'opt101b
        '
        Me.opt101b.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt101b.Image = CType(resources.GetObject("opt101b.Image"), System.Drawing.Image)
        Me.opt101b.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt101b.Location = New System.Drawing.Point(105, 20)
        Me.opt101b.Name = "opt101b"
        Me.opt101b.Size = New System.Drawing.Size(95, 90)
        Me.opt101b.TabIndex = 49
        Me.opt101b.TabStop = True
        Me.opt101b.Text = "RadioButton1"
        Me.opt101b.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.opt101b.UseVisualStyleBackColor = True
        '
        'opt101a
        '
        Me.opt101a.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt101a.Image = CType(resources.GetObject("opt101a.Image"), System.Drawing.Image)
        Me.opt101a.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.opt101a.Location = New System.Drawing.Point(5, 20)
        Me.opt101a.Name = "opt101a"
        Me.opt101a.Size = New System.Drawing.Size(95, 90)
        Me.opt101a.TabIndex = 48
        Me.opt101a.TabStop = True
        Me.opt101a.Text = "RadioButton1"
        Me.opt101a.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.opt101a.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(136, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 19)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Maße [cm]"
        '
        'TBox_e_cL
        '
        Me.TBox_e_cL.DefaultValue = Nothing
        Me.TBox_e_cL.DiplayText = Nothing
        Me.TBox_e_cL.ErrorNr = 0
        Me.TBox_e_cL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_e_cL.Format = Nothing
        Me.TBox_e_cL.GrpIndex = 0
        Me.TBox_e_cL.InputTyp = CType(0, Short)
        Me.TBox_e_cL.Linked = Nothing
        Me.TBox_e_cL.Location = New System.Drawing.Point(5, 110)
        Me.TBox_e_cL.MaxDef = 0R
        Me.TBox_e_cL.MaxDefInclude = False
        Me.TBox_e_cL.MinDef = 0R
        Me.TBox_e_cL.MinDefInclude = True
        Me.TBox_e_cL.MustInput = False
        Me.TBox_e_cL.Name = "TBox_e_cL"
        Me.TBox_e_cL.Size = New System.Drawing.Size(42, 20)
        Me.TBox_e_cL.TabIndex = 44
        Me.TBox_e_cL.Text = "TBox_e_cL"
        '
        'TBox_e_cR
        '
        Me.TBox_e_cR.DefaultValue = Nothing
        Me.TBox_e_cR.DiplayText = Nothing
        Me.TBox_e_cR.ErrorNr = 0
        Me.TBox_e_cR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_e_cR.Format = Nothing
        Me.TBox_e_cR.GrpIndex = 0
        Me.TBox_e_cR.InputTyp = CType(0, Short)
        Me.TBox_e_cR.Linked = Nothing
        Me.TBox_e_cR.Location = New System.Drawing.Point(90, 110)
        Me.TBox_e_cR.MaxDef = 0R
        Me.TBox_e_cR.MaxDefInclude = False
        Me.TBox_e_cR.MinDef = 0R
        Me.TBox_e_cR.MinDefInclude = True
        Me.TBox_e_cR.MustInput = False
        Me.TBox_e_cR.Name = "TBox_e_cR"
        Me.TBox_e_cR.Size = New System.Drawing.Size(42, 20)
        Me.TBox_e_cR.TabIndex = 43
        Me.TBox_e_cR.Text = "TBox_e_cR"
        '
        'grp12
        '
        Me.grp12.Controls.Add(Me.TBox_Lager5)
        Me.grp12.Controls.Add(Me.TBox_Lager4)
        Me.grp12.Controls.Add(Me.TBox_Lager3)
        Me.grp12.Controls.Add(Me.TBox_Lager2)
        Me.grp12.Controls.Add(Me.TBox_Lager1)
        Me.grp12.Controls.Add(Me.txt_StSys)
        Me.grp12.Controls.Add(Me.btn_StSys)
        Me.grp12.Controls.Add(Me.TBox_LLager5)
        Me.grp12.Controls.Add(Me.TBox_LLager4)
        Me.grp12.Controls.Add(Me.TBox_LLager3)
        Me.grp12.Controls.Add(Me.TBox_LLager2)
        Me.grp12.Controls.Add(Me.TBox_LLager1)
        Me.grp12.Controls.Add(Me.TBox_L6)
        Me.grp12.Controls.Add(Me.TBox_L5)
        Me.grp12.Controls.Add(Me.TBox_L4)
        Me.grp12.Controls.Add(Me.TBox_L3)
        Me.grp12.Controls.Add(Me.TBox_L2)
        Me.grp12.Controls.Add(Me.TBox_L1)
        Me.grp12.Controls.Add(Me.PicBox_StatSys)
        Me.grp12.Location = New System.Drawing.Point(3, 3)
        Me.grp12.Name = "grp12"
        Me.grp12.Size = New System.Drawing.Size(630, 125)
        Me.grp12.TabIndex = 111
        Me.grp12.TabStop = False
        Me.grp12.Text = "grp12"
        '
        'TBox_Lager5
        '
        Me.TBox_Lager5.DefaultValue = Nothing
        Me.TBox_Lager5.DiplayText = Nothing
        Me.TBox_Lager5.ErrorNr = 0
        Me.TBox_Lager5.Format = Nothing
        Me.TBox_Lager5.GrpIndex = 0
        Me.TBox_Lager5.InputTyp = CType(0, Short)
        Me.TBox_Lager5.Linked = Nothing
        Me.TBox_Lager5.Location = New System.Drawing.Point(437, 86)
        Me.TBox_Lager5.MaxDef = 0R
        Me.TBox_Lager5.MaxDefInclude = False
        Me.TBox_Lager5.MinDef = 0R
        Me.TBox_Lager5.MinDefInclude = False
        Me.TBox_Lager5.MustInput = False
        Me.TBox_Lager5.Name = "TBox_Lager5"
        Me.TBox_Lager5.Size = New System.Drawing.Size(35, 20)
        Me.TBox_Lager5.TabIndex = 129
        Me.TBox_Lager5.Tag = "RadioButton"
        Me.TBox_Lager5.Text = "A##0.0##0.0##A##A"
        Me.TBox_Lager5.Visible = False
        '
        'TBox_Lager4
        '
        Me.TBox_Lager4.DefaultValue = Nothing
        Me.TBox_Lager4.DiplayText = Nothing
        Me.TBox_Lager4.ErrorNr = 0
        Me.TBox_Lager4.Format = Nothing
        Me.TBox_Lager4.GrpIndex = 0
        Me.TBox_Lager4.InputTyp = CType(0, Short)
        Me.TBox_Lager4.Linked = Nothing
        Me.TBox_Lager4.Location = New System.Drawing.Point(389, 86)
        Me.TBox_Lager4.MaxDef = 0R
        Me.TBox_Lager4.MaxDefInclude = False
        Me.TBox_Lager4.MinDef = 0R
        Me.TBox_Lager4.MinDefInclude = False
        Me.TBox_Lager4.MustInput = False
        Me.TBox_Lager4.Name = "TBox_Lager4"
        Me.TBox_Lager4.Size = New System.Drawing.Size(35, 20)
        Me.TBox_Lager4.TabIndex = 128
        Me.TBox_Lager4.Tag = "RadioButton"
        Me.TBox_Lager4.Text = "A##0.0##0.0##A##A"
        Me.TBox_Lager4.Visible = False
        '
        'TBox_Lager3
        '
        Me.TBox_Lager3.DefaultValue = Nothing
        Me.TBox_Lager3.DiplayText = Nothing
        Me.TBox_Lager3.ErrorNr = 0
        Me.TBox_Lager3.Format = Nothing
        Me.TBox_Lager3.GrpIndex = 0
        Me.TBox_Lager3.InputTyp = CType(0, Short)
        Me.TBox_Lager3.Linked = Nothing
        Me.TBox_Lager3.Location = New System.Drawing.Point(341, 86)
        Me.TBox_Lager3.MaxDef = 0R
        Me.TBox_Lager3.MaxDefInclude = False
        Me.TBox_Lager3.MinDef = 0R
        Me.TBox_Lager3.MinDefInclude = False
        Me.TBox_Lager3.MustInput = False
        Me.TBox_Lager3.Name = "TBox_Lager3"
        Me.TBox_Lager3.Size = New System.Drawing.Size(35, 20)
        Me.TBox_Lager3.TabIndex = 127
        Me.TBox_Lager3.Tag = "RadioButton"
        Me.TBox_Lager3.Text = "A##0.0##0.0##A##A"
        Me.TBox_Lager3.Visible = False
        '
        'TBox_Lager2
        '
        Me.TBox_Lager2.DefaultValue = Nothing
        Me.TBox_Lager2.DiplayText = Nothing
        Me.TBox_Lager2.ErrorNr = 0
        Me.TBox_Lager2.Format = Nothing
        Me.TBox_Lager2.GrpIndex = 0
        Me.TBox_Lager2.InputTyp = CType(0, Short)
        Me.TBox_Lager2.Linked = Nothing
        Me.TBox_Lager2.Location = New System.Drawing.Point(293, 86)
        Me.TBox_Lager2.MaxDef = 0R
        Me.TBox_Lager2.MaxDefInclude = False
        Me.TBox_Lager2.MinDef = 0R
        Me.TBox_Lager2.MinDefInclude = False
        Me.TBox_Lager2.MustInput = False
        Me.TBox_Lager2.Name = "TBox_Lager2"
        Me.TBox_Lager2.Size = New System.Drawing.Size(35, 20)
        Me.TBox_Lager2.TabIndex = 126
        Me.TBox_Lager2.Tag = "RadioButton"
        Me.TBox_Lager2.Text = "A##0.0##0.0##A##A"
        Me.TBox_Lager2.Visible = False
        '
        'TBox_Lager1
        '
        Me.TBox_Lager1.DefaultValue = Nothing
        Me.TBox_Lager1.DiplayText = Nothing
        Me.TBox_Lager1.ErrorNr = 0
        Me.TBox_Lager1.Format = Nothing
        Me.TBox_Lager1.GrpIndex = 0
        Me.TBox_Lager1.InputTyp = CType(0, Short)
        Me.TBox_Lager1.Linked = Nothing
        Me.TBox_Lager1.Location = New System.Drawing.Point(245, 86)
        Me.TBox_Lager1.MaxDef = 0R
        Me.TBox_Lager1.MaxDefInclude = False
        Me.TBox_Lager1.MinDef = 0R
        Me.TBox_Lager1.MinDefInclude = False
        Me.TBox_Lager1.MustInput = False
        Me.TBox_Lager1.Name = "TBox_Lager1"
        Me.TBox_Lager1.Size = New System.Drawing.Size(35, 20)
        Me.TBox_Lager1.TabIndex = 125
        Me.TBox_Lager1.Tag = "RadioButton"
        Me.TBox_Lager1.Text = "A##0.0##0.0##A##A"
        Me.TBox_Lager1.Visible = False
        '
        'txt_StSys
        '
        Me.txt_StSys.DefaultValue = Nothing
        Me.txt_StSys.DiplayText = Nothing
        Me.txt_StSys.ErrorNr = 0
        Me.txt_StSys.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_StSys.Format = Nothing
        Me.txt_StSys.GrpIndex = 0
        Me.txt_StSys.InputTyp = CType(0, Short)
        Me.txt_StSys.Linked = Nothing
        Me.txt_StSys.Location = New System.Drawing.Point(33, 19)
        Me.txt_StSys.MaxDef = 0R
        Me.txt_StSys.MaxDefInclude = False
        Me.txt_StSys.MinDef = 0R
        Me.txt_StSys.MinDefInclude = False
        Me.txt_StSys.MustInput = False
        Me.txt_StSys.Name = "txt_StSys"
        Me.txt_StSys.Size = New System.Drawing.Size(68, 21)
        Me.txt_StSys.TabIndex = 123
        Me.txt_StSys.Tag = ""
        Me.txt_StSys.Text = "txt_StSys"
        Me.txt_StSys.Visible = False
        '
        'btn_StSys
        '
        Me.btn_StSys.Location = New System.Drawing.Point(5, 20)
        Me.btn_StSys.Name = "btn_StSys"
        Me.btn_StSys.Size = New System.Drawing.Size(90, 100)
        Me.btn_StSys.TabIndex = 124
        Me.btn_StSys.Text = "Statisches System"
        '
        'TBox_LLager5
        '
        Me.TBox_LLager5.DefaultValue = Nothing
        Me.TBox_LLager5.DiplayText = Nothing
        Me.TBox_LLager5.ErrorNr = 0
        Me.TBox_LLager5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_LLager5.Format = Nothing
        Me.TBox_LLager5.GrpIndex = 0
        Me.TBox_LLager5.InputTyp = CType(0, Short)
        Me.TBox_LLager5.Linked = Nothing
        Me.TBox_LLager5.Location = New System.Drawing.Point(437, 60)
        Me.TBox_LLager5.MaxDef = 0R
        Me.TBox_LLager5.MaxDefInclude = False
        Me.TBox_LLager5.MinDef = 0R
        Me.TBox_LLager5.MinDefInclude = False
        Me.TBox_LLager5.MustInput = False
        Me.TBox_LLager5.Name = "TBox_LLager5"
        Me.TBox_LLager5.Size = New System.Drawing.Size(35, 20)
        Me.TBox_LLager5.TabIndex = 122
        Me.TBox_LLager5.Text = "TBox_LLager5"
        '
        'TBox_LLager4
        '
        Me.TBox_LLager4.DefaultValue = Nothing
        Me.TBox_LLager4.DiplayText = Nothing
        Me.TBox_LLager4.ErrorNr = 0
        Me.TBox_LLager4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_LLager4.Format = Nothing
        Me.TBox_LLager4.GrpIndex = 0
        Me.TBox_LLager4.InputTyp = CType(0, Short)
        Me.TBox_LLager4.Linked = Nothing
        Me.TBox_LLager4.Location = New System.Drawing.Point(389, 60)
        Me.TBox_LLager4.MaxDef = 0R
        Me.TBox_LLager4.MaxDefInclude = False
        Me.TBox_LLager4.MinDef = 0R
        Me.TBox_LLager4.MinDefInclude = False
        Me.TBox_LLager4.MustInput = False
        Me.TBox_LLager4.Name = "TBox_LLager4"
        Me.TBox_LLager4.Size = New System.Drawing.Size(35, 20)
        Me.TBox_LLager4.TabIndex = 121
        Me.TBox_LLager4.Text = "TBox_LLager4"
        '
        'TBox_LLager3
        '
        Me.TBox_LLager3.DefaultValue = Nothing
        Me.TBox_LLager3.DiplayText = Nothing
        Me.TBox_LLager3.ErrorNr = 0
        Me.TBox_LLager3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_LLager3.Format = Nothing
        Me.TBox_LLager3.GrpIndex = 0
        Me.TBox_LLager3.InputTyp = CType(0, Short)
        Me.TBox_LLager3.Linked = Nothing
        Me.TBox_LLager3.Location = New System.Drawing.Point(341, 60)
        Me.TBox_LLager3.MaxDef = 0R
        Me.TBox_LLager3.MaxDefInclude = False
        Me.TBox_LLager3.MinDef = 0R
        Me.TBox_LLager3.MinDefInclude = False
        Me.TBox_LLager3.MustInput = False
        Me.TBox_LLager3.Name = "TBox_LLager3"
        Me.TBox_LLager3.Size = New System.Drawing.Size(35, 20)
        Me.TBox_LLager3.TabIndex = 120
        Me.TBox_LLager3.Text = "TBox_LLager3"
        '
        'TBox_LLager2
        '
        Me.TBox_LLager2.DefaultValue = Nothing
        Me.TBox_LLager2.DiplayText = Nothing
        Me.TBox_LLager2.ErrorNr = 0
        Me.TBox_LLager2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_LLager2.Format = Nothing
        Me.TBox_LLager2.GrpIndex = 0
        Me.TBox_LLager2.InputTyp = CType(0, Short)
        Me.TBox_LLager2.Linked = Nothing
        Me.TBox_LLager2.Location = New System.Drawing.Point(293, 60)
        Me.TBox_LLager2.MaxDef = 0R
        Me.TBox_LLager2.MaxDefInclude = False
        Me.TBox_LLager2.MinDef = 0R
        Me.TBox_LLager2.MinDefInclude = False
        Me.TBox_LLager2.MustInput = False
        Me.TBox_LLager2.Name = "TBox_LLager2"
        Me.TBox_LLager2.Size = New System.Drawing.Size(35, 20)
        Me.TBox_LLager2.TabIndex = 119
        Me.TBox_LLager2.Text = "TBox_LLager2"
        '
        'TBox_LLager1
        '
        Me.TBox_LLager1.DefaultValue = Nothing
        Me.TBox_LLager1.DiplayText = Nothing
        Me.TBox_LLager1.ErrorNr = 0
        Me.TBox_LLager1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_LLager1.Format = Nothing
        Me.TBox_LLager1.GrpIndex = 0
        Me.TBox_LLager1.InputTyp = CType(0, Short)
        Me.TBox_LLager1.Linked = Nothing
        Me.TBox_LLager1.Location = New System.Drawing.Point(245, 60)
        Me.TBox_LLager1.MaxDef = 0R
        Me.TBox_LLager1.MaxDefInclude = False
        Me.TBox_LLager1.MinDef = 0R
        Me.TBox_LLager1.MinDefInclude = False
        Me.TBox_LLager1.MustInput = False
        Me.TBox_LLager1.Name = "TBox_LLager1"
        Me.TBox_LLager1.Size = New System.Drawing.Size(35, 20)
        Me.TBox_LLager1.TabIndex = 118
        Me.TBox_LLager1.Text = "TBox_LLager1"
        '
        'TBox_L6
        '
        Me.TBox_L6.DefaultValue = Nothing
        Me.TBox_L6.DiplayText = Nothing
        Me.TBox_L6.ErrorNr = 0
        Me.TBox_L6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_L6.Format = Nothing
        Me.TBox_L6.GrpIndex = 0
        Me.TBox_L6.InputTyp = CType(0, Short)
        Me.TBox_L6.Linked = Nothing
        Me.TBox_L6.Location = New System.Drawing.Point(461, 34)
        Me.TBox_L6.MaxDef = 0R
        Me.TBox_L6.MaxDefInclude = False
        Me.TBox_L6.MinDef = 0R
        Me.TBox_L6.MinDefInclude = False
        Me.TBox_L6.MustInput = False
        Me.TBox_L6.Name = "TBox_L6"
        Me.TBox_L6.Size = New System.Drawing.Size(35, 20)
        Me.TBox_L6.TabIndex = 117
        Me.TBox_L6.Text = "TBox_L6"
        '
        'TBox_L5
        '
        Me.TBox_L5.DefaultValue = Nothing
        Me.TBox_L5.DiplayText = Nothing
        Me.TBox_L5.ErrorNr = 0
        Me.TBox_L5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_L5.Format = Nothing
        Me.TBox_L5.GrpIndex = 0
        Me.TBox_L5.InputTyp = CType(0, Short)
        Me.TBox_L5.Linked = Nothing
        Me.TBox_L5.Location = New System.Drawing.Point(413, 34)
        Me.TBox_L5.MaxDef = 0R
        Me.TBox_L5.MaxDefInclude = False
        Me.TBox_L5.MinDef = 0R
        Me.TBox_L5.MinDefInclude = False
        Me.TBox_L5.MustInput = False
        Me.TBox_L5.Name = "TBox_L5"
        Me.TBox_L5.Size = New System.Drawing.Size(35, 20)
        Me.TBox_L5.TabIndex = 116
        Me.TBox_L5.Text = "TBox_L5"
        '
        'TBox_L4
        '
        Me.TBox_L4.DefaultValue = Nothing
        Me.TBox_L4.DiplayText = Nothing
        Me.TBox_L4.ErrorNr = 0
        Me.TBox_L4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_L4.Format = Nothing
        Me.TBox_L4.GrpIndex = 0
        Me.TBox_L4.InputTyp = CType(0, Short)
        Me.TBox_L4.Linked = Nothing
        Me.TBox_L4.Location = New System.Drawing.Point(365, 34)
        Me.TBox_L4.MaxDef = 0R
        Me.TBox_L4.MaxDefInclude = False
        Me.TBox_L4.MinDef = 0R
        Me.TBox_L4.MinDefInclude = False
        Me.TBox_L4.MustInput = False
        Me.TBox_L4.Name = "TBox_L4"
        Me.TBox_L4.Size = New System.Drawing.Size(35, 20)
        Me.TBox_L4.TabIndex = 115
        Me.TBox_L4.Text = "TBox_L4"
        '
        'TBox_L3
        '
        Me.TBox_L3.DefaultValue = Nothing
        Me.TBox_L3.DiplayText = Nothing
        Me.TBox_L3.ErrorNr = 0
        Me.TBox_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_L3.Format = Nothing
        Me.TBox_L3.GrpIndex = 0
        Me.TBox_L3.InputTyp = CType(0, Short)
        Me.TBox_L3.Linked = Nothing
        Me.TBox_L3.Location = New System.Drawing.Point(318, 34)
        Me.TBox_L3.MaxDef = 0R
        Me.TBox_L3.MaxDefInclude = False
        Me.TBox_L3.MinDef = 0R
        Me.TBox_L3.MinDefInclude = False
        Me.TBox_L3.MustInput = False
        Me.TBox_L3.Name = "TBox_L3"
        Me.TBox_L3.Size = New System.Drawing.Size(35, 20)
        Me.TBox_L3.TabIndex = 114
        Me.TBox_L3.Text = "TBox_L3"
        '
        'TBox_L2
        '
        Me.TBox_L2.DefaultValue = Nothing
        Me.TBox_L2.DiplayText = Nothing
        Me.TBox_L2.ErrorNr = 0
        Me.TBox_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_L2.Format = Nothing
        Me.TBox_L2.GrpIndex = 0
        Me.TBox_L2.InputTyp = CType(0, Short)
        Me.TBox_L2.Linked = Nothing
        Me.TBox_L2.Location = New System.Drawing.Point(270, 34)
        Me.TBox_L2.MaxDef = 0R
        Me.TBox_L2.MaxDefInclude = False
        Me.TBox_L2.MinDef = 0R
        Me.TBox_L2.MinDefInclude = False
        Me.TBox_L2.MustInput = False
        Me.TBox_L2.Name = "TBox_L2"
        Me.TBox_L2.Size = New System.Drawing.Size(35, 20)
        Me.TBox_L2.TabIndex = 113
        Me.TBox_L2.Text = "TBox_L2"
        '
        'TBox_L1
        '
        Me.TBox_L1.DefaultValue = Nothing
        Me.TBox_L1.DiplayText = Nothing
        Me.TBox_L1.ErrorNr = 0
        Me.TBox_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBox_L1.Format = Nothing
        Me.TBox_L1.GrpIndex = 0
        Me.TBox_L1.InputTyp = CType(0, Short)
        Me.TBox_L1.Linked = Nothing
        Me.TBox_L1.Location = New System.Drawing.Point(224, 34)
        Me.TBox_L1.MaxDef = 0R
        Me.TBox_L1.MaxDefInclude = False
        Me.TBox_L1.MinDef = 0R
        Me.TBox_L1.MinDefInclude = False
        Me.TBox_L1.MustInput = False
        Me.TBox_L1.Name = "TBox_L1"
        Me.TBox_L1.Size = New System.Drawing.Size(35, 20)
        Me.TBox_L1.TabIndex = 112
        Me.TBox_L1.Text = "99.99"
        '
        'PicBox_StatSys
        '
        Me.PicBox_StatSys.Location = New System.Drawing.Point(100, 20)
        Me.PicBox_StatSys.Name = "PicBox_StatSys"
        Me.PicBox_StatSys.Size = New System.Drawing.Size(525, 100)
        Me.PicBox_StatSys.TabIndex = 111
        Me.PicBox_StatSys.TabStop = False
        '
        'PicSystemImage
        '
        Me.PicSystemImage.BackColor = System.Drawing.SystemColors.Control
        Me.PicSystemImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSystemImage.Location = New System.Drawing.Point(1750, 17)
        Me.PicSystemImage.Name = "PicSystemImage"
        Me.PicSystemImage.Size = New System.Drawing.Size(765, 304)
        Me.PicSystemImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSystemImage.TabIndex = 32
        Me.PicSystemImage.TabStop = False
        '
        'frm_Modul0601
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(2413, 954)
        Me.ControlBox = False
        Me.Controls.Add(Me.PicSystemImage)
        Me.Controls.Add(Me.MainPanelM0601)
        Me.Name = "frm_Modul0601"
        Me.MainPanelM0601.ResumeLayout(False)
        Me.P06.ResumeLayout(False)
        CType(Me.PicErgebnis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P05.ResumeLayout(False)
        Me.P05.PerformLayout()
        Me.P04.ResumeLayout(False)
        Me.TabConLoads.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.P03.ResumeLayout(False)
        Me.grp33.ResumeLayout(False)
        Me.grp33.PerformLayout()
        Me.grp32.ResumeLayout(False)
        Me.grp32.PerformLayout()
        Me.grp31.ResumeLayout(False)
        Me.grp31.PerformLayout()
        Me.P02.ResumeLayout(False)
        Me.grp23.ResumeLayout(False)
        Me.grp23.PerformLayout()
        Me.grp22.ResumeLayout(False)
        Me.grp22.PerformLayout()
        Me.grp21.ResumeLayout(False)
        Me.grp21.PerformLayout()
        Me.P01.ResumeLayout(False)
        Me.grp13.ResumeLayout(False)
        Me.grp14.ResumeLayout(False)
        Me.grp14.PerformLayout()
        Me.grp11.ResumeLayout(False)
        Me.grp11.PerformLayout()
        Me.grp12.ResumeLayout(False)
        Me.grp12.PerformLayout()
        CType(Me.PicBox_StatSys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSystemImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

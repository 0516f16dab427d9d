Partial Class frm_Modul01_GALDETRA
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form Designer generierter Code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Modul01_GALDETRA))
        Me.P01 = New System.Windows.Forms.Panel
        Me.btn_P01 = New System.Windows.Forms.Button
        Me.txt_Mail = New MyControls.MyTextBox
        Me.lab_t17head = New System.Windows.Forms.Label
        Me.txt_Fax = New MyControls.MyTextBox
        Me.lab_t16head = New System.Windows.Forms.Label
        Me.txt_Tel = New MyControls.MyTextBox
        Me.lab_t15head = New System.Windows.Forms.Label
        Me.txt_Ort = New MyControls.MyTextBox
        Me.lab_t14head = New System.Windows.Forms.Label
        Me.txt_Strasse = New MyControls.MyTextBox
        Me.lab_t13head = New System.Windows.Forms.Label
        Me.txt_Auftrag = New MyControls.MyTextBox
        Me.lab_t12head = New System.Windows.Forms.Label
        Me.txt_Projekt = New MyControls.MyTextBox
        Me.lab_t11head = New System.Windows.Forms.Label
        Me.P02 = New System.Windows.Forms.Panel
        Me.grp24 = New System.Windows.Forms.GroupBox
        Me.txt_ddOrt = New MyControls.MyTextBox
        Me.txt_qWind = New MyControls.MyTextBox
        Me.lab_t27index = New System.Windows.Forms.Label
        Me.lab_t27unit = New System.Windows.Forms.Label
        Me.lab_t27symbol = New System.Windows.Forms.Label
        Me.lab_t27head = New System.Windows.Forms.Label
        Me.opt_WLZ0 = New System.Windows.Forms.RadioButton
        Me.btn_21 = New System.Windows.Forms.Button
        Me.dd_Standort = New System.Windows.Forms.ComboBox
        Me.txt_optWLZ = New MyControls.MyTextBox
        Me.opt_WLZ4 = New System.Windows.Forms.RadioButton
        Me.opt_WLZ3 = New System.Windows.Forms.RadioButton
        Me.opt_WLZ2 = New System.Windows.Forms.RadioButton
        Me.opt_WLZ1 = New System.Windows.Forms.RadioButton
        Me.grp23 = New System.Windows.Forms.GroupBox
        Me.txt_optHNN = New MyControls.MyTextBox
        Me.opt27 = New System.Windows.Forms.RadioButton
        Me.opt26 = New System.Windows.Forms.RadioButton
        Me.grp22 = New System.Windows.Forms.GroupBox
        Me.txt_eSp = New MyControls.MyTextBox
        Me.lab_t22index = New System.Windows.Forms.Label
        Me.lab_t22unit = New System.Windows.Forms.Label
        Me.lab_t22symbol = New System.Windows.Forms.Label
        Me.lab_t22head = New System.Windows.Forms.Label
        Me.txt_DN = New MyControls.MyTextBox
        Me.lab_t21index = New System.Windows.Forms.Label
        Me.lab_t21unit = New System.Windows.Forms.Label
        Me.lab_t21symbol = New System.Windows.Forms.Label
        Me.lab_t21head = New System.Windows.Forms.Label
        Me.txt_optDach = New MyControls.MyTextBox
        Me.lab_t26head = New System.Windows.Forms.Label
        Me.opt25 = New System.Windows.Forms.RadioButton
        Me.opt24 = New System.Windows.Forms.RadioButton
        Me.txt_lSp = New MyControls.MyTextBox
        Me.lab_t23index = New System.Windows.Forms.Label
        Me.lab_t23unit = New System.Windows.Forms.Label
        Me.lab_t23symbol = New System.Windows.Forms.Label
        Me.lab_t23head = New System.Windows.Forms.Label
        Me.txt_A = New MyControls.MyTextBox
        Me.lab_t24index = New System.Windows.Forms.Label
        Me.lab_t24unit = New System.Windows.Forms.Label
        Me.lab_t24symbol = New System.Windows.Forms.Label
        Me.lab_t24head = New System.Windows.Forms.Label
        Me.grp21 = New System.Windows.Forms.GroupBox
        Me.lab_t25index = New System.Windows.Forms.Label
        Me.lab_t25unit = New System.Windows.Forms.Label
        Me.lab_t25symbol = New System.Windows.Forms.Label
        Me.lab_t25head = New System.Windows.Forms.Label
        Me.txt_optHoehe = New MyControls.MyTextBox
        Me.opt23 = New System.Windows.Forms.RadioButton
        Me.opt22 = New System.Windows.Forms.RadioButton
        Me.opt21 = New System.Windows.Forms.RadioButton
        Me.btn_P02 = New System.Windows.Forms.Button
        Me.P03 = New System.Windows.Forms.Panel
        Me.grp32 = New System.Windows.Forms.GroupBox
        Me.txt_chk = New MyControls.MyTextBox
        Me.chk_31 = New System.Windows.Forms.CheckBox
        Me.txt_Zusatz = New MyControls.MyTextBox
        Me.btn_31 = New System.Windows.Forms.Button
        Me.opt_s6 = New System.Windows.Forms.RadioButton
        Me.lab_t33index = New System.Windows.Forms.Label
        Me.lab_t33unit = New System.Windows.Forms.Label
        Me.lab_t33symbol = New System.Windows.Forms.Label
        Me.lab_t33head = New System.Windows.Forms.Label
        Me.txt_HueNN = New MyControls.MyTextBox
        Me.txt_opts = New MyControls.MyTextBox
        Me.lab_t32index = New System.Windows.Forms.Label
        Me.lab_t32unit = New System.Windows.Forms.Label
        Me.lab_t32symbol = New System.Windows.Forms.Label
        Me.lab_t32head = New System.Windows.Forms.Label
        Me.opt_s5 = New System.Windows.Forms.RadioButton
        Me.opt_s4 = New System.Windows.Forms.RadioButton
        Me.opt_s3 = New System.Windows.Forms.RadioButton
        Me.opt_s2 = New System.Windows.Forms.RadioButton
        Me.opt_s1 = New System.Windows.Forms.RadioButton
        Me.txt_s = New MyControls.MyTextBox
        Me.grp31 = New System.Windows.Forms.GroupBox
        Me.txt_optg = New MyControls.MyTextBox
        Me.opt_g4 = New System.Windows.Forms.RadioButton
        Me.opt_g3 = New System.Windows.Forms.RadioButton
        Me.opt_g2 = New System.Windows.Forms.RadioButton
        Me.opt_g1 = New System.Windows.Forms.RadioButton
        Me.txt_g = New MyControls.MyTextBox
        Me.txt_gText = New MyControls.MyTextBox
        Me.lab_t31index = New System.Windows.Forms.Label
        Me.lab_t31unit = New System.Windows.Forms.Label
        Me.lab_t31symbol = New System.Windows.Forms.Label
        Me.lab_t31head = New System.Windows.Forms.Label
        Me.btn_P03 = New System.Windows.Forms.Button
        Me.P04 = New System.Windows.Forms.Panel
        Me.lab_t48head = New System.Windows.Forms.Label
        Me.txt_dd_SelVM = New MyControls.MyTextBox
        Me.dd_SelVM = New System.Windows.Forms.ComboBox
        Me.grp43 = New System.Windows.Forms.GroupBox
        Me.txt_optGLMat = New MyControls.MyTextBox
        Me.P_GL_OSB = New System.Windows.Forms.Panel
        Me.txt_optGL2 = New MyControls.MyTextBox
        Me.opt_GL22 = New System.Windows.Forms.RadioButton
        Me.opt_GL21 = New System.Windows.Forms.RadioButton
        Me.P_GL_NH = New System.Windows.Forms.Panel
        Me.lab_t48_3 = New System.Windows.Forms.Label
        Me.lab_t48_4 = New System.Windows.Forms.Label
        Me.lab_t48_2 = New System.Windows.Forms.Label
        Me.lab_t48_1 = New System.Windows.Forms.Label
        Me.opt_GL17 = New System.Windows.Forms.RadioButton
        Me.txt_hGL = New MyControls.MyTextBox
        Me.txt_bGL = New MyControls.MyTextBox
        Me.opt_GL16 = New System.Windows.Forms.RadioButton
        Me.opt_GL15 = New System.Windows.Forms.RadioButton
        Me.txt_optGL1 = New MyControls.MyTextBox
        Me.opt_GL14 = New System.Windows.Forms.RadioButton
        Me.opt_GL13 = New System.Windows.Forms.RadioButton
        Me.opt_GL12 = New System.Windows.Forms.RadioButton
        Me.opt_GL11 = New System.Windows.Forms.RadioButton
        Me.opt_Mat2GL = New System.Windows.Forms.RadioButton
        Me.opt_Mat1GL = New System.Windows.Forms.RadioButton
        Me.grp42 = New System.Windows.Forms.GroupBox
        Me.txt_t1UK = New MyControls.MyTextBox
        Me.lab_t44index = New System.Windows.Forms.Label
        Me.lab_t44unit = New System.Windows.Forms.Label
        Me.lab_t44symbol = New System.Windows.Forms.Label
        Me.lab_t44head = New System.Windows.Forms.Label
        Me.grp41 = New System.Windows.Forms.GroupBox
        Me.txt_AlfaSr = New MyControls.MyTextBox
        Me.lab_t47head = New System.Windows.Forms.Label
        Me.lab_t46head = New System.Windows.Forms.Label
        Me.txt_DaeName = New MyControls.MyTextBox
        Me.lab_t45head = New System.Windows.Forms.Label
        Me.txt_opt4 = New MyControls.MyTextBox
        Me.txt_Sig10 = New MyControls.MyTextBox
        Me.lab_t43index = New System.Windows.Forms.Label
        Me.lab_t43unit = New System.Windows.Forms.Label
        Me.lab_t43symbol = New System.Windows.Forms.Label
        Me.lab_t43head = New System.Windows.Forms.Label
        Me.opt42 = New System.Windows.Forms.RadioButton
        Me.opt41 = New System.Windows.Forms.RadioButton
        Me.txt_E_Dae = New MyControls.MyTextBox
        Me.lab_t42index = New System.Windows.Forms.Label
        Me.lab_t42unit = New System.Windows.Forms.Label
        Me.lab_t42symbol = New System.Windows.Forms.Label
        Me.lab_t42head = New System.Windows.Forms.Label
        Me.txt_d_Dae = New MyControls.MyTextBox
        Me.lab_t41index = New System.Windows.Forms.Label
        Me.lab_t41unit = New System.Windows.Forms.Label
        Me.lab_t41symbol = New System.Windows.Forms.Label
        Me.lab_t41head = New System.Windows.Forms.Label
        Me.btn_P04 = New System.Windows.Forms.Button
        Me.P05 = New System.Windows.Forms.Panel
        Me.opt51C = New System.Windows.Forms.RadioButton
        Me.txt_opt51 = New MyControls.MyTextBox
        Me.opt51B = New System.Windows.Forms.RadioButton
        Me.opt51A = New System.Windows.Forms.RadioButton
        Me.txt_lSr = New MyControls.MyTextBox
        Me.txt_dSr = New MyControls.MyTextBox
        Me.txt_Kopfform = New MyControls.MyTextBox
        Me.txt_SrTyp = New MyControls.MyTextBox
        Me.lab_t54head = New System.Windows.Forms.Label
        Me.lab_t53head = New System.Windows.Forms.Label
        Me.lab_t52head = New System.Windows.Forms.Label
        Me.lab_t51head = New System.Windows.Forms.Label
        Me.Tree_VM = New System.Windows.Forms.TreeView
        Me.btn_P05 = New System.Windows.Forms.Button
        Me.P06 = New System.Windows.Forms.Panel
        Me.txt_Pakete = New MyControls.MyTextBox
        Me.lab_t61head = New System.Windows.Forms.Label
        Me.PicErgebnis = New System.Windows.Forms.PictureBox
        Me.btn_P06 = New System.Windows.Forms.Button
        Me.PicSystemImage = New System.Windows.Forms.PictureBox
        Me.picbox_V1 = New System.Windows.Forms.PictureBox
        Me.picbox_V2B = New System.Windows.Forms.PictureBox
        Me.picbox_BereichePult = New System.Windows.Forms.PictureBox
        Me.picbox_V2 = New System.Windows.Forms.PictureBox
        Me.picbox_V1B = New System.Windows.Forms.PictureBox
        Me.picbox_BereicheSattel = New System.Windows.Forms.PictureBox
        Me.picbox_V0 = New System.Windows.Forms.PictureBox
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.P01.SuspendLayout()
        Me.P02.SuspendLayout()
        Me.grp24.SuspendLayout()
        Me.grp23.SuspendLayout()
        Me.grp22.SuspendLayout()
        Me.grp21.SuspendLayout()
        Me.P03.SuspendLayout()
        Me.grp32.SuspendLayout()
        Me.grp31.SuspendLayout()
        Me.P04.SuspendLayout()
        Me.grp43.SuspendLayout()
        Me.P_GL_OSB.SuspendLayout()
        Me.P_GL_NH.SuspendLayout()
        Me.grp42.SuspendLayout()
        Me.grp41.SuspendLayout()
        Me.P05.SuspendLayout()
        Me.P06.SuspendLayout()
        Me.SuspendLayout()
        '
        'P01
        '
        Me.P01.Controls.Add(Me.btn_P01)
        Me.P01.Controls.Add(Me.txt_Mail)
        Me.P01.Controls.Add(Me.lab_t17head)
        Me.P01.Controls.Add(Me.txt_Fax)
        Me.P01.Controls.Add(Me.lab_t16head)
        Me.P01.Controls.Add(Me.txt_Tel)
        Me.P01.Controls.Add(Me.lab_t15head)
        Me.P01.Controls.Add(Me.txt_Ort)
        Me.P01.Controls.Add(Me.lab_t14head)
        Me.P01.Controls.Add(Me.txt_Strasse)
        Me.P01.Controls.Add(Me.lab_t13head)
        Me.P01.Controls.Add(Me.txt_Auftrag)
        Me.P01.Controls.Add(Me.lab_t12head)
        Me.P01.Controls.Add(Me.txt_Projekt)
        Me.P01.Controls.Add(Me.lab_t11head)
        Me.P01.Location = New System.Drawing.Point(5, 5)
        Me.P01.Name = "P01"
        Me.P01.Size = New System.Drawing.Size(320, 420)
        Me.P01.TabIndex = 2
        '
        'btn_P01
        '
        Me.btn_P01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P01.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P01.Location = New System.Drawing.Point(0, 0)
        Me.btn_P01.Name = "btn_P01"
        Me.btn_P01.Size = New System.Drawing.Size(320, 30)
        Me.btn_P01.TabIndex = 0
        Me.btn_P01.Text = "          btn_P01"
        Me.btn_P01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Mail
        '
        Me.txt_Mail.DefaultValue = Nothing
        Me.txt_Mail.DiplayText = Nothing
        Me.txt_Mail.ErrorNr = 0
        Me.txt_Mail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Mail.Format = Nothing
        Me.txt_Mail.GrpIndex = 0
        Me.txt_Mail.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Mail.Linked = Nothing
        Me.txt_Mail.Location = New System.Drawing.Point(5, 330)
        Me.txt_Mail.MaxDef = 0
        Me.txt_Mail.MaxDefInclude = False
        Me.txt_Mail.MinDef = 0
        Me.txt_Mail.MinDefInclude = False
        Me.txt_Mail.MustInput = False
        Me.txt_Mail.Name = "txt_Mail"
        Me.txt_Mail.Size = New System.Drawing.Size(310, 20)
        Me.txt_Mail.TabIndex = 46
        Me.txt_Mail.Text = "txt_Mail"
        '
        'lab_t17head
        '
        Me.lab_t17head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t17head.Location = New System.Drawing.Point(5, 310)
        Me.lab_t17head.Name = "lab_t17head"
        Me.lab_t17head.Size = New System.Drawing.Size(200, 16)
        Me.lab_t17head.TabIndex = 45
        Me.lab_t17head.Text = "lab_t17head"
        '
        'txt_Fax
        '
        Me.txt_Fax.DefaultValue = Nothing
        Me.txt_Fax.DiplayText = Nothing
        Me.txt_Fax.ErrorNr = 0
        Me.txt_Fax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Fax.Format = Nothing
        Me.txt_Fax.GrpIndex = 0
        Me.txt_Fax.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Fax.Linked = Nothing
        Me.txt_Fax.Location = New System.Drawing.Point(5, 285)
        Me.txt_Fax.MaxDef = 0
        Me.txt_Fax.MaxDefInclude = False
        Me.txt_Fax.MinDef = 0
        Me.txt_Fax.MinDefInclude = False
        Me.txt_Fax.MustInput = False
        Me.txt_Fax.Name = "txt_Fax"
        Me.txt_Fax.Size = New System.Drawing.Size(310, 20)
        Me.txt_Fax.TabIndex = 44
        Me.txt_Fax.Text = "txt_Fax"
        '
        'lab_t16head
        '
        Me.lab_t16head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t16head.Location = New System.Drawing.Point(5, 265)
        Me.lab_t16head.Name = "lab_t16head"
        Me.lab_t16head.Size = New System.Drawing.Size(200, 16)
        Me.lab_t16head.TabIndex = 43
        Me.lab_t16head.Text = "lab_t16head"
        '
        'txt_Tel
        '
        Me.txt_Tel.DefaultValue = Nothing
        Me.txt_Tel.DiplayText = Nothing
        Me.txt_Tel.ErrorNr = 0
        Me.txt_Tel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Tel.Format = Nothing
        Me.txt_Tel.GrpIndex = 0
        Me.txt_Tel.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Tel.Linked = Nothing
        Me.txt_Tel.Location = New System.Drawing.Point(5, 240)
        Me.txt_Tel.MaxDef = 0
        Me.txt_Tel.MaxDefInclude = False
        Me.txt_Tel.MinDef = 0
        Me.txt_Tel.MinDefInclude = False
        Me.txt_Tel.MustInput = False
        Me.txt_Tel.Name = "txt_Tel"
        Me.txt_Tel.Size = New System.Drawing.Size(310, 20)
        Me.txt_Tel.TabIndex = 42
        Me.txt_Tel.Text = "txt_Tel"
        '
        'lab_t15head
        '
        Me.lab_t15head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t15head.Location = New System.Drawing.Point(5, 220)
        Me.lab_t15head.Name = "lab_t15head"
        Me.lab_t15head.Size = New System.Drawing.Size(200, 16)
        Me.lab_t15head.TabIndex = 41
        Me.lab_t15head.Text = "lab_t15head"
        '
        'txt_Ort
        '
        Me.txt_Ort.DefaultValue = Nothing
        Me.txt_Ort.DiplayText = Nothing
        Me.txt_Ort.ErrorNr = 0
        Me.txt_Ort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Ort.Format = Nothing
        Me.txt_Ort.GrpIndex = 0
        Me.txt_Ort.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Ort.Linked = Nothing
        Me.txt_Ort.Location = New System.Drawing.Point(5, 195)
        Me.txt_Ort.MaxDef = 0
        Me.txt_Ort.MaxDefInclude = False
        Me.txt_Ort.MinDef = 0
        Me.txt_Ort.MinDefInclude = False
        Me.txt_Ort.MustInput = False
        Me.txt_Ort.Name = "txt_Ort"
        Me.txt_Ort.Size = New System.Drawing.Size(310, 20)
        Me.txt_Ort.TabIndex = 4
        Me.txt_Ort.Text = "txt_Ort"
        '
        'lab_t14head
        '
        Me.lab_t14head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t14head.Location = New System.Drawing.Point(5, 175)
        Me.lab_t14head.Name = "lab_t14head"
        Me.lab_t14head.Size = New System.Drawing.Size(200, 16)
        Me.lab_t14head.TabIndex = 39
        Me.lab_t14head.Text = "lab_t14head"
        '
        'txt_Strasse
        '
        Me.txt_Strasse.DefaultValue = Nothing
        Me.txt_Strasse.DiplayText = Nothing
        Me.txt_Strasse.ErrorNr = 0
        Me.txt_Strasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Strasse.Format = Nothing
        Me.txt_Strasse.GrpIndex = 0
        Me.txt_Strasse.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Strasse.Linked = Nothing
        Me.txt_Strasse.Location = New System.Drawing.Point(5, 150)
        Me.txt_Strasse.MaxDef = 0
        Me.txt_Strasse.MaxDefInclude = False
        Me.txt_Strasse.MinDef = 0
        Me.txt_Strasse.MinDefInclude = False
        Me.txt_Strasse.MustInput = False
        Me.txt_Strasse.Name = "txt_Strasse"
        Me.txt_Strasse.Size = New System.Drawing.Size(310, 20)
        Me.txt_Strasse.TabIndex = 3
        Me.txt_Strasse.Text = "txt_Strasse"
        '
        'lab_t13head
        '
        Me.lab_t13head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t13head.Location = New System.Drawing.Point(5, 130)
        Me.lab_t13head.Name = "lab_t13head"
        Me.lab_t13head.Size = New System.Drawing.Size(200, 16)
        Me.lab_t13head.TabIndex = 37
        Me.lab_t13head.Text = "lab_t13head"
        '
        'txt_Auftrag
        '
        Me.txt_Auftrag.DefaultValue = Nothing
        Me.txt_Auftrag.DiplayText = Nothing
        Me.txt_Auftrag.ErrorNr = 0
        Me.txt_Auftrag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Auftrag.Format = Nothing
        Me.txt_Auftrag.GrpIndex = 0
        Me.txt_Auftrag.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Auftrag.Linked = Nothing
        Me.txt_Auftrag.Location = New System.Drawing.Point(5, 105)
        Me.txt_Auftrag.MaxDef = 0
        Me.txt_Auftrag.MaxDefInclude = False
        Me.txt_Auftrag.MinDef = 0
        Me.txt_Auftrag.MinDefInclude = False
        Me.txt_Auftrag.MustInput = False
        Me.txt_Auftrag.Name = "txt_Auftrag"
        Me.txt_Auftrag.Size = New System.Drawing.Size(310, 20)
        Me.txt_Auftrag.TabIndex = 2
        Me.txt_Auftrag.Text = "txt_Auftrag"
        '
        'lab_t12head
        '
        Me.lab_t12head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12head.Location = New System.Drawing.Point(5, 85)
        Me.lab_t12head.Name = "lab_t12head"
        Me.lab_t12head.Size = New System.Drawing.Size(200, 16)
        Me.lab_t12head.TabIndex = 35
        Me.lab_t12head.Text = "lab_t12head"
        '
        'txt_Projekt
        '
        Me.txt_Projekt.BackColor = System.Drawing.Color.White
        Me.txt_Projekt.DefaultValue = Nothing
        Me.txt_Projekt.DiplayText = Nothing
        Me.txt_Projekt.ErrorNr = 0
        Me.txt_Projekt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Projekt.ForeColor = System.Drawing.Color.Black
        Me.txt_Projekt.Format = Nothing
        Me.txt_Projekt.GrpIndex = 0
        Me.txt_Projekt.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Projekt.Linked = Nothing
        Me.txt_Projekt.Location = New System.Drawing.Point(5, 60)
        Me.txt_Projekt.MaxDef = 0
        Me.txt_Projekt.MaxDefInclude = False
        Me.txt_Projekt.MinDef = 0
        Me.txt_Projekt.MinDefInclude = False
        Me.txt_Projekt.MustInput = False
        Me.txt_Projekt.Name = "txt_Projekt"
        Me.txt_Projekt.Size = New System.Drawing.Size(310, 20)
        Me.txt_Projekt.TabIndex = 1
        Me.txt_Projekt.Text = "txt_Projekt"
        '
        'lab_t11head
        '
        Me.lab_t11head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11head.Location = New System.Drawing.Point(5, 40)
        Me.lab_t11head.Name = "lab_t11head"
        Me.lab_t11head.Size = New System.Drawing.Size(200, 16)
        Me.lab_t11head.TabIndex = 26
        Me.lab_t11head.Text = "lab_t11head"
        '
        'P02
        '
        Me.P02.Controls.Add(Me.grp24)
        Me.P02.Controls.Add(Me.grp23)
        Me.P02.Controls.Add(Me.grp22)
        Me.P02.Controls.Add(Me.grp21)
        Me.P02.Controls.Add(Me.btn_P02)
        Me.P02.Location = New System.Drawing.Point(325, 5)
        Me.P02.Name = "P02"
        Me.P02.Size = New System.Drawing.Size(320, 420)
        Me.P02.TabIndex = 3
        '
        'grp24
        '
        Me.grp24.Controls.Add(Me.txt_ddOrt)
        Me.grp24.Controls.Add(Me.txt_qWind)
        Me.grp24.Controls.Add(Me.lab_t27index)
        Me.grp24.Controls.Add(Me.lab_t27unit)
        Me.grp24.Controls.Add(Me.lab_t27symbol)
        Me.grp24.Controls.Add(Me.lab_t27head)
        Me.grp24.Controls.Add(Me.opt_WLZ0)
        Me.grp24.Controls.Add(Me.btn_21)
        Me.grp24.Controls.Add(Me.dd_Standort)
        Me.grp24.Controls.Add(Me.txt_optWLZ)
        Me.grp24.Controls.Add(Me.opt_WLZ4)
        Me.grp24.Controls.Add(Me.opt_WLZ3)
        Me.grp24.Controls.Add(Me.opt_WLZ2)
        Me.grp24.Controls.Add(Me.opt_WLZ1)
        Me.grp24.Location = New System.Drawing.Point(5, 85)
        Me.grp24.Name = "grp24"
        Me.grp24.Size = New System.Drawing.Size(310, 135)
        Me.grp24.TabIndex = 3
        Me.grp24.TabStop = False
        Me.grp24.Text = "grp24"
        '
        'txt_ddOrt
        '
        Me.txt_ddOrt.DefaultValue = Nothing
        Me.txt_ddOrt.DiplayText = Nothing
        Me.txt_ddOrt.ErrorNr = 0
        Me.txt_ddOrt.Format = Nothing
        Me.txt_ddOrt.GrpIndex = 0
        Me.txt_ddOrt.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_ddOrt.Linked = Nothing
        Me.txt_ddOrt.Location = New System.Drawing.Point(250, 70)
        Me.txt_ddOrt.MaxDef = 0
        Me.txt_ddOrt.MaxDefInclude = False
        Me.txt_ddOrt.MinDef = 0
        Me.txt_ddOrt.MinDefInclude = False
        Me.txt_ddOrt.MustInput = False
        Me.txt_ddOrt.Name = "txt_ddOrt"
        Me.txt_ddOrt.Size = New System.Drawing.Size(40, 20)
        Me.txt_ddOrt.TabIndex = 70
        Me.txt_ddOrt.Tag = "dd_Standort"
        Me.txt_ddOrt.Text = "txt_ddOrt"
        Me.txt_ddOrt.Visible = False
        '
        'txt_qWind
        '
        Me.txt_qWind.DefaultValue = Nothing
        Me.txt_qWind.DiplayText = Nothing
        Me.txt_qWind.ErrorNr = 0
        Me.txt_qWind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_qWind.Format = Nothing
        Me.txt_qWind.GrpIndex = 0
        Me.txt_qWind.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_qWind.Linked = Nothing
        Me.txt_qWind.Location = New System.Drawing.Point(210, 105)
        Me.txt_qWind.MaxDef = 0
        Me.txt_qWind.MaxDefInclude = False
        Me.txt_qWind.MinDef = 0
        Me.txt_qWind.MinDefInclude = False
        Me.txt_qWind.MustInput = False
        Me.txt_qWind.Name = "txt_qWind"
        Me.txt_qWind.Size = New System.Drawing.Size(42, 20)
        Me.txt_qWind.TabIndex = 79
        Me.txt_qWind.Text = "txt_qWind"
        '
        'lab_t27index
        '
        Me.lab_t27index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t27index.Location = New System.Drawing.Point(185, 110)
        Me.lab_t27index.Name = "lab_t27index"
        Me.lab_t27index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t27index.TabIndex = 83
        Me.lab_t27index.Text = "27"
        '
        'lab_t27unit
        '
        Me.lab_t27unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t27unit.Location = New System.Drawing.Point(265, 105)
        Me.lab_t27unit.Name = "lab_t27unit"
        Me.lab_t27unit.Size = New System.Drawing.Size(36, 16)
        Me.lab_t27unit.TabIndex = 82
        Me.lab_t27unit.Text = "27"
        '
        'lab_t27symbol
        '
        Me.lab_t27symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t27symbol.Location = New System.Drawing.Point(160, 105)
        Me.lab_t27symbol.Name = "lab_t27symbol"
        Me.lab_t27symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t27symbol.TabIndex = 81
        Me.lab_t27symbol.Text = "27"
        Me.lab_t27symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t27head
        '
        Me.lab_t27head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t27head.Location = New System.Drawing.Point(10, 105)
        Me.lab_t27head.Name = "lab_t27head"
        Me.lab_t27head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t27head.TabIndex = 80
        Me.lab_t27head.Text = "lab_t27head"
        '
        'opt_WLZ0
        '
        Me.opt_WLZ0.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_WLZ0.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_WLZ0.Location = New System.Drawing.Point(5, 45)
        Me.opt_WLZ0.Name = "opt_WLZ0"
        Me.opt_WLZ0.Size = New System.Drawing.Size(300, 24)
        Me.opt_WLZ0.TabIndex = 78
        Me.opt_WLZ0.Tag = "0"
        Me.opt_WLZ0.Text = "opt_WLZ0"
        Me.opt_WLZ0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_21
        '
        Me.btn_21.Location = New System.Drawing.Point(295, 90)
        Me.btn_21.Name = "btn_21"
        Me.btn_21.Size = New System.Drawing.Size(70, 25)
        Me.btn_21.TabIndex = 71
        Me.btn_21.Text = "btn_21"
        '
        'dd_Standort
        '
        Me.dd_Standort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_Standort.Location = New System.Drawing.Point(5, 75)
        Me.dd_Standort.Name = "dd_Standort"
        Me.dd_Standort.Size = New System.Drawing.Size(300, 21)
        Me.dd_Standort.TabIndex = 4
        '
        'txt_optWLZ
        '
        Me.txt_optWLZ.DefaultValue = Nothing
        Me.txt_optWLZ.DiplayText = Nothing
        Me.txt_optWLZ.ErrorNr = 0
        Me.txt_optWLZ.Format = Nothing
        Me.txt_optWLZ.GrpIndex = 0
        Me.txt_optWLZ.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_optWLZ.Linked = Nothing
        Me.txt_optWLZ.Location = New System.Drawing.Point(264, 8)
        Me.txt_optWLZ.MaxDef = 0
        Me.txt_optWLZ.MaxDefInclude = False
        Me.txt_optWLZ.MinDef = 0
        Me.txt_optWLZ.MinDefInclude = False
        Me.txt_optWLZ.MustInput = False
        Me.txt_optWLZ.Name = "txt_optWLZ"
        Me.txt_optWLZ.Size = New System.Drawing.Size(40, 20)
        Me.txt_optWLZ.TabIndex = 69
        Me.txt_optWLZ.Tag = "RadioButton"
        Me.txt_optWLZ.Text = "txt_optWLZ"
        Me.txt_optWLZ.Visible = False
        '
        'opt_WLZ4
        '
        Me.opt_WLZ4.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_WLZ4.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_WLZ4.Location = New System.Drawing.Point(230, 20)
        Me.opt_WLZ4.Name = "opt_WLZ4"
        Me.opt_WLZ4.Size = New System.Drawing.Size(75, 25)
        Me.opt_WLZ4.TabIndex = 3
        Me.opt_WLZ4.Tag = "4"
        Me.opt_WLZ4.Text = "opt_WLZ4"
        Me.opt_WLZ4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_WLZ3
        '
        Me.opt_WLZ3.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_WLZ3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_WLZ3.Location = New System.Drawing.Point(155, 20)
        Me.opt_WLZ3.Name = "opt_WLZ3"
        Me.opt_WLZ3.Size = New System.Drawing.Size(75, 25)
        Me.opt_WLZ3.TabIndex = 2
        Me.opt_WLZ3.Tag = "3"
        Me.opt_WLZ3.Text = "opt_WLZ3"
        Me.opt_WLZ3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_WLZ2
        '
        Me.opt_WLZ2.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_WLZ2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_WLZ2.Location = New System.Drawing.Point(80, 20)
        Me.opt_WLZ2.Name = "opt_WLZ2"
        Me.opt_WLZ2.Size = New System.Drawing.Size(75, 25)
        Me.opt_WLZ2.TabIndex = 1
        Me.opt_WLZ2.Tag = "2"
        Me.opt_WLZ2.Text = "opt_WLZ2"
        Me.opt_WLZ2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_WLZ1
        '
        Me.opt_WLZ1.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_WLZ1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_WLZ1.Location = New System.Drawing.Point(5, 20)
        Me.opt_WLZ1.Name = "opt_WLZ1"
        Me.opt_WLZ1.Size = New System.Drawing.Size(75, 25)
        Me.opt_WLZ1.TabIndex = 0
        Me.opt_WLZ1.Tag = "1"
        Me.opt_WLZ1.Text = "opt_WLZ1"
        Me.opt_WLZ1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp23
        '
        Me.grp23.Controls.Add(Me.txt_optHNN)
        Me.grp23.Controls.Add(Me.opt27)
        Me.grp23.Controls.Add(Me.opt26)
        Me.grp23.Location = New System.Drawing.Point(5, 400)
        Me.grp23.Name = "grp23"
        Me.grp23.Size = New System.Drawing.Size(310, 45)
        Me.grp23.TabIndex = 2
        Me.grp23.TabStop = False
        Me.grp23.Text = "grp23"
        '
        'txt_optHNN
        '
        Me.txt_optHNN.DefaultValue = Nothing
        Me.txt_optHNN.DiplayText = Nothing
        Me.txt_optHNN.ErrorNr = 0
        Me.txt_optHNN.Format = Nothing
        Me.txt_optHNN.GrpIndex = 0
        Me.txt_optHNN.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_optHNN.Linked = Nothing
        Me.txt_optHNN.Location = New System.Drawing.Point(264, 32)
        Me.txt_optHNN.MaxDef = 0
        Me.txt_optHNN.MaxDefInclude = False
        Me.txt_optHNN.MinDef = 0
        Me.txt_optHNN.MinDefInclude = False
        Me.txt_optHNN.MustInput = False
        Me.txt_optHNN.Name = "txt_optHNN"
        Me.txt_optHNN.Size = New System.Drawing.Size(40, 20)
        Me.txt_optHNN.TabIndex = 66
        Me.txt_optHNN.Tag = "RadioButton"
        Me.txt_optHNN.Text = "txt_optHNN"
        Me.txt_optHNN.Visible = False
        '
        'opt27
        '
        Me.opt27.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt27.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt27.Location = New System.Drawing.Point(155, 20)
        Me.opt27.Name = "opt27"
        Me.opt27.Size = New System.Drawing.Size(150, 25)
        Me.opt27.TabIndex = 1
        Me.opt27.Text = "opt27"
        Me.opt27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt26
        '
        Me.opt26.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt26.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt26.Location = New System.Drawing.Point(5, 20)
        Me.opt26.Name = "opt26"
        Me.opt26.Size = New System.Drawing.Size(150, 25)
        Me.opt26.TabIndex = 0
        Me.opt26.Text = "opt26"
        Me.opt26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp22
        '
        Me.grp22.Controls.Add(Me.txt_eSp)
        Me.grp22.Controls.Add(Me.lab_t22index)
        Me.grp22.Controls.Add(Me.lab_t22unit)
        Me.grp22.Controls.Add(Me.lab_t22symbol)
        Me.grp22.Controls.Add(Me.lab_t22head)
        Me.grp22.Controls.Add(Me.txt_DN)
        Me.grp22.Controls.Add(Me.lab_t21index)
        Me.grp22.Controls.Add(Me.lab_t21unit)
        Me.grp22.Controls.Add(Me.lab_t21symbol)
        Me.grp22.Controls.Add(Me.lab_t21head)
        Me.grp22.Controls.Add(Me.txt_optDach)
        Me.grp22.Controls.Add(Me.lab_t26head)
        Me.grp22.Controls.Add(Me.opt25)
        Me.grp22.Controls.Add(Me.opt24)
        Me.grp22.Controls.Add(Me.txt_lSp)
        Me.grp22.Controls.Add(Me.lab_t23index)
        Me.grp22.Controls.Add(Me.lab_t23unit)
        Me.grp22.Controls.Add(Me.lab_t23symbol)
        Me.grp22.Controls.Add(Me.lab_t23head)
        Me.grp22.Controls.Add(Me.txt_A)
        Me.grp22.Controls.Add(Me.lab_t24index)
        Me.grp22.Controls.Add(Me.lab_t24unit)
        Me.grp22.Controls.Add(Me.lab_t24symbol)
        Me.grp22.Controls.Add(Me.lab_t24head)
        Me.grp22.Location = New System.Drawing.Point(5, 225)
        Me.grp22.Name = "grp22"
        Me.grp22.Size = New System.Drawing.Size(310, 185)
        Me.grp22.TabIndex = 4
        Me.grp22.TabStop = False
        Me.grp22.Text = "grp22"
        '
        'txt_eSp
        '
        Me.txt_eSp.DefaultValue = Nothing
        Me.txt_eSp.DiplayText = Nothing
        Me.txt_eSp.ErrorNr = 0
        Me.txt_eSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_eSp.Format = Nothing
        Me.txt_eSp.GrpIndex = 0
        Me.txt_eSp.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_eSp.Linked = Nothing
        Me.txt_eSp.Location = New System.Drawing.Point(208, 45)
        Me.txt_eSp.MaxDef = 0
        Me.txt_eSp.MaxDefInclude = False
        Me.txt_eSp.MinDef = 0
        Me.txt_eSp.MinDefInclude = False
        Me.txt_eSp.MustInput = False
        Me.txt_eSp.Name = "txt_eSp"
        Me.txt_eSp.Size = New System.Drawing.Size(42, 20)
        Me.txt_eSp.TabIndex = 1
        Me.txt_eSp.Text = "txt_eSp"
        '
        'lab_t22index
        '
        Me.lab_t22index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22index.Location = New System.Drawing.Point(184, 55)
        Me.lab_t22index.Name = "lab_t22index"
        Me.lab_t22index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t22index.TabIndex = 71
        Me.lab_t22index.Text = "lab_t22index"
        '
        'lab_t22unit
        '
        Me.lab_t22unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22unit.Location = New System.Drawing.Point(264, 45)
        Me.lab_t22unit.Name = "lab_t22unit"
        Me.lab_t22unit.Size = New System.Drawing.Size(32, 16)
        Me.lab_t22unit.TabIndex = 70
        Me.lab_t22unit.Text = "lab_t22unit"
        '
        'lab_t22symbol
        '
        Me.lab_t22symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22symbol.Location = New System.Drawing.Point(160, 45)
        Me.lab_t22symbol.Name = "lab_t22symbol"
        Me.lab_t22symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t22symbol.TabIndex = 69
        Me.lab_t22symbol.Text = "lab_t22symbol"
        Me.lab_t22symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t22head
        '
        Me.lab_t22head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22head.Location = New System.Drawing.Point(8, 45)
        Me.lab_t22head.Name = "lab_t22head"
        Me.lab_t22head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t22head.TabIndex = 68
        Me.lab_t22head.Text = "lab_t22head"
        '
        'txt_DN
        '
        Me.txt_DN.DefaultValue = Nothing
        Me.txt_DN.DiplayText = Nothing
        Me.txt_DN.ErrorNr = 0
        Me.txt_DN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DN.Format = Nothing
        Me.txt_DN.GrpIndex = 0
        Me.txt_DN.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_DN.Linked = Nothing
        Me.txt_DN.Location = New System.Drawing.Point(208, 16)
        Me.txt_DN.MaxDef = 0
        Me.txt_DN.MaxDefInclude = False
        Me.txt_DN.MinDef = 0
        Me.txt_DN.MinDefInclude = False
        Me.txt_DN.MustInput = False
        Me.txt_DN.Name = "txt_DN"
        Me.txt_DN.Size = New System.Drawing.Size(42, 20)
        Me.txt_DN.TabIndex = 0
        Me.txt_DN.Text = "txt_DN"
        '
        'lab_t21index
        '
        Me.lab_t21index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21index.Location = New System.Drawing.Point(184, 32)
        Me.lab_t21index.Name = "lab_t21index"
        Me.lab_t21index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t21index.TabIndex = 66
        Me.lab_t21index.Text = "lab_t21index"
        '
        'lab_t21unit
        '
        Me.lab_t21unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21unit.Location = New System.Drawing.Point(264, 24)
        Me.lab_t21unit.Name = "lab_t21unit"
        Me.lab_t21unit.Size = New System.Drawing.Size(32, 16)
        Me.lab_t21unit.TabIndex = 65
        Me.lab_t21unit.Text = "lab_t21unit"
        '
        'lab_t21symbol
        '
        Me.lab_t21symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21symbol.Location = New System.Drawing.Point(160, 24)
        Me.lab_t21symbol.Name = "lab_t21symbol"
        Me.lab_t21symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t21symbol.TabIndex = 64
        Me.lab_t21symbol.Text = "lab_t21symbol"
        Me.lab_t21symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t21head
        '
        Me.lab_t21head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21head.Location = New System.Drawing.Point(8, 24)
        Me.lab_t21head.Name = "lab_t21head"
        Me.lab_t21head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t21head.TabIndex = 63
        Me.lab_t21head.Text = "lab_t21head"
        '
        'txt_optDach
        '
        Me.txt_optDach.DefaultValue = Nothing
        Me.txt_optDach.DiplayText = Nothing
        Me.txt_optDach.ErrorNr = 0
        Me.txt_optDach.Format = Nothing
        Me.txt_optDach.GrpIndex = 0
        Me.txt_optDach.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_optDach.Linked = Nothing
        Me.txt_optDach.Location = New System.Drawing.Point(270, 60)
        Me.txt_optDach.MaxDef = 0
        Me.txt_optDach.MaxDefInclude = False
        Me.txt_optDach.MinDef = 0
        Me.txt_optDach.MinDefInclude = False
        Me.txt_optDach.MustInput = False
        Me.txt_optDach.Name = "txt_optDach"
        Me.txt_optDach.Size = New System.Drawing.Size(40, 20)
        Me.txt_optDach.TabIndex = 62
        Me.txt_optDach.Tag = "RadioButton"
        Me.txt_optDach.Text = "txt_optDach"
        Me.txt_optDach.Visible = False
        '
        'lab_t26head
        '
        Me.lab_t26head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t26head.Location = New System.Drawing.Point(5, 70)
        Me.lab_t26head.Name = "lab_t26head"
        Me.lab_t26head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t26head.TabIndex = 61
        Me.lab_t26head.Text = "lab_t26head"
        '
        'opt25
        '
        Me.opt25.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt25.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt25.Location = New System.Drawing.Point(155, 85)
        Me.opt25.Name = "opt25"
        Me.opt25.Size = New System.Drawing.Size(150, 25)
        Me.opt25.TabIndex = 3
        Me.opt25.Text = "opt25"
        Me.opt25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt24
        '
        Me.opt24.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt24.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt24.Location = New System.Drawing.Point(5, 85)
        Me.opt24.Name = "opt24"
        Me.opt24.Size = New System.Drawing.Size(150, 25)
        Me.opt24.TabIndex = 2
        Me.opt24.Text = "opt24"
        Me.opt24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_lSp
        '
        Me.txt_lSp.DefaultValue = Nothing
        Me.txt_lSp.DiplayText = Nothing
        Me.txt_lSp.ErrorNr = 0
        Me.txt_lSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_lSp.Format = Nothing
        Me.txt_lSp.GrpIndex = 0
        Me.txt_lSp.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_lSp.Linked = Nothing
        Me.txt_lSp.Location = New System.Drawing.Point(208, 120)
        Me.txt_lSp.MaxDef = 0
        Me.txt_lSp.MaxDefInclude = False
        Me.txt_lSp.MinDef = 0
        Me.txt_lSp.MinDefInclude = False
        Me.txt_lSp.MustInput = False
        Me.txt_lSp.Name = "txt_lSp"
        Me.txt_lSp.Size = New System.Drawing.Size(42, 20)
        Me.txt_lSp.TabIndex = 4
        Me.txt_lSp.Text = "txt_lSp"
        '
        'lab_t23index
        '
        Me.lab_t23index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23index.Location = New System.Drawing.Point(184, 130)
        Me.lab_t23index.Name = "lab_t23index"
        Me.lab_t23index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t23index.TabIndex = 57
        Me.lab_t23index.Text = "lab_t23index"
        '
        'lab_t23unit
        '
        Me.lab_t23unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23unit.Location = New System.Drawing.Point(264, 120)
        Me.lab_t23unit.Name = "lab_t23unit"
        Me.lab_t23unit.Size = New System.Drawing.Size(32, 16)
        Me.lab_t23unit.TabIndex = 56
        Me.lab_t23unit.Text = "lab_t23unit"
        '
        'lab_t23symbol
        '
        Me.lab_t23symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23symbol.Location = New System.Drawing.Point(160, 120)
        Me.lab_t23symbol.Name = "lab_t23symbol"
        Me.lab_t23symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t23symbol.TabIndex = 55
        Me.lab_t23symbol.Text = "lab_t23symbol"
        Me.lab_t23symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t23head
        '
        Me.lab_t23head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23head.Location = New System.Drawing.Point(8, 120)
        Me.lab_t23head.Name = "lab_t23head"
        Me.lab_t23head.Size = New System.Drawing.Size(152, 30)
        Me.lab_t23head.TabIndex = 54
        Me.lab_t23head.Text = "lab_t23head"
        '
        'txt_A
        '
        Me.txt_A.DefaultValue = Nothing
        Me.txt_A.DiplayText = Nothing
        Me.txt_A.ErrorNr = 0
        Me.txt_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_A.Format = Nothing
        Me.txt_A.GrpIndex = 0
        Me.txt_A.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_A.Linked = Nothing
        Me.txt_A.Location = New System.Drawing.Point(208, 155)
        Me.txt_A.MaxDef = 0
        Me.txt_A.MaxDefInclude = False
        Me.txt_A.MinDef = 0
        Me.txt_A.MinDefInclude = False
        Me.txt_A.MustInput = False
        Me.txt_A.Name = "txt_A"
        Me.txt_A.Size = New System.Drawing.Size(42, 20)
        Me.txt_A.TabIndex = 5
        Me.txt_A.Text = "txt_A"
        '
        'lab_t24index
        '
        Me.lab_t24index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24index.Location = New System.Drawing.Point(184, 160)
        Me.lab_t24index.Name = "lab_t24index"
        Me.lab_t24index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t24index.TabIndex = 49
        Me.lab_t24index.Text = "lab_t24index"
        '
        'lab_t24unit
        '
        Me.lab_t24unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24unit.Location = New System.Drawing.Point(264, 155)
        Me.lab_t24unit.Name = "lab_t24unit"
        Me.lab_t24unit.Size = New System.Drawing.Size(32, 16)
        Me.lab_t24unit.TabIndex = 48
        Me.lab_t24unit.Text = "lab_t24unit"
        '
        'lab_t24symbol
        '
        Me.lab_t24symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24symbol.Location = New System.Drawing.Point(160, 155)
        Me.lab_t24symbol.Name = "lab_t24symbol"
        Me.lab_t24symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t24symbol.TabIndex = 47
        Me.lab_t24symbol.Text = "lab_t24symbol"
        Me.lab_t24symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t24head
        '
        Me.lab_t24head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24head.Location = New System.Drawing.Point(8, 155)
        Me.lab_t24head.Name = "lab_t24head"
        Me.lab_t24head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t24head.TabIndex = 46
        Me.lab_t24head.Text = "lab_t24head"
        '
        'grp21
        '
        Me.grp21.Controls.Add(Me.lab_t25index)
        Me.grp21.Controls.Add(Me.lab_t25unit)
        Me.grp21.Controls.Add(Me.lab_t25symbol)
        Me.grp21.Controls.Add(Me.lab_t25head)
        Me.grp21.Controls.Add(Me.txt_optHoehe)
        Me.grp21.Controls.Add(Me.opt23)
        Me.grp21.Controls.Add(Me.opt22)
        Me.grp21.Controls.Add(Me.opt21)
        Me.grp21.Location = New System.Drawing.Point(5, 35)
        Me.grp21.Name = "grp21"
        Me.grp21.Size = New System.Drawing.Size(310, 45)
        Me.grp21.TabIndex = 1
        Me.grp21.TabStop = False
        Me.grp21.Text = "grp21"
        '
        'lab_t25index
        '
        Me.lab_t25index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t25index.Location = New System.Drawing.Point(184, 25)
        Me.lab_t25index.Name = "lab_t25index"
        Me.lab_t25index.Size = New System.Drawing.Size(23, 16)
        Me.lab_t25index.TabIndex = 73
        Me.lab_t25index.Text = "25"
        '
        'lab_t25unit
        '
        Me.lab_t25unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t25unit.Location = New System.Drawing.Point(264, 20)
        Me.lab_t25unit.Name = "lab_t25unit"
        Me.lab_t25unit.Size = New System.Drawing.Size(32, 16)
        Me.lab_t25unit.TabIndex = 72
        Me.lab_t25unit.Text = "25"
        '
        'lab_t25symbol
        '
        Me.lab_t25symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t25symbol.Location = New System.Drawing.Point(160, 20)
        Me.lab_t25symbol.Name = "lab_t25symbol"
        Me.lab_t25symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t25symbol.TabIndex = 71
        Me.lab_t25symbol.Text = "25"
        Me.lab_t25symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t25head
        '
        Me.lab_t25head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t25head.Location = New System.Drawing.Point(8, 20)
        Me.lab_t25head.Name = "lab_t25head"
        Me.lab_t25head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t25head.TabIndex = 70
        Me.lab_t25head.Text = "lab_t25head"
        '
        'txt_optHoehe
        '
        Me.txt_optHoehe.DefaultValue = Nothing
        Me.txt_optHoehe.DiplayText = Nothing
        Me.txt_optHoehe.ErrorNr = 0
        Me.txt_optHoehe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_optHoehe.Format = Nothing
        Me.txt_optHoehe.GrpIndex = 0
        Me.txt_optHoehe.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_optHoehe.Linked = Nothing
        Me.txt_optHoehe.Location = New System.Drawing.Point(216, 16)
        Me.txt_optHoehe.MaxDef = 0
        Me.txt_optHoehe.MaxDefInclude = False
        Me.txt_optHoehe.MinDef = 0
        Me.txt_optHoehe.MinDefInclude = False
        Me.txt_optHoehe.MustInput = False
        Me.txt_optHoehe.Name = "txt_optHoehe"
        Me.txt_optHoehe.Size = New System.Drawing.Size(40, 20)
        Me.txt_optHoehe.TabIndex = 69
        Me.txt_optHoehe.Tag = ""
        Me.txt_optHoehe.Text = "txt_optHoehe"
        '
        'opt23
        '
        Me.opt23.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt23.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt23.Location = New System.Drawing.Point(136, 0)
        Me.opt23.Name = "opt23"
        Me.opt23.Size = New System.Drawing.Size(16, 24)
        Me.opt23.TabIndex = 2
        Me.opt23.Tag = "3"
        Me.opt23.Text = "opt23"
        Me.opt23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt23.Visible = False
        '
        'opt22
        '
        Me.opt22.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt22.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt22.Location = New System.Drawing.Point(120, 0)
        Me.opt22.Name = "opt22"
        Me.opt22.Size = New System.Drawing.Size(16, 24)
        Me.opt22.TabIndex = 1
        Me.opt22.Tag = "2"
        Me.opt22.Text = "opt22"
        Me.opt22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt22.Visible = False
        '
        'opt21
        '
        Me.opt21.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt21.Location = New System.Drawing.Point(104, 0)
        Me.opt21.Name = "opt21"
        Me.opt21.Size = New System.Drawing.Size(16, 24)
        Me.opt21.TabIndex = 0
        Me.opt21.Tag = "1"
        Me.opt21.Text = "opt21"
        Me.opt21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt21.Visible = False
        '
        'btn_P02
        '
        Me.btn_P02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P02.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P02.Location = New System.Drawing.Point(0, 0)
        Me.btn_P02.Name = "btn_P02"
        Me.btn_P02.Size = New System.Drawing.Size(320, 30)
        Me.btn_P02.TabIndex = 0
        Me.btn_P02.Text = "          btn_P02"
        Me.btn_P02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P03
        '
        Me.P03.Controls.Add(Me.grp32)
        Me.P03.Controls.Add(Me.grp31)
        Me.P03.Controls.Add(Me.btn_P03)
        Me.P03.Location = New System.Drawing.Point(660, 5)
        Me.P03.Name = "P03"
        Me.P03.Size = New System.Drawing.Size(320, 420)
        Me.P03.TabIndex = 4
        '
        'grp32
        '
        Me.grp32.Controls.Add(Me.txt_chk)
        Me.grp32.Controls.Add(Me.chk_31)
        Me.grp32.Controls.Add(Me.txt_Zusatz)
        Me.grp32.Controls.Add(Me.btn_31)
        Me.grp32.Controls.Add(Me.opt_s6)
        Me.grp32.Controls.Add(Me.lab_t33index)
        Me.grp32.Controls.Add(Me.lab_t33unit)
        Me.grp32.Controls.Add(Me.lab_t33symbol)
        Me.grp32.Controls.Add(Me.lab_t33head)
        Me.grp32.Controls.Add(Me.txt_HueNN)
        Me.grp32.Controls.Add(Me.txt_opts)
        Me.grp32.Controls.Add(Me.lab_t32index)
        Me.grp32.Controls.Add(Me.lab_t32unit)
        Me.grp32.Controls.Add(Me.lab_t32symbol)
        Me.grp32.Controls.Add(Me.lab_t32head)
        Me.grp32.Controls.Add(Me.opt_s5)
        Me.grp32.Controls.Add(Me.opt_s4)
        Me.grp32.Controls.Add(Me.opt_s3)
        Me.grp32.Controls.Add(Me.opt_s2)
        Me.grp32.Controls.Add(Me.opt_s1)
        Me.grp32.Controls.Add(Me.txt_s)
        Me.grp32.Location = New System.Drawing.Point(5, 215)
        Me.grp32.Name = "grp32"
        Me.grp32.Size = New System.Drawing.Size(310, 185)
        Me.grp32.TabIndex = 24
        Me.grp32.TabStop = False
        Me.grp32.Text = "grp32"
        '
        'txt_chk
        '
        Me.txt_chk.DefaultValue = Nothing
        Me.txt_chk.DiplayText = Nothing
        Me.txt_chk.ErrorNr = 0
        Me.txt_chk.Format = Nothing
        Me.txt_chk.GrpIndex = 0
        Me.txt_chk.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_chk.Linked = Nothing
        Me.txt_chk.Location = New System.Drawing.Point(265, 155)
        Me.txt_chk.MaxDef = 0
        Me.txt_chk.MaxDefInclude = False
        Me.txt_chk.MinDef = 0
        Me.txt_chk.MinDefInclude = False
        Me.txt_chk.MustInput = False
        Me.txt_chk.Name = "txt_chk"
        Me.txt_chk.Size = New System.Drawing.Size(40, 20)
        Me.txt_chk.TabIndex = 76
        Me.txt_chk.Tag = "chk_31"
        Me.txt_chk.Text = "txt_chk"
        Me.txt_chk.Visible = False
        '
        'chk_31
        '
        Me.chk_31.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_31.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_31.Location = New System.Drawing.Point(5, 155)
        Me.chk_31.Name = "chk_31"
        Me.chk_31.Size = New System.Drawing.Size(300, 25)
        Me.chk_31.TabIndex = 75
        Me.chk_31.Text = "chk_31"
        Me.chk_31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Zusatz
        '
        Me.txt_Zusatz.DefaultValue = Nothing
        Me.txt_Zusatz.DiplayText = Nothing
        Me.txt_Zusatz.Enabled = False
        Me.txt_Zusatz.ErrorNr = 0
        Me.txt_Zusatz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Zusatz.Format = Nothing
        Me.txt_Zusatz.GrpIndex = 0
        Me.txt_Zusatz.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Zusatz.Linked = Nothing
        Me.txt_Zusatz.Location = New System.Drawing.Point(5, 175)
        Me.txt_Zusatz.MaxDef = 0
        Me.txt_Zusatz.MaxDefInclude = False
        Me.txt_Zusatz.MinDef = 0
        Me.txt_Zusatz.MinDefInclude = False
        Me.txt_Zusatz.MustInput = False
        Me.txt_Zusatz.Name = "txt_Zusatz"
        Me.txt_Zusatz.Size = New System.Drawing.Size(150, 20)
        Me.txt_Zusatz.TabIndex = 73
        Me.txt_Zusatz.Text = "txt_Zusatz"
        '
        'btn_31
        '
        Me.btn_31.Location = New System.Drawing.Point(160, 175)
        Me.btn_31.Name = "btn_31"
        Me.btn_31.Size = New System.Drawing.Size(145, 20)
        Me.btn_31.TabIndex = 72
        Me.btn_31.Text = "btn_31"
        '
        'opt_s6
        '
        Me.opt_s6.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s6.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s6.Location = New System.Drawing.Point(5, 70)
        Me.opt_s6.Name = "opt_s6"
        Me.opt_s6.Size = New System.Drawing.Size(300, 25)
        Me.opt_s6.TabIndex = 71
        Me.opt_s6.Tag = "0"
        Me.opt_s6.Text = "opt_s6"
        Me.opt_s6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_t33index
        '
        Me.lab_t33index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33index.Location = New System.Drawing.Point(200, 135)
        Me.lab_t33index.Name = "lab_t33index"
        Me.lab_t33index.Size = New System.Drawing.Size(15, 16)
        Me.lab_t33index.TabIndex = 70
        Me.lab_t33index.Text = "33"
        '
        'lab_t33unit
        '
        Me.lab_t33unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33unit.Location = New System.Drawing.Point(275, 130)
        Me.lab_t33unit.Name = "lab_t33unit"
        Me.lab_t33unit.Size = New System.Drawing.Size(32, 16)
        Me.lab_t33unit.TabIndex = 69
        Me.lab_t33unit.Text = "33"
        '
        'lab_t33symbol
        '
        Me.lab_t33symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33symbol.Location = New System.Drawing.Point(165, 130)
        Me.lab_t33symbol.Name = "lab_t33symbol"
        Me.lab_t33symbol.Size = New System.Drawing.Size(35, 16)
        Me.lab_t33symbol.TabIndex = 68
        Me.lab_t33symbol.Text = "33"
        Me.lab_t33symbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab_t33head
        '
        Me.lab_t33head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33head.Location = New System.Drawing.Point(10, 130)
        Me.lab_t33head.Name = "lab_t33head"
        Me.lab_t33head.Size = New System.Drawing.Size(155, 16)
        Me.lab_t33head.TabIndex = 67
        Me.lab_t33head.Text = "lab_t33head"
        '
        'txt_HueNN
        '
        Me.txt_HueNN.DefaultValue = Nothing
        Me.txt_HueNN.DiplayText = Nothing
        Me.txt_HueNN.ErrorNr = 0
        Me.txt_HueNN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_HueNN.Format = Nothing
        Me.txt_HueNN.GrpIndex = 0
        Me.txt_HueNN.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_HueNN.Linked = Nothing
        Me.txt_HueNN.Location = New System.Drawing.Point(215, 130)
        Me.txt_HueNN.MaxDef = 0
        Me.txt_HueNN.MaxDefInclude = False
        Me.txt_HueNN.MinDef = 0
        Me.txt_HueNN.MinDefInclude = False
        Me.txt_HueNN.MustInput = False
        Me.txt_HueNN.Name = "txt_HueNN"
        Me.txt_HueNN.Size = New System.Drawing.Size(42, 20)
        Me.txt_HueNN.TabIndex = 66
        Me.txt_HueNN.Text = "txt_HueNN"
        '
        'txt_opts
        '
        Me.txt_opts.DefaultValue = Nothing
        Me.txt_opts.DiplayText = Nothing
        Me.txt_opts.ErrorNr = 0
        Me.txt_opts.Format = Nothing
        Me.txt_opts.GrpIndex = 0
        Me.txt_opts.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_opts.Linked = Nothing
        Me.txt_opts.Location = New System.Drawing.Point(264, 8)
        Me.txt_opts.MaxDef = 0
        Me.txt_opts.MaxDefInclude = False
        Me.txt_opts.MinDef = 0
        Me.txt_opts.MinDefInclude = False
        Me.txt_opts.MustInput = False
        Me.txt_opts.Name = "txt_opts"
        Me.txt_opts.Size = New System.Drawing.Size(40, 20)
        Me.txt_opts.TabIndex = 60
        Me.txt_opts.Tag = "RadioButton"
        Me.txt_opts.Text = "txt_opts"
        Me.txt_opts.Visible = False
        '
        'lab_t32index
        '
        Me.lab_t32index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32index.Location = New System.Drawing.Point(200, 110)
        Me.lab_t32index.Name = "lab_t32index"
        Me.lab_t32index.Size = New System.Drawing.Size(15, 16)
        Me.lab_t32index.TabIndex = 59
        Me.lab_t32index.Text = "32"
        '
        'lab_t32unit
        '
        Me.lab_t32unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32unit.Location = New System.Drawing.Point(275, 100)
        Me.lab_t32unit.Name = "lab_t32unit"
        Me.lab_t32unit.Size = New System.Drawing.Size(32, 16)
        Me.lab_t32unit.TabIndex = 58
        Me.lab_t32unit.Text = "32"
        '
        'lab_t32symbol
        '
        Me.lab_t32symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32symbol.Location = New System.Drawing.Point(165, 100)
        Me.lab_t32symbol.Name = "lab_t32symbol"
        Me.lab_t32symbol.Size = New System.Drawing.Size(35, 16)
        Me.lab_t32symbol.TabIndex = 57
        Me.lab_t32symbol.Text = "32"
        Me.lab_t32symbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab_t32head
        '
        Me.lab_t32head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32head.Location = New System.Drawing.Point(10, 100)
        Me.lab_t32head.Name = "lab_t32head"
        Me.lab_t32head.Size = New System.Drawing.Size(155, 16)
        Me.lab_t32head.TabIndex = 56
        Me.lab_t32head.Text = "lab_t32head"
        '
        'opt_s5
        '
        Me.opt_s5.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s5.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s5.Location = New System.Drawing.Point(245, 20)
        Me.opt_s5.Name = "opt_s5"
        Me.opt_s5.Size = New System.Drawing.Size(60, 50)
        Me.opt_s5.TabIndex = 4
        Me.opt_s5.Tag = "3"
        Me.opt_s5.Text = "opt_s5"
        Me.opt_s5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_s4
        '
        Me.opt_s4.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s4.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s4.Location = New System.Drawing.Point(185, 20)
        Me.opt_s4.Name = "opt_s4"
        Me.opt_s4.Size = New System.Drawing.Size(60, 50)
        Me.opt_s4.TabIndex = 3
        Me.opt_s4.Tag = "2a"
        Me.opt_s4.Text = "opt_s4"
        Me.opt_s4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_s3
        '
        Me.opt_s3.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s3.Location = New System.Drawing.Point(125, 20)
        Me.opt_s3.Name = "opt_s3"
        Me.opt_s3.Size = New System.Drawing.Size(60, 50)
        Me.opt_s3.TabIndex = 2
        Me.opt_s3.Tag = "2"
        Me.opt_s3.Text = "opt_s3"
        Me.opt_s3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_s2
        '
        Me.opt_s2.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s2.Location = New System.Drawing.Point(65, 20)
        Me.opt_s2.Name = "opt_s2"
        Me.opt_s2.Size = New System.Drawing.Size(60, 50)
        Me.opt_s2.TabIndex = 1
        Me.opt_s2.Tag = "1a"
        Me.opt_s2.Text = "opt_s2"
        Me.opt_s2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_s1
        '
        Me.opt_s1.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s1.Location = New System.Drawing.Point(5, 20)
        Me.opt_s1.Name = "opt_s1"
        Me.opt_s1.Size = New System.Drawing.Size(60, 50)
        Me.opt_s1.TabIndex = 0
        Me.opt_s1.Tag = "1"
        Me.opt_s1.Text = "opt_s1"
        Me.opt_s1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_s
        '
        Me.txt_s.DefaultValue = Nothing
        Me.txt_s.DiplayText = Nothing
        Me.txt_s.ErrorNr = 0
        Me.txt_s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_s.Format = Nothing
        Me.txt_s.GrpIndex = 0
        Me.txt_s.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_s.Linked = Nothing
        Me.txt_s.Location = New System.Drawing.Point(215, 100)
        Me.txt_s.MaxDef = 0
        Me.txt_s.MaxDefInclude = False
        Me.txt_s.MinDef = 0
        Me.txt_s.MinDefInclude = False
        Me.txt_s.MustInput = False
        Me.txt_s.Name = "txt_s"
        Me.txt_s.Size = New System.Drawing.Size(42, 20)
        Me.txt_s.TabIndex = 5
        Me.txt_s.Text = "txt_s"
        '
        'grp31
        '
        Me.grp31.Controls.Add(Me.txt_optg)
        Me.grp31.Controls.Add(Me.opt_g4)
        Me.grp31.Controls.Add(Me.opt_g3)
        Me.grp31.Controls.Add(Me.opt_g2)
        Me.grp31.Controls.Add(Me.opt_g1)
        Me.grp31.Controls.Add(Me.txt_g)
        Me.grp31.Controls.Add(Me.txt_gText)
        Me.grp31.Controls.Add(Me.lab_t31index)
        Me.grp31.Controls.Add(Me.lab_t31unit)
        Me.grp31.Controls.Add(Me.lab_t31symbol)
        Me.grp31.Controls.Add(Me.lab_t31head)
        Me.grp31.Location = New System.Drawing.Point(5, 35)
        Me.grp31.Name = "grp31"
        Me.grp31.Size = New System.Drawing.Size(310, 175)
        Me.grp31.TabIndex = 23
        Me.grp31.TabStop = False
        Me.grp31.Text = "grp31"
        '
        'txt_optg
        '
        Me.txt_optg.DefaultValue = Nothing
        Me.txt_optg.DiplayText = Nothing
        Me.txt_optg.ErrorNr = 0
        Me.txt_optg.Format = Nothing
        Me.txt_optg.GrpIndex = 0
        Me.txt_optg.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_optg.Linked = Nothing
        Me.txt_optg.Location = New System.Drawing.Point(256, 8)
        Me.txt_optg.MaxDef = 0
        Me.txt_optg.MaxDefInclude = False
        Me.txt_optg.MinDef = 0
        Me.txt_optg.MinDefInclude = False
        Me.txt_optg.MustInput = False
        Me.txt_optg.Name = "txt_optg"
        Me.txt_optg.Size = New System.Drawing.Size(40, 20)
        Me.txt_optg.TabIndex = 55
        Me.txt_optg.Tag = "RadioButton"
        Me.txt_optg.Text = "txt_optg"
        Me.txt_optg.Visible = False
        '
        'opt_g4
        '
        Me.opt_g4.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_g4.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_g4.Location = New System.Drawing.Point(5, 95)
        Me.opt_g4.Name = "opt_g4"
        Me.opt_g4.Size = New System.Drawing.Size(300, 25)
        Me.opt_g4.TabIndex = 3
        Me.opt_g4.Tag = "0"
        Me.opt_g4.Text = "opt_g4"
        Me.opt_g4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_g3
        '
        Me.opt_g3.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_g3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_g3.Location = New System.Drawing.Point(5, 70)
        Me.opt_g3.Name = "opt_g3"
        Me.opt_g3.Size = New System.Drawing.Size(300, 25)
        Me.opt_g3.TabIndex = 2
        Me.opt_g3.Tag = "750"
        Me.opt_g3.Text = "opt_g3"
        Me.opt_g3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_g2
        '
        Me.opt_g2.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_g2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_g2.Location = New System.Drawing.Point(5, 45)
        Me.opt_g2.Name = "opt_g2"
        Me.opt_g2.Size = New System.Drawing.Size(300, 25)
        Me.opt_g2.TabIndex = 1
        Me.opt_g2.Tag = "550"
        Me.opt_g2.Text = "opt_g2"
        Me.opt_g2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_g1
        '
        Me.opt_g1.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_g1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_g1.Location = New System.Drawing.Point(5, 20)
        Me.opt_g1.Name = "opt_g1"
        Me.opt_g1.Size = New System.Drawing.Size(300, 25)
        Me.opt_g1.TabIndex = 0
        Me.opt_g1.Tag = "300"
        Me.opt_g1.Text = "opt_g1"
        Me.opt_g1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_g
        '
        Me.txt_g.DefaultValue = Nothing
        Me.txt_g.DiplayText = Nothing
        Me.txt_g.ErrorNr = 0
        Me.txt_g.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_g.Format = Nothing
        Me.txt_g.GrpIndex = 0
        Me.txt_g.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_g.Linked = Nothing
        Me.txt_g.Location = New System.Drawing.Point(215, 145)
        Me.txt_g.MaxDef = 0
        Me.txt_g.MaxDefInclude = False
        Me.txt_g.MinDef = 0
        Me.txt_g.MinDefInclude = False
        Me.txt_g.MustInput = False
        Me.txt_g.Name = "txt_g"
        Me.txt_g.Size = New System.Drawing.Size(42, 20)
        Me.txt_g.TabIndex = 5
        Me.txt_g.Text = "txt_g"
        '
        'txt_gText
        '
        Me.txt_gText.DefaultValue = Nothing
        Me.txt_gText.DiplayText = Nothing
        Me.txt_gText.ErrorNr = 0
        Me.txt_gText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_gText.Format = Nothing
        Me.txt_gText.GrpIndex = 0
        Me.txt_gText.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_gText.Linked = Nothing
        Me.txt_gText.Location = New System.Drawing.Point(0, 145)
        Me.txt_gText.MaxDef = 0
        Me.txt_gText.MaxDefInclude = False
        Me.txt_gText.MinDef = 0
        Me.txt_gText.MinDefInclude = False
        Me.txt_gText.MustInput = False
        Me.txt_gText.Name = "txt_gText"
        Me.txt_gText.Size = New System.Drawing.Size(165, 20)
        Me.txt_gText.TabIndex = 4
        Me.txt_gText.Text = "txt_gText"
        '
        'lab_t31index
        '
        Me.lab_t31index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31index.Location = New System.Drawing.Point(200, 155)
        Me.lab_t31index.Name = "lab_t31index"
        Me.lab_t31index.Size = New System.Drawing.Size(15, 16)
        Me.lab_t31index.TabIndex = 34
        Me.lab_t31index.Text = "lab_t31index"
        '
        'lab_t31unit
        '
        Me.lab_t31unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31unit.Location = New System.Drawing.Point(275, 150)
        Me.lab_t31unit.Name = "lab_t31unit"
        Me.lab_t31unit.Size = New System.Drawing.Size(30, 16)
        Me.lab_t31unit.TabIndex = 33
        Me.lab_t31unit.Text = "lab_t31unit"
        '
        'lab_t31symbol
        '
        Me.lab_t31symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31symbol.Location = New System.Drawing.Point(165, 150)
        Me.lab_t31symbol.Name = "lab_t31symbol"
        Me.lab_t31symbol.Size = New System.Drawing.Size(35, 10)
        Me.lab_t31symbol.TabIndex = 32
        Me.lab_t31symbol.Text = "lab_t31symbol"
        Me.lab_t31symbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab_t31head
        '
        Me.lab_t31head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31head.Location = New System.Drawing.Point(5, 125)
        Me.lab_t31head.Name = "lab_t31head"
        Me.lab_t31head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t31head.TabIndex = 31
        Me.lab_t31head.Text = "lab_t31head"
        '
        'btn_P03
        '
        Me.btn_P03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P03.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P03.Location = New System.Drawing.Point(0, 0)
        Me.btn_P03.Name = "btn_P03"
        Me.btn_P03.Size = New System.Drawing.Size(320, 30)
        Me.btn_P03.TabIndex = 0
        Me.btn_P03.Text = "          btn_P03"
        Me.btn_P03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P04
        '
        Me.P04.Controls.Add(Me.lab_t48head)
        Me.P04.Controls.Add(Me.txt_dd_SelVM)
        Me.P04.Controls.Add(Me.dd_SelVM)
        Me.P04.Controls.Add(Me.grp43)
        Me.P04.Controls.Add(Me.grp42)
        Me.P04.Controls.Add(Me.grp41)
        Me.P04.Controls.Add(Me.btn_P04)
        Me.P04.Location = New System.Drawing.Point(990, 5)
        Me.P04.Name = "P04"
        Me.P04.Size = New System.Drawing.Size(320, 420)
        Me.P04.TabIndex = 5
        '
        'lab_t48head
        '
        Me.lab_t48head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t48head.Location = New System.Drawing.Point(5, 375)
        Me.lab_t48head.Name = "lab_t48head"
        Me.lab_t48head.Size = New System.Drawing.Size(155, 16)
        Me.lab_t48head.TabIndex = 72
        Me.lab_t48head.Text = "lab_t48head"
        '
        'txt_dd_SelVM
        '
        Me.txt_dd_SelVM.DefaultValue = Nothing
        Me.txt_dd_SelVM.DiplayText = Nothing
        Me.txt_dd_SelVM.ErrorNr = 0
        Me.txt_dd_SelVM.Format = Nothing
        Me.txt_dd_SelVM.GrpIndex = 0
        Me.txt_dd_SelVM.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_dd_SelVM.Linked = Nothing
        Me.txt_dd_SelVM.Location = New System.Drawing.Point(275, 375)
        Me.txt_dd_SelVM.MaxDef = 0
        Me.txt_dd_SelVM.MaxDefInclude = False
        Me.txt_dd_SelVM.MinDef = 0
        Me.txt_dd_SelVM.MinDefInclude = False
        Me.txt_dd_SelVM.MustInput = False
        Me.txt_dd_SelVM.Name = "txt_dd_SelVM"
        Me.txt_dd_SelVM.Size = New System.Drawing.Size(40, 20)
        Me.txt_dd_SelVM.TabIndex = 71
        Me.txt_dd_SelVM.Tag = "dd_SelVM"
        Me.txt_dd_SelVM.Text = "txt_dd_SelVM"
        Me.txt_dd_SelVM.Visible = False
        '
        'dd_SelVM
        '
        Me.dd_SelVM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_SelVM.Location = New System.Drawing.Point(5, 395)
        Me.dd_SelVM.Name = "dd_SelVM"
        Me.dd_SelVM.Size = New System.Drawing.Size(310, 21)
        Me.dd_SelVM.TabIndex = 5
        '
        'grp43
        '
        Me.grp43.Controls.Add(Me.txt_optGLMat)
        Me.grp43.Controls.Add(Me.P_GL_OSB)
        Me.grp43.Controls.Add(Me.P_GL_NH)
        Me.grp43.Controls.Add(Me.opt_Mat2GL)
        Me.grp43.Controls.Add(Me.opt_Mat1GL)
        Me.grp43.Location = New System.Drawing.Point(5, 190)
        Me.grp43.Name = "grp43"
        Me.grp43.Size = New System.Drawing.Size(310, 130)
        Me.grp43.TabIndex = 2
        Me.grp43.TabStop = False
        Me.grp43.Text = "grp43"
        '
        'txt_optGLMat
        '
        Me.txt_optGLMat.DefaultValue = Nothing
        Me.txt_optGLMat.DiplayText = Nothing
        Me.txt_optGLMat.ErrorNr = 0
        Me.txt_optGLMat.Format = Nothing
        Me.txt_optGLMat.GrpIndex = 0
        Me.txt_optGLMat.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_optGLMat.Linked = Nothing
        Me.txt_optGLMat.Location = New System.Drawing.Point(224, 8)
        Me.txt_optGLMat.MaxDef = 0
        Me.txt_optGLMat.MaxDefInclude = False
        Me.txt_optGLMat.MinDef = 0
        Me.txt_optGLMat.MinDefInclude = False
        Me.txt_optGLMat.MustInput = False
        Me.txt_optGLMat.Name = "txt_optGLMat"
        Me.txt_optGLMat.Size = New System.Drawing.Size(80, 20)
        Me.txt_optGLMat.TabIndex = 57
        Me.txt_optGLMat.Tag = "RadioButton"
        Me.txt_optGLMat.Text = "txt_optGLMat"
        Me.txt_optGLMat.Visible = False
        '
        'P_GL_OSB
        '
        Me.P_GL_OSB.Controls.Add(Me.txt_optGL2)
        Me.P_GL_OSB.Controls.Add(Me.opt_GL22)
        Me.P_GL_OSB.Controls.Add(Me.opt_GL21)
        Me.P_GL_OSB.Location = New System.Drawing.Point(285, 85)
        Me.P_GL_OSB.Name = "P_GL_OSB"
        Me.P_GL_OSB.Size = New System.Drawing.Size(144, 96)
        Me.P_GL_OSB.TabIndex = 56
        '
        'txt_optGL2
        '
        Me.txt_optGL2.DefaultValue = Nothing
        Me.txt_optGL2.DiplayText = Nothing
        Me.txt_optGL2.ErrorNr = 0
        Me.txt_optGL2.Format = Nothing
        Me.txt_optGL2.GrpIndex = 0
        Me.txt_optGL2.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_optGL2.Linked = Nothing
        Me.txt_optGL2.Location = New System.Drawing.Point(0, 80)
        Me.txt_optGL2.MaxDef = 0
        Me.txt_optGL2.MaxDefInclude = False
        Me.txt_optGL2.MinDef = 0
        Me.txt_optGL2.MinDefInclude = False
        Me.txt_optGL2.MustInput = False
        Me.txt_optGL2.Name = "txt_optGL2"
        Me.txt_optGL2.Size = New System.Drawing.Size(40, 20)
        Me.txt_optGL2.TabIndex = 60
        Me.txt_optGL2.Tag = "RadioButton"
        Me.txt_optGL2.Text = "txt_GL2"
        Me.txt_optGL2.Visible = False
        '
        'opt_GL22
        '
        Me.opt_GL22.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_GL22.Location = New System.Drawing.Point(0, 24)
        Me.opt_GL22.Name = "opt_GL22"
        Me.opt_GL22.Size = New System.Drawing.Size(144, 24)
        Me.opt_GL22.TabIndex = 1
        Me.opt_GL22.Tag = "25"
        Me.opt_GL22.Text = "opt_GL22"
        Me.opt_GL22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_GL21
        '
        Me.opt_GL21.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_GL21.Location = New System.Drawing.Point(0, 0)
        Me.opt_GL21.Name = "opt_GL21"
        Me.opt_GL21.Size = New System.Drawing.Size(144, 24)
        Me.opt_GL21.TabIndex = 0
        Me.opt_GL21.Tag = "22"
        Me.opt_GL21.Text = "opt_GL21"
        Me.opt_GL21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_GL_NH
        '
        Me.P_GL_NH.Controls.Add(Me.lab_t48_3)
        Me.P_GL_NH.Controls.Add(Me.lab_t48_4)
        Me.P_GL_NH.Controls.Add(Me.lab_t48_2)
        Me.P_GL_NH.Controls.Add(Me.lab_t48_1)
        Me.P_GL_NH.Controls.Add(Me.opt_GL17)
        Me.P_GL_NH.Controls.Add(Me.txt_hGL)
        Me.P_GL_NH.Controls.Add(Me.txt_bGL)
        Me.P_GL_NH.Controls.Add(Me.opt_GL16)
        Me.P_GL_NH.Controls.Add(Me.opt_GL15)
        Me.P_GL_NH.Controls.Add(Me.txt_optGL1)
        Me.P_GL_NH.Controls.Add(Me.opt_GL14)
        Me.P_GL_NH.Controls.Add(Me.opt_GL13)
        Me.P_GL_NH.Controls.Add(Me.opt_GL12)
        Me.P_GL_NH.Controls.Add(Me.opt_GL11)
        Me.P_GL_NH.Location = New System.Drawing.Point(5, 50)
        Me.P_GL_NH.Name = "P_GL_NH"
        Me.P_GL_NH.Size = New System.Drawing.Size(300, 75)
        Me.P_GL_NH.TabIndex = 55
        '
        'lab_t48_3
        '
        Me.lab_t48_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t48_3.Location = New System.Drawing.Point(165, 55)
        Me.lab_t48_3.Name = "lab_t48_3"
        Me.lab_t48_3.Size = New System.Drawing.Size(20, 16)
        Me.lab_t48_3.TabIndex = 70
        Me.lab_t48_3.Text = "lab_t48_3"
        '
        'lab_t48_4
        '
        Me.lab_t48_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t48_4.Location = New System.Drawing.Point(245, 55)
        Me.lab_t48_4.Name = "lab_t48_4"
        Me.lab_t48_4.Size = New System.Drawing.Size(37, 16)
        Me.lab_t48_4.TabIndex = 69
        Me.lab_t48_4.Text = "lab_t48_4"
        '
        'lab_t48_2
        '
        Me.lab_t48_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t48_2.Location = New System.Drawing.Point(130, 55)
        Me.lab_t48_2.Name = "lab_t48_2"
        Me.lab_t48_2.Size = New System.Drawing.Size(35, 16)
        Me.lab_t48_2.TabIndex = 68
        Me.lab_t48_2.Text = "lab_t48_2"
        '
        'lab_t48_1
        '
        Me.lab_t48_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t48_1.Location = New System.Drawing.Point(5, 55)
        Me.lab_t48_1.Name = "lab_t48_1"
        Me.lab_t48_1.Size = New System.Drawing.Size(65, 16)
        Me.lab_t48_1.TabIndex = 67
        Me.lab_t48_1.Text = "lab_t48_1"
        '
        'opt_GL17
        '
        Me.opt_GL17.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_GL17.Location = New System.Drawing.Point(150, 20)
        Me.opt_GL17.Name = "opt_GL17"
        Me.opt_GL17.Size = New System.Drawing.Size(150, 25)
        Me.opt_GL17.TabIndex = 64
        Me.opt_GL17.Tag = "050x080"
        Me.opt_GL17.Text = "opt_GL17"
        Me.opt_GL17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_hGL
        '
        Me.txt_hGL.DefaultValue = Nothing
        Me.txt_hGL.DiplayText = Nothing
        Me.txt_hGL.ErrorNr = 0
        Me.txt_hGL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_hGL.Format = Nothing
        Me.txt_hGL.GrpIndex = 0
        Me.txt_hGL.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_hGL.Linked = Nothing
        Me.txt_hGL.Location = New System.Drawing.Point(185, 50)
        Me.txt_hGL.MaxDef = 0
        Me.txt_hGL.MaxDefInclude = False
        Me.txt_hGL.MinDef = 0
        Me.txt_hGL.MinDefInclude = False
        Me.txt_hGL.MustInput = False
        Me.txt_hGL.Name = "txt_hGL"
        Me.txt_hGL.Size = New System.Drawing.Size(42, 20)
        Me.txt_hGL.TabIndex = 63
        Me.txt_hGL.Text = "txt_hGL"
        '
        'txt_bGL
        '
        Me.txt_bGL.DefaultValue = Nothing
        Me.txt_bGL.DiplayText = Nothing
        Me.txt_bGL.ErrorNr = 0
        Me.txt_bGL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bGL.Format = Nothing
        Me.txt_bGL.GrpIndex = 0
        Me.txt_bGL.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_bGL.Linked = Nothing
        Me.txt_bGL.Location = New System.Drawing.Point(70, 50)
        Me.txt_bGL.MaxDef = 0
        Me.txt_bGL.MaxDefInclude = False
        Me.txt_bGL.MinDef = 0
        Me.txt_bGL.MinDefInclude = False
        Me.txt_bGL.MustInput = False
        Me.txt_bGL.Name = "txt_bGL"
        Me.txt_bGL.Size = New System.Drawing.Size(42, 20)
        Me.txt_bGL.TabIndex = 62
        Me.txt_bGL.Text = "txt_bGL"
        '
        'opt_GL16
        '
        Me.opt_GL16.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_GL16.Location = New System.Drawing.Point(75, 20)
        Me.opt_GL16.Name = "opt_GL16"
        Me.opt_GL16.Size = New System.Drawing.Size(75, 25)
        Me.opt_GL16.TabIndex = 61
        Me.opt_GL16.Tag = "050x080"
        Me.opt_GL16.Text = "opt_GL16"
        Me.opt_GL16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_GL15
        '
        Me.opt_GL15.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_GL15.Location = New System.Drawing.Point(0, 20)
        Me.opt_GL15.Name = "opt_GL15"
        Me.opt_GL15.Size = New System.Drawing.Size(75, 25)
        Me.opt_GL15.TabIndex = 60
        Me.opt_GL15.Tag = "050x060"
        Me.opt_GL15.Text = "opt_GL15"
        Me.opt_GL15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_optGL1
        '
        Me.txt_optGL1.DefaultValue = Nothing
        Me.txt_optGL1.DiplayText = Nothing
        Me.txt_optGL1.ErrorNr = 0
        Me.txt_optGL1.Format = Nothing
        Me.txt_optGL1.GrpIndex = 0
        Me.txt_optGL1.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_optGL1.Linked = Nothing
        Me.txt_optGL1.Location = New System.Drawing.Point(275, 10)
        Me.txt_optGL1.MaxDef = 0
        Me.txt_optGL1.MaxDefInclude = False
        Me.txt_optGL1.MinDef = 0
        Me.txt_optGL1.MinDefInclude = False
        Me.txt_optGL1.MustInput = False
        Me.txt_optGL1.Name = "txt_optGL1"
        Me.txt_optGL1.Size = New System.Drawing.Size(40, 20)
        Me.txt_optGL1.TabIndex = 59
        Me.txt_optGL1.Tag = "RadioButton"
        Me.txt_optGL1.Text = "txt_GL1"
        Me.txt_optGL1.Visible = False
        '
        'opt_GL14
        '
        Me.opt_GL14.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_GL14.Location = New System.Drawing.Point(225, -5)
        Me.opt_GL14.Name = "opt_GL14"
        Me.opt_GL14.Size = New System.Drawing.Size(75, 25)
        Me.opt_GL14.TabIndex = 3
        Me.opt_GL14.Tag = "040x100"
        Me.opt_GL14.Text = "opt_GL14"
        Me.opt_GL14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_GL13
        '
        Me.opt_GL13.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_GL13.Location = New System.Drawing.Point(150, -5)
        Me.opt_GL13.Name = "opt_GL13"
        Me.opt_GL13.Size = New System.Drawing.Size(75, 25)
        Me.opt_GL13.TabIndex = 2
        Me.opt_GL13.Tag = "040x080"
        Me.opt_GL13.Text = "opt_GL13"
        Me.opt_GL13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_GL12
        '
        Me.opt_GL12.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_GL12.Location = New System.Drawing.Point(75, -5)
        Me.opt_GL12.Name = "opt_GL12"
        Me.opt_GL12.Size = New System.Drawing.Size(75, 25)
        Me.opt_GL12.TabIndex = 1
        Me.opt_GL12.Tag = "060x060"
        Me.opt_GL12.Text = "opt_GL12"
        Me.opt_GL12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_GL11
        '
        Me.opt_GL11.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_GL11.Location = New System.Drawing.Point(0, -5)
        Me.opt_GL11.Name = "opt_GL11"
        Me.opt_GL11.Size = New System.Drawing.Size(75, 25)
        Me.opt_GL11.TabIndex = 0
        Me.opt_GL11.Tag = "040x060"
        Me.opt_GL11.Text = "opt_GL11"
        Me.opt_GL11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_Mat2GL
        '
        Me.opt_Mat2GL.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_Mat2GL.Location = New System.Drawing.Point(155, 20)
        Me.opt_Mat2GL.Name = "opt_Mat2GL"
        Me.opt_Mat2GL.Size = New System.Drawing.Size(150, 25)
        Me.opt_Mat2GL.TabIndex = 1
        Me.opt_Mat2GL.Text = "opt_Mat2GL"
        Me.opt_Mat2GL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_Mat1GL
        '
        Me.opt_Mat1GL.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_Mat1GL.Location = New System.Drawing.Point(5, 20)
        Me.opt_Mat1GL.Name = "opt_Mat1GL"
        Me.opt_Mat1GL.Size = New System.Drawing.Size(150, 25)
        Me.opt_Mat1GL.TabIndex = 0
        Me.opt_Mat1GL.Text = "opt_Mat1GL"
        Me.opt_Mat1GL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp42
        '
        Me.grp42.Controls.Add(Me.txt_t1UK)
        Me.grp42.Controls.Add(Me.lab_t44index)
        Me.grp42.Controls.Add(Me.lab_t44unit)
        Me.grp42.Controls.Add(Me.lab_t44symbol)
        Me.grp42.Controls.Add(Me.lab_t44head)
        Me.grp42.Location = New System.Drawing.Point(5, 325)
        Me.grp42.Name = "grp42"
        Me.grp42.Size = New System.Drawing.Size(310, 45)
        Me.grp42.TabIndex = 3
        Me.grp42.TabStop = False
        Me.grp42.Text = "grp42"
        '
        'txt_t1UK
        '
        Me.txt_t1UK.DefaultValue = Nothing
        Me.txt_t1UK.DiplayText = Nothing
        Me.txt_t1UK.ErrorNr = 0
        Me.txt_t1UK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_t1UK.Format = Nothing
        Me.txt_t1UK.GrpIndex = 0
        Me.txt_t1UK.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_t1UK.Linked = Nothing
        Me.txt_t1UK.Location = New System.Drawing.Point(224, 15)
        Me.txt_t1UK.MaxDef = 0
        Me.txt_t1UK.MaxDefInclude = False
        Me.txt_t1UK.MinDef = 0
        Me.txt_t1UK.MinDefInclude = False
        Me.txt_t1UK.MustInput = False
        Me.txt_t1UK.Name = "txt_t1UK"
        Me.txt_t1UK.Size = New System.Drawing.Size(42, 20)
        Me.txt_t1UK.TabIndex = 0
        Me.txt_t1UK.Text = "txt_t1UK"
        '
        'lab_t44index
        '
        Me.lab_t44index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t44index.Location = New System.Drawing.Point(196, 25)
        Me.lab_t44index.Name = "lab_t44index"
        Me.lab_t44index.Size = New System.Drawing.Size(28, 16)
        Me.lab_t44index.TabIndex = 49
        Me.lab_t44index.Text = "lab_t44index"
        '
        'lab_t44unit
        '
        Me.lab_t44unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t44unit.Location = New System.Drawing.Point(272, 20)
        Me.lab_t44unit.Name = "lab_t44unit"
        Me.lab_t44unit.Size = New System.Drawing.Size(24, 16)
        Me.lab_t44unit.TabIndex = 48
        Me.lab_t44unit.Text = "lab_t44unit"
        '
        'lab_t44symbol
        '
        Me.lab_t44symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t44symbol.Location = New System.Drawing.Point(176, 20)
        Me.lab_t44symbol.Name = "lab_t44symbol"
        Me.lab_t44symbol.Size = New System.Drawing.Size(20, 10)
        Me.lab_t44symbol.TabIndex = 47
        Me.lab_t44symbol.Text = "lab_t44symbol"
        Me.lab_t44symbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab_t44head
        '
        Me.lab_t44head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t44head.Location = New System.Drawing.Point(5, 20)
        Me.lab_t44head.Name = "lab_t44head"
        Me.lab_t44head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t44head.TabIndex = 46
        Me.lab_t44head.Text = "lab_t44head"
        '
        'grp41
        '
        Me.grp41.Controls.Add(Me.txt_AlfaSr)
        Me.grp41.Controls.Add(Me.lab_t47head)
        Me.grp41.Controls.Add(Me.lab_t46head)
        Me.grp41.Controls.Add(Me.txt_DaeName)
        Me.grp41.Controls.Add(Me.lab_t45head)
        Me.grp41.Controls.Add(Me.txt_opt4)
        Me.grp41.Controls.Add(Me.txt_Sig10)
        Me.grp41.Controls.Add(Me.lab_t43index)
        Me.grp41.Controls.Add(Me.lab_t43unit)
        Me.grp41.Controls.Add(Me.lab_t43symbol)
        Me.grp41.Controls.Add(Me.lab_t43head)
        Me.grp41.Controls.Add(Me.opt42)
        Me.grp41.Controls.Add(Me.opt41)
        Me.grp41.Controls.Add(Me.txt_E_Dae)
        Me.grp41.Controls.Add(Me.lab_t42index)
        Me.grp41.Controls.Add(Me.lab_t42unit)
        Me.grp41.Controls.Add(Me.lab_t42symbol)
        Me.grp41.Controls.Add(Me.lab_t42head)
        Me.grp41.Controls.Add(Me.txt_d_Dae)
        Me.grp41.Controls.Add(Me.lab_t41index)
        Me.grp41.Controls.Add(Me.lab_t41unit)
        Me.grp41.Controls.Add(Me.lab_t41symbol)
        Me.grp41.Controls.Add(Me.lab_t41head)
        Me.grp41.Location = New System.Drawing.Point(5, 35)
        Me.grp41.Name = "grp41"
        Me.grp41.Size = New System.Drawing.Size(310, 150)
        Me.grp41.TabIndex = 1
        Me.grp41.TabStop = False
        Me.grp41.Text = "grp41"
        '
        'txt_AlfaSr
        '
        Me.txt_AlfaSr.DefaultValue = Nothing
        Me.txt_AlfaSr.DiplayText = Nothing
        Me.txt_AlfaSr.ErrorNr = 0
        Me.txt_AlfaSr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AlfaSr.Format = Nothing
        Me.txt_AlfaSr.GrpIndex = 0
        Me.txt_AlfaSr.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_AlfaSr.Linked = Nothing
        Me.txt_AlfaSr.Location = New System.Drawing.Point(110, 125)
        Me.txt_AlfaSr.MaxDef = 0
        Me.txt_AlfaSr.MaxDefInclude = False
        Me.txt_AlfaSr.MinDef = 0
        Me.txt_AlfaSr.MinDefInclude = False
        Me.txt_AlfaSr.MustInput = False
        Me.txt_AlfaSr.Name = "txt_AlfaSr"
        Me.txt_AlfaSr.Size = New System.Drawing.Size(42, 20)
        Me.txt_AlfaSr.TabIndex = 59
        Me.txt_AlfaSr.Text = "txt_AlfaSr"
        '
        'lab_t47head
        '
        Me.lab_t47head.Location = New System.Drawing.Point(160, 16)
        Me.lab_t47head.Name = "lab_t47head"
        Me.lab_t47head.Size = New System.Drawing.Size(72, 16)
        Me.lab_t47head.TabIndex = 58
        Me.lab_t47head.Text = "lab_t47head"
        Me.lab_t47head.Visible = False
        '
        'lab_t46head
        '
        Me.lab_t46head.Location = New System.Drawing.Point(72, 16)
        Me.lab_t46head.Name = "lab_t46head"
        Me.lab_t46head.Size = New System.Drawing.Size(72, 16)
        Me.lab_t46head.TabIndex = 57
        Me.lab_t46head.Text = "lab_t46head"
        Me.lab_t46head.Visible = False
        '
        'txt_DaeName
        '
        Me.txt_DaeName.DefaultValue = Nothing
        Me.txt_DaeName.DiplayText = Nothing
        Me.txt_DaeName.ErrorNr = 0
        Me.txt_DaeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DaeName.Format = Nothing
        Me.txt_DaeName.GrpIndex = 0
        Me.txt_DaeName.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_DaeName.Linked = Nothing
        Me.txt_DaeName.Location = New System.Drawing.Point(155, 125)
        Me.txt_DaeName.MaxDef = 0
        Me.txt_DaeName.MaxDefInclude = False
        Me.txt_DaeName.MinDef = 0
        Me.txt_DaeName.MinDefInclude = False
        Me.txt_DaeName.MustInput = False
        Me.txt_DaeName.Name = "txt_DaeName"
        Me.txt_DaeName.Size = New System.Drawing.Size(150, 20)
        Me.txt_DaeName.TabIndex = 5
        Me.txt_DaeName.Text = "txt_DaeName"
        '
        'lab_t45head
        '
        Me.lab_t45head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t45head.Location = New System.Drawing.Point(5, 125)
        Me.lab_t45head.Name = "lab_t45head"
        Me.lab_t45head.Size = New System.Drawing.Size(150, 15)
        Me.lab_t45head.TabIndex = 55
        Me.lab_t45head.Text = "lab_t45head"
        '
        'txt_opt4
        '
        Me.txt_opt4.DefaultValue = Nothing
        Me.txt_opt4.DiplayText = Nothing
        Me.txt_opt4.ErrorNr = 0
        Me.txt_opt4.Format = Nothing
        Me.txt_opt4.GrpIndex = 0
        Me.txt_opt4.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_opt4.Linked = Nothing
        Me.txt_opt4.Location = New System.Drawing.Point(256, 8)
        Me.txt_opt4.MaxDef = 0
        Me.txt_opt4.MaxDefInclude = False
        Me.txt_opt4.MinDef = 0
        Me.txt_opt4.MinDefInclude = False
        Me.txt_opt4.MustInput = False
        Me.txt_opt4.Name = "txt_opt4"
        Me.txt_opt4.Size = New System.Drawing.Size(48, 20)
        Me.txt_opt4.TabIndex = 54
        Me.txt_opt4.Tag = "RadioButton"
        Me.txt_opt4.Text = "txt_opt4"
        Me.txt_opt4.Visible = False
        '
        'txt_Sig10
        '
        Me.txt_Sig10.DefaultValue = Nothing
        Me.txt_Sig10.DiplayText = Nothing
        Me.txt_Sig10.ErrorNr = 0
        Me.txt_Sig10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sig10.Format = Nothing
        Me.txt_Sig10.GrpIndex = 0
        Me.txt_Sig10.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Sig10.Linked = Nothing
        Me.txt_Sig10.Location = New System.Drawing.Point(200, 100)
        Me.txt_Sig10.MaxDef = 0
        Me.txt_Sig10.MaxDefInclude = False
        Me.txt_Sig10.MinDef = 0
        Me.txt_Sig10.MinDefInclude = False
        Me.txt_Sig10.MustInput = False
        Me.txt_Sig10.Name = "txt_Sig10"
        Me.txt_Sig10.Size = New System.Drawing.Size(42, 20)
        Me.txt_Sig10.TabIndex = 4
        Me.txt_Sig10.Text = "txt_Sig10"
        '
        'lab_t43index
        '
        Me.lab_t43index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t43index.Location = New System.Drawing.Point(172, 105)
        Me.lab_t43index.Name = "lab_t43index"
        Me.lab_t43index.Size = New System.Drawing.Size(28, 16)
        Me.lab_t43index.TabIndex = 52
        Me.lab_t43index.Text = "lab_t43index"
        '
        'lab_t43unit
        '
        Me.lab_t43unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t43unit.Location = New System.Drawing.Point(256, 100)
        Me.lab_t43unit.Name = "lab_t43unit"
        Me.lab_t43unit.Size = New System.Drawing.Size(40, 16)
        Me.lab_t43unit.TabIndex = 51
        Me.lab_t43unit.Text = "lab_t43unit"
        '
        'lab_t43symbol
        '
        Me.lab_t43symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t43symbol.Location = New System.Drawing.Point(152, 100)
        Me.lab_t43symbol.Name = "lab_t43symbol"
        Me.lab_t43symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t43symbol.TabIndex = 50
        Me.lab_t43symbol.Text = "lab_t43symbol"
        Me.lab_t43symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t43head
        '
        Me.lab_t43head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t43head.Location = New System.Drawing.Point(8, 100)
        Me.lab_t43head.Name = "lab_t43head"
        Me.lab_t43head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t43head.TabIndex = 49
        Me.lab_t43head.Text = "lab_t43head"
        '
        'opt42
        '
        Me.opt42.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt42.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt42.Location = New System.Drawing.Point(155, 20)
        Me.opt42.Name = "opt42"
        Me.opt42.Size = New System.Drawing.Size(150, 25)
        Me.opt42.TabIndex = 1
        Me.opt42.Text = "opt42"
        Me.opt42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt41
        '
        Me.opt41.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt41.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt41.Location = New System.Drawing.Point(5, 20)
        Me.opt41.Name = "opt41"
        Me.opt41.Size = New System.Drawing.Size(150, 25)
        Me.opt41.TabIndex = 0
        Me.opt41.Text = "opt41"
        Me.opt41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_E_Dae
        '
        Me.txt_E_Dae.DefaultValue = Nothing
        Me.txt_E_Dae.DiplayText = Nothing
        Me.txt_E_Dae.ErrorNr = 0
        Me.txt_E_Dae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_E_Dae.Format = Nothing
        Me.txt_E_Dae.GrpIndex = 0
        Me.txt_E_Dae.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_E_Dae.Linked = Nothing
        Me.txt_E_Dae.Location = New System.Drawing.Point(200, 75)
        Me.txt_E_Dae.MaxDef = 0
        Me.txt_E_Dae.MaxDefInclude = False
        Me.txt_E_Dae.MinDef = 0
        Me.txt_E_Dae.MinDefInclude = False
        Me.txt_E_Dae.MustInput = False
        Me.txt_E_Dae.Name = "txt_E_Dae"
        Me.txt_E_Dae.Size = New System.Drawing.Size(42, 20)
        Me.txt_E_Dae.TabIndex = 3
        Me.txt_E_Dae.Text = "txt_E_Dae"
        '
        'lab_t42index
        '
        Me.lab_t42index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t42index.Location = New System.Drawing.Point(170, 80)
        Me.lab_t42index.Name = "lab_t42index"
        Me.lab_t42index.Size = New System.Drawing.Size(28, 16)
        Me.lab_t42index.TabIndex = 39
        Me.lab_t42index.Text = "lab_t42index"
        '
        'lab_t42unit
        '
        Me.lab_t42unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t42unit.Location = New System.Drawing.Point(255, 75)
        Me.lab_t42unit.Name = "lab_t42unit"
        Me.lab_t42unit.Size = New System.Drawing.Size(40, 16)
        Me.lab_t42unit.TabIndex = 38
        Me.lab_t42unit.Text = "lab_t42unit"
        '
        'lab_t42symbol
        '
        Me.lab_t42symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t42symbol.Location = New System.Drawing.Point(150, 75)
        Me.lab_t42symbol.Name = "lab_t42symbol"
        Me.lab_t42symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t42symbol.TabIndex = 37
        Me.lab_t42symbol.Text = "lab_t42symbol"
        Me.lab_t42symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t42head
        '
        Me.lab_t42head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t42head.Location = New System.Drawing.Point(5, 75)
        Me.lab_t42head.Name = "lab_t42head"
        Me.lab_t42head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t42head.TabIndex = 36
        Me.lab_t42head.Text = "lab_t42head"
        '
        'txt_d_Dae
        '
        Me.txt_d_Dae.DefaultValue = Nothing
        Me.txt_d_Dae.DiplayText = Nothing
        Me.txt_d_Dae.ErrorNr = 0
        Me.txt_d_Dae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_d_Dae.Format = Nothing
        Me.txt_d_Dae.GrpIndex = 0
        Me.txt_d_Dae.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_d_Dae.Linked = Nothing
        Me.txt_d_Dae.Location = New System.Drawing.Point(200, 50)
        Me.txt_d_Dae.MaxDef = 0
        Me.txt_d_Dae.MaxDefInclude = False
        Me.txt_d_Dae.MinDef = 0
        Me.txt_d_Dae.MinDefInclude = False
        Me.txt_d_Dae.MustInput = False
        Me.txt_d_Dae.Name = "txt_d_Dae"
        Me.txt_d_Dae.Size = New System.Drawing.Size(42, 20)
        Me.txt_d_Dae.TabIndex = 2
        Me.txt_d_Dae.Text = "txt_d_Dae"
        '
        'lab_t41index
        '
        Me.lab_t41index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t41index.Location = New System.Drawing.Point(172, 60)
        Me.lab_t41index.Name = "lab_t41index"
        Me.lab_t41index.Size = New System.Drawing.Size(28, 16)
        Me.lab_t41index.TabIndex = 34
        Me.lab_t41index.Text = "lab_t41index"
        '
        'lab_t41unit
        '
        Me.lab_t41unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t41unit.Location = New System.Drawing.Point(256, 50)
        Me.lab_t41unit.Name = "lab_t41unit"
        Me.lab_t41unit.Size = New System.Drawing.Size(40, 16)
        Me.lab_t41unit.TabIndex = 33
        Me.lab_t41unit.Text = "lab_t41unit"
        '
        'lab_t41symbol
        '
        Me.lab_t41symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t41symbol.Location = New System.Drawing.Point(152, 50)
        Me.lab_t41symbol.Name = "lab_t41symbol"
        Me.lab_t41symbol.Size = New System.Drawing.Size(20, 16)
        Me.lab_t41symbol.TabIndex = 32
        Me.lab_t41symbol.Text = "lab_t41symbol"
        Me.lab_t41symbol.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t41head
        '
        Me.lab_t41head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t41head.Location = New System.Drawing.Point(8, 50)
        Me.lab_t41head.Name = "lab_t41head"
        Me.lab_t41head.Size = New System.Drawing.Size(175, 16)
        Me.lab_t41head.TabIndex = 31
        Me.lab_t41head.Text = "lab_t41head"
        '
        'btn_P04
        '
        Me.btn_P04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P04.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P04.Location = New System.Drawing.Point(0, 0)
        Me.btn_P04.Name = "btn_P04"
        Me.btn_P04.Size = New System.Drawing.Size(320, 30)
        Me.btn_P04.TabIndex = 0
        Me.btn_P04.Text = "          btn_P04"
        Me.btn_P04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P05
        '
        Me.P05.Controls.Add(Me.opt51C)
        Me.P05.Controls.Add(Me.txt_opt51)
        Me.P05.Controls.Add(Me.opt51B)
        Me.P05.Controls.Add(Me.opt51A)
        Me.P05.Controls.Add(Me.txt_lSr)
        Me.P05.Controls.Add(Me.txt_dSr)
        Me.P05.Controls.Add(Me.txt_Kopfform)
        Me.P05.Controls.Add(Me.txt_SrTyp)
        Me.P05.Controls.Add(Me.lab_t54head)
        Me.P05.Controls.Add(Me.lab_t53head)
        Me.P05.Controls.Add(Me.lab_t52head)
        Me.P05.Controls.Add(Me.lab_t51head)
        Me.P05.Controls.Add(Me.Tree_VM)
        Me.P05.Controls.Add(Me.btn_P05)
        Me.P05.Location = New System.Drawing.Point(1330, 5)
        Me.P05.Name = "P05"
        Me.P05.Size = New System.Drawing.Size(320, 420)
        Me.P05.TabIndex = 6
        '
        'opt51C
        '
        Me.opt51C.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt51C.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt51C.Location = New System.Drawing.Point(210, 35)
        Me.opt51C.Name = "opt51C"
        Me.opt51C.Size = New System.Drawing.Size(105, 30)
        Me.opt51C.TabIndex = 56
        Me.opt51C.Tag = "2"
        Me.opt51C.Text = "opt51C"
        Me.opt51C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_opt51
        '
        Me.txt_opt51.DefaultValue = Nothing
        Me.txt_opt51.DiplayText = Nothing
        Me.txt_opt51.ErrorNr = 0
        Me.txt_opt51.Format = Nothing
        Me.txt_opt51.GrpIndex = 0
        Me.txt_opt51.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_opt51.Linked = Nothing
        Me.txt_opt51.Location = New System.Drawing.Point(260, 380)
        Me.txt_opt51.MaxDef = 0
        Me.txt_opt51.MaxDefInclude = False
        Me.txt_opt51.MinDef = 0
        Me.txt_opt51.MinDefInclude = False
        Me.txt_opt51.MustInput = False
        Me.txt_opt51.Name = "txt_opt51"
        Me.txt_opt51.Size = New System.Drawing.Size(56, 20)
        Me.txt_opt51.TabIndex = 55
        Me.txt_opt51.Tag = "RadioButton"
        Me.txt_opt51.Text = "txt_opt51"
        Me.txt_opt51.Visible = False
        '
        'opt51B
        '
        Me.opt51B.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt51B.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt51B.Location = New System.Drawing.Point(110, 35)
        Me.opt51B.Name = "opt51B"
        Me.opt51B.Size = New System.Drawing.Size(100, 30)
        Me.opt51B.TabIndex = 34
        Me.opt51B.Tag = "1"
        Me.opt51B.Text = "opt51B"
        Me.opt51B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt51A
        '
        Me.opt51A.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt51A.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt51A.Location = New System.Drawing.Point(5, 35)
        Me.opt51A.Name = "opt51A"
        Me.opt51A.Size = New System.Drawing.Size(105, 30)
        Me.opt51A.TabIndex = 33
        Me.opt51A.Tag = "3"
        Me.opt51A.Text = "opt51A"
        Me.opt51A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.txt_lSr.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_lSr.Linked = Nothing
        Me.txt_lSr.Location = New System.Drawing.Point(130, 375)
        Me.txt_lSr.MaxDef = 0
        Me.txt_lSr.MaxDefInclude = False
        Me.txt_lSr.MinDef = 0
        Me.txt_lSr.MinDefInclude = False
        Me.txt_lSr.MustInput = False
        Me.txt_lSr.Name = "txt_lSr"
        Me.txt_lSr.Size = New System.Drawing.Size(150, 20)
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
        Me.txt_dSr.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_dSr.Linked = Nothing
        Me.txt_dSr.Location = New System.Drawing.Point(130, 350)
        Me.txt_dSr.MaxDef = 0
        Me.txt_dSr.MaxDefInclude = False
        Me.txt_dSr.MinDef = 0
        Me.txt_dSr.MinDefInclude = False
        Me.txt_dSr.MustInput = False
        Me.txt_dSr.Name = "txt_dSr"
        Me.txt_dSr.Size = New System.Drawing.Size(150, 20)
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
        Me.txt_Kopfform.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Kopfform.Linked = Nothing
        Me.txt_Kopfform.Location = New System.Drawing.Point(130, 325)
        Me.txt_Kopfform.MaxDef = 0
        Me.txt_Kopfform.MaxDefInclude = False
        Me.txt_Kopfform.MinDef = 0
        Me.txt_Kopfform.MinDefInclude = False
        Me.txt_Kopfform.MustInput = False
        Me.txt_Kopfform.Name = "txt_Kopfform"
        Me.txt_Kopfform.Size = New System.Drawing.Size(150, 20)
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
        Me.txt_SrTyp.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_SrTyp.Linked = Nothing
        Me.txt_SrTyp.Location = New System.Drawing.Point(130, 300)
        Me.txt_SrTyp.MaxDef = 0
        Me.txt_SrTyp.MaxDefInclude = False
        Me.txt_SrTyp.MinDef = 0
        Me.txt_SrTyp.MinDefInclude = False
        Me.txt_SrTyp.MustInput = False
        Me.txt_SrTyp.Name = "txt_SrTyp"
        Me.txt_SrTyp.Size = New System.Drawing.Size(150, 20)
        Me.txt_SrTyp.TabIndex = 29
        Me.txt_SrTyp.Text = "txt_SrTyp"
        '
        'lab_t54head
        '
        Me.lab_t54head.Location = New System.Drawing.Point(5, 380)
        Me.lab_t54head.Name = "lab_t54head"
        Me.lab_t54head.Size = New System.Drawing.Size(125, 15)
        Me.lab_t54head.TabIndex = 28
        Me.lab_t54head.Text = "lab_t54head"
        '
        'lab_t53head
        '
        Me.lab_t53head.Location = New System.Drawing.Point(5, 355)
        Me.lab_t53head.Name = "lab_t53head"
        Me.lab_t53head.Size = New System.Drawing.Size(125, 15)
        Me.lab_t53head.TabIndex = 27
        Me.lab_t53head.Text = "lab_t53head"
        '
        'lab_t52head
        '
        Me.lab_t52head.Location = New System.Drawing.Point(5, 330)
        Me.lab_t52head.Name = "lab_t52head"
        Me.lab_t52head.Size = New System.Drawing.Size(125, 15)
        Me.lab_t52head.TabIndex = 25
        Me.lab_t52head.Text = "lab_t52head"
        '
        'lab_t51head
        '
        Me.lab_t51head.Location = New System.Drawing.Point(5, 305)
        Me.lab_t51head.Name = "lab_t51head"
        Me.lab_t51head.Size = New System.Drawing.Size(125, 15)
        Me.lab_t51head.TabIndex = 24
        Me.lab_t51head.Text = "lab_t51head"
        '
        'Tree_VM
        '
        Me.Tree_VM.HideSelection = False
        Me.Tree_VM.ImageIndex = -1
        Me.Tree_VM.Location = New System.Drawing.Point(5, 35)
        Me.Tree_VM.Name = "Tree_VM"
        Me.Tree_VM.SelectedImageIndex = -1
        Me.Tree_VM.Size = New System.Drawing.Size(310, 260)
        Me.Tree_VM.TabIndex = 1
        '
        'btn_P05
        '
        Me.btn_P05.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P05.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P05.Location = New System.Drawing.Point(0, 0)
        Me.btn_P05.Name = "btn_P05"
        Me.btn_P05.Size = New System.Drawing.Size(320, 30)
        Me.btn_P05.TabIndex = 0
        Me.btn_P05.Text = "          btn_P05"
        Me.btn_P05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P06
        '
        Me.P06.Controls.Add(Me.txt_Pakete)
        Me.P06.Controls.Add(Me.lab_t61head)
        Me.P06.Controls.Add(Me.PicErgebnis)
        Me.P06.Controls.Add(Me.btn_P06)
        Me.P06.Location = New System.Drawing.Point(1660, 5)
        Me.P06.Name = "P06"
        Me.P06.Size = New System.Drawing.Size(320, 420)
        Me.P06.TabIndex = 7
        '
        'txt_Pakete
        '
        Me.txt_Pakete.BackColor = System.Drawing.Color.White
        Me.txt_Pakete.DefaultValue = Nothing
        Me.txt_Pakete.DiplayText = Nothing
        Me.txt_Pakete.ErrorNr = 0
        Me.txt_Pakete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Pakete.ForeColor = System.Drawing.Color.Black
        Me.txt_Pakete.Format = Nothing
        Me.txt_Pakete.GrpIndex = 0
        Me.txt_Pakete.InputTyp = MyControls.MyValidTyp.Keine_Eingabepruefung
        Me.txt_Pakete.Linked = Nothing
        Me.txt_Pakete.Location = New System.Drawing.Point(215, 405)
        Me.txt_Pakete.MaxDef = 0
        Me.txt_Pakete.MaxDefInclude = False
        Me.txt_Pakete.MinDef = 0
        Me.txt_Pakete.MinDefInclude = False
        Me.txt_Pakete.MustInput = False
        Me.txt_Pakete.Name = "txt_Pakete"
        Me.txt_Pakete.Size = New System.Drawing.Size(48, 20)
        Me.txt_Pakete.TabIndex = 27
        Me.txt_Pakete.Text = "txt_Pakete"
        '
        'lab_t61head
        '
        Me.lab_t61head.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t61head.Location = New System.Drawing.Point(5, 405)
        Me.lab_t61head.Name = "lab_t61head"
        Me.lab_t61head.Size = New System.Drawing.Size(200, 16)
        Me.lab_t61head.TabIndex = 28
        Me.lab_t61head.Text = "lab_t61head"
        '
        'PicErgebnis
        '
        Me.PicErgebnis.Location = New System.Drawing.Point(5, 35)
        Me.PicErgebnis.Name = "PicErgebnis"
        Me.PicErgebnis.Size = New System.Drawing.Size(310, 380)
        Me.PicErgebnis.TabIndex = 23
        Me.PicErgebnis.TabStop = False
        '
        'btn_P06
        '
        Me.btn_P06.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_P06.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P06.Location = New System.Drawing.Point(0, 0)
        Me.btn_P06.Name = "btn_P06"
        Me.btn_P06.Size = New System.Drawing.Size(320, 30)
        Me.btn_P06.TabIndex = 0
        Me.btn_P06.Text = "          btn_P06"
        Me.btn_P06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicSystemImage
        '
        Me.PicSystemImage.BackColor = System.Drawing.SystemColors.Control
        Me.PicSystemImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSystemImage.Location = New System.Drawing.Point(325, 520)
        Me.PicSystemImage.Name = "PicSystemImage"
        Me.PicSystemImage.Size = New System.Drawing.Size(655, 304)
        Me.PicSystemImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicSystemImage.TabIndex = 31
        Me.PicSystemImage.TabStop = False
        '
        'picbox_V1
        '
        Me.picbox_V1.Image = CType(resources.GetObject("picbox_V1.Image"), System.Drawing.Image)
        Me.picbox_V1.Location = New System.Drawing.Point(80, 565)
        Me.picbox_V1.Name = "picbox_V1"
        Me.picbox_V1.Size = New System.Drawing.Size(70, 35)
        Me.picbox_V1.TabIndex = 48
        Me.picbox_V1.TabStop = False
        Me.picbox_V1.Tag = "Schraubenanordnung Var_vSr_gestreckt"
        Me.picbox_V1.Visible = False
        '
        'picbox_V2B
        '
        Me.picbox_V2B.Image = CType(resources.GetObject("picbox_V2B.Image"), System.Drawing.Image)
        Me.picbox_V2B.Location = New System.Drawing.Point(10, 585)
        Me.picbox_V2B.Name = "picbox_V2B"
        Me.picbox_V2B.Size = New System.Drawing.Size(65, 60)
        Me.picbox_V2B.TabIndex = 47
        Me.picbox_V2B.TabStop = False
        Me.picbox_V2B.Visible = False
        '
        'picbox_BereichePult
        '
        Me.picbox_BereichePult.Image = CType(resources.GetObject("picbox_BereichePult.Image"), System.Drawing.Image)
        Me.picbox_BereichePult.Location = New System.Drawing.Point(160, 585)
        Me.picbox_BereichePult.Name = "picbox_BereichePult"
        Me.picbox_BereichePult.Size = New System.Drawing.Size(80, 45)
        Me.picbox_BereichePult.TabIndex = 46
        Me.picbox_BereichePult.TabStop = False
        Me.picbox_BereichePult.Tag = "Sogsicherung_Pult"
        Me.picbox_BereichePult.Visible = False
        '
        'picbox_V2
        '
        Me.picbox_V2.Image = CType(resources.GetObject("picbox_V2.Image"), System.Drawing.Image)
        Me.picbox_V2.Location = New System.Drawing.Point(80, 525)
        Me.picbox_V2.Name = "picbox_V2"
        Me.picbox_V2.Size = New System.Drawing.Size(70, 35)
        Me.picbox_V2.TabIndex = 45
        Me.picbox_V2.TabStop = False
        Me.picbox_V2.Tag = "Schraubenanordnung Var_vSr_gestaucht"
        Me.picbox_V2.Visible = False
        '
        'picbox_V1B
        '
        Me.picbox_V1B.Image = CType(resources.GetObject("picbox_V1B.Image"), System.Drawing.Image)
        Me.picbox_V1B.Location = New System.Drawing.Point(10, 520)
        Me.picbox_V1B.Name = "picbox_V1B"
        Me.picbox_V1B.Size = New System.Drawing.Size(60, 50)
        Me.picbox_V1B.TabIndex = 44
        Me.picbox_V1B.TabStop = False
        Me.picbox_V1B.Visible = False
        '
        'picbox_BereicheSattel
        '
        Me.picbox_BereicheSattel.Image = CType(resources.GetObject("picbox_BereicheSattel.Image"), System.Drawing.Image)
        Me.picbox_BereicheSattel.Location = New System.Drawing.Point(160, 535)
        Me.picbox_BereicheSattel.Name = "picbox_BereicheSattel"
        Me.picbox_BereicheSattel.Size = New System.Drawing.Size(80, 45)
        Me.picbox_BereicheSattel.TabIndex = 49
        Me.picbox_BereicheSattel.TabStop = False
        Me.picbox_BereicheSattel.Tag = "Sogsicherung_Sattel"
        Me.picbox_BereicheSattel.Visible = False
        '
        'picbox_V0
        '
        Me.picbox_V0.BackColor = System.Drawing.Color.White
        Me.picbox_V0.Image = CType(resources.GetObject("picbox_V0.Image"), System.Drawing.Image)
        Me.picbox_V0.Location = New System.Drawing.Point(80, 605)
        Me.picbox_V0.Name = "picbox_V0"
        Me.picbox_V0.Size = New System.Drawing.Size(70, 35)
        Me.picbox_V0.TabIndex = 50
        Me.picbox_V0.TabStop = False
        Me.picbox_V0.Tag = "Schraubenanordnung Var_kSr"
        Me.picbox_V0.Visible = False
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(15, 445)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(105, 45)
        Me.PicLogo.TabIndex = 51
        Me.PicLogo.TabStop = False
        '
        'frm_Modul01_GALDETRA
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(2085, 880)
        Me.ControlBox = False
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.picbox_V1)
        Me.Controls.Add(Me.picbox_V2B)
        Me.Controls.Add(Me.picbox_BereichePult)
        Me.Controls.Add(Me.picbox_V2)
        Me.Controls.Add(Me.picbox_V1B)
        Me.Controls.Add(Me.picbox_BereicheSattel)
        Me.Controls.Add(Me.picbox_V0)
        Me.Controls.Add(Me.PicSystemImage)
        Me.Controls.Add(Me.P06)
        Me.Controls.Add(Me.P05)
        Me.Controls.Add(Me.P04)
        Me.Controls.Add(Me.P03)
        Me.Controls.Add(Me.P02)
        Me.Controls.Add(Me.P01)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_Modul01_GALDETRA"
        Me.P01.ResumeLayout(False)
        Me.P02.ResumeLayout(False)
        Me.grp24.ResumeLayout(False)
        Me.grp23.ResumeLayout(False)
        Me.grp22.ResumeLayout(False)
        Me.grp21.ResumeLayout(False)
        Me.P03.ResumeLayout(False)
        Me.grp32.ResumeLayout(False)
        Me.grp31.ResumeLayout(False)
        Me.P04.ResumeLayout(False)
        Me.grp43.ResumeLayout(False)
        Me.P_GL_OSB.ResumeLayout(False)
        Me.P_GL_NH.ResumeLayout(False)
        Me.grp42.ResumeLayout(False)
        Me.grp41.ResumeLayout(False)
        Me.P05.ResumeLayout(False)
        Me.P06.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class

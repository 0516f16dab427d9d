Partial Class frm_Modul_St01
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Modul_St01))
        Me.MainPanelSt01 = New System.Windows.Forms.Panel()
        Me.P06 = New System.Windows.Forms.Panel()
        Me.P05 = New System.Windows.Forms.Panel()
        Me.P03 = New System.Windows.Forms.Panel()
        Me.grp33 = New System.Windows.Forms.GroupBox()
        Me.picBox_SamSprung = New System.Windows.Forms.PictureBox()
        Me.picBox_SamShed = New System.Windows.Forms.PictureBox()
        Me.picBox_SamSattel = New System.Windows.Forms.PictureBox()
        Me.grp32 = New System.Windows.Forms.GroupBox()
        Me.opt31d = New System.Windows.Forms.RadioButton()
        Me.txt_optsAdd = New MyControls.MyTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txt_dH = New MyControls.MyTextBox()
        Me.lab_t35i = New System.Windows.Forms.Label()
        Me.lab_t35u = New System.Windows.Forms.Label()
        Me.lab_t35s = New System.Windows.Forms.Label()
        Me.lab_t35h = New System.Windows.Forms.Label()
        Me.txt_b1 = New MyControls.MyTextBox()
        Me.lab_t34i = New System.Windows.Forms.Label()
        Me.lab_t34u = New System.Windows.Forms.Label()
        Me.lab_t34s = New System.Windows.Forms.Label()
        Me.lab_t34h = New System.Windows.Forms.Label()
        Me.txt_DN2 = New MyControls.MyTextBox()
        Me.lab_t33i = New System.Windows.Forms.Label()
        Me.lab_t33u = New System.Windows.Forms.Label()
        Me.lab_t33s = New System.Windows.Forms.Label()
        Me.lab_t33h = New System.Windows.Forms.Label()
        Me.opt31c = New System.Windows.Forms.RadioButton()
        Me.opt31b = New System.Windows.Forms.RadioButton()
        Me.opt31a = New System.Windows.Forms.RadioButton()
        Me.grp31 = New System.Windows.Forms.GroupBox()
        Me.txt_chk = New MyControls.MyTextBox()
        Me.chk_31 = New System.Windows.Forms.CheckBox()
        Me.btn_SearchSLZ = New System.Windows.Forms.Button()
        Me.opt_s6 = New System.Windows.Forms.RadioButton()
        Me.lab_t32i = New System.Windows.Forms.Label()
        Me.lab_t32u = New System.Windows.Forms.Label()
        Me.lab_t32s = New System.Windows.Forms.Label()
        Me.lab_t32h = New System.Windows.Forms.Label()
        Me.txt_HueNN = New MyControls.MyTextBox()
        Me.txt_opts = New MyControls.MyTextBox()
        Me.lab_t31i = New System.Windows.Forms.Label()
        Me.lab_t31u = New System.Windows.Forms.Label()
        Me.lab_t31s = New System.Windows.Forms.Label()
        Me.lab_t31h = New System.Windows.Forms.Label()
        Me.opt_s5 = New System.Windows.Forms.RadioButton()
        Me.opt_s4 = New System.Windows.Forms.RadioButton()
        Me.opt_s3 = New System.Windows.Forms.RadioButton()
        Me.opt_s2 = New System.Windows.Forms.RadioButton()
        Me.opt_s1 = New System.Windows.Forms.RadioButton()
        Me.txt_sk = New MyControls.MyTextBox()
        Me.P02 = New System.Windows.Forms.Panel()
        Me.grp22 = New System.Windows.Forms.GroupBox()
        Me.btn_SearchWLZ = New System.Windows.Forms.Button()
        Me.txt_qWind = New MyControls.MyTextBox()
        Me.lab_t24i = New System.Windows.Forms.Label()
        Me.lab_t24u = New System.Windows.Forms.Label()
        Me.lab_t24s = New System.Windows.Forms.Label()
        Me.lab_t24h = New System.Windows.Forms.Label()
        Me.opt_WLZ0 = New System.Windows.Forms.RadioButton()
        Me.dd_Standort = New System.Windows.Forms.ComboBox()
        Me.txt_ddOrt = New MyControls.MyTextBox()
        Me.txt_optWLZ = New MyControls.MyTextBox()
        Me.opt_WLZ4 = New System.Windows.Forms.RadioButton()
        Me.opt_WLZ3 = New System.Windows.Forms.RadioButton()
        Me.opt_WLZ2 = New System.Windows.Forms.RadioButton()
        Me.opt_WLZ1 = New System.Windows.Forms.RadioButton()
        Me.grp21 = New System.Windows.Forms.GroupBox()
        Me.txt_optDachForm = New MyControls.MyTextBox()
        Me.txt_L = New MyControls.MyTextBox()
        Me.lab_t23i = New System.Windows.Forms.Label()
        Me.lab_t23u = New System.Windows.Forms.Label()
        Me.lab_t23s = New System.Windows.Forms.Label()
        Me.lab_t23h = New System.Windows.Forms.Label()
        Me.txt_B = New MyControls.MyTextBox()
        Me.lab_t22i = New System.Windows.Forms.Label()
        Me.lab_t22u = New System.Windows.Forms.Label()
        Me.lab_t22s = New System.Windows.Forms.Label()
        Me.lab_t22h = New System.Windows.Forms.Label()
        Me.txt_H = New MyControls.MyTextBox()
        Me.lab_t21i = New System.Windows.Forms.Label()
        Me.lab_t21u = New System.Windows.Forms.Label()
        Me.lab_t21s = New System.Windows.Forms.Label()
        Me.lab_t21h = New System.Windows.Forms.Label()
        Me.opt21d = New System.Windows.Forms.RadioButton()
        Me.opt21c = New System.Windows.Forms.RadioButton()
        Me.opt21b = New System.Windows.Forms.RadioButton()
        Me.opt21a = New System.Windows.Forms.RadioButton()
        Me.grp23 = New System.Windows.Forms.GroupBox()
        Me.picBox_Flach = New System.Windows.Forms.PictureBox()
        Me.picBox_Walm = New System.Windows.Forms.PictureBox()
        Me.picBox_Pult = New System.Windows.Forms.PictureBox()
        Me.picBox_Sattel = New System.Windows.Forms.PictureBox()
        Me.P04 = New System.Windows.Forms.Panel()
        Me.btn_P06 = New System.Windows.Forms.RadioButton()
        Me.btn_P05 = New System.Windows.Forms.RadioButton()
        Me.btn_P04 = New System.Windows.Forms.RadioButton()
        Me.btn_P02 = New System.Windows.Forms.RadioButton()
        Me.btn_P03 = New System.Windows.Forms.RadioButton()
        Me.btn_P01 = New System.Windows.Forms.RadioButton()
        Me.P01 = New System.Windows.Forms.Panel()
        Me.grp11 = New System.Windows.Forms.GroupBox()
        Me.txt_optSys = New MyControls.MyTextBox()
        Me.opt20c = New System.Windows.Forms.RadioButton()
        Me.opt20b = New System.Windows.Forms.RadioButton()
        Me.opt20a = New System.Windows.Forms.RadioButton()
        Me.txt_LSys = New MyControls.MyTextBox()
        Me.txt_StSys = New MyControls.MyTextBox()
        Me.lab_106 = New System.Windows.Forms.Label()
        Me.lab_105 = New System.Windows.Forms.Label()
        Me.lab_104 = New System.Windows.Forms.Label()
        Me.lab_103 = New System.Windows.Forms.Label()
        Me.lab_102 = New System.Windows.Forms.Label()
        Me.lab_101 = New System.Windows.Forms.Label()
        Me.btn_StSys = New System.Windows.Forms.Button()
        Me.imgListSys = New System.Windows.Forms.ImageList(Me.components)
        Me.grp13 = New System.Windows.Forms.GroupBox()
        Me.txt_DN = New MyControls.MyTextBox()
        Me.lab_t14i = New System.Windows.Forms.Label()
        Me.lab_t14u = New System.Windows.Forms.Label()
        Me.lab_t14s = New System.Windows.Forms.Label()
        Me.lab_t14h = New System.Windows.Forms.Label()
        Me.txt_tvSp = New MyControls.MyTextBox()
        Me.lab_t13i = New System.Windows.Forms.Label()
        Me.lab_t13u = New System.Windows.Forms.Label()
        Me.lab_t13s = New System.Windows.Forms.Label()
        Me.lab_t13h = New System.Windows.Forms.Label()
        Me.txt_bSp = New MyControls.MyTextBox()
        Me.lab_t12i = New System.Windows.Forms.Label()
        Me.lab_t12u = New System.Windows.Forms.Label()
        Me.lab_t12s = New System.Windows.Forms.Label()
        Me.lab_t12h = New System.Windows.Forms.Label()
        Me.txt_eSp = New MyControls.MyTextBox()
        Me.lab_t11i = New System.Windows.Forms.Label()
        Me.lab_t11u = New System.Windows.Forms.Label()
        Me.lab_t11s = New System.Windows.Forms.Label()
        Me.lab_t11h = New System.Windows.Forms.Label()
        Me.grp12 = New System.Windows.Forms.GroupBox()
        Me.txt_FKLBauteil1 = New MyControls.MyTextBox()
        Me.txt_MatBauteil1 = New MyControls.MyTextBox()
        Me.lab_FKLBauteil1 = New System.Windows.Forms.Label()
        Me.dd_FKLBauteil1 = New System.Windows.Forms.ComboBox()
        Me.lab_MatBauteil1 = New System.Windows.Forms.Label()
        Me.dd_MatBauteil1 = New System.Windows.Forms.ComboBox()
        Me.PicSystemImage = New System.Windows.Forms.PictureBox()
        Me.WebClient1 = New System.Net.WebClient()
        Me.MainPanelSt01.SuspendLayout()
        Me.P03.SuspendLayout()
        Me.grp33.SuspendLayout()
        CType(Me.picBox_SamSprung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox_SamShed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox_SamSattel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp32.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grp31.SuspendLayout()
        Me.P02.SuspendLayout()
        Me.grp22.SuspendLayout()
        Me.grp21.SuspendLayout()
        Me.grp23.SuspendLayout()
        CType(Me.picBox_Flach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox_Walm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox_Pult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox_Sattel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P01.SuspendLayout()
        Me.grp11.SuspendLayout()
        Me.grp13.SuspendLayout()
        Me.grp12.SuspendLayout()
        CType(Me.PicSystemImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainPanelSt01
        '
        Me.MainPanelSt01.Controls.Add(Me.P06)
        Me.MainPanelSt01.Controls.Add(Me.P05)
        Me.MainPanelSt01.Controls.Add(Me.P03)
        Me.MainPanelSt01.Controls.Add(Me.P02)
        Me.MainPanelSt01.Controls.Add(Me.P04)
        Me.MainPanelSt01.Controls.Add(Me.btn_P06)
        Me.MainPanelSt01.Controls.Add(Me.btn_P05)
        Me.MainPanelSt01.Controls.Add(Me.btn_P04)
        Me.MainPanelSt01.Controls.Add(Me.btn_P02)
        Me.MainPanelSt01.Controls.Add(Me.btn_P03)
        Me.MainPanelSt01.Controls.Add(Me.btn_P01)
        Me.MainPanelSt01.Controls.Add(Me.P01)
        Me.MainPanelSt01.Location = New System.Drawing.Point(0, 0)
        Me.MainPanelSt01.Name = "MainPanelSt01"
        Me.MainPanelSt01.Size = New System.Drawing.Size(1590, 860)
        Me.MainPanelSt01.TabIndex = 43
        '
        'P06
        '
        Me.P06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P06.Location = New System.Drawing.Point(655, 565)
        Me.P06.Name = "P06"
        Me.P06.Size = New System.Drawing.Size(640, 270)
        Me.P06.TabIndex = 54
        '
        'P05
        '
        Me.P05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P05.Location = New System.Drawing.Point(655, 285)
        Me.P05.Name = "P05"
        Me.P05.Size = New System.Drawing.Size(640, 270)
        Me.P05.TabIndex = 53
        '
        'P03
        '
        Me.P03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P03.Controls.Add(Me.grp33)
        Me.P03.Controls.Add(Me.grp32)
        Me.P03.Controls.Add(Me.grp31)
        Me.P03.Location = New System.Drawing.Point(5, 560)
        Me.P03.Name = "P03"
        Me.P03.Size = New System.Drawing.Size(640, 270)
        Me.P03.TabIndex = 52
        '
        'grp33
        '
        Me.grp33.Controls.Add(Me.picBox_SamSprung)
        Me.grp33.Controls.Add(Me.picBox_SamShed)
        Me.grp33.Controls.Add(Me.picBox_SamSattel)
        Me.grp33.Location = New System.Drawing.Point(325, 5)
        Me.grp33.Name = "grp33"
        Me.grp33.Size = New System.Drawing.Size(305, 260)
        Me.grp33.TabIndex = 75
        Me.grp33.TabStop = False
        Me.grp33.Text = "grp33"
        '
        'picBox_SamSprung
        '
        Me.picBox_SamSprung.Image = CType(resources.GetObject("picBox_SamSprung.Image"), System.Drawing.Image)
        Me.picBox_SamSprung.Location = New System.Drawing.Point(6, 15)
        Me.picBox_SamSprung.Name = "picBox_SamSprung"
        Me.picBox_SamSprung.Size = New System.Drawing.Size(295, 235)
        Me.picBox_SamSprung.TabIndex = 2
        Me.picBox_SamSprung.TabStop = False
        '
        'picBox_SamShed
        '
        Me.picBox_SamShed.Image = CType(resources.GetObject("picBox_SamShed.Image"), System.Drawing.Image)
        Me.picBox_SamShed.Location = New System.Drawing.Point(5, 15)
        Me.picBox_SamShed.Name = "picBox_SamShed"
        Me.picBox_SamShed.Size = New System.Drawing.Size(295, 235)
        Me.picBox_SamShed.TabIndex = 1
        Me.picBox_SamShed.TabStop = False
        '
        'picBox_SamSattel
        '
        Me.picBox_SamSattel.Image = CType(resources.GetObject("picBox_SamSattel.Image"), System.Drawing.Image)
        Me.picBox_SamSattel.Location = New System.Drawing.Point(5, 20)
        Me.picBox_SamSattel.Name = "picBox_SamSattel"
        Me.picBox_SamSattel.Size = New System.Drawing.Size(295, 235)
        Me.picBox_SamSattel.TabIndex = 0
        Me.picBox_SamSattel.TabStop = False
        '
        'grp32
        '
        Me.grp32.Controls.Add(Me.opt31d)
        Me.grp32.Controls.Add(Me.txt_optsAdd)
        Me.grp32.Controls.Add(Me.Panel2)
        Me.grp32.Controls.Add(Me.opt31c)
        Me.grp32.Controls.Add(Me.opt31b)
        Me.grp32.Controls.Add(Me.opt31a)
        Me.grp32.Location = New System.Drawing.Point(5, 145)
        Me.grp32.Name = "grp32"
        Me.grp32.Size = New System.Drawing.Size(310, 120)
        Me.grp32.TabIndex = 74
        Me.grp32.TabStop = False
        Me.grp32.Text = "grp32"
        '
        'opt31d
        '
        Me.opt31d.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt31d.Location = New System.Drawing.Point(5, 80)
        Me.opt31d.Name = "opt31d"
        Me.opt31d.Size = New System.Drawing.Size(80, 20)
        Me.opt31d.TabIndex = 90
        Me.opt31d.Tag = "3"
        Me.opt31d.Text = "opt31d"
        Me.opt31d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_optsAdd
        '
        Me.txt_optsAdd.DefaultValue = Nothing
        Me.txt_optsAdd.DiplayText = Nothing
        Me.txt_optsAdd.ErrorNr = 0
        Me.txt_optsAdd.Format = Nothing
        Me.txt_optsAdd.GrpIndex = 0
        Me.txt_optsAdd.InputTyp = 0
        Me.txt_optsAdd.Linked = Nothing
        Me.txt_optsAdd.Location = New System.Drawing.Point(40, 40)
        Me.txt_optsAdd.MaxDef = 0.0R
        Me.txt_optsAdd.MaxDefInclude = False
        Me.txt_optsAdd.MinDef = 0.0R
        Me.txt_optsAdd.MinDefInclude = False
        Me.txt_optsAdd.MustInput = False
        Me.txt_optsAdd.Name = "txt_optsAdd"
        Me.txt_optsAdd.Size = New System.Drawing.Size(60, 20)
        Me.txt_optsAdd.TabIndex = 84
        Me.txt_optsAdd.Tag = "RadioButton"
        Me.txt_optsAdd.Text = "txt_optsAdd"
        Me.txt_optsAdd.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txt_dH)
        Me.Panel2.Controls.Add(Me.lab_t35i)
        Me.Panel2.Controls.Add(Me.lab_t35u)
        Me.Panel2.Controls.Add(Me.lab_t35s)
        Me.Panel2.Controls.Add(Me.lab_t35h)
        Me.Panel2.Controls.Add(Me.txt_b1)
        Me.Panel2.Controls.Add(Me.lab_t34i)
        Me.Panel2.Controls.Add(Me.lab_t34u)
        Me.Panel2.Controls.Add(Me.lab_t34s)
        Me.Panel2.Controls.Add(Me.lab_t34h)
        Me.Panel2.Controls.Add(Me.txt_DN2)
        Me.Panel2.Controls.Add(Me.lab_t33i)
        Me.Panel2.Controls.Add(Me.lab_t33u)
        Me.Panel2.Controls.Add(Me.lab_t33s)
        Me.Panel2.Controls.Add(Me.lab_t33h)
        Me.Panel2.Location = New System.Drawing.Point(90, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(215, 90)
        Me.Panel2.TabIndex = 89
        '
        'txt_dH
        '
        Me.txt_dH.DefaultValue = Nothing
        Me.txt_dH.DiplayText = Nothing
        Me.txt_dH.ErrorNr = 0
        Me.txt_dH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_dH.Format = Nothing
        Me.txt_dH.GrpIndex = 0
        Me.txt_dH.InputTyp = 0
        Me.txt_dH.Linked = Nothing
        Me.txt_dH.Location = New System.Drawing.Point(125, 60)
        Me.txt_dH.MaxDef = 0.0R
        Me.txt_dH.MaxDefInclude = False
        Me.txt_dH.MinDef = 0.0R
        Me.txt_dH.MinDefInclude = False
        Me.txt_dH.MustInput = False
        Me.txt_dH.Name = "txt_dH"
        Me.txt_dH.Size = New System.Drawing.Size(42, 20)
        Me.txt_dH.TabIndex = 64
        Me.txt_dH.Text = "txt_dH"
        Me.txt_dH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t35i
        '
        Me.lab_t35i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t35i.Location = New System.Drawing.Point(100, 75)
        Me.lab_t35i.Name = "lab_t35i"
        Me.lab_t35i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t35i.TabIndex = 68
        Me.lab_t35i.Text = "35"
        '
        'lab_t35u
        '
        Me.lab_t35u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t35u.Location = New System.Drawing.Point(185, 65)
        Me.lab_t35u.Name = "lab_t35u"
        Me.lab_t35u.Size = New System.Drawing.Size(25, 16)
        Me.lab_t35u.TabIndex = 67
        Me.lab_t35u.Text = "35"
        '
        'lab_t35s
        '
        Me.lab_t35s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t35s.Location = New System.Drawing.Point(80, 65)
        Me.lab_t35s.Name = "lab_t35s"
        Me.lab_t35s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t35s.TabIndex = 66
        Me.lab_t35s.Text = "35"
        Me.lab_t35s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t35h
        '
        Me.lab_t35h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t35h.Location = New System.Drawing.Point(5, 65)
        Me.lab_t35h.Name = "lab_t35h"
        Me.lab_t35h.Size = New System.Drawing.Size(75, 16)
        Me.lab_t35h.TabIndex = 65
        Me.lab_t35h.Text = "lab_t35h"
        '
        'txt_b1
        '
        Me.txt_b1.DefaultValue = Nothing
        Me.txt_b1.DiplayText = Nothing
        Me.txt_b1.ErrorNr = 0
        Me.txt_b1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_b1.Format = Nothing
        Me.txt_b1.GrpIndex = 0
        Me.txt_b1.InputTyp = 0
        Me.txt_b1.Linked = Nothing
        Me.txt_b1.Location = New System.Drawing.Point(125, 30)
        Me.txt_b1.MaxDef = 0.0R
        Me.txt_b1.MaxDefInclude = False
        Me.txt_b1.MinDef = 0.0R
        Me.txt_b1.MinDefInclude = False
        Me.txt_b1.MustInput = False
        Me.txt_b1.Name = "txt_b1"
        Me.txt_b1.Size = New System.Drawing.Size(42, 20)
        Me.txt_b1.TabIndex = 55
        Me.txt_b1.Text = "txt_b1"
        Me.txt_b1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t34i
        '
        Me.lab_t34i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t34i.Location = New System.Drawing.Point(100, 45)
        Me.lab_t34i.Name = "lab_t34i"
        Me.lab_t34i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t34i.TabIndex = 63
        Me.lab_t34i.Text = "34"
        '
        'lab_t34u
        '
        Me.lab_t34u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t34u.Location = New System.Drawing.Point(185, 35)
        Me.lab_t34u.Name = "lab_t34u"
        Me.lab_t34u.Size = New System.Drawing.Size(25, 16)
        Me.lab_t34u.TabIndex = 62
        Me.lab_t34u.Text = "34"
        '
        'lab_t34s
        '
        Me.lab_t34s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t34s.Location = New System.Drawing.Point(80, 35)
        Me.lab_t34s.Name = "lab_t34s"
        Me.lab_t34s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t34s.TabIndex = 61
        Me.lab_t34s.Text = "34"
        Me.lab_t34s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t34h
        '
        Me.lab_t34h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t34h.Location = New System.Drawing.Point(5, 35)
        Me.lab_t34h.Name = "lab_t34h"
        Me.lab_t34h.Size = New System.Drawing.Size(75, 16)
        Me.lab_t34h.TabIndex = 60
        Me.lab_t34h.Text = "lab_t34h"
        '
        'txt_DN2
        '
        Me.txt_DN2.DefaultValue = Nothing
        Me.txt_DN2.DiplayText = Nothing
        Me.txt_DN2.ErrorNr = 0
        Me.txt_DN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DN2.Format = Nothing
        Me.txt_DN2.GrpIndex = 0
        Me.txt_DN2.InputTyp = 0
        Me.txt_DN2.Linked = Nothing
        Me.txt_DN2.Location = New System.Drawing.Point(125, 0)
        Me.txt_DN2.MaxDef = 0.0R
        Me.txt_DN2.MaxDefInclude = False
        Me.txt_DN2.MinDef = 0.0R
        Me.txt_DN2.MinDefInclude = False
        Me.txt_DN2.MustInput = False
        Me.txt_DN2.Name = "txt_DN2"
        Me.txt_DN2.Size = New System.Drawing.Size(42, 20)
        Me.txt_DN2.TabIndex = 54
        Me.txt_DN2.Text = "txt_DN2"
        Me.txt_DN2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t33i
        '
        Me.lab_t33i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33i.Location = New System.Drawing.Point(100, 10)
        Me.lab_t33i.Name = "lab_t33i"
        Me.lab_t33i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t33i.TabIndex = 59
        Me.lab_t33i.Text = "33"
        '
        'lab_t33u
        '
        Me.lab_t33u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33u.Location = New System.Drawing.Point(185, 5)
        Me.lab_t33u.Name = "lab_t33u"
        Me.lab_t33u.Size = New System.Drawing.Size(25, 16)
        Me.lab_t33u.TabIndex = 58
        Me.lab_t33u.Text = "33"
        '
        'lab_t33s
        '
        Me.lab_t33s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33s.Location = New System.Drawing.Point(80, 5)
        Me.lab_t33s.Name = "lab_t33s"
        Me.lab_t33s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t33s.TabIndex = 57
        Me.lab_t33s.Text = "333"
        Me.lab_t33s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t33h
        '
        Me.lab_t33h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t33h.Location = New System.Drawing.Point(5, 5)
        Me.lab_t33h.Name = "lab_t33h"
        Me.lab_t33h.Size = New System.Drawing.Size(75, 16)
        Me.lab_t33h.TabIndex = 56
        Me.lab_t33h.Text = "lab_t33h"
        '
        'opt31c
        '
        Me.opt31c.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt31c.Location = New System.Drawing.Point(5, 60)
        Me.opt31c.Name = "opt31c"
        Me.opt31c.Size = New System.Drawing.Size(80, 20)
        Me.opt31c.TabIndex = 87
        Me.opt31c.Tag = "2"
        Me.opt31c.Text = "opt31c"
        Me.opt31c.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt31b
        '
        Me.opt31b.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt31b.Location = New System.Drawing.Point(5, 40)
        Me.opt31b.Name = "opt31b"
        Me.opt31b.Size = New System.Drawing.Size(80, 20)
        Me.opt31b.TabIndex = 86
        Me.opt31b.Tag = "1"
        Me.opt31b.Text = "opt31b"
        Me.opt31b.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt31a
        '
        Me.opt31a.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt31a.Location = New System.Drawing.Point(5, 20)
        Me.opt31a.Name = "opt31a"
        Me.opt31a.Size = New System.Drawing.Size(80, 20)
        Me.opt31a.TabIndex = 85
        Me.opt31a.Tag = "0"
        Me.opt31a.Text = "opt31a"
        Me.opt31a.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp31
        '
        Me.grp31.Controls.Add(Me.txt_chk)
        Me.grp31.Controls.Add(Me.chk_31)
        Me.grp31.Controls.Add(Me.btn_SearchSLZ)
        Me.grp31.Controls.Add(Me.opt_s6)
        Me.grp31.Controls.Add(Me.lab_t32i)
        Me.grp31.Controls.Add(Me.lab_t32u)
        Me.grp31.Controls.Add(Me.lab_t32s)
        Me.grp31.Controls.Add(Me.lab_t32h)
        Me.grp31.Controls.Add(Me.txt_HueNN)
        Me.grp31.Controls.Add(Me.txt_opts)
        Me.grp31.Controls.Add(Me.lab_t31i)
        Me.grp31.Controls.Add(Me.lab_t31u)
        Me.grp31.Controls.Add(Me.lab_t31s)
        Me.grp31.Controls.Add(Me.lab_t31h)
        Me.grp31.Controls.Add(Me.opt_s5)
        Me.grp31.Controls.Add(Me.opt_s4)
        Me.grp31.Controls.Add(Me.opt_s3)
        Me.grp31.Controls.Add(Me.opt_s2)
        Me.grp31.Controls.Add(Me.opt_s1)
        Me.grp31.Controls.Add(Me.txt_sk)
        Me.grp31.Location = New System.Drawing.Point(5, 5)
        Me.grp31.Name = "grp31"
        Me.grp31.Size = New System.Drawing.Size(310, 135)
        Me.grp31.TabIndex = 73
        Me.grp31.TabStop = False
        Me.grp31.Text = "grp31"
        '
        'txt_chk
        '
        Me.txt_chk.DefaultValue = Nothing
        Me.txt_chk.DiplayText = Nothing
        Me.txt_chk.ErrorNr = 0
        Me.txt_chk.Format = Nothing
        Me.txt_chk.GrpIndex = 0
        Me.txt_chk.InputTyp = 0
        Me.txt_chk.Linked = Nothing
        Me.txt_chk.Location = New System.Drawing.Point(270, 110)
        Me.txt_chk.MaxDef = 0.0R
        Me.txt_chk.MaxDefInclude = False
        Me.txt_chk.MinDef = 0.0R
        Me.txt_chk.MinDefInclude = False
        Me.txt_chk.MustInput = False
        Me.txt_chk.Name = "txt_chk"
        Me.txt_chk.Size = New System.Drawing.Size(40, 20)
        Me.txt_chk.TabIndex = 93
        Me.txt_chk.Tag = "chk_31"
        Me.txt_chk.Text = "txt_chk"
        Me.txt_chk.Visible = False
        '
        'chk_31
        '
        Me.chk_31.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_31.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_31.Location = New System.Drawing.Point(5, 110)
        Me.chk_31.Name = "chk_31"
        Me.chk_31.Size = New System.Drawing.Size(255, 20)
        Me.chk_31.TabIndex = 92
        Me.chk_31.Text = "chk_31"
        Me.chk_31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_SearchSLZ
        '
        Me.btn_SearchSLZ.Location = New System.Drawing.Point(275, 20)
        Me.btn_SearchSLZ.Name = "btn_SearchSLZ"
        Me.btn_SearchSLZ.Size = New System.Drawing.Size(30, 30)
        Me.btn_SearchSLZ.TabIndex = 67
        Me.btn_SearchSLZ.Text = "btn_SearchSLZ"
        '
        'opt_s6
        '
        Me.opt_s6.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s6.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s6.Location = New System.Drawing.Point(230, 20)
        Me.opt_s6.Name = "opt_s6"
        Me.opt_s6.Size = New System.Drawing.Size(45, 30)
        Me.opt_s6.TabIndex = 66
        Me.opt_s6.Tag = "0"
        Me.opt_s6.Text = "Frei"
        Me.opt_s6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_t32i
        '
        Me.lab_t32i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32i.Location = New System.Drawing.Point(180, 90)
        Me.lab_t32i.Name = "lab_t32i"
        Me.lab_t32i.Size = New System.Drawing.Size(23, 16)
        Me.lab_t32i.TabIndex = 65
        Me.lab_t32i.Text = "32"
        '
        'lab_t32u
        '
        Me.lab_t32u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32u.Location = New System.Drawing.Point(265, 85)
        Me.lab_t32u.Name = "lab_t32u"
        Me.lab_t32u.Size = New System.Drawing.Size(40, 16)
        Me.lab_t32u.TabIndex = 64
        Me.lab_t32u.Text = "32"
        '
        'lab_t32s
        '
        Me.lab_t32s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32s.Location = New System.Drawing.Point(140, 85)
        Me.lab_t32s.Name = "lab_t32s"
        Me.lab_t32s.Size = New System.Drawing.Size(35, 16)
        Me.lab_t32s.TabIndex = 63
        Me.lab_t32s.Text = "32"
        Me.lab_t32s.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab_t32h
        '
        Me.lab_t32h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t32h.Location = New System.Drawing.Point(5, 85)
        Me.lab_t32h.Name = "lab_t32h"
        Me.lab_t32h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t32h.TabIndex = 62
        Me.lab_t32h.Text = "lab_t32h"
        '
        'txt_HueNN
        '
        Me.txt_HueNN.DefaultValue = Nothing
        Me.txt_HueNN.DiplayText = Nothing
        Me.txt_HueNN.ErrorNr = 0
        Me.txt_HueNN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_HueNN.Format = Nothing
        Me.txt_HueNN.GrpIndex = 0
        Me.txt_HueNN.InputTyp = 0
        Me.txt_HueNN.Linked = Nothing
        Me.txt_HueNN.Location = New System.Drawing.Point(205, 85)
        Me.txt_HueNN.MaxDef = 0.0R
        Me.txt_HueNN.MaxDefInclude = False
        Me.txt_HueNN.MinDef = 0.0R
        Me.txt_HueNN.MinDefInclude = False
        Me.txt_HueNN.MustInput = False
        Me.txt_HueNN.Name = "txt_HueNN"
        Me.txt_HueNN.Size = New System.Drawing.Size(42, 20)
        Me.txt_HueNN.TabIndex = 61
        Me.txt_HueNN.Text = "txt_HueNN"
        Me.txt_HueNN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_opts
        '
        Me.txt_opts.DefaultValue = Nothing
        Me.txt_opts.DiplayText = Nothing
        Me.txt_opts.ErrorNr = 0
        Me.txt_opts.Format = Nothing
        Me.txt_opts.GrpIndex = 0
        Me.txt_opts.InputTyp = 0
        Me.txt_opts.Linked = Nothing
        Me.txt_opts.Location = New System.Drawing.Point(264, 8)
        Me.txt_opts.MaxDef = 0.0R
        Me.txt_opts.MaxDefInclude = False
        Me.txt_opts.MinDef = 0.0R
        Me.txt_opts.MinDefInclude = False
        Me.txt_opts.MustInput = False
        Me.txt_opts.Name = "txt_opts"
        Me.txt_opts.Size = New System.Drawing.Size(40, 20)
        Me.txt_opts.TabIndex = 60
        Me.txt_opts.Tag = "RadioButton"
        Me.txt_opts.Text = "txt_opts"
        Me.txt_opts.Visible = False
        '
        'lab_t31i
        '
        Me.lab_t31i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31i.Location = New System.Drawing.Point(180, 65)
        Me.lab_t31i.Name = "lab_t31i"
        Me.lab_t31i.Size = New System.Drawing.Size(23, 16)
        Me.lab_t31i.TabIndex = 59
        Me.lab_t31i.Text = "31"
        '
        'lab_t31u
        '
        Me.lab_t31u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31u.Location = New System.Drawing.Point(265, 60)
        Me.lab_t31u.Name = "lab_t31u"
        Me.lab_t31u.Size = New System.Drawing.Size(40, 16)
        Me.lab_t31u.TabIndex = 58
        Me.lab_t31u.Text = "31"
        '
        'lab_t31s
        '
        Me.lab_t31s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31s.Location = New System.Drawing.Point(155, 60)
        Me.lab_t31s.Name = "lab_t31s"
        Me.lab_t31s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t31s.TabIndex = 57
        Me.lab_t31s.Text = "31"
        Me.lab_t31s.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab_t31h
        '
        Me.lab_t31h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t31h.Location = New System.Drawing.Point(5, 60)
        Me.lab_t31h.Name = "lab_t31h"
        Me.lab_t31h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t31h.TabIndex = 56
        Me.lab_t31h.Text = "lab_t31h"
        '
        'opt_s5
        '
        Me.opt_s5.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s5.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s5.Location = New System.Drawing.Point(185, 20)
        Me.opt_s5.Name = "opt_s5"
        Me.opt_s5.Size = New System.Drawing.Size(45, 30)
        Me.opt_s5.TabIndex = 4
        Me.opt_s5.Tag = "3"
        Me.opt_s5.Text = "Zone 3"
        Me.opt_s5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_s4
        '
        Me.opt_s4.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s4.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s4.Location = New System.Drawing.Point(140, 20)
        Me.opt_s4.Name = "opt_s4"
        Me.opt_s4.Size = New System.Drawing.Size(45, 30)
        Me.opt_s4.TabIndex = 3
        Me.opt_s4.Tag = "2a"
        Me.opt_s4.Text = "Zone 2a"
        Me.opt_s4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_s3
        '
        Me.opt_s3.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s3.Location = New System.Drawing.Point(95, 20)
        Me.opt_s3.Name = "opt_s3"
        Me.opt_s3.Size = New System.Drawing.Size(45, 30)
        Me.opt_s3.TabIndex = 2
        Me.opt_s3.Tag = "2"
        Me.opt_s3.Text = "Zone 2"
        Me.opt_s3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_s2
        '
        Me.opt_s2.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s2.Location = New System.Drawing.Point(50, 20)
        Me.opt_s2.Name = "opt_s2"
        Me.opt_s2.Size = New System.Drawing.Size(45, 30)
        Me.opt_s2.TabIndex = 1
        Me.opt_s2.Tag = "1a"
        Me.opt_s2.Text = "Zone 1a"
        Me.opt_s2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_s1
        '
        Me.opt_s1.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_s1.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_s1.Location = New System.Drawing.Point(5, 20)
        Me.opt_s1.Name = "opt_s1"
        Me.opt_s1.Size = New System.Drawing.Size(45, 30)
        Me.opt_s1.TabIndex = 0
        Me.opt_s1.Tag = "1"
        Me.opt_s1.Text = "Zone 1"
        Me.opt_s1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_sk
        '
        Me.txt_sk.DefaultValue = Nothing
        Me.txt_sk.DiplayText = Nothing
        Me.txt_sk.ErrorNr = 0
        Me.txt_sk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_sk.Format = Nothing
        Me.txt_sk.GrpIndex = 0
        Me.txt_sk.InputTyp = 0
        Me.txt_sk.Linked = Nothing
        Me.txt_sk.Location = New System.Drawing.Point(205, 60)
        Me.txt_sk.MaxDef = 0.0R
        Me.txt_sk.MaxDefInclude = False
        Me.txt_sk.MinDef = 0.0R
        Me.txt_sk.MinDefInclude = False
        Me.txt_sk.MustInput = False
        Me.txt_sk.Name = "txt_sk"
        Me.txt_sk.Size = New System.Drawing.Size(42, 20)
        Me.txt_sk.TabIndex = 5
        Me.txt_sk.Text = "txt_sk"
        Me.txt_sk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'P02
        '
        Me.P02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P02.Controls.Add(Me.grp22)
        Me.P02.Controls.Add(Me.grp21)
        Me.P02.Controls.Add(Me.grp23)
        Me.P02.Location = New System.Drawing.Point(5, 280)
        Me.P02.Name = "P02"
        Me.P02.Size = New System.Drawing.Size(640, 270)
        Me.P02.TabIndex = 51
        '
        'grp22
        '
        Me.grp22.Controls.Add(Me.btn_SearchWLZ)
        Me.grp22.Controls.Add(Me.txt_qWind)
        Me.grp22.Controls.Add(Me.lab_t24i)
        Me.grp22.Controls.Add(Me.lab_t24u)
        Me.grp22.Controls.Add(Me.lab_t24s)
        Me.grp22.Controls.Add(Me.lab_t24h)
        Me.grp22.Controls.Add(Me.opt_WLZ0)
        Me.grp22.Controls.Add(Me.dd_Standort)
        Me.grp22.Controls.Add(Me.txt_ddOrt)
        Me.grp22.Controls.Add(Me.txt_optWLZ)
        Me.grp22.Controls.Add(Me.opt_WLZ4)
        Me.grp22.Controls.Add(Me.opt_WLZ3)
        Me.grp22.Controls.Add(Me.opt_WLZ2)
        Me.grp22.Controls.Add(Me.opt_WLZ1)
        Me.grp22.Location = New System.Drawing.Point(5, 155)
        Me.grp22.Name = "grp22"
        Me.grp22.Size = New System.Drawing.Size(310, 110)
        Me.grp22.TabIndex = 92
        Me.grp22.TabStop = False
        Me.grp22.Text = "grp22"
        '
        'btn_SearchWLZ
        '
        Me.btn_SearchWLZ.Location = New System.Drawing.Point(275, 20)
        Me.btn_SearchWLZ.Name = "btn_SearchWLZ"
        Me.btn_SearchWLZ.Size = New System.Drawing.Size(30, 30)
        Me.btn_SearchWLZ.TabIndex = 91
        Me.btn_SearchWLZ.Text = "btn_SearchWLZ"
        '
        'txt_qWind
        '
        Me.txt_qWind.DefaultValue = Nothing
        Me.txt_qWind.DiplayText = Nothing
        Me.txt_qWind.ErrorNr = 0
        Me.txt_qWind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_qWind.Format = Nothing
        Me.txt_qWind.GrpIndex = 0
        Me.txt_qWind.InputTyp = 0
        Me.txt_qWind.Linked = Nothing
        Me.txt_qWind.Location = New System.Drawing.Point(205, 85)
        Me.txt_qWind.MaxDef = 0.0R
        Me.txt_qWind.MaxDefInclude = False
        Me.txt_qWind.MinDef = 0.0R
        Me.txt_qWind.MinDefInclude = False
        Me.txt_qWind.MustInput = False
        Me.txt_qWind.Name = "txt_qWind"
        Me.txt_qWind.Size = New System.Drawing.Size(42, 20)
        Me.txt_qWind.TabIndex = 85
        Me.txt_qWind.Text = "txt_qWind"
        Me.txt_qWind.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t24i
        '
        Me.lab_t24i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24i.Location = New System.Drawing.Point(180, 90)
        Me.lab_t24i.Name = "lab_t24i"
        Me.lab_t24i.Size = New System.Drawing.Size(23, 16)
        Me.lab_t24i.TabIndex = 89
        Me.lab_t24i.Text = "24"
        '
        'lab_t24u
        '
        Me.lab_t24u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24u.Location = New System.Drawing.Point(260, 85)
        Me.lab_t24u.Name = "lab_t24u"
        Me.lab_t24u.Size = New System.Drawing.Size(36, 16)
        Me.lab_t24u.TabIndex = 88
        Me.lab_t24u.Text = "24"
        '
        'lab_t24s
        '
        Me.lab_t24s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24s.Location = New System.Drawing.Point(155, 85)
        Me.lab_t24s.Name = "lab_t24s"
        Me.lab_t24s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t24s.TabIndex = 87
        Me.lab_t24s.Text = "24"
        Me.lab_t24s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t24h
        '
        Me.lab_t24h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t24h.Location = New System.Drawing.Point(5, 85)
        Me.lab_t24h.Name = "lab_t24h"
        Me.lab_t24h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t24h.TabIndex = 86
        Me.lab_t24h.Text = "lab_t24h"
        '
        'opt_WLZ0
        '
        Me.opt_WLZ0.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_WLZ0.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_WLZ0.Location = New System.Drawing.Point(205, 20)
        Me.opt_WLZ0.Name = "opt_WLZ0"
        Me.opt_WLZ0.Size = New System.Drawing.Size(50, 30)
        Me.opt_WLZ0.TabIndex = 84
        Me.opt_WLZ0.Tag = "0"
        Me.opt_WLZ0.Text = "opt_WLZ0"
        Me.opt_WLZ0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dd_Standort
        '
        Me.dd_Standort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_Standort.Location = New System.Drawing.Point(5, 55)
        Me.dd_Standort.Name = "dd_Standort"
        Me.dd_Standort.Size = New System.Drawing.Size(300, 21)
        Me.dd_Standort.TabIndex = 4
        '
        'txt_ddOrt
        '
        Me.txt_ddOrt.DefaultValue = Nothing
        Me.txt_ddOrt.DiplayText = Nothing
        Me.txt_ddOrt.ErrorNr = 0
        Me.txt_ddOrt.Format = Nothing
        Me.txt_ddOrt.GrpIndex = 0
        Me.txt_ddOrt.InputTyp = 0
        Me.txt_ddOrt.Linked = Nothing
        Me.txt_ddOrt.Location = New System.Drawing.Point(264, 48)
        Me.txt_ddOrt.MaxDef = 0.0R
        Me.txt_ddOrt.MaxDefInclude = False
        Me.txt_ddOrt.MinDef = 0.0R
        Me.txt_ddOrt.MinDefInclude = False
        Me.txt_ddOrt.MustInput = False
        Me.txt_ddOrt.Name = "txt_ddOrt"
        Me.txt_ddOrt.Size = New System.Drawing.Size(40, 20)
        Me.txt_ddOrt.TabIndex = 70
        Me.txt_ddOrt.Tag = "dd_Standort"
        Me.txt_ddOrt.Text = "txt_ddOrt"
        Me.txt_ddOrt.Visible = False
        '
        'txt_optWLZ
        '
        Me.txt_optWLZ.DefaultValue = Nothing
        Me.txt_optWLZ.DiplayText = Nothing
        Me.txt_optWLZ.ErrorNr = 0
        Me.txt_optWLZ.Format = Nothing
        Me.txt_optWLZ.GrpIndex = 0
        Me.txt_optWLZ.InputTyp = 0
        Me.txt_optWLZ.Linked = Nothing
        Me.txt_optWLZ.Location = New System.Drawing.Point(264, 8)
        Me.txt_optWLZ.MaxDef = 0.0R
        Me.txt_optWLZ.MaxDefInclude = False
        Me.txt_optWLZ.MinDef = 0.0R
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
        Me.opt_WLZ4.Location = New System.Drawing.Point(155, 20)
        Me.opt_WLZ4.Name = "opt_WLZ4"
        Me.opt_WLZ4.Size = New System.Drawing.Size(50, 30)
        Me.opt_WLZ4.TabIndex = 3
        Me.opt_WLZ4.Tag = "4"
        Me.opt_WLZ4.Text = "opt_WLZ4"
        Me.opt_WLZ4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_WLZ3
        '
        Me.opt_WLZ3.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_WLZ3.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_WLZ3.Location = New System.Drawing.Point(105, 20)
        Me.opt_WLZ3.Name = "opt_WLZ3"
        Me.opt_WLZ3.Size = New System.Drawing.Size(50, 30)
        Me.opt_WLZ3.TabIndex = 2
        Me.opt_WLZ3.Tag = "3"
        Me.opt_WLZ3.Text = "opt_WLZ3"
        Me.opt_WLZ3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt_WLZ2
        '
        Me.opt_WLZ2.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_WLZ2.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_WLZ2.Location = New System.Drawing.Point(55, 20)
        Me.opt_WLZ2.Name = "opt_WLZ2"
        Me.opt_WLZ2.Size = New System.Drawing.Size(50, 30)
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
        Me.opt_WLZ1.Size = New System.Drawing.Size(50, 30)
        Me.opt_WLZ1.TabIndex = 0
        Me.opt_WLZ1.Tag = "1"
        Me.opt_WLZ1.Text = "opt_WLZ1"
        Me.opt_WLZ1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp21
        '
        Me.grp21.Controls.Add(Me.txt_optDachForm)
        Me.grp21.Controls.Add(Me.txt_L)
        Me.grp21.Controls.Add(Me.lab_t23i)
        Me.grp21.Controls.Add(Me.lab_t23u)
        Me.grp21.Controls.Add(Me.lab_t23s)
        Me.grp21.Controls.Add(Me.lab_t23h)
        Me.grp21.Controls.Add(Me.txt_B)
        Me.grp21.Controls.Add(Me.lab_t22i)
        Me.grp21.Controls.Add(Me.lab_t22u)
        Me.grp21.Controls.Add(Me.lab_t22s)
        Me.grp21.Controls.Add(Me.lab_t22h)
        Me.grp21.Controls.Add(Me.txt_H)
        Me.grp21.Controls.Add(Me.lab_t21i)
        Me.grp21.Controls.Add(Me.lab_t21u)
        Me.grp21.Controls.Add(Me.lab_t21s)
        Me.grp21.Controls.Add(Me.lab_t21h)
        Me.grp21.Controls.Add(Me.opt21d)
        Me.grp21.Controls.Add(Me.opt21c)
        Me.grp21.Controls.Add(Me.opt21b)
        Me.grp21.Controls.Add(Me.opt21a)
        Me.grp21.Location = New System.Drawing.Point(5, 5)
        Me.grp21.Name = "grp21"
        Me.grp21.Size = New System.Drawing.Size(310, 140)
        Me.grp21.TabIndex = 71
        Me.grp21.TabStop = False
        Me.grp21.Text = "grp21"
        '
        'txt_optDachForm
        '
        Me.txt_optDachForm.DefaultValue = Nothing
        Me.txt_optDachForm.DiplayText = Nothing
        Me.txt_optDachForm.ErrorNr = 0
        Me.txt_optDachForm.Format = Nothing
        Me.txt_optDachForm.GrpIndex = 0
        Me.txt_optDachForm.InputTyp = 0
        Me.txt_optDachForm.Linked = Nothing
        Me.txt_optDachForm.Location = New System.Drawing.Point(245, 10)
        Me.txt_optDachForm.MaxDef = 0.0R
        Me.txt_optDachForm.MaxDefInclude = False
        Me.txt_optDachForm.MinDef = 0.0R
        Me.txt_optDachForm.MinDefInclude = False
        Me.txt_optDachForm.MustInput = False
        Me.txt_optDachForm.Name = "txt_optDachForm"
        Me.txt_optDachForm.Size = New System.Drawing.Size(40, 20)
        Me.txt_optDachForm.TabIndex = 84
        Me.txt_optDachForm.Tag = "RadioButton"
        Me.txt_optDachForm.Text = "txt_optDachForm"
        Me.txt_optDachForm.Visible = False
        '
        'txt_L
        '
        Me.txt_L.DefaultValue = Nothing
        Me.txt_L.DiplayText = Nothing
        Me.txt_L.ErrorNr = 0
        Me.txt_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_L.Format = Nothing
        Me.txt_L.GrpIndex = 0
        Me.txt_L.InputTyp = 0
        Me.txt_L.Linked = Nothing
        Me.txt_L.Location = New System.Drawing.Point(215, 105)
        Me.txt_L.MaxDef = 0.0R
        Me.txt_L.MaxDefInclude = False
        Me.txt_L.MinDef = 0.0R
        Me.txt_L.MinDefInclude = False
        Me.txt_L.MustInput = False
        Me.txt_L.Name = "txt_L"
        Me.txt_L.Size = New System.Drawing.Size(42, 20)
        Me.txt_L.TabIndex = 101
        Me.txt_L.Text = "txt_L"
        Me.txt_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t23i
        '
        Me.lab_t23i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23i.Location = New System.Drawing.Point(190, 120)
        Me.lab_t23i.Name = "lab_t23i"
        Me.lab_t23i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t23i.TabIndex = 105
        Me.lab_t23i.Text = "23"
        '
        'lab_t23u
        '
        Me.lab_t23u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23u.Location = New System.Drawing.Point(275, 110)
        Me.lab_t23u.Name = "lab_t23u"
        Me.lab_t23u.Size = New System.Drawing.Size(30, 16)
        Me.lab_t23u.TabIndex = 104
        Me.lab_t23u.Text = "23"
        '
        'lab_t23s
        '
        Me.lab_t23s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23s.Location = New System.Drawing.Point(170, 110)
        Me.lab_t23s.Name = "lab_t23s"
        Me.lab_t23s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t23s.TabIndex = 103
        Me.lab_t23s.Text = "23"
        Me.lab_t23s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t23h
        '
        Me.lab_t23h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t23h.Location = New System.Drawing.Point(5, 110)
        Me.lab_t23h.Name = "lab_t23h"
        Me.lab_t23h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t23h.TabIndex = 102
        Me.lab_t23h.Text = "lab_t23h"
        '
        'txt_B
        '
        Me.txt_B.DefaultValue = Nothing
        Me.txt_B.DiplayText = Nothing
        Me.txt_B.ErrorNr = 0
        Me.txt_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_B.Format = Nothing
        Me.txt_B.GrpIndex = 0
        Me.txt_B.InputTyp = 0
        Me.txt_B.Linked = Nothing
        Me.txt_B.Location = New System.Drawing.Point(215, 80)
        Me.txt_B.MaxDef = 0.0R
        Me.txt_B.MaxDefInclude = False
        Me.txt_B.MinDef = 0.0R
        Me.txt_B.MinDefInclude = False
        Me.txt_B.MustInput = False
        Me.txt_B.Name = "txt_B"
        Me.txt_B.Size = New System.Drawing.Size(42, 20)
        Me.txt_B.TabIndex = 92
        Me.txt_B.Text = "txt_B"
        Me.txt_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t22i
        '
        Me.lab_t22i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22i.Location = New System.Drawing.Point(190, 95)
        Me.lab_t22i.Name = "lab_t22i"
        Me.lab_t22i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t22i.TabIndex = 100
        Me.lab_t22i.Text = "22"
        '
        'lab_t22u
        '
        Me.lab_t22u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22u.Location = New System.Drawing.Point(275, 85)
        Me.lab_t22u.Name = "lab_t22u"
        Me.lab_t22u.Size = New System.Drawing.Size(30, 16)
        Me.lab_t22u.TabIndex = 99
        Me.lab_t22u.Text = "22"
        '
        'lab_t22s
        '
        Me.lab_t22s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22s.Location = New System.Drawing.Point(170, 85)
        Me.lab_t22s.Name = "lab_t22s"
        Me.lab_t22s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t22s.TabIndex = 98
        Me.lab_t22s.Text = "22"
        Me.lab_t22s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t22h
        '
        Me.lab_t22h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t22h.Location = New System.Drawing.Point(5, 85)
        Me.lab_t22h.Name = "lab_t22h"
        Me.lab_t22h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t22h.TabIndex = 97
        Me.lab_t22h.Text = "lab_t22h"
        '
        'txt_H
        '
        Me.txt_H.DefaultValue = Nothing
        Me.txt_H.DiplayText = Nothing
        Me.txt_H.ErrorNr = 0
        Me.txt_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_H.Format = Nothing
        Me.txt_H.GrpIndex = 0
        Me.txt_H.InputTyp = 0
        Me.txt_H.Linked = Nothing
        Me.txt_H.Location = New System.Drawing.Point(215, 55)
        Me.txt_H.MaxDef = 0.0R
        Me.txt_H.MaxDefInclude = False
        Me.txt_H.MinDef = 0.0R
        Me.txt_H.MinDefInclude = False
        Me.txt_H.MustInput = False
        Me.txt_H.Name = "txt_H"
        Me.txt_H.Size = New System.Drawing.Size(42, 20)
        Me.txt_H.TabIndex = 91
        Me.txt_H.Text = "txt_H"
        Me.txt_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t21i
        '
        Me.lab_t21i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21i.Location = New System.Drawing.Point(190, 65)
        Me.lab_t21i.Name = "lab_t21i"
        Me.lab_t21i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t21i.TabIndex = 96
        Me.lab_t21i.Text = "21"
        '
        'lab_t21u
        '
        Me.lab_t21u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21u.Location = New System.Drawing.Point(275, 60)
        Me.lab_t21u.Name = "lab_t21u"
        Me.lab_t21u.Size = New System.Drawing.Size(30, 16)
        Me.lab_t21u.TabIndex = 95
        Me.lab_t21u.Text = "21"
        '
        'lab_t21s
        '
        Me.lab_t21s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21s.Location = New System.Drawing.Point(170, 60)
        Me.lab_t21s.Name = "lab_t21s"
        Me.lab_t21s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t21s.TabIndex = 94
        Me.lab_t21s.Text = "21"
        Me.lab_t21s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t21h
        '
        Me.lab_t21h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t21h.Location = New System.Drawing.Point(5, 60)
        Me.lab_t21h.Name = "lab_t21h"
        Me.lab_t21h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t21h.TabIndex = 93
        Me.lab_t21h.Text = "lab_t21h"
        '
        'opt21d
        '
        Me.opt21d.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21d.Location = New System.Drawing.Point(230, 20)
        Me.opt21d.Name = "opt21d"
        Me.opt21d.Size = New System.Drawing.Size(75, 30)
        Me.opt21d.TabIndex = 88
        Me.opt21d.Tag = "3"
        Me.opt21d.Text = "opt21d"
        Me.opt21d.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt21c
        '
        Me.opt21c.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21c.Location = New System.Drawing.Point(155, 20)
        Me.opt21c.Name = "opt21c"
        Me.opt21c.Size = New System.Drawing.Size(75, 30)
        Me.opt21c.TabIndex = 87
        Me.opt21c.Tag = "2"
        Me.opt21c.Text = "opt21c"
        Me.opt21c.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt21b
        '
        Me.opt21b.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21b.Location = New System.Drawing.Point(80, 20)
        Me.opt21b.Name = "opt21b"
        Me.opt21b.Size = New System.Drawing.Size(75, 30)
        Me.opt21b.TabIndex = 86
        Me.opt21b.Tag = "1"
        Me.opt21b.Text = "opt21b"
        Me.opt21b.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt21a
        '
        Me.opt21a.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt21a.Location = New System.Drawing.Point(5, 20)
        Me.opt21a.Name = "opt21a"
        Me.opt21a.Size = New System.Drawing.Size(75, 30)
        Me.opt21a.TabIndex = 85
        Me.opt21a.Tag = "0"
        Me.opt21a.Text = "opt21a"
        Me.opt21a.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp23
        '
        Me.grp23.Controls.Add(Me.picBox_Flach)
        Me.grp23.Controls.Add(Me.picBox_Walm)
        Me.grp23.Controls.Add(Me.picBox_Pult)
        Me.grp23.Controls.Add(Me.picBox_Sattel)
        Me.grp23.Location = New System.Drawing.Point(325, 5)
        Me.grp23.Name = "grp23"
        Me.grp23.Size = New System.Drawing.Size(305, 260)
        Me.grp23.TabIndex = 69
        Me.grp23.TabStop = False
        Me.grp23.Text = "grp23"
        '
        'picBox_Flach
        '
        Me.picBox_Flach.Image = CType(resources.GetObject("picBox_Flach.Image"), System.Drawing.Image)
        Me.picBox_Flach.Location = New System.Drawing.Point(5, 20)
        Me.picBox_Flach.Name = "picBox_Flach"
        Me.picBox_Flach.Size = New System.Drawing.Size(295, 235)
        Me.picBox_Flach.TabIndex = 3
        Me.picBox_Flach.TabStop = False
        '
        'picBox_Walm
        '
        Me.picBox_Walm.Image = CType(resources.GetObject("picBox_Walm.Image"), System.Drawing.Image)
        Me.picBox_Walm.Location = New System.Drawing.Point(5, 20)
        Me.picBox_Walm.Name = "picBox_Walm"
        Me.picBox_Walm.Size = New System.Drawing.Size(295, 235)
        Me.picBox_Walm.TabIndex = 2
        Me.picBox_Walm.TabStop = False
        '
        'picBox_Pult
        '
        Me.picBox_Pult.Image = CType(resources.GetObject("picBox_Pult.Image"), System.Drawing.Image)
        Me.picBox_Pult.Location = New System.Drawing.Point(5, 20)
        Me.picBox_Pult.Name = "picBox_Pult"
        Me.picBox_Pult.Size = New System.Drawing.Size(295, 235)
        Me.picBox_Pult.TabIndex = 1
        Me.picBox_Pult.TabStop = False
        '
        'picBox_Sattel
        '
        Me.picBox_Sattel.Image = CType(resources.GetObject("picBox_Sattel.Image"), System.Drawing.Image)
        Me.picBox_Sattel.Location = New System.Drawing.Point(5, 20)
        Me.picBox_Sattel.Name = "picBox_Sattel"
        Me.picBox_Sattel.Size = New System.Drawing.Size(295, 235)
        Me.picBox_Sattel.TabIndex = 0
        Me.picBox_Sattel.TabStop = False
        '
        'P04
        '
        Me.P04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P04.Location = New System.Drawing.Point(655, 5)
        Me.P04.Name = "P04"
        Me.P04.Size = New System.Drawing.Size(640, 270)
        Me.P04.TabIndex = 50
        '
        'btn_P06
        '
        Me.btn_P06.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P06.BackColor = System.Drawing.SystemColors.Control
        Me.btn_P06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P06.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P06.Location = New System.Drawing.Point(1335, 310)
        Me.btn_P06.Name = "btn_P06"
        Me.btn_P06.Size = New System.Drawing.Size(130, 45)
        Me.btn_P06.TabIndex = 49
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
        Me.btn_P05.Location = New System.Drawing.Point(1335, 265)
        Me.btn_P05.Name = "btn_P05"
        Me.btn_P05.Size = New System.Drawing.Size(130, 45)
        Me.btn_P05.TabIndex = 48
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
        Me.btn_P04.Location = New System.Drawing.Point(1335, 220)
        Me.btn_P04.Name = "btn_P04"
        Me.btn_P04.Size = New System.Drawing.Size(130, 45)
        Me.btn_P04.TabIndex = 47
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
        Me.btn_P02.Location = New System.Drawing.Point(1335, 130)
        Me.btn_P02.Name = "btn_P02"
        Me.btn_P02.Size = New System.Drawing.Size(130, 45)
        Me.btn_P02.TabIndex = 46
        Me.btn_P02.Tag = "2"
        Me.btn_P02.Text = "btn_P02"
        Me.btn_P02.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_P02.UseVisualStyleBackColor = False
        '
        'btn_P03
        '
        Me.btn_P03.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_P03.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_P03.Checked = True
        Me.btn_P03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P03.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P03.Location = New System.Drawing.Point(1335, 175)
        Me.btn_P03.Name = "btn_P03"
        Me.btn_P03.Size = New System.Drawing.Size(130, 45)
        Me.btn_P03.TabIndex = 45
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
        Me.btn_P01.Location = New System.Drawing.Point(1335, 85)
        Me.btn_P01.Name = "btn_P01"
        Me.btn_P01.Size = New System.Drawing.Size(130, 45)
        Me.btn_P01.TabIndex = 44
        Me.btn_P01.Tag = "2"
        Me.btn_P01.Text = "btn_P01"
        Me.btn_P01.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_P01.UseVisualStyleBackColor = False
        '
        'P01
        '
        Me.P01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P01.Controls.Add(Me.grp11)
        Me.P01.Controls.Add(Me.grp13)
        Me.P01.Controls.Add(Me.grp12)
        Me.P01.Location = New System.Drawing.Point(5, 5)
        Me.P01.Name = "P01"
        Me.P01.Size = New System.Drawing.Size(640, 270)
        Me.P01.TabIndex = 43
        '
        'grp11
        '
        Me.grp11.Controls.Add(Me.txt_optSys)
        Me.grp11.Controls.Add(Me.opt20c)
        Me.grp11.Controls.Add(Me.opt20b)
        Me.grp11.Controls.Add(Me.opt20a)
        Me.grp11.Controls.Add(Me.txt_LSys)
        Me.grp11.Controls.Add(Me.txt_StSys)
        Me.grp11.Controls.Add(Me.lab_106)
        Me.grp11.Controls.Add(Me.lab_105)
        Me.grp11.Controls.Add(Me.lab_104)
        Me.grp11.Controls.Add(Me.lab_103)
        Me.grp11.Controls.Add(Me.lab_102)
        Me.grp11.Controls.Add(Me.lab_101)
        Me.grp11.Controls.Add(Me.btn_StSys)
        Me.grp11.Location = New System.Drawing.Point(5, 5)
        Me.grp11.Name = "grp11"
        Me.grp11.Size = New System.Drawing.Size(625, 105)
        Me.grp11.TabIndex = 71
        Me.grp11.TabStop = False
        Me.grp11.Text = "grp11"
        '
        'txt_optSys
        '
        Me.txt_optSys.DefaultValue = Nothing
        Me.txt_optSys.DiplayText = Nothing
        Me.txt_optSys.ErrorNr = 0
        Me.txt_optSys.Format = Nothing
        Me.txt_optSys.GrpIndex = 0
        Me.txt_optSys.InputTyp = 0
        Me.txt_optSys.Linked = Nothing
        Me.txt_optSys.Location = New System.Drawing.Point(110, 15)
        Me.txt_optSys.MaxDef = 0.0R
        Me.txt_optSys.MaxDefInclude = False
        Me.txt_optSys.MinDef = 0.0R
        Me.txt_optSys.MinDefInclude = False
        Me.txt_optSys.MustInput = False
        Me.txt_optSys.Name = "txt_optSys"
        Me.txt_optSys.Size = New System.Drawing.Size(40, 20)
        Me.txt_optSys.TabIndex = 89
        Me.txt_optSys.Tag = "RadioButton"
        Me.txt_optSys.Text = "txt_optSys"
        Me.txt_optSys.Visible = False
        '
        'opt20c
        '
        Me.opt20c.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt20c.Location = New System.Drawing.Point(5, 70)
        Me.opt20c.Name = "opt20c"
        Me.opt20c.Size = New System.Drawing.Size(150, 25)
        Me.opt20c.TabIndex = 88
        Me.opt20c.Tag = "0"
        Me.opt20c.Text = "opt20c"
        Me.opt20c.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt20b
        '
        Me.opt20b.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt20b.Location = New System.Drawing.Point(5, 45)
        Me.opt20b.Name = "opt20b"
        Me.opt20b.Size = New System.Drawing.Size(150, 25)
        Me.opt20b.TabIndex = 87
        Me.opt20b.Tag = "0"
        Me.opt20b.Text = "opt20b"
        Me.opt20b.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opt20a
        '
        Me.opt20a.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt20a.Location = New System.Drawing.Point(5, 20)
        Me.opt20a.Name = "opt20a"
        Me.opt20a.Size = New System.Drawing.Size(150, 25)
        Me.opt20a.TabIndex = 86
        Me.opt20a.Tag = "0"
        Me.opt20a.Text = "opt20a"
        Me.opt20a.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_LSys
        '
        Me.txt_LSys.DefaultValue = Nothing
        Me.txt_LSys.DiplayText = Nothing
        Me.txt_LSys.ErrorNr = 0
        Me.txt_LSys.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_LSys.Format = Nothing
        Me.txt_LSys.GrpIndex = 0
        Me.txt_LSys.InputTyp = 0
        Me.txt_LSys.Linked = Nothing
        Me.txt_LSys.Location = New System.Drawing.Point(540, 65)
        Me.txt_LSys.MaxDef = 0.0R
        Me.txt_LSys.MaxDefInclude = False
        Me.txt_LSys.MinDef = 0.0R
        Me.txt_LSys.MinDefInclude = False
        Me.txt_LSys.MustInput = False
        Me.txt_LSys.Name = "txt_LSys"
        Me.txt_LSys.Size = New System.Drawing.Size(75, 21)
        Me.txt_LSys.TabIndex = 85
        Me.txt_LSys.Tag = ""
        Me.txt_LSys.Text = "txt_LSys"
        Me.txt_LSys.Visible = False
        '
        'txt_StSys
        '
        Me.txt_StSys.DefaultValue = Nothing
        Me.txt_StSys.DiplayText = Nothing
        Me.txt_StSys.ErrorNr = 0
        Me.txt_StSys.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_StSys.Format = Nothing
        Me.txt_StSys.GrpIndex = 0
        Me.txt_StSys.InputTyp = 0
        Me.txt_StSys.Linked = Nothing
        Me.txt_StSys.Location = New System.Drawing.Point(255, 15)
        Me.txt_StSys.MaxDef = 0.0R
        Me.txt_StSys.MaxDefInclude = False
        Me.txt_StSys.MinDef = 0.0R
        Me.txt_StSys.MinDefInclude = False
        Me.txt_StSys.MustInput = False
        Me.txt_StSys.Name = "txt_StSys"
        Me.txt_StSys.Size = New System.Drawing.Size(45, 21)
        Me.txt_StSys.TabIndex = 84
        Me.txt_StSys.Tag = ""
        Me.txt_StSys.Text = "txt_StSys"
        Me.txt_StSys.Visible = False
        '
        'lab_106
        '
        Me.lab_106.BackColor = System.Drawing.Color.Silver
        Me.lab_106.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_106.Location = New System.Drawing.Point(570, 20)
        Me.lab_106.Name = "lab_106"
        Me.lab_106.Size = New System.Drawing.Size(50, 45)
        Me.lab_106.TabIndex = 83
        Me.lab_106.Text = "Über-stand oben"
        Me.lab_106.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_105
        '
        Me.lab_105.BackColor = System.Drawing.Color.Silver
        Me.lab_105.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_105.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_105.Location = New System.Drawing.Point(520, 20)
        Me.lab_105.Name = "lab_105"
        Me.lab_105.Size = New System.Drawing.Size(50, 45)
        Me.lab_105.TabIndex = 81
        Me.lab_105.Text = "Feld 4"
        Me.lab_105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_104
        '
        Me.lab_104.BackColor = System.Drawing.Color.Silver
        Me.lab_104.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_104.Location = New System.Drawing.Point(470, 20)
        Me.lab_104.Name = "lab_104"
        Me.lab_104.Size = New System.Drawing.Size(50, 45)
        Me.lab_104.TabIndex = 79
        Me.lab_104.Text = "Feld 3"
        Me.lab_104.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_103
        '
        Me.lab_103.BackColor = System.Drawing.Color.Silver
        Me.lab_103.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_103.Location = New System.Drawing.Point(420, 20)
        Me.lab_103.Name = "lab_103"
        Me.lab_103.Size = New System.Drawing.Size(50, 45)
        Me.lab_103.TabIndex = 77
        Me.lab_103.Text = "Feld 2"
        Me.lab_103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_102
        '
        Me.lab_102.BackColor = System.Drawing.Color.Silver
        Me.lab_102.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_102.Location = New System.Drawing.Point(370, 20)
        Me.lab_102.Name = "lab_102"
        Me.lab_102.Size = New System.Drawing.Size(50, 45)
        Me.lab_102.TabIndex = 75
        Me.lab_102.Text = "Feld 1"
        Me.lab_102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_101
        '
        Me.lab_101.BackColor = System.Drawing.Color.Silver
        Me.lab_101.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_101.Location = New System.Drawing.Point(320, 20)
        Me.lab_101.Name = "lab_101"
        Me.lab_101.Size = New System.Drawing.Size(50, 45)
        Me.lab_101.TabIndex = 74
        Me.lab_101.Text = "Über-stand unten"
        Me.lab_101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_StSys
        '
        Me.btn_StSys.ImageList = Me.imgListSys
        Me.btn_StSys.Location = New System.Drawing.Point(155, 20)
        Me.btn_StSys.Name = "btn_StSys"
        Me.btn_StSys.Size = New System.Drawing.Size(150, 75)
        Me.btn_StSys.TabIndex = 71
        Me.btn_StSys.Text = "Statisches System"
        Me.btn_StSys.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'imgListSys
        '
        Me.imgListSys.ImageStream = CType(resources.GetObject("imgListSys.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListSys.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListSys.Images.SetKeyName(0, "")
        Me.imgListSys.Images.SetKeyName(1, "")
        Me.imgListSys.Images.SetKeyName(2, "")
        Me.imgListSys.Images.SetKeyName(3, "")
        Me.imgListSys.Images.SetKeyName(4, "")
        Me.imgListSys.Images.SetKeyName(5, "")
        Me.imgListSys.Images.SetKeyName(6, "")
        Me.imgListSys.Images.SetKeyName(7, "")
        Me.imgListSys.Images.SetKeyName(8, "")
        Me.imgListSys.Images.SetKeyName(9, "")
        Me.imgListSys.Images.SetKeyName(10, "")
        Me.imgListSys.Images.SetKeyName(11, "")
        Me.imgListSys.Images.SetKeyName(12, "")
        Me.imgListSys.Images.SetKeyName(13, "")
        Me.imgListSys.Images.SetKeyName(14, "")
        Me.imgListSys.Images.SetKeyName(15, "")
        '
        'grp13
        '
        Me.grp13.Controls.Add(Me.txt_DN)
        Me.grp13.Controls.Add(Me.lab_t14i)
        Me.grp13.Controls.Add(Me.lab_t14u)
        Me.grp13.Controls.Add(Me.lab_t14s)
        Me.grp13.Controls.Add(Me.lab_t14h)
        Me.grp13.Controls.Add(Me.txt_tvSp)
        Me.grp13.Controls.Add(Me.lab_t13i)
        Me.grp13.Controls.Add(Me.lab_t13u)
        Me.grp13.Controls.Add(Me.lab_t13s)
        Me.grp13.Controls.Add(Me.lab_t13h)
        Me.grp13.Controls.Add(Me.txt_bSp)
        Me.grp13.Controls.Add(Me.lab_t12i)
        Me.grp13.Controls.Add(Me.lab_t12u)
        Me.grp13.Controls.Add(Me.lab_t12s)
        Me.grp13.Controls.Add(Me.lab_t12h)
        Me.grp13.Controls.Add(Me.txt_eSp)
        Me.grp13.Controls.Add(Me.lab_t11i)
        Me.grp13.Controls.Add(Me.lab_t11u)
        Me.grp13.Controls.Add(Me.lab_t11s)
        Me.grp13.Controls.Add(Me.lab_t11h)
        Me.grp13.Location = New System.Drawing.Point(325, 115)
        Me.grp13.Name = "grp13"
        Me.grp13.Size = New System.Drawing.Size(310, 150)
        Me.grp13.TabIndex = 69
        Me.grp13.TabStop = False
        Me.grp13.Text = "grp13"
        '
        'txt_DN
        '
        Me.txt_DN.DefaultValue = Nothing
        Me.txt_DN.DiplayText = Nothing
        Me.txt_DN.ErrorNr = 0
        Me.txt_DN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DN.Format = Nothing
        Me.txt_DN.GrpIndex = 0
        Me.txt_DN.InputTyp = 0
        Me.txt_DN.Linked = Nothing
        Me.txt_DN.Location = New System.Drawing.Point(215, 20)
        Me.txt_DN.MaxDef = 0.0R
        Me.txt_DN.MaxDefInclude = False
        Me.txt_DN.MinDef = 0.0R
        Me.txt_DN.MinDefInclude = False
        Me.txt_DN.MustInput = False
        Me.txt_DN.Name = "txt_DN"
        Me.txt_DN.Size = New System.Drawing.Size(42, 20)
        Me.txt_DN.TabIndex = 58
        Me.txt_DN.Text = "txt_DN"
        Me.txt_DN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t14i
        '
        Me.lab_t14i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t14i.Location = New System.Drawing.Point(190, 110)
        Me.lab_t14i.Name = "lab_t14i"
        Me.lab_t14i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t14i.TabIndex = 57
        Me.lab_t14i.Text = "14"
        '
        'lab_t14u
        '
        Me.lab_t14u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t14u.Location = New System.Drawing.Point(275, 100)
        Me.lab_t14u.Name = "lab_t14u"
        Me.lab_t14u.Size = New System.Drawing.Size(25, 16)
        Me.lab_t14u.TabIndex = 56
        Me.lab_t14u.Text = "14"
        '
        'lab_t14s
        '
        Me.lab_t14s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t14s.Location = New System.Drawing.Point(170, 100)
        Me.lab_t14s.Name = "lab_t14s"
        Me.lab_t14s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t14s.TabIndex = 55
        Me.lab_t14s.Text = "14"
        Me.lab_t14s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t14h
        '
        Me.lab_t14h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t14h.Location = New System.Drawing.Point(5, 100)
        Me.lab_t14h.Name = "lab_t14h"
        Me.lab_t14h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t14h.TabIndex = 54
        Me.lab_t14h.Text = "lab_t14h"
        '
        'txt_tvSp
        '
        Me.txt_tvSp.DefaultValue = Nothing
        Me.txt_tvSp.DiplayText = Nothing
        Me.txt_tvSp.ErrorNr = 0
        Me.txt_tvSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tvSp.Format = Nothing
        Me.txt_tvSp.GrpIndex = 0
        Me.txt_tvSp.InputTyp = 0
        Me.txt_tvSp.Linked = Nothing
        Me.txt_tvSp.Location = New System.Drawing.Point(215, 95)
        Me.txt_tvSp.MaxDef = 0.0R
        Me.txt_tvSp.MaxDefInclude = False
        Me.txt_tvSp.MinDef = 0.0R
        Me.txt_tvSp.MinDefInclude = False
        Me.txt_tvSp.MustInput = False
        Me.txt_tvSp.Name = "txt_tvSp"
        Me.txt_tvSp.Size = New System.Drawing.Size(42, 20)
        Me.txt_tvSp.TabIndex = 49
        Me.txt_tvSp.Text = "txt_tvSp"
        Me.txt_tvSp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t13i
        '
        Me.lab_t13i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t13i.Location = New System.Drawing.Point(190, 85)
        Me.lab_t13i.Name = "lab_t13i"
        Me.lab_t13i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t13i.TabIndex = 53
        Me.lab_t13i.Text = "13"
        '
        'lab_t13u
        '
        Me.lab_t13u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t13u.Location = New System.Drawing.Point(275, 75)
        Me.lab_t13u.Name = "lab_t13u"
        Me.lab_t13u.Size = New System.Drawing.Size(25, 16)
        Me.lab_t13u.TabIndex = 52
        Me.lab_t13u.Text = "13"
        '
        'lab_t13s
        '
        Me.lab_t13s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t13s.Location = New System.Drawing.Point(170, 75)
        Me.lab_t13s.Name = "lab_t13s"
        Me.lab_t13s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t13s.TabIndex = 51
        Me.lab_t13s.Text = "13"
        Me.lab_t13s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t13h
        '
        Me.lab_t13h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t13h.Location = New System.Drawing.Point(5, 75)
        Me.lab_t13h.Name = "lab_t13h"
        Me.lab_t13h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t13h.TabIndex = 50
        Me.lab_t13h.Text = "lab_t13h"
        '
        'txt_bSp
        '
        Me.txt_bSp.DefaultValue = Nothing
        Me.txt_bSp.DiplayText = Nothing
        Me.txt_bSp.ErrorNr = 0
        Me.txt_bSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bSp.Format = Nothing
        Me.txt_bSp.GrpIndex = 0
        Me.txt_bSp.InputTyp = 0
        Me.txt_bSp.Linked = Nothing
        Me.txt_bSp.Location = New System.Drawing.Point(215, 70)
        Me.txt_bSp.MaxDef = 0.0R
        Me.txt_bSp.MaxDefInclude = False
        Me.txt_bSp.MinDef = 0.0R
        Me.txt_bSp.MinDefInclude = False
        Me.txt_bSp.MustInput = False
        Me.txt_bSp.Name = "txt_bSp"
        Me.txt_bSp.Size = New System.Drawing.Size(42, 20)
        Me.txt_bSp.TabIndex = 40
        Me.txt_bSp.Text = "txt_bSp"
        Me.txt_bSp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t12i
        '
        Me.lab_t12i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12i.Location = New System.Drawing.Point(190, 60)
        Me.lab_t12i.Name = "lab_t12i"
        Me.lab_t12i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t12i.TabIndex = 48
        Me.lab_t12i.Text = "12"
        '
        'lab_t12u
        '
        Me.lab_t12u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12u.Location = New System.Drawing.Point(275, 50)
        Me.lab_t12u.Name = "lab_t12u"
        Me.lab_t12u.Size = New System.Drawing.Size(25, 16)
        Me.lab_t12u.TabIndex = 47
        Me.lab_t12u.Text = "12"
        '
        'lab_t12s
        '
        Me.lab_t12s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12s.Location = New System.Drawing.Point(170, 50)
        Me.lab_t12s.Name = "lab_t12s"
        Me.lab_t12s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t12s.TabIndex = 46
        Me.lab_t12s.Text = "12"
        Me.lab_t12s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t12h
        '
        Me.lab_t12h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t12h.Location = New System.Drawing.Point(5, 50)
        Me.lab_t12h.Name = "lab_t12h"
        Me.lab_t12h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t12h.TabIndex = 45
        Me.lab_t12h.Text = "lab_t12h"
        '
        'txt_eSp
        '
        Me.txt_eSp.DefaultValue = Nothing
        Me.txt_eSp.DiplayText = Nothing
        Me.txt_eSp.ErrorNr = 0
        Me.txt_eSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_eSp.Format = Nothing
        Me.txt_eSp.GrpIndex = 0
        Me.txt_eSp.InputTyp = 0
        Me.txt_eSp.Linked = Nothing
        Me.txt_eSp.Location = New System.Drawing.Point(215, 45)
        Me.txt_eSp.MaxDef = 0.0R
        Me.txt_eSp.MaxDefInclude = False
        Me.txt_eSp.MinDef = 0.0R
        Me.txt_eSp.MinDefInclude = False
        Me.txt_eSp.MustInput = False
        Me.txt_eSp.Name = "txt_eSp"
        Me.txt_eSp.Size = New System.Drawing.Size(42, 20)
        Me.txt_eSp.TabIndex = 39
        Me.txt_eSp.Text = "txt_eSp"
        Me.txt_eSp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_t11i
        '
        Me.lab_t11i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11i.Location = New System.Drawing.Point(190, 30)
        Me.lab_t11i.Name = "lab_t11i"
        Me.lab_t11i.Size = New System.Drawing.Size(20, 16)
        Me.lab_t11i.TabIndex = 44
        Me.lab_t11i.Text = "11"
        '
        'lab_t11u
        '
        Me.lab_t11u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11u.Location = New System.Drawing.Point(275, 25)
        Me.lab_t11u.Name = "lab_t11u"
        Me.lab_t11u.Size = New System.Drawing.Size(25, 16)
        Me.lab_t11u.TabIndex = 43
        Me.lab_t11u.Text = "11"
        '
        'lab_t11s
        '
        Me.lab_t11s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11s.Location = New System.Drawing.Point(170, 25)
        Me.lab_t11s.Name = "lab_t11s"
        Me.lab_t11s.Size = New System.Drawing.Size(20, 16)
        Me.lab_t11s.TabIndex = 42
        Me.lab_t11s.Text = "11"
        Me.lab_t11s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab_t11h
        '
        Me.lab_t11h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_t11h.Location = New System.Drawing.Point(5, 25)
        Me.lab_t11h.Name = "lab_t11h"
        Me.lab_t11h.Size = New System.Drawing.Size(175, 16)
        Me.lab_t11h.TabIndex = 41
        Me.lab_t11h.Text = "lab_t11h"
        '
        'grp12
        '
        Me.grp12.Controls.Add(Me.txt_FKLBauteil1)
        Me.grp12.Controls.Add(Me.txt_MatBauteil1)
        Me.grp12.Controls.Add(Me.lab_FKLBauteil1)
        Me.grp12.Controls.Add(Me.dd_FKLBauteil1)
        Me.grp12.Controls.Add(Me.lab_MatBauteil1)
        Me.grp12.Controls.Add(Me.dd_MatBauteil1)
        Me.grp12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp12.Location = New System.Drawing.Point(5, 115)
        Me.grp12.Name = "grp12"
        Me.grp12.Size = New System.Drawing.Size(310, 150)
        Me.grp12.TabIndex = 25
        Me.grp12.TabStop = False
        Me.grp12.Text = "grp12"
        '
        'txt_FKLBauteil1
        '
        Me.txt_FKLBauteil1.DefaultValue = Nothing
        Me.txt_FKLBauteil1.DiplayText = Nothing
        Me.txt_FKLBauteil1.ErrorNr = 0
        Me.txt_FKLBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FKLBauteil1.Format = Nothing
        Me.txt_FKLBauteil1.GrpIndex = 0
        Me.txt_FKLBauteil1.InputTyp = 0
        Me.txt_FKLBauteil1.Linked = Nothing
        Me.txt_FKLBauteil1.Location = New System.Drawing.Point(190, 80)
        Me.txt_FKLBauteil1.MaxDef = 0.0R
        Me.txt_FKLBauteil1.MaxDefInclude = False
        Me.txt_FKLBauteil1.MinDef = 0.0R
        Me.txt_FKLBauteil1.MinDefInclude = False
        Me.txt_FKLBauteil1.MustInput = False
        Me.txt_FKLBauteil1.Name = "txt_FKLBauteil1"
        Me.txt_FKLBauteil1.Size = New System.Drawing.Size(115, 21)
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
        Me.txt_MatBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_MatBauteil1.Format = Nothing
        Me.txt_MatBauteil1.GrpIndex = 0
        Me.txt_MatBauteil1.InputTyp = 0
        Me.txt_MatBauteil1.Linked = Nothing
        Me.txt_MatBauteil1.Location = New System.Drawing.Point(190, 24)
        Me.txt_MatBauteil1.MaxDef = 0.0R
        Me.txt_MatBauteil1.MaxDefInclude = False
        Me.txt_MatBauteil1.MinDef = 0.0R
        Me.txt_MatBauteil1.MinDefInclude = False
        Me.txt_MatBauteil1.MustInput = False
        Me.txt_MatBauteil1.Name = "txt_MatBauteil1"
        Me.txt_MatBauteil1.Size = New System.Drawing.Size(115, 21)
        Me.txt_MatBauteil1.TabIndex = 26
        Me.txt_MatBauteil1.Tag = "dd_MatBauteil1"
        Me.txt_MatBauteil1.Text = "txt_MatBauteil1"
        Me.txt_MatBauteil1.Visible = False
        '
        'lab_FKLBauteil1
        '
        Me.lab_FKLBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_FKLBauteil1.Location = New System.Drawing.Point(5, 80)
        Me.lab_FKLBauteil1.Name = "lab_FKLBauteil1"
        Me.lab_FKLBauteil1.Size = New System.Drawing.Size(272, 16)
        Me.lab_FKLBauteil1.TabIndex = 3
        Me.lab_FKLBauteil1.Text = "Festigkeitsklasse :"
        '
        'dd_FKLBauteil1
        '
        Me.dd_FKLBauteil1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_FKLBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_FKLBauteil1.ItemHeight = 13
        Me.dd_FKLBauteil1.Location = New System.Drawing.Point(5, 104)
        Me.dd_FKLBauteil1.Name = "dd_FKLBauteil1"
        Me.dd_FKLBauteil1.Size = New System.Drawing.Size(300, 21)
        Me.dd_FKLBauteil1.TabIndex = 1
        '
        'lab_MatBauteil1
        '
        Me.lab_MatBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_MatBauteil1.Location = New System.Drawing.Point(5, 25)
        Me.lab_MatBauteil1.Name = "lab_MatBauteil1"
        Me.lab_MatBauteil1.Size = New System.Drawing.Size(272, 16)
        Me.lab_MatBauteil1.TabIndex = 1
        Me.lab_MatBauteil1.Text = "Material :"
        '
        'dd_MatBauteil1
        '
        Me.dd_MatBauteil1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_MatBauteil1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dd_MatBauteil1.ItemHeight = 13
        Me.dd_MatBauteil1.Location = New System.Drawing.Point(5, 45)
        Me.dd_MatBauteil1.Name = "dd_MatBauteil1"
        Me.dd_MatBauteil1.Size = New System.Drawing.Size(300, 21)
        Me.dd_MatBauteil1.TabIndex = 0
        '
        'PicSystemImage
        '
        Me.PicSystemImage.BackColor = System.Drawing.SystemColors.Control
        Me.PicSystemImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSystemImage.Location = New System.Drawing.Point(1600, 5)
        Me.PicSystemImage.Name = "PicSystemImage"
        Me.PicSystemImage.Size = New System.Drawing.Size(655, 304)
        Me.PicSystemImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSystemImage.TabIndex = 56
        Me.PicSystemImage.TabStop = False
        '
        'WebClient1
        '
        Me.WebClient1.BaseAddress = ""
        Me.WebClient1.CachePolicy = Nothing
        Me.WebClient1.Credentials = Nothing
        Me.WebClient1.Encoding = CType(resources.GetObject("WebClient1.Encoding"), System.Text.Encoding)
        Me.WebClient1.Headers = CType(resources.GetObject("WebClient1.Headers"), System.Net.WebHeaderCollection)
        Me.WebClient1.QueryString = CType(resources.GetObject("WebClient1.QueryString"), System.Collections.Specialized.NameValueCollection)
        Me.WebClient1.UseDefaultCredentials = False
        '
        'frm_Modul_St01
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(2487, 972)
        Me.ControlBox = False
        Me.Controls.Add(Me.PicSystemImage)
        Me.Controls.Add(Me.MainPanelSt01)
        Me.Name = "frm_Modul_St01"
        Me.MainPanelSt01.ResumeLayout(False)
        Me.P03.ResumeLayout(False)
        Me.grp33.ResumeLayout(False)
        CType(Me.picBox_SamSprung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox_SamShed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox_SamSattel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp32.ResumeLayout(False)
        Me.grp32.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grp31.ResumeLayout(False)
        Me.grp31.PerformLayout()
        Me.P02.ResumeLayout(False)
        Me.grp22.ResumeLayout(False)
        Me.grp22.PerformLayout()
        Me.grp21.ResumeLayout(False)
        Me.grp21.PerformLayout()
        Me.grp23.ResumeLayout(False)
        CType(Me.picBox_Flach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox_Walm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox_Pult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox_Sattel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P01.ResumeLayout(False)
        Me.grp11.ResumeLayout(False)
        Me.grp11.PerformLayout()
        Me.grp13.ResumeLayout(False)
        Me.grp13.PerformLayout()
        Me.grp12.ResumeLayout(False)
        Me.grp12.PerformLayout()
        CType(Me.PicSystemImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

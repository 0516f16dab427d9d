<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_kmodManagement
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp_kmod = New System.Windows.Forms.GroupBox()
        Me.lab_mat_kmod = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lab_kled = New System.Windows.Forms.Label()
        Me.lab_nkl3 = New System.Windows.Forms.Label()
        Me.lab_nkl2 = New System.Windows.Forms.Label()
        Me.lab_nkl = New System.Windows.Forms.Label()
        Me.lab_nkl1 = New System.Windows.Forms.Label()
        Me.lab_kled5 = New System.Windows.Forms.Label()
        Me.lab_kled4 = New System.Windows.Forms.Label()
        Me.lab_kled3 = New System.Windows.Forms.Label()
        Me.lab_kled2 = New System.Windows.Forms.Label()
        Me.lab_kled1 = New System.Windows.Forms.Label()
        Me.txt_35 = New MyControls.MyTextBox()
        Me.txt_25 = New MyControls.MyTextBox()
        Me.txt_15 = New MyControls.MyTextBox()
        Me.txt_34 = New MyControls.MyTextBox()
        Me.txt_24 = New MyControls.MyTextBox()
        Me.txt_14 = New MyControls.MyTextBox()
        Me.txt_33 = New MyControls.MyTextBox()
        Me.txt_23 = New MyControls.MyTextBox()
        Me.txt_13 = New MyControls.MyTextBox()
        Me.txt_32 = New MyControls.MyTextBox()
        Me.txt_22 = New MyControls.MyTextBox()
        Me.txt_12 = New MyControls.MyTextBox()
        Me.txt_31 = New MyControls.MyTextBox()
        Me.txt_21 = New MyControls.MyTextBox()
        Me.txt_11 = New MyControls.MyTextBox()
        Me.dd_kmod = New System.Windows.Forms.ComboBox()
        Me.grp_GAMMA = New System.Windows.Forms.GroupBox()
        Me.txt_GAMMA_EC3 = New MyControls.MyTextBox()
        Me.lab_gamma_steelconstruction = New System.Windows.Forms.Label()
        Me.txt_GAMMA_Tension = New MyControls.MyTextBox()
        Me.lab_gamma_steeltension = New System.Windows.Forms.Label()
        Me.txt_GAMMA_Bending = New MyControls.MyTextBox()
        Me.lab_gamma_steelbending = New System.Windows.Forms.Label()
        Me.txt_GAMMA_Timber = New MyControls.MyTextBox()
        Me.lab_gamma_timber = New System.Windows.Forms.Label()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_SaveAndQuit = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.grp_Origin = New System.Windows.Forms.GroupBox()
        Me.opt_ManuelValues = New System.Windows.Forms.RadioButton()
        Me.opt_OriginTimberCode = New System.Windows.Forms.RadioButton()
        Me.grp_kmod.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grp_GAMMA.SuspendLayout()
        Me.grp_Origin.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_kmod
        '
        Me.grp_kmod.Controls.Add(Me.lab_mat_kmod)
        Me.grp_kmod.Controls.Add(Me.Panel1)
        Me.grp_kmod.Controls.Add(Me.dd_kmod)
        Me.grp_kmod.Location = New System.Drawing.Point(12, 165)
        Me.grp_kmod.Name = "grp_kmod"
        Me.grp_kmod.Size = New System.Drawing.Size(577, 248)
        Me.grp_kmod.TabIndex = 29
        Me.grp_kmod.TabStop = False
        Me.grp_kmod.Text = "grp_kmod"
        '
        'lab_mat_kmod
        '
        Me.lab_mat_kmod.Location = New System.Drawing.Point(6, 26)
        Me.lab_mat_kmod.Name = "lab_mat_kmod"
        Me.lab_mat_kmod.Size = New System.Drawing.Size(557, 20)
        Me.lab_mat_kmod.TabIndex = 31
        Me.lab_mat_kmod.Text = "Label1"
        Me.lab_mat_kmod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.lab_kled)
        Me.Panel1.Controls.Add(Me.lab_nkl3)
        Me.Panel1.Controls.Add(Me.lab_nkl2)
        Me.Panel1.Controls.Add(Me.lab_nkl)
        Me.Panel1.Controls.Add(Me.lab_nkl1)
        Me.Panel1.Controls.Add(Me.lab_kled5)
        Me.Panel1.Controls.Add(Me.lab_kled4)
        Me.Panel1.Controls.Add(Me.lab_kled3)
        Me.Panel1.Controls.Add(Me.lab_kled2)
        Me.Panel1.Controls.Add(Me.lab_kled1)
        Me.Panel1.Controls.Add(Me.txt_35)
        Me.Panel1.Controls.Add(Me.txt_25)
        Me.Panel1.Controls.Add(Me.txt_15)
        Me.Panel1.Controls.Add(Me.txt_34)
        Me.Panel1.Controls.Add(Me.txt_24)
        Me.Panel1.Controls.Add(Me.txt_14)
        Me.Panel1.Controls.Add(Me.txt_33)
        Me.Panel1.Controls.Add(Me.txt_23)
        Me.Panel1.Controls.Add(Me.txt_13)
        Me.Panel1.Controls.Add(Me.txt_32)
        Me.Panel1.Controls.Add(Me.txt_22)
        Me.Panel1.Controls.Add(Me.txt_12)
        Me.Panel1.Controls.Add(Me.txt_31)
        Me.Panel1.Controls.Add(Me.txt_21)
        Me.Panel1.Controls.Add(Me.txt_11)
        Me.Panel1.Location = New System.Drawing.Point(6, 95)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(565, 142)
        Me.Panel1.TabIndex = 30
        '
        'lab_kled
        '
        Me.lab_kled.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_kled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_kled.Location = New System.Drawing.Point(1, 1)
        Me.lab_kled.Name = "lab_kled"
        Me.lab_kled.Size = New System.Drawing.Size(263, 40)
        Me.lab_kled.TabIndex = 52
        Me.lab_kled.Text = "lab_kled"
        Me.lab_kled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_nkl3
        '
        Me.lab_nkl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_nkl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_nkl3.Location = New System.Drawing.Point(464, 21)
        Me.lab_nkl3.Name = "lab_nkl3"
        Me.lab_nkl3.Size = New System.Drawing.Size(100, 20)
        Me.lab_nkl3.TabIndex = 51
        Me.lab_nkl3.Text = "3"
        Me.lab_nkl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_nkl2
        '
        Me.lab_nkl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_nkl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_nkl2.Location = New System.Drawing.Point(364, 21)
        Me.lab_nkl2.Name = "lab_nkl2"
        Me.lab_nkl2.Size = New System.Drawing.Size(100, 20)
        Me.lab_nkl2.TabIndex = 50
        Me.lab_nkl2.Text = "2"
        Me.lab_nkl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_nkl
        '
        Me.lab_nkl.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_nkl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_nkl.Location = New System.Drawing.Point(264, 1)
        Me.lab_nkl.Name = "lab_nkl"
        Me.lab_nkl.Size = New System.Drawing.Size(300, 20)
        Me.lab_nkl.TabIndex = 49
        Me.lab_nkl.Text = "lab_nkl"
        Me.lab_nkl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_nkl1
        '
        Me.lab_nkl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_nkl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_nkl1.Location = New System.Drawing.Point(264, 21)
        Me.lab_nkl1.Name = "lab_nkl1"
        Me.lab_nkl1.Size = New System.Drawing.Size(100, 20)
        Me.lab_nkl1.TabIndex = 48
        Me.lab_nkl1.Text = "1"
        Me.lab_nkl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_kled5
        '
        Me.lab_kled5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_kled5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_kled5.Location = New System.Drawing.Point(1, 121)
        Me.lab_kled5.Name = "lab_kled5"
        Me.lab_kled5.Size = New System.Drawing.Size(263, 20)
        Me.lab_kled5.TabIndex = 47
        Me.lab_kled5.Text = "lab_kled5"
        Me.lab_kled5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_kled4
        '
        Me.lab_kled4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_kled4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_kled4.Location = New System.Drawing.Point(1, 101)
        Me.lab_kled4.Name = "lab_kled4"
        Me.lab_kled4.Size = New System.Drawing.Size(263, 20)
        Me.lab_kled4.TabIndex = 46
        Me.lab_kled4.Text = "lab_kled4"
        Me.lab_kled4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_kled3
        '
        Me.lab_kled3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_kled3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_kled3.Location = New System.Drawing.Point(1, 81)
        Me.lab_kled3.Name = "lab_kled3"
        Me.lab_kled3.Size = New System.Drawing.Size(263, 20)
        Me.lab_kled3.TabIndex = 45
        Me.lab_kled3.Text = "lab_kled3"
        Me.lab_kled3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_kled2
        '
        Me.lab_kled2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_kled2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_kled2.Location = New System.Drawing.Point(1, 61)
        Me.lab_kled2.Name = "lab_kled2"
        Me.lab_kled2.Size = New System.Drawing.Size(263, 20)
        Me.lab_kled2.TabIndex = 44
        Me.lab_kled2.Text = "lab_kled2"
        Me.lab_kled2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_kled1
        '
        Me.lab_kled1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lab_kled1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_kled1.Location = New System.Drawing.Point(1, 41)
        Me.lab_kled1.Name = "lab_kled1"
        Me.lab_kled1.Size = New System.Drawing.Size(263, 20)
        Me.lab_kled1.TabIndex = 43
        Me.lab_kled1.Text = "lab_kled1"
        Me.lab_kled1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_35
        '
        Me.txt_35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_35.DefaultValue = Nothing
        Me.txt_35.DiplayText = Nothing
        Me.txt_35.ErrorNr = 0
        Me.txt_35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_35.Format = "0.00"
        Me.txt_35.GrpIndex = 0
        Me.txt_35.InputTyp = 0
        Me.txt_35.Linked = Nothing
        Me.txt_35.Location = New System.Drawing.Point(464, 121)
        Me.txt_35.MaxDef = 10.0R
        Me.txt_35.MaxDefInclude = False
        Me.txt_35.MinDef = 0R
        Me.txt_35.MinDefInclude = True
        Me.txt_35.MustInput = True
        Me.txt_35.Name = "txt_35"
        Me.txt_35.Size = New System.Drawing.Size(100, 20)
        Me.txt_35.TabIndex = 42
        Me.txt_35.Text = "txt_35"
        Me.txt_35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_25
        '
        Me.txt_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_25.DefaultValue = Nothing
        Me.txt_25.DiplayText = Nothing
        Me.txt_25.ErrorNr = 0
        Me.txt_25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_25.Format = "0.00"
        Me.txt_25.GrpIndex = 0
        Me.txt_25.InputTyp = 0
        Me.txt_25.Linked = Nothing
        Me.txt_25.Location = New System.Drawing.Point(364, 121)
        Me.txt_25.MaxDef = 10.0R
        Me.txt_25.MaxDefInclude = False
        Me.txt_25.MinDef = 0R
        Me.txt_25.MinDefInclude = True
        Me.txt_25.MustInput = True
        Me.txt_25.Name = "txt_25"
        Me.txt_25.Size = New System.Drawing.Size(100, 20)
        Me.txt_25.TabIndex = 41
        Me.txt_25.Text = "txt_25"
        Me.txt_25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_15
        '
        Me.txt_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_15.DefaultValue = Nothing
        Me.txt_15.DiplayText = Nothing
        Me.txt_15.ErrorNr = 0
        Me.txt_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_15.Format = "0.00"
        Me.txt_15.GrpIndex = 0
        Me.txt_15.InputTyp = 0
        Me.txt_15.Linked = Nothing
        Me.txt_15.Location = New System.Drawing.Point(264, 121)
        Me.txt_15.MaxDef = 10.0R
        Me.txt_15.MaxDefInclude = False
        Me.txt_15.MinDef = 0R
        Me.txt_15.MinDefInclude = True
        Me.txt_15.MustInput = True
        Me.txt_15.Name = "txt_15"
        Me.txt_15.Size = New System.Drawing.Size(100, 20)
        Me.txt_15.TabIndex = 40
        Me.txt_15.Text = "txt_15"
        Me.txt_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_34
        '
        Me.txt_34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_34.DefaultValue = Nothing
        Me.txt_34.DiplayText = Nothing
        Me.txt_34.ErrorNr = 0
        Me.txt_34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_34.Format = "0.00"
        Me.txt_34.GrpIndex = 0
        Me.txt_34.InputTyp = 0
        Me.txt_34.Linked = Nothing
        Me.txt_34.Location = New System.Drawing.Point(464, 101)
        Me.txt_34.MaxDef = 10.0R
        Me.txt_34.MaxDefInclude = False
        Me.txt_34.MinDef = 0R
        Me.txt_34.MinDefInclude = True
        Me.txt_34.MustInput = True
        Me.txt_34.Name = "txt_34"
        Me.txt_34.Size = New System.Drawing.Size(100, 20)
        Me.txt_34.TabIndex = 39
        Me.txt_34.Text = "txt_34"
        Me.txt_34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_24
        '
        Me.txt_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_24.DefaultValue = Nothing
        Me.txt_24.DiplayText = Nothing
        Me.txt_24.ErrorNr = 0
        Me.txt_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_24.Format = "0.00"
        Me.txt_24.GrpIndex = 0
        Me.txt_24.InputTyp = 0
        Me.txt_24.Linked = Nothing
        Me.txt_24.Location = New System.Drawing.Point(364, 101)
        Me.txt_24.MaxDef = 10.0R
        Me.txt_24.MaxDefInclude = False
        Me.txt_24.MinDef = 0R
        Me.txt_24.MinDefInclude = True
        Me.txt_24.MustInput = True
        Me.txt_24.Name = "txt_24"
        Me.txt_24.Size = New System.Drawing.Size(100, 20)
        Me.txt_24.TabIndex = 38
        Me.txt_24.Text = "txt_24"
        Me.txt_24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_14
        '
        Me.txt_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_14.DefaultValue = Nothing
        Me.txt_14.DiplayText = Nothing
        Me.txt_14.ErrorNr = 0
        Me.txt_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_14.Format = "0.00"
        Me.txt_14.GrpIndex = 0
        Me.txt_14.InputTyp = 0
        Me.txt_14.Linked = Nothing
        Me.txt_14.Location = New System.Drawing.Point(264, 101)
        Me.txt_14.MaxDef = 10.0R
        Me.txt_14.MaxDefInclude = False
        Me.txt_14.MinDef = 0R
        Me.txt_14.MinDefInclude = True
        Me.txt_14.MustInput = True
        Me.txt_14.Name = "txt_14"
        Me.txt_14.Size = New System.Drawing.Size(100, 20)
        Me.txt_14.TabIndex = 37
        Me.txt_14.Text = "txt_14"
        Me.txt_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_33
        '
        Me.txt_33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_33.DefaultValue = Nothing
        Me.txt_33.DiplayText = Nothing
        Me.txt_33.ErrorNr = 0
        Me.txt_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_33.Format = "0.00"
        Me.txt_33.GrpIndex = 0
        Me.txt_33.InputTyp = 0
        Me.txt_33.Linked = Nothing
        Me.txt_33.Location = New System.Drawing.Point(464, 81)
        Me.txt_33.MaxDef = 10.0R
        Me.txt_33.MaxDefInclude = False
        Me.txt_33.MinDef = 0R
        Me.txt_33.MinDefInclude = True
        Me.txt_33.MustInput = True
        Me.txt_33.Name = "txt_33"
        Me.txt_33.Size = New System.Drawing.Size(100, 20)
        Me.txt_33.TabIndex = 36
        Me.txt_33.Text = "txt_33"
        Me.txt_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_23
        '
        Me.txt_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_23.DefaultValue = Nothing
        Me.txt_23.DiplayText = Nothing
        Me.txt_23.ErrorNr = 0
        Me.txt_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_23.Format = "0.00"
        Me.txt_23.GrpIndex = 0
        Me.txt_23.InputTyp = 0
        Me.txt_23.Linked = Nothing
        Me.txt_23.Location = New System.Drawing.Point(364, 81)
        Me.txt_23.MaxDef = 10.0R
        Me.txt_23.MaxDefInclude = False
        Me.txt_23.MinDef = 0R
        Me.txt_23.MinDefInclude = True
        Me.txt_23.MustInput = True
        Me.txt_23.Name = "txt_23"
        Me.txt_23.Size = New System.Drawing.Size(100, 20)
        Me.txt_23.TabIndex = 35
        Me.txt_23.Text = "txt_23"
        Me.txt_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_13
        '
        Me.txt_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_13.DefaultValue = Nothing
        Me.txt_13.DiplayText = Nothing
        Me.txt_13.ErrorNr = 0
        Me.txt_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_13.Format = "0.00"
        Me.txt_13.GrpIndex = 0
        Me.txt_13.InputTyp = 0
        Me.txt_13.Linked = Nothing
        Me.txt_13.Location = New System.Drawing.Point(264, 81)
        Me.txt_13.MaxDef = 10.0R
        Me.txt_13.MaxDefInclude = False
        Me.txt_13.MinDef = 0R
        Me.txt_13.MinDefInclude = True
        Me.txt_13.MustInput = True
        Me.txt_13.Name = "txt_13"
        Me.txt_13.Size = New System.Drawing.Size(100, 20)
        Me.txt_13.TabIndex = 34
        Me.txt_13.Text = "txt_13"
        Me.txt_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_32
        '
        Me.txt_32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_32.DefaultValue = Nothing
        Me.txt_32.DiplayText = Nothing
        Me.txt_32.ErrorNr = 0
        Me.txt_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_32.Format = "0.00"
        Me.txt_32.GrpIndex = 0
        Me.txt_32.InputTyp = 0
        Me.txt_32.Linked = Nothing
        Me.txt_32.Location = New System.Drawing.Point(464, 61)
        Me.txt_32.MaxDef = 10.0R
        Me.txt_32.MaxDefInclude = False
        Me.txt_32.MinDef = 0R
        Me.txt_32.MinDefInclude = True
        Me.txt_32.MustInput = True
        Me.txt_32.Name = "txt_32"
        Me.txt_32.Size = New System.Drawing.Size(100, 20)
        Me.txt_32.TabIndex = 33
        Me.txt_32.Text = "txt_32"
        Me.txt_32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_22
        '
        Me.txt_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_22.DefaultValue = Nothing
        Me.txt_22.DiplayText = Nothing
        Me.txt_22.ErrorNr = 0
        Me.txt_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_22.Format = "0.00"
        Me.txt_22.GrpIndex = 0
        Me.txt_22.InputTyp = 0
        Me.txt_22.Linked = Nothing
        Me.txt_22.Location = New System.Drawing.Point(364, 61)
        Me.txt_22.MaxDef = 10.0R
        Me.txt_22.MaxDefInclude = False
        Me.txt_22.MinDef = 0R
        Me.txt_22.MinDefInclude = True
        Me.txt_22.MustInput = True
        Me.txt_22.Name = "txt_22"
        Me.txt_22.Size = New System.Drawing.Size(100, 20)
        Me.txt_22.TabIndex = 32
        Me.txt_22.Text = "txt_22"
        Me.txt_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_12
        '
        Me.txt_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_12.DefaultValue = Nothing
        Me.txt_12.DiplayText = Nothing
        Me.txt_12.ErrorNr = 0
        Me.txt_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_12.Format = "0.00"
        Me.txt_12.GrpIndex = 0
        Me.txt_12.InputTyp = 0
        Me.txt_12.Linked = Nothing
        Me.txt_12.Location = New System.Drawing.Point(264, 61)
        Me.txt_12.MaxDef = 10.0R
        Me.txt_12.MaxDefInclude = False
        Me.txt_12.MinDef = 0R
        Me.txt_12.MinDefInclude = True
        Me.txt_12.MustInput = True
        Me.txt_12.Name = "txt_12"
        Me.txt_12.Size = New System.Drawing.Size(100, 20)
        Me.txt_12.TabIndex = 31
        Me.txt_12.Text = "txt_12"
        Me.txt_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_31
        '
        Me.txt_31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_31.DefaultValue = Nothing
        Me.txt_31.DiplayText = Nothing
        Me.txt_31.ErrorNr = 0
        Me.txt_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_31.Format = "0.00"
        Me.txt_31.GrpIndex = 0
        Me.txt_31.InputTyp = 0
        Me.txt_31.Linked = Nothing
        Me.txt_31.Location = New System.Drawing.Point(464, 41)
        Me.txt_31.MaxDef = 10.0R
        Me.txt_31.MaxDefInclude = False
        Me.txt_31.MinDef = 0R
        Me.txt_31.MinDefInclude = True
        Me.txt_31.MustInput = True
        Me.txt_31.Name = "txt_31"
        Me.txt_31.Size = New System.Drawing.Size(100, 20)
        Me.txt_31.TabIndex = 30
        Me.txt_31.Text = "txt_31"
        Me.txt_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_21
        '
        Me.txt_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_21.DefaultValue = Nothing
        Me.txt_21.DiplayText = Nothing
        Me.txt_21.ErrorNr = 0
        Me.txt_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_21.Format = "0.00"
        Me.txt_21.GrpIndex = 0
        Me.txt_21.InputTyp = 0
        Me.txt_21.Linked = Nothing
        Me.txt_21.Location = New System.Drawing.Point(364, 41)
        Me.txt_21.MaxDef = 10.0R
        Me.txt_21.MaxDefInclude = False
        Me.txt_21.MinDef = 0R
        Me.txt_21.MinDefInclude = True
        Me.txt_21.MustInput = True
        Me.txt_21.Name = "txt_21"
        Me.txt_21.Size = New System.Drawing.Size(100, 20)
        Me.txt_21.TabIndex = 29
        Me.txt_21.Text = "txt_21"
        Me.txt_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_11
        '
        Me.txt_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_11.DefaultValue = Nothing
        Me.txt_11.DiplayText = Nothing
        Me.txt_11.ErrorNr = 0
        Me.txt_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_11.Format = "0.00"
        Me.txt_11.GrpIndex = 0
        Me.txt_11.InputTyp = 0
        Me.txt_11.Linked = Nothing
        Me.txt_11.Location = New System.Drawing.Point(264, 41)
        Me.txt_11.MaxDef = 10.0R
        Me.txt_11.MaxDefInclude = False
        Me.txt_11.MinDef = 0R
        Me.txt_11.MinDefInclude = True
        Me.txt_11.MustInput = True
        Me.txt_11.Name = "txt_11"
        Me.txt_11.Size = New System.Drawing.Size(100, 20)
        Me.txt_11.TabIndex = 28
        Me.txt_11.Text = "txt_11"
        Me.txt_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dd_kmod
        '
        Me.dd_kmod.FormattingEnabled = True
        Me.dd_kmod.Location = New System.Drawing.Point(6, 51)
        Me.dd_kmod.Name = "dd_kmod"
        Me.dd_kmod.Size = New System.Drawing.Size(565, 21)
        Me.dd_kmod.TabIndex = 29
        '
        'grp_GAMMA
        '
        Me.grp_GAMMA.Controls.Add(Me.txt_GAMMA_EC3)
        Me.grp_GAMMA.Controls.Add(Me.lab_gamma_steelconstruction)
        Me.grp_GAMMA.Controls.Add(Me.txt_GAMMA_Tension)
        Me.grp_GAMMA.Controls.Add(Me.lab_gamma_steeltension)
        Me.grp_GAMMA.Controls.Add(Me.txt_GAMMA_Bending)
        Me.grp_GAMMA.Controls.Add(Me.lab_gamma_steelbending)
        Me.grp_GAMMA.Controls.Add(Me.txt_GAMMA_Timber)
        Me.grp_GAMMA.Controls.Add(Me.lab_gamma_timber)
        Me.grp_GAMMA.Location = New System.Drawing.Point(12, 433)
        Me.grp_GAMMA.Name = "grp_GAMMA"
        Me.grp_GAMMA.Size = New System.Drawing.Size(576, 178)
        Me.grp_GAMMA.TabIndex = 30
        Me.grp_GAMMA.TabStop = False
        Me.grp_GAMMA.Text = "grp_GAMMA"
        '
        'txt_GAMMA_EC3
        '
        Me.txt_GAMMA_EC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_GAMMA_EC3.DefaultValue = Nothing
        Me.txt_GAMMA_EC3.DiplayText = Nothing
        Me.txt_GAMMA_EC3.ErrorNr = 0
        Me.txt_GAMMA_EC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GAMMA_EC3.Format = "0.00"
        Me.txt_GAMMA_EC3.GrpIndex = 0
        Me.txt_GAMMA_EC3.InputTyp = 0
        Me.txt_GAMMA_EC3.Linked = Nothing
        Me.txt_GAMMA_EC3.Location = New System.Drawing.Point(470, 140)
        Me.txt_GAMMA_EC3.MaxDef = 10.0R
        Me.txt_GAMMA_EC3.MaxDefInclude = False
        Me.txt_GAMMA_EC3.MinDef = 0R
        Me.txt_GAMMA_EC3.MinDefInclude = False
        Me.txt_GAMMA_EC3.MustInput = True
        Me.txt_GAMMA_EC3.Name = "txt_GAMMA_EC3"
        Me.txt_GAMMA_EC3.Size = New System.Drawing.Size(100, 20)
        Me.txt_GAMMA_EC3.TabIndex = 39
        Me.txt_GAMMA_EC3.Text = "txt_GAMMA_EC3"
        Me.txt_GAMMA_EC3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab_gamma_steelconstruction
        '
        Me.lab_gamma_steelconstruction.Location = New System.Drawing.Point(6, 130)
        Me.lab_gamma_steelconstruction.Name = "lab_gamma_steelconstruction"
        Me.lab_gamma_steelconstruction.Size = New System.Drawing.Size(464, 36)
        Me.lab_gamma_steelconstruction.TabIndex = 38
        Me.lab_gamma_steelconstruction.Text = "lab_gamma_steelconstruction"
        Me.lab_gamma_steelconstruction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_GAMMA_Tension
        '
        Me.txt_GAMMA_Tension.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_GAMMA_Tension.DefaultValue = Nothing
        Me.txt_GAMMA_Tension.DiplayText = Nothing
        Me.txt_GAMMA_Tension.ErrorNr = 0
        Me.txt_GAMMA_Tension.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GAMMA_Tension.Format = "0.00"
        Me.txt_GAMMA_Tension.GrpIndex = 0
        Me.txt_GAMMA_Tension.InputTyp = 0
        Me.txt_GAMMA_Tension.Linked = Nothing
        Me.txt_GAMMA_Tension.Location = New System.Drawing.Point(470, 104)
        Me.txt_GAMMA_Tension.MaxDef = 10.0R
        Me.txt_GAMMA_Tension.MaxDefInclude = False
        Me.txt_GAMMA_Tension.MinDef = 0R
        Me.txt_GAMMA_Tension.MinDefInclude = False
        Me.txt_GAMMA_Tension.MustInput = True
        Me.txt_GAMMA_Tension.Name = "txt_GAMMA_Tension"
        Me.txt_GAMMA_Tension.Size = New System.Drawing.Size(100, 20)
        Me.txt_GAMMA_Tension.TabIndex = 37
        Me.txt_GAMMA_Tension.Text = "txt_GAMMA_Tension"
        Me.txt_GAMMA_Tension.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab_gamma_steeltension
        '
        Me.lab_gamma_steeltension.Location = New System.Drawing.Point(6, 94)
        Me.lab_gamma_steeltension.Name = "lab_gamma_steeltension"
        Me.lab_gamma_steeltension.Size = New System.Drawing.Size(464, 36)
        Me.lab_gamma_steeltension.TabIndex = 36
        Me.lab_gamma_steeltension.Text = "lab_gamma_steeltension"
        Me.lab_gamma_steeltension.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_GAMMA_Bending
        '
        Me.txt_GAMMA_Bending.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_GAMMA_Bending.DefaultValue = Nothing
        Me.txt_GAMMA_Bending.DiplayText = Nothing
        Me.txt_GAMMA_Bending.ErrorNr = 0
        Me.txt_GAMMA_Bending.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GAMMA_Bending.Format = "0.00"
        Me.txt_GAMMA_Bending.GrpIndex = 0
        Me.txt_GAMMA_Bending.InputTyp = 0
        Me.txt_GAMMA_Bending.Linked = Nothing
        Me.txt_GAMMA_Bending.Location = New System.Drawing.Point(470, 68)
        Me.txt_GAMMA_Bending.MaxDef = 10.0R
        Me.txt_GAMMA_Bending.MaxDefInclude = False
        Me.txt_GAMMA_Bending.MinDef = 0R
        Me.txt_GAMMA_Bending.MinDefInclude = False
        Me.txt_GAMMA_Bending.MustInput = True
        Me.txt_GAMMA_Bending.Name = "txt_GAMMA_Bending"
        Me.txt_GAMMA_Bending.Size = New System.Drawing.Size(100, 20)
        Me.txt_GAMMA_Bending.TabIndex = 35
        Me.txt_GAMMA_Bending.Text = "txt_GAMMA_Bending"
        Me.txt_GAMMA_Bending.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab_gamma_steelbending
        '
        Me.lab_gamma_steelbending.Location = New System.Drawing.Point(6, 58)
        Me.lab_gamma_steelbending.Name = "lab_gamma_steelbending"
        Me.lab_gamma_steelbending.Size = New System.Drawing.Size(464, 36)
        Me.lab_gamma_steelbending.TabIndex = 34
        Me.lab_gamma_steelbending.Text = "lab_gamma_steelbending"
        Me.lab_gamma_steelbending.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_GAMMA_Timber
        '
        Me.txt_GAMMA_Timber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_GAMMA_Timber.DefaultValue = Nothing
        Me.txt_GAMMA_Timber.DiplayText = Nothing
        Me.txt_GAMMA_Timber.ErrorNr = 0
        Me.txt_GAMMA_Timber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_GAMMA_Timber.Format = "0.00"
        Me.txt_GAMMA_Timber.GrpIndex = 0
        Me.txt_GAMMA_Timber.InputTyp = 0
        Me.txt_GAMMA_Timber.Linked = Nothing
        Me.txt_GAMMA_Timber.Location = New System.Drawing.Point(470, 32)
        Me.txt_GAMMA_Timber.MaxDef = 10.0R
        Me.txt_GAMMA_Timber.MaxDefInclude = False
        Me.txt_GAMMA_Timber.MinDef = 0R
        Me.txt_GAMMA_Timber.MinDefInclude = False
        Me.txt_GAMMA_Timber.MustInput = True
        Me.txt_GAMMA_Timber.Name = "txt_GAMMA_Timber"
        Me.txt_GAMMA_Timber.Size = New System.Drawing.Size(100, 20)
        Me.txt_GAMMA_Timber.TabIndex = 33
        Me.txt_GAMMA_Timber.Text = "txt_GAMMA_Timber"
        Me.txt_GAMMA_Timber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab_gamma_timber
        '
        Me.lab_gamma_timber.Location = New System.Drawing.Point(6, 22)
        Me.lab_gamma_timber.Name = "lab_gamma_timber"
        Me.lab_gamma_timber.Size = New System.Drawing.Size(464, 36)
        Me.lab_gamma_timber.TabIndex = 32
        Me.lab_gamma_timber.Text = "lab_gamma_timber"
        Me.lab_gamma_timber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(12, 628)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(180, 34)
        Me.btn_Save.TabIndex = 31
        Me.btn_Save.Text = "Button1"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'btn_SaveAndQuit
        '
        Me.btn_SaveAndQuit.Location = New System.Drawing.Point(211, 628)
        Me.btn_SaveAndQuit.Name = "btn_SaveAndQuit"
        Me.btn_SaveAndQuit.Size = New System.Drawing.Size(180, 34)
        Me.btn_SaveAndQuit.TabIndex = 32
        Me.btn_SaveAndQuit.Text = "Button2"
        Me.btn_SaveAndQuit.UseVisualStyleBackColor = True
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(409, 628)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(180, 34)
        Me.btn_Cancel.TabIndex = 33
        Me.btn_Cancel.Text = "Button3"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'grp_Origin
        '
        Me.grp_Origin.Controls.Add(Me.opt_ManuelValues)
        Me.grp_Origin.Controls.Add(Me.opt_OriginTimberCode)
        Me.grp_Origin.Location = New System.Drawing.Point(12, 16)
        Me.grp_Origin.Name = "grp_Origin"
        Me.grp_Origin.Size = New System.Drawing.Size(576, 134)
        Me.grp_Origin.TabIndex = 34
        Me.grp_Origin.TabStop = False
        Me.grp_Origin.Text = "grp_Origin"
        '
        'opt_ManuelValues
        '
        Me.opt_ManuelValues.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_ManuelValues.Location = New System.Drawing.Point(6, 79)
        Me.opt_ManuelValues.Name = "opt_ManuelValues"
        Me.opt_ManuelValues.Size = New System.Drawing.Size(564, 45)
        Me.opt_ManuelValues.TabIndex = 1
        Me.opt_ManuelValues.TabStop = True
        Me.opt_ManuelValues.Text = "opt_ManuelValues"
        Me.opt_ManuelValues.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt_ManuelValues.UseVisualStyleBackColor = True
        '
        'opt_OriginTimberCode
        '
        Me.opt_OriginTimberCode.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_OriginTimberCode.Location = New System.Drawing.Point(6, 28)
        Me.opt_OriginTimberCode.Name = "opt_OriginTimberCode"
        Me.opt_OriginTimberCode.Size = New System.Drawing.Size(564, 45)
        Me.opt_OriginTimberCode.TabIndex = 0
        Me.opt_OriginTimberCode.TabStop = True
        Me.opt_OriginTimberCode.Text = "opt_OriginTimberCode"
        Me.opt_OriginTimberCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opt_OriginTimberCode.UseVisualStyleBackColor = True
        '
        'frm_kmodManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(599, 681)
        Me.Controls.Add(Me.grp_Origin)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_SaveAndQuit)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.grp_GAMMA)
        Me.Controls.Add(Me.grp_kmod)
        Me.Name = "frm_kmodManagement"
        Me.Text = "frm_kmodManagement"
        Me.grp_kmod.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grp_GAMMA.ResumeLayout(False)
        Me.grp_GAMMA.PerformLayout()
        Me.grp_Origin.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_kmod As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lab_kled As System.Windows.Forms.Label
    Friend WithEvents lab_nkl3 As System.Windows.Forms.Label
    Friend WithEvents lab_nkl2 As System.Windows.Forms.Label
    Friend WithEvents lab_nkl As System.Windows.Forms.Label
    Friend WithEvents lab_nkl1 As System.Windows.Forms.Label
    Friend WithEvents lab_kled5 As System.Windows.Forms.Label
    Friend WithEvents lab_kled4 As System.Windows.Forms.Label
    Friend WithEvents lab_kled3 As System.Windows.Forms.Label
    Friend WithEvents lab_kled2 As System.Windows.Forms.Label
    Friend WithEvents lab_kled1 As System.Windows.Forms.Label
    Friend WithEvents txt_35 As MyControls.MyTextBox
    Friend WithEvents txt_25 As MyControls.MyTextBox
    Friend WithEvents txt_15 As MyControls.MyTextBox
    Friend WithEvents txt_34 As MyControls.MyTextBox
    Friend WithEvents txt_24 As MyControls.MyTextBox
    Friend WithEvents txt_14 As MyControls.MyTextBox
    Friend WithEvents txt_33 As MyControls.MyTextBox
    Friend WithEvents txt_23 As MyControls.MyTextBox
    Friend WithEvents txt_13 As MyControls.MyTextBox
    Friend WithEvents txt_32 As MyControls.MyTextBox
    Friend WithEvents txt_22 As MyControls.MyTextBox
    Friend WithEvents txt_12 As MyControls.MyTextBox
    Friend WithEvents txt_31 As MyControls.MyTextBox
    Friend WithEvents txt_21 As MyControls.MyTextBox
    Friend WithEvents txt_11 As MyControls.MyTextBox
    Friend WithEvents dd_kmod As System.Windows.Forms.ComboBox
    Friend WithEvents lab_mat_kmod As System.Windows.Forms.Label
    Friend WithEvents grp_GAMMA As System.Windows.Forms.GroupBox
    Friend WithEvents txt_GAMMA_EC3 As MyControls.MyTextBox
    Friend WithEvents lab_gamma_steelconstruction As System.Windows.Forms.Label
    Friend WithEvents txt_GAMMA_Tension As MyControls.MyTextBox
    Friend WithEvents lab_gamma_steeltension As System.Windows.Forms.Label
    Friend WithEvents txt_GAMMA_Bending As MyControls.MyTextBox
    Friend WithEvents lab_gamma_steelbending As System.Windows.Forms.Label
    Friend WithEvents txt_GAMMA_Timber As MyControls.MyTextBox
    Friend WithEvents lab_gamma_timber As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_SaveAndQuit As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_Origin As System.Windows.Forms.GroupBox
    Friend WithEvents opt_OriginTimberCode As System.Windows.Forms.RadioButton
    Friend WithEvents opt_ManuelValues As System.Windows.Forms.RadioButton
End Class

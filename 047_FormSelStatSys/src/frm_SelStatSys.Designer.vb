<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SelStatSys
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents opt_010 As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SelStatSys))
        Me.opt_010 = New System.Windows.Forms.RadioButton()
        Me.opt_110 = New System.Windows.Forms.RadioButton()
        Me.opt_111 = New System.Windows.Forms.RadioButton()
        Me.opt_011 = New System.Windows.Forms.RadioButton()
        Me.opt_041 = New System.Windows.Forms.RadioButton()
        Me.opt_141 = New System.Windows.Forms.RadioButton()
        Me.opt_140 = New System.Windows.Forms.RadioButton()
        Me.opt_040 = New System.Windows.Forms.RadioButton()
        Me.opt_021 = New System.Windows.Forms.RadioButton()
        Me.opt_121 = New System.Windows.Forms.RadioButton()
        Me.opt_120 = New System.Windows.Forms.RadioButton()
        Me.opt_020 = New System.Windows.Forms.RadioButton()
        Me.opt_031 = New System.Windows.Forms.RadioButton()
        Me.opt_131 = New System.Windows.Forms.RadioButton()
        Me.opt_130 = New System.Windows.Forms.RadioButton()
        Me.opt_030 = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'opt_010
        '
        Me.opt_010.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_010.BackColor = System.Drawing.SystemColors.Control
        Me.opt_010.Image = CType(resources.GetObject("opt_010.Image"), System.Drawing.Image)
        Me.opt_010.Location = New System.Drawing.Point(0, 0)
        Me.opt_010.Name = "opt_010"
        Me.opt_010.Size = New System.Drawing.Size(150, 55)
        Me.opt_010.TabIndex = 0
        Me.opt_010.Tag = "010000"
        Me.opt_010.UseVisualStyleBackColor = False
        '
        'opt_110
        '
        Me.opt_110.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_110.Image = CType(resources.GetObject("opt_110.Image"), System.Drawing.Image)
        Me.opt_110.Location = New System.Drawing.Point(150, 0)
        Me.opt_110.Name = "opt_110"
        Me.opt_110.Size = New System.Drawing.Size(150, 55)
        Me.opt_110.TabIndex = 1
        Me.opt_110.Tag = "110000"
        '
        'opt_111
        '
        Me.opt_111.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_111.Image = CType(resources.GetObject("opt_111.Image"), System.Drawing.Image)
        Me.opt_111.Location = New System.Drawing.Point(300, 0)
        Me.opt_111.Name = "opt_111"
        Me.opt_111.Size = New System.Drawing.Size(150, 55)
        Me.opt_111.TabIndex = 2
        Me.opt_111.Tag = "110001"
        '
        'opt_011
        '
        Me.opt_011.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_011.Image = CType(resources.GetObject("opt_011.Image"), System.Drawing.Image)
        Me.opt_011.Location = New System.Drawing.Point(450, 0)
        Me.opt_011.Name = "opt_011"
        Me.opt_011.Size = New System.Drawing.Size(150, 55)
        Me.opt_011.TabIndex = 3
        Me.opt_011.Tag = "010001"
        '
        'opt_041
        '
        Me.opt_041.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_041.Image = CType(resources.GetObject("opt_041.Image"), System.Drawing.Image)
        Me.opt_041.Location = New System.Drawing.Point(450, 165)
        Me.opt_041.Name = "opt_041"
        Me.opt_041.Size = New System.Drawing.Size(150, 55)
        Me.opt_041.TabIndex = 7
        Me.opt_041.Tag = "011111"
        '
        'opt_141
        '
        Me.opt_141.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_141.Image = CType(resources.GetObject("opt_141.Image"), System.Drawing.Image)
        Me.opt_141.Location = New System.Drawing.Point(300, 165)
        Me.opt_141.Name = "opt_141"
        Me.opt_141.Size = New System.Drawing.Size(150, 55)
        Me.opt_141.TabIndex = 6
        Me.opt_141.Tag = "111111"
        '
        'opt_140
        '
        Me.opt_140.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_140.Image = CType(resources.GetObject("opt_140.Image"), System.Drawing.Image)
        Me.opt_140.Location = New System.Drawing.Point(150, 165)
        Me.opt_140.Name = "opt_140"
        Me.opt_140.Size = New System.Drawing.Size(150, 55)
        Me.opt_140.TabIndex = 5
        Me.opt_140.Tag = "111110"
        '
        'opt_040
        '
        Me.opt_040.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_040.Image = CType(resources.GetObject("opt_040.Image"), System.Drawing.Image)
        Me.opt_040.Location = New System.Drawing.Point(0, 165)
        Me.opt_040.Name = "opt_040"
        Me.opt_040.Size = New System.Drawing.Size(150, 55)
        Me.opt_040.TabIndex = 4
        Me.opt_040.Tag = "011110"
        '
        'opt_021
        '
        Me.opt_021.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_021.Image = CType(resources.GetObject("opt_021.Image"), System.Drawing.Image)
        Me.opt_021.Location = New System.Drawing.Point(450, 55)
        Me.opt_021.Name = "opt_021"
        Me.opt_021.Size = New System.Drawing.Size(150, 55)
        Me.opt_021.TabIndex = 11
        Me.opt_021.Tag = "011001"
        '
        'opt_121
        '
        Me.opt_121.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_121.Image = CType(resources.GetObject("opt_121.Image"), System.Drawing.Image)
        Me.opt_121.Location = New System.Drawing.Point(300, 55)
        Me.opt_121.Name = "opt_121"
        Me.opt_121.Size = New System.Drawing.Size(150, 55)
        Me.opt_121.TabIndex = 10
        Me.opt_121.Tag = "111001"
        '
        'opt_120
        '
        Me.opt_120.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_120.Image = CType(resources.GetObject("opt_120.Image"), System.Drawing.Image)
        Me.opt_120.Location = New System.Drawing.Point(150, 55)
        Me.opt_120.Name = "opt_120"
        Me.opt_120.Size = New System.Drawing.Size(150, 55)
        Me.opt_120.TabIndex = 9
        Me.opt_120.Tag = "111000"
        '
        'opt_020
        '
        Me.opt_020.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_020.Image = CType(resources.GetObject("opt_020.Image"), System.Drawing.Image)
        Me.opt_020.Location = New System.Drawing.Point(0, 55)
        Me.opt_020.Name = "opt_020"
        Me.opt_020.Size = New System.Drawing.Size(150, 55)
        Me.opt_020.TabIndex = 8
        Me.opt_020.Tag = "011000"
        '
        'opt_031
        '
        Me.opt_031.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_031.Image = CType(resources.GetObject("opt_031.Image"), System.Drawing.Image)
        Me.opt_031.Location = New System.Drawing.Point(450, 110)
        Me.opt_031.Name = "opt_031"
        Me.opt_031.Size = New System.Drawing.Size(150, 55)
        Me.opt_031.TabIndex = 15
        Me.opt_031.Tag = "011101"
        '
        'opt_131
        '
        Me.opt_131.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_131.Image = CType(resources.GetObject("opt_131.Image"), System.Drawing.Image)
        Me.opt_131.Location = New System.Drawing.Point(300, 110)
        Me.opt_131.Name = "opt_131"
        Me.opt_131.Size = New System.Drawing.Size(150, 55)
        Me.opt_131.TabIndex = 14
        Me.opt_131.Tag = "111101"
        '
        'opt_130
        '
        Me.opt_130.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_130.Image = CType(resources.GetObject("opt_130.Image"), System.Drawing.Image)
        Me.opt_130.Location = New System.Drawing.Point(150, 110)
        Me.opt_130.Name = "opt_130"
        Me.opt_130.Size = New System.Drawing.Size(150, 55)
        Me.opt_130.TabIndex = 13
        Me.opt_130.Tag = "111100"
        '
        'opt_030
        '
        Me.opt_030.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_030.Image = CType(resources.GetObject("opt_030.Image"), System.Drawing.Image)
        Me.opt_030.Location = New System.Drawing.Point(0, 110)
        Me.opt_030.Name = "opt_030"
        Me.opt_030.Size = New System.Drawing.Size(150, 55)
        Me.opt_030.TabIndex = 12
        Me.opt_030.Tag = "011100"
        '
        'frm_SelStatSys
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(600, 221)
        Me.ControlBox = False
        Me.Controls.Add(Me.opt_031)
        Me.Controls.Add(Me.opt_131)
        Me.Controls.Add(Me.opt_130)
        Me.Controls.Add(Me.opt_030)
        Me.Controls.Add(Me.opt_021)
        Me.Controls.Add(Me.opt_121)
        Me.Controls.Add(Me.opt_120)
        Me.Controls.Add(Me.opt_020)
        Me.Controls.Add(Me.opt_041)
        Me.Controls.Add(Me.opt_141)
        Me.Controls.Add(Me.opt_140)
        Me.Controls.Add(Me.opt_040)
        Me.Controls.Add(Me.opt_011)
        Me.Controls.Add(Me.opt_111)
        Me.Controls.Add(Me.opt_110)
        Me.Controls.Add(Me.opt_010)
        Me.Name = "frm_SelStatSys"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents opt_111 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_011 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_110 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_040 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_120 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_020 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_130 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_030 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_041 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_141 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_140 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_021 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_121 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_031 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_131 As System.Windows.Forms.RadioButton
End Class

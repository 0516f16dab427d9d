<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EC1_34
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TreeLZ = New System.Windows.Forms.TreeView
        Me.lab_03 = New System.Windows.Forms.Label
        Me.lab_01 = New System.Windows.Forms.Label
        Me.btn_02 = New System.Windows.Forms.Button
        Me.btn_01 = New System.Windows.Forms.Button
        Me.lab_02 = New System.Windows.Forms.Label
        Me.lab_04 = New System.Windows.Forms.Label
        Me.lab_06 = New System.Windows.Forms.Label
        Me.lab_05 = New System.Windows.Forms.Label
        Me.lab_08 = New System.Windows.Forms.Label
        Me.lab_07 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TreeLZ
        '
        Me.TreeLZ.Location = New System.Drawing.Point(2, 94)
        Me.TreeLZ.Name = "TreeLZ"
        Me.TreeLZ.Size = New System.Drawing.Size(370, 451)
        Me.TreeLZ.TabIndex = 23
        '
        'lab_03
        '
        Me.lab_03.Location = New System.Drawing.Point(2, 31)
        Me.lab_03.Name = "lab_03"
        Me.lab_03.Size = New System.Drawing.Size(145, 20)
        Me.lab_03.TabIndex = 22
        Me.lab_03.Text = "lab_03"
        '
        'lab_01
        '
        Me.lab_01.Location = New System.Drawing.Point(2, 6)
        Me.lab_01.Name = "lab_01"
        Me.lab_01.Size = New System.Drawing.Size(145, 20)
        Me.lab_01.TabIndex = 18
        Me.lab_01.Text = "lab_01"
        Me.lab_01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_02
        '
        Me.btn_02.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_02.Location = New System.Drawing.Point(197, 551)
        Me.btn_02.Name = "btn_02"
        Me.btn_02.Size = New System.Drawing.Size(175, 30)
        Me.btn_02.TabIndex = 17
        Me.btn_02.Text = "btn_02"
        '
        'btn_01
        '
        Me.btn_01.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_01.Location = New System.Drawing.Point(2, 551)
        Me.btn_01.Name = "btn_01"
        Me.btn_01.Size = New System.Drawing.Size(175, 30)
        Me.btn_01.TabIndex = 16
        Me.btn_01.Text = "btn_01"
        '
        'lab_02
        '
        Me.lab_02.Location = New System.Drawing.Point(153, 6)
        Me.lab_02.Name = "lab_02"
        Me.lab_02.Size = New System.Drawing.Size(219, 20)
        Me.lab_02.TabIndex = 24
        Me.lab_02.Text = "lab_02"
        Me.lab_02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab_04
        '
        Me.lab_04.Location = New System.Drawing.Point(153, 31)
        Me.lab_04.Name = "lab_04"
        Me.lab_04.Size = New System.Drawing.Size(145, 20)
        Me.lab_04.TabIndex = 25
        Me.lab_04.Text = "lab_04"
        '
        'lab_06
        '
        Me.lab_06.Location = New System.Drawing.Point(153, 51)
        Me.lab_06.Name = "lab_06"
        Me.lab_06.Size = New System.Drawing.Size(145, 20)
        Me.lab_06.TabIndex = 27
        Me.lab_06.Text = "lab_06"
        '
        'lab_05
        '
        Me.lab_05.Location = New System.Drawing.Point(2, 51)
        Me.lab_05.Name = "lab_05"
        Me.lab_05.Size = New System.Drawing.Size(145, 20)
        Me.lab_05.TabIndex = 26
        Me.lab_05.Text = "lab_05"
        '
        'lab_08
        '
        Me.lab_08.Location = New System.Drawing.Point(153, 71)
        Me.lab_08.Name = "lab_08"
        Me.lab_08.Size = New System.Drawing.Size(145, 20)
        Me.lab_08.TabIndex = 29
        Me.lab_08.Text = "lab_08"
        '
        'lab_07
        '
        Me.lab_07.Location = New System.Drawing.Point(2, 71)
        Me.lab_07.Name = "lab_07"
        Me.lab_07.Size = New System.Drawing.Size(145, 20)
        Me.lab_07.TabIndex = 28
        Me.lab_07.Text = "lab_07"
        Me.lab_07.Visible = False
        '
        'frm_EC1_34
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 587)
        Me.Controls.Add(Me.lab_08)
        Me.Controls.Add(Me.lab_07)
        Me.Controls.Add(Me.lab_06)
        Me.Controls.Add(Me.lab_05)
        Me.Controls.Add(Me.lab_04)
        Me.Controls.Add(Me.lab_02)
        Me.Controls.Add(Me.TreeLZ)
        Me.Controls.Add(Me.lab_03)
        Me.Controls.Add(Me.lab_01)
        Me.Controls.Add(Me.btn_02)
        Me.Controls.Add(Me.btn_01)
        Me.Name = "frm_EC1_34"
        Me.Text = "frm_EC1_34"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeLZ As System.Windows.Forms.TreeView
    Friend WithEvents lab_03 As System.Windows.Forms.Label
    Friend WithEvents lab_01 As System.Windows.Forms.Label
    Friend WithEvents btn_02 As System.Windows.Forms.Button
    Friend WithEvents btn_01 As System.Windows.Forms.Button
    Friend WithEvents lab_02 As System.Windows.Forms.Label
    Friend WithEvents lab_04 As System.Windows.Forms.Label
    Friend WithEvents lab_06 As System.Windows.Forms.Label
    Friend WithEvents lab_05 As System.Windows.Forms.Label
    Friend WithEvents lab_08 As System.Windows.Forms.Label
    Friend WithEvents lab_07 As System.Windows.Forms.Label
End Class

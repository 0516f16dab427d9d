Partial Public Class TabCell
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lab_Cell As System.Windows.Forms.Label
    Friend WithEvents txt_Cell As MyControls.MyTextBox
    Friend WithEvents MyToolTip As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lab_Cell = New System.Windows.Forms.Label
        Me.txt_Cell = New MyControls.MyTextBox
        Me.MyToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lab_Cell
        '
        Me.lab_Cell.BackColor = System.Drawing.SystemColors.Control
        Me.lab_Cell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_Cell.Location = New System.Drawing.Point(0, 0)
        Me.lab_Cell.Name = "lab_Cell"
        Me.lab_Cell.Size = New System.Drawing.Size(45, 20)
        Me.lab_Cell.TabIndex = 11
        Me.lab_Cell.Tag = "6"
        Me.lab_Cell.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Cell
        '
        Me.txt_Cell.DefaultValue = Nothing
        Me.txt_Cell.DiplayText = Nothing
        Me.txt_Cell.ErrorNr = 0
        Me.txt_Cell.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Cell.Format = Nothing
        Me.txt_Cell.GrpIndex = 0
        Me.txt_Cell.InputTyp = 0
        Me.txt_Cell.Linked = Nothing
        Me.txt_Cell.Location = New System.Drawing.Point(0, 0)
        Me.txt_Cell.MaxDef = 0
        Me.txt_Cell.MaxDefInclude = False
        Me.txt_Cell.MinDef = 0
        Me.txt_Cell.MinDefInclude = False
        Me.txt_Cell.MustInput = False
        Me.txt_Cell.Name = "txt_Cell"
        Me.txt_Cell.Size = New System.Drawing.Size(45, 20)
        Me.txt_Cell.TabIndex = 12
        Me.txt_Cell.Text = ""
        Me.txt_Cell.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MyToolTip
        '
        Me.MyToolTip.AutoPopDelay = 5000
        Me.MyToolTip.InitialDelay = 1
        Me.MyToolTip.ReshowDelay = 100
        '
        'TabCell
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lab_Cell)
        Me.Controls.Add(Me.txt_Cell)
        Me.Name = "TabCell"
        Me.Size = New System.Drawing.Size(80, 75)
        Me.ResumeLayout(False)

    End Sub

End Class

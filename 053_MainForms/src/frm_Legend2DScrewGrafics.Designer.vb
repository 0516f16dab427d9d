<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Legend2DScrewGrafics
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
        Me.MyPicBox = New System.Windows.Forms.PictureBox
        CType(Me.MyPicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MyPicBox
        '
        Me.MyPicBox.Location = New System.Drawing.Point(196, 2)
        Me.MyPicBox.Name = "MyPicBox"
        Me.MyPicBox.Size = New System.Drawing.Size(218, 232)
        Me.MyPicBox.TabIndex = 0
        Me.MyPicBox.TabStop = False
        '
        'frm_Legend2DScrewGrafics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(183, 64)
        Me.ControlBox = False
        Me.Controls.Add(Me.MyPicBox)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Legend2DScrewGrafics"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frm_Legend2DScrewGrafics"
        CType(Me.MyPicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyPicBox As System.Windows.Forms.PictureBox
End Class

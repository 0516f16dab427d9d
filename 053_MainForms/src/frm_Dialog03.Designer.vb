<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Dialog03
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt_PositionBeschreibung = New MyControls.MyTextBox()
        Me.txt_PositionBezeichnung = New MyControls.MyTextBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.lab_PositionBeschreibung = New System.Windows.Forms.Label()
        Me.lab_PositionBezeichnung = New System.Windows.Forms.Label()
        Me.lab_ModulName = New System.Windows.Forms.Label()
        Me.dd_ModulName = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'txt_PositionBeschreibung
        '
        Me.txt_PositionBeschreibung.DefaultValue = Nothing
        Me.txt_PositionBeschreibung.DiplayText = Nothing
        Me.txt_PositionBeschreibung.ErrorNr = 0
        Me.txt_PositionBeschreibung.Format = Nothing
        Me.txt_PositionBeschreibung.GrpIndex = 0
        Me.txt_PositionBeschreibung.InputTyp = 0
        Me.txt_PositionBeschreibung.Linked = Nothing
        Me.txt_PositionBeschreibung.Location = New System.Drawing.Point(192, 37)
        Me.txt_PositionBeschreibung.MaxDef = 0.0R
        Me.txt_PositionBeschreibung.MaxDefInclude = False
        Me.txt_PositionBeschreibung.MaxLength = 250
        Me.txt_PositionBeschreibung.MinDef = 0.0R
        Me.txt_PositionBeschreibung.MinDefInclude = False
        Me.txt_PositionBeschreibung.Multiline = True
        Me.txt_PositionBeschreibung.MustInput = False
        Me.txt_PositionBeschreibung.Name = "txt_PositionBeschreibung"
        Me.txt_PositionBeschreibung.Size = New System.Drawing.Size(360, 104)
        Me.txt_PositionBeschreibung.TabIndex = 17
        Me.txt_PositionBeschreibung.Text = "txt_PositionBeschreibung"
        '
        'txt_PositionBezeichnung
        '
        Me.txt_PositionBezeichnung.DefaultValue = Nothing
        Me.txt_PositionBezeichnung.DiplayText = Nothing
        Me.txt_PositionBezeichnung.ErrorNr = 0
        Me.txt_PositionBezeichnung.Format = Nothing
        Me.txt_PositionBezeichnung.GrpIndex = 0
        Me.txt_PositionBezeichnung.InputTyp = 0
        Me.txt_PositionBezeichnung.Linked = Nothing
        Me.txt_PositionBezeichnung.Location = New System.Drawing.Point(192, 13)
        Me.txt_PositionBezeichnung.MaxDef = 0.0R
        Me.txt_PositionBezeichnung.MaxDefInclude = False
        Me.txt_PositionBezeichnung.MaxLength = 50
        Me.txt_PositionBezeichnung.MinDef = 0.0R
        Me.txt_PositionBezeichnung.MinDefInclude = False
        Me.txt_PositionBezeichnung.MustInput = False
        Me.txt_PositionBezeichnung.Name = "txt_PositionBezeichnung"
        Me.txt_PositionBezeichnung.Size = New System.Drawing.Size(360, 20)
        Me.txt_PositionBezeichnung.TabIndex = 16
        Me.txt_PositionBezeichnung.Text = "txt_PositionBezeichnung"
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OK.Location = New System.Drawing.Point(16, 213)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(256, 28)
        Me.btn_OK.TabIndex = 15
        Me.btn_OK.Text = "btn_OK"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Cancel.Location = New System.Drawing.Point(296, 213)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(256, 28)
        Me.btn_Cancel.TabIndex = 14
        Me.btn_Cancel.Text = "btn_Cancel"
        '
        'lab_PositionBeschreibung
        '
        Me.lab_PositionBeschreibung.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lab_PositionBeschreibung.Location = New System.Drawing.Point(16, 41)
        Me.lab_PositionBeschreibung.Name = "lab_PositionBeschreibung"
        Me.lab_PositionBeschreibung.Size = New System.Drawing.Size(176, 16)
        Me.lab_PositionBeschreibung.TabIndex = 13
        Me.lab_PositionBeschreibung.Text = "lab_PositionBeschreibung"
        '
        'lab_PositionBezeichnung
        '
        Me.lab_PositionBezeichnung.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lab_PositionBezeichnung.Location = New System.Drawing.Point(16, 13)
        Me.lab_PositionBezeichnung.Name = "lab_PositionBezeichnung"
        Me.lab_PositionBezeichnung.Size = New System.Drawing.Size(176, 16)
        Me.lab_PositionBezeichnung.TabIndex = 12
        Me.lab_PositionBezeichnung.Text = "lab_PositionBezeichnung"
        '
        'lab_ModulName
        '
        Me.lab_ModulName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lab_ModulName.Location = New System.Drawing.Point(16, 152)
        Me.lab_ModulName.Name = "lab_ModulName"
        Me.lab_ModulName.Size = New System.Drawing.Size(176, 16)
        Me.lab_ModulName.TabIndex = 18
        Me.lab_ModulName.Text = "lab_ModulName"
        '
        'dd_ModulName
        '
        Me.dd_ModulName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dd_ModulName.Location = New System.Drawing.Point(192, 148)
        Me.dd_ModulName.Name = "dd_ModulName"
        Me.dd_ModulName.Size = New System.Drawing.Size(360, 21)
        Me.dd_ModulName.TabIndex = 19
        '
        'frm_Dialog03
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(568, 254)
        Me.Controls.Add(Me.dd_ModulName)
        Me.Controls.Add(Me.lab_ModulName)
        Me.Controls.Add(Me.txt_PositionBeschreibung)
        Me.Controls.Add(Me.txt_PositionBezeichnung)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.lab_PositionBeschreibung)
        Me.Controls.Add(Me.lab_PositionBezeichnung)
        Me.Name = "frm_Dialog03"
        Me.Text = "frm_Dialog03"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents txt_PositionBeschreibung As MyControls.MyTextBox
    Friend WithEvents txt_PositionBezeichnung As MyControls.MyTextBox
    Friend WithEvents lab_PositionBeschreibung As System.Windows.Forms.Label
    Friend WithEvents lab_PositionBezeichnung As System.Windows.Forms.Label
    Friend WithEvents lab_ModulName As System.Windows.Forms.Label
    Friend WithEvents dd_ModulName As System.Windows.Forms.ComboBox
End Class

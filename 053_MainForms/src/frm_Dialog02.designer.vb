<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Dialog02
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Dialog02))
        Me.lab_ProjektBezeichnung = New System.Windows.Forms.Label
        Me.lab_ProjektBeschreibung = New System.Windows.Forms.Label
        Me.btn_Directory = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.lab_Directory = New System.Windows.Forms.Label
        Me.txt_ProjektBezeichnung = New MyControls.MyTextBox
        Me.txt_ProjektBeschreibung = New MyControls.MyTextBox
        Me.txt_SelectedDirectory = New MyControls.MyTextBox
        Me.SuspendLayout()
        '
        'lab_ProjektBezeichnung
        '
        Me.lab_ProjektBezeichnung.AccessibleDescription = resources.GetString("lab_ProjektBezeichnung.AccessibleDescription")
        Me.lab_ProjektBezeichnung.AccessibleName = resources.GetString("lab_ProjektBezeichnung.AccessibleName")
        Me.lab_ProjektBezeichnung.Anchor = CType(resources.GetObject("lab_ProjektBezeichnung.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lab_ProjektBezeichnung.AutoSize = CType(resources.GetObject("lab_ProjektBezeichnung.AutoSize"), Boolean)
        Me.lab_ProjektBezeichnung.Dock = CType(resources.GetObject("lab_ProjektBezeichnung.Dock"), System.Windows.Forms.DockStyle)
        Me.lab_ProjektBezeichnung.Enabled = CType(resources.GetObject("lab_ProjektBezeichnung.Enabled"), Boolean)
        Me.lab_ProjektBezeichnung.Font = CType(resources.GetObject("lab_ProjektBezeichnung.Font"), System.Drawing.Font)
        Me.lab_ProjektBezeichnung.Image = CType(resources.GetObject("lab_ProjektBezeichnung.Image"), System.Drawing.Image)
        Me.lab_ProjektBezeichnung.ImageAlign = CType(resources.GetObject("lab_ProjektBezeichnung.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lab_ProjektBezeichnung.ImageIndex = CType(resources.GetObject("lab_ProjektBezeichnung.ImageIndex"), Integer)
        Me.lab_ProjektBezeichnung.ImeMode = CType(resources.GetObject("lab_ProjektBezeichnung.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lab_ProjektBezeichnung.Location = CType(resources.GetObject("lab_ProjektBezeichnung.Location"), System.Drawing.Point)
        Me.lab_ProjektBezeichnung.Name = "lab_ProjektBezeichnung"
        Me.lab_ProjektBezeichnung.RightToLeft = CType(resources.GetObject("lab_ProjektBezeichnung.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lab_ProjektBezeichnung.Size = CType(resources.GetObject("lab_ProjektBezeichnung.Size"), System.Drawing.Size)
        Me.lab_ProjektBezeichnung.TabIndex = CType(resources.GetObject("lab_ProjektBezeichnung.TabIndex"), Integer)
        Me.lab_ProjektBezeichnung.Text = resources.GetString("lab_ProjektBezeichnung.Text")
        Me.lab_ProjektBezeichnung.TextAlign = CType(resources.GetObject("lab_ProjektBezeichnung.TextAlign"), System.Drawing.ContentAlignment)
        Me.lab_ProjektBezeichnung.Visible = CType(resources.GetObject("lab_ProjektBezeichnung.Visible"), Boolean)
        '
        'lab_ProjektBeschreibung
        '
        Me.lab_ProjektBeschreibung.AccessibleDescription = resources.GetString("lab_ProjektBeschreibung.AccessibleDescription")
        Me.lab_ProjektBeschreibung.AccessibleName = resources.GetString("lab_ProjektBeschreibung.AccessibleName")
        Me.lab_ProjektBeschreibung.Anchor = CType(resources.GetObject("lab_ProjektBeschreibung.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lab_ProjektBeschreibung.AutoSize = CType(resources.GetObject("lab_ProjektBeschreibung.AutoSize"), Boolean)
        Me.lab_ProjektBeschreibung.Dock = CType(resources.GetObject("lab_ProjektBeschreibung.Dock"), System.Windows.Forms.DockStyle)
        Me.lab_ProjektBeschreibung.Enabled = CType(resources.GetObject("lab_ProjektBeschreibung.Enabled"), Boolean)
        Me.lab_ProjektBeschreibung.Font = CType(resources.GetObject("lab_ProjektBeschreibung.Font"), System.Drawing.Font)
        Me.lab_ProjektBeschreibung.Image = CType(resources.GetObject("lab_ProjektBeschreibung.Image"), System.Drawing.Image)
        Me.lab_ProjektBeschreibung.ImageAlign = CType(resources.GetObject("lab_ProjektBeschreibung.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lab_ProjektBeschreibung.ImageIndex = CType(resources.GetObject("lab_ProjektBeschreibung.ImageIndex"), Integer)
        Me.lab_ProjektBeschreibung.ImeMode = CType(resources.GetObject("lab_ProjektBeschreibung.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lab_ProjektBeschreibung.Location = CType(resources.GetObject("lab_ProjektBeschreibung.Location"), System.Drawing.Point)
        Me.lab_ProjektBeschreibung.Name = "lab_ProjektBeschreibung"
        Me.lab_ProjektBeschreibung.RightToLeft = CType(resources.GetObject("lab_ProjektBeschreibung.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lab_ProjektBeschreibung.Size = CType(resources.GetObject("lab_ProjektBeschreibung.Size"), System.Drawing.Size)
        Me.lab_ProjektBeschreibung.TabIndex = CType(resources.GetObject("lab_ProjektBeschreibung.TabIndex"), Integer)
        Me.lab_ProjektBeschreibung.Text = resources.GetString("lab_ProjektBeschreibung.Text")
        Me.lab_ProjektBeschreibung.TextAlign = CType(resources.GetObject("lab_ProjektBeschreibung.TextAlign"), System.Drawing.ContentAlignment)
        Me.lab_ProjektBeschreibung.Visible = CType(resources.GetObject("lab_ProjektBeschreibung.Visible"), Boolean)
        '
        'btn_Directory
        '
        Me.btn_Directory.AccessibleDescription = resources.GetString("btn_Directory.AccessibleDescription")
        Me.btn_Directory.AccessibleName = resources.GetString("btn_Directory.AccessibleName")
        Me.btn_Directory.Anchor = CType(resources.GetObject("btn_Directory.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btn_Directory.BackgroundImage = CType(resources.GetObject("btn_Directory.BackgroundImage"), System.Drawing.Image)
        Me.btn_Directory.Dock = CType(resources.GetObject("btn_Directory.Dock"), System.Windows.Forms.DockStyle)
        Me.btn_Directory.Enabled = CType(resources.GetObject("btn_Directory.Enabled"), Boolean)
        Me.btn_Directory.FlatStyle = CType(resources.GetObject("btn_Directory.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btn_Directory.Font = CType(resources.GetObject("btn_Directory.Font"), System.Drawing.Font)
        Me.btn_Directory.Image = CType(resources.GetObject("btn_Directory.Image"), System.Drawing.Image)
        Me.btn_Directory.ImageAlign = CType(resources.GetObject("btn_Directory.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btn_Directory.ImageIndex = CType(resources.GetObject("btn_Directory.ImageIndex"), Integer)
        Me.btn_Directory.ImeMode = CType(resources.GetObject("btn_Directory.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btn_Directory.Location = CType(resources.GetObject("btn_Directory.Location"), System.Drawing.Point)
        Me.btn_Directory.Name = "btn_Directory"
        Me.btn_Directory.RightToLeft = CType(resources.GetObject("btn_Directory.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btn_Directory.Size = CType(resources.GetObject("btn_Directory.Size"), System.Drawing.Size)
        Me.btn_Directory.TabIndex = CType(resources.GetObject("btn_Directory.TabIndex"), Integer)
        Me.btn_Directory.Text = resources.GetString("btn_Directory.Text")
        Me.btn_Directory.TextAlign = CType(resources.GetObject("btn_Directory.TextAlign"), System.Drawing.ContentAlignment)
        Me.btn_Directory.Visible = CType(resources.GetObject("btn_Directory.Visible"), Boolean)
        '
        'btn_Cancel
        '
        Me.btn_Cancel.AccessibleDescription = resources.GetString("btn_Cancel.AccessibleDescription")
        Me.btn_Cancel.AccessibleName = resources.GetString("btn_Cancel.AccessibleName")
        Me.btn_Cancel.Anchor = CType(resources.GetObject("btn_Cancel.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btn_Cancel.BackgroundImage = CType(resources.GetObject("btn_Cancel.BackgroundImage"), System.Drawing.Image)
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Dock = CType(resources.GetObject("btn_Cancel.Dock"), System.Windows.Forms.DockStyle)
        Me.btn_Cancel.Enabled = CType(resources.GetObject("btn_Cancel.Enabled"), Boolean)
        Me.btn_Cancel.FlatStyle = CType(resources.GetObject("btn_Cancel.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btn_Cancel.Font = CType(resources.GetObject("btn_Cancel.Font"), System.Drawing.Font)
        Me.btn_Cancel.Image = CType(resources.GetObject("btn_Cancel.Image"), System.Drawing.Image)
        Me.btn_Cancel.ImageAlign = CType(resources.GetObject("btn_Cancel.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btn_Cancel.ImageIndex = CType(resources.GetObject("btn_Cancel.ImageIndex"), Integer)
        Me.btn_Cancel.ImeMode = CType(resources.GetObject("btn_Cancel.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btn_Cancel.Location = CType(resources.GetObject("btn_Cancel.Location"), System.Drawing.Point)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.RightToLeft = CType(resources.GetObject("btn_Cancel.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btn_Cancel.Size = CType(resources.GetObject("btn_Cancel.Size"), System.Drawing.Size)
        Me.btn_Cancel.TabIndex = CType(resources.GetObject("btn_Cancel.TabIndex"), Integer)
        Me.btn_Cancel.Text = resources.GetString("btn_Cancel.Text")
        Me.btn_Cancel.TextAlign = CType(resources.GetObject("btn_Cancel.TextAlign"), System.Drawing.ContentAlignment)
        Me.btn_Cancel.Visible = CType(resources.GetObject("btn_Cancel.Visible"), Boolean)
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleDescription = resources.GetString("btn_OK.AccessibleDescription")
        Me.btn_OK.AccessibleName = resources.GetString("btn_OK.AccessibleName")
        Me.btn_OK.Anchor = CType(resources.GetObject("btn_OK.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackgroundImage = CType(resources.GetObject("btn_OK.BackgroundImage"), System.Drawing.Image)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_OK.Dock = CType(resources.GetObject("btn_OK.Dock"), System.Windows.Forms.DockStyle)
        Me.btn_OK.Enabled = CType(resources.GetObject("btn_OK.Enabled"), Boolean)
        Me.btn_OK.FlatStyle = CType(resources.GetObject("btn_OK.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btn_OK.Font = CType(resources.GetObject("btn_OK.Font"), System.Drawing.Font)
        Me.btn_OK.Image = CType(resources.GetObject("btn_OK.Image"), System.Drawing.Image)
        Me.btn_OK.ImageAlign = CType(resources.GetObject("btn_OK.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btn_OK.ImageIndex = CType(resources.GetObject("btn_OK.ImageIndex"), Integer)
        Me.btn_OK.ImeMode = CType(resources.GetObject("btn_OK.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btn_OK.Location = CType(resources.GetObject("btn_OK.Location"), System.Drawing.Point)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.RightToLeft = CType(resources.GetObject("btn_OK.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btn_OK.Size = CType(resources.GetObject("btn_OK.Size"), System.Drawing.Size)
        Me.btn_OK.TabIndex = CType(resources.GetObject("btn_OK.TabIndex"), Integer)
        Me.btn_OK.Text = resources.GetString("btn_OK.Text")
        Me.btn_OK.TextAlign = CType(resources.GetObject("btn_OK.TextAlign"), System.Drawing.ContentAlignment)
        Me.btn_OK.Visible = CType(resources.GetObject("btn_OK.Visible"), Boolean)
        '
        'lab_Directory
        '
        Me.lab_Directory.AccessibleDescription = resources.GetString("lab_Directory.AccessibleDescription")
        Me.lab_Directory.AccessibleName = resources.GetString("lab_Directory.AccessibleName")
        Me.lab_Directory.Anchor = CType(resources.GetObject("lab_Directory.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lab_Directory.AutoSize = CType(resources.GetObject("lab_Directory.AutoSize"), Boolean)
        Me.lab_Directory.Dock = CType(resources.GetObject("lab_Directory.Dock"), System.Windows.Forms.DockStyle)
        Me.lab_Directory.Enabled = CType(resources.GetObject("lab_Directory.Enabled"), Boolean)
        Me.lab_Directory.Font = CType(resources.GetObject("lab_Directory.Font"), System.Drawing.Font)
        Me.lab_Directory.Image = CType(resources.GetObject("lab_Directory.Image"), System.Drawing.Image)
        Me.lab_Directory.ImageAlign = CType(resources.GetObject("lab_Directory.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lab_Directory.ImageIndex = CType(resources.GetObject("lab_Directory.ImageIndex"), Integer)
        Me.lab_Directory.ImeMode = CType(resources.GetObject("lab_Directory.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lab_Directory.Location = CType(resources.GetObject("lab_Directory.Location"), System.Drawing.Point)
        Me.lab_Directory.Name = "lab_Directory"
        Me.lab_Directory.RightToLeft = CType(resources.GetObject("lab_Directory.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lab_Directory.Size = CType(resources.GetObject("lab_Directory.Size"), System.Drawing.Size)
        Me.lab_Directory.TabIndex = CType(resources.GetObject("lab_Directory.TabIndex"), Integer)
        Me.lab_Directory.Text = resources.GetString("lab_Directory.Text")
        Me.lab_Directory.TextAlign = CType(resources.GetObject("lab_Directory.TextAlign"), System.Drawing.ContentAlignment)
        Me.lab_Directory.Visible = CType(resources.GetObject("lab_Directory.Visible"), Boolean)
        '
        'txt_ProjektBezeichnung
        '
        Me.txt_ProjektBezeichnung.AccessibleDescription = resources.GetString("txt_ProjektBezeichnung.AccessibleDescription")
        Me.txt_ProjektBezeichnung.AccessibleName = resources.GetString("txt_ProjektBezeichnung.AccessibleName")
        Me.txt_ProjektBezeichnung.Anchor = CType(resources.GetObject("txt_ProjektBezeichnung.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txt_ProjektBezeichnung.AutoSize = CType(resources.GetObject("txt_ProjektBezeichnung.AutoSize"), Boolean)
        Me.txt_ProjektBezeichnung.BackgroundImage = CType(resources.GetObject("txt_ProjektBezeichnung.BackgroundImage"), System.Drawing.Image)
        Me.txt_ProjektBezeichnung.DefaultValue = Nothing
        Me.txt_ProjektBezeichnung.DiplayText = Nothing
        Me.txt_ProjektBezeichnung.Dock = CType(resources.GetObject("txt_ProjektBezeichnung.Dock"), System.Windows.Forms.DockStyle)
        Me.txt_ProjektBezeichnung.Enabled = CType(resources.GetObject("txt_ProjektBezeichnung.Enabled"), Boolean)
        Me.txt_ProjektBezeichnung.ErrorNr = 0
        Me.txt_ProjektBezeichnung.Font = CType(resources.GetObject("txt_ProjektBezeichnung.Font"), System.Drawing.Font)
        Me.txt_ProjektBezeichnung.Format = Nothing
        Me.txt_ProjektBezeichnung.GrpIndex = 0
        Me.txt_ProjektBezeichnung.ImeMode = CType(resources.GetObject("txt_ProjektBezeichnung.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txt_ProjektBezeichnung.InputTyp = 0
        Me.txt_ProjektBezeichnung.Linked = Nothing
        Me.txt_ProjektBezeichnung.Location = CType(resources.GetObject("txt_ProjektBezeichnung.Location"), System.Drawing.Point)
        Me.txt_ProjektBezeichnung.MaxDef = 0.0R
        Me.txt_ProjektBezeichnung.MaxDefInclude = False
        Me.txt_ProjektBezeichnung.MaxLength = CType(resources.GetObject("txt_ProjektBezeichnung.MaxLength"), Integer)
        Me.txt_ProjektBezeichnung.MinDef = 0.0R
        Me.txt_ProjektBezeichnung.MinDefInclude = False
        Me.txt_ProjektBezeichnung.Multiline = CType(resources.GetObject("txt_ProjektBezeichnung.Multiline"), Boolean)
        Me.txt_ProjektBezeichnung.MustInput = False
        Me.txt_ProjektBezeichnung.Name = "txt_ProjektBezeichnung"
        Me.txt_ProjektBezeichnung.PasswordChar = CType(resources.GetObject("txt_ProjektBezeichnung.PasswordChar"), Char)
        Me.txt_ProjektBezeichnung.RightToLeft = CType(resources.GetObject("txt_ProjektBezeichnung.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txt_ProjektBezeichnung.ScrollBars = CType(resources.GetObject("txt_ProjektBezeichnung.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txt_ProjektBezeichnung.Size = CType(resources.GetObject("txt_ProjektBezeichnung.Size"), System.Drawing.Size)
        Me.txt_ProjektBezeichnung.TabIndex = CType(resources.GetObject("txt_ProjektBezeichnung.TabIndex"), Integer)
        Me.txt_ProjektBezeichnung.Text = resources.GetString("txt_ProjektBezeichnung.Text")
        Me.txt_ProjektBezeichnung.TextAlign = CType(resources.GetObject("txt_ProjektBezeichnung.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txt_ProjektBezeichnung.Visible = CType(resources.GetObject("txt_ProjektBezeichnung.Visible"), Boolean)
        Me.txt_ProjektBezeichnung.WordWrap = CType(resources.GetObject("txt_ProjektBezeichnung.WordWrap"), Boolean)
        '
        'txt_ProjektBeschreibung
        '
        Me.txt_ProjektBeschreibung.AccessibleDescription = resources.GetString("txt_ProjektBeschreibung.AccessibleDescription")
        Me.txt_ProjektBeschreibung.AccessibleName = resources.GetString("txt_ProjektBeschreibung.AccessibleName")
        Me.txt_ProjektBeschreibung.Anchor = CType(resources.GetObject("txt_ProjektBeschreibung.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txt_ProjektBeschreibung.AutoSize = CType(resources.GetObject("txt_ProjektBeschreibung.AutoSize"), Boolean)
        Me.txt_ProjektBeschreibung.BackgroundImage = CType(resources.GetObject("txt_ProjektBeschreibung.BackgroundImage"), System.Drawing.Image)
        Me.txt_ProjektBeschreibung.DefaultValue = Nothing
        Me.txt_ProjektBeschreibung.DiplayText = Nothing
        Me.txt_ProjektBeschreibung.Dock = CType(resources.GetObject("txt_ProjektBeschreibung.Dock"), System.Windows.Forms.DockStyle)
        Me.txt_ProjektBeschreibung.Enabled = CType(resources.GetObject("txt_ProjektBeschreibung.Enabled"), Boolean)
        Me.txt_ProjektBeschreibung.ErrorNr = 0
        Me.txt_ProjektBeschreibung.Font = CType(resources.GetObject("txt_ProjektBeschreibung.Font"), System.Drawing.Font)
        Me.txt_ProjektBeschreibung.Format = Nothing
        Me.txt_ProjektBeschreibung.GrpIndex = 0
        Me.txt_ProjektBeschreibung.ImeMode = CType(resources.GetObject("txt_ProjektBeschreibung.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txt_ProjektBeschreibung.InputTyp = 0
        Me.txt_ProjektBeschreibung.Linked = Nothing
        Me.txt_ProjektBeschreibung.Location = CType(resources.GetObject("txt_ProjektBeschreibung.Location"), System.Drawing.Point)
        Me.txt_ProjektBeschreibung.MaxDef = 0.0R
        Me.txt_ProjektBeschreibung.MaxDefInclude = False
        Me.txt_ProjektBeschreibung.MaxLength = CType(resources.GetObject("txt_ProjektBeschreibung.MaxLength"), Integer)
        Me.txt_ProjektBeschreibung.MinDef = 0.0R
        Me.txt_ProjektBeschreibung.MinDefInclude = False
        Me.txt_ProjektBeschreibung.Multiline = CType(resources.GetObject("txt_ProjektBeschreibung.Multiline"), Boolean)
        Me.txt_ProjektBeschreibung.MustInput = False
        Me.txt_ProjektBeschreibung.Name = "txt_ProjektBeschreibung"
        Me.txt_ProjektBeschreibung.PasswordChar = CType(resources.GetObject("txt_ProjektBeschreibung.PasswordChar"), Char)
        Me.txt_ProjektBeschreibung.RightToLeft = CType(resources.GetObject("txt_ProjektBeschreibung.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txt_ProjektBeschreibung.ScrollBars = CType(resources.GetObject("txt_ProjektBeschreibung.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txt_ProjektBeschreibung.Size = CType(resources.GetObject("txt_ProjektBeschreibung.Size"), System.Drawing.Size)
        Me.txt_ProjektBeschreibung.TabIndex = CType(resources.GetObject("txt_ProjektBeschreibung.TabIndex"), Integer)
        Me.txt_ProjektBeschreibung.Text = resources.GetString("txt_ProjektBeschreibung.Text")
        Me.txt_ProjektBeschreibung.TextAlign = CType(resources.GetObject("txt_ProjektBeschreibung.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txt_ProjektBeschreibung.Visible = CType(resources.GetObject("txt_ProjektBeschreibung.Visible"), Boolean)
        Me.txt_ProjektBeschreibung.WordWrap = CType(resources.GetObject("txt_ProjektBeschreibung.WordWrap"), Boolean)
        '
        'txt_SelectedDirectory
        '
        Me.txt_SelectedDirectory.AccessibleDescription = resources.GetString("txt_SelectedDirectory.AccessibleDescription")
        Me.txt_SelectedDirectory.AccessibleName = resources.GetString("txt_SelectedDirectory.AccessibleName")
        Me.txt_SelectedDirectory.Anchor = CType(resources.GetObject("txt_SelectedDirectory.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txt_SelectedDirectory.AutoSize = CType(resources.GetObject("txt_SelectedDirectory.AutoSize"), Boolean)
        Me.txt_SelectedDirectory.BackColor = System.Drawing.SystemColors.Control
        Me.txt_SelectedDirectory.BackgroundImage = CType(resources.GetObject("txt_SelectedDirectory.BackgroundImage"), System.Drawing.Image)
        Me.txt_SelectedDirectory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SelectedDirectory.DefaultValue = Nothing
        Me.txt_SelectedDirectory.DiplayText = Nothing
        Me.txt_SelectedDirectory.Dock = CType(resources.GetObject("txt_SelectedDirectory.Dock"), System.Windows.Forms.DockStyle)
        Me.txt_SelectedDirectory.Enabled = CType(resources.GetObject("txt_SelectedDirectory.Enabled"), Boolean)
        Me.txt_SelectedDirectory.ErrorNr = 0
        Me.txt_SelectedDirectory.Font = CType(resources.GetObject("txt_SelectedDirectory.Font"), System.Drawing.Font)
        Me.txt_SelectedDirectory.Format = Nothing
        Me.txt_SelectedDirectory.GrpIndex = 0
        Me.txt_SelectedDirectory.ImeMode = CType(resources.GetObject("txt_SelectedDirectory.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txt_SelectedDirectory.InputTyp = 0
        Me.txt_SelectedDirectory.Linked = Nothing
        Me.txt_SelectedDirectory.Location = CType(resources.GetObject("txt_SelectedDirectory.Location"), System.Drawing.Point)
        Me.txt_SelectedDirectory.MaxDef = 0.0R
        Me.txt_SelectedDirectory.MaxDefInclude = False
        Me.txt_SelectedDirectory.MaxLength = CType(resources.GetObject("txt_SelectedDirectory.MaxLength"), Integer)
        Me.txt_SelectedDirectory.MinDef = 0.0R
        Me.txt_SelectedDirectory.MinDefInclude = False
        Me.txt_SelectedDirectory.Multiline = CType(resources.GetObject("txt_SelectedDirectory.Multiline"), Boolean)
        Me.txt_SelectedDirectory.MustInput = False
        Me.txt_SelectedDirectory.Name = "txt_SelectedDirectory"
        Me.txt_SelectedDirectory.PasswordChar = CType(resources.GetObject("txt_SelectedDirectory.PasswordChar"), Char)
        Me.txt_SelectedDirectory.RightToLeft = CType(resources.GetObject("txt_SelectedDirectory.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txt_SelectedDirectory.ScrollBars = CType(resources.GetObject("txt_SelectedDirectory.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txt_SelectedDirectory.Size = CType(resources.GetObject("txt_SelectedDirectory.Size"), System.Drawing.Size)
        Me.txt_SelectedDirectory.TabIndex = CType(resources.GetObject("txt_SelectedDirectory.TabIndex"), Integer)
        Me.txt_SelectedDirectory.Text = resources.GetString("txt_SelectedDirectory.Text")
        Me.txt_SelectedDirectory.TextAlign = CType(resources.GetObject("txt_SelectedDirectory.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txt_SelectedDirectory.Visible = CType(resources.GetObject("txt_SelectedDirectory.Visible"), Boolean)
        Me.txt_SelectedDirectory.WordWrap = CType(resources.GetObject("txt_SelectedDirectory.WordWrap"), Boolean)
        '
        'frm_Dialog02
        '
        Me.AcceptButton() = Me.btn_OK
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton() = Me.btn_Cancel
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.txt_SelectedDirectory)
        Me.Controls.Add(Me.txt_ProjektBeschreibung)
        Me.Controls.Add(Me.txt_ProjektBezeichnung)
        Me.Controls.Add(Me.lab_Directory)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Directory)
        Me.Controls.Add(Me.lab_ProjektBeschreibung)
        Me.Controls.Add(Me.lab_ProjektBezeichnung)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.KeyPreview = True
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "frm_Dialog02"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Directory As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents lab_Directory As System.Windows.Forms.Label
    Friend WithEvents lab_ProjektBezeichnung As System.Windows.Forms.Label
    Friend WithEvents lab_ProjektBeschreibung As System.Windows.Forms.Label
    Friend WithEvents txt_ProjektBezeichnung As MyControls.MyTextBox
    Friend WithEvents txt_ProjektBeschreibung As MyControls.MyTextBox
    Friend WithEvents txt_SelectedDirectory As MyControls.MyTextBox

End Class

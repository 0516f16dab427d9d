<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PositionVerwaltung
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public WithEvents grp_PositionProperties As System.Windows.Forms.GroupBox
    Public WithEvents lab_CurPosBeschreibung As System.Windows.Forms.Label
    Public WithEvents txt_CurPosBeschreibung As MyControls.MyTextBox
    Public WithEvents txt_CurPosName As MyControls.MyTextBox
    Public WithEvents lab_CurPosName As System.Windows.Forms.Label
    Public WithEvents lab_CurPosStatusBerechnung As System.Windows.Forms.Label
    Public WithEvents lab_CurPosStatusNachweise As System.Windows.Forms.Label
    Public WithEvents lab_CurPosErgebnisse As System.Windows.Forms.Label
    Public WithEvents txt_CurPosStatusBerechnung As MyControls.MyTextBox
    Public WithEvents txt_CurPosStatusNachweise As MyControls.MyTextBox
    Public WithEvents txt_CurPosErgebnisse As MyControls.MyTextBox
    Public WithEvents imgList As System.Windows.Forms.ImageList
    Public WithEvents check_PosUmbenennen As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_PositionVerwaltung))
        Me.grp_PositionProperties = New System.Windows.Forms.GroupBox
        Me.check_PosUmbenennen = New System.Windows.Forms.CheckBox
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.txt_CurPosErgebnisse = New MyControls.MyTextBox
        Me.txt_CurPosStatusNachweise = New MyControls.MyTextBox
        Me.txt_CurPosStatusBerechnung = New MyControls.MyTextBox
        Me.lab_CurPosErgebnisse = New System.Windows.Forms.Label
        Me.lab_CurPosStatusNachweise = New System.Windows.Forms.Label
        Me.lab_CurPosStatusBerechnung = New System.Windows.Forms.Label
        Me.lab_CurPosBeschreibung = New System.Windows.Forms.Label
        Me.txt_CurPosBeschreibung = New MyControls.MyTextBox
        Me.txt_CurPosName = New MyControls.MyTextBox
        Me.lab_CurPosName = New System.Windows.Forms.Label
        Me.grp_PositionProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_PositionProperties
        '
        Me.grp_PositionProperties.Controls.Add(Me.check_PosUmbenennen)
        Me.grp_PositionProperties.Controls.Add(Me.txt_CurPosErgebnisse)
        Me.grp_PositionProperties.Controls.Add(Me.txt_CurPosStatusNachweise)
        Me.grp_PositionProperties.Controls.Add(Me.txt_CurPosStatusBerechnung)
        Me.grp_PositionProperties.Controls.Add(Me.lab_CurPosErgebnisse)
        Me.grp_PositionProperties.Controls.Add(Me.lab_CurPosStatusNachweise)
        Me.grp_PositionProperties.Controls.Add(Me.lab_CurPosStatusBerechnung)
        Me.grp_PositionProperties.Controls.Add(Me.lab_CurPosBeschreibung)
        Me.grp_PositionProperties.Controls.Add(Me.txt_CurPosBeschreibung)
        Me.grp_PositionProperties.Controls.Add(Me.txt_CurPosName)
        Me.grp_PositionProperties.Controls.Add(Me.lab_CurPosName)
        Me.grp_PositionProperties.Location = New System.Drawing.Point(5, 10)
        Me.grp_PositionProperties.Name = "grp_PositionProperties"
        Me.grp_PositionProperties.Size = New System.Drawing.Size(625, 290)
        Me.grp_PositionProperties.TabIndex = 0
        Me.grp_PositionProperties.TabStop = False
        Me.grp_PositionProperties.Text = "grp_PositionProperties"
        '
        'check_PosUmbenennen
        '
        Me.check_PosUmbenennen.Appearance = System.Windows.Forms.Appearance.Button
        Me.check_PosUmbenennen.ImageIndex = 0
        Me.check_PosUmbenennen.ImageList = Me.imgList
        Me.check_PosUmbenennen.Location = New System.Drawing.Point(584, 28)
        Me.check_PosUmbenennen.Name = "check_PosUmbenennen"
        Me.check_PosUmbenennen.Size = New System.Drawing.Size(31, 32)
        Me.check_PosUmbenennen.TabIndex = 33
        '
        'imgList
        '
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'txt_CurPosErgebnisse
        '
        Me.txt_CurPosErgebnisse.DefaultValue = Nothing
        Me.txt_CurPosErgebnisse.DiplayText = Nothing
        Me.txt_CurPosErgebnisse.Enabled = False
        Me.txt_CurPosErgebnisse.ErrorNr = 0
        Me.txt_CurPosErgebnisse.Format = Nothing
        Me.txt_CurPosErgebnisse.GrpIndex = 0
        Me.txt_CurPosErgebnisse.InputTyp = 0
        Me.txt_CurPosErgebnisse.Linked = Nothing
        Me.txt_CurPosErgebnisse.Location = New System.Drawing.Point(216, 248)
        Me.txt_CurPosErgebnisse.MaxDef = 0
        Me.txt_CurPosErgebnisse.MaxDefInclude = False
        Me.txt_CurPosErgebnisse.MaxLength = 50
        Me.txt_CurPosErgebnisse.MinDef = 0
        Me.txt_CurPosErgebnisse.MinDefInclude = False
        Me.txt_CurPosErgebnisse.MustInput = False
        Me.txt_CurPosErgebnisse.Name = "txt_CurPosErgebnisse"
        Me.txt_CurPosErgebnisse.Size = New System.Drawing.Size(360, 20)
        Me.txt_CurPosErgebnisse.TabIndex = 32
        Me.txt_CurPosErgebnisse.Text = "txt_CurPosErgebnisse"
        '
        'txt_CurPosStatusNachweise
        '
        Me.txt_CurPosStatusNachweise.DefaultValue = Nothing
        Me.txt_CurPosStatusNachweise.DiplayText = Nothing
        Me.txt_CurPosStatusNachweise.Enabled = False
        Me.txt_CurPosStatusNachweise.ErrorNr = 0
        Me.txt_CurPosStatusNachweise.Format = Nothing
        Me.txt_CurPosStatusNachweise.GrpIndex = 0
        Me.txt_CurPosStatusNachweise.InputTyp = 0
        Me.txt_CurPosStatusNachweise.Linked = Nothing
        Me.txt_CurPosStatusNachweise.Location = New System.Drawing.Point(216, 216)
        Me.txt_CurPosStatusNachweise.MaxDef = 0
        Me.txt_CurPosStatusNachweise.MaxDefInclude = False
        Me.txt_CurPosStatusNachweise.MaxLength = 50
        Me.txt_CurPosStatusNachweise.MinDef = 0
        Me.txt_CurPosStatusNachweise.MinDefInclude = False
        Me.txt_CurPosStatusNachweise.MustInput = False
        Me.txt_CurPosStatusNachweise.Name = "txt_CurPosStatusNachweise"
        Me.txt_CurPosStatusNachweise.Size = New System.Drawing.Size(360, 20)
        Me.txt_CurPosStatusNachweise.TabIndex = 31
        Me.txt_CurPosStatusNachweise.Text = "txt_CurPosStatusNachweise"
        '
        'txt_CurPosStatusBerechnung
        '
        Me.txt_CurPosStatusBerechnung.DefaultValue = Nothing
        Me.txt_CurPosStatusBerechnung.DiplayText = Nothing
        Me.txt_CurPosStatusBerechnung.Enabled = False
        Me.txt_CurPosStatusBerechnung.ErrorNr = 0
        Me.txt_CurPosStatusBerechnung.Format = Nothing
        Me.txt_CurPosStatusBerechnung.GrpIndex = 0
        Me.txt_CurPosStatusBerechnung.InputTyp = 0
        Me.txt_CurPosStatusBerechnung.Linked = Nothing
        Me.txt_CurPosStatusBerechnung.Location = New System.Drawing.Point(216, 184)
        Me.txt_CurPosStatusBerechnung.MaxDef = 0
        Me.txt_CurPosStatusBerechnung.MaxDefInclude = False
        Me.txt_CurPosStatusBerechnung.MaxLength = 50
        Me.txt_CurPosStatusBerechnung.MinDef = 0
        Me.txt_CurPosStatusBerechnung.MinDefInclude = False
        Me.txt_CurPosStatusBerechnung.MustInput = False
        Me.txt_CurPosStatusBerechnung.Name = "txt_CurPosStatusBerechnung"
        Me.txt_CurPosStatusBerechnung.Size = New System.Drawing.Size(360, 20)
        Me.txt_CurPosStatusBerechnung.TabIndex = 30
        Me.txt_CurPosStatusBerechnung.Text = "txt_CurPosStatusBerechnung"
        '
        'lab_CurPosErgebnisse
        '
        Me.lab_CurPosErgebnisse.Location = New System.Drawing.Point(8, 252)
        Me.lab_CurPosErgebnisse.Name = "lab_CurPosErgebnisse"
        Me.lab_CurPosErgebnisse.Size = New System.Drawing.Size(200, 16)
        Me.lab_CurPosErgebnisse.TabIndex = 29
        Me.lab_CurPosErgebnisse.Text = "lab_CurPosErgebnisse"
        '
        'lab_CurPosStatusNachweise
        '
        Me.lab_CurPosStatusNachweise.Location = New System.Drawing.Point(8, 220)
        Me.lab_CurPosStatusNachweise.Name = "lab_CurPosStatusNachweise"
        Me.lab_CurPosStatusNachweise.Size = New System.Drawing.Size(200, 16)
        Me.lab_CurPosStatusNachweise.TabIndex = 28
        Me.lab_CurPosStatusNachweise.Text = "lab_CurPosStatusNachweise"
        '
        'lab_CurPosStatusBerechnung
        '
        Me.lab_CurPosStatusBerechnung.Location = New System.Drawing.Point(8, 188)
        Me.lab_CurPosStatusBerechnung.Name = "lab_CurPosStatusBerechnung"
        Me.lab_CurPosStatusBerechnung.Size = New System.Drawing.Size(200, 16)
        Me.lab_CurPosStatusBerechnung.TabIndex = 27
        Me.lab_CurPosStatusBerechnung.Text = "lab_CurPosStatusBerechnung"
        '
        'lab_CurPosBeschreibung
        '
        Me.lab_CurPosBeschreibung.Location = New System.Drawing.Point(8, 68)
        Me.lab_CurPosBeschreibung.Name = "lab_CurPosBeschreibung"
        Me.lab_CurPosBeschreibung.Size = New System.Drawing.Size(200, 16)
        Me.lab_CurPosBeschreibung.TabIndex = 26
        Me.lab_CurPosBeschreibung.Text = "lab_CurPosBeschreibung"
        '
        'txt_CurPosBeschreibung
        '
        Me.txt_CurPosBeschreibung.DefaultValue = Nothing
        Me.txt_CurPosBeschreibung.DiplayText = Nothing
        Me.txt_CurPosBeschreibung.ErrorNr = 0
        Me.txt_CurPosBeschreibung.Format = Nothing
        Me.txt_CurPosBeschreibung.GrpIndex = 0
        Me.txt_CurPosBeschreibung.InputTyp = 0
        Me.txt_CurPosBeschreibung.Linked = Nothing
        Me.txt_CurPosBeschreibung.Location = New System.Drawing.Point(216, 64)
        Me.txt_CurPosBeschreibung.MaxDef = 0
        Me.txt_CurPosBeschreibung.MaxDefInclude = False
        Me.txt_CurPosBeschreibung.MaxLength = 250
        Me.txt_CurPosBeschreibung.MinDef = 0
        Me.txt_CurPosBeschreibung.MinDefInclude = False
        Me.txt_CurPosBeschreibung.Multiline = True
        Me.txt_CurPosBeschreibung.MustInput = False
        Me.txt_CurPosBeschreibung.Name = "txt_CurPosBeschreibung"
        Me.txt_CurPosBeschreibung.Size = New System.Drawing.Size(360, 104)
        Me.txt_CurPosBeschreibung.TabIndex = 24
        Me.txt_CurPosBeschreibung.Text = "txt_CurPosBeschreibung"
        '
        'txt_CurPosName
        '
        Me.txt_CurPosName.DefaultValue = Nothing
        Me.txt_CurPosName.DiplayText = Nothing
        Me.txt_CurPosName.Enabled = False
        Me.txt_CurPosName.ErrorNr = 0
        Me.txt_CurPosName.Format = Nothing
        Me.txt_CurPosName.GrpIndex = 0
        Me.txt_CurPosName.InputTyp = 0
        Me.txt_CurPosName.Linked = Nothing
        Me.txt_CurPosName.Location = New System.Drawing.Point(216, 28)
        Me.txt_CurPosName.MaxDef = 0
        Me.txt_CurPosName.MaxDefInclude = False
        Me.txt_CurPosName.MaxLength = 50
        Me.txt_CurPosName.MinDef = 0
        Me.txt_CurPosName.MinDefInclude = False
        Me.txt_CurPosName.MustInput = False
        Me.txt_CurPosName.Name = "txt_CurPosName"
        Me.txt_CurPosName.Size = New System.Drawing.Size(360, 20)
        Me.txt_CurPosName.TabIndex = 23
        Me.txt_CurPosName.Text = "txt_CurPosName"
        '
        'lab_CurPosName
        '
        Me.lab_CurPosName.Location = New System.Drawing.Point(8, 32)
        Me.lab_CurPosName.Name = "lab_CurPosName"
        Me.lab_CurPosName.Size = New System.Drawing.Size(200, 16)
        Me.lab_CurPosName.TabIndex = 22
        Me.lab_CurPosName.Text = "lab_CurPosName"
        '
        'frm_PositionVerwaltung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(633, 308)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_PositionProperties)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_PositionVerwaltung"
        Me.grp_PositionProperties.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoadControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_KLED As System.Windows.Forms.Button
    Friend WithEvents btn_Grp As System.Windows.Forms.Button
    Friend WithEvents lab_ID As System.Windows.Forms.Label
    Friend WithEvents chk_C As System.Windows.Forms.CheckBox
    Friend WithEvents chk_A As System.Windows.Forms.CheckBox
    Friend WithEvents MyToolTip As System.Windows.Forms.ToolTip

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents tc_0 As TabCell.TabCell
    Friend WithEvents tc_1 As TabCell.TabCell
    Friend WithEvents tc_2 As TabCell.TabCell
    Friend WithEvents tc_3 As TabCell.TabCell
    Friend WithEvents tc_4 As TabCell.TabCell
    Friend WithEvents tc_5 As TabCell.TabCell
    Friend WithEvents tc_6 As TabCell.TabCell
    Friend WithEvents tc_7 As TabCell.TabCell
    Friend WithEvents btn_direction As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoadControl))
        Me.btn_KLED = New System.Windows.Forms.Button
        Me.chk_C = New System.Windows.Forms.CheckBox
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.chk_A = New System.Windows.Forms.CheckBox
        Me.btn_Grp = New System.Windows.Forms.Button
        Me.lab_ID = New System.Windows.Forms.Label
        Me.tc_0 = New TabCell.TabCell
        Me.MyToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tc_1 = New TabCell.TabCell
        Me.tc_2 = New TabCell.TabCell
        Me.tc_3 = New TabCell.TabCell
        Me.tc_4 = New TabCell.TabCell
        Me.tc_5 = New TabCell.TabCell
        Me.tc_6 = New TabCell.TabCell
        Me.tc_7 = New TabCell.TabCell
        Me.btn_direction = New System.Windows.Forms.Button
        Me.BackLab = New System.Windows.Forms.Label
        Me.ContextMenuLoadDirection = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MyImageListLoadTyp = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'btn_KLED
        '
        Me.btn_KLED.Location = New System.Drawing.Point(195, 0)
        Me.btn_KLED.Name = "btn_KLED"
        Me.btn_KLED.Size = New System.Drawing.Size(60, 25)
        Me.btn_KLED.TabIndex = 4
        Me.btn_KLED.Text = "KLED"
        '
        'chk_C
        '
        Me.chk_C.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_C.ImageIndex = 2
        Me.chk_C.ImageList = Me.ImageList
        Me.chk_C.Location = New System.Drawing.Point(280, 0)
        Me.chk_C.Name = "chk_C"
        Me.chk_C.Size = New System.Drawing.Size(25, 25)
        Me.chk_C.TabIndex = 6
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        Me.ImageList.Images.SetKeyName(2, "")
        Me.ImageList.Images.SetKeyName(3, "")
        Me.ImageList.Images.SetKeyName(4, "")
        Me.ImageList.Images.SetKeyName(5, "")
        Me.ImageList.Images.SetKeyName(6, "")
        Me.ImageList.Images.SetKeyName(7, "")
        Me.ImageList.Images.SetKeyName(8, "")
        Me.ImageList.Images.SetKeyName(9, "lock_large_locked.png")
        Me.ImageList.Images.SetKeyName(10, "lock_large_unlocked.png")
        '
        'chk_A
        '
        Me.chk_A.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_A.ImageIndex = 0
        Me.chk_A.ImageList = Me.ImageList
        Me.chk_A.Location = New System.Drawing.Point(170, 0)
        Me.chk_A.Name = "chk_A"
        Me.chk_A.Size = New System.Drawing.Size(25, 25)
        Me.chk_A.TabIndex = 2
        Me.chk_A.Text = "A"
        '
        'btn_Grp
        '
        Me.btn_Grp.Location = New System.Drawing.Point(255, 0)
        Me.btn_Grp.Name = "btn_Grp"
        Me.btn_Grp.Size = New System.Drawing.Size(25, 25)
        Me.btn_Grp.TabIndex = 5
        Me.btn_Grp.Text = "qz"
        '
        'lab_ID
        '
        Me.lab_ID.BackColor = System.Drawing.SystemColors.Control
        Me.lab_ID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_ID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lab_ID.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lab_ID.ImageIndex = 10
        Me.lab_ID.Location = New System.Drawing.Point(0, 0)
        Me.lab_ID.Name = "lab_ID"
        Me.lab_ID.Size = New System.Drawing.Size(20, 25)
        Me.lab_ID.TabIndex = 0
        Me.lab_ID.Tag = "Text"
        Me.lab_ID.Text = "99"
        Me.lab_ID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tc_0
        '
        Me.tc_0.BackColor = System.Drawing.SystemColors.Control
        Me.tc_0.CellVisible = True
        Me.tc_0.FocusEnabled = True
        Me.tc_0.Highlight = False
        Me.tc_0.Location = New System.Drawing.Point(20, 0)
        Me.tc_0.LockedForeColor = System.Drawing.Color.Red
        Me.tc_0.MyErrList = "0|1|2|3"
        Me.tc_0.MyErrNr = 0
        Me.tc_0.MyFormat = "15"
        Me.tc_0.MyIndex = 0
        Me.tc_0.MyInputType = TabCell.cMyCell.InputTypes.Integer_positive
        Me.tc_0.MyLocation = New System.Drawing.Point(0, 0)
        Me.tc_0.MyMaxDef = 999.99!
        Me.tc_0.MyMaxDefInclude = True
        Me.tc_0.MyMaxNumFormat = "000.00"
        Me.tc_0.MyMinDef = 0.0!
        Me.tc_0.MyMinDefInclude = True
        Me.tc_0.MyMustInput = False
        Me.tc_0.MyShowError = True
        Me.tc_0.MySize = New System.Drawing.Size(150, 25)
        Me.tc_0.MyText = ""
        Me.tc_0.MyTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.tc_0.Name = "tc_0"
        Me.tc_0.Size = New System.Drawing.Size(150, 25)
        Me.tc_0.TabIndex = 1
        '
        'MyToolTip
        '
        Me.MyToolTip.AutoPopDelay = 5000
        Me.MyToolTip.InitialDelay = 1
        Me.MyToolTip.ReshowDelay = 100
        '
        'tc_1
        '
        Me.tc_1.BackColor = System.Drawing.SystemColors.Control
        Me.tc_1.CellVisible = True
        Me.tc_1.FocusEnabled = True
        Me.tc_1.Highlight = False
        Me.tc_1.Location = New System.Drawing.Point(305, 0)
        Me.tc_1.LockedForeColor = System.Drawing.Color.Red
        Me.tc_1.MyErrList = "0|1|2|3"
        Me.tc_1.MyErrNr = 0
        Me.tc_1.MyFormat = "0.00"
        Me.tc_1.MyIndex = 1
        Me.tc_1.MyInputType = TabCell.cMyCell.InputTypes.Decimal_all
        Me.tc_1.MyLocation = New System.Drawing.Point(0, 0)
        Me.tc_1.MyMaxDef = 999.99!
        Me.tc_1.MyMaxDefInclude = True
        Me.tc_1.MyMaxNumFormat = "000.00"
        Me.tc_1.MyMinDef = -999.99!
        Me.tc_1.MyMinDefInclude = True
        Me.tc_1.MyMustInput = False
        Me.tc_1.MyShowError = True
        Me.tc_1.MySize = New System.Drawing.Size(45, 25)
        Me.tc_1.MyText = ""
        Me.tc_1.MyTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tc_1.Name = "tc_1"
        Me.tc_1.Size = New System.Drawing.Size(45, 25)
        Me.tc_1.TabIndex = 7
        '
        'tc_2
        '
        Me.tc_2.BackColor = System.Drawing.SystemColors.Control
        Me.tc_2.CellVisible = True
        Me.tc_2.FocusEnabled = True
        Me.tc_2.Highlight = False
        Me.tc_2.Location = New System.Drawing.Point(350, 0)
        Me.tc_2.LockedForeColor = System.Drawing.Color.Red
        Me.tc_2.MyErrList = "0|1|2|3"
        Me.tc_2.MyErrNr = 0
        Me.tc_2.MyFormat = "0.00"
        Me.tc_2.MyIndex = 2
        Me.tc_2.MyInputType = TabCell.cMyCell.InputTypes.Decimal_all
        Me.tc_2.MyLocation = New System.Drawing.Point(0, 0)
        Me.tc_2.MyMaxDef = 999.99!
        Me.tc_2.MyMaxDefInclude = True
        Me.tc_2.MyMaxNumFormat = "000.00"
        Me.tc_2.MyMinDef = -999.99!
        Me.tc_2.MyMinDefInclude = True
        Me.tc_2.MyMustInput = False
        Me.tc_2.MyShowError = True
        Me.tc_2.MySize = New System.Drawing.Size(45, 25)
        Me.tc_2.MyText = ""
        Me.tc_2.MyTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tc_2.Name = "tc_2"
        Me.tc_2.Size = New System.Drawing.Size(45, 25)
        Me.tc_2.TabIndex = 8
        '
        'tc_3
        '
        Me.tc_3.BackColor = System.Drawing.SystemColors.Control
        Me.tc_3.CellVisible = True
        Me.tc_3.FocusEnabled = True
        Me.tc_3.Highlight = False
        Me.tc_3.Location = New System.Drawing.Point(395, 0)
        Me.tc_3.LockedForeColor = System.Drawing.Color.Red
        Me.tc_3.MyErrList = "0|1|2|3"
        Me.tc_3.MyErrNr = 0
        Me.tc_3.MyFormat = "0.00"
        Me.tc_3.MyIndex = 2
        Me.tc_3.MyInputType = TabCell.cMyCell.InputTypes.Decimal_all
        Me.tc_3.MyLocation = New System.Drawing.Point(0, 0)
        Me.tc_3.MyMaxDef = 999.99!
        Me.tc_3.MyMaxDefInclude = True
        Me.tc_3.MyMaxNumFormat = "000.00"
        Me.tc_3.MyMinDef = -999.99!
        Me.tc_3.MyMinDefInclude = True
        Me.tc_3.MyMustInput = False
        Me.tc_3.MyShowError = True
        Me.tc_3.MySize = New System.Drawing.Size(45, 25)
        Me.tc_3.MyText = ""
        Me.tc_3.MyTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tc_3.Name = "tc_3"
        Me.tc_3.Size = New System.Drawing.Size(45, 25)
        Me.tc_3.TabIndex = 9
        '
        'tc_4
        '
        Me.tc_4.BackColor = System.Drawing.SystemColors.Control
        Me.tc_4.CellVisible = True
        Me.tc_4.FocusEnabled = True
        Me.tc_4.Highlight = False
        Me.tc_4.Location = New System.Drawing.Point(440, 0)
        Me.tc_4.LockedForeColor = System.Drawing.Color.Red
        Me.tc_4.MyErrList = "0|1|2|3"
        Me.tc_4.MyErrNr = 0
        Me.tc_4.MyFormat = "0.00"
        Me.tc_4.MyIndex = 2
        Me.tc_4.MyInputType = TabCell.cMyCell.InputTypes.Decimal_all
        Me.tc_4.MyLocation = New System.Drawing.Point(0, 0)
        Me.tc_4.MyMaxDef = 999.99!
        Me.tc_4.MyMaxDefInclude = True
        Me.tc_4.MyMaxNumFormat = "000.00"
        Me.tc_4.MyMinDef = -999.99!
        Me.tc_4.MyMinDefInclude = True
        Me.tc_4.MyMustInput = False
        Me.tc_4.MyShowError = True
        Me.tc_4.MySize = New System.Drawing.Size(45, 25)
        Me.tc_4.MyText = ""
        Me.tc_4.MyTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tc_4.Name = "tc_4"
        Me.tc_4.Size = New System.Drawing.Size(45, 25)
        Me.tc_4.TabIndex = 10
        '
        'tc_5
        '
        Me.tc_5.BackColor = System.Drawing.SystemColors.Control
        Me.tc_5.CellVisible = True
        Me.tc_5.FocusEnabled = True
        Me.tc_5.Highlight = False
        Me.tc_5.Location = New System.Drawing.Point(485, 0)
        Me.tc_5.LockedForeColor = System.Drawing.Color.Red
        Me.tc_5.MyErrList = "0|1|2|3"
        Me.tc_5.MyErrNr = 0
        Me.tc_5.MyFormat = "0.00"
        Me.tc_5.MyIndex = 2
        Me.tc_5.MyInputType = TabCell.cMyCell.InputTypes.Decimal_all
        Me.tc_5.MyLocation = New System.Drawing.Point(0, 0)
        Me.tc_5.MyMaxDef = 999.99!
        Me.tc_5.MyMaxDefInclude = True
        Me.tc_5.MyMaxNumFormat = "000.00"
        Me.tc_5.MyMinDef = -999.99!
        Me.tc_5.MyMinDefInclude = True
        Me.tc_5.MyMustInput = False
        Me.tc_5.MyShowError = True
        Me.tc_5.MySize = New System.Drawing.Size(45, 25)
        Me.tc_5.MyText = ""
        Me.tc_5.MyTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tc_5.Name = "tc_5"
        Me.tc_5.Size = New System.Drawing.Size(45, 25)
        Me.tc_5.TabIndex = 11
        '
        'tc_6
        '
        Me.tc_6.BackColor = System.Drawing.SystemColors.Control
        Me.tc_6.CellVisible = True
        Me.tc_6.FocusEnabled = True
        Me.tc_6.Highlight = False
        Me.tc_6.Location = New System.Drawing.Point(530, 0)
        Me.tc_6.LockedForeColor = System.Drawing.Color.Red
        Me.tc_6.MyErrList = "0|1|2|3"
        Me.tc_6.MyErrNr = 0
        Me.tc_6.MyFormat = "0.00"
        Me.tc_6.MyIndex = 2
        Me.tc_6.MyInputType = TabCell.cMyCell.InputTypes.Decimal_all
        Me.tc_6.MyLocation = New System.Drawing.Point(0, 0)
        Me.tc_6.MyMaxDef = 999.99!
        Me.tc_6.MyMaxDefInclude = True
        Me.tc_6.MyMaxNumFormat = "000.00"
        Me.tc_6.MyMinDef = -999.99!
        Me.tc_6.MyMinDefInclude = True
        Me.tc_6.MyMustInput = False
        Me.tc_6.MyShowError = True
        Me.tc_6.MySize = New System.Drawing.Size(45, 25)
        Me.tc_6.MyText = ""
        Me.tc_6.MyTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tc_6.Name = "tc_6"
        Me.tc_6.Size = New System.Drawing.Size(45, 25)
        Me.tc_6.TabIndex = 12
        '
        'tc_7
        '
        Me.tc_7.BackColor = System.Drawing.SystemColors.Control
        Me.tc_7.CellVisible = True
        Me.tc_7.FocusEnabled = True
        Me.tc_7.Highlight = False
        Me.tc_7.Location = New System.Drawing.Point(575, 0)
        Me.tc_7.LockedForeColor = System.Drawing.Color.Red
        Me.tc_7.MyErrList = "0|1|2|3"
        Me.tc_7.MyErrNr = 0
        Me.tc_7.MyFormat = "0.00"
        Me.tc_7.MyIndex = 2
        Me.tc_7.MyInputType = TabCell.cMyCell.InputTypes.Decimal_all
        Me.tc_7.MyLocation = New System.Drawing.Point(0, 0)
        Me.tc_7.MyMaxDef = 999.99!
        Me.tc_7.MyMaxDefInclude = True
        Me.tc_7.MyMaxNumFormat = "000.00"
        Me.tc_7.MyMinDef = -999.99!
        Me.tc_7.MyMinDefInclude = True
        Me.tc_7.MyMustInput = False
        Me.tc_7.MyShowError = True
        Me.tc_7.MySize = New System.Drawing.Size(40, 25)
        Me.tc_7.MyText = ""
        Me.tc_7.MyTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tc_7.Name = "tc_7"
        Me.tc_7.Size = New System.Drawing.Size(40, 25)
        Me.tc_7.TabIndex = 13
        '
        'btn_direction
        '
        Me.btn_direction.ImageIndex = 4
        Me.btn_direction.ImageList = Me.ImageList
        Me.btn_direction.Location = New System.Drawing.Point(92, 0)
        Me.btn_direction.Name = "btn_direction"
        Me.btn_direction.Size = New System.Drawing.Size(25, 25)
        Me.btn_direction.TabIndex = 3
        Me.btn_direction.Visible = False
        '
        'BackLab
        '
        Me.BackLab.BackColor = System.Drawing.SystemColors.Control
        Me.BackLab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BackLab.Enabled = False
        Me.BackLab.Location = New System.Drawing.Point(305, 0)
        Me.BackLab.Name = "BackLab"
        Me.BackLab.Size = New System.Drawing.Size(270, 25)
        Me.BackLab.TabIndex = 14
        '
        'ContextMenuLoadDirection
        '
        Me.ContextMenuLoadDirection.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.OwnerDraw = True
        Me.MenuItem1.Text = "01"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.OwnerDraw = True
        Me.MenuItem2.Text = "02"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.OwnerDraw = True
        Me.MenuItem3.Text = "03"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.OwnerDraw = True
        Me.MenuItem4.Text = "04"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.OwnerDraw = True
        Me.MenuItem5.Text = "05"
        '
        'MyImageListLoadTyp
        '
        Me.MyImageListLoadTyp.ImageStream = CType(resources.GetObject("MyImageListLoadTyp.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.MyImageListLoadTyp.TransparentColor = System.Drawing.Color.Transparent
        Me.MyImageListLoadTyp.Images.SetKeyName(0, "qz.png")
        Me.MyImageListLoadTyp.Images.SetKeyName(1, "qy.png")
        Me.MyImageListLoadTyp.Images.SetKeyName(2, "qx.png")
        Me.MyImageListLoadTyp.Images.SetKeyName(3, "Fz.png")
        Me.MyImageListLoadTyp.Images.SetKeyName(4, "Fy.png")
        Me.MyImageListLoadTyp.Images.SetKeyName(5, "Fx.png")
        Me.MyImageListLoadTyp.Images.SetKeyName(6, "My.png")
        Me.MyImageListLoadTyp.Images.SetKeyName(7, "Mz.png")
        Me.MyImageListLoadTyp.Images.SetKeyName(8, "Mx.png")
        '
        'LoadControl
        '
        Me.Controls.Add(Me.btn_direction)
        Me.Controls.Add(Me.tc_7)
        Me.Controls.Add(Me.tc_6)
        Me.Controls.Add(Me.tc_5)
        Me.Controls.Add(Me.tc_4)
        Me.Controls.Add(Me.tc_3)
        Me.Controls.Add(Me.tc_2)
        Me.Controls.Add(Me.tc_1)
        Me.Controls.Add(Me.tc_0)
        Me.Controls.Add(Me.lab_ID)
        Me.Controls.Add(Me.btn_Grp)
        Me.Controls.Add(Me.chk_A)
        Me.Controls.Add(Me.chk_C)
        Me.Controls.Add(Me.btn_KLED)
        Me.Controls.Add(Me.BackLab)
        Me.Name = "LoadControl"
        Me.Size = New System.Drawing.Size(615, 43)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackLab As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuLoadDirection As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MyImageListLoadTyp As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem

End Class

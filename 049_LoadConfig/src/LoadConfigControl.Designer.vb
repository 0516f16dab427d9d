Partial Class LoadConfigControl
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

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

    Friend WithEvents MasterPanel As System.Windows.Forms.Panel
    Friend WithEvents btn_LineUp As System.Windows.Forms.Button
    Friend WithEvents lab_headline101 As System.Windows.Forms.Label
    Friend WithEvents lab_headline102 As System.Windows.Forms.Label
    Friend WithEvents ScrollPanel As System.Windows.Forms.Panel
    Friend WithEvents lab_headline103 As System.Windows.Forms.Label
    Friend WithEvents lab_headline104 As System.Windows.Forms.Label
    Friend WithEvents btn_LineAddBefor As System.Windows.Forms.Button
    Friend WithEvents btn_LineAddAfter As System.Windows.Forms.Button
    Friend WithEvents btn_LineRemove As System.Windows.Forms.Button
    Friend WithEvents btn_TabClear As System.Windows.Forms.Button
    Friend WithEvents btn_LineDown As System.Windows.Forms.Button
    Friend WithEvents lab_headline111 As System.Windows.Forms.Label
    Friend WithEvents lab_headline112 As System.Windows.Forms.Label
    Friend WithEvents lab_headline113 As System.Windows.Forms.Label
    Friend WithEvents lab_headline114 As System.Windows.Forms.Label
    Friend WithEvents lab_headline115 As System.Windows.Forms.Label
    Friend WithEvents lab_headline116 As System.Windows.Forms.Label
    Friend WithEvents lab_headline105 As System.Windows.Forms.Label
    Friend WithEvents V_Scroll As System.Windows.Forms.VScrollBar
    Friend WithEvents btn_SourceSelect As System.Windows.Forms.Button
    Friend WithEvents MyContextMenu_KLED As ConMenuKLED.MyContextMenu_KLED
    Friend WithEvents MyContextMenuGrp As ConMenuGrp.MyContextMenuGrp
    Friend WithEvents lab_headline106 As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents MyToolTip As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoadConfigControl))
        Me.MasterPanel = New System.Windows.Forms.Panel
        Me.ScrollPanel = New System.Windows.Forms.Panel
        Me.btn_LineUp = New System.Windows.Forms.Button
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.lab_headline101 = New System.Windows.Forms.Label
        Me.lab_headline102 = New System.Windows.Forms.Label
        Me.lab_headline103 = New System.Windows.Forms.Label
        Me.lab_headline104 = New System.Windows.Forms.Label
        Me.btn_LineAddBefor = New System.Windows.Forms.Button
        Me.btn_LineAddAfter = New System.Windows.Forms.Button
        Me.btn_LineRemove = New System.Windows.Forms.Button
        Me.btn_TabClear = New System.Windows.Forms.Button
        Me.btn_LineDown = New System.Windows.Forms.Button
        Me.lab_headline111 = New System.Windows.Forms.Label
        Me.lab_headline112 = New System.Windows.Forms.Label
        Me.lab_headline113 = New System.Windows.Forms.Label
        Me.lab_headline114 = New System.Windows.Forms.Label
        Me.lab_headline115 = New System.Windows.Forms.Label
        Me.lab_headline116 = New System.Windows.Forms.Label
        Me.lab_headline105 = New System.Windows.Forms.Label
        Me.V_Scroll = New System.Windows.Forms.VScrollBar
        Me.btn_SourceSelect = New System.Windows.Forms.Button
        Me.MyContextMenu_KLED = New ConMenuKLED.MyContextMenu_KLED
        Me.MyContextMenuGrp = New ConMenuGrp.MyContextMenuGrp
        Me.lab_headline106 = New System.Windows.Forms.Label
        Me.MyToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MasterPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MasterPanel
        '
        Me.MasterPanel.Controls.Add(Me.ScrollPanel)
        Me.MasterPanel.Location = New System.Drawing.Point(0, 40)
        Me.MasterPanel.Name = "MasterPanel"
        Me.MasterPanel.Size = New System.Drawing.Size(615, 105)
        Me.MasterPanel.TabIndex = 0
        '
        'ScrollPanel
        '
        Me.ScrollPanel.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ScrollPanel.Location = New System.Drawing.Point(0, 0)
        Me.ScrollPanel.Name = "ScrollPanel"
        Me.ScrollPanel.Size = New System.Drawing.Size(615, 100)
        Me.ScrollPanel.TabIndex = 0
        '
        'btn_LineUp
        '
        Me.btn_LineUp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_LineUp.ImageIndex = 1
        Me.btn_LineUp.ImageList = Me.ImageList
        Me.btn_LineUp.Location = New System.Drawing.Point(90, 145)
        Me.btn_LineUp.Name = "btn_LineUp"
        Me.btn_LineUp.Size = New System.Drawing.Size(90, 45)
        Me.btn_LineUp.TabIndex = 2
        Me.btn_LineUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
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
        '
        'lab_headline101
        '
        Me.lab_headline101.BackColor = System.Drawing.Color.Silver
        Me.lab_headline101.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline101.Location = New System.Drawing.Point(0, 0)
        Me.lab_headline101.Name = "lab_headline101"
        Me.lab_headline101.Size = New System.Drawing.Size(20, 40)
        Me.lab_headline101.TabIndex = 60
        Me.lab_headline101.Text = "Nr"
        Me.lab_headline101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_headline102
        '
        Me.lab_headline102.BackColor = System.Drawing.Color.Silver
        Me.lab_headline102.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline102.Location = New System.Drawing.Point(20, 0)
        Me.lab_headline102.Name = "lab_headline102"
        Me.lab_headline102.Size = New System.Drawing.Size(175, 40)
        Me.lab_headline102.TabIndex = 61
        Me.lab_headline102.Text = "Lastbeschreibung"
        Me.lab_headline102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_headline103
        '
        Me.lab_headline103.BackColor = System.Drawing.Color.Silver
        Me.lab_headline103.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline103.Location = New System.Drawing.Point(195, 0)
        Me.lab_headline103.Name = "lab_headline103"
        Me.lab_headline103.Size = New System.Drawing.Size(60, 40)
        Me.lab_headline103.TabIndex = 62
        Me.lab_headline103.Text = "KLED"
        Me.lab_headline103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_headline104
        '
        Me.lab_headline104.BackColor = System.Drawing.Color.Silver
        Me.lab_headline104.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline104.Location = New System.Drawing.Point(255, 0)
        Me.lab_headline104.Name = "lab_headline104"
        Me.lab_headline104.Size = New System.Drawing.Size(50, 40)
        Me.lab_headline104.TabIndex = 63
        Me.lab_headline104.Text = "Gruppe"
        Me.lab_headline104.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_LineAddBefor
        '
        Me.btn_LineAddBefor.ImageIndex = 2
        Me.btn_LineAddBefor.ImageList = Me.ImageList
        Me.btn_LineAddBefor.Location = New System.Drawing.Point(270, 145)
        Me.btn_LineAddBefor.Name = "btn_LineAddBefor"
        Me.btn_LineAddBefor.Size = New System.Drawing.Size(90, 45)
        Me.btn_LineAddBefor.TabIndex = 64
        '
        'btn_LineAddAfter
        '
        Me.btn_LineAddAfter.ImageIndex = 3
        Me.btn_LineAddAfter.ImageList = Me.ImageList
        Me.btn_LineAddAfter.Location = New System.Drawing.Point(360, 145)
        Me.btn_LineAddAfter.Name = "btn_LineAddAfter"
        Me.btn_LineAddAfter.Size = New System.Drawing.Size(90, 45)
        Me.btn_LineAddAfter.TabIndex = 65
        '
        'btn_LineRemove
        '
        Me.btn_LineRemove.ImageIndex = 4
        Me.btn_LineRemove.ImageList = Me.ImageList
        Me.btn_LineRemove.Location = New System.Drawing.Point(450, 145)
        Me.btn_LineRemove.Name = "btn_LineRemove"
        Me.btn_LineRemove.Size = New System.Drawing.Size(90, 45)
        Me.btn_LineRemove.TabIndex = 66
        '
        'btn_TabClear
        '
        Me.btn_TabClear.ImageIndex = 5
        Me.btn_TabClear.ImageList = Me.ImageList
        Me.btn_TabClear.Location = New System.Drawing.Point(540, 145)
        Me.btn_TabClear.Name = "btn_TabClear"
        Me.btn_TabClear.Size = New System.Drawing.Size(90, 45)
        Me.btn_TabClear.TabIndex = 67
        '
        'btn_LineDown
        '
        Me.btn_LineDown.ImageIndex = 6
        Me.btn_LineDown.ImageList = Me.ImageList
        Me.btn_LineDown.Location = New System.Drawing.Point(180, 145)
        Me.btn_LineDown.Name = "btn_LineDown"
        Me.btn_LineDown.Size = New System.Drawing.Size(90, 45)
        Me.btn_LineDown.TabIndex = 68
        '
        'lab_headline111
        '
        Me.lab_headline111.BackColor = System.Drawing.Color.Silver
        Me.lab_headline111.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline111.Location = New System.Drawing.Point(305, 20)
        Me.lab_headline111.Name = "lab_headline111"
        Me.lab_headline111.Size = New System.Drawing.Size(45, 20)
        Me.lab_headline111.TabIndex = 69
        Me.lab_headline111.Text = "1"
        Me.lab_headline111.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_headline112
        '
        Me.lab_headline112.BackColor = System.Drawing.Color.Silver
        Me.lab_headline112.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline112.Location = New System.Drawing.Point(350, 20)
        Me.lab_headline112.Name = "lab_headline112"
        Me.lab_headline112.Size = New System.Drawing.Size(45, 20)
        Me.lab_headline112.TabIndex = 70
        Me.lab_headline112.Text = "2"
        Me.lab_headline112.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_headline113
        '
        Me.lab_headline113.BackColor = System.Drawing.Color.Silver
        Me.lab_headline113.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline113.Location = New System.Drawing.Point(395, 20)
        Me.lab_headline113.Name = "lab_headline113"
        Me.lab_headline113.Size = New System.Drawing.Size(45, 20)
        Me.lab_headline113.TabIndex = 71
        Me.lab_headline113.Text = "3"
        Me.lab_headline113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_headline114
        '
        Me.lab_headline114.BackColor = System.Drawing.Color.Silver
        Me.lab_headline114.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline114.Location = New System.Drawing.Point(440, 20)
        Me.lab_headline114.Name = "lab_headline114"
        Me.lab_headline114.Size = New System.Drawing.Size(45, 20)
        Me.lab_headline114.TabIndex = 72
        Me.lab_headline114.Text = "4"
        Me.lab_headline114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_headline115
        '
        Me.lab_headline115.BackColor = System.Drawing.Color.Silver
        Me.lab_headline115.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline115.Location = New System.Drawing.Point(485, 20)
        Me.lab_headline115.Name = "lab_headline115"
        Me.lab_headline115.Size = New System.Drawing.Size(45, 20)
        Me.lab_headline115.TabIndex = 73
        Me.lab_headline115.Text = "5"
        Me.lab_headline115.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_headline116
        '
        Me.lab_headline116.BackColor = System.Drawing.Color.Silver
        Me.lab_headline116.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline116.Location = New System.Drawing.Point(530, 20)
        Me.lab_headline116.Name = "lab_headline116"
        Me.lab_headline116.Size = New System.Drawing.Size(45, 20)
        Me.lab_headline116.TabIndex = 74
        Me.lab_headline116.Text = "6"
        Me.lab_headline116.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_headline105
        '
        Me.lab_headline105.BackColor = System.Drawing.Color.Silver
        Me.lab_headline105.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline105.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline105.Location = New System.Drawing.Point(305, 0)
        Me.lab_headline105.Name = "lab_headline105"
        Me.lab_headline105.Size = New System.Drawing.Size(270, 20)
        Me.lab_headline105.TabIndex = 75
        Me.lab_headline105.Text = "Belastung je Stab"
        Me.lab_headline105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'V_Scroll
        '
        Me.V_Scroll.LargeChange = 1
        Me.V_Scroll.Location = New System.Drawing.Point(615, 40)
        Me.V_Scroll.Maximum = 1
        Me.V_Scroll.Minimum = 1
        Me.V_Scroll.Name = "V_Scroll"
        Me.V_Scroll.Size = New System.Drawing.Size(15, 105)
        Me.V_Scroll.TabIndex = 76
        Me.V_Scroll.Value = 1
        '
        'btn_SourceSelect
        '
        Me.btn_SourceSelect.ImageIndex = 0
        Me.btn_SourceSelect.ImageList = Me.ImageList
        Me.btn_SourceSelect.Location = New System.Drawing.Point(0, 145)
        Me.btn_SourceSelect.Name = "btn_SourceSelect"
        Me.btn_SourceSelect.Size = New System.Drawing.Size(90, 45)
        Me.btn_SourceSelect.TabIndex = 77
        '
        'MyContextMenu_KLED
        '
        Me.MyContextMenu_KLED.DBCom = Nothing
        Me.MyContextMenu_KLED.Location = New System.Drawing.Point(600, 100)
        Me.MyContextMenu_KLED.Name = "MyContextMenu_KLED"
        Me.MyContextMenu_KLED.Size = New System.Drawing.Size(35, 15)
        Me.MyContextMenu_KLED.TabIndex = 78
        '
        'MyContextMenuGrp
        '
        Me.MyContextMenuGrp.Location = New System.Drawing.Point(565, 25)
        Me.MyContextMenuGrp.Name = "MyContextMenuGrp"
        Me.MyContextMenuGrp.Size = New System.Drawing.Size(55, 10)
        Me.MyContextMenuGrp.TabIndex = 79
        Me.MyContextMenuGrp.Visible = False
        '
        'lab_headline106
        '
        Me.lab_headline106.BackColor = System.Drawing.Color.Silver
        Me.lab_headline106.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_headline106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_headline106.Location = New System.Drawing.Point(575, 0)
        Me.lab_headline106.Name = "lab_headline106"
        Me.lab_headline106.Size = New System.Drawing.Size(40, 40)
        Me.lab_headline106.TabIndex = 80
        Me.lab_headline106.Text = "Fak-tor"
        Me.lab_headline106.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MyToolTip
        '
        Me.MyToolTip.AutoPopDelay = 5000
        Me.MyToolTip.InitialDelay = 1
        Me.MyToolTip.ReshowDelay = 100
        '
        'LoadConfigControl
        '
        Me.Controls.Add(Me.lab_headline106)
        Me.Controls.Add(Me.MyContextMenuGrp)
        Me.Controls.Add(Me.btn_SourceSelect)
        Me.Controls.Add(Me.V_Scroll)
        Me.Controls.Add(Me.lab_headline105)
        Me.Controls.Add(Me.lab_headline116)
        Me.Controls.Add(Me.lab_headline115)
        Me.Controls.Add(Me.lab_headline114)
        Me.Controls.Add(Me.lab_headline113)
        Me.Controls.Add(Me.lab_headline112)
        Me.Controls.Add(Me.lab_headline111)
        Me.Controls.Add(Me.btn_LineDown)
        Me.Controls.Add(Me.btn_TabClear)
        Me.Controls.Add(Me.btn_LineRemove)
        Me.Controls.Add(Me.btn_LineAddAfter)
        Me.Controls.Add(Me.btn_LineAddBefor)
        Me.Controls.Add(Me.lab_headline104)
        Me.Controls.Add(Me.lab_headline103)
        Me.Controls.Add(Me.lab_headline102)
        Me.Controls.Add(Me.lab_headline101)
        Me.Controls.Add(Me.btn_LineUp)
        Me.Controls.Add(Me.MasterPanel)
        Me.Name = "LoadConfigControl"
        Me.Size = New System.Drawing.Size(630, 190)
        Me.MasterPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class

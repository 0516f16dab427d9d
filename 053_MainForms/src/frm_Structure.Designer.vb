Partial Class frm_Structure
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public WithEvents pic_LogoVELRETIX As System.Windows.Forms.PictureBox

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents lab_Dis1 As System.Windows.Forms.Label
    Friend WithEvents lab_Dis2 As System.Windows.Forms.Label
    Friend WithEvents lab_Dis3 As System.Windows.Forms.Label
    Friend WithEvents lab_Dis4 As System.Windows.Forms.Label
    Friend WithEvents lab_Dis5 As System.Windows.Forms.Label
    Friend WithEvents lab_Dis6 As System.Windows.Forms.Label
    Friend WithEvents lab_Dis7 As System.Windows.Forms.Label
    Friend WithEvents lab_Dis8 As System.Windows.Forms.Label
    Friend WithEvents lab_Dis9 As System.Windows.Forms.Label
    Public WithEvents PicLogoElbetia As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Statikempfehlung für Aufsparrendämmsystem")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Statikempfehlung für Fassadenbefestigung")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dach / Fassade", New System.Windows.Forms.TreeNode() {TreeNode15, TreeNode16})
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bemessung für Scherbeanspruchung")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Anschlussdetail 1")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kombinierte Beanspruchung aus Zug und Abschere", New System.Windows.Forms.TreeNode() {TreeNode19})
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Schraubendimensionierung", New System.Windows.Forms.TreeNode() {TreeNode18, TreeNode20})
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Haupt-Nebenträger-Anschluß")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zugscherverbindungen")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Anschlüsse", New System.Windows.Forms.TreeNode() {TreeNode22, TreeNode23})
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BSP Ausklinkung")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Querzugverstärkung bei Ausklinkungen", New System.Windows.Forms.TreeNode() {TreeNode25})
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BSP Durchbruch")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Querzugverstärkung bei Durchbrüche", New System.Windows.Forms.TreeNode() {TreeNode27})
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Querzugverstärkung bei Queranschlüssen")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Querzugverstärkung für Satteldachbinder")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BSP Auflagerverstärkung")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Querdruckverstärkung am Auflager", New System.Windows.Forms.TreeNode() {TreeNode31})
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BSP Aufdopplung")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Trägeraufdoppelung", New System.Windows.Forms.TreeNode() {TreeNode33})
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BSP seitl. Verstärkung")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nachträgliche seitliche Trägerverstärkung", New System.Windows.Forms.TreeNode() {TreeNode35})
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Verstärkungsmaßnahmen", New System.Windows.Forms.TreeNode() {TreeNode26, TreeNode28, TreeNode29, TreeNode30, TreeNode32, TreeNode34, TreeNode36})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Structure))
        Me.tree_Module = New System.Windows.Forms.TreeView
        Me.imageListTree = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStructure = New System.Windows.Forms.ContextMenu
        Me.MenuItem01 = New System.Windows.Forms.MenuItem
        Me.MenuItem02 = New System.Windows.Forms.MenuItem
        Me.MenuItem03 = New System.Windows.Forms.MenuItem
        Me.MenuItem04 = New System.Windows.Forms.MenuItem
        Me.PicLogoTordetro = New System.Windows.Forms.PictureBox
        Me.PicLogoSOLLAVO1 = New System.Windows.Forms.PictureBox
        Me.pic_distribution = New System.Windows.Forms.PictureBox
        Me.llab_Mail = New System.Windows.Forms.LinkLabel
        Me.llab_Web = New System.Windows.Forms.LinkLabel
        Me.xPicLogoPriroto = New System.Windows.Forms.PictureBox
        Me.imageListLogos = New System.Windows.Forms.ImageList(Me.components)
        Me.picLogo2 = New System.Windows.Forms.PictureBox
        Me.picLogo1 = New System.Windows.Forms.PictureBox
        Me.picLogo3 = New System.Windows.Forms.PictureBox
        Me.picLogo4 = New System.Windows.Forms.PictureBox
        Me.picLogo5 = New System.Windows.Forms.PictureBox
        Me.PicLogoSOLLAVO = New System.Windows.Forms.PictureBox
        Me.panel_Adresse2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.pic_Logo2 = New System.Windows.Forms.PictureBox
        Me.llab_Web2 = New System.Windows.Forms.LinkLabel
        Me.llab_Mail2 = New System.Windows.Forms.LinkLabel
        Me.pic_distribution2 = New System.Windows.Forms.PictureBox
        Me.panel_Adresse3 = New System.Windows.Forms.Panel
        Me.llab_Web3 = New System.Windows.Forms.LinkLabel
        Me.llab_Mail3 = New System.Windows.Forms.LinkLabel
        Me.pic_distribution3 = New System.Windows.Forms.PictureBox
        Me.chk_Structure = New System.Windows.Forms.CheckBox
        Me.PicLogoGALDETRA = New System.Windows.Forms.PictureBox
        Me.llab_Web4 = New System.Windows.Forms.LinkLabel
        Me.P_h01_1 = New System.Windows.Forms.Panel
        Me.llab_h12 = New System.Windows.Forms.LinkLabel
        Me.llab_h11 = New System.Windows.Forms.LinkLabel
        Me.lab_h16 = New System.Windows.Forms.Label
        Me.lab_h15 = New System.Windows.Forms.Label
        Me.lab_h14 = New System.Windows.Forms.Label
        Me.lab_h13 = New System.Windows.Forms.Label
        Me.lab_h12 = New System.Windows.Forms.Label
        Me.lab_h11 = New System.Windows.Forms.Label
        Me.PicLogoPriroto_1 = New System.Windows.Forms.PictureBox
        Me.P_h02_1 = New System.Windows.Forms.Panel
        Me.llab_27 = New System.Windows.Forms.LinkLabel
        Me.llab_26 = New System.Windows.Forms.LinkLabel
        Me.llab_25 = New System.Windows.Forms.LinkLabel
        Me.llab_24 = New System.Windows.Forms.LinkLabel
        Me.llab_23 = New System.Windows.Forms.LinkLabel
        Me.llab_22 = New System.Windows.Forms.LinkLabel
        Me.llab_h21 = New System.Windows.Forms.LinkLabel
        Me.lab_h21 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.P_h03_1 = New System.Windows.Forms.Panel
        Me.llab_h32 = New System.Windows.Forms.LinkLabel
        Me.lab_h31 = New System.Windows.Forms.Label
        Me.chk11 = New System.Windows.Forms.CheckBox
        Me.chk12 = New System.Windows.Forms.CheckBox
        Me.chk13 = New System.Windows.Forms.CheckBox
        Me.pic_LogoMELLENIA = New System.Windows.Forms.PictureBox
        Me.picLogo7 = New System.Windows.Forms.PictureBox
        Me.P_h01 = New System.Windows.Forms.Panel
        Me.PicLogoPriroto = New System.Windows.Forms.PictureBox
        Me.P_h02 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.P_h03 = New System.Windows.Forms.Panel
        Me.btnLinkMelneMex = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PicLogoElbetia = New System.Windows.Forms.PictureBox
        Me.pic_LogoVELRETIX = New System.Windows.Forms.PictureBox
        Me.lab_Dis1 = New System.Windows.Forms.Label
        Me.lab_Dis2 = New System.Windows.Forms.Label
        Me.lab_Dis3 = New System.Windows.Forms.Label
        Me.lab_Dis4 = New System.Windows.Forms.Label
        Me.lab_Dis5 = New System.Windows.Forms.Label
        Me.lab_Dis6 = New System.Windows.Forms.Label
        Me.lab_Dis7 = New System.Windows.Forms.Label
        Me.lab_Dis8 = New System.Windows.Forms.Label
        Me.lab_Dis9 = New System.Windows.Forms.Label
        CType(Me.PicLogoTordetro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoSOLLAVO1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_distribution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xPicLogoPriroto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoSOLLAVO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_Adresse2.SuspendLayout()
        CType(Me.pic_Logo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_distribution2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_Adresse3.SuspendLayout()
        CType(Me.pic_distribution3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoGALDETRA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_h01_1.SuspendLayout()
        CType(Me.PicLogoPriroto_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_h02_1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_h03_1.SuspendLayout()
        CType(Me.pic_LogoMELLENIA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_h01.SuspendLayout()
        CType(Me.PicLogoPriroto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_h02.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_h03.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoElbetia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_LogoVELRETIX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tree_Module
        '
        Me.tree_Module.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tree_Module.HideSelection = False
        Me.tree_Module.ImageIndex = 3
        Me.tree_Module.ImageList = Me.imageListTree
        Me.tree_Module.Location = New System.Drawing.Point(8, 80)
        Me.tree_Module.Name = "tree_Module"
        TreeNode15.Name = ""
        TreeNode15.Text = "Statikempfehlung für Aufsparrendämmsystem"
        TreeNode16.Name = ""
        TreeNode16.Text = "Statikempfehlung für Fassadenbefestigung"
        TreeNode17.Name = ""
        TreeNode17.Text = "Dach / Fassade"
        TreeNode18.Name = ""
        TreeNode18.Text = "Bemessung für Scherbeanspruchung"
        TreeNode19.Name = ""
        TreeNode19.Text = "Anschlussdetail 1"
        TreeNode20.Name = ""
        TreeNode20.Text = "Kombinierte Beanspruchung aus Zug und Abschere"
        TreeNode21.Name = ""
        TreeNode21.Text = "Schraubendimensionierung"
        TreeNode22.Name = ""
        TreeNode22.Text = "Haupt-Nebenträger-Anschluß"
        TreeNode23.Name = ""
        TreeNode23.Text = "Zugscherverbindungen"
        TreeNode24.Name = ""
        TreeNode24.Text = "Anschlüsse"
        TreeNode25.Name = ""
        TreeNode25.Text = "BSP Ausklinkung"
        TreeNode26.Name = ""
        TreeNode26.Text = "Querzugverstärkung bei Ausklinkungen"
        TreeNode27.Name = ""
        TreeNode27.Text = "BSP Durchbruch"
        TreeNode28.Name = ""
        TreeNode28.Text = "Querzugverstärkung bei Durchbrüche"
        TreeNode29.Name = ""
        TreeNode29.Text = "Querzugverstärkung bei Queranschlüssen"
        TreeNode30.Name = ""
        TreeNode30.Text = "Querzugverstärkung für Satteldachbinder"
        TreeNode31.Name = ""
        TreeNode31.Text = "BSP Auflagerverstärkung"
        TreeNode32.Name = ""
        TreeNode32.Text = "Querdruckverstärkung am Auflager"
        TreeNode33.Name = ""
        TreeNode33.Text = "BSP Aufdopplung"
        TreeNode34.Name = ""
        TreeNode34.Text = "Trägeraufdoppelung"
        TreeNode35.Name = ""
        TreeNode35.Text = "BSP seitl. Verstärkung"
        TreeNode36.Name = ""
        TreeNode36.Text = "Nachträgliche seitliche Trägerverstärkung"
        TreeNode37.Name = ""
        TreeNode37.Text = "Verstärkungsmaßnahmen"
        Me.tree_Module.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode17, TreeNode21, TreeNode24, TreeNode37})
        Me.tree_Module.SelectedImageIndex = 0
        Me.tree_Module.Size = New System.Drawing.Size(232, 245)
        Me.tree_Module.TabIndex = 0
        '
        'imageListTree
        '
        Me.imageListTree.ImageStream = CType(resources.GetObject("imageListTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageListTree.TransparentColor = System.Drawing.Color.Transparent
        Me.imageListTree.Images.SetKeyName(0, "")
        Me.imageListTree.Images.SetKeyName(1, "")
        Me.imageListTree.Images.SetKeyName(2, "")
        Me.imageListTree.Images.SetKeyName(3, "")
        '
        'ContextMenuStructure
        '
        Me.ContextMenuStructure.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem01, Me.MenuItem02, Me.MenuItem03, Me.MenuItem04})
        '
        'MenuItem01
        '
        Me.MenuItem01.Index = 0
        Me.MenuItem01.Text = "MenuItem01"
        '
        'MenuItem02
        '
        Me.MenuItem02.Index = 1
        Me.MenuItem02.Text = "MenuItem02"
        '
        'MenuItem03
        '
        Me.MenuItem03.Index = 2
        Me.MenuItem03.Text = "MenuItem03"
        '
        'MenuItem04
        '
        Me.MenuItem04.Index = 3
        Me.MenuItem04.Text = "MenuItem04"
        '
        'PicLogoTordetro
        '
        Me.PicLogoTordetro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicLogoTordetro.Image = CType(resources.GetObject("PicLogoTordetro.Image"), System.Drawing.Image)
        Me.PicLogoTordetro.Location = New System.Drawing.Point(280, 266)
        Me.PicLogoTordetro.Name = "PicLogoTordetro"
        Me.PicLogoTordetro.Size = New System.Drawing.Size(232, 117)
        Me.PicLogoTordetro.TabIndex = 1
        Me.PicLogoTordetro.TabStop = False
        Me.PicLogoTordetro.Visible = False
        '
        'PicLogoSOLLAVO1
        '
        Me.PicLogoSOLLAVO1.Image = CType(resources.GetObject("PicLogoSOLLAVO1.Image"), System.Drawing.Image)
        Me.PicLogoSOLLAVO1.Location = New System.Drawing.Point(8, 461)
        Me.PicLogoSOLLAVO1.Name = "PicLogoSOLLAVO1"
        Me.PicLogoSOLLAVO1.Size = New System.Drawing.Size(232, 56)
        Me.PicLogoSOLLAVO1.TabIndex = 2
        Me.PicLogoSOLLAVO1.TabStop = False
        Me.PicLogoSOLLAVO1.Visible = False
        '
        'pic_distribution
        '
        Me.pic_distribution.Location = New System.Drawing.Point(280, 711)
        Me.pic_distribution.Name = "pic_distribution"
        Me.pic_distribution.Size = New System.Drawing.Size(232, 40)
        Me.pic_distribution.TabIndex = 3
        Me.pic_distribution.TabStop = False
        '
        'llab_Mail
        '
        Me.llab_Mail.Location = New System.Drawing.Point(5, 700)
        Me.llab_Mail.Name = "llab_Mail"
        Me.llab_Mail.Size = New System.Drawing.Size(232, 16)
        Me.llab_Mail.TabIndex = 4
        Me.llab_Mail.TabStop = True
        Me.llab_Mail.Text = "llab_Mail"
        '
        'llab_Web
        '
        Me.llab_Web.Location = New System.Drawing.Point(5, 717)
        Me.llab_Web.Name = "llab_Web"
        Me.llab_Web.Size = New System.Drawing.Size(232, 16)
        Me.llab_Web.TabIndex = 5
        Me.llab_Web.TabStop = True
        Me.llab_Web.Text = "llab_Web"
        '
        'xPicLogoPriroto
        '
        Me.xPicLogoPriroto.Image = CType(resources.GetObject("xPicLogoPriroto.Image"), System.Drawing.Image)
        Me.xPicLogoPriroto.Location = New System.Drawing.Point(8, 384)
        Me.xPicLogoPriroto.Name = "xPicLogoPriroto"
        Me.xPicLogoPriroto.Size = New System.Drawing.Size(232, 56)
        Me.xPicLogoPriroto.TabIndex = 6
        Me.xPicLogoPriroto.TabStop = False
        Me.xPicLogoPriroto.Visible = False
        '
        'imageListLogos
        '
        Me.imageListLogos.ImageStream = CType(resources.GetObject("imageListLogos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageListLogos.TransparentColor = System.Drawing.Color.Transparent
        Me.imageListLogos.Images.SetKeyName(0, "")
        Me.imageListLogos.Images.SetKeyName(1, "")
        Me.imageListLogos.Images.SetKeyName(2, "")
        Me.imageListLogos.Images.SetKeyName(3, "")
        Me.imageListLogos.Images.SetKeyName(4, "")
        '
        'picLogo2
        '
        Me.picLogo2.Image = CType(resources.GetObject("picLogo2.Image"), System.Drawing.Image)
        Me.picLogo2.Location = New System.Drawing.Point(48, 328)
        Me.picLogo2.Name = "picLogo2"
        Me.picLogo2.Size = New System.Drawing.Size(32, 40)
        Me.picLogo2.TabIndex = 7
        Me.picLogo2.TabStop = False
        Me.picLogo2.Visible = False
        '
        'picLogo1
        '
        Me.picLogo1.Image = CType(resources.GetObject("picLogo1.Image"), System.Drawing.Image)
        Me.picLogo1.Location = New System.Drawing.Point(8, 328)
        Me.picLogo1.Name = "picLogo1"
        Me.picLogo1.Size = New System.Drawing.Size(32, 40)
        Me.picLogo1.TabIndex = 8
        Me.picLogo1.TabStop = False
        Me.picLogo1.Visible = False
        '
        'picLogo3
        '
        Me.picLogo3.Image = CType(resources.GetObject("picLogo3.Image"), System.Drawing.Image)
        Me.picLogo3.Location = New System.Drawing.Point(88, 328)
        Me.picLogo3.Name = "picLogo3"
        Me.picLogo3.Size = New System.Drawing.Size(32, 40)
        Me.picLogo3.TabIndex = 9
        Me.picLogo3.TabStop = False
        Me.picLogo3.Visible = False
        '
        'picLogo4
        '
        Me.picLogo4.Image = CType(resources.GetObject("picLogo4.Image"), System.Drawing.Image)
        Me.picLogo4.Location = New System.Drawing.Point(128, 328)
        Me.picLogo4.Name = "picLogo4"
        Me.picLogo4.Size = New System.Drawing.Size(32, 40)
        Me.picLogo4.TabIndex = 10
        Me.picLogo4.TabStop = False
        Me.picLogo4.Visible = False
        '
        'picLogo5
        '
        Me.picLogo5.Image = CType(resources.GetObject("picLogo5.Image"), System.Drawing.Image)
        Me.picLogo5.Location = New System.Drawing.Point(168, 328)
        Me.picLogo5.Name = "picLogo5"
        Me.picLogo5.Size = New System.Drawing.Size(32, 40)
        Me.picLogo5.TabIndex = 11
        Me.picLogo5.TabStop = False
        Me.picLogo5.Visible = False
        '
        'PicLogoSOLLAVO
        '
        Me.PicLogoSOLLAVO.Image = CType(resources.GetObject("PicLogoSOLLAVO.Image"), System.Drawing.Image)
        Me.PicLogoSOLLAVO.Location = New System.Drawing.Point(8, 485)
        Me.PicLogoSOLLAVO.Name = "PicLogoSOLLAVO"
        Me.PicLogoSOLLAVO.Size = New System.Drawing.Size(232, 56)
        Me.PicLogoSOLLAVO.TabIndex = 12
        Me.PicLogoSOLLAVO.TabStop = False
        Me.PicLogoSOLLAVO.Visible = False
        '
        'panel_Adresse2
        '
        Me.panel_Adresse2.Controls.Add(Me.Label1)
        Me.panel_Adresse2.Controls.Add(Me.pic_Logo2)
        Me.panel_Adresse2.Controls.Add(Me.llab_Web2)
        Me.panel_Adresse2.Controls.Add(Me.llab_Mail2)
        Me.panel_Adresse2.Controls.Add(Me.pic_distribution2)
        Me.panel_Adresse2.Location = New System.Drawing.Point(280, 16)
        Me.panel_Adresse2.Name = "panel_Adresse2"
        Me.panel_Adresse2.Size = New System.Drawing.Size(232, 244)
        Me.panel_Adresse2.TabIndex = 17
        Me.panel_Adresse2.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Betreut und exemplarisch geprüft durch:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pic_Logo2
        '
        Me.pic_Logo2.Image = CType(resources.GetObject("pic_Logo2.Image"), System.Drawing.Image)
        Me.pic_Logo2.Location = New System.Drawing.Point(0, 32)
        Me.pic_Logo2.Name = "pic_Logo2"
        Me.pic_Logo2.Size = New System.Drawing.Size(232, 38)
        Me.pic_Logo2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_Logo2.TabIndex = 20
        Me.pic_Logo2.TabStop = False
        '
        'llab_Web2
        '
        Me.llab_Web2.Location = New System.Drawing.Point(0, 192)
        Me.llab_Web2.Name = "llab_Web2"
        Me.llab_Web2.Size = New System.Drawing.Size(232, 16)
        Me.llab_Web2.TabIndex = 19
        Me.llab_Web2.TabStop = True
        Me.llab_Web2.Text = "llab_Web2"
        Me.llab_Web2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'llab_Mail2
        '
        Me.llab_Mail2.Location = New System.Drawing.Point(0, 176)
        Me.llab_Mail2.Name = "llab_Mail2"
        Me.llab_Mail2.Size = New System.Drawing.Size(232, 16)
        Me.llab_Mail2.TabIndex = 18
        Me.llab_Mail2.TabStop = True
        Me.llab_Mail2.Text = "llab_Mail2"
        Me.llab_Mail2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pic_distribution2
        '
        Me.pic_distribution2.Location = New System.Drawing.Point(0, 76)
        Me.pic_distribution2.Name = "pic_distribution2"
        Me.pic_distribution2.Size = New System.Drawing.Size(232, 104)
        Me.pic_distribution2.TabIndex = 17
        Me.pic_distribution2.TabStop = False
        '
        'panel_Adresse3
        '
        Me.panel_Adresse3.Controls.Add(Me.llab_Web3)
        Me.panel_Adresse3.Controls.Add(Me.llab_Mail3)
        Me.panel_Adresse3.Controls.Add(Me.pic_distribution3)
        Me.panel_Adresse3.Location = New System.Drawing.Point(280, 392)
        Me.panel_Adresse3.Name = "panel_Adresse3"
        Me.panel_Adresse3.Size = New System.Drawing.Size(232, 213)
        Me.panel_Adresse3.TabIndex = 18
        Me.panel_Adresse3.Visible = False
        '
        'llab_Web3
        '
        Me.llab_Web3.Location = New System.Drawing.Point(0, 184)
        Me.llab_Web3.Name = "llab_Web3"
        Me.llab_Web3.Size = New System.Drawing.Size(232, 16)
        Me.llab_Web3.TabIndex = 19
        Me.llab_Web3.TabStop = True
        Me.llab_Web3.Text = "llab_Web3"
        Me.llab_Web3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'llab_Mail3
        '
        Me.llab_Mail3.Location = New System.Drawing.Point(0, 168)
        Me.llab_Mail3.Name = "llab_Mail3"
        Me.llab_Mail3.Size = New System.Drawing.Size(232, 16)
        Me.llab_Mail3.TabIndex = 18
        Me.llab_Mail3.TabStop = True
        Me.llab_Mail3.Text = "llab_Mail3"
        Me.llab_Mail3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pic_distribution3
        '
        Me.pic_distribution3.Location = New System.Drawing.Point(0, 8)
        Me.pic_distribution3.Name = "pic_distribution3"
        Me.pic_distribution3.Size = New System.Drawing.Size(232, 128)
        Me.pic_distribution3.TabIndex = 17
        Me.pic_distribution3.TabStop = False
        '
        'chk_Structure
        '
        Me.chk_Structure.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Structure.Location = New System.Drawing.Point(530, 602)
        Me.chk_Structure.Name = "chk_Structure"
        Me.chk_Structure.Size = New System.Drawing.Size(320, 30)
        Me.chk_Structure.TabIndex = 19
        Me.chk_Structure.Text = "Projekt-Struktur"
        Me.chk_Structure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_Structure.Visible = False
        '
        'PicLogoGALDETRA
        '
        Me.PicLogoGALDETRA.Image = CType(resources.GetObject("PicLogoGALDETRA.Image"), System.Drawing.Image)
        Me.PicLogoGALDETRA.Location = New System.Drawing.Point(280, 610)
        Me.PicLogoGALDETRA.Name = "PicLogoGALDETRA"
        Me.PicLogoGALDETRA.Size = New System.Drawing.Size(232, 95)
        Me.PicLogoGALDETRA.TabIndex = 20
        Me.PicLogoGALDETRA.TabStop = False
        Me.PicLogoGALDETRA.Visible = False
        '
        'llab_Web4
        '
        Me.llab_Web4.Location = New System.Drawing.Point(7, 734)
        Me.llab_Web4.Name = "llab_Web4"
        Me.llab_Web4.Size = New System.Drawing.Size(232, 16)
        Me.llab_Web4.TabIndex = 21
        Me.llab_Web4.TabStop = True
        Me.llab_Web4.Text = "llab_Web4"
        '
        'P_h01_1
        '
        Me.P_h01_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.P_h01_1.Controls.Add(Me.llab_h12)
        Me.P_h01_1.Controls.Add(Me.llab_h11)
        Me.P_h01_1.Controls.Add(Me.lab_h16)
        Me.P_h01_1.Controls.Add(Me.lab_h15)
        Me.P_h01_1.Controls.Add(Me.lab_h14)
        Me.P_h01_1.Controls.Add(Me.lab_h13)
        Me.P_h01_1.Controls.Add(Me.lab_h12)
        Me.P_h01_1.Controls.Add(Me.lab_h11)
        Me.P_h01_1.Controls.Add(Me.PicLogoPriroto_1)
        Me.P_h01_1.Location = New System.Drawing.Point(530, 5)
        Me.P_h01_1.Name = "P_h01_1"
        Me.P_h01_1.Size = New System.Drawing.Size(240, 215)
        Me.P_h01_1.TabIndex = 22
        Me.P_h01_1.Visible = False
        '
        'llab_h12
        '
        Me.llab_h12.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_h12.LinkColor = System.Drawing.Color.White
        Me.llab_h12.Location = New System.Drawing.Point(5, 190)
        Me.llab_h12.Name = "llab_h12"
        Me.llab_h12.Size = New System.Drawing.Size(230, 15)
        Me.llab_h12.TabIndex = 15
        Me.llab_h12.TabStop = True
        Me.llab_h12.Text = "http://www.fastener-sample.example"
        Me.llab_h12.VisitedLinkColor = System.Drawing.Color.White
        '
        'llab_h11
        '
        Me.llab_h11.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_h11.LinkColor = System.Drawing.Color.White
        Me.llab_h11.Location = New System.Drawing.Point(45, 175)
        Me.llab_h11.Name = "llab_h11"
        Me.llab_h11.Size = New System.Drawing.Size(190, 15)
        Me.llab_h11.TabIndex = 14
        Me.llab_h11.TabStop = True
        Me.llab_h11.Text = "info@fastener-sample.example"
        Me.llab_h11.VisitedLinkColor = System.Drawing.Color.White
        '
        'lab_h16
        '
        Me.lab_h16.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.lab_h16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_h16.ForeColor = System.Drawing.Color.White
        Me.lab_h16.Location = New System.Drawing.Point(5, 175)
        Me.lab_h16.Name = "lab_h16"
        Me.lab_h16.Size = New System.Drawing.Size(40, 15)
        Me.lab_h16.TabIndex = 13
        Me.lab_h16.Text = "E-Mail:"
        '
        'lab_h15
        '
        Me.lab_h15.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.lab_h15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_h15.ForeColor = System.Drawing.Color.White
        Me.lab_h15.Location = New System.Drawing.Point(5, 160)
        Me.lab_h15.Name = "lab_h15"
        Me.lab_h15.Size = New System.Drawing.Size(230, 15)
        Me.lab_h15.TabIndex = 12
        Me.lab_h15.Text = "Fax: +49 000 - 1234599"
        '
        'lab_h14
        '
        Me.lab_h14.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.lab_h14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_h14.ForeColor = System.Drawing.Color.White
        Me.lab_h14.Location = New System.Drawing.Point(5, 145)
        Me.lab_h14.Name = "lab_h14"
        Me.lab_h14.Size = New System.Drawing.Size(230, 15)
        Me.lab_h14.TabIndex = 11
        Me.lab_h14.Text = "Tel.: +49 000 - 12345"
        '
        'lab_h13
        '
        Me.lab_h13.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.lab_h13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_h13.ForeColor = System.Drawing.Color.White
        Me.lab_h13.Location = New System.Drawing.Point(5, 130)
        Me.lab_h13.Name = "lab_h13"
        Me.lab_h13.Size = New System.Drawing.Size(230, 15)
        Me.lab_h13.TabIndex = 10
        Me.lab_h13.Text = "D-00000 Musterstadt"
        '
        'lab_h12
        '
        Me.lab_h12.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.lab_h12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_h12.ForeColor = System.Drawing.Color.White
        Me.lab_h12.Location = New System.Drawing.Point(5, 115)
        Me.lab_h12.Name = "lab_h12"
        Me.lab_h12.Size = New System.Drawing.Size(230, 15)
        Me.lab_h12.TabIndex = 9
        Me.lab_h12.Text = "Musterstr. 1"
        '
        'lab_h11
        '
        Me.lab_h11.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.lab_h11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_h11.ForeColor = System.Drawing.Color.White
        Me.lab_h11.Location = New System.Drawing.Point(5, 95)
        Me.lab_h11.Name = "lab_h11"
        Me.lab_h11.Size = New System.Drawing.Size(230, 20)
        Me.lab_h11.TabIndex = 8
        Me.lab_h11.Text = "Nordwerk Verbindungstechnik AG"
        '
        'PicLogoPriroto_1
        '
        Me.PicLogoPriroto_1.Image = CType(resources.GetObject("PicLogoPriroto_1.Image"), System.Drawing.Image)
        Me.PicLogoPriroto_1.Location = New System.Drawing.Point(5, 15)
        Me.PicLogoPriroto_1.Name = "PicLogoPriroto_1"
        Me.PicLogoPriroto_1.Size = New System.Drawing.Size(232, 56)
        Me.PicLogoPriroto_1.TabIndex = 7
        Me.PicLogoPriroto_1.TabStop = False
        '
        'P_h02_1
        '
        Me.P_h02_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.P_h02_1.Controls.Add(Me.llab_27)
        Me.P_h02_1.Controls.Add(Me.llab_26)
        Me.P_h02_1.Controls.Add(Me.llab_25)
        Me.P_h02_1.Controls.Add(Me.llab_24)
        Me.P_h02_1.Controls.Add(Me.llab_23)
        Me.P_h02_1.Controls.Add(Me.llab_22)
        Me.P_h02_1.Controls.Add(Me.llab_h21)
        Me.P_h02_1.Controls.Add(Me.lab_h21)
        Me.P_h02_1.Controls.Add(Me.PictureBox2)
        Me.P_h02_1.Location = New System.Drawing.Point(530, 240)
        Me.P_h02_1.Name = "P_h02_1"
        Me.P_h02_1.Size = New System.Drawing.Size(240, 260)
        Me.P_h02_1.TabIndex = 23
        Me.P_h02_1.Visible = False
        '
        'llab_27
        '
        Me.llab_27.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llab_27.LinkColor = System.Drawing.Color.White
        Me.llab_27.Location = New System.Drawing.Point(5, 230)
        Me.llab_27.Name = "llab_27"
        Me.llab_27.Size = New System.Drawing.Size(230, 15)
        Me.llab_27.TabIndex = 20
        Me.llab_27.TabStop = True
        Me.llab_27.Text = "UK"
        Me.llab_27.VisitedLinkColor = System.Drawing.Color.White
        '
        'llab_26
        '
        Me.llab_26.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llab_26.LinkColor = System.Drawing.Color.White
        Me.llab_26.Location = New System.Drawing.Point(5, 205)
        Me.llab_26.Name = "llab_26"
        Me.llab_26.Size = New System.Drawing.Size(230, 15)
        Me.llab_26.TabIndex = 19
        Me.llab_26.TabStop = True
        Me.llab_26.Text = "ITALY"
        Me.llab_26.VisitedLinkColor = System.Drawing.Color.White
        '
        'llab_25
        '
        Me.llab_25.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llab_25.LinkColor = System.Drawing.Color.White
        Me.llab_25.Location = New System.Drawing.Point(5, 180)
        Me.llab_25.Name = "llab_25"
        Me.llab_25.Size = New System.Drawing.Size(230, 15)
        Me.llab_25.TabIndex = 18
        Me.llab_25.TabStop = True
        Me.llab_25.Text = "FRANCE"
        Me.llab_25.VisitedLinkColor = System.Drawing.Color.White
        '
        'llab_24
        '
        Me.llab_24.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llab_24.LinkColor = System.Drawing.Color.White
        Me.llab_24.Location = New System.Drawing.Point(5, 155)
        Me.llab_24.Name = "llab_24"
        Me.llab_24.Size = New System.Drawing.Size(230, 15)
        Me.llab_24.TabIndex = 17
        Me.llab_24.TabStop = True
        Me.llab_24.Text = "BALTIC STATES"
        Me.llab_24.VisitedLinkColor = System.Drawing.Color.White
        '
        'llab_23
        '
        Me.llab_23.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llab_23.LinkColor = System.Drawing.Color.White
        Me.llab_23.Location = New System.Drawing.Point(5, 130)
        Me.llab_23.Name = "llab_23"
        Me.llab_23.Size = New System.Drawing.Size(230, 15)
        Me.llab_23.TabIndex = 16
        Me.llab_23.TabStop = True
        Me.llab_23.Text = "SCANDINAVIA"
        Me.llab_23.VisitedLinkColor = System.Drawing.Color.White
        '
        'llab_22
        '
        Me.llab_22.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llab_22.LinkColor = System.Drawing.Color.White
        Me.llab_22.Location = New System.Drawing.Point(5, 105)
        Me.llab_22.Name = "llab_22"
        Me.llab_22.Size = New System.Drawing.Size(230, 15)
        Me.llab_22.TabIndex = 15
        Me.llab_22.TabStop = True
        Me.llab_22.Text = "CZECH REPUBLIC"
        Me.llab_22.VisitedLinkColor = System.Drawing.Color.White
        '
        'llab_h21
        '
        Me.llab_h21.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_h21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llab_h21.LinkColor = System.Drawing.Color.White
        Me.llab_h21.Location = New System.Drawing.Point(5, 80)
        Me.llab_h21.Name = "llab_h21"
        Me.llab_h21.Size = New System.Drawing.Size(230, 15)
        Me.llab_h21.TabIndex = 14
        Me.llab_h21.TabStop = True
        Me.llab_h21.Text = "PORTUGAL + SPAIN"
        Me.llab_h21.VisitedLinkColor = System.Drawing.Color.White
        '
        'lab_h21
        '
        Me.lab_h21.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.lab_h21.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_h21.ForeColor = System.Drawing.Color.White
        Me.lab_h21.Location = New System.Drawing.Point(5, 40)
        Me.lab_h21.Name = "lab_h21"
        Me.lab_h21.Size = New System.Drawing.Size(155, 25)
        Me.lab_h21.TabIndex = 8
        Me.lab_h21.Text = "Nordwerk in Europe"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(160, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(73, 51)
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'P_h03_1
        '
        Me.P_h03_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.P_h03_1.Controls.Add(Me.llab_h32)
        Me.P_h03_1.Controls.Add(Me.lab_h31)
        Me.P_h03_1.Location = New System.Drawing.Point(530, 520)
        Me.P_h03_1.Name = "P_h03_1"
        Me.P_h03_1.Size = New System.Drawing.Size(240, 65)
        Me.P_h03_1.TabIndex = 24
        Me.P_h03_1.Visible = False
        '
        'llab_h32
        '
        Me.llab_h32.ActiveLinkColor = System.Drawing.Color.White
        Me.llab_h32.LinkColor = System.Drawing.Color.White
        Me.llab_h32.Location = New System.Drawing.Point(5, 40)
        Me.llab_h32.Name = "llab_h32"
        Me.llab_h32.Size = New System.Drawing.Size(230, 15)
        Me.llab_h32.TabIndex = 22
        Me.llab_h32.TabStop = True
        Me.llab_h32.Text = "http://www.planning-sample.example"
        Me.llab_h32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.llab_h32.VisitedLinkColor = System.Drawing.Color.White
        '
        'lab_h31
        '
        Me.lab_h31.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.lab_h31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_h31.ForeColor = System.Drawing.Color.White
        Me.lab_h31.Location = New System.Drawing.Point(5, 15)
        Me.lab_h31.Name = "lab_h31"
        Me.lab_h31.Size = New System.Drawing.Size(230, 15)
        Me.lab_h31.TabIndex = 21
        Me.lab_h31.Text = "created by"
        Me.lab_h31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chk11
        '
        Me.chk11.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk11.Location = New System.Drawing.Point(5, 5)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(235, 20)
        Me.chk11.TabIndex = 25
        Me.chk11.Text = "Projekt-verawaltung"
        Me.chk11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk11.Visible = False
        '
        'chk12
        '
        Me.chk12.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk12.Location = New System.Drawing.Point(5, 25)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(235, 20)
        Me.chk12.TabIndex = 26
        Me.chk12.Text = "Eingabe-protokoll"
        Me.chk12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk12.Visible = False
        '
        'chk13
        '
        Me.chk13.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk13.Location = New System.Drawing.Point(5, 45)
        Me.chk13.Name = "chk13"
        Me.chk13.Size = New System.Drawing.Size(235, 20)
        Me.chk13.TabIndex = 27
        Me.chk13.Text = "Legende"
        Me.chk13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk13.Visible = False
        '
        'pic_LogoMELLENIA
        '
        Me.pic_LogoMELLENIA.Image = CType(resources.GetObject("pic_LogoMELLENIA.Image"), System.Drawing.Image)
        Me.pic_LogoMELLENIA.Location = New System.Drawing.Point(785, 5)
        Me.pic_LogoMELLENIA.Name = "pic_LogoMELLENIA"
        Me.pic_LogoMELLENIA.Size = New System.Drawing.Size(184, 50)
        Me.pic_LogoMELLENIA.TabIndex = 28
        Me.pic_LogoMELLENIA.TabStop = False
        Me.pic_LogoMELLENIA.Visible = False
        '
        'picLogo7
        '
        Me.picLogo7.Image = CType(resources.GetObject("picLogo7.Image"), System.Drawing.Image)
        Me.picLogo7.Location = New System.Drawing.Point(210, 328)
        Me.picLogo7.Name = "picLogo7"
        Me.picLogo7.Size = New System.Drawing.Size(32, 40)
        Me.picLogo7.TabIndex = 29
        Me.picLogo7.TabStop = False
        Me.picLogo7.Visible = False
        '
        'P_h01
        '
        Me.P_h01.BackColor = System.Drawing.Color.Black
        Me.P_h01.Controls.Add(Me.PicLogoPriroto)
        Me.P_h01.Location = New System.Drawing.Point(819, 100)
        Me.P_h01.Name = "P_h01"
        Me.P_h01.Size = New System.Drawing.Size(240, 225)
        Me.P_h01.TabIndex = 30
        Me.P_h01.Visible = False
        '
        'PicLogoPriroto
        '
        Me.PicLogoPriroto.Image = CType(resources.GetObject("PicLogoPriroto.Image"), System.Drawing.Image)
        Me.PicLogoPriroto.Location = New System.Drawing.Point(25, 25)
        Me.PicLogoPriroto.Name = "PicLogoPriroto"
        Me.PicLogoPriroto.Size = New System.Drawing.Size(190, 190)
        Me.PicLogoPriroto.TabIndex = 0
        Me.PicLogoPriroto.TabStop = False
        '
        'P_h02
        '
        Me.P_h02.BackColor = System.Drawing.Color.Black
        Me.P_h02.Controls.Add(Me.Label2)
        Me.P_h02.Controls.Add(Me.PictureBox7)
        Me.P_h02.Location = New System.Drawing.Point(816, 340)
        Me.P_h02.Name = "P_h02"
        Me.P_h02.Size = New System.Drawing.Size(240, 280)
        Me.P_h02.TabIndex = 31
        Me.P_h02.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(126, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 25)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "EUROPE"
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Black
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(25, 195)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(108, 85)
        Me.PictureBox7.TabIndex = 12
        Me.PictureBox7.TabStop = False
        '
        'P_h03
        '
        Me.P_h03.BackColor = System.Drawing.Color.Black
        Me.P_h03.Controls.Add(Me.btnLinkMelneMex)
        Me.P_h03.Controls.Add(Me.Label3)
        Me.P_h03.Location = New System.Drawing.Point(819, 640)
        Me.P_h03.Name = "P_h03"
        Me.P_h03.Size = New System.Drawing.Size(240, 60)
        Me.P_h03.TabIndex = 32
        Me.P_h03.Visible = False
        '
        'btnLinkMelneMex
        '
        Me.btnLinkMelneMex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLinkMelneMex.Image = CType(resources.GetObject("btnLinkMelneMex.Image"), System.Drawing.Image)
        Me.btnLinkMelneMex.Location = New System.Drawing.Point(101, 10)
        Me.btnLinkMelneMex.Name = "btnLinkMelneMex"
        Me.btnLinkMelneMex.Size = New System.Drawing.Size(131, 41)
        Me.btnLinkMelneMex.TabIndex = 22
        Me.btnLinkMelneMex.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(19, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 22)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "engineered by:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Location = New System.Drawing.Point(1076, 340)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 280)
        Me.Panel1.TabIndex = 33
        Me.Panel1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(21, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(199, 270)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(20, 5)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(199, 270)
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Controls.Add(Me.PictureBox5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.PictureBox6)
        Me.Panel2.Location = New System.Drawing.Point(1076, 100)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 225)
        Me.Panel2.TabIndex = 34
        Me.Panel2.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Black
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(155, 154)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(73, 51)
        Me.PictureBox5.TabIndex = 9
        Me.PictureBox5.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(17, 180)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 25)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Nordwerk Europe"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(67, 14)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(105, 106)
        Me.PictureBox6.TabIndex = 0
        Me.PictureBox6.TabStop = False
        '
        'PicLogoElbetia
        '
        Me.PicLogoElbetia.Image = CType(resources.GetObject("PicLogoElbetia.Image"), System.Drawing.Image)
        Me.PicLogoElbetia.Location = New System.Drawing.Point(530, 640)
        Me.PicLogoElbetia.Name = "PicLogoElbetia"
        Me.PicLogoElbetia.Size = New System.Drawing.Size(200, 74)
        Me.PicLogoElbetia.TabIndex = 35
        Me.PicLogoElbetia.TabStop = False
        Me.PicLogoElbetia.Visible = False
        '
        'pic_LogoVELRETIX
        '
        Me.pic_LogoVELRETIX.Image = CType(resources.GetObject("pic_LogoVELRETIX.Image"), System.Drawing.Image)
        Me.pic_LogoVELRETIX.Location = New System.Drawing.Point(986, 5)
        Me.pic_LogoVELRETIX.Name = "pic_LogoVELRETIX"
        Me.pic_LogoVELRETIX.Size = New System.Drawing.Size(113, 50)
        Me.pic_LogoVELRETIX.TabIndex = 36
        Me.pic_LogoVELRETIX.TabStop = False
        Me.pic_LogoVELRETIX.Visible = False
        '
        'lab_Dis1
        '
        Me.lab_Dis1.AutoSize = True
        Me.lab_Dis1.Location = New System.Drawing.Point(5, 546)
        Me.lab_Dis1.Name = "lab_Dis1"
        Me.lab_Dis1.Size = New System.Drawing.Size(48, 13)
        Me.lab_Dis1.TabIndex = 37
        Me.lab_Dis1.Text = "lab_Dis1"
        Me.lab_Dis1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_Dis1.Visible = False
        '
        'lab_Dis2
        '
        Me.lab_Dis2.AutoSize = True
        Me.lab_Dis2.Location = New System.Drawing.Point(5, 563)
        Me.lab_Dis2.Name = "lab_Dis2"
        Me.lab_Dis2.Size = New System.Drawing.Size(39, 13)
        Me.lab_Dis2.TabIndex = 38
        Me.lab_Dis2.Text = "Label5"
        Me.lab_Dis2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_Dis2.Visible = False
        '
        'lab_Dis3
        '
        Me.lab_Dis3.AutoSize = True
        Me.lab_Dis3.Location = New System.Drawing.Point(5, 580)
        Me.lab_Dis3.Name = "lab_Dis3"
        Me.lab_Dis3.Size = New System.Drawing.Size(39, 13)
        Me.lab_Dis3.TabIndex = 39
        Me.lab_Dis3.Text = "Label6"
        Me.lab_Dis3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_Dis3.Visible = False
        '
        'lab_Dis4
        '
        Me.lab_Dis4.AutoSize = True
        Me.lab_Dis4.Location = New System.Drawing.Point(5, 597)
        Me.lab_Dis4.Name = "lab_Dis4"
        Me.lab_Dis4.Size = New System.Drawing.Size(39, 13)
        Me.lab_Dis4.TabIndex = 40
        Me.lab_Dis4.Text = "Label7"
        Me.lab_Dis4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_Dis4.Visible = False
        '
        'lab_Dis5
        '
        Me.lab_Dis5.AutoSize = True
        Me.lab_Dis5.Location = New System.Drawing.Point(5, 614)
        Me.lab_Dis5.Name = "lab_Dis5"
        Me.lab_Dis5.Size = New System.Drawing.Size(39, 13)
        Me.lab_Dis5.TabIndex = 41
        Me.lab_Dis5.Text = "Label8"
        Me.lab_Dis5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_Dis5.Visible = False
        '
        'lab_Dis6
        '
        Me.lab_Dis6.AutoSize = True
        Me.lab_Dis6.Location = New System.Drawing.Point(5, 631)
        Me.lab_Dis6.Name = "lab_Dis6"
        Me.lab_Dis6.Size = New System.Drawing.Size(39, 13)
        Me.lab_Dis6.TabIndex = 42
        Me.lab_Dis6.Text = "Label8"
        Me.lab_Dis6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_Dis6.Visible = False
        '
        'lab_Dis7
        '
        Me.lab_Dis7.AutoSize = True
        Me.lab_Dis7.Location = New System.Drawing.Point(5, 648)
        Me.lab_Dis7.Name = "lab_Dis7"
        Me.lab_Dis7.Size = New System.Drawing.Size(39, 13)
        Me.lab_Dis7.TabIndex = 43
        Me.lab_Dis7.Text = "Label8"
        Me.lab_Dis7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_Dis7.Visible = False
        '
        'lab_Dis8
        '
        Me.lab_Dis8.AutoSize = True
        Me.lab_Dis8.Location = New System.Drawing.Point(5, 665)
        Me.lab_Dis8.Name = "lab_Dis8"
        Me.lab_Dis8.Size = New System.Drawing.Size(39, 13)
        Me.lab_Dis8.TabIndex = 44
        Me.lab_Dis8.Text = "Label8"
        Me.lab_Dis8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_Dis8.Visible = False
        '
        'lab_Dis9
        '
        Me.lab_Dis9.AutoSize = True
        Me.lab_Dis9.Location = New System.Drawing.Point(5, 683)
        Me.lab_Dis9.Name = "lab_Dis9"
        Me.lab_Dis9.Size = New System.Drawing.Size(39, 13)
        Me.lab_Dis9.TabIndex = 45
        Me.lab_Dis9.Text = "Label8"
        Me.lab_Dis9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_Dis9.Visible = False
        '
        'frm_Structure
        '
        Me.ClientSize = New System.Drawing.Size(1213, 787)
        Me.ControlBox = False
        Me.Controls.Add(Me.lab_Dis9)
        Me.Controls.Add(Me.lab_Dis8)
        Me.Controls.Add(Me.lab_Dis7)
        Me.Controls.Add(Me.lab_Dis6)
        Me.Controls.Add(Me.lab_Dis5)
        Me.Controls.Add(Me.lab_Dis4)
        Me.Controls.Add(Me.lab_Dis3)
        Me.Controls.Add(Me.lab_Dis2)
        Me.Controls.Add(Me.lab_Dis1)
        Me.Controls.Add(Me.pic_LogoVELRETIX)
        Me.Controls.Add(Me.PicLogoElbetia)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.P_h03)
        Me.Controls.Add(Me.P_h02)
        Me.Controls.Add(Me.P_h01)
        Me.Controls.Add(Me.picLogo7)
        Me.Controls.Add(Me.pic_LogoMELLENIA)
        Me.Controls.Add(Me.chk13)
        Me.Controls.Add(Me.chk12)
        Me.Controls.Add(Me.chk11)
        Me.Controls.Add(Me.P_h03_1)
        Me.Controls.Add(Me.P_h02_1)
        Me.Controls.Add(Me.P_h01_1)
        Me.Controls.Add(Me.llab_Web4)
        Me.Controls.Add(Me.PicLogoGALDETRA)
        Me.Controls.Add(Me.chk_Structure)
        Me.Controls.Add(Me.panel_Adresse3)
        Me.Controls.Add(Me.panel_Adresse2)
        Me.Controls.Add(Me.PicLogoSOLLAVO)
        Me.Controls.Add(Me.picLogo5)
        Me.Controls.Add(Me.picLogo4)
        Me.Controls.Add(Me.picLogo3)
        Me.Controls.Add(Me.picLogo1)
        Me.Controls.Add(Me.picLogo2)
        Me.Controls.Add(Me.xPicLogoPriroto)
        Me.Controls.Add(Me.llab_Web)
        Me.Controls.Add(Me.llab_Mail)
        Me.Controls.Add(Me.pic_distribution)
        Me.Controls.Add(Me.PicLogoSOLLAVO1)
        Me.Controls.Add(Me.PicLogoTordetro)
        Me.Controls.Add(Me.tree_Module)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_Structure"
        CType(Me.PicLogoTordetro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoSOLLAVO1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_distribution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xPicLogoPriroto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoSOLLAVO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_Adresse2.ResumeLayout(False)
        Me.panel_Adresse2.PerformLayout()
        CType(Me.pic_Logo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_distribution2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_Adresse3.ResumeLayout(False)
        CType(Me.pic_distribution3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoGALDETRA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_h01_1.ResumeLayout(False)
        CType(Me.PicLogoPriroto_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_h02_1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_h03_1.ResumeLayout(False)
        CType(Me.pic_LogoMELLENIA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_h01.ResumeLayout(False)
        CType(Me.PicLogoPriroto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_h02.ResumeLayout(False)
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_h03.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoElbetia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_LogoVELRETIX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents tree_Module As System.Windows.Forms.TreeView
    Public WithEvents PicLogoTordetro As System.Windows.Forms.PictureBox
    Public WithEvents ContextMenuStructure As System.Windows.Forms.ContextMenu
    Public WithEvents MenuItem01 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem02 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem03 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem04 As System.Windows.Forms.MenuItem
    Friend WithEvents pic_distribution As System.Windows.Forms.PictureBox
    Public WithEvents llab_Mail As System.Windows.Forms.LinkLabel
    Public WithEvents llab_Web As System.Windows.Forms.LinkLabel
    Public WithEvents imageListLogos As System.Windows.Forms.ImageList
    Public WithEvents picLogo2 As System.Windows.Forms.PictureBox
    Public WithEvents picLogo1 As System.Windows.Forms.PictureBox
    Public WithEvents picLogo3 As System.Windows.Forms.PictureBox
    Public WithEvents picLogo4 As System.Windows.Forms.PictureBox
    Public WithEvents picLogo5 As System.Windows.Forms.PictureBox
    Public WithEvents imageListTree As System.Windows.Forms.ImageList
    Public WithEvents PicLogoSOLLAVO1 As System.Windows.Forms.PictureBox
    Public WithEvents PicLogoSOLLAVO As System.Windows.Forms.PictureBox
    Public WithEvents panel_Adresse2 As System.Windows.Forms.Panel
    Public WithEvents pic_Logo2 As System.Windows.Forms.PictureBox
    Public WithEvents llab_Web2 As System.Windows.Forms.LinkLabel
    Public WithEvents llab_Mail2 As System.Windows.Forms.LinkLabel
    Public WithEvents pic_distribution2 As System.Windows.Forms.PictureBox
    Public WithEvents llab_Web3 As System.Windows.Forms.LinkLabel
    Public WithEvents llab_Mail3 As System.Windows.Forms.LinkLabel
    Public WithEvents pic_distribution3 As System.Windows.Forms.PictureBox
    Public WithEvents panel_Adresse3 As System.Windows.Forms.Panel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents chk_Structure As System.Windows.Forms.CheckBox
    Public WithEvents PicLogoGALDETRA As System.Windows.Forms.PictureBox
    Public WithEvents llab_Web4 As System.Windows.Forms.LinkLabel
    Public WithEvents P_h01_1 As System.Windows.Forms.Panel
    Public WithEvents P_h02_1 As System.Windows.Forms.Panel
    Public WithEvents llab_h21 As System.Windows.Forms.LinkLabel
    Public WithEvents lab_h21 As System.Windows.Forms.Label
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents llab_22 As System.Windows.Forms.LinkLabel
    Public WithEvents llab_23 As System.Windows.Forms.LinkLabel
    Public WithEvents llab_24 As System.Windows.Forms.LinkLabel
    Public WithEvents llab_25 As System.Windows.Forms.LinkLabel
    Public WithEvents llab_26 As System.Windows.Forms.LinkLabel
    Public WithEvents llab_27 As System.Windows.Forms.LinkLabel
    Public WithEvents lab_h31 As System.Windows.Forms.Label
    Public WithEvents llab_h32 As System.Windows.Forms.LinkLabel
    Public WithEvents P_h03_1 As System.Windows.Forms.Panel
    Public WithEvents xPicLogoPriroto As System.Windows.Forms.PictureBox
    Public WithEvents chk11 As System.Windows.Forms.CheckBox
    Public WithEvents chk12 As System.Windows.Forms.CheckBox
    Public WithEvents chk13 As System.Windows.Forms.CheckBox
    Public WithEvents pic_LogoMELLENIA As System.Windows.Forms.PictureBox
    Public WithEvents llab_h12 As System.Windows.Forms.LinkLabel
    Public WithEvents llab_h11 As System.Windows.Forms.LinkLabel
    Public WithEvents lab_h16 As System.Windows.Forms.Label
    Public WithEvents lab_h15 As System.Windows.Forms.Label
    Public WithEvents lab_h14 As System.Windows.Forms.Label
    Public WithEvents lab_h13 As System.Windows.Forms.Label
    Public WithEvents lab_h12 As System.Windows.Forms.Label
    Public WithEvents lab_h11 As System.Windows.Forms.Label
    Public WithEvents PicLogoPriroto_1 As System.Windows.Forms.PictureBox
    Public WithEvents P_h01 As System.Windows.Forms.Panel
    Friend WithEvents PicLogoPriroto As System.Windows.Forms.PictureBox
    Public WithEvents P_h02 As System.Windows.Forms.Panel
    Public WithEvents P_h03 As System.Windows.Forms.Panel
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnLinkMelneMex As System.Windows.Forms.Button
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents picLogo7 As System.Windows.Forms.PictureBox

End Class

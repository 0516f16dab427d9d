Partial Class frm_MainMDI
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_MainMDI))
        Me.MainMDI_Panel1 = New System.Windows.Forms.Panel
        Me.MDIMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem_0100 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0101 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0102 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0103 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0104 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0105 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0106 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0100_A = New System.Windows.Forms.MenuItem
        Me.MenuItem_0200 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0201 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0202 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0203 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0204 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0205 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0206 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0207 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0200_A = New System.Windows.Forms.MenuItem
        Me.MenuItem_0300 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0301 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0302 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0400 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0401 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0402 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0500 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0501 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050101 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010101 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010102 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010103 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010104 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010105 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010106 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010107 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050102 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010201 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010202 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010203 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05010204 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0502 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050201 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050202 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050203 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020301 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020302 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020303 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020304 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020305 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020306 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020307 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020308 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020309 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020310 = New System.Windows.Forms.MenuItem
        Me.MenuItem_05020311 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0503 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050301 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050302 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050303 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050304 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050305 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050306 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050307 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050308 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050309 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050310 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050311 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050312 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050313 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0504 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050401 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050402 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050403 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050404 = New System.Windows.Forms.MenuItem
        Me.MenuItem_050405 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0600 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0601 = New System.Windows.Forms.MenuItem
        Me.MenuItem_0700 = New System.Windows.Forms.MenuItem
        Me.MainToolBar = New System.Windows.Forms.ToolBar
        Me.ProjektNeu = New System.Windows.Forms.ToolBarButton
        Me.ProjektSpeichern = New System.Windows.Forms.ToolBarButton
        Me.ProjektOeffnen = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtn_Reset = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtn_Print = New System.Windows.Forms.ToolBarButton
        Me.Drucken = New System.Windows.Forms.ToolBarButton
        Me.LEER1 = New System.Windows.Forms.ToolBarButton
        Me.DIN = New System.Windows.Forms.ToolBarButton
        Me.EC = New System.Windows.Forms.ToolBarButton
        Me.LEER2 = New System.Windows.Forms.ToolBarButton
        Me.LanguageD = New System.Windows.Forms.ToolBarButton
        Me.LanguageGB = New System.Windows.Forms.ToolBarButton
        Me.LanguageF = New System.Windows.Forms.ToolBarButton
        Me.LanguageESP = New System.Windows.Forms.ToolBarButton
        Me.Country_00 = New System.Windows.Forms.ToolBarButton
        Me.Country_01 = New System.Windows.Forms.ToolBarButton
        Me.Country_02 = New System.Windows.Forms.ToolBarButton
        Me.LEER3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtn_Industrie = New System.Windows.Forms.ToolBarButton
        Me.ToolBarBtn_Construction = New System.Windows.Forms.ToolBarButton
        Me.Legende = New System.Windows.Forms.ToolBarButton
        Me.imgList_MainToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.MainErrProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgList_TreeViewVM = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.OleDbConnection1 = New OleDb.OleDbConnection
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.ContextMenuEinwirkungen = New System.Windows.Forms.ContextMenu
        Me.MenuItem0201 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem0301 = New System.Windows.Forms.MenuItem
        Me.MenuItem0302 = New System.Windows.Forms.MenuItem
        Me.MenuItem0303 = New System.Windows.Forms.MenuItem
        Me.MenuItem0304 = New System.Windows.Forms.MenuItem
        Me.MenuItem0305 = New System.Windows.Forms.MenuItem
        Me.MenuItem0306 = New System.Windows.Forms.MenuItem
        Me.MenuItem0307 = New System.Windows.Forms.MenuItem
        Me.MenuItem0308 = New System.Windows.Forms.MenuItem
        Me.MenuItem0309 = New System.Windows.Forms.MenuItem
        Me.MenuItem0310 = New System.Windows.Forms.MenuItem
        Me.MenuItem0311 = New System.Windows.Forms.MenuItem
        Me.MenuItem0312 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem0401 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem0501 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem0601 = New System.Windows.Forms.MenuItem
        Me.MenuItem0602 = New System.Windows.Forms.MenuItem
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.ContextMenuLastGrp = New System.Windows.Forms.ContextMenu
        Me.MenuItem00 = New System.Windows.Forms.MenuItem
        Me.MenuItem01 = New System.Windows.Forms.MenuItem
        Me.MenuItem02 = New System.Windows.Forms.MenuItem
        Me.MenuItem03 = New System.Windows.Forms.MenuItem
        Me.MenuItem04 = New System.Windows.Forms.MenuItem
        Me.MenuItem05 = New System.Windows.Forms.MenuItem
        Me.MenuItem06 = New System.Windows.Forms.MenuItem
        Me.MenuItem07 = New System.Windows.Forms.MenuItem
        Me.MenuItem08 = New System.Windows.Forms.MenuItem
        Me.MenuItem09 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.TabCon_Main01 = New System.Windows.Forms.TabControl
        Me.Tab11 = New System.Windows.Forms.TabPage
        Me.Panel_Tab11 = New System.Windows.Forms.Panel
        Me.Tab12 = New System.Windows.Forms.TabPage
        Me.Panel_Tab12 = New System.Windows.Forms.Panel
        Me.MainMDI_Panel2 = New System.Windows.Forms.Panel
        Me.btn_MainMenu9901 = New System.Windows.Forms.Button
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.btn_MainMenu0207 = New System.Windows.Forms.Button
        Me.btn_MainMenu0205 = New System.Windows.Forms.Button
        Me.btn_MainMenu0204 = New System.Windows.Forms.Button
        Me.btn_MainMenu0203 = New System.Windows.Forms.Button
        Me.btn_MainMenu0202 = New System.Windows.Forms.Button
        Me.btn_MainMenu0201 = New System.Windows.Forms.Button
        Me.btn_MainMenu0106 = New System.Windows.Forms.Button
        Me.btn_MainMenu0104 = New System.Windows.Forms.Button
        Me.btn_MainMenu0102 = New System.Windows.Forms.Button
        Me.btn_MainMenu0101 = New System.Windows.Forms.Button
        Me.MainMDI_Panel3 = New System.Windows.Forms.Panel
        Me.lab_MELLENIA_foot2 = New System.Windows.Forms.Label
        Me.lab_MELLENIA_foot1 = New System.Windows.Forms.Label
        Me.imgList_ButtonsMELLENIA = New System.Windows.Forms.ImageList(Me.components)
        Me.imgList_TreeViewVM_MELLENIA = New System.Windows.Forms.ImageList(Me.components)
        Me.imgList_Buttons = New System.Windows.Forms.ImageList(Me.components)
        Me.lab_CurCode = New System.Windows.Forms.Label
        Me.lab_VELRETIX_Logo = New System.Windows.Forms.Label
        Me.lab_Elbetia = New System.Windows.Forms.Label
        Me.lab_ElbetiaMerk = New System.Windows.Forms.Label
        Me.lab_CYNEZA_Logo = New System.Windows.Forms.Label
        Me.lab_MELLENIA_Logo = New System.Windows.Forms.Label
        Me.imgList_ButtonsVELRETIX = New System.Windows.Forms.ImageList(Me.components)
        Me.imgList_TreeViewVM_VELRETIX = New System.Windows.Forms.ImageList(Me.components)
        Me.lab_FENLARIX_Logo = New System.Windows.Forms.Label
        Me.MenuItem_0505 = New System.Windows.Forms.MenuItem
        CType(Me.MainErrProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCon_Main01.SuspendLayout()
        Me.Tab11.SuspendLayout()
        Me.Tab12.SuspendLayout()
        Me.MainMDI_Panel2.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMDI_Panel1
        '
        Me.MainMDI_Panel1.Location = New System.Drawing.Point(115, 30)
        Me.MainMDI_Panel1.Name = "MainMDI_Panel1"
        Me.MainMDI_Panel1.Size = New System.Drawing.Size(416, 240)
        Me.MainMDI_Panel1.TabIndex = 1
        '
        'MDIMenu
        '
        Me.MDIMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_0100, Me.MenuItem_0100_A, Me.MenuItem_0200, Me.MenuItem_0200_A, Me.MenuItem_0300, Me.MenuItem_0400, Me.MenuItem_0500, Me.MenuItem_0600, Me.MenuItem_0700})
        '
        'MenuItem_0100
        '
        Me.MenuItem_0100.Index = 0
        Me.MenuItem_0100.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_0101, Me.MenuItem_0102, Me.MenuItem_0103, Me.MenuItem_0104, Me.MenuItem_0105, Me.MenuItem_0106})
        Me.MenuItem_0100.Text = "MenuItem_0100"
        '
        'MenuItem_0101
        '
        Me.MenuItem_0101.Index = 0
        Me.MenuItem_0101.Text = "MenuItem_0101"
        '
        'MenuItem_0102
        '
        Me.MenuItem_0102.Index = 1
        Me.MenuItem_0102.Text = "MenuItem_0102"
        '
        'MenuItem_0103
        '
        Me.MenuItem_0103.Index = 2
        Me.MenuItem_0103.Text = "MenuItem_0103"
        '
        'MenuItem_0104
        '
        Me.MenuItem_0104.Index = 3
        Me.MenuItem_0104.Text = "MenuItem_0104"
        '
        'MenuItem_0105
        '
        Me.MenuItem_0105.Index = 4
        Me.MenuItem_0105.Text = "MenuItem_0105"
        '
        'MenuItem_0106
        '
        Me.MenuItem_0106.Index = 5
        Me.MenuItem_0106.Text = "MenuItem_0106"
        '
        'MenuItem_0100_A
        '
        Me.MenuItem_0100_A.Index = 1
        Me.MenuItem_0100_A.Text = "MenuItem_0100_A"
        '
        'MenuItem_0200
        '
        Me.MenuItem_0200.Index = 2
        Me.MenuItem_0200.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_0201, Me.MenuItem_0202, Me.MenuItem_0203, Me.MenuItem_0204, Me.MenuItem_0205, Me.MenuItem_0206, Me.MenuItem_0207})
        Me.MenuItem_0200.Text = "MenuItem_0200"
        '
        'MenuItem_0201
        '
        Me.MenuItem_0201.Index = 0
        Me.MenuItem_0201.Text = "MenuItem_0201"
        '
        'MenuItem_0202
        '
        Me.MenuItem_0202.Index = 1
        Me.MenuItem_0202.Text = "MenuItem_0202"
        '
        'MenuItem_0203
        '
        Me.MenuItem_0203.Index = 2
        Me.MenuItem_0203.Text = "MenuItem_0203"
        '
        'MenuItem_0204
        '
        Me.MenuItem_0204.Index = 3
        Me.MenuItem_0204.Text = "MenuItem_0204"
        '
        'MenuItem_0205
        '
        Me.MenuItem_0205.Index = 4
        Me.MenuItem_0205.Text = "MenuItem_0205"
        '
        'MenuItem_0206
        '
        Me.MenuItem_0206.Index = 5
        Me.MenuItem_0206.Text = "MenuItem_0206"
        '
        'MenuItem_0207
        '
        Me.MenuItem_0207.Index = 6
        Me.MenuItem_0207.Text = "MenuItem_0207"
        '
        'MenuItem_0200_A
        '
        Me.MenuItem_0200_A.Index = 3
        Me.MenuItem_0200_A.Text = "MenuItem_0200_A"
        '
        'MenuItem_0300
        '
        Me.MenuItem_0300.Index = 4
        Me.MenuItem_0300.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_0301, Me.MenuItem_0302})
        Me.MenuItem_0300.Text = "MenuItem_0300"
        '
        'MenuItem_0301
        '
        Me.MenuItem_0301.Index = 0
        Me.MenuItem_0301.Text = "MenuItem_0301"
        '
        'MenuItem_0302
        '
        Me.MenuItem_0302.Index = 1
        Me.MenuItem_0302.Text = "MenuItem_0302"
        '
        'MenuItem_0400
        '
        Me.MenuItem_0400.Index = 5
        Me.MenuItem_0400.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_0401, Me.MenuItem_0402})
        Me.MenuItem_0400.Text = "MenuItem_0400"
        '
        'MenuItem_0401
        '
        Me.MenuItem_0401.Index = 0
        Me.MenuItem_0401.Text = "MenuItem_0401"
        '
        'MenuItem_0402
        '
        Me.MenuItem_0402.Index = 1
        Me.MenuItem_0402.Text = "MenuItem_0402"
        '
        'MenuItem_0500
        '
        Me.MenuItem_0500.Index = 6
        Me.MenuItem_0500.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_0501, Me.MenuItem_0502, Me.MenuItem_0503, Me.MenuItem_0504, Me.MenuItem_0505})
        Me.MenuItem_0500.Text = "MenuItem_0500"
        '
        'MenuItem_0501
        '
        Me.MenuItem_0501.Index = 0
        Me.MenuItem_0501.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_050101, Me.MenuItem_050102})
        Me.MenuItem_0501.Text = "MenuItem_0501"
        '
        'MenuItem_050101
        '
        Me.MenuItem_050101.Index = 0
        Me.MenuItem_050101.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_05010101, Me.MenuItem_05010102, Me.MenuItem_05010103, Me.MenuItem_05010104, Me.MenuItem_05010105, Me.MenuItem_05010106, Me.MenuItem_05010107})
        Me.MenuItem_050101.Text = "MenuItem_050101"
        '
        'MenuItem_05010101
        '
        Me.MenuItem_05010101.Index = 0
        Me.MenuItem_05010101.Text = "MenuItem_05010101"
        '
        'MenuItem_05010102
        '
        Me.MenuItem_05010102.Index = 1
        Me.MenuItem_05010102.Text = "MenuItem_05010102"
        '
        'MenuItem_05010103
        '
        Me.MenuItem_05010103.Index = 2
        Me.MenuItem_05010103.Text = "MenuItem_05010103"
        '
        'MenuItem_05010104
        '
        Me.MenuItem_05010104.Index = 3
        Me.MenuItem_05010104.Text = "MenuItem_05010104"
        '
        'MenuItem_05010105
        '
        Me.MenuItem_05010105.Index = 4
        Me.MenuItem_05010105.Text = "MenuItem_05010105"
        '
        'MenuItem_05010106
        '
        Me.MenuItem_05010106.Index = 5
        Me.MenuItem_05010106.Text = "MenuItem_05010106"
        '
        'MenuItem_05010107
        '
        Me.MenuItem_05010107.Index = 6
        Me.MenuItem_05010107.Text = "MenuItem_05010107"
        '
        'MenuItem_050102
        '
        Me.MenuItem_050102.Index = 1
        Me.MenuItem_050102.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_05010201, Me.MenuItem_05010202, Me.MenuItem_05010203, Me.MenuItem_05010204})
        Me.MenuItem_050102.Text = "MenuItem_050102"
        '
        'MenuItem_05010201
        '
        Me.MenuItem_05010201.Index = 0
        Me.MenuItem_05010201.Text = "MenuItem_05010201"
        '
        'MenuItem_05010202
        '
        Me.MenuItem_05010202.Index = 1
        Me.MenuItem_05010202.Text = "MenuItem_05010202"
        '
        'MenuItem_05010203
        '
        Me.MenuItem_05010203.Index = 2
        Me.MenuItem_05010203.Text = "MenuItem_05010203"
        '
        'MenuItem_05010204
        '
        Me.MenuItem_05010204.Index = 3
        Me.MenuItem_05010204.Text = "MenuItem_05010204"
        '
        'MenuItem_0502
        '
        Me.MenuItem_0502.Index = 1
        Me.MenuItem_0502.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_050201, Me.MenuItem9, Me.MenuItem_050202, Me.MenuItem6, Me.MenuItem_050203, Me.MenuItem_05020301, Me.MenuItem_05020302, Me.MenuItem_05020303, Me.MenuItem_05020304, Me.MenuItem_05020305, Me.MenuItem_05020306, Me.MenuItem_05020307, Me.MenuItem_05020308, Me.MenuItem_05020309, Me.MenuItem_05020310, Me.MenuItem_05020311})
        Me.MenuItem_0502.Text = "MenuItem_0502"
        '
        'MenuItem_050201
        '
        Me.MenuItem_050201.Index = 0
        Me.MenuItem_050201.Tag = "DIN"
        Me.MenuItem_050201.Text = "MenuItem_050201"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 1
        Me.MenuItem9.Text = "-"
        '
        'MenuItem_050202
        '
        Me.MenuItem_050202.Index = 2
        Me.MenuItem_050202.Tag = "SIA"
        Me.MenuItem_050202.Text = "MenuItem_050202"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "-"
        '
        'MenuItem_050203
        '
        Me.MenuItem_050203.Index = 4
        Me.MenuItem_050203.Tag = "XX"
        Me.MenuItem_050203.Text = "MenuItem_050203"
        '
        'MenuItem_05020301
        '
        Me.MenuItem_05020301.Index = 5
        Me.MenuItem_05020301.Tag = "D"
        Me.MenuItem_05020301.Text = "MenuItem_05020301"
        '
        'MenuItem_05020302
        '
        Me.MenuItem_05020302.Index = 6
        Me.MenuItem_05020302.Tag = "F"
        Me.MenuItem_05020302.Text = "MenuItem_05020302"
        '
        'MenuItem_05020303
        '
        Me.MenuItem_05020303.Index = 7
        Me.MenuItem_05020303.Tag = "GB"
        Me.MenuItem_05020303.Text = "MenuItem_05020303"
        '
        'MenuItem_05020304
        '
        Me.MenuItem_05020304.Index = 8
        Me.MenuItem_05020304.Tag = "A"
        Me.MenuItem_05020304.Text = "MenuItem_05020304"
        '
        'MenuItem_05020305
        '
        Me.MenuItem_05020305.Index = 9
        Me.MenuItem_05020305.Tag = "I"
        Me.MenuItem_05020305.Text = "MenuItem_05020305"
        '
        'MenuItem_05020306
        '
        Me.MenuItem_05020306.Index = 10
        Me.MenuItem_05020306.Tag = "NL"
        Me.MenuItem_05020306.Text = "MenuItem_05020306"
        '
        'MenuItem_05020307
        '
        Me.MenuItem_05020307.Index = 11
        Me.MenuItem_05020307.Tag = "DK"
        Me.MenuItem_05020307.Text = "MenuItem_05020307"
        '
        'MenuItem_05020308
        '
        Me.MenuItem_05020308.Index = 12
        Me.MenuItem_05020308.Tag = "S"
        Me.MenuItem_05020308.Text = "MenuItem_05020308"
        '
        'MenuItem_05020309
        '
        Me.MenuItem_05020309.Index = 13
        Me.MenuItem_05020309.Tag = "N"
        Me.MenuItem_05020309.Text = "MenuItem_05020309"
        '
        'MenuItem_05020310
        '
        Me.MenuItem_05020310.Index = 14
        Me.MenuItem_05020310.Tag = "FIN"
        Me.MenuItem_05020310.Text = "MenuItem_05020310"
        '
        'MenuItem_05020311
        '
        Me.MenuItem_05020311.Index = 15
        Me.MenuItem_05020311.Tag = "CZ"
        Me.MenuItem_05020311.Text = "MenuItem_05020311"
        '
        'MenuItem_0503
        '
        Me.MenuItem_0503.Index = 2
        Me.MenuItem_0503.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_050301, Me.MenuItem7, Me.MenuItem_050302, Me.MenuItem8, Me.MenuItem_050303, Me.MenuItem_050304, Me.MenuItem_050305, Me.MenuItem_050306, Me.MenuItem_050307, Me.MenuItem_050308, Me.MenuItem_050309, Me.MenuItem_050310, Me.MenuItem_050311, Me.MenuItem_050312, Me.MenuItem_050313})
        Me.MenuItem_0503.Text = "MenuItem_0503"
        '
        'MenuItem_050301
        '
        Me.MenuItem_050301.Index = 0
        Me.MenuItem_050301.Tag = "DIN"
        Me.MenuItem_050301.Text = "MenuItem_050301"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'MenuItem_050302
        '
        Me.MenuItem_050302.Index = 2
        Me.MenuItem_050302.Tag = "SIA"
        Me.MenuItem_050302.Text = "MenuItem_050302"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.Text = "-"
        '
        'MenuItem_050303
        '
        Me.MenuItem_050303.Index = 4
        Me.MenuItem_050303.Tag = "XX"
        Me.MenuItem_050303.Text = "MenuItem_050303"
        '
        'MenuItem_050304
        '
        Me.MenuItem_050304.Index = 5
        Me.MenuItem_050304.Tag = "D"
        Me.MenuItem_050304.Text = "MenuItem_050304"
        '
        'MenuItem_050305
        '
        Me.MenuItem_050305.Index = 6
        Me.MenuItem_050305.Tag = "F"
        Me.MenuItem_050305.Text = "MenuItem_050305"
        '
        'MenuItem_050306
        '
        Me.MenuItem_050306.Index = 7
        Me.MenuItem_050306.Tag = "GB"
        Me.MenuItem_050306.Text = "MenuItem_050306"
        '
        'MenuItem_050307
        '
        Me.MenuItem_050307.Index = 8
        Me.MenuItem_050307.Tag = "A"
        Me.MenuItem_050307.Text = "MenuItem_050307"
        '
        'MenuItem_050308
        '
        Me.MenuItem_050308.Index = 9
        Me.MenuItem_050308.Tag = "I"
        Me.MenuItem_050308.Text = "MenuItem_050308"
        '
        'MenuItem_050309
        '
        Me.MenuItem_050309.Index = 10
        Me.MenuItem_050309.Tag = "NL"
        Me.MenuItem_050309.Text = "MenuItem_050309"
        '
        'MenuItem_050310
        '
        Me.MenuItem_050310.Index = 11
        Me.MenuItem_050310.Tag = "DK"
        Me.MenuItem_050310.Text = "MenuItem_050310"
        '
        'MenuItem_050311
        '
        Me.MenuItem_050311.Index = 12
        Me.MenuItem_050311.Tag = "SWE"
        Me.MenuItem_050311.Text = "MenuItem_050311"
        '
        'MenuItem_050312
        '
        Me.MenuItem_050312.Index = 13
        Me.MenuItem_050312.Tag = "CZ"
        Me.MenuItem_050312.Text = "MenuItem_050312"
        '
        'MenuItem_050313
        '
        Me.MenuItem_050313.Index = 14
        Me.MenuItem_050313.Text = "MenuItem_050313"
        '
        'MenuItem_0504
        '
        Me.MenuItem_0504.Index = 3
        Me.MenuItem_0504.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_050401, Me.MenuItem_050402, Me.MenuItem_050403, Me.MenuItem_050404, Me.MenuItem_050405})
        Me.MenuItem_0504.Text = "MenuItem_0504"
        '
        'MenuItem_050401
        '
        Me.MenuItem_050401.Index = 0
        Me.MenuItem_050401.Text = "MenuItem_050401"
        '
        'MenuItem_050402
        '
        Me.MenuItem_050402.Index = 1
        Me.MenuItem_050402.Text = "MenuItem_050402"
        '
        'MenuItem_050403
        '
        Me.MenuItem_050403.Index = 2
        Me.MenuItem_050403.Text = "MenuItem_050403"
        '
        'MenuItem_050404
        '
        Me.MenuItem_050404.Index = 3
        Me.MenuItem_050404.Text = "MenuItem_050404"
        '
        'MenuItem_050405
        '
        Me.MenuItem_050405.Index = 4
        Me.MenuItem_050405.Text = "MenuItem_050405"
        '
        'MenuItem_0600
        '
        Me.MenuItem_0600.Index = 7
        Me.MenuItem_0600.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_0601})
        Me.MenuItem_0600.Text = "MenuItem_0600"
        '
        'MenuItem_0601
        '
        Me.MenuItem_0601.Index = 0
        Me.MenuItem_0601.Text = "MenuItem_0601"
        '
        'MenuItem_0700
        '
        Me.MenuItem_0700.Index = 8
        Me.MenuItem_0700.Text = "MenuItem_0700"
        '
        'MainToolBar
        '
        Me.MainToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ProjektNeu, Me.ProjektSpeichern, Me.ProjektOeffnen, Me.ToolBarBtn_Reset, Me.ToolBarBtn_Print, Me.Drucken, Me.LEER1, Me.DIN, Me.EC, Me.LEER2, Me.LanguageD, Me.LanguageGB, Me.LanguageF, Me.LanguageESP, Me.Country_00, Me.Country_01, Me.Country_02, Me.LEER3, Me.ToolBarBtn_Industrie, Me.ToolBarBtn_Construction, Me.Legende})
        Me.MainToolBar.DropDownArrows = True
        Me.MainToolBar.ImageList = Me.imgList_MainToolBar
        Me.MainToolBar.Location = New System.Drawing.Point(0, 0)
        Me.MainToolBar.Name = "MainToolBar"
        Me.MainToolBar.ShowToolTips = True
        Me.MainToolBar.Size = New System.Drawing.Size(1016, 28)
        Me.MainToolBar.TabIndex = 3
        Me.MainToolBar.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ProjektNeu
        '
        Me.ProjektNeu.ImageIndex = 0
        Me.ProjektNeu.Name = "ProjektNeu"
        '
        'ProjektSpeichern
        '
        Me.ProjektSpeichern.ImageIndex = 1
        Me.ProjektSpeichern.Name = "ProjektSpeichern"
        '
        'ProjektOeffnen
        '
        Me.ProjektOeffnen.ImageIndex = 2
        Me.ProjektOeffnen.Name = "ProjektOeffnen"
        '
        'ToolBarBtn_Reset
        '
        Me.ToolBarBtn_Reset.ImageIndex = 13
        Me.ToolBarBtn_Reset.Name = "ToolBarBtn_Reset"
        '
        'ToolBarBtn_Print
        '
        Me.ToolBarBtn_Print.Enabled = False
        Me.ToolBarBtn_Print.ImageIndex = 14
        Me.ToolBarBtn_Print.Name = "ToolBarBtn_Print"
        '
        'Drucken
        '
        Me.Drucken.ImageIndex = 3
        Me.Drucken.Name = "Drucken"
        Me.Drucken.Visible = False
        '
        'LEER1
        '
        Me.LEER1.Name = "LEER1"
        Me.LEER1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'DIN
        '
        Me.DIN.ImageIndex = 4
        Me.DIN.Name = "DIN"
        Me.DIN.Pushed = True
        Me.DIN.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.DIN.Visible = False
        '
        'EC
        '
        Me.EC.ImageIndex = 5
        Me.EC.Name = "EC"
        Me.EC.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.EC.Visible = False
        '
        'LEER2
        '
        Me.LEER2.Name = "LEER2"
        Me.LEER2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'LanguageD
        '
        Me.LanguageD.ImageIndex = 6
        Me.LanguageD.Name = "LanguageD"
        Me.LanguageD.Pushed = True
        Me.LanguageD.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.LanguageD.Visible = False
        '
        'LanguageGB
        '
        Me.LanguageGB.ImageIndex = 7
        Me.LanguageGB.Name = "LanguageGB"
        Me.LanguageGB.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.LanguageGB.Visible = False
        '
        'LanguageF
        '
        Me.LanguageF.ImageIndex = 8
        Me.LanguageF.Name = "LanguageF"
        Me.LanguageF.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.LanguageF.Visible = False
        '
        'LanguageESP
        '
        Me.LanguageESP.ImageIndex = 9
        Me.LanguageESP.Name = "LanguageESP"
        Me.LanguageESP.Visible = False
        '
        'Country_00
        '
        Me.Country_00.ImageIndex = 10
        Me.Country_00.Name = "Country_00"
        Me.Country_00.Pushed = True
        Me.Country_00.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        '
        'Country_01
        '
        Me.Country_01.ImageIndex = 11
        Me.Country_01.Name = "Country_01"
        Me.Country_01.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        '
        'Country_02
        '
        Me.Country_02.ImageIndex = 12
        Me.Country_02.Name = "Country_02"
        Me.Country_02.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        '
        'LEER3
        '
        Me.LEER3.Name = "LEER3"
        Me.LEER3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarBtn_Industrie
        '
        Me.ToolBarBtn_Industrie.Name = "ToolBarBtn_Industrie"
        Me.ToolBarBtn_Industrie.Pushed = True
        Me.ToolBarBtn_Industrie.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarBtn_Industrie.Text = "INDUSTRIE"
        '
        'ToolBarBtn_Construction
        '
        Me.ToolBarBtn_Construction.Name = "ToolBarBtn_Construction"
        Me.ToolBarBtn_Construction.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarBtn_Construction.Text = "CONSTRUCTION"
        '
        'Legende
        '
        Me.Legende.ImageIndex = 15
        Me.Legende.Name = "Legende"
        Me.Legende.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        '
        'imgList_MainToolBar
        '
        Me.imgList_MainToolBar.ImageStream = CType(resources.GetObject("imgList_MainToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList_MainToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList_MainToolBar.Images.SetKeyName(0, "")
        Me.imgList_MainToolBar.Images.SetKeyName(1, "")
        Me.imgList_MainToolBar.Images.SetKeyName(2, "")
        Me.imgList_MainToolBar.Images.SetKeyName(3, "")
        Me.imgList_MainToolBar.Images.SetKeyName(4, "")
        Me.imgList_MainToolBar.Images.SetKeyName(5, "")
        Me.imgList_MainToolBar.Images.SetKeyName(6, "")
        Me.imgList_MainToolBar.Images.SetKeyName(7, "")
        Me.imgList_MainToolBar.Images.SetKeyName(8, "")
        Me.imgList_MainToolBar.Images.SetKeyName(9, "")
        Me.imgList_MainToolBar.Images.SetKeyName(10, "EU.ico")
        Me.imgList_MainToolBar.Images.SetKeyName(11, "DE.ico")
        Me.imgList_MainToolBar.Images.SetKeyName(12, "IT.ico")
        Me.imgList_MainToolBar.Images.SetKeyName(13, "NOTE12.ICO")
        Me.imgList_MainToolBar.Images.SetKeyName(14, "061.ico")
        Me.imgList_MainToolBar.Images.SetKeyName(15, "Legende.ico")
        '
        'MainErrProv
        '
        Me.MainErrProv.ContainerControl = Me
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 20000
        Me.ToolTip.InitialDelay = 250
        Me.ToolTip.ReshowDelay = 100
        Me.ToolTip.ShowAlways = True
        '
        'imgList_TreeViewVM
        '
        Me.imgList_TreeViewVM.ImageStream = CType(resources.GetObject("imgList_TreeViewVM.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList_TreeViewVM.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList_TreeViewVM.Images.SetKeyName(0, "")
        Me.imgList_TreeViewVM.Images.SetKeyName(1, "")
        Me.imgList_TreeViewVM.Images.SetKeyName(2, "")
        Me.imgList_TreeViewVM.Images.SetKeyName(3, "")
        Me.imgList_TreeViewVM.Images.SetKeyName(4, "")
        '
        'ContextMenuEinwirkungen
        '
        Me.ContextMenuEinwirkungen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem0201, Me.MenuItem5, Me.MenuItem0301, Me.MenuItem0302, Me.MenuItem0303, Me.MenuItem0304, Me.MenuItem0305, Me.MenuItem0306, Me.MenuItem0307, Me.MenuItem0308, Me.MenuItem0309, Me.MenuItem0310, Me.MenuItem0311, Me.MenuItem0312, Me.MenuItem4, Me.MenuItem0401, Me.MenuItem2, Me.MenuItem0501, Me.MenuItem3, Me.MenuItem0601, Me.MenuItem0602})
        '
        'MenuItem0201
        '
        Me.MenuItem0201.Index = 0
        Me.MenuItem0201.Text = "MenuItem0201"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'MenuItem0301
        '
        Me.MenuItem0301.Index = 2
        Me.MenuItem0301.Text = "MenuItem0301"
        '
        'MenuItem0302
        '
        Me.MenuItem0302.Index = 3
        Me.MenuItem0302.Text = "MenuItem0302"
        '
        'MenuItem0303
        '
        Me.MenuItem0303.Index = 4
        Me.MenuItem0303.Text = "MenuItem0303"
        '
        'MenuItem0304
        '
        Me.MenuItem0304.Index = 5
        Me.MenuItem0304.Text = "MenuItem0304"
        '
        'MenuItem0305
        '
        Me.MenuItem0305.Index = 6
        Me.MenuItem0305.Text = "MenuItem0305"
        '
        'MenuItem0306
        '
        Me.MenuItem0306.Index = 7
        Me.MenuItem0306.Text = "MenuItem0306"
        '
        'MenuItem0307
        '
        Me.MenuItem0307.Index = 8
        Me.MenuItem0307.Text = "MenuItem0307"
        '
        'MenuItem0308
        '
        Me.MenuItem0308.Index = 9
        Me.MenuItem0308.Text = "MenuItem0308"
        '
        'MenuItem0309
        '
        Me.MenuItem0309.Index = 10
        Me.MenuItem0309.Text = "MenuItem0309"
        '
        'MenuItem0310
        '
        Me.MenuItem0310.Index = 11
        Me.MenuItem0310.Text = "MenuItem0310"
        '
        'MenuItem0311
        '
        Me.MenuItem0311.Index = 12
        Me.MenuItem0311.Text = "MenuItem0311"
        '
        'MenuItem0312
        '
        Me.MenuItem0312.Index = 13
        Me.MenuItem0312.Text = "MenuItem0312"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 14
        Me.MenuItem4.Text = "-"
        '
        'MenuItem0401
        '
        Me.MenuItem0401.Index = 15
        Me.MenuItem0401.Text = "MenuItem0401"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 16
        Me.MenuItem2.Text = "-"
        '
        'MenuItem0501
        '
        Me.MenuItem0501.Index = 17
        Me.MenuItem0501.Text = "MenuItem0501"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 18
        Me.MenuItem3.Text = "-"
        '
        'MenuItem0601
        '
        Me.MenuItem0601.Index = 19
        Me.MenuItem0601.Text = "MenuItem0601"
        '
        'MenuItem0602
        '
        Me.MenuItem0602.Index = 20
        Me.MenuItem0602.Text = "MenuItem0602"
        '
        'PrintDialog
        '
        Me.PrintDialog.Document = Me.PrintDoc
        '
        'ContextMenuLastGrp
        '
        Me.ContextMenuLastGrp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem00, Me.MenuItem01, Me.MenuItem02, Me.MenuItem03, Me.MenuItem04, Me.MenuItem05, Me.MenuItem06, Me.MenuItem07, Me.MenuItem08, Me.MenuItem09, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15})
        '
        'MenuItem00
        '
        Me.MenuItem00.Index = 0
        Me.MenuItem00.Text = "MenuItem00"
        '
        'MenuItem01
        '
        Me.MenuItem01.Index = 1
        Me.MenuItem01.Text = "MenuItem01"
        '
        'MenuItem02
        '
        Me.MenuItem02.Index = 2
        Me.MenuItem02.Text = "MenuItem02"
        '
        'MenuItem03
        '
        Me.MenuItem03.Index = 3
        Me.MenuItem03.Text = "MenuItem03"
        '
        'MenuItem04
        '
        Me.MenuItem04.Index = 4
        Me.MenuItem04.Text = "MenuItem04"
        '
        'MenuItem05
        '
        Me.MenuItem05.Index = 5
        Me.MenuItem05.Text = "MenuItem05"
        '
        'MenuItem06
        '
        Me.MenuItem06.Index = 6
        Me.MenuItem06.Text = "MenuItem06"
        '
        'MenuItem07
        '
        Me.MenuItem07.Index = 7
        Me.MenuItem07.Text = "MenuItem07"
        '
        'MenuItem08
        '
        Me.MenuItem08.Index = 8
        Me.MenuItem08.Text = "MenuItem08"
        '
        'MenuItem09
        '
        Me.MenuItem09.Index = 9
        Me.MenuItem09.Text = "MenuItem09"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 10
        Me.MenuItem10.Text = "MenuItem10"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 11
        Me.MenuItem11.Text = "MenuItem11"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 12
        Me.MenuItem12.Text = "MenuItem12"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 13
        Me.MenuItem13.Text = "MenuItem13"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 14
        Me.MenuItem14.Text = "MenuItem14"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 15
        Me.MenuItem15.Text = "MenuItem15"
        '
        'TabCon_Main01
        '
        Me.TabCon_Main01.Controls.Add(Me.Tab11)
        Me.TabCon_Main01.Controls.Add(Me.Tab12)
        Me.TabCon_Main01.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabCon_Main01.ItemSize = New System.Drawing.Size(98, 25)
        Me.TabCon_Main01.Location = New System.Drawing.Point(465, 185)
        Me.TabCon_Main01.Name = "TabCon_Main01"
        Me.TabCon_Main01.SelectedIndex = 0
        Me.TabCon_Main01.Size = New System.Drawing.Size(200, 192)
        Me.TabCon_Main01.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabCon_Main01.TabIndex = 11
        '
        'Tab11
        '
        Me.Tab11.Controls.Add(Me.Panel_Tab11)
        Me.Tab11.Location = New System.Drawing.Point(4, 29)
        Me.Tab11.Name = "Tab11"
        Me.Tab11.Size = New System.Drawing.Size(192, 159)
        Me.Tab11.TabIndex = 0
        Me.Tab11.Text = "Tab11"
        '
        'Panel_Tab11
        '
        Me.Panel_Tab11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Tab11.Location = New System.Drawing.Point(5, 5)
        Me.Panel_Tab11.Name = "Panel_Tab11"
        Me.Panel_Tab11.Size = New System.Drawing.Size(180, 150)
        Me.Panel_Tab11.TabIndex = 0
        '
        'Tab12
        '
        Me.Tab12.Controls.Add(Me.Panel_Tab12)
        Me.Tab12.Location = New System.Drawing.Point(4, 29)
        Me.Tab12.Name = "Tab12"
        Me.Tab12.Size = New System.Drawing.Size(192, 159)
        Me.Tab12.TabIndex = 1
        Me.Tab12.Text = "Tab12"
        Me.Tab12.Visible = False
        '
        'Panel_Tab12
        '
        Me.Panel_Tab12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Tab12.Location = New System.Drawing.Point(5, 5)
        Me.Panel_Tab12.Name = "Panel_Tab12"
        Me.Panel_Tab12.Size = New System.Drawing.Size(180, 150)
        Me.Panel_Tab12.TabIndex = 1
        '
        'MainMDI_Panel2
        '
        Me.MainMDI_Panel2.AutoScroll = True
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu9901)
        Me.MainMDI_Panel2.Controls.Add(Me.PicLogo)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0207)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0205)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0204)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0203)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0202)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0201)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0106)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0104)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0102)
        Me.MainMDI_Panel2.Controls.Add(Me.btn_MainMenu0101)
        Me.MainMDI_Panel2.Location = New System.Drawing.Point(55, 160)
        Me.MainMDI_Panel2.Name = "MainMDI_Panel2"
        Me.MainMDI_Panel2.Size = New System.Drawing.Size(320, 485)
        Me.MainMDI_Panel2.TabIndex = 13
        '
        'btn_MainMenu9901
        '
        Me.btn_MainMenu9901.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu9901.Location = New System.Drawing.Point(5, 425)
        Me.btn_MainMenu9901.Name = "btn_MainMenu9901"
        Me.btn_MainMenu9901.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu9901.TabIndex = 20
        Me.btn_MainMenu9901.Text = "Schrauben-Datenbank"
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(5, 5)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(310, 70)
        Me.PicLogo.TabIndex = 19
        Me.PicLogo.TabStop = False
        Me.PicLogo.Visible = False
        '
        'btn_MainMenu0207
        '
        Me.btn_MainMenu0207.Enabled = False
        Me.btn_MainMenu0207.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0207.Location = New System.Drawing.Point(5, 375)
        Me.btn_MainMenu0207.Name = "btn_MainMenu0207"
        Me.btn_MainMenu0207.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0207.TabIndex = 9
        Me.btn_MainMenu0207.Text = "btn_MainMenu0207"
        '
        'btn_MainMenu0205
        '
        Me.btn_MainMenu0205.Enabled = False
        Me.btn_MainMenu0205.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0205.Location = New System.Drawing.Point(5, 345)
        Me.btn_MainMenu0205.Name = "btn_MainMenu0205"
        Me.btn_MainMenu0205.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0205.TabIndex = 8
        Me.btn_MainMenu0205.Text = "btn_MainMenu0205"
        '
        'btn_MainMenu0204
        '
        Me.btn_MainMenu0204.Enabled = False
        Me.btn_MainMenu0204.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0204.Location = New System.Drawing.Point(5, 315)
        Me.btn_MainMenu0204.Name = "btn_MainMenu0204"
        Me.btn_MainMenu0204.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0204.TabIndex = 7
        Me.btn_MainMenu0204.Text = "btn_MainMenu0204"
        '
        'btn_MainMenu0203
        '
        Me.btn_MainMenu0203.Enabled = False
        Me.btn_MainMenu0203.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0203.Location = New System.Drawing.Point(5, 285)
        Me.btn_MainMenu0203.Name = "btn_MainMenu0203"
        Me.btn_MainMenu0203.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0203.TabIndex = 6
        Me.btn_MainMenu0203.Text = "btn_MainMenu0203"
        '
        'btn_MainMenu0202
        '
        Me.btn_MainMenu0202.Enabled = False
        Me.btn_MainMenu0202.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0202.Location = New System.Drawing.Point(5, 255)
        Me.btn_MainMenu0202.Name = "btn_MainMenu0202"
        Me.btn_MainMenu0202.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0202.TabIndex = 5
        Me.btn_MainMenu0202.Text = "btn_MainMenu0202"
        '
        'btn_MainMenu0201
        '
        Me.btn_MainMenu0201.Enabled = False
        Me.btn_MainMenu0201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0201.Location = New System.Drawing.Point(5, 225)
        Me.btn_MainMenu0201.Name = "btn_MainMenu0201"
        Me.btn_MainMenu0201.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0201.TabIndex = 4
        Me.btn_MainMenu0201.Text = "btn_MainMenu0201"
        '
        'btn_MainMenu0106
        '
        Me.btn_MainMenu0106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0106.Location = New System.Drawing.Point(5, 170)
        Me.btn_MainMenu0106.Name = "btn_MainMenu0106"
        Me.btn_MainMenu0106.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0106.TabIndex = 3
        Me.btn_MainMenu0106.Text = "btn_MainMenu0106"
        '
        'btn_MainMenu0104
        '
        Me.btn_MainMenu0104.Enabled = False
        Me.btn_MainMenu0104.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0104.Location = New System.Drawing.Point(5, 140)
        Me.btn_MainMenu0104.Name = "btn_MainMenu0104"
        Me.btn_MainMenu0104.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0104.TabIndex = 2
        Me.btn_MainMenu0104.Text = "btn_MainMenu0104"
        '
        'btn_MainMenu0102
        '
        Me.btn_MainMenu0102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0102.Location = New System.Drawing.Point(5, 110)
        Me.btn_MainMenu0102.Name = "btn_MainMenu0102"
        Me.btn_MainMenu0102.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0102.TabIndex = 1
        Me.btn_MainMenu0102.Text = "btn_MainMenu0102"
        '
        'btn_MainMenu0101
        '
        Me.btn_MainMenu0101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MainMenu0101.Location = New System.Drawing.Point(5, 80)
        Me.btn_MainMenu0101.Name = "btn_MainMenu0101"
        Me.btn_MainMenu0101.Size = New System.Drawing.Size(310, 30)
        Me.btn_MainMenu0101.TabIndex = 0
        Me.btn_MainMenu0101.Text = "btn_MainMenu0101"
        '
        'MainMDI_Panel3
        '
        Me.MainMDI_Panel3.Location = New System.Drawing.Point(560, 420)
        Me.MainMDI_Panel3.Name = "MainMDI_Panel3"
        Me.MainMDI_Panel3.Size = New System.Drawing.Size(210, 150)
        Me.MainMDI_Panel3.TabIndex = 15
        '
        'lab_MELLENIA_foot2
        '
        Me.lab_MELLENIA_foot2.ForeColor = System.Drawing.Color.White
        Me.lab_MELLENIA_foot2.Location = New System.Drawing.Point(694, 85)
        Me.lab_MELLENIA_foot2.Name = "lab_MELLENIA_foot2"
        Me.lab_MELLENIA_foot2.Size = New System.Drawing.Size(321, 30)
        Me.lab_MELLENIA_foot2.TabIndex = 20
        Me.lab_MELLENIA_foot2.Text = "  2010 • MELLENIA Befestigungstechnik GmbH && Co.KG •  www.mellenia.example"
        Me.lab_MELLENIA_foot2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_MELLENIA_foot2.Visible = False
        '
        'lab_MELLENIA_foot1
        '
        Me.lab_MELLENIA_foot1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_MELLENIA_foot1.ForeColor = System.Drawing.Color.White
        Me.lab_MELLENIA_foot1.Location = New System.Drawing.Point(0, 85)
        Me.lab_MELLENIA_foot1.Name = "lab_MELLENIA_foot1"
        Me.lab_MELLENIA_foot1.Size = New System.Drawing.Size(695, 30)
        Me.lab_MELLENIA_foot1.TabIndex = 21
        Me.lab_MELLENIA_foot1.Text = "Copyright"
        Me.lab_MELLENIA_foot1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab_MELLENIA_foot1.Visible = False
        '
        'imgList_ButtonsMELLENIA
        '
        Me.imgList_ButtonsMELLENIA.ImageStream = CType(resources.GetObject("imgList_ButtonsMELLENIA.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList_ButtonsMELLENIA.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList_ButtonsMELLENIA.Images.SetKeyName(0, "")
        Me.imgList_ButtonsMELLENIA.Images.SetKeyName(1, "")
        Me.imgList_ButtonsMELLENIA.Images.SetKeyName(2, "")
        Me.imgList_ButtonsMELLENIA.Images.SetKeyName(3, "")
        '
        'imgList_TreeViewVM_MELLENIA
        '
        Me.imgList_TreeViewVM_MELLENIA.ImageStream = CType(resources.GetObject("imgList_TreeViewVM_MELLENIA.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList_TreeViewVM_MELLENIA.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList_TreeViewVM_MELLENIA.Images.SetKeyName(0, "")
        Me.imgList_TreeViewVM_MELLENIA.Images.SetKeyName(1, "")
        '
        'imgList_Buttons
        '
        Me.imgList_Buttons.ImageStream = CType(resources.GetObject("imgList_Buttons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList_Buttons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList_Buttons.Images.SetKeyName(0, "")
        Me.imgList_Buttons.Images.SetKeyName(1, "")
        Me.imgList_Buttons.Images.SetKeyName(2, "")
        Me.imgList_Buttons.Images.SetKeyName(3, "")
        '
        'lab_CurCode
        '
        Me.lab_CurCode.Location = New System.Drawing.Point(910, 5)
        Me.lab_CurCode.Name = "lab_CurCode"
        Me.lab_CurCode.Size = New System.Drawing.Size(101, 13)
        Me.lab_CurCode.TabIndex = 25
        Me.lab_CurCode.Text = "DIN1052:2008-12"
        Me.lab_CurCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lab_CurCode.Visible = False
        '
        'lab_VELRETIX_Logo
        '
        Me.lab_VELRETIX_Logo.BackColor = System.Drawing.Color.Blue
        Me.lab_VELRETIX_Logo.Image = CType(resources.GetObject("lab_VELRETIX_Logo.Image"), System.Drawing.Image)
        Me.lab_VELRETIX_Logo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab_VELRETIX_Logo.Location = New System.Drawing.Point(1, 198)
        Me.lab_VELRETIX_Logo.Name = "lab_VELRETIX_Logo"
        Me.lab_VELRETIX_Logo.Size = New System.Drawing.Size(1015, 55)
        Me.lab_VELRETIX_Logo.TabIndex = 32
        Me.lab_VELRETIX_Logo.Visible = False
        '
        'lab_Elbetia
        '
        Me.lab_Elbetia.BackColor = System.Drawing.Color.White
        Me.lab_Elbetia.Image = CType(resources.GetObject("lab_Elbetia.Image"), System.Drawing.Image)
        Me.lab_Elbetia.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab_Elbetia.Location = New System.Drawing.Point(207, 330)
        Me.lab_Elbetia.Name = "lab_Elbetia"
        Me.lab_Elbetia.Size = New System.Drawing.Size(777, 26)
        Me.lab_Elbetia.TabIndex = 30
        Me.lab_Elbetia.Visible = False
        '
        'lab_ElbetiaMerk
        '
        Me.lab_ElbetiaMerk.BackColor = System.Drawing.Color.White
        Me.lab_ElbetiaMerk.Image = CType(resources.GetObject("lab_ElbetiaMerk.Image"), System.Drawing.Image)
        Me.lab_ElbetiaMerk.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab_ElbetiaMerk.Location = New System.Drawing.Point(0, 127)
        Me.lab_ElbetiaMerk.Name = "lab_ElbetiaMerk"
        Me.lab_ElbetiaMerk.Size = New System.Drawing.Size(1015, 55)
        Me.lab_ElbetiaMerk.TabIndex = 27
        Me.lab_ElbetiaMerk.Visible = False
        '
        'lab_CYNEZA_Logo
        '
        Me.lab_CYNEZA_Logo.BackColor = System.Drawing.Color.Black
        Me.lab_CYNEZA_Logo.Image = CType(resources.GetObject("lab_CYNEZA_Logo.Image"), System.Drawing.Image)
        Me.lab_CYNEZA_Logo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab_CYNEZA_Logo.Location = New System.Drawing.Point(1, 330)
        Me.lab_CYNEZA_Logo.Name = "lab_CYNEZA_Logo"
        Me.lab_CYNEZA_Logo.Size = New System.Drawing.Size(1015, 90)
        Me.lab_CYNEZA_Logo.TabIndex = 23
        Me.lab_CYNEZA_Logo.Visible = False
        '
        'lab_MELLENIA_Logo
        '
        Me.lab_MELLENIA_Logo.BackColor = System.Drawing.Color.Black
        Me.lab_MELLENIA_Logo.Image = CType(resources.GetObject("lab_MELLENIA_Logo.Image"), System.Drawing.Image)
        Me.lab_MELLENIA_Logo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lab_MELLENIA_Logo.Location = New System.Drawing.Point(0, 30)
        Me.lab_MELLENIA_Logo.Name = "lab_MELLENIA_Logo"
        Me.lab_MELLENIA_Logo.Size = New System.Drawing.Size(1015, 55)
        Me.lab_MELLENIA_Logo.TabIndex = 19
        Me.lab_MELLENIA_Logo.Visible = False
        '
        'imgList_ButtonsVELRETIX
        '
        Me.imgList_ButtonsVELRETIX.ImageStream = CType(resources.GetObject("imgList_ButtonsVELRETIX.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList_ButtonsVELRETIX.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList_ButtonsVELRETIX.Images.SetKeyName(0, "Haken-Blau 100x80.gif")
        Me.imgList_ButtonsVELRETIX.Images.SetKeyName(1, "Haken-Blau 100x80.gif")
        Me.imgList_ButtonsVELRETIX.Images.SetKeyName(2, "Haken-Blau 100x80.gif")
        Me.imgList_ButtonsVELRETIX.Images.SetKeyName(3, "X-Rot 100x80.gif")
        '
        'imgList_TreeViewVM_VELRETIX
        '
        Me.imgList_TreeViewVM_VELRETIX.ImageStream = CType(resources.GetObject("imgList_TreeViewVM_VELRETIX.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList_TreeViewVM_VELRETIX.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList_TreeViewVM_VELRETIX.Images.SetKeyName(0, "Haken-Blau 16x16_.gif")
        Me.imgList_TreeViewVM_VELRETIX.Images.SetKeyName(1, "X-Rot 16x16_.gif")
        '
        'lab_FENLARIX_Logo
        '
        Me.lab_FENLARIX_Logo.BackColor = System.Drawing.Color.White
        Me.lab_FENLARIX_Logo.ForeColor = System.Drawing.Color.White
        Me.lab_FENLARIX_Logo.Image = CType(resources.GetObject("lab_FENLARIX_Logo.Image"), System.Drawing.Image)
        Me.lab_FENLARIX_Logo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lab_FENLARIX_Logo.Location = New System.Drawing.Point(1, 291)
        Me.lab_FENLARIX_Logo.Name = "lab_FENLARIX_Logo"
        Me.lab_FENLARIX_Logo.Size = New System.Drawing.Size(1015, 90)
        Me.lab_FENLARIX_Logo.TabIndex = 34
        Me.lab_FENLARIX_Logo.Visible = False
        '
        'MenuItem_0505
        '
        Me.MenuItem_0505.Index = 4
        Me.MenuItem_0505.Text = "MenuItem_0505"
        '
        'frm_MainMDI
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1016, 652)
        Me.Controls.Add(Me.lab_FENLARIX_Logo)
        Me.Controls.Add(Me.lab_VELRETIX_Logo)
        Me.Controls.Add(Me.lab_Elbetia)
        Me.Controls.Add(Me.lab_ElbetiaMerk)
        Me.Controls.Add(Me.lab_CurCode)
        Me.Controls.Add(Me.lab_CYNEZA_Logo)
        Me.Controls.Add(Me.lab_MELLENIA_foot1)
        Me.Controls.Add(Me.lab_MELLENIA_foot2)
        Me.Controls.Add(Me.lab_MELLENIA_Logo)
        Me.Controls.Add(Me.MainMDI_Panel3)
        Me.Controls.Add(Me.MainMDI_Panel2)
        Me.Controls.Add(Me.TabCon_Main01)
        Me.Controls.Add(Me.MainMDI_Panel1)
        Me.Controls.Add(Me.MainToolBar)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Menu = Me.MDIMenu
        Me.Name = "frm_MainMDI"
        Me.Text = "PROGRAMMNAME ? ""BSP Aufdopplung"""
        CType(Me.MainErrProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCon_Main01.ResumeLayout(False)
        Me.Tab11.ResumeLayout(False)
        Me.Tab12.ResumeLayout(False)
        Me.MainMDI_Panel2.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

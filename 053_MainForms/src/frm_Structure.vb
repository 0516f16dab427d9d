' Hosts the module tree beside the main MDI window and lets the user create, open and delete
' positions of the current project from it. The host must set the public properties before the
' form loads, including DBCom (which also fixes FIRM), the MDI back reference and the copied MDI
' sizes, because Load reads them to fill the tree and FromRefresh reads them to lay out the form.
' FromRefresh picks one of several layouts by FIRM, moves and sizes controls from those sizes, and
' stores a logo in the shared LogoBMP. Tree events look up positions by node text through
' PositionenVerwaltenOberklasse and pass them to ProjektUndPositionenVerwaltenManagerObj, together
' with this form, the MDI form and the position form.
Imports MyDBCom
Imports MyDBCom.DBCommands
Imports MyMsgBox

Public Class frm_Structure
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shared logo image for the active layout. Only FromRefresh fills it, so it stays Nothing
    ''' until a form of this class has loaded with a FIRM value that FromRefresh handles. Because it
    ''' is Shared, the last instance to run FromRefresh decides its value.
    ''' </summary>
    Public Shared ReadOnly Property LogoBMP() As System.Drawing.Image
        Get
            Return _LogoBMP
        End Get
    End Property
    Private Shared _LogoBMP As System.Drawing.Image

    ''' <summary>
    ''' Shared copy of the Tag of the node last selected in the tree, written by
    ''' tree_Module_AfterSelect. Readers see Nothing until a node has been selected in any instance.
    ''' </summary>
    Public Shared ReadOnly Property CurMarketModulKey() As Object
        Get
            Return _CurMarketModulKey
        End Get
    End Property
    Private Shared _CurMarketModulKey As Object


    Public Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal Value As DBCommands)
            _DBCom = Value
            ' Assigning DBCom also copies its FIRM into the read-only FIRM property, so DBCom must
            ' be set before the form loads; assigning Nothing fails here when FIRM is read from
            ' it.
            _FIRM = _DBCom.FIRM
        End Set
    End Property
    Private _DBCom As DBCommands

    Public Property Sprache() As Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal Value As Spracheinstellungen)
            _Sprache = Value
        End Set
    End Property
    Private _Sprache As Spracheinstellungen

    ''' <summary>
    ''' FIRM has no setter of its own and changes only when DBCom is assigned. Its value selects the
    ''' FromRefresh branch and the special cases in both Resize handlers.
    ''' </summary>
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    Private _FIRM As String

    ''' <summary>
    ''' Used by the open and delete context-menu handlers to show message 1003 when the selected
    ''' node's position has an empty ModulIndex.
    ''' </summary>
    Public Property MBox() As ClassMyMsgBox
        Get
            Return _MBox
        End Get
        Set(ByVal Value As ClassMyMsgBox)
            _MBox = Value
        End Set
    End Property
    Private _MBox As ClassMyMsgBox

    Public Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
        Set(ByVal Value As Ausgabe.AusgabeFormel)
            _AusgabeFormelObj = Value
        End Set
    End Property
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel

    Public Property StructureVisible() As Boolean
        Get
            Return _StructureVisible
        End Get
        Set(ByVal Value As Boolean)
            _StructureVisible = Value
        End Set
    End Property
    Private _StructureVisible As Boolean

    Public Property StructureTreeVisible() As Boolean
        Get
            Return _StructureTreeVisible
        End Get
        Set(ByVal Value As Boolean)
            _StructureTreeVisible = Value
        End Set
    End Property
    Private _StructureTreeVisible As Boolean

    ''' <summary>
    ''' Applied as the form width in Load before FromRefresh runs, so layouts that derive the tree
    ''' width from Me.Width use it, unless a layout sets Me.Width itself.
    ''' </summary>
    Public Property StructureWidth() As Integer
        Get
            Return _StructureWidth
        End Get
        Set(ByVal Value As Integer)
            _StructureWidth = Value
        End Set
    End Property
    Private _StructureWidth As Integer

    Public Property GlobalBackroundColor() As System.Drawing.Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _GlobalBackroundColor = Value
        End Set
    End Property
    Private _GlobalBackroundColor As System.Drawing.Color

    ''' <summary>
    ''' Concatenated directly into the SELECT in get_DistributionInformation, so it must hold a
    ''' plain table name that has the Aktiv, LabText, Mail, MailLink, Web1, WebLink1, Web2 and
    ''' WebLink2 columns.
    ''' </summary>
    Public Property TabNameDistribution() As String
        Get
            Return _TabNameDistribution
        End Get
        Set(ByVal Value As String)
            _TabNameDistribution = Value
        End Set
    End Property
    Private _TabNameDistribution As String

    ''' <summary>
    ''' SingleModulKey and SubFirmKey are read only by the FromRefresh branch that shows the
    ''' distribution labels, where together they choose the image stored in LogoBMP.
    ''' </summary>
    Public Property SingleModulKey() As String
        Get
            Return _SingleModulKey
        End Get
        Set(ByVal Value As String)
            _SingleModulKey = Value
        End Set
    End Property
    Private _SingleModulKey As String

    Public Property SubFirmKey() As String
        Get
            Return _SubFirmKey
        End Get
        Set(ByVal Value As String)
            _SubFirmKey = Value
        End Set
    End Property
    Private _SubFirmKey As String

    Public Property ProjektUndPositionenVerwaltenManagerObj() As ProjekteUndPositionenVerwaltenManager
        Get
            Return _ProjektUndPositionenVerwaltenManagerObj
        End Get
        Set(ByVal Value As ProjekteUndPositionenVerwaltenManager)
            _ProjektUndPositionenVerwaltenManagerObj = Value
        End Set
    End Property
    Private _ProjektUndPositionenVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager


    Public Property MainMenuObj() As MainMenuProjekt.MainMenuClass
        Get
            Return _MainMenuObj
        End Get
        Set(ByVal Value As MainMenuProjekt.MainMenuClass)
            _MainMenuObj = Value
        End Set
    End Property
    Private _MainMenuObj As MainMenuProjekt.MainMenuClass
    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal Value As frm_MainMDI)
            _frmMainMDI = Value
            ' Assigning the MDI form also registers this form as its frmSTRUCTURE, so the two
            ' forms reference each other; the value must not be Nothing.
            _frmMainMDI.frmSTRUCTURE = Me
        End Set
    End Property
    Private _frmMainMDI As frm_MainMDI

    Public Property frmMainMDI_ToolTip() As System.Windows.Forms.ToolTip
        Get
            Return _frmMainMDI_ToolTip
        End Get
        Set(ByVal Value As System.Windows.Forms.ToolTip)
            _frmMainMDI_ToolTip = Value
        End Set
    End Property
    Private _frmMainMDI_ToolTip As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' These MDI sizes are plain copies set by the host, not read live from the MDI form.
    ''' FromRefresh and chk_Structure size the form from them, so they keep their old values after
    ''' the MDI window changes until the host assigns them again.
    ''' </summary>
    Public Property frmMainMDI_ClientSize_Height() As Integer
        Get
            Return _frmMainMDI_ClientSize_Height
        End Get
        Set(ByVal Value As Integer)
            _frmMainMDI_ClientSize_Height = Value
        End Set
    End Property
    Private _frmMainMDI_ClientSize_Height As Integer

    Public Property frmMainMDI_lab_MELLENIA_foot1_Height() As Integer
        Get
            Return _frmMainMDI_lab_MELLENIA_foot1_Height
        End Get
        Set(ByVal Value As Integer)
            _frmMainMDI_lab_MELLENIA_foot1_Height = Value
        End Set
    End Property
    Private _frmMainMDI_lab_MELLENIA_foot1_Height As Integer

    Public Property frmMainMDI_MainMDI_Panel3_Height() As Integer
        Get
            Return _frmMainMDI_MainMDI_Panel3_Height
        End Get
        Set(ByVal Value As Integer)
            _frmMainMDI_MainMDI_Panel3_Height = Value
        End Set
    End Property
    Private _frmMainMDI_MainMDI_Panel3_Height As Integer


    Public Property frmMainMDI_MainMDI_Panel3_Width() As Integer
        Get
            Return _frmMainMDI_MainMDI_Panel3_Width
        End Get
        Set(ByVal Value As Integer)
            _frmMainMDI_MainMDI_Panel3_Width = Value
        End Set
    End Property
    Private _frmMainMDI_MainMDI_Panel3_Width As Integer

    Public Property frmMainMDI_MainMDI_Panel2_Width() As Integer
        Get
            Return _frmMainMDI_MainMDI_Panel2_Width
        End Get
        Set(ByVal Value As Integer)
            _frmMainMDI_MainMDI_Panel2_Width = Value
        End Set
    End Property
    Private _frmMainMDI_MainMDI_Panel2_Width As Integer

    Public Property frmMainMDI_MainMDI_Panel1_ClientSize_Height() As Integer
        Get
            Return _frmMainMDI_MainMDI_Panel1_ClientSize_Height
        End Get
        Set(ByVal Value As Integer)
            _frmMainMDI_MainMDI_Panel1_ClientSize_Height = Value
        End Set
    End Property
    Private _frmMainMDI_MainMDI_Panel1_ClientSize_Height As Integer

    ''' <summary>
    ''' The position form whose rename check box and current-position text boxes this form clears
    ''' and fills. The tree events use it without a Nothing check, so it must be set before the user
    ''' can touch the tree.
    ''' </summary>
    Public Property frmPosVerwaltung() As frm_PositionVerwaltung
        Get
            Return _frmPosVerwaltung
        End Get
        Set(ByVal Value As frm_PositionVerwaltung)
            _frmPosVerwaltung = Value
        End Set
    End Property
    Private _frmPosVerwaltung As frm_PositionVerwaltung

    ''' <summary>
    ''' Load calls get_ModulStructureIntoProductTree on this object to fill tree_Module, so it must
    ''' be assigned before the form is shown.
    ''' </summary>
    Public Property ProjektTreeVerwaltenObj() As ProjektTreeVerwaltenClass
        Get
            Return _ProjektTreeVerwaltenObj
        End Get
        Set(ByVal Value As ProjektTreeVerwaltenClass)
            _ProjektTreeVerwaltenObj = Value
        End Set
    End Property
    Private _ProjektTreeVerwaltenObj As ProjektTreeVerwaltenClass

    Private _CountryID As String
    Private MyDistributionLabs As Boolean = False
    ''' <summary>
    ''' Holds the labels built by get_DistributionInformation so that the next call can dispose of
    ''' them before creating a new set.
    ''' </summary>
    Private ColOfMyLabs As New ArrayList
    Private PrevSelectedNode As System.Windows.Forms.TreeNode
    Private MailLink As String
    Private WebLink As String


#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frm_Structure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FIRM = "ELBETIA" Then
        End If

        ' The width and tree visibility are set before the tree is filled and before FromRefresh,
        ' because several layouts compute the tree width from Me.Width.
        Me.Width = StructureWidth

        Me.tree_Module.Visible = StructureTreeVisible
        ProjektTreeVerwaltenObj.get_ModulStructureIntoProductTree(Me)


        ' The global color is applied before FromRefresh, so layouts that set their own background
        ' (white or black) replace it.
        Me.BackColor = GlobalBackroundColor
        Me.pic_distribution.BackColor = GlobalBackroundColor

        ' All seven link labels share Link_Clicked, which opens whatever address is stored in the
        ' clicked label's Tag.
        AddHandler llab_Mail.LinkClicked, AddressOf Link_Clicked
        AddHandler llab_Mail2.LinkClicked, AddressOf Link_Clicked
        AddHandler llab_Mail3.LinkClicked, AddressOf Link_Clicked
        AddHandler llab_Web.LinkClicked, AddressOf Link_Clicked
        AddHandler llab_Web2.LinkClicked, AddressOf Link_Clicked
        AddHandler llab_Web3.LinkClicked, AddressOf Link_Clicked
        AddHandler llab_Web4.LinkClicked, AddressOf Link_Clicked

        Me.FromRefresh()

        ' MainMenuObj fills ContextMenuStructure, which tree_Module_MouseDown shows when the user
        ' right-clicks a node.
        MainMenuObj.MenuInitialisieren(Me.ContextMenuStructure, "Structure")
    End Sub

    'refresh the label which is contain the address and other informaiton
    'befor refersh all old labels must be delete
    'so we always have the new infor from the tab Firma
    Sub get_DistributionInformation(Optional ByVal TextNr As Integer = 0)
        ' Reads the first active row of TabNameDistribution and expects at least one row with
        ' Aktiv TRUE; with none, Rows(0) throws. LabText is split on "|" into one label per part,
        ' stacked PositionPlus pixels apart. The mail link and the two web links are appended
        ' below them, each only if its column is not null. Example: LabText "A|B|C" starting at
        ' locY 475 gives labels at 475, 492 and 509, then mail at 526, the first web link at 543
        ' and the second at 560.
        Dim DisRow As DataRow
        Dim i As Integer
        Dim locX, locY As Integer
        Dim count As Integer
        Dim strall As String
        Dim part() As String
        Dim LabMail As LinkLabel = llab_Mail
        Dim LabWeb As LinkLabel = llab_Web
        Dim LabWeb4 As LinkLabel = llab_Web4
        Dim PositionPlus As Integer = 17
        strall = "SELECT * FROM " & TabNameDistribution & " WHERE Aktiv=TRUE;"
        DisRow = getDataTableFromDB(strall, DBCom.ConProgrDB).Rows(0)
        ' Labels start just below PicLogoSOLLAVO at its current position. The SOLLAVO layout moves
        ' that logo before calling here, so the labels follow it.
        locX = PicLogoSOLLAVO.Left
        locY = PicLogoSOLLAVO.Top + PicLogoSOLLAVO.Height
        Dim lb As Label
        ' Disposing each earlier label also removes it from Me.Controls. The list is then cleared,
        ' so repeated calls neither pile up labels nor dispose one twice.
        For Each lb In ColOfMyLabs
            lb.Dispose()
        Next
        ColOfMyLabs.Clear()
        Me.Refresh()

        ' UBound returns the last index of the split array, so the loop runs once per part; text
        ' without "|" gives a single label named LabDis0.
        part = Split(DisRow.Item("LabText"), "|")

        count = UBound(part)
        For i = 0 To count
            Dim labelDis As New Label

            labelDis.Name = "LabDis" & i
            labelDis.Location = New Point(locX, locY)
            labelDis.AutoSize = True
            labelDis.TextAlign = ContentAlignment.MiddleLeft
            labelDis.Text = part(i)
            labelDis.Visible = True
            Me.Controls.Add(labelDis)
            locY = locY + PositionPlus
            ColOfMyLabs.Add(labelDis)

        Next
        MyDistributionLabs = True
        If IsDBNull(DisRow.Item("Mail")) = False Then
            LabMail.Location = New Point(locX, locY)
            LabMail.Text = DisRow.Item("Mail")
            LabMail.Tag = "mailto:" & DisRow.Item("MailLink")
            LabMail.Visible = True
            locY = locY + PositionPlus
        Else
            LabMail.Visible = False
        End If

        If IsDBNull(DisRow.Item("Web1")) = False Then
            LabWeb.Location = New Point(locX, locY)
            LabWeb.Text = DisRow.Item("Web1")
            LabWeb.Tag = "http://" & DisRow.Item("WebLink1")
            LabWeb.Visible = True
            locY = locY + PositionPlus
        Else
            LabWeb.Visible = False
        End If
        If IsDBNull(DisRow.Item("Web2")) = False Then
            LabWeb4.Location = New Point(locX, locY)
            LabWeb4.Text = DisRow.Item("Web2")
            LabWeb4.Tag = "http://" & DisRow.Item("WebLink2")
            LabWeb4.Visible = True
            locY = locY + PositionPlus
        Else
            LabWeb4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The Static PreviousNode keeps its value between calls, so the position lookup and SetToolTip
    ''' run only when the pointer reaches a different node, not on every move. Moving over empty
    ''' space records Nothing, so returning to the same node updates the tooltip again.
    ''' </summary>
    Private Sub tree_Module_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tree_Module.MouseMove
        Static PreviousNode As TreeNode
        Dim Node As TreeNode
        Dim info As String
        ' Control.MousePosition is in screen coordinates, so it is converted to tree client
        ' coordinates before hit-testing.
        Node = tree_Module.GetNodeAt(tree_Module.PointToClient(Control.MousePosition))

        If IsNothing(Node) Then
            If Node Is PreviousNode Then
                Exit Sub
            Else
                PreviousNode = Node                 'remember the current node
            End If

            Exit Sub
        Else
            If Node Is PreviousNode Then
                Exit Sub
            Else



                ' The tooltip is the Description of the position whose name equals the node text.
                ' It is set on the whole tree, so it is replaced each time the hovered node
                ' changes.
                info = PositionenVerwaltenOberklasse.get_PositionByName(Node.Text).Description
                frmMainMDI_ToolTip.SetToolTip(tree_Module, info)

                PreviousNode = Node                 'remember the current node


            End If
        End If
    End Sub

    Private Sub tree_Module_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tree_Module.Click

    End Sub

    ''' <summary>
    ''' Acts only while a project is open, and only on a selected leaf. Nodes tagged "XXXX" and
    ''' nodes with any descendants are ignored; GetNodeCount(True) counts every level below the
    ''' node.
    ''' </summary>
    Private Sub tree_Module_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tree_Module.DoubleClick

        If ProjekteVerwaltenOberklasse.CurProject.ProjectName Is Nothing Or _
            ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Then
            Exit Sub
        End If


        If tree_Module.SelectedNode Is Nothing OrElse tree_Module.SelectedNode.Tag = "XXXX" Then
            Exit Sub
        End If
        If tree_Module.SelectedNode.GetNodeCount(True) > 0 Then
            Exit Sub
        End If

        ' Rename mode in the position form is switched off before the current position changes,
        ' just as in tree_Module_AfterSelect.
        If Me.frmPosVerwaltung.check_PosUmbenennen.Checked Then
            Me.frmPosVerwaltung.check_PosUmbenennen.Checked = False
        End If


        Dim PosObj As PrivateClassPositionenVerwalten = PositionenVerwaltenOberklasse.get_PositionByName(tree_Module.SelectedNode.Text)
        ' An empty ModulIndex sends the double-click to PositionNeu, which receives no position
        ' object. Any other value opens PosObj through PositionOeffnen, with True as the last
        ' argument.
        If PosObj.ModulIndex = "" Then
            ProjektUndPositionenVerwaltenManagerObj.PositionNeu(Me.frmMainMDI, Me, Me.frmPosVerwaltung)
        Else
            ProjektUndPositionenVerwaltenManagerObj.PositionOeffnen(PosObj, Me.frmMainMDI, Me, Me.frmPosVerwaltung, True)
        End If


    End Sub


    Private Sub tree_Module_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tree_Module.AfterSelect
        ' The new selection's Tag becomes the shared CurMarketModulKey before rename mode is reset
        ' and the position form is refreshed.
        _CurMarketModulKey = tree_Module.SelectedNode.Tag

        If Me.frmPosVerwaltung.check_PosUmbenennen.Checked Then
            Me.frmPosVerwaltung.check_PosUmbenennen.Checked = False
        End If

        set_CurInfo()

    End Sub

    ''' <summary>
    ''' Clears the five current-position boxes and disables renaming when nothing is selected or
    ''' check_IfPositionHasBeenSelected rejects the selection. Otherwise it copies the name,
    ''' description, both status texts and the result text of the position whose name matches the
    ''' node text, and enables renaming.
    ''' </summary>
    Private Sub set_CurInfo()
        If tree_Module.SelectedNode Is Nothing Or Not ProjektTreeVerwaltenClass.check_IfPositionHasBeenSelected(Me) Then
            Me.frmPosVerwaltung.check_PosUmbenennen.Enabled = False
            With Me.frmPosVerwaltung
                .txt_CurPosName.Text = ""
                .txt_CurPosBeschreibung.Text = ""
                .txt_CurPosStatusBerechnung.Text = ""
                .txt_CurPosStatusNachweise.Text = ""
                .txt_CurPosErgebnisse.Text = ""
            End With
        Else
            Me.frmPosVerwaltung.check_PosUmbenennen.Enabled = True
            Dim CurPos As PrivateClassPositionenVerwalten = PositionenVerwaltenOberklasse.get_PositionByName(tree_Module.SelectedNode.Text)
            With Me.frmPosVerwaltung
                .txt_CurPosName.Text = CurPos.Name
                .txt_CurPosBeschreibung.Text = CurPos.Description
                .txt_CurPosStatusBerechnung.Text = CurPos.StatusBerechnung
                .txt_CurPosStatusNachweise.Text = CurPos.StatusNachweis
                .txt_CurPosErgebnisse.Text = CurPos.ErgebnisText
            End With
        End If
    End Sub

    ''' <summary>
    ''' The menu appears only through tree_Module_MouseDown, which requires an open project, so this
    ''' handler calls PositionNeu without checking the selection.
    ''' </summary>
    Private Sub ContextPositionNeu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem01.Click


        ProjektUndPositionenVerwaltenManagerObj.PositionNeu(Me.frmMainMDI, Me, Me.frmPosVerwaltung)
    End Sub

    Private Sub ContextPositionOeffnen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem02.Click

        If tree_Module.SelectedNode Is Nothing Then
            Exit Sub
        End If

        Dim PosObj As PrivateClassPositionenVerwalten = PositionenVerwaltenOberklasse.get_PositionByName(tree_Module.SelectedNode.Text)
        ' Unlike a double-click, an empty ModulIndex does not start a new position here; MBox
        ' shows message 1003 and nothing opens.
        If PosObj.ModulIndex = "" Then
            MBox.ShowMyMessage(1003)

            Exit Sub
        Else
            ProjektUndPositionenVerwaltenManagerObj.PositionOeffnen(PosObj, Me.frmMainMDI, Me, Me.frmPosVerwaltung, True)


        End If

    End Sub
    Private Sub ContextPositionLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem03.Click


        If tree_Module.SelectedNode Is Nothing Then
            Exit Sub
        End If

        ' Deletion follows the same rule as opening: an empty ModulIndex only shows message 1003;
        ' otherwise PositionLoeschen receives the position and this form.
        Dim PosObj As PrivateClassPositionenVerwalten = PositionenVerwaltenOberklasse.get_PositionByName(tree_Module.SelectedNode.Text)
        If PosObj.ModulIndex = "" Then
            MBox.ShowMyMessage(1003)
            Exit Sub
        Else

            ProjektUndPositionenVerwaltenManagerObj.PositionLoeschen(PosObj, Me)
        End If

    End Sub

    Private Sub tree_Module_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tree_Module.MouseDown

        If ProjekteVerwaltenOberklasse.CurProject.ProjectName Is Nothing Or _
          ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Then
            Exit Sub
        End If

        ' A right-click selects the node under the pointer before the menu opens, so the menu
        ' handlers, which read tree_Module.SelectedNode, act on the clicked node. Selecting also
        ' fires AfterSelect, which refreshes the position form. Clicks on empty space show no
        ' menu.
        If e.Button = MouseButtons.Right Then
            Dim tmpNode As TreeNode
            tmpNode = tree_Module.GetNodeAt(e.X, e.Y)
            If IsNothing(tmpNode) = False Then
                tree_Module.SelectedNode = tmpNode     ' Set selected Node
                ContextMenuStructure.Show(CType(sender, TreeView), New Point(e.X, e.Y))    ' Now we can use Context Menu
            End If
        End If
    End Sub

    Private Sub Link_Clicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        'starting program
        Dim link As LinkLabel = CType(sender, LinkLabel)
        Try
            Process.Start(link.Tag)
        Catch x As Exception

        End Try
    End Sub

    Private Sub chk_Structure_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Structure.CheckedChanged
        If chk_Structure.Checked = True Then
            ' When checked, the form grows to the MDI client height minus its own Top and an
            ' 8-pixel margin, e.g. 700 - 0 - 8 = 692; when unchecked, it collapses to 50 pixels.
            Me.Height = Me.frmMainMDI_ClientSize_Height - Me.Top - 8
        Else
            Me.Height = 50
        End If
    End Sub

    Private Sub tree_Module_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles tree_Module.Resize
        ' The GALDETRA layout hides the plus/minus glyphs, so the tree is kept fully expanded
        ' whenever it is resized.
        If FIRM = "GALDETRA" Then
            tree_Module.ExpandAll()
        End If

    End Sub

    ''' <summary>
    ''' This handler and the ones after it each open one fixed address with the default handler and
    ''' drop any exception, like Link_Clicked but without using Tag.
    ''' </summary>
    Private Sub llab_h11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_h11.LinkClicked
        Try
            System.Diagnostics.Process.Start("mailto:info@fastener-sample.example")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub llab_h12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_h12.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.fastener-sample.example")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub llab_h21_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_h21.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.distributor-pt.example")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub llab_22_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_22.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.distributor-cz.example")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub llab_23_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_23.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.distributor-nordic.example")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub llab_24_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_24.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.distributor-baltic.example")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub llab_25_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_25.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.distributor-fr.example")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub llab_26_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_26.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.distributor-it.example")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub llab_27_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_27.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.distributor-uk.example")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub llab_h32_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llab_h32.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.planning-sample.example")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frm_Structure_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The PRIROTO panels are sized from ClientSize, so they are recalculated on every resize.
        If FIRM = "PRIROTO" Then
            FromRefresh()
        End If

    End Sub
    ''' <summary>
    ''' Lays out the form for the current FIRM. Load calls it once, and frm_Structure_Resize calls
    ''' it again on every resize for one layout. A FIRM value that matches no Case leaves the
    ''' designer layout and LogoBMP unchanged. Every branch stores a logo in the shared LogoBMP,
    ''' even when it hides that picture box.
    ''' </summary>
    Private Sub FromRefresh()
        Select Case FIRM
            Case "RENSAVIK"
                Me.pic_distribution.Visible = False
                Me.llab_Mail.Visible = False
                Me.llab_Web.Visible = False
                Me.llab_Web4.Visible = False
                Me.Top = 0
                ' The form is pinned to the top, and the height stops 8 + 270 pixels short of the
                ' MDI client height, e.g. 800 - 0 - 8 - 270 = 522.
                Me.Height = Me.frmMainMDI_ClientSize_Height - Me.Top - 8 - 270
                Me.chk11.Visible = True
                Me.chk12.Visible = True
                Me.chk13.Visible = True
                ' The check boxes and the 195-pixel tree are stacked: the tree sits under chk11,
                ' chk12 under the tree and chk13 under chk12. A different tree height therefore
                ' moves the two lower boxes.
                Me.tree_Module.Top = chk11.Top + chk11.Height
                Me.tree_Module.Height = 195
                Me.chk12.Top = tree_Module.Top + tree_Module.Height
                Me.chk13.Top = chk12.Top + chk12.Height
                Me.PicLogoSOLLAVO.Visible = False
                Me.PicLogoPriroto.Visible = False
                Me.PicLogoTordetro.Visible = False
                _LogoBMP = PicLogoTordetro.Image

                ' The tree keeps equal side margins: form width minus twice the tree's Left, e.g.
                ' 250 - 2 * 8 = 234.
                Me.tree_Module.Width = Me.Width - 2 * Me.tree_Module.Left


            Case "SOLLAVO"
                Me.PicLogoTordetro.Visible = False
                Me.PicLogoPriroto.Visible = False
                Me.Top = 0
                ' The tree takes the top 405 pixels, and the logo is placed 10 pixels below it at
                ' 415 before the distribution labels are built under it.
                Me.tree_Module.Top = 0
                Me.tree_Module.Height = 405
                Me.PicLogoSOLLAVO.Top = 415
                get_DistributionInformation()

                ' SubFirmKey is compared as a number, so it must hold numeric text when
                ' SingleModulKey is "Modul01". Values 1 to 7 pick a reseller logo, and any other
                ' number falls back to PicLogoSOLLAVO.
                If SingleModulKey = "Modul01" Then
                    Select Case SubFirmKey
                        Case 1
                            _LogoBMP = picLogo1.Image
                        Case 2
                            _LogoBMP = picLogo2.Image
                        Case 3
                            _LogoBMP = picLogo3.Image
                        Case 4
                            _LogoBMP = picLogo4.Image
                        Case 5
                            _LogoBMP = picLogo5.Image
                        Case 6
                            ' The value 6 gives the same image as Case Else.
                            _LogoBMP = PicLogoSOLLAVO.Image
                        Case 7
                            _LogoBMP = picLogo7.Image
                        Case Else
                            _LogoBMP = PicLogoSOLLAVO.Image
                    End Select
                Else
                    _LogoBMP = PicLogoSOLLAVO.Image
                End If
                Me.PicLogoSOLLAVO.Visible = True
                Me.tree_Module.Width = Me.Width - 2 * Me.tree_Module.Left


            Case "TORDETRO", "ALDENIA"
                Me.pic_distribution.Visible = False
                Me.llab_Mail.Visible = False
                Me.llab_Web.Visible = False
                Me.llab_Web4.Visible = False
                Me.Top = 0
                Me.Height = Me.frmMainMDI_ClientSize_Height - Me.Top - 8
                ' The form height is fixed first so that the tree height can be taken from
                ' ClientSize. The tree is then moved below the logo, which sits 8 pixels from the
                ' top-left corner.
                Me.tree_Module.Height = Me.ClientSize.Height - Me.tree_Module.Top - 8
                Me.PicLogoSOLLAVO.Visible = False
                Me.PicLogoPriroto.Visible = False
                Me.PicLogoTordetro.Visible = True
                Me.PicLogoTordetro.Top = 8
                Me.PicLogoTordetro.Left = 8
                Me.BackColor = Color.White
                Me.tree_Module.Top = PicLogoTordetro.Top + PicLogoTordetro.Height + 8
                Me.tree_Module.BorderStyle = BorderStyle.FixedSingle
                _LogoBMP = PicLogoTordetro.Image
                Me.tree_Module.Width = Me.Width - 2 * Me.tree_Module.Left

            Case "MELLENIA", "VELRETIX"
                Me.pic_distribution.Visible = False
                Me.llab_Mail.Visible = False
                Me.llab_Web.Visible = False
                Me.llab_Web4.Visible = False
                Me.Top = 0
                ' The form ends where the MDI footer label begins, because that label's height is
                ' subtracted instead of a fixed margin. The tree then fills the client area with
                ' 8-pixel margins above and below.
                Me.Height = Me.frmMainMDI_ClientSize_Height - Me.Top - Me.frmMainMDI_lab_MELLENIA_foot1_Height
                Me.tree_Module.Top = 8
                Me.tree_Module.Height = Me.ClientSize.Height - Me.tree_Module.Top - 8
                Me.PicLogoSOLLAVO.Visible = False
                Me.PicLogoPriroto.Visible = False
                Me.PicLogoTordetro.Visible = False
                Me.tree_Module.Width = Me.Width - 2 * Me.tree_Module.Left
                ' Both FIRM values in this branch share the layout and differ only in the image
                ' stored in LogoBMP.
                If FIRM = "MELLENIA" Then
                    _LogoBMP = pic_LogoMELLENIA.Image
                Else
                    _LogoBMP = pic_LogoVELRETIX.Image
                End If
            Case "ELBETIA", "ELBETIAMERK"


                Me.Top = 0
                Me.BackColor = Color.White
                ' With no border, the client area matches the form size, and the height takes the
                ' whole MDI client height with no margin.
                Me.FormBorderStyle = FormBorderStyle.None
                Me.Height = Me.frmMainMDI_ClientSize_Height - Me.Top
                Me.PicLogoElbetia.Top = 8
                ' The logo is centred horizontally. The division gives a Double that is rounded
                ' when stored in Left, e.g. (250 - 121) / 2 = 64.5 becomes 64.
                Me.PicLogoElbetia.Left = (Me.ClientSize.Width - Me.PicLogoElbetia.Width) / 2
                Me.PicLogoElbetia.Visible = True
                Me.pic_distribution.Visible = False
                Me.llab_Mail.Visible = False
                Me.llab_Web.Visible = False
                Me.llab_Web4.Visible = False
                Me.tree_Module.Top = PicLogoElbetia.Top + PicLogoElbetia.Height + 8
                Me.tree_Module.Height = Me.ClientSize.Height - Me.tree_Module.Top - 8
                Me.tree_Module.Width = Me.ClientSize.Width
                Me.tree_Module.BorderStyle = BorderStyle.None
                Me.tree_Module.BackColor = Color.White
                Me.PicLogoSOLLAVO.Visible = False
                Me.PicLogoPriroto.Visible = False
                Me.PicLogoTordetro.Visible = False
                _LogoBMP = pic_LogoMELLENIA.Image
                Me.tree_Module.Width = Me.Width - 2 * Me.tree_Module.Left

                ' Only the first of the two FIRM values in this branch switches the tree to a bold
                ' 9-point font.
                If FIRM = "ELBETIA" Then

                    Dim myFont As New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Bold)
                    Me.tree_Module.Font = myFont
                End If


            Case "GALDETRA"
                Me.pic_distribution.Visible = False
                Me.llab_Mail.Visible = False
                Me.llab_Web.Visible = False
                Me.llab_Web4.Visible = False
                Me.Top = 0
                Me.Left = 0
                ' Position and size come from the copied MDI panel sizes: height is panel 3 minus
                ' the position form's height, and width is panel 3 minus panel 2, e.g. 600 - 200 =
                ' 400 and 1000 - 250 = 750.
                Me.Height = Me.frmMainMDI_MainMDI_Panel3_Height - Me.frmPosVerwaltung.Height
                Me.Width = Me.frmMainMDI_MainMDI_Panel3_Width - Me.frmMainMDI_MainMDI_Panel2_Width
                With Me.tree_Module
                    .Top = 5
                    .Left = 5
                    .Height = Me.ClientSize.Height - 10
                    .Width = Me.ClientSize.Width - 10
                    .BackColor = Color.FromKnownColor(KnownColor.Control)
                    .BorderStyle = BorderStyle.None
                    ' The bold font is built from the current font before that font is disposed;
                    ' swapping the two lines would build the new font from a disposed one.
                    Dim myFont As New System.Drawing.Font(.Font, FontStyle.Bold)
                    .Font.Dispose()
                    .Font = myFont
                    .ShowPlusMinus = False
                End With
                Me.PicLogoSOLLAVO.Visible = False
                Me.PicLogoPriroto.Visible = False
                Me.PicLogoTordetro.Visible = False
                _LogoBMP = PicLogoGALDETRA.Image
            Case "PRIROTO"
                ' The tree is hidden and three panels fill the form: P_h01 at the top, P_h03 at
                ' the bottom, and P_h02 sized to the height that remains.
                Me.tree_Module.Visible = False
                Me.BackColor = Color.FromKnownColor(KnownColor.Black)
                Me.Top = 0
                Me.Height = Me.frmMainMDI_MainMDI_Panel1_ClientSize_Height - Me.Top
                Me.P_h01.Width = Me.ClientSize.Width
                Me.P_h01.Top = 0
                Me.P_h01.Left = 0
                Me.P_h01.Visible = True
                Me.P_h03.Width = Me.ClientSize.Width
                ' P_h03 never starts above y = 495. With a client height of 700 and a P_h03 height
                ' of 100, it sits at 600. With a client height of 500, the result 400 is below
                ' 495, so it is placed at 495 and extends past the client area.
                If Me.ClientSize.Height - Me.P_h03.Height < 495 Then
                    Me.P_h03.Top = 495
                Else
                    Me.P_h03.Top = Me.ClientSize.Height - Me.P_h03.Height
                End If

                Me.P_h03.Left = 0
                Me.P_h03.Visible = True
                Me.P_h02.Width = Me.ClientSize.Width
                ' P_h02's height subtracts both panel heights from the client height, e.g. 700 -
                ' (80 + 100) = 520, and it starts directly under P_h01 at 80.
                Me.P_h02.Height = Me.ClientSize.Height - (Me.P_h01.Height + Me.P_h03.Height)
                Me.P_h02.Top = Me.P_h01.Height
                Me.P_h02.Left = 0
                Me.P_h02.Visible = True
                Me.pic_distribution.Visible = False
                Me.llab_Mail.Visible = False
                Me.llab_Web.Visible = False
                Me.llab_Web4.Visible = False
                Me.PicLogoSOLLAVO.Visible = False
                Me.PicLogoTordetro.Visible = False
                Me.PicLogoGALDETRA.Visible = False

                _LogoBMP = PicLogoPriroto.Image

        End Select
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler; like the other link
    ''' handlers, it opens a fixed address and ignores failures.
    ''' </summary>
    Private Sub llab_MelneMex_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.engineering-sample.example")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PicBoxLogoMelneMex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.engineering-sample.example")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Bound to the button's Click, it opens the same address as the two handlers above and ignores
    ''' failures.
    ''' </summary>
    Private Sub btnLinkMelneMex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinkMelneMex.Click
        Try
            System.Diagnostics.Process.Start("http://www.engineering-sample.example")
        Catch ex As Exception

        End Try
    End Sub

End Class

' Shows the name and description of the current position and lets the user rename it by toggling a
' check box. Checking the box remembers the old texts, unlocks the two text boxes and disables the
' main menu, the structure context menu and the main toolbar, saving each menu item's Enabled
' state in arrays sized during Load. Unchecking the box asks for confirmation if anything changed.
' It then saves the rename either to the project XML file or to the database, renames the
' in-memory position object and its tree node, and restores the menus. The owner must set DBCom,
' the menu collections, the panel height and the background colour before Load.
' TextBoxVerwaltungObj must be set before any MyTextBox is edited, and frmMainMDI and the tree
' before a rename.
Option Explicit On
Imports ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben
Imports ProjektDateiLesenSchreibenMitXml.ProjektDatei
Imports ProjektDateiLesenSchreibenMitXml.Generic

Imports MyMsgBox
Imports MyDBCom

Imports ProjektDateiLesenSchreibenMitXml

''' <summary>
''' Form that edits one position's name and description; all renaming is driven by
''' check_PosUmbenennen.
''' </summary>
Public Class frm_PositionVerwaltung
    Inherits System.Windows.Forms.Form

    'für Umbenennen
    Private MemOldPositionName As String
    ''' <summary>
    ''' Texts captured when rename mode starts; used both to detect a change and to roll back when
    ''' the user declines.
    ''' </summary>
    Private MemOldPositionBeschreibung As String
    ''' <summary>
    ''' Enabled state of each main-menu item, indexed by MenuItem.Index, kept while rename mode has
    ''' the menu disabled.
    ''' </summary>
    Private MainMenuStatus() As Boolean
    ''' <summary>
    ''' Same as MainMenuStatus, for the structure window's context menu items.
    ''' </summary>
    Private StructureMenuStatus() As Boolean

#Region "Propertys"
    '---------------------------------------------------------------------------------------------
    'Propertys
    '---------------------------------------------------------------------------------------------
    Private _DBCom As DBCommands
    ''' <summary>
    ''' Setting DBCom also copies its FIRM into _FIRM, which is the only way FIRM gets a value; the
    ''' value must not be Nothing because its FIRM is read at once.
    ''' </summary>
    Public Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As DBCommands)
            _DBCom = value
            _FIRM = DBCom.FIRM
        End Set
    End Property
    Private _FIRM As String
    ''' <summary>
    ''' Read-only; filled by the DBCom setter and checked in Load to choose a special layout.
    ''' </summary>
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    Private _MBox As ClassMyMsgBox
    Public Property MBox() As ClassMyMsgBox
        Get
            Return _MBox
        End Get
        Set(ByVal Value As ClassMyMsgBox)
            _MBox = Value
        End Set
    End Property

    Private _GlobalBackroundColor As Color
    ''' <summary>
    ''' Applied to the form's BackColor in Load, so it must be set before the form is shown.
    ''' </summary>
    Public Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property

    ''' <summary>
    ''' Zugriff auf frmMainMDI
    ''' </summary>
    ''' <remarks></remarks>
    Private _frmMainMDI As frm_MainMDI
    ''' <summary>
    ''' The setter also registers this form on the main form via frmPosVerwaltung, so both forms
    ''' reference each other; Value must not be Nothing. The main form supplies MainToolBar and
    ''' XMLDatenhaltung during renaming.
    ''' </summary>
    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal Value As frm_MainMDI)
            _frmMainMDI = Value
            _frmMainMDI.frmPosVerwaltung = Me
        End Set
    End Property


    '---------------------------------------------------------------------------------------------
    'Zugriff auf frmMAIN_MDI 
    'z.B. Steuerelemente des Hauptformulars
    '---------------------------------------------------------------------------------------------
    Private _frmMainMDI_MDIMenu_MenuItems As Menu.MenuItemCollection
    ''' <summary>
    ''' Items of the main form's menu; their count sizes MainMenuStatus in Load, and they are
    ''' disabled while a rename is in progress.
    ''' </summary>
    Public Property frmMainMDI_MDIMenu_MenuItems() As Menu.MenuItemCollection
        Get
            Return _frmMainMDI_MDIMenu_MenuItems
        End Get
        Set(ByVal Value As Menu.MenuItemCollection)
            _frmMainMDI_MDIMenu_MenuItems = Value
        End Set
    End Property

    Private _frmMainMDI_MainMDI_Panel3_Height As Integer
    ''' <summary>
    ''' Height of a panel on the main form; Load uses it to place this form at the panel's bottom
    ''' edge.
    ''' </summary>
    Public Property frmMainMDI_MainMDI_Panel3_Height() As Integer
        Get
            Return _frmMainMDI_MainMDI_Panel3_Height
        End Get
        Set(ByVal Value As Integer)
            _frmMainMDI_MainMDI_Panel3_Height = Value
        End Set
    End Property

    Private _frmMainMDI_MainToolBar As ToolBar
    '----------------------------------------------------------------------------------------------

    Private _frmSTRUCTURE_ContextMenuStructure_MenuItems As Menu.MenuItemCollection
    ''' <summary>
    ''' Items of the structure window's context menu; handled exactly like the main menu items
    ''' during a rename.
    ''' </summary>
    Public Property frmSTRUCTURE_ContextMenuStructure_MenuItems() As Menu.MenuItemCollection
        Get
            Return _frmSTRUCTURE_ContextMenuStructure_MenuItems
        End Get
        Set(ByVal Value As Menu.MenuItemCollection)
            _frmSTRUCTURE_ContextMenuStructure_MenuItems = Value
        End Set
    End Property

    Private _frmSTRUCTURE_tree_Module As TreeView
    ''' <summary>
    ''' Tree whose node for the renamed position gets its Text updated after every saved rename.
    ''' </summary>
    Public Property frmSTRUCTURE_tree_Module() As TreeView
        Get
            Return _frmSTRUCTURE_tree_Module
        End Get
        Set(ByVal value As TreeView)
            _frmSTRUCTURE_tree_Module = value
        End Set
    End Property

    ''' <summary>
    ''' TextBoxVerwaltung um Texbox zu verwalten
    ''' </summary>
    ''' <remarks></remarks>
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    ''' <summary>
    ''' Every MyTextBox on the form forwards TextChanged and Leave to this object, so it must be set
    ''' before the user can type.
    ''' </summary>
    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal Value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = Value
        End Set
    End Property

    ''' <summary>
    ''' Manager um Projekt und Positionen zu verwalten
    ''' </summary>
    ''' <remarks></remarks>
    Private _ProjektUndPositionenVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager
    ''' <summary>
    ''' Supplies IsFileXml to choose the XML path and holds the FilePath of the project file written
    ''' by the XML rename.
    ''' </summary>
    Public Property ProjektUndPositionenVerwaltenManagerObj() As ProjekteUndPositionenVerwaltenManager
        Get
            Return _ProjektUndPositionenVerwaltenManagerObj
        End Get
        Set(ByVal Value As ProjekteUndPositionenVerwaltenManager)
            _ProjektUndPositionenVerwaltenManagerObj = Value
        End Set
    End Property

    Private _ProjektDateiSchreibenObj As ProjektDateiSchreiben
    ''' <summary>
    ''' Nothing until the first XML rename; PositionUmbenennenInXml replaces it with a new writer on
    ''' each call.
    ''' </summary>
    Public ReadOnly Property ProjektDateiSchreibenObj() As ProjektDateiSchreiben
        Get
            Return _ProjektDateiSchreibenObj
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Adjusts layout, hooks handlers onto all MyTextBoxes and sizes the menu state arrays; the
    ''' arrays must exist before the rename check box is first checked.
    ''' </summary>
    Private Sub frm_PositionVerwaltung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------------------------
        '            Form Anzeige anpassen
        '-----------------------------------------------------------------------------------------
        If FIRM = "GALDETRA" Then
            ' For this FIRM the form gets a fixed height and sits at the bottom of the main panel,
            ' e.g. panel height 600 gives Top = 600 - 185 = 415.
            Me.Height = 185
            Me.Left = 0
            Me.Top = frmMainMDI_MainMDI_Panel3_Height - Me.Height
            Me.grp_PositionProperties.Height = 175
        End If

        Me.BackColor = GlobalBackroundColor

        '-----------------------------------------------------------------------------------------
        'Eigener Handler um Textbox-Objekte zu verwalten
        '-----------------------------------------------------------------------------------------
        Dim CurControl As Control
        ' Only top-level controls are walked here; DEFINE_LokalHandler recurses into containers
        ' such as group boxes.
        For Each CurControl In Me.Controls
            DEFINE_LokalHandler(CurControl)
        Next

        '---------------------------------------------------------------------------------------------
        'Array zur Zwischenspeicherung für MainMDI.Menu bzw. Contextmenü der Dockingfenster festlegen
        '---------------------------------------------------------------------------------------------
        ReDim MainMenuStatus(frmMainMDI_MDIMenu_MenuItems.Count - 1)
        ' Upper bound Count - 1 makes indexes 0..Count-1 match MenuItem.Index, e.g. 5 items give
        ' bounds 0 to 4; adding items to either menu after Load would make the later index writes
        ' go out of range.
        ReDim StructureMenuStatus(frmSTRUCTURE_ContextMenuStructure_MenuItems.Count - 1)
    End Sub

    '------------------------------------------------------------------------------------------------------
    'Eigener Handler um Textbox-Objekte zu verwalten e
    '------------------------------------------------------------------------------------------------------
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Const FNAME As String = "frm_Project.DEFINE_LokalHandler"

        ' Children are handled first, depth-first, so text boxes nested at any depth inside
        ' containers are reached before the container itself is checked.
        Select Case CurControl.Controls.Count
            Case Is <> 0
                Dim CurControl1 As Control
                For Each CurControl1 In CurControl.Controls
                    DEFINE_LokalHandler(CurControl1)
                Next
        End Select

        ' Select Case True runs the first branch whose TypeOf test holds; only MyTextBox controls
        ' get handlers, and every other control is ignored.
        Select Case True
            Case TypeOf CurControl Is MyControls.MyTextBox
                'Benutzerdefinierten Text und Handler vergeben
                Dim helpTxt As MyControls.MyTextBox = CType(CurControl, MyControls.MyTextBox)
                ' Handlers are added on each call, so running this twice for the same control
                ' would make every event fire twice.
                AddHandler helpTxt.TextChanged, AddressOf TBoxV01TextChanged
                AddHandler helpTxt.Leave, AddressOf TBoxV01Leave
        End Select

    End Sub

    Private Sub TBoxV01TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Passes the typed sender on; a sender that is not a MyTextBox would throw on the cast,
        ' but only MyTextBoxes are wired to this handler.
        TextBoxVerwaltungObj.TextBoxesChange(CType(sender, MyControls.MyTextBox))
    End Sub

    ''' <summary>
    ''' Auslösen wenn MyTextBoxes verlassen werden
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TBoxV01Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Leave is forwarded the same way as TextChanged, to the shared TextBoxVerwaltungObj.
        TextBoxVerwaltungObj.TextBoxesLeave(CType(sender, MyControls.MyTextBox))
    End Sub

    '------------------------------------------------------------------------------------------------------
    'Positionsnamen mit Datenbank ändern 
    '------------------------------------------------------------------------------------------------------
    Private Sub PositionUmbenennen()

        '--------------------------------------------------------------------------
        'Überprüfen ob neuer Name eingegeben wurde
        '--------------------------------------------------------------------------
        With txt_CurPosName
            ' An empty name is refused: message 1005 is shown and the box is reset to the
            ' position's stored name; execution does not stop, so the later writes use that stored
            ' name.
            If .Text = "" Then
                MBox.ShowMyMessage(1005)
                .Enabled = False
                .Text = PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName
            End If
            ' A name counts as a duplicate only if it exists and is not the position's own current
            ' name, so keeping the name unchanged passes; both operands of And are always
            ' evaluated. On a duplicate the stored name is restored and saving continues with it.
            If PositionenVerwaltenOberklasse.check_IfPositionNameAlreadyExist(.Text) And
               Not .Text = PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName Then
                MBox.ShowMyMessage(1001)
                .Enabled = False
                .Text = PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName
            End If

            '------------------------------------------------------------------------
            'Namen in allen Datenbanktabellen ändern
            '------------------------------------------------------------------------
            DBCom.change_PositionNameInProjektverwaltung(MemOldPositionName, .Text, txt_CurPosBeschreibung.Text)
            ' Both database updates address the position by MemOldPositionName, so they must run
            ' before anything else changes that name; only the first call also stores the
            ' description.
            DBCom.change_PositionNameInPositionen(MemOldPositionName, .Text)

            '------------------------------------------------------------------------
            'Namen und Beschreibung in Objekt ändern
            '------------------------------------------------------------------------
            Dim helpPos As PrivateClassPositionenVerwalten = PositionenVerwaltenOberklasse.get_PositionByName(MemOldPositionName)
            ' The in-memory position is looked up by the old name, so this lookup has to happen
            ' before Name is overwritten.
            helpPos.Name = .Text
            helpPos.Description = txt_CurPosBeschreibung.Text

            '------------------------------------------------------------------------
            'Namen im Treeviewobjekt ändern
            '------------------------------------------------------------------------
            Dim helpNode As TreeNode = ProjektTreeVerwaltenClass.get_NodeFromTreeViewByPositionName(frmSTRUCTURE_tree_Module, MemOldPositionName)
            ' The tree node is also found by the old name; afterwards only its displayed Text
            ' changes.
            helpNode.Text = .Text

            '------------------------------------------------------------------------
            'Textboxen sperren
            '------------------------------------------------------------------------
            txt_CurPosName.Enabled = False
            ' Ends edit mode for both boxes, which the caller has already disabled as well.
            txt_CurPosBeschreibung.Enabled = False
        End With

    End Sub

    '------------------------------------------------------------------------------------------------------
    'Positionsnamen mit Xml ändern 
    '------------------------------------------------------------------------------------------------------
    Private Sub PositionUmbenennenInXml()

        '--------------------------------------------------------------------------
        'Überprüfen ob neuer Name eingegeben wurde
        '--------------------------------------------------------------------------
        With txt_CurPosName
            ' Same empty-name rule as the database variant, but the fallback name comes from
            ' PositionenVerwaltenMitXmlClass.
            If .Text = "" Then
                MBox.ShowMyMessage(1005)
                .Enabled = False
                .Text = PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName
            End If
            ' Same duplicate rule as in PositionUmbenennen, compared against the current
            ' XML-managed position's name.
            If PositionenVerwaltenOberklasse.check_IfPositionNameAlreadyExist(.Text) And
               Not .Text = PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName Then
                MBox.ShowMyMessage(1001)
                .Enabled = False
                .Text = PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName
            End If

            '------------------------------------------------------------------------
            'Projektdatei festlegen
            '------------------------------------------------------------------------
            ProjektUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName
            ' The target file is the current project's FileName, stored on the manager and opened
            ' by a fresh writer for this rename.
            _ProjektDateiSchreibenObj =
                 New ProjektDateiSchreiben(ProjektUndPositionenVerwaltenManagerObj.FilePath)

            '--------------------------------------------------------------------------
            'Positionsnamen und Beschreibung umbenennen
            '--------------------------------------------------------------------------
            ProjektDateiSchreibenObj.aktualisierePositionBeschreibung(MemOldPositionName, txt_CurPosBeschreibung.Text)
            ' Both updates identify the position by MemOldPositionName; the description is written
            ' while the old name is still in place, then the name is changed.
            ProjektDateiSchreibenObj.aktualisierePositionName(MemOldPositionName, .Text)

            '------------------------------------------------------------------------
            'Namen und Beschreibung in Objekt ändern
            '------------------------------------------------------------------------
            Dim helpPos As PrivateClassPositionenVerwalten = PositionenVerwaltenOberklasse.get_PositionByName(MemOldPositionName)
            ' The in-memory object and the tree node below are updated exactly as in the database
            ' variant, keyed by the old name.
            helpPos.Name = .Text
            helpPos.Description = txt_CurPosBeschreibung.Text

            '------------------------------------------------------------------------
            'Namen im Treeviewobjekt ändern
            '------------------------------------------------------------------------
            Dim helpNode As TreeNode = ProjektTreeVerwaltenClass.get_NodeFromTreeViewByPositionName(frmSTRUCTURE_tree_Module, MemOldPositionName)
            ' Renames the displayed node only; its position in the tree is left as it is.
            helpNode.Text = .Text

            '------------------------------------------------------------------------
            'Textboxen sperren
            '------------------------------------------------------------------------
            txt_CurPosName.Enabled = False
            txt_CurPosBeschreibung.Enabled = False
        End With

    End Sub

    '------------------------------------------------------------------------------------------------------
    'Positionsname Umbebennen wenn Umbenennen checkbox gesetzt wird
    '------------------------------------------------------------------------------------------------------
    Private Sub check_PosUmbenennen_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check_PosUmbenennen.CheckStateChanged
        Const FNAME As String = "check_PosUmbenennen_CheckStateChanged"

        Dim x As MenuItem
        Dim AntwortMsgBox As DialogResult

        ' Checked starts rename mode; unchecked ends it and saves the change or rolls it back.
        If check_PosUmbenennen.Checked = True Then
            '----------------------------------------------------------------
            'alten Namen merken und Positionsnamen aktivieren
            '----------------------------------------------------------------
            MemOldPositionName = txt_CurPosName.Text
            ' Captured before editing so the else branch can compare and roll back.
            MemOldPositionBeschreibung = txt_CurPosBeschreibung.Text
            With txt_CurPosName
                .Enabled = True
                .Focus()
            End With
            txt_CurPosBeschreibung.Enabled = True
            With check_PosUmbenennen
                ' ImageIndex 1 marks rename mode on the check box; 0 marks idle.
                .ImageIndex = 1
            End With

            '----------------------------------------------------------------
            'Aktuellen Zustand der Menüpunkte merken
            '----------------------------------------------------------------
            For Each x In frmMainMDI_MDIMenu_MenuItems
                ' Each item's state is stored at its own Index before it is disabled, so nested
                ' menu levels are not covered; only these top-level items are saved and restored.
                MainMenuStatus(x.Index) = x.Enabled
                x.Enabled = False
            Next

            For Each x In frmSTRUCTURE_ContextMenuStructure_MenuItems
                StructureMenuStatus(x.Index) = x.Enabled
                x.Enabled = False
            Next

            ' The toolbar's previous state is not remembered; the else branch simply switches it
            ' back on.
            frmMainMDI.MainToolBar.Enabled = False
        Else
            '--------------------------------------------------------------------
            'Position umbenennen
            '--------------------------------------------------------------------

            txt_CurPosName.Enabled = False
            ' Both boxes are locked before saving, whatever the user answers below.
            txt_CurPosBeschreibung.Enabled = False
            With check_PosUmbenennen
                .ImageIndex = 0
            End With

            'Prüfen ob überhaupt eine Änderung statt gefunden hat
            If txt_CurPosName.Text <> MemOldPositionName Or
               txt_CurPosBeschreibung.Text <> MemOldPositionBeschreibung Then
                ' The question is asked only if the name or the description differs, e.g. an
                ' unchanged name with an edited description still prompts; if nothing changed,
                ' nothing is written.
                AntwortMsgBox =
                    MBox.ShowMyMessage(1006)

                ' No restores the remembered texts; any other answer saves. The XML path needs
                ' both the manager's IsFileXml and the main form's XMLDatenhaltung, otherwise the
                ' database path runs.
                If AntwortMsgBox = DialogResult.No Then
                    'Namen wieder zurücksetzen
                    txt_CurPosName.Text = MemOldPositionName
                    txt_CurPosBeschreibung.Text = MemOldPositionBeschreibung
                ElseIf ProjektUndPositionenVerwaltenManagerObj.IsFileXml And
                        frmMainMDI.XMLDatenhaltung = True Then
                    'Mit XML-Datei
                    PositionUmbenennenInXml()
                Else
                    'mit Datenbank
                    PositionUmbenennen()
                End If

            End If

            'Zustand des MainMenüs wiederherstellen
            For Each x In frmMainMDI_MDIMenu_MenuItems
                ' Menus are restored from the saved arrays in every case, whether the rename was
                ' saved, declined or unchanged.
                x.Enabled = MainMenuStatus(x.Index)
            Next

            For Each x In frmSTRUCTURE_ContextMenuStructure_MenuItems
                ' Restores the context menu items from StructureMenuStatus, using the same Index
                ' mapping as when they were saved.
                x.Enabled = StructureMenuStatus(x.Index)
            Next


            ' The toolbar is set to enabled unconditionally rather than to a saved state.
            frmMainMDI.MainToolBar.Enabled = True
        End If
    End Sub
End Class

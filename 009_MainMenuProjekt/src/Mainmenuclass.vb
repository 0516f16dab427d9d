' Fills a menu's captions and states from a language table in the database, and offers recursive
' lookups of menu items by text or tag. DBCom and Sprache must be set before MenuInitialisieren
' runs, because it builds its query from them. It finds each item by the item's current text
' through get_MenuItemByName and then overwrites that text with the translated caption. Items must
' therefore still carry their key names when initialisation runs. The other finders walk submenus
' depth-first and compare only items without children.
Imports MyDBCom
Public Class MainMenuClass

    Private _DBCom As DBCommands
    Private _Sprache As Spracheinstellungen
    Private _SingleModulKey As String


    Public Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As DBCommands)
            _DBCom = value
        End Set
    End Property
    Public Property Sprache() As Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal value As Spracheinstellungen)
            _Sprache = value
        End Set
    End Property
    Public Property SingleModulKey() As String
        Get
            Return _SingleModulKey
        End Get
        Set(ByVal value As String)
            _SingleModulKey = value
        End Set
    End Property

    Public Sub MenuInitialisieren(ByVal CurMenu As Menu, Optional ByVal MenuID As String = "")
        Dim CurMenuItem As MenuItem
        Dim CurMenuTable As DataTable
        Dim CurSQL As String
        Dim CurMenuRow As DataRow
        ' With no MenuID the table name is built from the firm prefix, with "Single" appended
        ' whenever SingleModulKey is non-empty; e.g. prefix "X" and key "A" give
        ' X_Tab_MenuLanguageSingle. The selected language column is named by LandesKennungInput.
        If MenuID = "" Then
            CurSQL = "SELECT MenuItem, " & Sprache.LandesKennungInput & ", Aktiv, Enabled, Checked FROM " & DBCom.FIRM & "_Tab_MenuLanguage" & IIf(SingleModulKey = "", "", "Single")
        Else
            ' Single quotes in MenuID are doubled so the value stays inside the SQL literal, e.g.
            ' O'Neil becomes O''Neil.
            CurSQL = "SELECT MenuItem, " & Sprache.LandesKennungInput & ", Aktiv, Enabled, Checked FROM Tab_ContextMenuLanguage WHERE MenuID='" & Replace(MenuID, "'", "''") & "';"
        End If
        CurMenuTable = DBCommands.getDataTableFromDB(CurSQL, DBCom.ConProgrDB)
        For Each CurMenuRow In CurMenuTable.Rows
            CurMenuItem = get_MenuItemByName(CurMenuRow("MenuItem"), CurMenu.MenuItems)
            ' Rows whose name matches no item in the menu tree are skipped silently.
            If IsNothing(CurMenuItem) Then Continue For
            ' A NULL caption in the language column becomes an empty text rather than raising an
            ' error.
            CurMenuItem.Text = IIf(IsDBNull(CurMenuRow(Sprache.LandesKennungInput)), "", CurMenuRow(Sprache.LandesKennungInput))
            ' Aktiv can only hide an item; a true value never makes an already hidden item visible
            ' again.
            If Not CurMenuRow("Aktiv") = True Then
                CurMenuItem.Visible = False
            End If
            If CurMenuRow("Enabled") = True Then
                CurMenuItem.Enabled = True
            Else
                CurMenuItem.Enabled = False
            End If
            ' Checked is only ever set, never cleared, so an item checked earlier stays checked.
            If CurMenuRow("Checked") = True Then
                CurMenuItem.Checked = True
            End If

        Next
    End Sub

    ''' <summary>
    ''' Searches depth-first, testing each item's own text before descending into its children. The
    ''' first match wins, and Nothing is returned when no item matches.
    ''' </summary>
    Public Function get_MenuItemByName(ByVal SelectedMenuItemName As String, ByVal MenuItemCol As Menu.MenuItemCollection) As MenuItem
        Dim CurMenuItem As MenuItem
        Dim SubMenuItem As MenuItem
        For Each CurMenuItem In MenuItemCol
            If CurMenuItem.Text = SelectedMenuItemName Then
                Return CurMenuItem
            Else
                If CurMenuItem.MenuItems.Count <> 0 Then
                    SubMenuItem = get_MenuItemByName(SelectedMenuItemName, CurMenuItem.MenuItems)
                    If Not IsNothing(SubMenuItem) Then
                        Return SubMenuItem
                    End If
                End If
            End If
        Next

    End Function
    ''' <summary>
    ''' Unlike get_MenuItemByName, items that have children are never compared themselves; only leaf
    ''' items can match. Branches are searched through get_MenuItemFromItemByText.
    ''' </summary>
    Private Function get_MenuItemFromMenuByText(ByVal CurMenu As Menu, ByVal CurMenuText As String) As MenuItem
        Dim CurMenuItem As MenuItem
        Dim CurSubMenuItem As MenuItem
        For Each CurMenuItem In CurMenu.MenuItems
            If CurMenuItem.MenuItems.Count > 0 Then
                CurSubMenuItem = get_MenuItemFromItemByText(CurMenuItem, CurMenuText)
                If Not IsNothing(CurSubMenuItem) Then
                    Return CurSubMenuItem
                End If
            Else
                If CurMenuItem.Text = CurMenuText Then
                    Return CurMenuItem
                End If
            End If
        Next
    End Function
    Public Function get_MenuItemFromItemByText(ByVal ParentItem As MenuItem, ByVal CurMenuText As String) As MenuItem
        Dim CurMenuItem As MenuItem
        Dim CurSubMenuItem As MenuItem
        For Each CurMenuItem In ParentItem.MenuItems
            If CurMenuItem.MenuItems.Count > 0 Then
                CurSubMenuItem = get_MenuItemFromItemByText(CurMenuItem, CurMenuText)
                If Not IsNothing(CurSubMenuItem) Then
                    Return CurSubMenuItem
                End If
            Else
                If CurMenuItem.Text = CurMenuText Then
                    Return CurMenuItem
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Same leaf-only depth-first walk as the text search, but compares each leaf's Tag with the
    ''' given string. The first match is returned, otherwise Nothing.
    ''' </summary>
    Public Function get_MenuItemFromItemByTag(ByVal ParentItem As MenuItem, ByVal CurMenuTag As String) As MenuItem
        Dim CurMenuItem As MenuItem
        Dim CurSubMenuItem As MenuItem
        For Each CurMenuItem In ParentItem.MenuItems
            If CurMenuItem.MenuItems.Count > 0 Then
                CurSubMenuItem = get_MenuItemFromItemByTag(CurMenuItem, CurMenuTag)
                If Not IsNothing(CurSubMenuItem) Then
                    Return CurSubMenuItem
                End If
            Else
                If CurMenuItem.Tag = CurMenuTag Then
                    Return CurMenuItem
                End If
            End If
        Next
    End Function
End Class

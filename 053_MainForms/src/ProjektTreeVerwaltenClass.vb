''' <summary>
''' Builds and keeps the module tree on the structure form in step with the shared
''' PositionenVerwaltenOberklasse.PositionenCol list. get_ModulStructureIntoProductTree clears both,
''' then adds book nodes from Tab_MainStructure and module nodes from the table named by
''' DBTabModule, with one list entry per node. The add_PositionIntoTree overloads then hang position
''' nodes under the module node whose Tag matches a ModulIndex and append matching entries, so the
''' rebuild runs first and needs DBCom, Sprache and DBTabModule set. The search helpers walk the
''' tree depth-first by Tag or by text, and check_IfPositionHasBeenSelected maps the selected node
''' back to its entry by name.
''' </summary>
Public Class ProjektTreeVerwaltenClass
    Private _DBCom As MyDBCom.DBCommands
    Private _FIRM As String
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _DBTabModule As String

    Property DBCom() As MyDBCom.DBCommands
        Get
            DBCom = _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
            ' FIRM is cached from the connection object when DBCom is assigned; it has no setter,
            ' so it only changes when DBCom is assigned again.
            _FIRM = DBCom.FIRM
        End Set
    End Property

    Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Sprache = _Sprache
        End Get
        Set(ByVal Value As MyDBCom.Spracheinstellungen)
            _Sprache = Value
        End Set
    End Property

    ReadOnly Property FIRM() As String
        Get
            FIRM = _FIRM
        End Get
    End Property

    Property DBTabModule() As String
        Get
            DBTabModule = _DBTabModule
        End Get
        Set(ByVal Value As String)
            _DBTabModule = Value
        End Set
    End Property

    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch: each active book row becomes a root node tagged with
    ''' Lev1Key, and each visible module row of that book becomes its child. The position list gets
    ''' one entry per book and per visible module, in the same order as the nodes are added.
    ''' </summary>
    Public Sub get_ModulStructureIntoProductTree(ByRef frmSTRUCTURE As MainForms.frm_Structure)

        Dim CurPos As PrivateClassPositionenVerwalten

        Dim DB_BooksTable As DataTable
        Dim DB_ModulTable As DataTable
        DB_BooksTable = New DataTable
        DB_ModulTable = New DataTable
        Dim SQL_String As String

        Dim NewNodeBooks As TreeNode
        Dim NewNodeModul As TreeNode

        Dim FontNormal_Rex As New System.Drawing.Font(frmSTRUCTURE.tree_Module.Font.FontFamily, 9, FontStyle.Regular)
        Dim FontNormal_OK As New System.Drawing.Font(frmSTRUCTURE.tree_Module.Font.FontFamily, 9, FontStyle.Regular)
        Dim FontBooks As Font = New System.Drawing.Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        FontNormal_Rex.Dispose()
        FontNormal_OK.Dispose()
        FontBooks.Dispose()

        Dim mNormXXXX As String

        ' The current timber norm picks the column suffix used in both queries below; for example,
        ' the second identifier gives SIA, so rows are read from AktivSIA and VisibleSIA. Any
        ' other norm falls back to the EC columns.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            mNormXXXX = "DIN"
        ElseIf NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            mNormXXXX = "SIA"
        Else
            mNormXXXX = "EC"
        End If

        ' Node fonts depend on FIRM. One value also drops the image list and uses taller rows with
        ' a bold font, another uses bold in the tree's own font family, and all others use regular
        ' size 9.
        If FIRM = "GALDETRA" Then
            frmSTRUCTURE.tree_Module.ImageList = Nothing
            frmSTRUCTURE.tree_Module.ItemHeight = 25
            FontNormal_Rex = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            FontNormal_OK = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ElseIf FIRM = "ELBETIA" Then
            FontNormal_Rex = New System.Drawing.Font(frmSTRUCTURE.tree_Module.Font.FontFamily, 9, FontStyle.Bold)
            FontNormal_OK = New System.Drawing.Font(frmSTRUCTURE.tree_Module.Font.FontFamily, 9, FontStyle.Bold)
        Else
            FontNormal_Rex = New System.Drawing.Font(frmSTRUCTURE.tree_Module.Font.FontFamily, 9, FontStyle.Regular)
            FontNormal_OK = New System.Drawing.Font(frmSTRUCTURE.tree_Module.Font.FontFamily, 9, FontStyle.Regular)
        End If

        ' Tree and position list are emptied together so that the list only describes nodes built
        ' by this run.
        frmSTRUCTURE.tree_Module.Nodes.Clear()

        ' Positionenliste löschen
        Dim MyElement As PrivateClassPositionenVerwalten
        ' Each old entry runs its own Remove before Clear empties the collection.
        For Each MyElement In PositionenVerwaltenOberklasse.PositionenCol
            MyElement.Remove()
        Next
        PositionenVerwaltenOberklasse.PositionenCol.Clear()

        ' Alle Datensätze anzeigen
        SQL_String = "SELECT Tab_MainStructure.Lev1Key, Tab_Language." & Sprache.LandesKennungInput & _
                     ", Tab_MainStructure.Aktiv" & mNormXXXX & _
                     ", Tab_MainStructure.Visible" & mNormXXXX & _
                     " FROM Tab_MainStructure INNER JOIN Tab_Language ON Tab_MainStructure.TextIndex = Tab_Language.TextIndex;"

        ' The book query returns Lev1Key, the name in the input language column and the flags for
        ' the chosen suffix. The language column name comes from Sprache, so Sprache must be set
        ' before this call.
        DB_BooksTable = MyDBCom.DBCommands.getDataTableFromDB(SQL_String, DBCom.ConProgrDB)

        Dim DB_BooksRow As DataRow
        Dim DB_ModulRow As DataRow

        For Each DB_BooksRow In DB_BooksTable.Rows
            ' A book whose Aktiv flag is false is skipped together with all its modules; its
            ' Visible flag is not checked here.
            If DB_BooksRow("Aktiv" & mNormXXXX) = True Then

                ' The node text is the translated name, and the Tag holds Lev1Key, which the
                ' module query below filters on.
                NewNodeBooks = frmSTRUCTURE.tree_Module.Nodes.Add(DB_BooksRow(Sprache.LandesKennungInput))
                NewNodeBooks.Tag = DB_BooksRow("Lev1Key")
                If FIRM = "GALDETRA" Then
                    NewNodeBooks.ImageIndex = 0
                Else
                    NewNodeBooks.ImageIndex = 0
                End If

                If FIRM = "GALDETRA" Then
                    NewNodeBooks.ImageIndex = 0
                Else
                    NewNodeBooks.SelectedImageIndex = 0
                End If

                ' Book nodes share the font used for active modules.
                NewNodeBooks.NodeFont = FontNormal_Rex

                'Positionsliste aufbauen
                CurPos = New PrivateClassPositionenVerwalten(NewNodeBooks.Text, "")
                ' The entry carries the node text, which is what check_IfPositionHasBeenSelected
                ' later passes to get_PositionByName.
                PositionenVerwaltenOberklasse.PositionenCol.Add(CurPos)

                ' Datentabelle erstellen
                SQL_String = "SELECT " & DBTabModule & ".*, Tab_Language." & Sprache.LandesKennungInput & " " & _
                             "FROM " & DBTabModule & " INNER JOIN Tab_Language ON " & DBTabModule & ".TextIndex = Tab_Language.TextIndex " & _
                             "WHERE " & DBTabModule & ".Lev1Key='" & NewNodeBooks.Tag & "';"
                ' All columns of the DBTabModule table are read for this one book, joined to their
                ' translated name; the book key is placed between single quotes in the WHERE
                ' clause.
                DB_ModulTable = MyDBCom.DBCommands.getDataTableFromDB(SQL_String, DBCom.ConProgrDB)


                For Each DB_ModulRow In DB_ModulTable.Rows
                    ' Modules hidden for the norm get neither a node nor a list entry; visible
                    ' ones are shown whether they are active or not.
                    If DB_ModulRow("Visible" & mNormXXXX) = True Then
                        NewNodeModul = NewNodeBooks.Nodes.Add(DB_ModulRow(Sprache.LandesKennungInput))
                        NewNodeModul.Tag = DB_ModulRow("ModulIndex")

                        ' Active modules keep ModulIndex as Tag and use image 1. Inactive ones are
                        ' greyed, use image 2 and are tagged XXXX, so a lookup by ModulIndex does
                        ' not find them unless the index is literally XXXX. Positions therefore
                        ' cannot be attached beneath them.
                        If DB_ModulRow("Aktiv" & mNormXXXX) = True Then
                            ' Aeste die aktiv sind
                            NewNodeModul.Tag = DB_ModulRow("ModulIndex")
                            NewNodeModul.NodeFont = FontNormal_Rex
                            If FIRM = "GALDETRA" Then
                                NewNodeModul.ImageIndex = 0
                            Else
                                NewNodeModul.ImageIndex = 1
                            End If

                            If FIRM = "GALDETRA" Then
                                NewNodeModul.ImageIndex = 0
                            Else
                                NewNodeModul.SelectedImageIndex = 1
                            End If
                        Else
                            ' Aeste die nicht aktiv sind
                            NewNodeModul.Tag = "XXXX"
                            NewNodeModul.NodeFont = FontNormal_OK
                            NewNodeModul.ForeColor = Color.Gray
                            If FIRM = "GALDETRA" Then
                                NewNodeModul.ImageIndex = 0
                            Else
                                NewNodeModul.ImageIndex = 2
                            End If

                            If FIRM = "GALDETRA" Then
                                NewNodeModul.ImageIndex = 0
                            Else
                                NewNodeModul.SelectedImageIndex = 2
                            End If
                        End If

                        'Positionsliste aufbauen
                        CurPos = New PrivateClassPositionenVerwalten(NewNodeModul.Text, "")
                        PositionenVerwaltenOberklasse.PositionenCol.Add(CurPos)
                    End If
                Next
            End If

            ' For one FIRM value, book nodes are shown expanded. The IsNot Nothing check covers an
            ' inactive first book row, where no node has been assigned yet.
            If FIRM = "GALDETRA" AndAlso NewNodeBooks IsNot Nothing Then
                NewNodeBooks.Expand()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds one position node, with PositionName as text and image 3, under the module node whose
    ''' Tag equals the row's ModulIndex. It then appends a list entry built from the whole row, and
    ''' with Higlight the new node becomes the selection.
    ''' </summary>
    Public Shared Sub add_PositionIntoTree(ByVal TableRow As DataRow, ByVal Higlight As Boolean, ByRef frmSTRUCTURE As MainForms.frm_Structure)
        Try
            ' When no module node carries the key, ParentNode is Nothing and the sub
            ' returns without adding anything to the tree or the list.
            Dim ParentNode As TreeNode = get_NodeFromTreeView(frmSTRUCTURE.tree_Module, TableRow("ModulIndex"))
            If ParentNode Is Nothing Then Return
            Dim CurNode As TreeNode = ParentNode.Nodes.Add(TableRow("PositionName"))
            CurNode.Tag = TableRow("ModulIndex")
            CurNode.ImageIndex = 3
            CurNode.SelectedImageIndex = 3

            'Positionsliste aufbauen
            Dim CurPos As PrivateClassPositionenVerwalten = New PrivateClassPositionenVerwalten(TableRow)
            PositionenVerwaltenOberklasse.PositionenCol.Add(CurPos)

            If Higlight = True Then
                frmSTRUCTURE.tree_Module.SelectedNode = CurNode
            End If
        Catch
            ' Errors go to the caller unchanged; a node already added before the error stays in
            ' the tree.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Works like the DataRow overload, but ModulIndex and PositionName come from CurPosProperties
    ''' and the list entry is built from the data set object. A missing module node again returns
    ''' without any change.
    ''' </summary>
    Public Shared Sub add_PositionIntoTree(ByVal privPosDataSetObj As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSetForXml, ByVal Higlight As Boolean, ByRef frmSTRUCTURE As MainForms.frm_Structure)
        Try
            Dim ParentNode As TreeNode = get_NodeFromTreeView(frmSTRUCTURE.tree_Module, privPosDataSetObj.CurPosProperties.ModulIndex)
            If ParentNode Is Nothing Then Return
            Dim CurNode As TreeNode = ParentNode.Nodes.Add(privPosDataSetObj.CurPosProperties.PositionName)
            CurNode.Tag = privPosDataSetObj.CurPosProperties.ModulIndex
            CurNode.ImageIndex = 3
            CurNode.SelectedImageIndex = 3

            'Positionsliste aufbauen
            Dim CurPos As PrivateClassPositionenVerwalten = New PrivateClassPositionenVerwalten(privPosDataSetObj)
            PositionenVerwaltenOberklasse.PositionenCol.Add(CurPos)

            If Higlight = True Then
                frmSTRUCTURE.tree_Module.SelectedNode = CurNode
            End If
        Catch
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Depth-first search by Tag: each root is tested before its subtree, and the first match in
    ''' tree order is returned. The result is Nothing when no node matches.
    ''' </summary>
    Private Shared Function get_NodeFromTreeView(ByVal CurTreeView As TreeView, ByVal CurKey As String) As TreeNode
        For Each MainNode As TreeNode In CurTreeView.Nodes
            If MainNode.Tag = CurKey Then
                Return MainNode
            Else
                ' GetNodeCount(True) counts all descendants, so leaf nodes skip the recursive
                ' call.
                If MainNode.GetNodeCount(True) > 0 Then
                    Dim CurResultNode As TreeNode = SearchIntoSubNodes(MainNode, CurKey)
                    If Not IsNothing(CurResultNode) Then
                        Return CurResultNode
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Recursive part of the Tag search below MainNode, with the same order and first-match rule.
    ''' Nothing from a subtree lets the caller go on to the next sibling.
    ''' </summary>
    Private Shared Function SearchIntoSubNodes(ByVal MainNode As TreeNode, ByVal CurKey As String) As TreeNode
        For Each TmpNode As TreeNode In MainNode.Nodes
            If TmpNode.Tag = CurKey Then
                Return TmpNode
            Else
                If TmpNode.GetNodeCount(True) > 0 Then
                    Dim CurResultNode As TreeNode = SearchIntoSubNodes(TmpNode, CurKey)
                    If Not IsNothing(CurResultNode) Then
                        Return CurResultNode
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Same walk as SearchIntoSubNodes but matching the displayed text, which for positions is
    ''' PositionName. With duplicate names, the first node in tree order wins.
    ''' </summary>
    Private Shared Function SearchPositionNameInSubNodes(ByVal MainNode As TreeNode, ByVal CurPosName As String) As TreeNode
        For Each TmpNode As TreeNode In MainNode.Nodes
            If TmpNode.Text = CurPosName Then
                Return TmpNode
            Else
                If TmpNode.GetNodeCount(True) > 0 Then
                    Dim CurResultNode As TreeNode = SearchPositionNameInSubNodes(TmpNode, CurPosName)
                    If Not IsNothing(CurResultNode) Then
                        Return CurResultNode
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Book, module and position nodes are all candidates, so an earlier book or module with the
    ''' same text as a position is returned instead of the position.
    ''' </summary>
    Public Shared Function get_NodeFromTreeViewByPositionName(ByVal CurTreeView As TreeView, ByVal CurPosName As String) As TreeNode
        For Each MainNode As TreeNode In CurTreeView.Nodes
            If MainNode.Text = CurPosName Then
                Return MainNode
            Else
                If MainNode.GetNodeCount(True) > 0 Then
                    Dim CurResultNode As TreeNode = SearchPositionNameInSubNodes(MainNode, CurPosName)
                    If Not IsNothing(CurResultNode) Then
                        Return CurResultNode
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Überprüft, ob vom Benutzer eine Position aus dem Treebaum selektiert wurde.
    ''' </summary>
    ''' <param name="frmSTRUCTURE">Form Structure</param>
    ''' <returns>True - Eine Position wurde selektiert / False - Es wurde keine Position ausgewählt</returns>
    Public Shared Function check_IfPositionHasBeenSelected(ByVal frmSTRUCTURE As frm_Structure) As Boolean
        Dim frmStrCurPosObj As PrivateClassPositionenVerwalten

        ' No selection at all counts as no position selected.
        If frmSTRUCTURE.tree_Module.SelectedNode Is Nothing Then
            Return False
        End If

        ' The list entry is found by the node's text, so with duplicate names the entry that
        ' get_PositionByName returns decides the result.
        frmStrCurPosObj = PositionenVerwaltenOberklasse.get_PositionByName(frmSTRUCTURE.tree_Module.SelectedNode.Text)
        ' An entry with an empty ModulIndex is not treated as a position.
        If frmStrCurPosObj.ModulIndex = "" Then
            Return False
        End If

        Return True
    End Function
End Class

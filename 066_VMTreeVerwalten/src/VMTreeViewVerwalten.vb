' Builds a four-level TreeView of fasteners from a connector list, grouped by type, head form,
' diameter and length, and keeps a record in NodeList for every node it creates. Each tree node's
' Tag holds the index of its record in NodeList, which is how every method maps a node back to its
' level keys. The constructor must run first. SetConnectorList then sets icons and tooltips from
' the connectors' okay state, get_TreeNodeToBeSelected finds a node from key strings, and
' set_SelectedTreeNodeIntoInfoBoxes copies a node's keys into text boxes.
Imports MyControls
''' <summary>
''' Holds one record per tree node. The Level entries hold the keys of the node's own level and of
''' all its ancestors; entries for deeper levels stay Nothing on inner nodes.
''' </summary>
Public Class DowelTypeFastenerNode
    ''' <summary>
    ''' Equals the record's index in NodeList and is also stored in the tree node's Tag.
    ''' </summary>
    Public ID As Integer
    Public MyTreeViewNode As TreeNode
    ''' <summary>
    ''' Set only on length leaves, from the connector's ID.
    ''' </summary>
    Public FastenerListID As Integer
    Public FastenerToolTip As String
    Public FastenerOkay As Boolean
    Public Level1Entry As String
    Public Level2Entry As String
    Public Level3Entry As String
    Public Level4Entry As String
End Class

Public Class FastenerTreeViewManagement

    ''' <summary>
    ''' Grows in the order nodes are created and is never shrunk here, so the indices stored in the
    ''' Tags stay valid.
    ''' </summary>
    Public NodeList As New List(Of DowelTypeFastenerNode)
    ''' <summary>
    ''' Kept for get_TreeNodeToBeSelected; SetConnectorList works on the tree passed to it instead.
    ''' </summary>
    Dim MyTreeView As TreeView

    Public Sub New(ByRef CurTreeView As TreeView, ByVal MyConnectorList As StatikVerbindungsmittelAllgemein.ConnectorListManagement)
        MyTreeView = CurTreeView

        Dim CurFastener As StatikVerbindungsmittelAllgemein.TypeConnector = Nothing
        ' For each connector, the loops find the deepest existing node on its type, head form and
        ' diameter path. The code then creates only the missing levels below that node, plus a new
        ' length leaf.
        For Each CurFastener In MyConnectorList.ConnectorList
            Dim CurParentNode As TreeNode = Nothing
            ' Gives the depth of the deepest matching node: 0 for none, 1 for type, 2 for head
            ' form, 3 for diameter. CurParentNode holds that node.
            Dim FoundNode As Integer = 0
            For Each Level1Node As TreeNode In CurTreeView.Nodes
                If NodeList.Item(CInt(Level1Node.Tag)).Level1Entry = CurFastener.VM_Typ Then
                    For Each Level2Node As TreeNode In Level1Node.Nodes
                        If NodeList.Item(CInt(Level2Node.Tag)).Level2Entry = CurFastener.KopfformID Then
                            For Each Level3node As TreeNode In Level2Node.Nodes
                                If NodeList.Item(CInt(Level3node.Tag)).Level3Entry = CurFastener.d_1.ToString("0.00") Then
                                    CurParentNode = Level3node
                                    FoundNode = 3
                                    Exit For
                                End If
                                ' A head-form record never gets a Level3Entry, so this test holds
                                ' for every head-form node. A non-matching diameter child
                                ' therefore marks the head form as found, and a later matching
                                ' child raises the depth to 3.
                                If FoundNode < 2 And IsNothing(NodeList.Item(CInt(Level2Node.Tag)).Level3Entry) Then
                                    FoundNode = 2
                                    CurParentNode = Level2Node
                                End If
                            Next Level3node
                        ElseIf FoundNode < 1 And IsNothing(NodeList.Item(CInt(Level1Node.Tag)).Level2Entry) Then
                            FoundNode = 1
                            CurParentNode = Level1Node
                        End If
                    Next Level2Node
                End If
            Next Level1Node
            ' The three blocks cascade, and each new node becomes CurParentNode for the next. For
            ' example, FoundNode = 1 adds a head-form node and a diameter node under the existing
            ' type node.
            If FoundNode < 1 Then
                Dim NewFastener As New DowelTypeFastenerNode
                Dim TNode As TreeNode = CurTreeView.Nodes.Add(CurFastener.VM_Typ)
                ' ID is read from Count before Add, so it equals the record's index in NodeList.
                NewFastener.ID = NodeList.Count
                TNode.Tag = NewFastener.ID
                TNode.ImageIndex = 1
                TNode.SelectedImageIndex = 1
                NewFastener.MyTreeViewNode = TNode
                NewFastener.Level1Entry = CurFastener.VM_Typ
                CurParentNode = TNode
                NodeList.Add(NewFastener)
            End If
            If FoundNode < 2 Then
                Dim NewFastener As New DowelTypeFastenerNode
                ' The node's text shows Kopfform, while the key stored for matching is KopfformID.
                Dim TNode As TreeNode = CurParentNode.Nodes.Add(CurFastener.Kopfform)
                NewFastener.ID = NodeList.Count
                TNode.Tag = NewFastener.ID
                TNode.ImageIndex = 1
                TNode.SelectedImageIndex = 1
                NewFastener.MyTreeViewNode = TNode
                ' Ancestor keys are copied from the parent's record, so a record at any level
                ' carries the full path.
                NewFastener.Level1Entry = NodeList.Item(CInt(CurParentNode.Tag)).Level1Entry
                NewFastener.Level2Entry = CurFastener.KopfformID
                CurParentNode = TNode
                NodeList.Add(NewFastener)
            End If
            If FoundNode < 3 Then
                Dim NewFastener As New DowelTypeFastenerNode
                ' The label shows ten times the stored d_1 followed by "mm". For example, d_1 =
                ' 0.8 gives "d1=8.0mm" and the key "0.80".
                Dim TNode As TreeNode = CurParentNode.Nodes.Add("d1=" & (CurFastener.d_1 * 10).ToString("0.0") & "mm")
                NewFastener.ID = NodeList.Count
                TNode.Tag = NewFastener.ID
                TNode.ImageIndex = 1
                TNode.SelectedImageIndex = 1
                NewFastener.MyTreeViewNode = TNode
                NewFastener.Level1Entry = NodeList.Item(CInt(CurParentNode.Tag)).Level1Entry
                NewFastener.Level2Entry = NodeList.Item(CInt(CurParentNode.Tag)).Level2Entry
                NewFastener.Level3Entry = CurFastener.d_1.ToString("0.00")
                CurParentNode = TNode
                NodeList.Add(NewFastener)
            End If
            ' A leaf is added for every connector, even when a leaf with the same length already
            ' exists under that diameter.
            Dim DtFstItem As New DowelTypeFastenerNode
            ' For example, l_s = 12 gives the label "L=120mm" and the Level4Entry "12.00".
            Dim MyTreeNode As TreeNode = CurParentNode.Nodes.Add("L=" & (CurFastener.l_s * 10).ToString("0") & "mm")
            DtFstItem.ID = NodeList.Count
            MyTreeNode.Tag = DtFstItem.ID
            MyTreeNode.ImageIndex = 1
            MyTreeNode.SelectedImageIndex = 1
            DtFstItem.MyTreeViewNode = MyTreeNode
            DtFstItem.Level1Entry = NodeList.Item(CInt(CurParentNode.Tag)).Level1Entry
            DtFstItem.Level2Entry = NodeList.Item(CInt(CurParentNode.Tag)).Level2Entry
            DtFstItem.Level3Entry = NodeList.Item(CInt(CurParentNode.Tag)).Level3Entry
            DtFstItem.Level4Entry = CurFastener.l_s.ToString("0.00")
            DtFstItem.FastenerListID = CurFastener.ID
            DtFstItem.FastenerOkay = False
            DtFstItem.FastenerToolTip = ""
            NodeList.Add(DtFstItem)
        Next
    End Sub

    ''' <summary>
    ''' Walks the four levels. A leaf gets image 0 if its connector is okay and image 1 otherwise. A
    ''' parent gets 0 when at least one child has 0. For example, a diameter node with one okay
    ''' length and one failing length shows 0.
    ''' </summary>
    Public Sub SetConnectorList(ByRef CurTreeView As TreeView, ByVal MyConnectorList As StatikVerbindungsmittelAllgemein.ConnectorListManagement)
        For Each Lev1Node As TreeNode In CurTreeView.Nodes
            Dim Lev1Okay As Boolean = False
            For Each Lev2Node As TreeNode In Lev1Node.Nodes
                Dim Lev2Okay As Boolean = False
                For Each Lev3Node As TreeNode In Lev2Node.Nodes
                    Dim Lev3Okay As Boolean = False
                    For Each Lev4Node As TreeNode In Lev3Node.Nodes
                        ' FastenerListID is used as a position in ConnectorList, so each
                        ' connector's ID must equal its position in that list.
                        If MyConnectorList.ConnectorList.Item(NodeList.Item(CInt(Lev4Node.Tag)).FastenerListID).VM_Okay Then
                            Lev4Node.ImageIndex = 0
                            Lev4Node.SelectedImageIndex = 0
                            Lev3Okay = True
                        Else
                            Lev4Node.ImageIndex = 1
                            Lev4Node.SelectedImageIndex = 1
                        End If
                        Lev4Node.ToolTipText = MyConnectorList.ConnectorList.Item(NodeList.Item(CInt(Lev4Node.Tag)).FastenerListID).ToolTipText
                    Next Lev4Node
                    If Lev3Okay Then
                        Lev3Node.ImageIndex = 0
                        Lev3Node.SelectedImageIndex = 0
                        Lev2Okay = True
                    Else
                        Lev3Node.ImageIndex = 1
                        Lev3Node.SelectedImageIndex = 1
                    End If
                    ' Only leaves carry the connector's tooltip; the tooltips of inner nodes are
                    ' cleared.
                    Lev3Node.ToolTipText = ""
                Next Lev3Node
                If Lev2Okay Then
                    Lev2Node.ImageIndex = 0
                    Lev2Node.SelectedImageIndex = 0
                    Lev1Okay = True
                Else
                    Lev2Node.ImageIndex = 1
                    Lev2Node.SelectedImageIndex = 1
                End If
                Lev2Node.ToolTipText = ""
            Next Lev2Node
            If Lev1Okay Then
                Lev1Node.ImageIndex = 0
                Lev1Node.SelectedImageIndex = 0
            Else
                Lev1Node.ImageIndex = 1
                Lev1Node.SelectedImageIndex = 1
            End If
            Lev1Node.ToolTipText = ""
        Next Lev1Node
    End Sub

    ''' <summary>
    ''' Descends the tree along the keys. An empty key stops the search and returns the node matched
    ''' at the level before it; for example, ("T","H","","") returns the head-form node. A key that
    ''' matches no child at its level yields Nothing, not the deepest match. Keys must use the
    ''' stored forms, such as "0.00" numbers.
    ''' </summary>
    Public Function get_TreeNodeToBeSelected(ByVal Lev1Key As String, ByVal Lev2Key As String, ByVal Lev3Key As String, ByVal Lev4Key As String) As TreeNode
            ' In Visual Basic a Nothing string compares equal to "", so a Nothing type key also
            ' returns Nothing.
            If Lev1Key = "" Then Return Nothing
            For Each Lev1Node As TreeNode In MyTreeView.Nodes
                If NodeList.Item(CInt(Lev1Node.Tag)).Level1Entry = Lev1Key Then
                    If Lev2Key = "" Then Return Lev1Node
                    For Each Lev2Node As TreeNode In Lev1Node.Nodes
                        If NodeList.Item(CInt(Lev2Node.Tag)).Level2Entry = Lev2Key Then
                            If Lev3Key = "" Then Return Lev2Node
                            For Each Lev3Node As TreeNode In Lev2Node.Nodes
                                If NodeList.Item(CInt(Lev3Node.Tag)).Level3Entry = Lev3Key Then
                                    If Lev4Key = "" Then Return Lev3Node
                                    For Each Lev4Node As TreeNode In Lev3Node.Nodes
                                        If NodeList.Item(CInt(Lev4Node.Tag)).Level4Entry = Lev4Key Then
                                            Return Lev4Node
                                        End If
                                    Next Lev4Node
                                End If
                            Next Lev3Node
                        End If
                    Next Lev2Node
                End If
            Next Lev1Node
            Return Nothing
    End Function

    Public Sub set_SelectedTreeNodeIntoInfoBoxes(ByVal CurNode As TreeNode, ByVal TBoxSrTyp As MyTextBox, ByVal TBoxSrForm As MyTextBox, ByVal TBoxdSr As MyTextBox, ByVal TBoxlSr As MyTextBox, ByRef CheckCurrentTextBox As Boolean)
            ' A record's entries for levels below its own are Nothing, so for an inner node the
            ' boxes for deeper levels receive Nothing.
            Dim CurSrEntry(3) As String
            CurSrEntry(0) = NodeList.Item(CInt(CurNode.Tag)).Level1Entry
            CurSrEntry(1) = NodeList.Item(CInt(CurNode.Tag)).Level2Entry
            CurSrEntry(2) = NodeList.Item(CInt(CurNode.Tag)).Level3Entry
            CurSrEntry(3) = NodeList.Item(CInt(CurNode.Tag)).Level4Entry
            If TBoxlSr.Text = CurSrEntry(3) And TBoxdSr.Text = CurSrEntry(2) And TBoxSrForm.Text = CurSrEntry(1) And TBoxSrTyp.Text <> CurSrEntry(0) Then CheckCurrentTextBox = True Else CheckCurrentTextBox = False
            ' The boxes are filled from type down to length.
            TBoxSrTyp.Text = CurSrEntry(0)
            If TBoxlSr.Text = CurSrEntry(3) And TBoxdSr.Text = CurSrEntry(2) And TBoxSrForm.Text <> CurSrEntry(1) Then CheckCurrentTextBox = True Else CheckCurrentTextBox = False
            TBoxSrForm.Text = CurSrEntry(1)
            If TBoxlSr.Text = CurSrEntry(3) And TBoxdSr.Text <> CurSrEntry(2) Then CheckCurrentTextBox = True Else CheckCurrentTextBox = False
            TBoxdSr.Text = CurSrEntry(2)
            If TBoxlSr.Text <> CurSrEntry(3) Then CheckCurrentTextBox = True Else CheckCurrentTextBox = False
            TBoxlSr.Text = CurSrEntry(3)
            ' The flag leaves this method as True for every node.
            CheckCurrentTextBox = True
    End Sub

End Class

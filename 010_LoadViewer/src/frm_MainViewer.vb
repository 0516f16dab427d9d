' Modal dialog for choosing loads. ShowMyDialog builds a three-level tree from the program and
' project databases, then blocks in ShowDialog until the user selects or cancels. Selecting a
' third-level node runs HandleNodeSelection: for nodes tagged eks901, eks902 or eks903 it builds
' editable name and value rows in P02 from pipe-separated strings in eksTab_Aufbauten, and for
' other nodes it builds rows of toggle buttons in P12 from Tab_PosErgebnisse. CurPosText and
' CurPosVal hold the stored strings of the shown entry, and BeforeSelect compares the cells with
' them to offer saving before the selection moves. The New, Save As, Rename and Delete buttons
' write eksTab_Aufbauten, and Select joins the chosen values into pipe-separated strings in
' MyLoads and closes the form.
Imports System.Windows.Forms
Imports OleDb
Imports System.Drawing.SystemColors
Imports System.Drawing.Color
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports MyMsgBox
Imports TabCell
Imports MyDBCom
Imports MyDBCom.DBCommands


Partial Public Class frm_MainViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result of the dialog, filled only by btn_Select_Click; each entry is one pipe-joined load
    ''' string. Cancel does not touch it.
    ''' </summary>
    Private _MyLoads() As String
    Public ReadOnly Property MyLoads() As String()
        Get
            Return _MyLoads
        End Get
    End Property

    Private _dbCom As DBCommands
    Private _sprache As Spracheinstellungen

#Region "LoadViewerVariablen"
    ''' <summary>
    ''' Name of the module table whose rows form the second tree level and supply the LagerEinheit
    ''' unit; it is concatenated into SQL as given.
    ''' </summary>
    Private TabModule As String
    ''' <summary>
    ''' Parallel arrays for the layer editor in P02, where a row's label, name cell and value cell
    ''' share one index. set_Summe, check_IfTextHaveBeenChanged and BeforeSelect loop over them up
    ''' to the upper bound of ColValueCell.
    ''' </summary>
    Private ColTextCell() As TabCell.TabCell
    Private ColValueCell() As TabCell.TabCell
    Private ColLab() As Label
    Private OldNode As TreeNode
    ''' <summary>
    ''' Stored pipe-joined names and values of the entry as last loaded or written.
    ''' check_IfTextHaveBeenChanged compares the rebuilt cell contents with them to detect unsaved
    ''' edits, and the load selection view reuses them as per-row scratch values.
    ''' </summary>
    Private CurPosText As String
    Private CurPosVal As String
    ''' <summary>
    ''' Number of value groups in the current Tab_PosErgebnisse row, which is how many toggle
    ''' buttons that row gets.
    ''' </summary>
    Private CurPos_nLager As Integer
    ''' <summary>
    ''' Offset within each group of three values, taken from the Tag of the checked direction radio
    ''' button; AddNewLoadLine uses it to pick the value each button shows.
    ''' </summary>
    Private CurLoadDirection As Integer

    ''' <summary>
    ''' Filled by check_IfTextHaveBeenChanged from the current cells. SaveCurPos and
    ''' btn_SaveAs_Click write these values, so that check must run first.
    ''' </summary>
    Private NewPosText As String
    Private NewPosVal As String

    ''' <summary>
    ''' True when the selected node's Tag is eks901, eks902 or eks903. It switches every handler
    ''' between the editable layer view (P00/P02) and the load selection view (P10/P12).
    ''' </summary>
    Private Aufbau As Boolean

    Private MBox As New ClassMyMsgBox

    ''' <summary>
    ''' Count of checked toggle buttons in P12, kept by LoadClick. btn_Select_Click sizes MyLoads
    ''' from it, so it must match the number of checked buttons.
    ''' </summary>
    Private SelLoads As Integer
    ''' <summary>
    ''' One entry per Tab_PosErgebnisse row, at the index that the row's buttons carry in their Tag,
    ''' so btn_Select_Click can find the row data for a checked button.
    ''' </summary>
    Private LoadLine() As MyLoadProperties
    Public Structure MyLoadProperties
        Public Einwirkung As String
        Public KLED As Integer
        Public Grp As Integer
    End Structure
#End Region

    ''' <summary>
    ''' DBCom and Sprache must both be set before ShowMyDialog, which reads the program and project
    ''' connections and the language code from them.
    ''' </summary>
    Public Property DBCom() As DBCommands
        Get
            Return _dbCom
        End Get
        Set(ByVal value As DBCommands)
            _dbCom = value
        End Set
    End Property
    Public Property Sprache() As Spracheinstellungen
        Get
            Return _sprache
        End Get
        Set(ByVal value As Spracheinstellungen)
            _sprache = value
        End Set
    End Property

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the captions and the tree, disables the action buttons until a node is chosen, then
    ''' blocks in ShowDialog; the caller reads MyLoads after it returns.
    ''' </summary>
    Public Sub ShowMyDialog(ByVal TabProgrammModule As String)
        ' CL is the language code and also the name of the Tab_Language column holding the text in
        ' that language, read below as dr(CL).
        Dim CL As String = Sprache.LandesKennungInput
        TabModule = TabProgrammModule
        MBox.DBCon = DBCom.ConProgrDB
        MBox.LandesKennungInput = CL

        btn_New.Text = DBCom.TextByTextID("LoadViewer01", CL)
        btn_Save.Text = DBCom.TextByTextID("LoadViewer02", CL)
        btn_SaveAs.Text = DBCom.TextByTextID("LoadViewer03", CL)
        btn_Named.Text = DBCom.TextByTextID("LoadViewer04", CL)
        btn_Delete.Text = DBCom.TextByTextID("LoadViewer05", CL)
        btn_Select.Text = DBCom.TextByTextID("LoadViewer06", CL)
        btn_Cancel.Text = DBCom.TextByTextID("LoadViewer07", CL)
        ' The same caption serves both lab_100s and lab_2Nr.
        lab_100s.Text = DBCom.TextByTextID("LoadViewer08", CL) : lab_2Nr.Text = lab_100s.Text
        lab_100h.Text = DBCom.TextByTextID("LoadViewer09", CL)
        lab_111h.Text = DBCom.TextByTextID("LoadViewer10", CL)

        lab_2Text.Text = DBCom.TextByTextID("LoadViewer11", CL)
        Me.Text = DBCom.TextByTextID("LoadViewer12", CL)

        ' First level: rows of Tab_MainStructure marked Auflagerlast. The node Tag is ModulIndex
        ' where present and Lev1Key otherwise, and deeper levels attach by matching these Tags.
        Tree_LagerStruktur.Nodes.Clear()
        Dim sql As String = "SELECT Tab_MainStructure.*, Tab_Language." & CL & _
                " FROM Tab_MainStructure INNER JOIN Tab_Language ON Tab_MainStructure.TextIndex = " & _
                "Tab_Language.TextIndex WHERE Auflagerlast=TRUE;"
        Dim dt As DataTable = getDataTableFromDB(sql, DBCom.ConProgrDB)

        Dim neuerKnoten As TreeNode
        For Each dr As DataRow In dt.Rows
            neuerKnoten = Tree_LagerStruktur.Nodes.Add(dr(CL))
            If IsDBNull(dr("ModulIndex")) Then
                neuerKnoten.Tag = dr("Lev1Key")
            Else
                neuerKnoten.Tag = dr("ModulIndex")
            End If
        Next


        ' **************** Knoten zufügen 2.Ebene
        sql = "SELECT " & TabModule & ".*, Tab_Language." & CL & _
                        " FROM " & TabModule & _
                        " INNER JOIN Tab_Language ON " & TabModule & ".TextIndex" & _
                        " = Tab_Language.TextIndex WHERE Auflagerlast=TRUE;"
        dt = getDataTableFromDB(sql, DBCom.ConProgrDB)

        ' Second level: each module row goes under the first node whose Tag equals its Lev1Key and
        ' gets Lev2Key as its Tag; rows with no matching node are skipped.
        For Each dr As DataRow In dt.Rows

            neuerKnoten = get_NodeFromTreeView(Tree_LagerStruktur, CStr(dr("Lev1Key")))
            If IsNothing(neuerKnoten) = False Then
                neuerKnoten = neuerKnoten.Nodes.Add(dr(CL))
                neuerKnoten.Tag = dr("Lev2Key")
            End If
        Next

        ' ****************** Spezielle Auflagerlasten
        'solution: use of connection of program database
        sql = "SELECT * FROM eksTab_Aufbauten;"

        ' Stored layer compositions become third-level nodes under the node tagged with their
        ' ModulIndex and carry that same ModulIndex as Tag.
        dt = getDataTableFromDB(sql, DBCom.ConProgrDB)

        'adding select nodes
        For Each dr As DataRow In dt.Rows
            neuerKnoten = get_NodeFromTreeView(Tree_LagerStruktur, CStr(dr("ModulIndex")))
            If IsNothing(neuerKnoten) = False Then
                neuerKnoten = neuerKnoten.Nodes.Add(dr("PositionName"))
                neuerKnoten.Tag = dr("ModulIndex")
            End If
        Next
        ' Distinct ModulIndex/PositionName pairs from the project database become further
        ' third-level nodes. GROUP BY collapses repeated names, and HandleNodeSelection later
        ' reads every row of a name.
        sql = "SELECT Tab_PosErgebnisse.ModulIndex, Tab_PosErgebnisse.PositionName " & _
              "FROM Tab_PosErgebnisse " & _
              "GROUP BY Tab_PosErgebnisse.ModulIndex, Tab_PosErgebnisse.PositionName;"
        'solution: use of connection of project database
        dt = getDataTableFromDB(sql, DBCom.ConProjectDB)
        For Each dr As DataRow In dt.Rows
            neuerKnoten = get_NodeFromTreeView(Tree_LagerStruktur, CStr(dr("ModulIndex")))
            If IsNothing(neuerKnoten) = False Then
                neuerKnoten = neuerKnoten.Nodes.Add(dr("PositionName"))
                neuerKnoten.Tag = dr("ModulIndex")
            End If
        Next
        Tree_LagerStruktur.CollapseAll()

        ' Every action button starts disabled; HandleNodeSelection and LoadClick enable them per
        ' node.
        btn_New.Enabled = False
        btn_Save.Enabled = False
        btn_SaveAs.Enabled = False
        btn_Delete.Enabled = False
        btn_Named.Enabled = False
        btn_Select.Enabled = False
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Depth-first pre-order search for the first node whose Tag equals CurKey. A parent is tested
    ''' before its children, so it is found before any child carrying the same ModulIndex Tag. With
    ''' no match the function ends without Return and yields Nothing, which the callers check.
    ''' </summary>
    Private Function get_NodeFromTreeView(ByVal CurTreeView As TreeView, ByVal CurKey As String) As TreeNode
        For Each Node As TreeNode In CurTreeView.Nodes
            ' Tag is an Object and CurKey a String, so this is a late-bound comparison of the
            ' stored key with the text.
            If Node.Tag = CurKey Then
                Return Node
            End If
            If Node.GetNodeCount(True) > 0 Then
                Dim FoundNode As TreeNode = SearchIntoSubNodes(Node, CurKey)
                If IsNothing(FoundNode) = False Then
                    Return FoundNode
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' The same pre-order search below one node, recursing into every subtree that has descendants.
    ''' </summary>
    Private Function SearchIntoSubNodes(ByVal MainNode As TreeNode, ByVal CurKey As String) As TreeNode
        For Each Node As TreeNode In MainNode.Nodes
            If Node.Tag = CurKey Then
                Return Node
            End If
            If Node.GetNodeCount(True) > 0 Then
                Dim FoundNode As TreeNode = SearchIntoSubNodes(Node, CurKey)
                If IsNothing(FoundNode) = False Then
                    Return FoundNode
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Moves the row panel up 20 px for each step above 10. With Value 15, Top is -(15-10)*20 =
    ''' -100, which is five rows up; Math.Min keeps Top at 0 or below.
    ''' </summary>
    Private Sub VScrollTab1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VScrollTab1.ValueChanged
        P02.Top = Math.Min(0, -(VScrollTab1.Value - 10) * 20)
    End Sub

    ''' <summary>
    ''' The same scrolling for the load selection panel P12.
    ''' </summary>
    Private Sub VScrollTab2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VScrollTab2.ValueChanged
        P12.Top = Math.Min(0, -(VScrollTab2.Value - 10) * 20)
    End Sub

    Private Sub Tree_LagerStruktur_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles Tree_LagerStruktur.AfterSelect
        HandleNodeSelection()
    End Sub

    ''' <summary>
    ''' Rebuilds the right-hand view for the selected node. opt_direction_CheckedChanged also calls
    ''' it, so a change of direction redraws the buttons.
    ''' </summary>
    Private Sub HandleNodeSelection()
        If IsNothing(Tree_LagerStruktur.SelectedNode) Then Exit Sub

        With Tree_LagerStruktur.SelectedNode
            If .Tag = "eks901" Or .Tag = "eks902" Or .Tag = "eks903" Then
                Aufbau = True
            Else
                Aufbau = False
            End If
            Dim sql As String
            ' The split on backslash gives the depth as its upper bound: 0 for a top-level node, 1
            ' for the second level and 2 for third-level entries.
            Dim SplitArray() As String = Split(.FullPath, "\")
            Dim HasChilds As Boolean
            Dim HasSubChilds As Boolean

            Dim MaxLevel As Integer = UBound(SplitArray)
            Dim dt As DataTable
            Dim nLines As Integer
            Dim NewScrollBar As VScrollBar

            ' For a layer module, a second-level node allows only New and a third-level entry
            ' allows every action. Nodes of other modules enable none here; LoadClick turns Select
            ' on later.
            If MaxLevel < 1 Or Aufbau = False Then
                HasChilds = False
                HasSubChilds = False
            ElseIf MaxLevel < 2 Then
                HasChilds = True
                HasSubChilds = False
            Else
                HasChilds = True
                HasSubChilds = True
            End If

            btn_New.Enabled = HasChilds
            btn_Save.Enabled = HasSubChilds
            btn_SaveAs.Enabled = HasSubChilds
            btn_Delete.Enabled = HasSubChilds
            btn_Named.Enabled = HasSubChilds
            btn_Select.Enabled = HasSubChilds
            ' Direction only matters for load selection, so the direction panel is disabled for
            ' layer compositions.
            panel_direction.Enabled = Not Aufbau
            If Aufbau Then
                P00.Visible = True
                P10.Visible = False
                ' Changing Checked raises opt_direction_CheckedChanged for each button that flips,
                ' and that handler runs this method again before this call continues.
                opt_0.Checked = False
                opt_1.Checked = False
                opt_2.Checked = False
            Else
                P10.Visible = True
                P00.Visible = False
                ' Load selection needs a direction, so the first option is checked if none is.
                ' This also raises the direction handler and a nested rebuild.
                If opt_0.Checked = False And opt_1.Checked = False And opt_2.Checked = False Then
                    opt_0.Checked = True
                End If
            End If

            ' Above the third level there is nothing to list, so both row panels are emptied and
            ' collapsed to zero height.
            If MaxLevel < 2 Then
                P02.Controls.Clear() : P02.Height = 0
                P12.Controls.Clear() : P12.Height = 0
            End If

            ' Only third-level nodes go on to load rows. For depth 0 or 1, P02 was just cleared,
            ' so the method exits here.
            If P02.Controls.Count = 0 AndAlso UBound(SplitArray) < 2 Then Exit Sub

            ' ************************************************
            ' ***************  Einlesen und eintragen ersten Zustand
            If Aufbau Then
                ' Layer composition: names and values are stored as two pipe-separated strings in
                ' one eksTab_Aufbauten row. If there is no row, nothing is built.
                sql = "SELECT * FROM eksTab_Aufbauten WHERE (ModulIndex='" & SqlText(.Tag) & "' AND PositionName='" & SqlText(.Text) & "');"
                'solution: use of connection of program database
                dt = getDataTableFromDB(sql, DBCom.ConProgrDB)
                If dt.Rows.Count = 0 Then Exit Sub
                P02.Controls.Clear()


                CurPosText = dt.Rows(0)("SchichtNamen")
                Dim TextArray() As String = Split(CurPosText, "|")
                CurPosVal = dt.Rows(0)("Schichtlasten")
                Dim ValArray() As String = Split(CurPosVal, "|")

                ' The row count follows the longer list, and the shorter one is padded with empty
                ' cells. For example, names "A|B|C" and values "1|2" have upper bounds 2 and 1, so
                ' nLines is 2 and three rows are built with the last value empty.
                nLines = System.Math.Max(UBound(TextArray), UBound(ValArray))

                ReDim ColLab(nLines)
                ReDim ColTextCell(nLines)
                ReDim ColValueCell(nLines)
                For i As Integer = 0 To nLines
                    If i <= UBound(TextArray) Then
                        AddNewTextCell(i, TextArray(i))
                    Else
                        AddNewTextCell(i, "")
                    End If
                    If i <= UBound(ValArray) Then
                        AddNewValueCell(i, ValArray(i))
                    Else
                        AddNewValueCell(i, "")
                    End If
                Next

                ' Height is rows times 20 px, which is (1+2)*20 = 60 in that example. nLines is
                ' then turned into a row count for the scroll bar.
                P02.Top = 0
                P02.Height = (1 + nLines) * 20
                NewScrollBar = VScrollTab1
                set_Summe()
                nLines = nLines + 1
            Else
                ' The module row supplies the unit label; only its first row is read.
                sql = "SELECT " & TabModule & ".* " & _
                      "FROM " & TabModule & _
                      " WHERE ModulIndex='" & SqlText(.Tag) & "';"

                dt = getDataTableFromDB(sql, DBCom.ConProgrDB)
                lab_2Unit.Text = dt.Rows(0)("LagerEinheit")
                ' Load selection: every Tab_PosErgebnisse row for this module and name becomes one
                ' line of toggle buttons.
                sql = "SELECT * FROM Tab_PosErgebnisse WHERE (ModulIndex='" & SqlText(.Tag) & "' AND PositionName='" & SqlText(.Text) & "');"
                'solution: use of connection of project database
                dt = getDataTableFromDB(sql, DBCom.ConProjectDB)
                nLines = dt.Rows.Count
                If dt.Rows.Count = 0 Then Exit Sub
                ' Disposing a control removes it from P12.Controls, so index 0 is the next control
                ' until the panel is empty.
                Do While P12.Controls.Count > 0
                    P12.Controls(0).Dispose()
                Loop
                P12.Height = dt.Rows.Count * 20
                ' LoadLine gets one slot per row, indexed like the button Tags set in
                ' AddNewLoadLine.
                ReDim LoadLine(0 To nLines - 1)
                For i As Integer = 0 To dt.Rows.Count - 1
                    CurPosText = dt.Rows(i)("LastName")
                    CurPosVal = dt.Rows(i)("LagerLasten")
                    CurPos_nLager = CType(dt.Rows(i)("nLager"), Integer)
                    LoadLine(i).Einwirkung = CurPosText
                    LoadLine(i).KLED = CType(dt.Rows(i)("KLED"), Integer)
                    LoadLine(i).Grp = CType(dt.Rows(i)("Grp"), Integer)
                    AddNewLoadLine(i, CurPos_nLager, CurPosText, CurPosVal, CurLoadDirection)
                Next
                ' All buttons are new and unchecked, so the selection count restarts at zero.
                SelLoads = 0
                NewScrollBar = VScrollTab2
            End If

            ' The scroll range runs from min(rows, 10) to the row count, and with LargeChange 1
            ' the largest reachable value is Maximum. For 15 rows the range is 10 to 15 and the
            ' panel can move up five rows; for 8 rows Minimum equals Maximum and the panel stays
            ' still.
            NewScrollBar.Minimum = System.Math.Min(nLines, 10)
            NewScrollBar.Maximum = nLines

            NewScrollBar.Value = NewScrollBar.Minimum
            NewScrollBar.LargeChange = 1
            NewScrollBar.SmallChange = 1

            OldNode = Tree_LagerStruktur.SelectedNode
        End With
    End Sub
    ''' <summary>
    ''' Runs before the selection moves. If layer cells are shown and differ from the stored
    ''' strings, message 1002 asks whether to save. Yes saves to the old node, which is still
    ''' SelectedNode here, and Cancel keeps the old selection. Afterwards the row controls are
    ''' removed and the arrays reset.
    ''' </summary>
    Private Sub Tree_LagerStruktur_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles Tree_LagerStruktur.BeforeSelect
        Dim CurNode As TreeNode = Tree_LagerStruktur.SelectedNode
        If CurNode Is Nothing Then Exit Sub
        Dim SplitArray() As String = Split(CurNode.FullPath, "\")

        If P02.Controls.Count = 0 Then
            If UBound(SplitArray) < 2 Then Exit Sub
        Else
            If check_IfTextHaveBeenChanged() = True Then
                Select Case MBox.DiaResult(1002)
                    Case DialogResult.Yes
                        SaveCurPos()
                    Case DialogResult.No
                        'do nothing
                    Case DialogResult.Cancel
                        e.Cancel = True
                        Exit Sub
                End Select
            End If
            For i As Integer = 0 To UBound(ColValueCell)
                P02.Controls.Remove(ColLab(i))
                P02.Controls.Remove(ColTextCell(i))
                P02.Controls.Remove(ColValueCell(i))
            Next
            ' ReDim (0) leaves one empty slot in each array, not an empty array.
            ReDim ColLab(0)
            ReDim ColTextCell(0)
            ReDim ColValueCell(0)
            CurPosText = ""
            CurPosVal = ""
            lab_111u.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Builds one line of P12: a row number, the load name, then nLager toggle buttons 60 px wide
    ''' starting at x = 150. CurLineText holds three values per button, and each button shows the
    ''' value at (i-1)*3 + CurDirection. With direction 1 and nLager 2, the buttons show entries 1
    ''' and 4.
    ''' </summary>
    Private Sub AddNewLoadLine(ByVal LineNr As Integer, ByVal nLager As Integer, ByVal CurPosition As String, ByVal CurLineText As String, ByVal CurDirection As Integer)
        Dim i As Integer
        Dim CurOpt As CheckBox
        Dim TextArray() As String = Split(CurLineText, "|")
        Dim ActLab As Label
        Dim PosLab As Label

        ActLab = New Label
        PosLab = New Label
        With ActLab
            .Left = 0 : .Width = 25
            .Top = LineNr * 20 : .Height = 20
            .Text = CStr(LineNr + 1)
            .TextAlign = ContentAlignment.MiddleCenter
            .BorderStyle = BorderStyle.Fixed3D
            If IsZahlGerade(LineNr) Then
                .BackColor = SystemColors.Control
            Else
                .BackColor = LemonChiffon
            End If
        End With
        P12.Controls.Add(ActLab)

        With PosLab
            .Left = 25 : .Width = 125
            .Top = LineNr * 20 : .Height = 20
            .Text = CurPosition
            .TextAlign = ContentAlignment.MiddleLeft
            .BorderStyle = BorderStyle.Fixed3D
            If IsZahlGerade(LineNr) Then
                .BackColor = SystemColors.Control
            Else
                .BackColor = LemonChiffon
            End If
        End With
        P12.Controls.Add(PosLab)

        For i = 1 To nLager
            CurOpt = New CheckBox
            With CurOpt
                .Left = 150 + (i - 1) * 60 : .Width = 60
                .Top = LineNr * 20 : .Height = 20
                .Text = TextArray((i - 1) * 3 + CurDirection)
                .TextAlign = ContentAlignment.MiddleRight
                .Appearance = Windows.Forms.Appearance.Button
                ' The Tag carries the row index so btn_Select_Click can find the row's LoadLine
                ' entry.
                .Tag = LineNr
                ' Each button gets its own handler, so LoadClick keeps SelLoads in step with its
                ' checked state.
                AddHandler CurOpt.CheckedChanged, AddressOf LoadClick
                If IsZahlGerade(LineNr) Then
                    .BackColor = SystemColors.Control
                Else
                    .BackColor = LemonChiffon
                End If
            End With
            P12.Controls.Add(CurOpt)
        Next
    End Sub
    ''' <summary>
    ''' A checked button is shown bold and red and counted in SelLoads; unchecking reverses both.
    ''' Select stays enabled while at least one button is checked.
    ''' </summary>
    Private Sub LoadClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Cur As CheckBox = CType(sender, CheckBox)
        Dim Farbe As System.Drawing.Color
        Dim CurFont As Font

        If Cur.Checked Then
            CurFont = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
            Farbe = FromKnownColor(KnownColor.Red)
            SelLoads = SelLoads + 1
        Else
            CurFont = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
            Farbe = SystemColors.ControlText
            SelLoads = SelLoads - 1
        End If
        Cur.Font = CurFont
        Cur.ForeColor = Farbe

        If SelLoads > 0 Then
            btn_Select.Enabled = True
        Else
            btn_Select.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Adds the row label and the editable name cell of layer row LineNr at that index in ColLab
    ''' and ColTextCell. The arrays must already be sized to hold that index.
    ''' </summary>
    Private Sub AddNewTextCell(ByVal LineNr As Integer, ByVal CurText As String)
        Dim ActLab As Label
        Dim CurCell As TabCell.TabCell

        ActLab = New Label
        With ActLab
            .Left = 0 : .Width = 25
            .Top = LineNr * 20 : .Height = 20
            .Text = CStr(LineNr + 1)
            .TextAlign = ContentAlignment.MiddleCenter
            .BorderStyle = BorderStyle.Fixed3D
            If IsZahlGerade(LineNr) Then
                .BackColor = SystemColors.Control
            Else
                .BackColor = LemonChiffon
            End If
        End With
        ColLab(LineNr) = ActLab
        P02.Controls.Add(ActLab)

        CurCell = New TabCell.TabCell
        With CurCell
            .Left = 25 : .Width = 365
            .Top = LineNr * 20 : .Height = 20
            .MyErrList = "|||"
            .MyFormat = "50"
            .MyInputType = MyDataType.String
            .MyMustInput = False
            .MyTextAlign = HorizontalAlignment.Left
            ' Cells take focus only in the layer view.
            .FocusEnabled = Aufbau


            If IsZahlGerade(LineNr) Then
                .Highlight = False
            Else
                .Highlight = True
            End If
            .MyText = CurText
        End With
        ColTextCell(LineNr) = CurCell
        P02.Controls.Add(CurCell)
    End Sub
    ''' <summary>
    ''' Adds the value cell of row LineNr at x = 390 and registers Cells_MyValueChanged so the sum
    ''' follows edits.
    ''' </summary>
    Private Sub AddNewValueCell(ByVal LineNr As Integer, ByVal CurText As String)
        Dim CurCell As New TabCell.TabCell
        With CurCell
            .Left = 390 : .Width = 60
            .Top = LineNr * 20 : .Height = 20
            .MyErrList = "|||"
            .MyFormat = "0.00"
            .MyMustInput = False
            .MyInputType = MyDataType.Ganzzahl
            .MyTextAlign = HorizontalAlignment.Right
            .FocusEnabled = Aufbau
            If IsZahlGerade(LineNr) Then
                .Highlight = False
            Else
                .Highlight = True
            End If
            .MyFormat = "0.00"
            .MyText = CurText
        End With
        ColValueCell(LineNr) = CurCell
        P02.Controls.Add(CurCell)
        AddHandler CurCell.MyValueChanged, AddressOf Cells_MyValueChanged
    End Sub

    ''' <summary>
    ''' Sums every value cell with Val, which reads a period as the decimal separator and gives 0
    ''' for an empty cell. ToString follows the current culture, so a comma is replaced to keep a
    ''' period. For example, "1.5" and "2" give 3.5, shown as "3.50".
    ''' </summary>
    Private Sub set_Summe()
        Dim i As Integer
        Dim Summe As Single
        For i = 0 To UBound(ColValueCell)
            Summe = Summe + Val(ColValueCell(i).MyText)
        Next
        lab_111u.Text = Summe.ToString("0.00").Replace(",", ".")
    End Sub
    ''' <summary>
    ''' Recomputes the sum after a cell edit, but only in the layer view.
    ''' </summary>
    Private Sub Cells_MyValueChanged(ByVal Obj As Object)
        Dim CurNode As TreeNode = Tree_LagerStruktur.SelectedNode
        If Aufbau Then set_Summe()
    End Sub

    ''' <summary>
    ''' Writes the current cells of the selected layer node to its eksTab_Aufbauten row and makes
    ''' them the new baseline. The check at the start fills NewPosText and NewPosVal.
    ''' </summary>
    Private Sub SaveCurPos()
        Dim CurNode As TreeNode = Tree_LagerStruktur.SelectedNode
        Dim sql As String
        Dim cmd As OleDbCommand
        Dim ChangeValue As Boolean
        ChangeValue = check_IfTextHaveBeenChanged()

        ' OleDb binds ? placeholders by position, so the AddWithValue calls must stay in
        ' placeholder order; the parameter names play no part in binding.
        sql = "UPDATE eksTab_Aufbauten SET SchichtNamen=?, SchichtLasten=? " & _
                "WHERE (ModulIndex=? AND PositionName=?);"
        'solution: use of connection of program database
        cmd = New OleDbCommand(sql, DBCom.ConProgrDB)
        cmd.Parameters.AddWithValue("@SchichtNamen", NewPosText)
        cmd.Parameters.AddWithValue("@SchichtLasten", NewPosVal)
        cmd.Parameters.AddWithValue("@ModulIndex", Convert.ToString(CurNode.Tag))
        cmd.Parameters.AddWithValue("@PositionName", CurNode.Text)
        ' The connection is opened and closed around this single command, so it must be closed
        ' when this method starts.
        DBCom.ConProgrDB.Open()
        cmd.ExecuteNonQuery()
        DBCom.ConProgrDB.Close()
        ' Updating the baseline keeps BeforeSelect from asking again about the same content.
        CurPosText = NewPosText
        CurPosVal = NewPosVal
    End Sub
    ''' <summary>
    ''' Creates a new layer entry under a second-level node with the given pipe strings. From a
    ''' third-level entry it moves to the parent, so the new entry becomes a sibling, and it reuses
    ''' the Tag read before that step.
    ''' </summary>
    Private Sub NewPos(ByVal CurTexte As String, ByVal CurWerte As String)
        Dim CurNode As TreeNode = Tree_LagerStruktur.SelectedNode
        Dim CurTag As Object = CurNode.Tag

        Dim SplitArray() As String = Split(CurNode.FullPath, "\")
        If UBound(SplitArray) < 1 Then Exit Sub

        If UBound(SplitArray) = 2 Then
            CurNode = CurNode.Parent
        End If

        ' Empty input, including a cancelled box, creates nothing. An existing name under the same
        ' ModulIndex shows message 1000 and stops.
        Dim PosName As String = InputBox("Geben Sie den Namen für die neue Lastzusammenstellung ein !", "Neue Lastzusammenstellung")
        If PosName = "" Then Exit Sub
        If check_IfPosAllreadyExists(PosName) Then
            Dim DiaRes As DialogResult = MBox.DiaResult(1000)
            Exit Sub
        End If
        ' The tree node is added before the insert and carries the ModulIndex Tag it shares with
        ' its parent.
        CurNode = CurNode.Nodes.Add(PosName)
        CurNode.Tag = CurTag

        Dim sql As String = "INSERT INTO eksTab_Aufbauten (ModulIndex, PositionName, SchichtNamen, SchichtLasten) VALUES " & _
                "(?, ?, ?, ?);"

        'solution: use of connection of program database
        Dim cmd As New OleDbCommand(sql, DBCom.ConProgrDB)
        cmd.Parameters.AddWithValue("@ModulIndex", Convert.ToString(CurNode.Tag))
        cmd.Parameters.AddWithValue("@PositionName", CurNode.Text)
        cmd.Parameters.AddWithValue("@SchichtNamen", CurTexte)
        cmd.Parameters.AddWithValue("@SchichtLasten", CurWerte)
        DBCom.ConProgrDB.Open()
        cmd.ExecuteNonQuery()
        DBCom.ConProgrDB.Close()
        ' The baseline is set before the node is selected, so BeforeSelect compares the old cells
        ' with the new strings; AfterSelect then loads the new row.
        CurPosText = CurTexte
        CurPosVal = CurWerte
        Tree_LagerStruktur.SelectedNode = CurNode
    End Sub
    ''' <summary>
    ''' Joins the name and value cells with "|" into NewPosText and NewPosVal, then reports whether
    ''' either differs from the stored strings; cells "A" and "B" give "A|B". Because rows are
    ''' padded, a stored value list shorter than the name list comes back with extra trailing fields
    ''' and counts as changed.
    ''' </summary>
    Private Function check_IfTextHaveBeenChanged() As Boolean
        Dim i As Integer

        NewPosText = "" : NewPosVal = ""
        For i = 0 To UBound(ColValueCell)
            NewPosText = NewPosText & ColTextCell(i).MyText
            If i <> UBound(ColValueCell) Then NewPosText = NewPosText & "|"
            NewPosVal = NewPosVal & ColValueCell(i).MyText
            If i <> UBound(ColValueCell) Then NewPosVal = NewPosVal & "|"
        Next
        If NewPosText <> CurPosText Or NewPosVal <> CurPosVal Then Return True
        Return False
    End Function

    ''' <summary>
    ''' True when eksTab_Aufbauten already has SelName under the ModulIndex of the selected node.
    ''' </summary>
    Private Function check_IfPosAllreadyExists(ByVal SelName As String) As Boolean
        Dim CurNode As TreeNode = Tree_LagerStruktur.SelectedNode
        Dim sql As String = "SELECT * FROM eksTab_Aufbauten WHERE (ModulIndex='" & SqlText(CurNode.Tag) & "' AND PositionName='" & SqlText(SelName) & "');"
        'solution: use of connection of program database
        Dim dt As DataTable = getDataTableFromDB(sql, DBCom.ConProgrDB)
        If dt.Rows.Count = 0 Then Return False Else Return True
    End Function

    ''' <summary>
    ''' Doubles single quotes so the text can sit inside a SQL string literal; Nothing becomes an
    ''' empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal Value As Object) As String
        Return Convert.ToString(Value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Save only acts for layer entries.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Save.Click
        Dim CurNode As TreeNode = Tree_LagerStruktur.SelectedNode
        If Aufbau Then
            Dim SplitArray() As String = Split(CurNode.FullPath, "\")
            SaveCurPos()
        End If
    End Sub

    ''' <summary>
    ''' Save As stores the current cells as a new entry: the check fills NewPosText and NewPosVal,
    ''' which NewPos then inserts.
    ''' </summary>
    Private Sub btn_SaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_SaveAs.Click
        Dim CurNode As TreeNode = Tree_LagerStruktur.SelectedNode
        Dim SplitArray() As String = Split(CurNode.FullPath, "\")
        If Aufbau Then
            check_IfTextHaveBeenChanged()
            NewPos(NewPosText, NewPosVal)
        End If
    End Sub
    Private Sub btn_New_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_New.Click
        ' Fourteen separators give fifteen empty fields, so a new entry opens with fifteen empty
        ' rows.
        NewPos("||||||||||||||", "||||||||||||||")
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Cancel.Click
        ' Disposing the modal form ends ShowDialog and leaves MyLoads unchanged.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' In the layer view this writes one entry, "|name|0|1|sum", with a freshly computed sum. In
    ''' load selection it writes one entry per checked button, "node|Einwirkung|KLED|Grp|value",
    ''' into an array sized by SelLoads and filled in control order.
    ''' </summary>
    Private Sub btn_Select_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Select.Click
        If Aufbau Then
            set_Summe()
            ReDim _MyLoads(0)
            _MyLoads(0) = "|" & Tree_LagerStruktur.SelectedNode.Text & "|0|1|" & lab_111u.Text
            MsgBox(_MyLoads(0))
        Else
            Dim i As Integer
            Dim Cur As CheckBox
            ' As a Visual Basic local, i starts at 0.
            ReDim _MyLoads(0 To (SelLoads - 1))

            For Each CurCtrlt As Control In P12.Controls
                If TypeOf (CurCtrlt) Is CheckBox Then
                    Cur = CType(CurCtrlt, CheckBox)
                    If Cur.Checked Then
                        _MyLoads(i) = Tree_LagerStruktur.SelectedNode.Text & "|" & _
                        LoadLine(CType(Cur.Tag, Integer)).Einwirkung & "|" & _
                        LoadLine(CType(Cur.Tag, Integer)).KLED.ToString & "|" & _
                        LoadLine(CType(Cur.Tag, Integer)).Grp.ToString & "|" & _
                        Cur.Text
                        i = i + 1
                    End If
                End If
            Next

        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected layer entry after confirmation; message 1004 shows its name, and Cancel
    ''' stops. The entry is removed from the database and from the tree, and its parent becomes the
    ''' selection.
    ''' </summary>
    Private Sub btn_delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Delete.Click
        Dim CurNode As TreeNode = Tree_LagerStruktur.SelectedNode
        Dim SplitArray() As String = Split(CurNode.FullPath, "\")
        If Aufbau Then
            If MBox.DiaResult(1004, CurNode.Text) = DialogResult.Cancel Then Exit Sub
            Dim sql As String = "DELETE FROM eksTab_Aufbauten WHERE (ModulIndex=? AND PositionName=?);"
            'solution: use of connection of program database
            Dim cmd As New OleDbCommand(sql, DBCom.ConProgrDB)
            cmd.Parameters.AddWithValue("@ModulIndex", Convert.ToString(CurNode.Tag))
            cmd.Parameters.AddWithValue("@PositionName", CurNode.Text)
            DBCom.ConProgrDB.Open()
            cmd.ExecuteNonQuery()
            DBCom.ConProgrDB.Close()
            Dim ActNode As TreeNode = Tree_LagerStruktur.SelectedNode.Parent
            Tree_LagerStruktur.SelectedNode.Remove()
            Tree_LagerStruktur.SelectedNode = ActNode
        End If
    End Sub

    ''' <summary>
    ''' Renames a layer entry. Pending edits are saved first under the old name, then PositionName
    ''' changes in the database and on the node. Empty input or an existing name stops before the
    ''' rename.
    ''' </summary>
    Private Sub btn_named_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Named.Click
        Dim CurNode As TreeNode = Tree_LagerStruktur.SelectedNode
        If Aufbau Then
            Dim SplitArray() As String = Split(CurNode.FullPath, "\")
            SaveCurPos()
            Dim sql As String
            Dim cmd As OleDbCommand
            Dim NewPos As String = InputBox("Geben Sie den neuen Namen für die Lastzusammenstellung ein !", "Lastzusammenstellung umbenennen")
            If NewPos = "" Then Exit Sub
            If check_IfPosAllreadyExists(NewPos) Then
                Dim DiaRes As DialogResult = MBox.DiaResult(1000)
                Exit Sub
            End If
            check_IfTextHaveBeenChanged()
            sql = "UPDATE eksTab_Aufbauten SET PositionName=?" & _
                    " WHERE (ModulIndex=? AND PositionName=?);"
            'solution: use of connection of program database
            cmd = New OleDbCommand(sql, DBCom.ConProgrDB)
            cmd.Parameters.AddWithValue("@NewName", NewPos)
            cmd.Parameters.AddWithValue("@ModulIndex", Convert.ToString(CurNode.Tag))
            cmd.Parameters.AddWithValue("@PositionName", CurNode.Text)
            DBCom.ConProgrDB.Open()
            cmd.ExecuteNonQuery()
            DBCom.ConProgrDB.Close()
            CurNode.Text = NewPos
        End If
    End Sub

    ''' <summary>
    ''' P10 is placed over P00 so the two views swap through Visible. Both row panels start
    ''' collapsed, and the direction handlers are attached here.
    ''' </summary>
    Private Sub frm_MainViewer_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        P10.Location = P00.Location
        P02.Height = 0
        P12.Height = 0

        AddHandler opt_0.CheckedChanged, AddressOf opt_direction_CheckedChanged
        AddHandler opt_1.CheckedChanged, AddressOf opt_direction_CheckedChanged
        AddHandler opt_2.CheckedChanged, AddressOf opt_direction_CheckedChanged
    End Sub

    ''' <summary>
    ''' Takes the direction from the radio button's Tag and rebuilds the view. It runs for each
    ''' button whose Checked changes.
    ''' </summary>
    Private Sub opt_direction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CurRadio As RadioButton = CType(sender, RadioButton)
        CurLoadDirection = CType(CurRadio.Tag, Integer)
        HandleNodeSelection()
    End Sub

End Class

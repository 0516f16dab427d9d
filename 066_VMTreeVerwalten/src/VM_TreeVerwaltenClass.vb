' Builds and manages a four-level screw TreeView (type, head form, diameter, length) from the VM
' database. It fills the shared SrListe array with one parameter entry per leaf, and each leaf's
' Tag holds the index of its entry. VM_TreeInitialisieren walks the levels recursively through
' SubLevelinitialisieren, carrying per-type and per-diameter values in private fields down to the
' leaves. VM_TreeInitialisierenNEW builds the same shape from one module query plus one detail
' query per module row. DBCom, Sprache and the image lists must be set before either builder runs,
' since FIRM (read from DBCom) and the language codes choose queries, node texts and images. The
' shared helpers map nodes to and from four text boxes, find nodes by text or path, recolour
' parents from their leaves' images, and translate head-form names through a matrix loaded by
' UmschluesselungsTabelleSchrauben.
Imports System.Windows.Forms
Imports MyDBCom.DBCommands
Imports MyControls.MyTextBox
Imports NormEinstellungen
Imports NormEinstellungen.NormEinstellungenClass
Imports AllgemeineRoutinen

Public Class VM_TreeVerwaltenClass

    ''' <summary>
    ''' Setting DBCom also copies its FIRM into _FIRM. Apart from the connection constructor, this
    ''' is the only way FIRM gets a value, and every builder branches on FIRM.
    ''' </summary>
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
            '
            _FIRM = DBCom.FIRM
        End Set
    End Property

    Private _DBCom As MyDBCom.DBCommands

    '
    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal Value As MyDBCom.Spracheinstellungen)
            _Sprache = Value
            '
        End Set
    End Property

    ''' <summary>
    ''' Supplies the language codes that the queries use as column names (LandesKennungInput,
    ''' LandesKennungOutput, LandesKennungVMKatalog), so it must be assigned before any tree or
    ''' matrix method runs.
    ''' </summary>
    Private _Sprache As MyDBCom.Spracheinstellungen
    '
    ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    Private _FIRM As String
    '
    '___________________________________
    Private _frmMainMDI_imgList_TreeViewVM_VELRETIX As System.Windows.Forms.ImageList
    Public Property frmMainMDI_imgList_TreeViewVM_VELRETIX() As System.Windows.Forms.ImageList
        Get
            Return _frmMainMDI_imgList_TreeViewVM_VELRETIX
        End Get
        Set(ByVal Value As System.Windows.Forms.ImageList)
            _frmMainMDI_imgList_TreeViewVM_VELRETIX = Value
        End Set
    End Property
    Private _frmMainMDI_imgList_TreeViewVM_MELLENIA As System.Windows.Forms.ImageList
    Public Property frmMainMDI_imgList_TreeViewVM_MELLENIA() As System.Windows.Forms.ImageList
        Get
            Return _frmMainMDI_imgList_TreeViewVM_MELLENIA
        End Get
        Set(ByVal Value As System.Windows.Forms.ImageList)
            _frmMainMDI_imgList_TreeViewVM_MELLENIA = Value
        End Set
    End Property
    Private _frmMainMDI_imgList_TreeViewVM As System.Windows.Forms.ImageList
    Public Property frmMainMDI_imgList_TreeViewVM() As System.Windows.Forms.ImageList
        Get
            Return _frmMainMDI_imgList_TreeViewVM
        End Get
        Set(ByVal Value As System.Windows.Forms.ImageList)
            _frmMainMDI_imgList_TreeViewVM = Value
        End Set
    End Property
    '
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Takes the connection object and language settings and reads FIRM from the connection at
    ''' once. The parameterless constructor leaves all three empty until DBCom and Sprache are
    ''' assigned.
    ''' </summary>
    Public Sub New(ByVal DBCom As MyDBCom.DBCommands, ByVal Sprache As MyDBCom.Spracheinstellungen)
        _DBCom = DBCom
        _Sprache = Sprache
        '
        _FIRM = _DBCom.FIRM
    End Sub
    '
    Public Shared SrListe() As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter
    ''' <summary>
    ''' Counts the leaves VM_TreeInitialisieren adds. Each leaf takes index cnt_Sr in SrListe and
    ''' then increments it, so after a build it equals the number of entries filled. SrListe is
    ''' Shared, so every instance and caller sees the list from the most recent build.
    ''' </summary>
    Private cnt_Sr As Integer
    Private CurVMGrp As Integer ' VM_Grp wird den Nodes des Trees als Tag übergeben
    ''' <summary>
    ''' The Cur_ fields hold values from the current type row (M_yk and f_uk from the current
    ''' diameter row) while the recursion runs. They are copied into every leaf below that row and
    ''' are overwritten row by row, never reset between builds.
    ''' </summary>
    Private Cur_f1k As Single
    Private Cur_f2k As Single
    Private Cur_gM As Single
    Private Cur_Myk As Single
    Private Cur_fuk As Single
    Private Cur_Min_lad_ZU_d As Single
    Private Cur_a2c As Single
    Private Cur_TFKSchaft As Integer
    Private Cur_TFKKopf As Integer
    '
    Private CurID As Integer
    Private CurSrName As String
    Private CurZulNr As String
    ''' <summary>
    ''' Output-language name of the current head form. It is set for each level-2 row and copied
    ''' into every leaf of that head form before the next row overwrites it.
    ''' </summary>
    Private KopfformOutput As String
    '
    Public Sub VM_TreeInitialisieren(ByRef CurTree As System.Windows.Forms.TreeView, ByVal CurCalModul_Key As String, Optional ByVal SelStr As String = "")
        ' dAll is True only when the caller passes its own SelStr. With the default empty SelStr
        ' it becomes False and the module's type query is built here, which also changes the
        ' queries on levels 2 and 3.
        Dim dAll As Boolean = True
        Dim CurNode As TreeNode
        Dim CurDataTable_Schrauben As DataTable
        Dim dr As DataRow
        ' Restarts the shared list at one empty element and the counter at zero, so entries from a
        ' previous build are dropped. If no leaf is found, the list still holds that single
        ' default element.
        ReDim SrListe(0)
        cnt_Sr = 0
        With CurTree
            .Nodes.Clear()
            ' The ImageList is chosen from FIRM and set before nodes are added, so image index 0
            ' refers to the chosen list.
            If FIRM = "MELLENIA" Then
                .ImageList = frmMainMDI_imgList_TreeViewVM_MELLENIA
            ElseIf FIRM = "VELRETIX" Then
                .ImageList = frmMainMDI_imgList_TreeViewVM_VELRETIX
            Else
                .ImageList = frmMainMDI_imgList_TreeViewVM
            End If
        End With
        If SelStr = "" Then
            dAll = False
            ' Type rows come from the module-to-type link joined with the type table for
            ' CurCalModul_Key. SqlText doubles any quote in the key so it stays inside the
            ' literal.
            SelStr = "SELECT Tab_Kombi_ModulTyp.ModulIndex,  Tab_SrTyp.* FROM Tab_Kombi_ModulTyp INNER JOIN Tab_SrTyp ON Tab_Kombi_ModulTyp.SrTyp = Tab_SrTyp.SrTyp WHERE Tab_Kombi_ModulTyp.ModulIndex='" & SqlText(CurCalModul_Key) & "';"
        End If
        ' Runs the query on the VM connection. A caller-supplied SelStr must return the same
        ' columns read below: SrTyp, VM_ID through VM_Grp, and the input-language name column.
        CurDataTable_Schrauben = getDataTableFromDB(SelStr, DBCom.ConVM_DB)
        '
        For Each dr In CurDataTable_Schrauben.Rows
            ' The level-1 text is the type key, and its Tag holds the same string. Deeper queries
            ' read it back through ParentNode.Tag, Parent.Tag or Parent.Parent.Tag.
            CurNode = CurTree.Nodes.Add(dr("SrTyp"))
            CurNode.Tag = CurNode.Text
            CurNode.ImageIndex = 0
            '
            CurID = dr("VM_ID")
            Cur_f1k = dr("f_1k")
            Cur_f2k = dr("f_2k")
            Cur_TFKSchaft = dr("TFK_Schaft")
            Cur_TFKKopf = dr("TFK_Kopf")
            Cur_gM = dr("g_M")
            Cur_Min_lad_ZU_d = dr("Min_lad_ZU_d")
            Cur_a2c = dr("a2c")
            CurZulNr = dr("ZulNr")
            ' The column named by the input language code gives the localized screw name stored in
            ' each leaf's VM_Name.
            CurSrName = dr(Sprache.LandesKennungInput)
            CurVMGrp = dr("VM_Grp")
            '
            SubLevelinitialisieren(CurNode, 2, dAll, CurCalModul_Key)
        Next
    End Sub
    ''' <summary>
    ''' Builds the children of ParentNode for level CurLev (2 head form, 3 diameter, 4 length) and
    ''' recurses until level 4, where each row becomes a leaf and an SrListe entry. Each level picks
    ''' a query, the column whose value becomes the child's Tag (FieldName), and the text around the
    ''' shown value (Prefix, Suffix). Keys from higher levels are read back through the Tags of the
    ''' parent chain.
    ''' </summary>
    Private Sub SubLevelinitialisieren(ByVal ParentNode As TreeNode, ByVal CurLev As Integer, ByVal dAll As Boolean, ByVal CurCalModul_Key As String)
        Dim CurNode As TreeNode
        Dim CurSQL As String = ""
        Dim CurDataTable_Schrauben As DataTable
        Dim dr As DataRow
        Dim FieldName As String
        Dim Prefix As String = ""
        Dim Suffix As String = ""

        Select Case CurLev
            Case 2
                ' A caller's own type list (dAll, the screw editor) takes every head form of the
                ' type, as level 3 then takes every diameter.
                Select Case If(dAll, "", FIRM)
                    Case "TORDETRO", "ALDENIA", "MELLENIA", "VELRETIX"
                        ' GROUP BY with HAVING yields one row per head form for this type and
                        ' module, even when many diameters exist. The output-language name is read
                        ' below as well.
                        Dim KopfformSpalten As String = "Tab_Kopfform." & Sprache.LandesKennungInput & IIf(Sprache.LandesKennungOutput = Sprache.LandesKennungInput, "", ", Tab_Kopfform." & Sprache.LandesKennungOutput)
                        ' When input and output codes are the same, only one name column is
                        ' selected, so the output name read at level 2 is then just the input
                        ' name.
                        CurSQL = "SELECT Tab_Kombi_ModulTypDurchmesser.ModulIndex, Tab_Kombi_ModulTypDurchmesser.SrTyp, Tab_Kombi_ModulTypDurchmesser.Kopfform, " & KopfformSpalten & " " & _
                        "FROM Tab_Kombi_ModulTypDurchmesser INNER JOIN Tab_Kopfform ON Tab_Kombi_ModulTypDurchmesser.Kopfform = Tab_Kopfform.Form " & " " & _
                        "GROUP BY Tab_Kombi_ModulTypDurchmesser.ModulIndex, Tab_Kombi_ModulTypDurchmesser.SrTyp, Tab_Kombi_ModulTypDurchmesser.Kopfform, " & KopfformSpalten & " " & _
                        "HAVING (((Tab_Kombi_ModulTypDurchmesser.ModulIndex)='" & SqlText(CurCalModul_Key) & "') AND ((Tab_Kombi_ModulTypDurchmesser.SrTyp)='" & SqlText(ParentNode.Tag) & "'));"
                    Case Else
                        ' Used for dAll and for FIRM values outside the list. It takes the plain
                        ' type-to-form link for the parent type with no module filter, and that
                        ' table must carry the language columns read below.
                        CurSQL = "SELECT * FROM Tab_Kombi_TypForm WHERE SrTyp='" & SqlText(ParentNode.Tag) & "';"
                End Select
                ' The child's Tag is the Kopfform key while its text is the localized name, so the
                ' level-3 and level-4 queries filter on the key, not the shown text.
                FieldName = "Kopfform"
                '
                Prefix = ""
                Suffix = ""
            Case 3
                ' With dAll, every diameter of the type is listed once whatever the module or head
                ' form. GROUP BY on type and diameter removes repeats, and ORDER BY sorts the
                ' nodes ascending.
                If dAll Then
                    CurSQL = "SELECT Tab_Kombi_ModulTypDurchmesser.SrTyp, Tab_Kombi_ModulTypDurchmesser.Durchmesser " & _
                    "FROM(Tab_Kombi_ModulTypDurchmesser) " & _
                    "GROUP BY Tab_Kombi_ModulTypDurchmesser.SrTyp, Tab_Kombi_ModulTypDurchmesser.Durchmesser " & _
                    "HAVING (((Tab_Kombi_ModulTypDurchmesser.SrTyp)='" & SqlText(ParentNode.Parent.Tag) & "')) " & _
                    "ORDER BY Tab_Kombi_ModulTypDurchmesser.Durchmesser;"
                Else
                    Select Case FIRM
                        Case "TORDETRO", "ALDENIA", "MELLENIA", "VELRETIX"
                            ' The listed FIRM values also filter by the head form in
                            ' ParentNode.Tag. Otherwise only type and module are filtered, so
                            ' every head-form node of a type lists the same diameters.
                            CurSQL = "SELECT * FROM Tab_Kombi_ModulTypDurchmesser " & _
                            "WHERE (SrTyp='" & SqlText(ParentNode.Parent.Tag) & "' AND ModulIndex='" & SqlText(CurCalModul_Key) & "' AND Kopfform='" & SqlText(ParentNode.Tag) & "') " & _
                            "ORDER BY Tab_Kombi_ModulTypDurchmesser.Durchmesser;"
                        Case Else
                            CurSQL = "SELECT * FROM Tab_Kombi_ModulTypDurchmesser " & _
                            "WHERE (SrTyp='" & SqlText(ParentNode.Parent.Tag) & "' AND ModulIndex='" & SqlText(CurCalModul_Key) & "') " & _
                            "ORDER BY Tab_Kombi_ModulTypDurchmesser.Durchmesser;"
                    End Select
                End If
                '
                FieldName = "Durchmesser"
                '
                Prefix = "d="
                ' A diameter node reads, for example, "d=6mm" for a stored 6. Its Tag keeps the
                ' raw value for the level-4 query.
                Suffix = "mm"
            Case 4
                ' Lists the screw rows of this type, head form and diameter, ordered by l_s. Val
                ' turns the diameter Tag back into a number, which is passed through KommaInPunkt
                ' and joined as an unquoted numeric literal.
                CurSQL = "SELECT * FROM Tab_Schrauben WHERE (SrTyp='" & SqlText(ParentNode.Parent.Parent.Tag) & "' AND " & _
                "Kopfform='" & SqlText(ParentNode.Parent.Tag) & "' AND " & _
                "d_1=" & AllgemeineRoutinenClass.KommaInPunkt(Val(ParentNode.Tag)) & ")" & _
                "ORDER BY l_s;"
                '
                FieldName = "l_s"
                '
                Prefix = "L="
                Suffix = "mm"
        End Select
        ' CurSQL stays empty for any CurLev other than 2 to 4. This class only ever passes those
        ' three values.
        CurDataTable_Schrauben = getDataTableFromDB(CurSQL, DBCom.ConVM_DB)
        '
        For Each dr In CurDataTable_Schrauben.Rows
            ' M_yk and f_uk come from the diameter row and stay in the fields for the level-4
            ' leaves below it. With dAll, the grouped query has no such columns, so they are not
            ' read and the leaves get whatever values the fields last held.
            If CurLev = 3 And Not dAll Then
                Cur_Myk = dr("M_yk")
                Cur_fuk = dr("f_uk")
            End If
            If CurLev = 2 Then
                ' The text comes from the input-language column. Because the recursion finishes
                ' this head form's subtree before the next row, KopfformOutput still belongs to
                ' this row when its leaves are made.
                CurNode = ParentNode.Nodes.Add(Prefix & dr(Sprache.LandesKennungInput) & Suffix)
                KopfformOutput = dr(Sprache.LandesKennungOutput)
            ElseIf CurLev = 3 Then
                If Val(dr(FieldName)) < 10 Then
                    CurNode = ParentNode.Nodes.Add(Prefix & dr(FieldName) & Suffix)
                Else
                    CurNode = ParentNode.Nodes.Add(Prefix & dr(FieldName) & Suffix)
                End If
            Else
                '
                CurNode = ParentNode.Nodes.Add(Prefix & dr(FieldName) & Suffix)
                '
            End If
            ' Every node starts with image 0. CheckMainNodes later decides from the leaf images
            ' whether a parent keeps it.
            CurNode.ImageIndex = 0
            '
            If CurLev <> 4 Then
                ' The raw field value becomes the Tag that the next level's query reads through
                ' ParentNode.Tag.
                CurNode.Tag = dr(FieldName)
                SubLevelinitialisieren(CurNode, CurLev + 1, dAll, CurCalModul_Key)
            Else
                ' Each leaf grows the shared list by one, and Preserve keeps earlier entries. The
                ' first leaf reuses the empty element made at the start, since ReDim SrListe(0)
                ' already has index 0.
                ReDim Preserve SrListe(cnt_Sr)
                With SrListe(cnt_Sr)
                    ' A null string field becomes "" and a null number becomes 0, so the entry
                    ' never holds DBNull.
                    .ArtNr = IIf(IsDBNull(dr("ArtNr")), "", dr("ArtNr"))
                    .VM_Typ = IIf(IsDBNull(dr("SrTyp")), "", dr("SrTyp"))
                    .VM_ID = CurID
                    .Kopfform = KopfformOutput
                    ' Stored geometry values are divided by 10, so a stored d_1 of 80 becomes 8 in
                    ' the entry, and a null becomes 0.
                    .d_s = IIf(IsDBNull(dr("d_s")), 0, dr("d_s")) / 10
                    .d_1 = IIf(IsDBNull(dr("d_1")), 0, dr("d_1")) / 10
                    .d_2 = IIf(IsDBNull(dr("d_2")), 0, dr("d_2")) / 10
                    .d_k = IIf(IsDBNull(dr("d_k")), 0, dr("d_k")) / 10
                    .k = IIf(IsDBNull(dr("k")), 0, dr("k")) / 10
                    .P = IIf(IsDBNull(dr("P")), 0, dr("P")) / 10
                    .l_s = IIf(IsDBNull(dr("l_s")), 0, dr("l_s")) / 10
                    .b = IIf(IsDBNull(dr("b")), 0, dr("b")) / 10
                    .bKopf = IIf(IsDBNull(dr("bKopf")), 0, dr("bKopf")) / 10
                    .t_1 = IIf(IsDBNull(dr("t_1")), 0, dr("t_1")) / 10
                    .Antrieb = IIf(IsDBNull(dr("Antrieb")), "", dr("Antrieb"))
                    ' These per-type values come from the fields set in VM_TreeInitialisieren, so
                    ' all leaves of one type share them.
                    .xf1k = Cur_f1k
                    .xf2k = Cur_f2k
                    .M_yk = Cur_Myk
                    ' M_yd is M_yk divided by 1.1, so an M_yk of 11 gives 10. The other builder
                    ' divides by GAMMA_SteelBend instead.
                    .M_yd = Cur_Myk / 1.1
                    .f_uk = Cur_fuk
                    .Min_lad_ZU_d = Cur_Min_lad_ZU_d
                    .a2c = Cur_a2c
                    .TFK_Schaft = Cur_TFKSchaft
                    .TFK_Kopf = Cur_TFKKopf
                    .g_M = Cur_gM
                    ' In this builder g_Max simply equals g_M.
                    .g_Max = Cur_gM
                    ' The entry keeps its tree node, and the node's Tag below keeps the entry's
                    ' index, so each can be reached from the other.
                    .VM_Node = CurNode
                    .ZulNr = CurZulNr
                    .VM_Name = CurSrName
                    .VM_Grp = CurVMGrp
                    ' A null NKL becomes the text "110".
                    .NKL = IIf(IsDBNull(dr("NKL")), "110", dr("NKL"))
                    ' This builder always sets Beschichtung to 0. The other reads it from the row.
                    .Beschichtung = 0
                    ' The Tag is set before the increment, so it equals this entry's index in
                    ' SrListe.
                    CurNode.Tag = cnt_Sr
                    cnt_Sr += 1

                End With

            End If

        Next
    End Sub
    '
    Public Shared Function get_LevelOfNode(ByVal CurNode As TreeNode) As Integer
        ' Counts path parts by stripping everything up to and including each backslash. For
        ' example, "T\H\d=6mm" is stripped twice and gives 3. This relies on the tree's path
        ' separator being a backslash and on node texts containing none.
        Dim CurFullPath As String = CurNode.FullPath
        Dim CurLevel As Integer = 1
        While InStr(CurFullPath, "\") <> 0
            CurFullPath = Strings.Right(CurFullPath, Len(CurFullPath) - InStr(CurFullPath, "\"))
            CurLevel += 1
        End While
        '
        Return CurLevel
    End Function
    ' Die folgende Sub sollte auf folg. Ereignis fepositioniert werden: 'PortSymbolPosTree_AfterSelect'
    Public Sub set_SelectedTreeNodeIntoInfoBoxes(ByVal CurNode As TreeNode, ByVal TBoxSrTyp As MyControls.MyTextBox, ByVal TBoxSrForm As MyControls.MyTextBox, ByVal TBoxdSr As MyControls.MyTextBox, ByVal TBoxlSr As MyControls.MyTextBox, ByRef CheckCurrentTextBox As Boolean)
        ' CurLevel ends as the zero-based index of the node's own part: 0 for a type node, 3 for a
        ' length leaf. Parts go into CurStrAr in the order type, head form, diameter, length. The
        ' array holds four parts, so the tree must be at most four levels deep.
        Dim CurLevel As Integer
        Dim CurFullPath As String = CurNode.FullPath
        Dim CurStrAr() As String = New String(3) {}
        '
        If InStr(CurFullPath, "\") Then
            While InStr(CurFullPath, "\") <> 0
                CurStrAr(CurLevel) = Strings.Left(CurFullPath, InStr(CurFullPath, "\") - 1)
                CurFullPath = Strings.Right(CurFullPath, Len(CurFullPath) - InStr(CurFullPath, "\"))
                CurLevel += 1
            End While
            CurStrAr(CurLevel) = CurFullPath
        End If
        '
        If CurLevel = 3 Then
            CurStrAr(0) = CurNode.Parent.Parent.Parent.Tag
            CurStrAr(1) = CurNode.Parent.Parent.Tag
        ElseIf CurLevel = 2 Then
            CurStrAr(0) = CurNode.Parent.Parent.Tag
            CurStrAr(1) = CurNode.Parent.Tag
        ElseIf CurLevel = 1 Then
            CurStrAr(0) = CurNode.Parent.Tag
            CurStrAr(1) = CurNode.Tag
        ElseIf CurLevel = 0 Then
            CurStrAr(0) = CurNode.Tag
        Else
        End If
        '
        If TBoxlSr.Text = CurStrAr(3) And TBoxdSr.Text = CurStrAr(2) And TBoxSrForm.Text = CurStrAr(1) And TBoxSrTyp.Text <> CurStrAr(0) Then
            CheckCurrentTextBox = True
        Else
            CheckCurrentTextBox = False
        End If
        ' Each box is written in order from type to length. Each comparison runs just before its
        ' own box is written, so it sees that box's old text and the new texts of the boxes above
        ' it.
        TBoxSrTyp.Text = CurStrAr(0)
        If TBoxlSr.Text = CurStrAr(3) And TBoxdSr.Text = CurStrAr(2) And TBoxSrForm.Text <> CurStrAr(1) Then
            CheckCurrentTextBox = True
        Else
            CheckCurrentTextBox = False
        End If
        TBoxSrForm.Text = CurStrAr(1)

        If TBoxlSr.Text = CurStrAr(3) And TBoxdSr.Text <> CurStrAr(2) Then
            CheckCurrentTextBox = True
        Else
            CheckCurrentTextBox = False
        End If
        TBoxdSr.Text = CurStrAr(2)

        If TBoxlSr.Text <> CurStrAr(3) Then
            CheckCurrentTextBox = True
        Else
            CheckCurrentTextBox = False
        End If
        TBoxlSr.Text = CurStrAr(3)
        CheckCurrentTextBox = True
    End Sub

    '________________________________________________________________________________________________
    '
    ' Tree-Befehle:
    Public Shared Function get_TreeNodeToBeSelected(ByVal CurTree As System.Windows.Forms.TreeView, ByVal TBoxSrTyp As MyControls.MyTextBox, ByVal TBoxSrForm As MyControls.MyTextBox, ByVal TBoxdSr As MyControls.MyTextBox, ByVal TBoxlSr As MyControls.MyTextBox) As TreeNode
        ' Walks down from the type box and returns the node at the last non-empty box. Type and
        ' head form match by text or Tag; diameter and length match by text only. An empty type
        ' box returns Nothing, and so does a filled deeper box that matches no node, since the
        ' function then ends without a Return.
        If TBoxSrTyp.Text = "" Then
            ' Nichts machen!
        Else
            For Each CurLev1Node As TreeNode In CurTree.Nodes
                ' Matching the Tag too lets a box holding a key, as written by
                ' set_SelectedTreeNodeIntoInfoBoxes, find a node whose text is a localized name.
                If CurLev1Node.Text = TBoxSrTyp.Text Or CurLev1Node.Tag = TBoxSrTyp.Text Then
                    If TBoxSrForm.Text = "" Then
                        Return CurLev1Node
                    Else
                        For Each CurLev2Node As TreeNode In CurLev1Node.Nodes
                            If CurLev2Node.Text = TBoxSrForm.Text Or CurLev2Node.Tag = TBoxSrForm.Text Then
                                If TBoxdSr.Text = "" Then
                                    Return CurLev2Node
                                Else
                                    For Each CurLev3Node As TreeNode In CurLev2Node.Nodes
                                        ' Diameter and length must match the node text exactly,
                                        ' such as "d=6mm" or "L=80mm", including prefix and unit.
                                        If CurLev3Node.Text = TBoxdSr.Text Then
                                            If TBoxlSr.Text = "" Then
                                                Return CurLev3Node
                                            Else
                                                For Each CurLev4Node As TreeNode In CurLev3Node.Nodes
                                                    If CurLev4Node.Text = TBoxlSr.Text Then
                                                        Return CurLev4Node
                                                    End If
                                                Next
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        End If
        '
    End Function
    '
    Private Shared Function get_TreeNodeByName(ByVal CurTree As System.Windows.Forms.TreeView, ByVal NodeText As String) As TreeNode
        ' A depth-first search in tree order. The first node whose text equals NodeText wins, so
        ' where texts repeat on different branches the earliest is returned. With no match the
        ' result is Nothing.
        For Each CurLev1Node As TreeNode In CurTree.Nodes
            If CurLev1Node.Text = NodeText Then
                Return CurLev1Node
            End If
            '
            Dim CurSubNode As TreeNode = get_TreeNodeByNameFromSubLevel(CurLev1Node, NodeText)
            If Not IsNothing(CurSubNode) Then
                Return CurSubNode
            End If
        Next
    End Function
    ''' <summary>
    ''' Checks each child before descending into it, so a parent is found before its own descendants
    ''' with the same text.
    ''' </summary>
    Private Shared Function get_TreeNodeByNameFromSubLevel(ByVal ParentNode As TreeNode, ByVal NodeText As String) As TreeNode
        For Each CurSubNode As TreeNode In ParentNode.Nodes
            If CurSubNode.Text = NodeText Then
                Return CurSubNode
            End If
            Dim CurSubSubNode As TreeNode = get_TreeNodeByNameFromSubLevel(CurSubNode, NodeText)
            If Not IsNothing(CurSubSubNode) Then
                Return CurSubSubNode
            End If
        Next
    End Function

    ''' <summary>
    ''' The same depth-first search, comparing FullPath. It walks the tree from the start on every
    ''' call until it finds a match, so the cost grows with the tree's size.
    ''' </summary>
    Private Shared Function get_TreeNodeByFullPath(ByVal CurTree As System.Windows.Forms.TreeView, ByVal NodePath As String) As TreeNode
        For Each CurLev1Node As TreeNode In CurTree.Nodes
            If CurLev1Node.FullPath = NodePath Then
                Return CurLev1Node
            End If
            '
            Dim CurSubNode As TreeNode = get_TreeNodeByFullPathFromSubLevel(CurLev1Node, NodePath)
            If Not IsNothing(CurSubNode) Then
                Return CurSubNode
            End If
        Next
    End Function
    ''' <summary>
    ''' Checks each child's path, then recurses into it. Nothing comes back when no node below
    ''' ParentNode has that path.
    ''' </summary>
    Private Shared Function get_TreeNodeByFullPathFromSubLevel(ByVal ParentNode As TreeNode, ByVal NodePath As String) As TreeNode
        For Each CurSubNode As TreeNode In ParentNode.Nodes
            If CurSubNode.FullPath = NodePath Then
                Return CurSubNode
            End If
            Dim CurSubSubNode As TreeNode = get_TreeNodeByFullPathFromSubLevel(CurSubNode, NodePath)
            If Not IsNothing(CurSubSubNode) Then
                Return CurSubSubNode
            End If
        Next
    End Function
    '
    Public Shared Sub CheckMainNodes(ByVal CurTree As System.Windows.Forms.TreeView)
        Dim CurNode As TreeNode
        '
        For Each CurNode In CurTree.Nodes
            ' Each top-level branch is recoloured. The flag it returns is not used here.
            check_IfSubNodesAreOK(CurNode)
        Next
    End Sub
    ''' <summary>
    ''' Works bottom-up. A node with children takes image 0 for normal and selected state if at
    ''' least one child is OK, and image 1 otherwise. A leaf is OK when its ImageIndex is 0, and
    ''' leaf images are never changed here. Example: a diameter with two leaves at image 1 turns 1,
    ''' while its head form stays 0 if another diameter has a leaf at 0.
    ''' </summary>
    Private Shared Function check_IfSubNodesAreOK(ByVal xNode As TreeNode) As Boolean
        Dim CurSubNode As TreeNode
        Dim dReturn As Boolean = False

        '
        If xNode.GetNodeCount(True) > 0 Then
            '
            For Each CurSubNode In xNode.Nodes
                ' The loop does not stop at the first OK child, so every subtree below is
                ' recoloured.
                If check_IfSubNodesAreOK(CurSubNode) Then
                    ' mindestens ein Subnode OK!
                    xNode.ImageIndex = 0
                    xNode.SelectedImageIndex = 0
                    dReturn = True
                End If
            Next
            If Not dReturn Then
                xNode.ImageIndex = 1
                xNode.SelectedImageIndex = 1
            End If
            Return dReturn
            ' Falls keine Subnodes enthalten sind
        ElseIf xNode.ImageIndex = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the tree from the module's Tab_ModulMatrix rows, filtered by the current norm's
    ''' statics column. For each row it runs a detail query whose rows become leaves and SrListe
    ''' entries. Level-1 to level-3 nodes are first looked up by full path and added only if
    ''' missing, so rows sharing a type or head form join one branch.
    ''' </summary>
    Sub VM_TreeInitialisierenNEW(ByVal CurTree As System.Windows.Forms.TreeView, ByVal CurCalModul_Key As String)
        ' Counts SrListe entries across all main rows, so the entries of all branches follow one
        ' another in the list.
        Dim CurLevelCounter As Integer = 0
        Dim CurNode As TreeNode
        Dim CurLev11NodeText As String
        Dim CurLev12NodeText As String
        Dim CurLev13NodeText As String
        '
        Dim CurLevNode As TreeNode
        Dim CurVMName As String = ""
        Dim CurNullen As String
        '
        Dim CurStatikTyp As String = ""
        Dim CurSQL_StatikSchraube As String = ""
        '
        Dim CurDataTable_Schrauben As DataTable
        Dim dr As DataRow
        Dim drBez As DataRow
        Dim CurVMNamePart2 As String = ""
        ' The default zero format. The "4Klammer" naming replaces it from the text of the row.
        CurNullen = "00"
        '
        ReDim SrListe(0)
        '
        Sprache.LandesKennungVMKatalog = "D" '--<<<  ACHTUNG, hier werden nur die Deutschen Daten für die DB benötigt!
        cnt_Sr = 0
        '
        With CurTree
            .Nodes.Clear()
            If FIRM = "MELLENIA" Then
                .ImageList = frmMainMDI_imgList_TreeViewVM_MELLENIA
            ElseIf FIRM = "VELRETIX" Then
                .ImageList = frmMainMDI_imgList_TreeViewVM_VELRETIX
            Else
                .ImageList = frmMainMDI_imgList_TreeViewVM
            End If
        End With
        ' The norm code becomes a column name and, in one detail query, a table suffix
        ' (Tab_Statik_ plus the code), so it must match existing columns. Any norm other than the
        ' two tested becomes "EC5".
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurStatikTyp = "DIN1052"
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            CurStatikTyp = "SIA265"
        Else
            CurStatikTyp = "EC5"
        End If
        ' A row appears only if both the module matrix and Tab_Lev1 flag it for the norm. Ordering
        ' by type, head form and d_1 keeps rows of one branch together.
        Dim CurSQL_VMBasic As String = "SELECT Tab_ModulMatrix.*, Tab_Lev1.VM_Typ, Tab_Lev1.VM_Grp, Tab_Lev1.VM_ID, Tab_Lev1.ZulNr, Tab_Lev1." & CurStatikTyp & ", Tab_Lev1." & Sprache.LandesKennungInput & ", Tab_Lev2." & Sprache.LandesKennungInput & " " &
        "FROM (Tab_ModulMatrix INNER JOIN Tab_Lev2 ON Tab_ModulMatrix.Lev2 = Tab_Lev2.Lev2) INNER JOIN Tab_Lev1 ON Tab_ModulMatrix.Lev1 = Tab_Lev1.VM_Typ " &
        "WHERE ((Tab_ModulMatrix.ModulID='" & SqlText(CurCalModul_Key) & "') AND (Tab_ModulMatrix." & CurStatikTyp & "=TRUE) AND (Tab_Lev1." & CurStatikTyp & "=TRUE)) " &
        "ORDER BY Tab_ModulMatrix.Lev1, Tab_ModulMatrix.Lev2, Tab_ModulMatrix.d_1;"

        '

        CurDataTable_Schrauben = getDataTableFromDB(CurSQL_VMBasic, DBCom.ConVM_DB)
        For Each dr In CurDataTable_Schrauben.Rows

            If FIRM = "TORDETRO" Or FIRM = "ALDENIA" Or FIRM = "ELBETIAMERK" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX" Or FIRM = "GALDETRA" _
             Or FIRM = "BELVARIA" Then
                ' The lookup text depends on FIRM and must equal the text used when the node is
                ' added below; otherwise every row would add a fresh type node.
                CurNode = get_TreeNodeByFullPath(CurTree, dr("Lev1"))
            ElseIf FIRM = "ELBETIA" Then
                CurNode = get_TreeNodeByFullPath(CurTree, "Priviro " & dr("Lev1"))
            Else
                CurNode = get_TreeNodeByFullPath(CurTree, dr("Tab_Lev1." & Sprache.LandesKennungInput))
            End If
            If CurNode Is Nothing Then
                If FIRM = "TORDETRO" Or FIRM = "ALDENIA" Or FIRM = "ELBETIAMERK" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX" Or FIRM = "GALDETRA" _
             Or FIRM = "BELVARIA" Then
                    CurLevNode = CurTree.Nodes.Add(dr("Lev1"))
                ElseIf FIRM = "ELBETIA" Then
                    CurLevNode = CurTree.Nodes.Add("Priviro " & dr("Lev1"))
                Else
                    CurLevNode = CurTree.Nodes.Add(dr("Tab_Lev1." & Sprache.LandesKennungInput))
                End If
                If FIRM = "ELBETIA" Then
                    ' Both branches set the Tag to the node text, so for this builder Tag and text
                    ' agree on levels 1 to 3.
                    CurLevNode.Tag = CurLevNode.Text
                Else
                    CurLevNode.Tag = CurLevNode.Text
                End If
                CurLevNode.ImageIndex = 0
            Else
                CurLevNode = CurNode
            End If
            '
            CurLev11NodeText = CurLevNode.Text
            ' The head form is looked up under the type node's full path by its input-language
            ' name, which is also the text it is added with.
            CurNode = get_TreeNodeByFullPath(CurTree, CurLevNode.FullPath & "\" & dr("Tab_Lev2." & Sprache.LandesKennungInput))
            If CurNode Is Nothing Then
                CurLevNode = CurLevNode.Nodes.Add(dr("Tab_Lev2." & Sprache.LandesKennungInput))
                CurLevNode.Tag = CurLevNode.Text
                CurLevNode.ImageIndex = 0
            Else
                CurLevNode = CurNode
            End If
            '
            CurLev12NodeText = CurLevNode.Text
            ' The lookup uses the "0.00" text, which equals the node text only in the first format
            ' below. With the "d=…mm" format (6 gives "6.00" against "d=6.0mm") each main row adds
            ' its own diameter node.
            CurNode = get_TreeNodeByFullPath(CurTree, CurLevNode.FullPath & "\" & CSng(dr("d_1")).ToString("0.00"))
            If CurNode Is Nothing Then
                Select Case FIRM
                    Case "PRIROTO"
                        CurLevNode = CurLevNode.Nodes.Add(CSng(dr("d_1")).ToString("0.00"))
                    Case "TORDETRO", "ALDENIA", "ELBETIA", "ELBETIAMERK", "MELLENIA", "VELRETIX", "GALDETRA", "BELVARIA"
                        ' The listed FIRM values show one decimal, so a d_1 of 6 reads "d=6.0mm".
                        CurLevNode = CurLevNode.Nodes.Add("d=" & CSng(dr("d_1")).ToString("0.0") & "mm")
                End Select
                CurLevNode.Tag = CurLevNode.Text
                CurLevNode.ImageIndex = 0
            Else
                CurLevNode = CurNode
            End If
            '
            CurLev13NodeText = CurLevNode.Text
            '
            Select Case FIRM
                Case "PRIROTO"
                    If dr("Lev1") = "4Klammer" Then
                        ' For "4Klammer" rows of the first FIRM branch, the detail rows are sorted
                        ' by Firma, VMBez4 and l_s; other types sort by l_s only. Both queries
                        ' need the catalog-language and norm flags to be TRUE on the Tab_VM row,
                        ' and TextWithDecimalPoint formats the main row's d_1 for the numeric
                        ' match.
                        CurSQL_StatikSchraube = "SELECT Tab_VM.*, Tab_TFK_Schaft.f_1k, Tab_TFK_Kopf.f_2k, Tab_Statik_" & CurStatikTyp & ".*, Tab_Lev1.*, Tab_Lev2." & Sprache.LandesKennungInput & ", Tab_VMBez1." & Sprache.LandesKennungInput & ", Tab_VMBez2." & Sprache.LandesKennungInput & ", Tab_VMBez3." & Sprache.LandesKennungInput & ", Tab_VMBez4." & Sprache.LandesKennungInput & " " & _
                           "FROM ((((((((Tab_VM INNER JOIN Tab_TFK_Kopf ON Tab_VM.TFK_Kopf = Tab_TFK_Kopf.TFK_Kopf) " & _
                           "INNER JOIN Tab_TFK_Schaft ON Tab_VM.TFK_Schaft = Tab_TFK_Schaft.TFK_Schaft) " & _
                           "INNER JOIN Tab_Lev1 ON Tab_VM.Lev1 = Tab_Lev1.VM_Typ) " & _
                           "INNER JOIN Tab_Lev2 ON Tab_VM.Lev2 = Tab_Lev2.Lev2) " & _
                           "INNER JOIN Tab_VMBez1 ON Tab_VM.VMBez1 = Tab_VMBez1.VMBez1) " & _
                           "INNER JOIN Tab_VMBez2 ON Tab_VM.VMBez2 = Tab_VMBez2.VMBez2) " & _
                           "INNER JOIN Tab_VMBez3 ON Tab_VM.VMBez3 = Tab_VMBez3.VMBez3) " & _
                           "INNER JOIN Tab_VMBez4 ON Tab_VM.VMBez4 = Tab_VMBez4.VMBez4) " & _
                           "INNER JOIN Tab_Statik_" & CurStatikTyp & " ON Tab_VM.StatikID = Tab_Statik_" & CurStatikTyp & ".StatikID " & _
                           "WHERE (((Tab_VM.Lev1)='" & SqlText(dr("Lev1")) & "') AND " & _
                           "((Tab_VM.Lev2)='" & SqlText(dr("Lev2")) & "') AND " & _
                           "((Tab_VM.d_1)=" & AllgemeineRoutinenClass.TextWithDecimalPoint(dr("d_1")) & ") AND " & _
                           "((Tab_VM." & Sprache.LandesKennungVMKatalog & ")=TRUE) AND " & _
                           "((Tab_VM." & CurStatikTyp & ")=TRUE)) " & _
                           "ORDER BY Tab_VM.Firma, Tab_VM.VMBez4, Tab_VM.l_s;"   '  27.4.16!!
                    Else
                        CurSQL_StatikSchraube = "SELECT Tab_VM.*, Tab_TFK_Schaft.f_1k, Tab_TFK_Kopf.f_2k, Tab_Statik_" & CurStatikTyp & ".*, Tab_Lev1.*, Tab_Lev2." & Sprache.LandesKennungInput & ", Tab_VMBez1." & Sprache.LandesKennungInput & ", Tab_VMBez2." & Sprache.LandesKennungInput & ", Tab_VMBez3." & Sprache.LandesKennungInput & ", Tab_VMBez4." & Sprache.LandesKennungInput & " " & _
                        "FROM ((((((((Tab_VM INNER JOIN Tab_TFK_Kopf ON Tab_VM.TFK_Kopf = Tab_TFK_Kopf.TFK_Kopf) " & _
                        "INNER JOIN Tab_TFK_Schaft ON Tab_VM.TFK_Schaft = Tab_TFK_Schaft.TFK_Schaft) " & _
                        "INNER JOIN Tab_Lev1 ON Tab_VM.Lev1 = Tab_Lev1.VM_Typ) " & _
                        "INNER JOIN Tab_Lev2 ON Tab_VM.Lev2 = Tab_Lev2.Lev2) " & _
                        "INNER JOIN Tab_VMBez1 ON Tab_VM.VMBez1 = Tab_VMBez1.VMBez1) " & _
                        "INNER JOIN Tab_VMBez2 ON Tab_VM.VMBez2 = Tab_VMBez2.VMBez2) " & _
                        "INNER JOIN Tab_VMBez3 ON Tab_VM.VMBez3 = Tab_VMBez3.VMBez3) " & _
                        "INNER JOIN Tab_VMBez4 ON Tab_VM.VMBez4 = Tab_VMBez4.VMBez4) " & _
                        "INNER JOIN Tab_Statik_" & CurStatikTyp & " ON Tab_VM.StatikID = Tab_Statik_" & CurStatikTyp & ".StatikID " & _
                        "WHERE (((Tab_VM.Lev1)='" & SqlText(dr("Lev1")) & "') AND " & _
                        "((Tab_VM.Lev2)='" & SqlText(dr("Lev2")) & "') AND " & _
                        "((Tab_VM.d_1)=" & AllgemeineRoutinenClass.TextWithDecimalPoint(dr("d_1")) & ") AND " & _
                        "((Tab_VM." & Sprache.LandesKennungVMKatalog & ")=TRUE) AND " & _
                        "((Tab_VM." & CurStatikTyp & ")=TRUE)) " & _
                        "ORDER BY l_s;"
                    End If
                Case "TORDETRO", "ALDENIA", "ELBETIA", "ELBETIAMERK", "MELLENIA", "VELRETIX", "GALDETRA", "BELVARIA"
                    ' The catalog-language column of Tab_Lev2 is added only when it differs from
                    ' the input one. Otherwise the same column name serves both, as the Kopfform
                    ' read below needs.
                    CurSQL_StatikSchraube = "SELECT Tab_VM.*, Tab_Statik.*, Tab_Lev1.*, Tab_Lev2." & Sprache.LandesKennungInput & IIf(Sprache.LandesKennungVMKatalog = Sprache.LandesKennungInput, "", ", Tab_Lev2." & Sprache.LandesKennungVMKatalog) & " " & _
                       "FROM ((Tab_VM INNER JOIN Tab_Lev1 ON Tab_VM.Lev1 = Tab_Lev1.VM_Typ) " & _
                       "INNER JOIN Tab_Lev2 ON Tab_VM.Lev2 = Tab_Lev2.Lev2) " & _
                       "INNER JOIN Tab_Statik ON Tab_VM.StatikID = Tab_Statik.StatikID " & _
                       "WHERE (((Tab_VM.Lev1)='" & SqlText(dr("Lev1")) & "') AND " & _
                       "((Tab_VM.Lev2)='" & SqlText(dr("Lev2")) & "') AND " & _
                       "((Tab_VM.d_1)=" & AllgemeineRoutinenClass.TextWithDecimalPoint(dr("d_1")) & ") AND " & _
                       "((Tab_VM." & Sprache.LandesKennungVMKatalog & ")=TRUE) AND " & _
                       "((Tab_VM." & CurStatikTyp & ")=TRUE)) " & _
                       "ORDER BY l_s;"
            End Select
            '
            For Each drBez In getDataTableFromDB(CurSQL_StatikSchraube, DBCom.ConVM_DB).Rows
                ' Grows the shared list by one per detail row, and UBound then addresses the new
                ' element.
                ReDim Preserve SrListe(CurLevelCounter)
                With SrListe(UBound(SrListe))
                    .VM_Typ = IIf(IsDBNull(drBez("Lev1")), "", drBez("Lev1"))
                    ' VM_ID and VM_Grp come from the main row dr; every other value comes from the
                    ' detail row drBez.
                    .VM_ID = dr("VM_ID")
                    .VM_Grp = dr("VM_Grp")
                    ' Durchmesser-Daten (Aufruf der Sub "GetKopfGliederung" in SR_EurocodeLib)
                    .d_s = IIf(IsDBNull(drBez("d_s")), 0, drBez("d_s")) / 10
                    .d_1 = IIf(IsDBNull(drBez("d_1")), 0, drBez("d_1")) / 10
                    .d_2 = IIf(IsDBNull(drBez("d_2")), 0, drBez("d_2")) / 10
                    ' Länge
                    .P = IIf(IsDBNull(drBez("P")), 0, drBez("P")) / 10
                    .l_s = IIf(IsDBNull(drBez("l_s")), 0, drBez("l_s")) / 10
                    ' Weitere geometrische Daten (Aufruf der Sub "GetKopfGliederung" in SR_EurocodeLib)
                    .b = IIf(IsDBNull(drBez("b")), 0, drBez("b")) / 10
                    .bKopf = IIf(IsDBNull(drBez("bKopf")), 0, drBez("bKopf")) / 10
                    .t_1 = IIf(IsDBNull(drBez("t_1")), 0, drBez("t_1")) / 10
                    ' Antrieb
                    .Antrieb = IIf(IsDBNull(drBez("Antrieb")), "", drBez("Antrieb"))
                    '
                    .M_yk = IIf(IsDBNull(drBez("M_yk")), 0, drBez("M_yk"))
                    ' M_yd divides by GAMMA_SteelBend, the same factor stored as g_M after the
                    ' FIRM branches.
                    .M_yd = .M_yk / GAMMA_SteelBend
                    .f_uk = IIf(IsDBNull(drBez("f_uk")), 0, drBez("f_uk"))  ' Zugwiderstand; Hattn vorher MELLENIA0413 sogar f_utensk - das ist falsch !!
                    .f_tensk = IIf(IsDBNull(drBez("f_tensk")), 0, drBez("f_tensk"))  ' Zugwiderstand; Hattn vorher MELLENIA0413 sogar f_utensk - das ist falsch !!
                    .f_axk = IIf(IsDBNull(drBez("f_axk")), 0, drBez("f_axk"))  ' Ausziehwiderstand
                    .f_headk = IIf(IsDBNull(drBez("f_headk")), 0, drBez("f_headk"))  ' Kopfdurchziehwiderstand
                    .Min_lad_ZU_d = IIf(IsDBNull(drBez("Min_lad_ZU_d")), 0, drBez("Min_lad_ZU_d"))
                    .a2c = IIf(IsDBNull(drBez("a2c")), 0, drBez("a2c"))
                    ' Sonstige Fertigformen, Materialtypen (Wichtig für Beschriftung etc.
                    Select Case FIRM
                        Case "PRIROTO"
                            .ArtNr = IIf(IsDBNull(drBez("E-Code")), "", drBez("E-Code")) ' 03.02.2009: Für AT bisher: "NormENr" - aber Schrauben haben dort unterschiedliche ArtNr in 4 oder 6 Ziffernb !!
                            .Kopfform = IIf(IsDBNull(drBez("Kopfform")), "", drBez("Kopfform"))  '  08.05.2015
                            .KopfformID = ""
                            ' In this branch the head diameter comes from d_k_1. The others read
                            ' d_k.
                            .d_k = IIf(IsDBNull(drBez("d_k_1")), 0, drBez("d_k_1")) / 10
                            .ImgIndex = IIf(IsDBNull(drBez("ImgVM")), 0, drBez("ImgVM"))
                            .TFKSchaft = IIf(IsDBNull(drBez("TFK_Schaft")), "", drBez("TFK_Schaft"))
                            .TFKKopf = IIf(IsDBNull(drBez("TFK_Kopf")), "", drBez("TFK_Kopf"))
                            .VM_Rund = drBez("RundForm")
                            .ZulNr = IIf(IsDBNull(drBez("PruefBescheinigung")), "", drBez("PruefBescheinigung"))
                            ' R_ax is divided by 1000, so a stored 2500 gives 2.5.
                            .R_axd_DEF = IIf(IsDBNull(drBez("R_ax")), 0, drBez("R_ax")) / 1000
                            .ref_ROH_ax = IIf(IsDBNull(drBez("ref_ROH_ax")), 0, drBez("ref_ROH_ax"))
                            .ref_ROH_head = IIf(IsDBNull(drBez("ref_ROH_head")), 0, drBez("ref_ROH_head"))
                            ' The strength is divided by the square of the reference value. For
                            ' example, f_axk 12 with ref_ROH_ax 350 gives 12 / 122500, about
                            ' 0.000098. A zero or negative reference gives 0 instead of dividing.
                            If .ref_ROH_ax > 0 Then
                                .xf1k = .f_axk / ((.ref_ROH_ax) ^ 2)
                            Else
                                .xf1k = 0
                            End If
                            If .ref_ROH_head > 0 Then
                                .xf2k = .f_headk / ((.ref_ROH_head) ^ 2)
                            Else
                                .xf2k = 0
                            End If
                            ' Only rows with a type get a tree node. An entry without one keeps
                            ' VM_Node as Nothing, and no node refers to it.
                            If .VM_Typ <> "" Then
                                CurVMName = IIf(IsDBNull(drBez("Firma")), "", drBez("Firma") & " - ")
                                Select Case .VM_Typ
                                    ' Multiplying by 10 shows the stored values again, so a stored
                                    ' d_1 8 and l_s 120 give "8.0x120". The "/b" part follows
                                    ' unless the image index is one of those listed.
                                    Case "8Schrauben"
                                        .k = IIf(IsDBNull(drBez("k")), 0, drBez("k")) / 10
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_Lev1." & Sprache.LandesKennungInput)), "", drBez("Tab_VMBez1." & Sprache.LandesKennungInput) & " ")
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_VMBez4." & Sprache.LandesKennungInput)), "", drBez("Tab_VMBez4." & Sprache.LandesKennungInput) & " ")
                                        Select Case .ImgIndex
                                            Case 20, 23, 26, 28, 33
                                                CurVMName &= (.d_1 * 10).ToString("0.0") & "x" & (.l_s * 10).ToString("0")
                                            Case Else
                                                CurVMName &= (.d_1 * 10).ToString("0.0") & "x" & (.l_s * 10).ToString("0") & "/" & (.b * 10).ToString("0")
                                        End Select
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_VMBez3." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez3." & Sprache.LandesKennungInput))
                                        '  14.05.2015
                                        .NamePart1 = CurVMName
                                        ' NamePart2 holds drive and VMBez2. It is appended to
                                        ' VM_Name but kept out of NamePart1.
                                        .NamePart2 = IIf(IsDBNull(drBez("Antrieb")), "", drBez("Antrieb"))
                                        .NamePart2 &= IIf(IsDBNull(drBez("Tab_VMBez2." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez2." & Sprache.LandesKennungInput))
                                        CurVMName &= " " & .NamePart2
                                    Case "4Klammer"
                                        .k = IIf(IsDBNull(drBez("k")), 0, drBez("k")) / 10
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_VMBez1." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez1." & Sprache.LandesKennungInput))
                                        CurVMNamePart2 = IIf(IsDBNull(drBez("Tab_VMBez4." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez4." & Sprache.LandesKennungInput))
                                        ' The last character of the VMBez4 text gives the number
                                        ' of zeros for the length format, and the last two
                                        ' characters are cut off. For example, " K-2" yields "00"
                                        ' and " K", so an l_s of 0.5 prints as "05". A last
                                        ' character that is not a digit gives an empty format.
                                        CurNullen = StrDup(CInt(Val(Mid(CurVMNamePart2, Len(CurVMNamePart2), 1))), "0")
                                        CurVMNamePart2 = Mid(CurVMNamePart2, 1, Len(CurVMNamePart2) - 2)
                                        CurVMName &= CurVMNamePart2
                                        CurVMName &= (.l_s * 10).ToString(CurNullen)
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_VMBez2." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez2." & Sprache.LandesKennungInput))
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_VMBez3." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez3." & Sprache.LandesKennungInput))
                                        .NamePart1 = CurVMName
                                        .NamePart2 = ""
                                    Case Else
                                        ' For other types, k comes from d_k_2, and the name starts
                                        ' with d_1 in two decimals.
                                        .k = IIf(IsDBNull(drBez("d_k_2")), 0, drBez("d_k_2")) / 10
                                        CurVMName &= (.d_1 * 10).ToString("0.00") & "x" & (.l_s * 10).ToString("0")
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_VMBez1." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez1." & Sprache.LandesKennungInput))
                                        CurVMName &= IIf(IsDBNull(drBez("Antrieb")), "", " " & drBez("Antrieb"))
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_VMBez2." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez2." & Sprache.LandesKennungInput))
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_VMBez3." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez3." & Sprache.LandesKennungInput))
                                        .NamePart1 = CurVMName
                                        ' VMBez4 goes into VM_Name but not NamePart1. NamePart2
                                        ' gets it with ", " appended when it is present.
                                        CurVMName &= IIf(IsDBNull(drBez("Tab_VMBez4." & Sprache.LandesKennungInput)), "", " " & drBez("Tab_VMBez4." & Sprache.LandesKennungInput))
                                        .NamePart2 = IIf(IsDBNull(drBez("Tab_VMBez4." & Sprache.LandesKennungInput)), "", drBez("Tab_VMBez4." & Sprache.LandesKennungInput))
                                        If .NamePart2 <> "" Then .NamePart2 &= ", "
                                End Select
                                .VM_Name = CurVMName
                                '
                                CurNode = CurLevNode.Nodes.Add(CurVMName)  '03.02.2009
                                CurNode.ImageIndex = 0
                                .VM_Node = CurNode
                                CurNode.Tag = UBound(SrListe)  ' Verweis auf das SrListen-Objekt
                            End If
                            '
                        Case "MELLENIA", "VELRETIX"
                            .ArtNr = IIf(IsDBNull(drBez("ArtNr")), "", drBez("ArtNr"))
                            .ZulNr = IIf(IsDBNull(drBez("ZulNr")), "", drBez("ZulNr"))
                            .ref_ROH_ax = IIf(IsDBNull(drBez("ref_ROH_ax")), 0, drBez("ref_ROH_ax"))
                            .ref_ROH_head = IIf(IsDBNull(drBez("ref_ROH_head")), 0, drBez("ref_ROH_head"))
                            ' The head form by its catalogue (German) name, which the calculations compare
                            ' with; the tree shows it in the input language.
                            .Kopfform = IIf(IsDBNull(drBez("Tab_Lev2." & Sprache.LandesKennungVMKatalog)), "", drBez("Tab_Lev2." & Sprache.LandesKennungVMKatalog))
                            ' KopfformID keeps the raw Lev2 key, while Kopfform holds a name.
                            .KopfformID = drBez("Lev2")
                            .d_k = IIf(IsDBNull(drBez("d_k")), 0, drBez("d_k")) / 10
                            .k = IIf(IsDBNull(drBez("k")), 0, drBez("k")) / 10
                            .VM_Name = IIf(IsDBNull(drBez("Tab_Lev1." & Sprache.LandesKennungInput)), "", drBez("Tab_Lev1." & Sprache.LandesKennungInput))
                            ' The leaf text shows the stored length, so a stored l_s of 800
                            ' (800/10 = 80, then ×10) reads "L=800mm".
                            CurNode = CurLevNode.Nodes.Add("L=" & (.l_s * 10).ToString("0") & "mm")
                            CurNode.ImageIndex = 0
                            .VM_Node = CurNode
                            CurNode.Tag = UBound(SrListe)
                        Case "TORDETRO", "ALDENIA", "ELBETIA", "ELBETIAMERK", "GALDETRA", "BELVARIA"
                            .ArtNr = IIf(IsDBNull(drBez("ArtNr")), "", drBez("ArtNr"))
                            .ZulNr = IIf(IsDBNull(drBez("ZulNr")), "", drBez("ZulNr"))
                            .ref_ROH_ax = IIf(IsDBNull(drBez("ref_ROH_ax")), 0, drBez("ref_ROH_ax"))
                            .ref_ROH_head = IIf(IsDBNull(drBez("ref_ROH_head")), 0, drBez("ref_ROH_head"))
                            ' This group reads the head-form name in the input language, unlike
                            ' the catalog name used just above.
                            .Kopfform = IIf(IsDBNull(drBez("Tab_Lev2." & Sprache.LandesKennungInput)), "", drBez("Tab_Lev2." & Sprache.LandesKennungInput))
                            .KopfformID = drBez("Lev2")
                            .d_k = IIf(IsDBNull(drBez("d_k")), 0, drBez("d_k")) / 10
                            .k = IIf(IsDBNull(drBez("k")), 0, drBez("k")) / 10
                            .VM_Name = IIf(IsDBNull(drBez("Tab_Lev1." & Sprache.LandesKennungInput)), "", drBez("Tab_Lev1." & Sprache.LandesKennungInput))
                            CurNode = CurLevNode.Nodes.Add("L=" & (.l_s * 10).ToString("0") & "mm")
                            CurNode.ImageIndex = 0
                            .VM_Node = CurNode
                            CurNode.Tag = UBound(SrListe)
                    End Select
                    ' These settings follow the FIRM branches and apply to every detail row.
                    .g_M = GAMMA_SteelBend
                    .g_Max = 1.3 '  g_M * 1.2  Steht ab 25.03.09 in  NormEinstellungen
                    ' DIN1052 reads NKL_DIN. EC5 and SIA265 both reach the NKL_EC branch. A null
                    ' gives "100".
                    If CurStatikTyp = "DIN1052" Then
                        .NKL = IIf(IsDBNull(drBez("NKL_DIN")), "100", drBez("NKL_DIN"))
                    ElseIf CurStatikTyp = "SIA" Then
                        '
                    Else
                        .NKL = IIf(IsDBNull(drBez("NKL_EC")), "100", drBez("NKL_EC"))
                    End If
                    '
                    .Beschichtung = IIf(IsDBNull(drBez("Beschichtung")), 0, drBez("Beschichtung"))
                    ' Incremented for every detail row, whether or not a node was created.
                    CurLevelCounter += 1
                    '
                End With
            Next
            '
        Next
    End Sub

    ''' <summary>
    ''' Finds SrKopf in any language column of SchraubenKopfMatrix and returns the name in the same
    ''' head-form column from the input-language row. For example, if "X" sits at row 1, column 3
    ''' and the input language is row 0, it returns the text at row 0, column 3. Empty or unknown
    ''' names come back unchanged. UmschluesselungsTabelleSchrauben must run first, or the matrix is
    ''' Nothing.
    ''' </summary>
    Function KopfFormUmschluesseln(ByVal SrKopf As String) As String
        Dim i As Integer
        Dim j As Integer
        Dim intZaehler As Integer
        '
        If SrKopf = "" Then Return SrKopf
        '
        For i = 0 To UBound(SchraubenKopfMatrix, 1)
            For j = 1 To UBound(SchraubenKopfMatrix, 2)
                If SrKopf = SchraubenKopfMatrix(i, j) Then
                    For intZaehler = 0 To UBound(SchraubenKopfMatrix, 1)
                        If SchraubenKopfMatrix(intZaehler, 0) = Sprache.LandesKennungInput Then
                            Return SchraubenKopfMatrix(intZaehler, j)
                        End If
                    Next
                End If
            Next
        Next
        '
        Return SrKopf
    End Function

    '
    Public Shared SchraubenKopfMatrix(,) As String
    ''' <summary>
    ''' Loads SchraubenKopfMatrix with one row per language code and one column per head form, for
    ''' KopfFormUmschluesseln. It is Shared, so a load serves every instance.
    ''' </summary>
    Sub UmschluesselungsTabelleSchrauben()
        Dim j As Integer
        Dim dr_DT_KopfOutput As DataRow
        Dim CurDT_KopfOutput As DataTable
        '
        Dim CurSQL As String = "SELECT Kennung FROM Tab_SprachMatrix"
        ' The language codes come from the program database, the head-form names from the VM
        ' database below.
        Dim CurDT_KopfInput As DataTable = getDataTableFromDB(CurSQL, DBCom.ConProgrDB)

        ' Head forms come from Tab_Lev2 for the listed FIRM values and from Tab_Kopfform
        ' otherwise. Each language code must be a column name in the chosen table.
        If FIRM = "TORDETRO" Or FIRM = "ALDENIA" Or FIRM = "ELBETIA" Or FIRM = "ELBETIAMERK" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
            CurSQL = "SELECT * FROM Tab_Lev2"
        Else
            CurSQL = "SELECT * FROM Tab_Kopfform"
        End If

        CurDT_KopfOutput = getDataTableFromDB(CurSQL, DBCom.ConVM_DB)
        ' Column 0 takes the code, and columns 1 to n take the names. For example, 3 languages and
        ' 5 head forms give a 3 by 6 matrix.
        ReDim SchraubenKopfMatrix(CurDT_KopfInput.Rows.Count - 1, CurDT_KopfOutput.Rows.Count)
        Dim i As Integer
        ' i starts at its default 0 and moves to the next row after each language.
        For Each dr_DT_KopfInput As DataRow In CurDT_KopfInput.Rows
            j = 0
            SchraubenKopfMatrix(i, j) = dr_DT_KopfInput("Kennung")
            For Each dr_DT_KopfOutput In CurDT_KopfOutput.Rows
                j += 1
                ' Reads the column named by the language code, so names line up by head-form row
                ' across languages; a null becomes "".
                SchraubenKopfMatrix(i, j) = IIf(IsDBNull(dr_DT_KopfOutput(dr_DT_KopfInput("Kennung"))), "", dr_DT_KopfOutput(dr_DT_KopfInput("Kennung")))
            Next
            i += 1
        Next
        '
    End Sub

    ' Text für ein SQL-Literal in Hochkommas aufbereiten
    Private Shared Function SqlText(ByVal Value As Object) As String
        ' Doubles each single quote, so a'b becomes a''b inside the literal. Nothing becomes ""
        ' through Convert.ToString.
        Return Convert.ToString(Value).Replace("'", "''")
    End Function

End Class

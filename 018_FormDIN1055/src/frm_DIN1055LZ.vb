' Lets the user pick a load entry from a tree read from table T4 or T5 of the norm load database,
' and hands the choice back through the shared GlobalString01. The caller sets GlobalString01 to
' "4" for T4, and any other value selects T5. Load then calls get_LZStructureIntoTree, which fills
' TreeLZ with up to four levels and stores "LZ|Verweis" in the Tag of each node that ends a row's
' path. Selecting a node splits that Tag into the text fields. The OK button writes the fields
' back into GlobalString01, while any other close leaves it empty.
Imports System.ComponentModel
Imports MyDBCom

Partial Public Class frm_DIN1055LZ

    Private _DBCom As MyDBCom.DBCommands
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
        End Set
    End Property

    Private _Sprache As MyDBCom.Spracheinstellungen
    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal Value As MyDBCom.Spracheinstellungen)
            _Sprache = Value
        End Set
    End Property

    ''' <summary>
    ''' Set only by the OK button just before Close, so the Closing handler can tell an OK close
    ''' from any other close and keep the result string.
    ''' </summary>
    Private ClosingByOkay As Boolean = False
    Private FrmStatus As New Form_Status.frm_StatusAnzeige
    ''' <summary>
    ''' Table name, T4 or T5, spliced into the SELECT; get_LZStructureIntoTree sets it from its own
    ''' argument each time it runs.
    ''' </summary>
    Private TabName As String

#Region "Datenviews noch global vorhalten"

    Private DV1 As DataView
    Private DV2 As DataView
    Private DV3 As DataView
    Private DV4 As DataView

#End Region

    Public ReadOnly Property GlobalString01() As String
        Get
            Return GlobaleVariablen.GlobaleVariablenClass.GlobalString01
        End Get
    End Property

    Public ReadOnly Property GLobalLocation() As System.Drawing.Point
        Get
            Return GlobaleVariablen.GlobaleVariablenClass.GLobalLocation
        End Get
    End Property

    Private Sub frm_DIN1055LZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If GlobalString01 = "4" Then      'Beim Aufruf aus Form910American wird Globalstring01 mit "4" für T4 gefüllt
            Me.Text = DBCom.get_TextByTextID("910capT4", Sprache.LandesKennungInput)
        Else        'beim Aufruf aus "DIN1055_EC?CheckT5"
            Me.TabName = "T5"
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Any value other than 4, an empty string included, loads T5.
        get_LZStructureIntoTree(If(Me.GlobalString01 = "4", 4, 5))

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub frm_DIN1055LZ_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Any close not made through OK clears the shared result, so the caller sees an empty
        ' string after cancel or the window's close box.
        If Me.ClosingByOkay = False Then
            GlobaleVariablen.GlobaleVariablenClass.GlobalString01 = ""
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds TreeLZ from scratch for the given part: 4 reads table T4, and any other value reads
    ''' T5. Each joined row carries the IDs and texts of up to four levels, and a null level ID ends
    ''' the path for that row.
    ''' </summary>
    Public Sub get_LZStructureIntoTree(ByVal DinPart As Integer)

        'T4: DinPart = 4
        'T5: DinPart = 5

        Dim m_node As System.Windows.Forms.TreeNode
        Dim m_dt1 As New DataTable
        Dim m_dt2 As New DataTable
        Dim m_dt3 As New DataTable
        Dim m_dt4 As New DataTable
        Dim m_dr As DataRow
        Dim m_sql As String

        'Formgröße und Position immer wie beim Aufruf
        '--------------------------------------------
        Me.Location = GLobalLocation

        If DinPart = 4 Then
            Me.TabName = "T4"
        Else        'dinpart=5
            Me.TabName = "T5"
        End If

        'Baum füllen
        '-----------
        Me.TreeLZ.BeginUpdate()
        Me.TreeLZ.Nodes.Clear()

        Dim m_iLev01Id As Integer
        Dim m_iLev02Id As Integer
        Dim m_iLev03Id As Integer
        Dim m_iLev04Id As Integer

        '1.) Alle möglichen table in DataTables einlesen  aus der Tabelle T4 z.B. alle Felder, aus dem Level01, ist kein JOIN drin
        '-------------------------------------------------
        m_sql = "SELECT Lev01.Lev01Text, " & Me.TabName & ".* FROM " _
              & Me.TabName & " INNER JOIN Lev01 ON " _
              & Me.TabName & ".Lev01ID = Lev01.Lev01ID;"
        ' The query has no ORDER BY, so the loop below depends on rows arriving grouped and
        ' ascending by Lev01ID, then Lev02ID, and so on down.
        m_dt1 = DBCommands.getDataTableFromDB(m_sql, Me.DBCom.ConNormLastannahmenDB)

        '2.) Tabellen miteinander verarbeiten, über eine einzige SQL-Anweisung geht es offensichtlich nicht ?
        '    ------------------------------------------------------------------------------------------------

        For Each m_dr In m_dt1.Rows
            ' A new top-level node is added only when the ID rises above the last one seen, and
            ' the counters start at 0. Otherwise the existing node is found by position ID - 1, so
            ' IDs must run 1, 2, 3 without gaps. Example: Lev01IDs 1, 1, 2 add node 0, reuse
            ' Nodes(0), then add node 1.
            If m_iLev01Id < m_dr("Lev01ID") Then
                m_node = Me.TreeLZ.Nodes.Add(m_dr("Lev01Text"))

                m_iLev01Id = m_dr("Lev01ID")
                ' The tag goes on a node only when no deeper level follows in this row, which
                ' makes that node the selectable leaf.
                If IsDBNull(m_dr("Lev02ID")) Then
                    m_node.Tag = m_dr("LZ") & "|" & m_dr("Verweis")
                End If

                ' Lower-level counters restart under each new parent, because child IDs are looked
                ' up as positions within that parent's own Nodes collection.
                m_iLev02Id = 0
                m_iLev03Id = 0
                m_iLev04Id = 0
            Else
                'den Knoten Level01 suchen
                m_node = Me.TreeLZ.Nodes(CType(m_dr("Lev01ID"), Integer) - 1)
            End If


            ' Same pattern one level down: m_node is now the level-1 node, so the ID - 1 lookup is
            ' relative to its children.
            If Not IsDBNull(m_dr("Lev02ID")) Then
                If m_iLev02Id < m_dr("Lev02ID") Then
                    'den Subknoten eintragen
                    m_node = m_node.Nodes.Add(m_dr("Lev02Text"))

                    m_iLev02Id = m_dr("Lev02ID")
                    If IsDBNull(m_dr("Lev03ID")) Then
                        m_node.Tag = m_dr("LZ") & "|" & m_dr("Verweis")
                    End If

                    m_iLev03Id = 0
                    m_iLev04Id = 0
                Else
                    'den Subknoten Level02 suchen
                    m_node = m_node.Nodes(CType(m_dr("Lev02ID"), Integer) - 1)
                End If
            End If

            If Not IsDBNull(m_dr("Lev03ID")) Then
                If m_iLev03Id < m_dr("Lev03ID") Then
                    'den Subsubknoten eintragen
                    m_node = m_node.Nodes.Add(m_dr("Lev03Text"))

                    m_iLev03Id = m_dr("Lev03ID")
                    If IsDBNull(m_dr("Lev04ID")) Then
                        m_node.Tag = m_dr("LZ") & "|" & m_dr("Verweis")
                    End If

                    m_iLev04Id = 0
                Else
                    'den Subsubknoten Lev03 suchen
                    m_node = m_node.Nodes(CType(m_dr("Lev03ID"), Integer) - 1)
                End If
            End If

            If Not IsDBNull(m_dr("Lev04ID")) Then
                If m_iLev04Id < m_dr("Lev04ID") Then
                    'den Subsubsubknoten eintragen
                    m_node = m_node.Nodes.Add(m_dr("Lev04Text"))

                    m_iLev04Id = m_dr("Lev04ID")
                    ' Level 4 is the deepest level, so every node created here is a leaf and
                    ' always gets the tag.
                    m_node.Tag = m_dr("LZ") & "|" & m_dr("Verweis")
                Else
                    'den Subsubsubknoten Lev04 suchen
                    m_node = m_node.Nodes(CType(m_dr("Lev04ID"), Integer) - 1)
                End If
            End If

        Next

        Me.TreeLZ.EndUpdate()

    End Sub

    Private Sub btn_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_01.Click

        'T4: DinPart = 4
        'T5: DinPart = 5

        If Me.GlobalString01 = "4" Then
            ' T4 callers get only the LZ value, while T5 callers get "LZ|Verweis", with Verweis
            ' taken from lab_03.
            GlobaleVariablen.GlobaleVariablenClass.GlobalString01 = Me.txt_02.Text
        Else        'dinpart=5
            GlobaleVariablen.GlobaleVariablenClass.GlobalString01 = Me.txt_02.Text & "|" & Me.lab_03.Text
        End If

        Me.ClosingByOkay = True
        Me.Close()

    End Sub

    Private Sub btn_02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_02.Click

        'beim Abbruch (Kreuz) wird Globalstring leer übergeben
        GlobaleVariablen.GlobaleVariablenClass.GlobalString01 = ""

    End Sub

    Private Sub TreeLZ_AfterSelect1(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeLZ.AfterSelect

        Dim m_sString01 As String
        Dim m_sString02 As String
        Dim m_iPos01 As Integer         'Position des Trennzeichens "|" in Tag

        ' Inner nodes carry no tag, so InStr returns 0 and both parts are blanked. Example: Tag
        ' "1,5|F1V0.7" gives position 4, LZ "1,5" and Verweis "F1V0.7".
        m_iPos01 = InStr(Me.TreeLZ.SelectedNode.Tag, "|")

        If m_iPos01 = 0 Then
            m_sString01 = ""
            m_sString02 = ""
        Else
            m_sString01 = Mid(Me.TreeLZ.SelectedNode.Tag, 1, m_iPos01 - 1)
            m_sString02 = Mid(Me.TreeLZ.SelectedNode.Tag, m_iPos01 + 1, Len(Me.TreeLZ.SelectedNode.Tag) - m_iPos01)
        End If

        ' FullPath joins the node texts from the root down with the tree's path separator.
        Me.txt_01.Text = Me.TreeLZ.SelectedNode.FullPath
        Me.txt_02.Text = m_sString01
        Me.lab_03.Text = m_sString02

        ' txt_03 is rebuilt from markers in Verweis: F1 and F2 each add a localized text, and V
        ' adds "sk=" with everything after the first V, all joined by ", ". For "F1V0.7" this
        ' gives the F1 text followed by ", sk=0.7".
        Me.txt_03.Text = ""

        If InStr(m_sString02, "F1") > 0 Then : Me.txt_03.Text = Me.DBCom.get_TextByTextID("01txt31F1", Me.Sprache.LandesKennungInput)
        End If
        If InStr(m_sString02, "F2") > 0 Then : Me.txt_03.Text = IIf(Me.txt_03.Text = "", "", Me.txt_03.Text & ", ") & Me.DBCom.get_TextByTextID("01txt31F2", Me.Sprache.LandesKennungInput)
        End If
        If InStr(m_sString02, "V") > 0 Then : Me.txt_03.Text = IIf(Me.txt_03.Text = "", "", Me.txt_03.Text & ", ") & "sk" & "=" & _
                                                               Mid(m_sString02, InStr(m_sString02, "V") + 1, Len(m_sString02) - InStr(m_sString02, "V"))
        End If

    End Sub

End Class

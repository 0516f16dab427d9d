' Fills a tree view from the Data_EC1_F table and lets the user pick one entry, exposing its WLZ,
' SLZ and additional text through public properties. Rows are grouped into up to three levels by
' their Lev01Text, Lev02Text and Lev03Text columns. Each entry node that carries values stores
' them as "WLZ|SLZ|Zusatz" in its Tag. Selecting a node splits that Tag back, shows the path and
' values in labels, and enables the OK button only when both WLZ and SLZ are filled. DBCom and
' Sprache must be assigned before the form loads, because Load reads its label texts and the tree
' data through them.
Imports MyDBCom
Imports GlobaleVariablen
Imports NormEinstellungen.NormEinstellungenClass

Public Class frm_EC1_34

#Region "Eigenschaften / Properties"
    Public Property DBCom As MyDBCom.DBCommands
    Public Property Sprache As MyDBCom.Spracheinstellungen
    Public ReadOnly Property GlobalString01 As String
        Get
            GlobalString01 = GlobaleVariablenClass.GlobalString01
        End Get
    End Property
    Public ReadOnly Property GLobalLocation As Point
        Get
            GLobalLocation = GlobaleVariablenClass.GLobalLocation
        End Get
    End Property

    ''' <summary>
    ''' Set by node selection, not by Load; the caller reads them after the form closes.
    ''' </summary>
    Public Property WLZ As String
    Public Property SLZ As String
    Public Property vb0 As String
    Public Property ZusatzText As String
    Public Property HueNN As Integer
#End Region

    Private ClosingByOkay As Boolean = False
    ''' <summary>
    ''' Pixel offsets used by Resize: dyBtn is the distance from the form's bottom edge to the
    ''' button tops, dyCon the gap between tree and buttons, and dxTree the width the tree gives up
    ''' to the form border.
    ''' </summary>
    Private dyBtn As Single = 74
    Private dyCon As Single = 6
    Private dxTree As Single = 21

    Private Sub frm_EC1_34_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Cursor = Cursors.WaitCursor

        Me.Text = "EN 1991-1-3/4 ("

        lab_01.Text = DBCom.get_TextByTextID("M01-D-0002", Sprache.LandesKennungInput)
        lab_02.Text = ""

        lab_03.Text = DBCom.get_TextByTextID("M01-P-0040", Sprache.LandesKennungInput)
        lab_04.Text = ""

        lab_05.Text = DBCom.get_TextByTextID("01lab35h", Sprache.LandesKennungInput)
        lab_06.Text = ""

        lab_07.Text = ""
        lab_08.Text = ""

        btn_01.Text = Me.DBCom.get_TextByTextID("LoadViewer06", Sprache.LandesKennungInput) 'Button "OK"
        btn_02.Text = Me.DBCom.get_TextByTextID("LoadViewer07", Sprache.LandesKennungInput) 'Button "Cancel"

        get_LZStructureIntoTree()

        Me.Cursor = Cursors.Default
        ' OK starts disabled and only the AfterSelect handler can enable it.
        btn_01.Enabled = False
    End Sub

    Private Sub frm_EC1_34_Resize(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MyBase.Resize
        btn_01.Left = CSng(2)                 ' Verschieben
        btn_01.Top = CInt(Me.Height - dyBtn)  ' Verschieben
        btn_02.Left = CSng(197)                 ' Verschieben
        btn_02.Top = CInt(Me.Height - dyBtn)  ' Verschieben
        ' The tree fills the space above the buttons, e.g. form height 500 gives a button top of
        ' 426 and a tree height of 426 - TreeLZ.Top - 6.
        TreeLZ.Height = CInt(btn_01.Top - TreeLZ.Top - dyCon)   ' Größe ändern
        TreeLZ.Width = CInt(Me.Width - dxTree)   ' Größe ändern

    End Sub

    Private Sub get_LZStructureIntoTree()
        Dim lev01 As String = ""
        Dim lev02 As String = ""
        Dim lev03 As String = ""


        Dim DTRow As DataRow
        Dim DT As New DataTable

        Dim NodeLev01 As TreeNode
        Dim NodeLev02 As TreeNode
        Dim NodeLev03 As TreeNode
        Dim SQL As String

        Dim DBTab As String = "Data_EC1_F"

        Me.TreeLZ.BeginUpdate()
        Me.TreeLZ.Nodes.Clear()

        ' Sorting by all three text columns keeps rows of the same group adjacent, so comparing
        ' each row with the previous row's texts is enough to detect a new group; unsorted rows
        ' would create duplicate parent nodes.
        SQL = "SELECT * FROM " & DBTab & " ORDER BY " & _
              "Lev01Text, " & _
              "Lev02Text, " & _
              "Lev03Text;"

        DT = DBCommands.getDataTableFromDB(SQL, DBCom.ConNormLastannahmenDB)

        For Each DTRow In DT.Rows

            If Not DTRow("Lev01Text") = lev01 Then
                NodeLev01 = Me.TreeLZ.Nodes.Add(CStr(DTRow("Lev01Text")), _
                                                CStr(DTRow("Lev01Text")))
                lev01 = DTRow("Lev01Text")
                ' Resetting lev02 makes sure the first second-level text under a new top node is
                ' always added, even if it equals the last one under the previous top node.
                lev02 = ""
                ' Only a node without children gets real values; group nodes get "||", which
                ' splits into three empty parts so selecting them passes the length check but
                ' keeps OK disabled.
                If DTRow("Lev02Text") = "" Then
                    NodeLev01.Tag = DTRow("WLZ") & "|" & _
                                    DTRow("SLZ") & "|" & _
                                    DTRow("Zusatz")
                Else
                    NodeLev01.Tag = "||"
                End If
            End If
            If Not DTRow("Lev02Text") = "" Then
                If Not DTRow("Lev02Text") = lev02 Then
                    NodeLev02 = NodeLev01.Nodes.Add(CStr(DTRow("Lev02Text")), _
                                                    CStr(DTRow("Lev02Text")))
                    lev02 = DTRow("Lev02Text")
                    If DTRow("Lev03Text") = "" Then
                        NodeLev02.Tag = DTRow("WLZ") & "|" & _
                                        DTRow("SLZ") & "|" & _
                                        DTRow("Zusatz")
                    Else
                        NodeLev02.Tag = "||"
                    End If
                End If
            End If
            ' Third-level rows are not checked for change: every row with a Lev03Text adds a leaf
            ' under the most recent second-level node.
            If Not DTRow("Lev03Text") = "" Then
                NodeLev03 = NodeLev02.Nodes.Add(CStr(DTRow("Lev03Text")), _
                                                CStr(DTRow("Lev03Text")))
                lev03 = DTRow("Lev03Text")
                NodeLev03.Tag = DTRow("WLZ") & "|" & _
                                DTRow("SLZ") & "|" & _
                                DTRow("Zusatz")

            End If
        Next

        Me.TreeLZ.EndUpdate()

    End Sub

    Private Sub btn_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_01.Click
    End Sub

    Private Sub btn_02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_02.Click

    End Sub

    Private Sub TreeLZ_AfterSelect1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeLZ.AfterSelect
        Dim con() As String

        '-----------------------------------------
        'Splitten der Tagbezeichnung
        '-----------------------------------------
        'UBound enthält die Anzahl der zu splittenden Dateien.
        '(-1)= empty; (0)=1-Datei; (1)=2-Dateien; (2)=3-Dateien etc.)
        con = Split(TreeLZ.SelectedNode.Tag, "|")
        ' A Tag with fewer than three parts leaves the labels, properties and OK button as they
        ' were.
        If UBound(con) < 2 Then
            Exit Sub
        Else
            lab_02.Text = TreeLZ.SelectedNode.FullPath
            Me.WLZ = con(0)
            lab_04.Text = WLZ
            Me.SLZ = con(1)
            lab_06.Text = SLZ
            Me.ZusatzText = con(2)
            lab_08.Text = con(2)


            ' For a group node the Tag "||" yields WLZ = "" and SLZ = "", so OK is disabled.
            If WLZ = "" Or SLZ = "" Then
                btn_01.Enabled = False
            Else
                btn_01.Enabled = True
            End If
        End If

        '-----------------------------------------
        'Zuweisung des Wertes vb0
        '-----------------------------------------
        Select Case CurrentNorm.KennungNAD_EC1
            Case "XX"
                '-----------------------------------------
            Case "D" 'Deutschland
                '-----------------------------------------
            Case "F" 'Frankreich
                '-----------------------------------------
                Select Case Me.WLZ
                    Case "1"
                        vb0 = "22.0"
                    Case "2"
                        vb0 = "24.0"
                    Case "3"
                        vb0 = "26.0"
                    Case "4"
                        vb0 = "28.0"
                    Case "5"
                        vb0 = "36.0"
                    Case "6"
                        vb0 = "17.0"
                    Case "7"
                        vb0 = "32.0"
                    Case "8"
                        vb0 = "34.0"
                    Case Else
                End Select
            Case "A" 'Österreich
                '-----------------------------------------
            Case "I" 'Italien
                '-----------------------------------------
            Case Else
                '-----------------------------------------
        End Select

    End Sub
End Class

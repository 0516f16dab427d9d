Namespace ConMenuGrp
    ''' <summary>
    ''' Context menu of the load groups (Tab_LoadGrp). Picking a group raises MyValueChanged.
    ''' </summary>
    Public Class MyContextMenuGrp
        Inherits UserControl

        Private Gruppen As DataTable
        Private Sprache As String

        Public Event MyValueChanged(ByVal MyGrpID As Integer, ByVal MyGrpText As String)

        Public Sub InitialisizeGroups(ByVal ConnectionString As String, ByVal CurLanguageKZ As String)
            Sprache = CurLanguageKZ
            Gruppen = MyDBCom.DBCommands.getDataTableFromDB("SELECT GrpID, " & Sprache & " FROM Tab_LoadGrp ORDER BY GrpID;", New OleDb.OleDbConnection(ConnectionString))
            ContextMenu = New ContextMenu
            For Each Zeile As DataRow In Gruppen.Rows
                Dim ID As Integer = CInt(Zeile("GrpID"))
                ContextMenu.MenuItems.Add(ID.ToString("00") & " " & CStr(Zeile(Sprache)), Sub() RaiseEvent MyValueChanged(ID, CStr(Zeile(Sprache))))
            Next
        End Sub

        ''' <summary>Sets GrpID and the group's text; an unknown ID keeps the text as it is.</summary>
        Public Sub ExternSelectionGrp(ByVal CurGrpID As Integer, ByRef GrpID As Integer, ByRef GrpText As String)
            GrpID = CurGrpID
            For Each Zeile As DataRow In Gruppen.Select("GrpID=" & CurGrpID)
                GrpText = CStr(Zeile(Sprache))
            Next
        End Sub
    End Class
End Namespace

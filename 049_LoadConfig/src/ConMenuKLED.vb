Namespace ConMenuKLED
    ''' <summary>
    ''' Context menu of the actions (Tab_Einwirkungen), one submenu per load duration class (LED).
    ''' Picking an action raises MyValueChanged with the action and its class; the group goes back
    ''' to group 0.
    ''' </summary>
    Public Class MyContextMenu_KLED
        Inherits UserControl

        ''' <summary>
        ''' InitialisizeEinwirkungen must run after DBCom is set: it loads the actions sorted by
        ''' LED, the text of group 0 and the class names, then builds one submenu per class met
        ''' among the actions. A click calls Auswahl with the action's EinwirkungID, which looks the
        ''' action up again through ExternSelectionKLED_byListID and raises the event with the
        ''' filled values. Einwirkungen, KLED_Namen and Grp0_Text are filled by the initialisation
        ''' and read by every later lookup.
        ''' </summary>
        Private Einwirkungen As DataTable
        ''' <summary>
        ''' Slots 1 to 5 hold the class names from the text IDs 000KLED1 to 000KLED5; slot 0 stays
        ''' empty.
        ''' </summary>
        Private KLED_Namen(5) As String
        Private Grp0_Text As String = ""

        Public Event MyValueChanged(ByVal CurKLED_ID As Integer, ByVal CurKLED_Text As String, ByVal CurKLED_ListID As Integer, _
                                    ByVal CurKLED_ListText As String, ByVal CurGrp_ID As Integer, ByVal CurGrp_Text As String)

        Private _DBCom As MyDBCom.DBManagement
        Public Property DBCom() As MyDBCom.DBManagement
            Get
                Return _DBCom
            End Get
            Set(ByVal Value As MyDBCom.DBManagement)
                _DBCom = Value
            End Set
        End Property

        Public Sub InitialisizeEinwirkungen()
            Dim Sprache As String = DBCom.KennungSpracheInput
            Einwirkungen = DBCom.getDataTableFromDB("SELECT EinwirkungID, TextID, LED FROM Tab_Einwirkungen ORDER BY LED, EinwirkungID;", DBCom.DB_MainSystem)
            Dim Grp0 As DataTable = DBCom.getDataTableFromDB("SELECT " & Sprache & " FROM Tab_LoadGrp WHERE GrpID=0;", DBCom.DB_MainSystem)
            ' Without a group-0 row, Grp0_Text stays empty and every event reports an empty group
            ' text.
            If Grp0.Rows.Count > 0 Then Grp0_Text = CStr(Grp0.Rows(0)(0))
            ContextMenu = New ContextMenu
            For LED As Integer = 1 To 5
                KLED_Namen(LED) = DBCom.TextByTextID("000KLED" & LED, Sprache)
            Next
            For Each Zeile As DataRow In Einwirkungen.Rows
                Dim LED As Integer = CInt(Zeile("LED"))
                Dim Untermenue As MenuItem = Nothing
                ' Submenus are matched by their shown name, so two classes with the same name text
                ' would share one submenu.
                For Each Item As MenuItem In ContextMenu.MenuItems
                    If Item.Text = KLED_Namen(LED) Then Untermenue = Item
                Next
                If Untermenue Is Nothing Then Untermenue = ContextMenu.MenuItems.Add(KLED_Namen(LED))
                ' Read into a local for each row, so each click handler keeps its own ID.
                Dim ListID As Integer = CInt(Zeile("EinwirkungID"))
                Untermenue.MenuItems.Add(DBCom.TextByTextID(CStr(Zeile("TextID")), Sprache), Sub() Auswahl(ListID))
            Next
        End Sub

        Private Sub Auswahl(ByVal ListID As Integer)
            Dim KLED_ID As Integer, KLED_Text As String = "", ListText As String = "", GrpID As Integer, GrpText As String = ""
            ' ListID goes in ByRef and is set again to the same ID when found; for an unknown ID
            ' every value keeps its default (0 or empty) and the event still fires.
            ExternSelectionKLED_byListID(ListID, KLED_ID, KLED_Text, ListID, ListText, GrpID, GrpText)
            RaiseEvent MyValueChanged(KLED_ID, KLED_Text, ListID, ListText, GrpID, GrpText)
        End Sub

        ''' <summary>
        ''' Fills the class, the action and group 0 for the action with that EinwirkungID; an
        ''' unknown ID leaves the values as they are.
        ''' </summary>
        Public Sub ExternSelectionKLED_byListID(ByVal CurListID As Integer, ByRef KLED_ID As Integer, ByRef KLED_Text As String, _
                                                ByRef KLED_ListID As Integer, ByRef KLED_ListText As String, _
                                                ByRef GrpID As Integer, ByRef GrpText As String)
            ' A numeric filter such as "EinwirkungID=7"; if several rows match, the last one sets
            ' the values.
            For Each Zeile As DataRow In Einwirkungen.Select("EinwirkungID=" & CurListID)
                KLED_ID = CInt(Zeile("LED"))
                ' The class name comes from the cached KLED_Namen, not from a new text lookup.
                KLED_Text = KLED_Namen(KLED_ID)
                KLED_ListID = CurListID
                KLED_ListText = DBCom.TextByTextID(CStr(Zeile("TextID")), DBCom.KennungSpracheInput)
                GrpID = 0
                GrpText = Grp0_Text
            Next
        End Sub
    End Class
End Namespace

''' <summary>
''' Einwirkungen nach EC5 Abschnitt 2 (Tabelle Tab_Einwirkungen): Klasse der Lasteinwirkungsdauer,
''' Lastgruppe (Ursprung) und Kombinationsbeiwerte, Text in der Ausgabesprache.
''' </summary>
Public Class Statik_EC5_Abs2
    ''' <summary>
    ''' The constructor fills this once, in table row order. A later change of the output language
    ''' does not update the texts.
    ''' </summary>
    Private MyList As New List(Of Statik_EC5_Abs2_Einwirkungen)

    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        Dim CurDataTable As DataTable = CurDBControl.getDataTableFromDB("SELECT * FROM Tab_Einwirkungen;", CurDBControl.DB_MainSystem)
        For Each CurRow As DataRow In CurDataTable.Rows
            Dim CurEinwirkung As New Statik_EC5_Abs2_Einwirkungen
            ' CInt and CSng throw on NULL cells, so every row needs all of these columns filled.
            CurEinwirkung.EinwirkungID = CInt(CurRow.Item("EinwirkungID"))
            CurEinwirkung.EinwirkungText = CurDBControl.get_TextByTextID(CStr(CurRow.Item("TextID")), CurDBControl.KennungSpracheOutput)
            CurEinwirkung.KLED_ID = CInt(CurRow.Item("LED"))
            CurEinwirkung.LastGruppenID = CInt(CurRow.Item("OriginID"))
            CurEinwirkung.Xi0 = CSng(CurRow.Item("xi0"))
            CurEinwirkung.Xi1 = CSng(CurRow.Item("xi1"))
            CurEinwirkung.Xi2 = CSng(CurRow.Item("xi2"))
            MyList.Add(CurEinwirkung)
        Next
    End Sub

    ''' <summary>
    ''' Die Einwirkung mit der EinwirkungID ID, sonst Nothing.
    ''' </summary>
    Public Function get_EinwirkungByID(ByVal ID As Integer) As Statik_EC5_Abs2_Einwirkungen
        ' If IDs repeat, the first match in row order is returned.
        Return MyList.Find(Function(e) e.EinwirkungID = ID)
    End Function
End Class

Public Class Statik_EC5_Abs2_Einwirkungen
    Public EinwirkungID As Integer
    Public EinwirkungText As String
    ''' <summary>
    ''' KLED_ID is read from the column LED, and LastGruppenID from the column OriginID.
    ''' </summary>
    Public KLED_ID As Integer
    Public LastGruppenID As Integer
    Public Xi0 As Single
    Public Xi1 As Single
    Public Xi2 As Single
End Class

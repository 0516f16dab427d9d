''' <summary>
''' Holds every row of Tab_Einwirkungen as a StandardLoadEffect, with the category name in the
''' output language.
''' </summary>
Public Class ListOfStandardLoadEffects

    Private MyList As New List(Of StandardLoadEffect)

    ''' <summary>
    ''' Looks up by the effect's Index, not by list position, and returns Nothing when no entry
    ''' matches.
    ''' </summary>
    Default Public ReadOnly Property StandardLoadEffects(ByVal Index As Integer) As StandardLoadEffect
        Get
            Return Me.ListElement(Index)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Me.MyList.Count
        End Get
    End Property

    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)


        'In dieser Prozedur werden alle Einträge aus der Datenbank-Tabelle "Tab_Einwirkungen" gelesen
        'und in die Collection(Liste) eingetragen. Als Sprachkennung wird dabei die Benutzer-
        'spracheingestellung verwendet.

        'Dabei werden wie folgt vorgegangen:
        'Für die fünf Einwirkungskategorien Ständige-, Nutz-, Schnee-, Wind- und Temperaturlasten
        'wird zunächst die jeweilige Kategoriebezeichnung als N-Tupel aufgebaut. Der Index entspricht
        'der LED-Nummer.

        'Für Ständige Lasten (LED = 1): Index = 1
        'Für Nutzlasten (LED=2): Index=2
        'Für Schneelasten (LED=3): Index=3
        'Für Windlasten (LED=4): Index=4
        'Für Temperaturlasten (LED=5): Index=5

        'Es werden die Einwirkungen aus der Datenbank gelesen. Die Einwirkungen werden durchlaufen.

        Dim CurEinwirkung As StandardLoadEffect
        Dim CurRow As DataRow
        Dim CurDataTable As DataTable

        Dim strSQL As String = "SELECT * FROM Tab_Einwirkungen;"

        CurDataTable = CurDBControl.getDataTableFromDB(strSQL, CurDBControl.DB_MainSystem)


        ' Slot 0 stays empty so the LED value from the table indexes the name directly. An LED
        ' outside 0 to 5 throws.
        Dim LED_NAME As String() = New String(5) {}


        LED_NAME(0) = ""
        LED_NAME(1) = CurDBControl.get_TextByTextID("000KLED1", CurDBControl.KennungSpracheOutput)
        LED_NAME(2) = CurDBControl.get_TextByTextID("000KLED2", CurDBControl.KennungSpracheOutput)
        LED_NAME(3) = CurDBControl.get_TextByTextID("000KLED3", CurDBControl.KennungSpracheOutput)
        LED_NAME(4) = CurDBControl.get_TextByTextID("000KLED4", CurDBControl.KennungSpracheOutput)
        LED_NAME(5) = CurDBControl.get_TextByTextID("000KLED5", CurDBControl.KennungSpracheOutput)



        For Each CurRow In CurDataTable.Rows

            ' A null column value fails the conversion and aborts the whole read.
            CurEinwirkung = New StandardLoadEffect(CInt(CurRow.Item("EinwirkungID")), CStr(CurRow.Item("TextID")), _
               CInt(CurRow.Item("LED")), LED_NAME(CInt(CurRow.Item("LED"))), CSng(CurRow.Item("xi0")), CSng(CurRow.Item("xi1")), _
               CSng(CurRow.Item("xi2")), CInt(CurRow.Item("OriginID")))

            MyList.Add(CurEinwirkung)

        Next CurRow


    End Sub

    Private ReadOnly Property ListElement(ByVal CurIndex As Integer) As StandardLoadEffect
        Get
            Dim CurElement As StandardLoadEffect

            ' This is a linear scan; with duplicate Index values the first added entry wins.
            For Each CurElement In Me.MyList
                If CurElement.Index = CurIndex Then
                    Return CurElement
                End If
            Next
            Return Nothing
        End Get
    End Property


End Class

Imports MyDBCom

''' <summary>
''' Same lookup as ClassMyMsgBox, but the connection and language column come from the DBManagement
''' object.
''' </summary>
Public Class MessageManagement

    'Das Datenbank Objekt MyBDControl, von der Klasse DBManagement, wird dieser Klasse PRIVAT übergeben.
    Private MyDBControl As DBManagement

    'Beim Initialisisren dieser Klasse muss ein Parameter mitgegeben werden, nähmlich ein Datenbank Verwaltungs Objekt (DBManagement)
    'mit welchem wir diese Klasse auf die Datenbank so richtig Scharf machen.
    Sub New(ByVal DBControl As DBManagement)

        'Wir holen uns die Manage Class der aktuellen DB und übernehmen die Controle
        MyDBControl = DBControl

    End Sub

    ''' <summary>
    ''' Dieser Procedur können unterschiedliche Parameter übergeben werden.
    ''' Der 1. Parameter entscheidet welche MessageBox aufgerufen werden soll.
    ''' Der 2. - 10. Parameter sind optional und werden für die MessageBox-Parameter gebraucht.
    ''' Es können pro aufBox 9 Parameter angegeben werden bis die "Katze" erscheint!
    ''' </summary>
    Public Function ShowMyMessage(ByVal ParamArray MsgParaList As Object()) As DialogResult

        'Variablen Definition
        Dim Counter As Integer                'Loop-Counter
        Dim MsgIndex As Integer               'Nummer für die MessageBox
        Dim MsgTable As DataTable             'Daten der MessageBox aus DB
        Dim MsgBtns As MessageBoxButtons      'Buttons für die MessageBox
        Dim MsgIcon As MessageBoxIcon         'Icon für die MessageBox
        Dim MsgTitel As String                'Titel-Text
        Dim MsgText As String                 'Meldung-Text
        Dim LanguageTitelIndex As String      'Zuweisung welche Meldung (Sprache) aus der DB geholt wird.
        Dim LanguageMsgIndex As String        'Zuweisung welche Meldung (Sprache) aus der DB geholt wird.

        'Index holen
        MsgIndex = MsgParaList(0)
        ' ORDER BY ZeilenNr fixes the line order of multi-line messages.
        MsgTable = MyDBControl.getDataTableFromDB("SELECT * FROM Tab_MessageBox WHERE MsgIndex=" & MsgIndex & " ORDER BY ZeilenNr;", MyDBControl.DB_MainSystem)

        ' Only the first row supplies title, icon and buttons. If no rows exist for the message
        ' number, Rows(0) throws.
        LanguageTitelIndex = MsgTable.Rows(0)("Titel")
        ' The language code names the column to select and to read back. Quotes in the text index
        ' are doubled to stay inside the SQL literal.
        MsgTitel = MyDBControl.getDataTableFromDB("SELECT " & MyDBControl.KennungSpracheInput & " FROM Tab_Language WHERE TextIndex='" & Replace(LanguageTitelIndex, "'", "''") & "';", MyDBControl.DB_MainSystem).Rows(0).Item(MyDBControl.KennungSpracheInput)
        ' Stored as numeric MessageBoxIcon and MessageBoxButtons values.
        MsgIcon = MsgTable.Rows(0)("IconNr")
        MsgBtns = MsgTable.Rows(0)("BtnNr")
        LanguageMsgIndex = MsgTable.Rows(0).Item("Meldung")
        MsgText = MyDBControl.getDataTableFromDB("SELECT " & MyDBControl.KennungSpracheInput & " FROM Tab_Language WHERE TextIndex='" & Replace(LanguageMsgIndex, "'", "''") & "';", MyDBControl.DB_MainSystem).Rows(0).Item(MyDBControl.KennungSpracheInput)

        ' Starting at 1 skips the row already read. Each further row adds one CRLF-separated line.
        For Counter = 1 To MsgTable.Rows.Count - 1
            LanguageMsgIndex = MsgTable.Rows(Counter)("Meldung")
            MsgText = MsgText & vbCrLf & MyDBControl.getDataTableFromDB("SELECT " & MyDBControl.KennungSpracheInput & " FROM Tab_Language WHERE TextIndex='" & Replace(LanguageMsgIndex, "'", "''") & "';", MyDBControl.DB_MainSystem).Rows(0).Item(MyDBControl.KennungSpracheInput)
        Next

        'Falls wir parameter an die Message Box weitergeben sollen wird dies hier ausgeführt.
        Counter = 1
        ' Placeholders are filled left to right with arguments 1, 2 and so on. The loop stops when
        ' either runs out, leaving unmatched placeholders as literal text.
        Do While InStr(MsgText, "[#VAR#]") <> 0 AndAlso Counter <= UBound(MsgParaList)
            ' Count 1 replaces only the first occurrence, so "[#VAR#]/[#VAR#]" with (12, "A", "B")
            ' gives "A/B".
            MsgText = Replace(MsgText, "[#VAR#]", MsgParaList(Counter), 1, 1)
            Counter += 1
        Loop

        ' Returns the button the user clicked.
        ShowMyMessage = MessageBox.Show(MsgText, MsgTitel, MsgBtns, MsgIcon)

    End Function

End Class

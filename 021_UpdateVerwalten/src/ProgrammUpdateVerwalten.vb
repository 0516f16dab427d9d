Imports System.Xml
Imports System.Math
Imports System.Net
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Security.Cryptography
Imports MyMsgBox
Imports MyDBCom
Imports OleDb

Partial Public Class ProgrammUpdateVerwalten

    Public Enum SearchResult
        No = 0
        Yes = 1
        Err = 3
    End Enum

#Region "Events"
    Public Event DownloadIsComplete(ByVal Sender As Object)
    Public Event SchliesseProgramm(ByVal Sender As Object)
#End Region

#Region "Variablen"
    Private _ServerName As String
    Private _FIRM As String = "TORDETRO"
    Private _VersionFromUpdate As New Version("1.01.00")
    Private _SpracheFromUpdate As String
    Private _AktuelleVersion As Version
    Private _MyPath As String
    Private _ManuellerStart As Boolean = False
    Private _Dial As New MyMsgBox.ClassMyMsgBox
    Private _DiaResult As DialogResult
    Private _DBCom As MyDBCom.DBCommands
    Private _LandesKennungInput As String
    Private _XmlDoc As XmlDocument
    Private _Path As String
    Private _VersionsUrl As String
    Private _BuildUrl As String
    Private _Remote As Boolean
    Private _DifDays As Integer
    Private _DifDaysComp As Integer = 10
    Private _SaveAsDialog As Boolean
    Private _SFD As New SaveFileDialog
    Private _DownloadErfolgreich As Boolean = False
    Private _TempFile As String
    Private _Delay As Integer = 0
    Private _Downloader As MyHttpDownloader
    Private _LocaleUpdatePath As String
    Private _SaveAbgebrochen As Boolean
    Private _BenutzeUpdateVerwalten As Boolean
#End Region

#Region "Wichtige Objekte"

    Public Property ServerName() As String
        Get
            Return _ServerName
        End Get
        Set(ByVal value As String)
            _ServerName = value
        End Set
    End Property

    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
            _FIRM = _DBCom.FIRM
            _MyPath = _DBCom.MyPath
        End Set
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    Public ReadOnly Property MyPath() As String
        Get
            Return _MyPath
        End Get
    End Property

#End Region

#Region "Properties"
    
    Public Property AktuelleVersion() As Version
        Get
            Return _AktuelleVersion
        End Get
        Set(ByVal value As Version)
            _AktuelleVersion = value
        End Set
    End Property

    Public Property VersionFromUpdate() As Version
        Get
            Return _VersionFromUpdate
        End Get
        Set(ByVal value As Version)
            _VersionFromUpdate = value
        End Set
    End Property

    Public Property SpracheFromUpdate() As String
        Get
            Return _SpracheFromUpdate
        End Get
        Set(ByVal value As String)
            _SpracheFromUpdate = value
        End Set
    End Property

    Public Property ManuellerStart() As Boolean
        Get
            Return _ManuellerStart
        End Get
        Set(ByVal value As Boolean)
            _ManuellerStart = value
        End Set
    End Property


    Public ReadOnly Property Dial() As MyMsgBox.ClassMyMsgBox
        Get
            Return _Dial
        End Get
    End Property

    Public Property DiaResult() As DialogResult
        Get
            Return _DiaResult
        End Get
        Set(ByVal value As DialogResult)
            _DiaResult = value
        End Set
    End Property

    Public ReadOnly Property LandesKennungInput() As String
        Get
            Return _LandesKennungInput
        End Get
    End Property

    Public ReadOnly Property XmlDoc() As XmlDocument
        Get
            Return _XmlDoc
        End Get
    End Property

    Public Property Path() As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = value
        End Set
    End Property

    Public Property VersionsUrl() As String
        Get
            Return _VersionsUrl
        End Get
        Set(ByVal value As String)
            _VersionsUrl = value
        End Set
    End Property

    Public Property BuildURL() As String
        Get
            Return _BuildUrl
        End Get
        Set(ByVal value As String)
            _BuildUrl = value
        End Set
    End Property

    Public Property Remote() As Boolean
        Get
            Return _Remote
        End Get
        Set(ByVal value As Boolean)
            _Remote = value
        End Set
    End Property

    Public Property DifDays() As Integer
        Get
            Return _DifDays
        End Get
        Set(ByVal value As Integer)
            _DifDays = value
        End Set
    End Property

    Public Property DifDaysComp() As Integer
        Get
            Return _DifDaysComp
        End Get
        Set(ByVal value As Integer)
            _DifDaysComp = value
        End Set
    End Property

    Public Property SaveAsDialog() As Boolean
        Get
            Return _SaveAsDialog
        End Get
        Set(ByVal value As Boolean)
            _SaveAsDialog = value
        End Set
    End Property

    Public Property DownloadErfolgreich() As Boolean
        Get
            Return _DownloadErfolgreich
        End Get
        Set(ByVal value As Boolean)
            _DownloadErfolgreich = value
        End Set
    End Property

    Public Property TempFile() As String
        Get
            Return _TempFile
        End Get
        Set(ByVal value As String)
            _TempFile = value
        End Set
    End Property

    Public Property Delay() As Integer
        Get
            Return _Delay
        End Get
        Set(ByVal value As Integer)
            _Delay = value
        End Set
    End Property

    Public Property LocaleUpdatePath() As String
        Get
            Return _LocaleUpdatePath
        End Get
        Set(ByVal value As String)
            _LocaleUpdatePath = value
        End Set
    End Property


    Public Property SaveAbgebrochen() As Boolean
        Get
            Return _SaveAbgebrochen
        End Get
        Set(ByVal value As Boolean)
            _SaveAbgebrochen = value
        End Set
    End Property

    Public ReadOnly Property BuildFileName() As String
        Get
            Dim url As String = _BuildUrl
            Dim teile() As String
            teile = url.Split("/"c)
            Return teile(teile.GetUpperBound(0))
        End Get
    End Property

    Public ReadOnly Property BuildFileExtention() As String
        Get
            Dim dateiName As String = BuildFileName
            Dim teile() As String
            teile = dateiName.Split("."c)
            Return "." + teile(teile.GetUpperBound(0))
        End Get
    End Property

    Public Property BenutzeUpdateVerwalten() As Boolean
        Get
            Return _BenutzeUpdateVerwalten
        End Get
        Set(ByVal value As Boolean)
            _BenutzeUpdateVerwalten = value
        End Set
    End Property

#End Region

#Region "Methoden"

    Public Sub New()

    End Sub

    Public Sub New(ByVal path As String, _
                   ByVal aktuelleVersion As Version, _
                   ByVal serverName As String, _
                   ByVal benutzeUpdateVerwalten As Boolean)

        'Aktuelle Version abrufen
        _Path = path

        _ServerName = serverName

        _AktuelleVersion = aktuelleVersion

        _XmlDoc = New XmlDocument
        _XmlDoc.XmlResolver = Nothing

        'Ist Update Manager für die Firma aktiv oder nicht
        _BenutzeUpdateVerwalten = benutzeUpdateVerwalten

        If IO.File.Exists(path) Then

            'neue Instanz von Xmldoc füllen
            XmlDoc.Load(path)

        ElseIf benutzeUpdateVerwalten Then

            'Xml File erzeugen 
            ErzeugeXml()

        End If
    End Sub


    ''' <summary>
    ''' Berechnet den Hash Wert einer Datei
    ''' </summary>
    ''' <param name="sFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MD5LocaleFileHash(ByVal sFile As String) As String

        Dim MD5CSP As New MD5CryptoServiceProvider 'Bildung des Hash-Wertes
        Dim myString As String = ""
        Dim Valtemp As String = ""
        Dim hash() As Byte

        Try
            Dim fs As New System.IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, _
                                                IO.FileShare.Read, 8192)
            MD5CSP.ComputeHash(fs)
            fs.Close()
        Catch ex As Exception
            Return myString
        End Try

        hash = MD5CSP.Hash
        For I As Integer = 0 To hash.Length - 1
            Valtemp = Hex(hash(I))
            If Len(Valtemp) = 1 Then
                Valtemp = "0" & Valtemp
            End If
            myString = myString & Valtemp
        Next
        Return myString
    End Function


    ''' <summary>
    ''' Ermittelt den Pfad in dem die Hashdatei liegt.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ErmittleHashUrl() As String

        Dim indexslash As Integer = VersionsUrl.LastIndexOf("/")
        Return VersionsUrl.Substring(0, indexslash + 1)
    End Function


    ''' <summary>
    ''' Schreibt die aktuelle Version und die Firma in die Xml Datei der aktuellen Installation.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub schreibAktuelleVersionInXml()

        If IO.File.Exists(Path) Then

            Try

                Dim sw As StreamWriter = New StreamWriter(Path, False)
                Dim xtw As XmlTextWriter = New XmlTextWriter(sw)
                Dim child As XmlNode
                Dim k As Integer = XmlDoc.ChildNodes.Item(1).ChildNodes.Count
                Dim i As Integer
                Dim copy As XmlNode

                For i = 0 To k - 1
                    If XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Equals("VERSION") Then
                        child = XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i)
                        copy = child
                        copy.InnerText = "V" + AktuelleVersion.ToString()
                        XmlDoc.ChildNodes.Item(1).ReplaceChild(child, copy)
                    End If

                    If XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Equals("FIRM") Then
                        child = XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i)
                        copy = child
                        copy.InnerText = FIRM
                        XmlDoc.ChildNodes.Item(1).ReplaceChild(child, copy)
                    End If
                Next

                XmlDoc.Save(xtw)
                xtw.Close()
                sw.Close()
            Catch ex As Exception

            End Try

        End If

    End Sub


#Region "Xml"

    ''' <summary>
    ''' Erzeugt ein Xml File
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ErzeugeXml()
        Dim attr As XmlAttribute
        Dim VERSIONNode As XmlNode
        Dim FIRMNode As XmlNode
        Dim DATUMNode As XmlNode
        Dim TAGENNode As XmlNode
        Dim rootNode As XmlNode

        If Not IO.File.Exists(Path) Then

            Try

                Dim sw As StreamWriter = New StreamWriter(Path, False)
                Dim xtw As XmlTextWriter = New XmlTextWriter(sw)

                'Xml schema festlegen
                Dim xmlDeclaration As XmlDeclaration = XmlDoc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
                XmlDoc.InsertBefore(xmlDeclaration, XmlDoc.DocumentElement)

                'Wurzelnode anlegen
                rootNode = XmlDoc.CreateElement("ROOT")
                XmlDoc.AppendChild(rootNode)

                'Childnodes einhängen
                FIRMNode = XmlDoc.CreateElement("FIRM")
                FIRMNode.InnerText = FIRM
                VERSIONNode = XmlDoc.CreateElement("VERSION")
                VERSIONNode.InnerText = "V" + AktuelleVersion.ToString()
                DATUMNode = XmlDoc.CreateElement("DATUM")
                attr = XmlDoc.CreateAttribute("LETZTE")
                attr.Value = Now.ToString()
                DATUMNode.Attributes.Append(attr)
                TAGENNode = XmlDoc.CreateElement("TAGEN")
                TAGENNode.InnerText = 0


                rootNode.PrependChild(FIRMNode)
                rootNode.AppendChild(VERSIONNode)
                rootNode.AppendChild(DATUMNode)
                rootNode.AppendChild(TAGENNode)

                XmlDoc.Save(xtw)
                xtw.Close()
                sw.Close()

            Catch ex As Exception

            End Try

        End If

    End Sub


    ''' <summary>
    ''' Schreibt die Version aus dem Update in die Xml Datei die aktuell installiert ist.
    ''' Nach diesem Schritt liegen beide Versionen auf dem selben Level.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub update_FirmUndVersionInXml()

        Try

            Dim sw As StreamWriter = New StreamWriter(Path, False)
            Dim xtw As XmlTextWriter = New XmlTextWriter(sw)
            Dim child As XmlNode
            Dim k As Integer = XmlDoc.ChildNodes.Item(1).ChildNodes.Count
            Dim i As Integer
            Dim copy As XmlNode

            For i = 0 To k - 1
                If XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Equals("VERSION") Then
                    child = XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i)
                    copy = child
                    copy.InnerText = "V" + VersionFromUpdate.ToString()
                    XmlDoc.ChildNodes.Item(1).ReplaceChild(child, copy)
                End If


                If XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Equals("FIRM") Then
                    child = XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i)
                    copy = child
                    copy.InnerText = FIRM
                    XmlDoc.ChildNodes.Item(1).ReplaceChild(child, copy)
                End If
            Next

            XmlDoc.Save(xtw)
            xtw.Close()
            sw.Close()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Nach der ersten Erinnerung. Anzahl der Tage bis zu erneuten Erinnerungen 
    ''' Eintragen der Anzahl der Tage bis zur erneuten Erinnerung.
    ''' Intervall in % der Urprünglichen Anzahl der Tage anstatt Absolutenwert in Tagen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub update_DifDaysCmpInXml(ByVal DifDaysComp As Integer)

        Try
            Dim sw As StreamWriter = New StreamWriter(Path, False)
            Dim xtw As XmlTextWriter = New XmlTextWriter(sw)
            Dim child As XmlNode
            Dim k As Integer = XmlDoc.ChildNodes.Item(1).ChildNodes.Count
            Dim i As Integer
            Dim copy As XmlNode

            For i = 0 To k - 1

                If XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Equals("TAGEN") Then
                    child = XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i)
                    copy = child
                    copy.InnerText = DifDaysComp
                    XmlDoc.ChildNodes.Item(1).ReplaceChild(child, copy)
                End If
            Next

            XmlDoc.Save(xtw)
            xtw.Close()
            sw.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Schreibt den Datum der Überprüfung in die Xml Datei der aktuellen Installation.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub update_DateUpdateSearchInXml()

        Try
            Dim sw As StreamWriter = New StreamWriter(Path, False)
            Dim xtw As XmlTextWriter = New XmlTextWriter(sw)

            Dim child As XmlNode
            Dim k As Integer = XmlDoc.ChildNodes.Item(1).ChildNodes.Count
            Dim i As Integer
            Dim copy As XmlNode

            For i = 0 To k - 1

                If XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Equals("DATUM") Then
                    child = XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i)
                    copy = child
                    copy.Attributes.Item(0).Value = Now.ToString()
                    XmlDoc.ChildNodes.Item(1).ReplaceChild(child, copy)
                End If


            Next

            XmlDoc.Save(xtw)
            xtw.Close()
            sw.Close()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Lesen aus Internet und Lokal"

    ''' <summary>
    ''' Inhalte aus dem Netz lesen
    ''' </summary>
    ''' <param name="url"></param>
    ''' <param name="zeilenIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReadInternetFile(ByVal url As String, ByVal zeilenIndex As Integer) As String
        Dim result As String = ""
        Try
            Dim req As WebRequest = WebRequest.Create(url)
            req.Method = "GET"
            Dim response As WebResponse = req.GetResponse()

            Dim reader As New StreamReader(response.GetResponseStream())

            'Zeilen überlesen bis du bei der Zeile angekommen bist die du brauchst
            For i As Integer = 1 To zeilenIndex - 1
                reader.ReadLine()
            Next

            result = reader.ReadLine() 'das brauche ich

            reader.Close()
            response.Close()
        Catch ex As Exception

        End Try
        Return result

    End Function


    Private Function ReadLocalFile(ByVal path As String, ByVal zeilenIndex As Integer) As String
        Dim result As String = ""

        Try
            Dim reader As New StreamReader(path)

            'Zeilen überlesen bis du bei der Zeile angekommen bist die du brauchst
            For i As Integer = 1 To zeilenIndex - 1
                reader.ReadLine()
            Next

            result = reader.ReadLine() 'das brauche ich
            reader.Close()
        Catch ex As Exception

        End Try
        Return result

    End Function

    Private Sub WriteLocalFile(ByVal Path As String, ByVal Inhalt As String)

        Try
            Dim wiader As New StreamWriter(Path, False)

            wiader.WriteLine(Inhalt)

            wiader.Close()
        Catch ex As Exception

        End Try

    End Sub

#End Region

    Private Function IsURLAvailable(ByVal sURL As String) As Boolean

        Try

            Dim myReq As HttpWebRequest = CType(WebRequest.Create(sURL), System.Net.HttpWebRequest)
            'Set username/password.

            With myReq
                .Proxy = System.Net.WebRequest.DefaultWebProxy
                .Credentials = System.Net.CredentialCache.DefaultCredentials
            End With

            Dim myResp As WebResponse = myReq.GetResponse

            myResp.Close()

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function InternetAvailable() As Boolean
        ' Check to see if a network connection is avaiable
        If My.Computer.Network.IsAvailable Then
            Try
                Return My.Computer.Network.Ping("www.w3.org", 500)
            Catch
                Return False
            End Try
        Else
            Return False
        End If
    End Function

#Region "Verarbeitungsprozess"

    Private Function Initialisiere() As OleDbConnection

        Dim DBCon As OleDbConnection = get_DBCon()

        get_Spracheinstellungen()

        set_MsgBox_DBundSpracheinstellungen()

        'Abrufen der Vergangenen Tage seit dem Letzten Update Versuch
        getDifDaysFromXml()

        'Abrufen der Anzahl der Tage nachdem beim Start des Updates wieder nachgefragt werden soll, sofern DifDaysCmp >= DifDays ist.
        get_DifDaysCmpFromXml()

        Return DBCon

    End Function

    Private Function get_DBCon() As OleDbConnection
        Return DBCom.ConProgrDB
    End Function

    Private Sub get_Spracheinstellungen()
        Dim Sprache As New MyDBCom.Spracheinstellungen(DBCom)
        Sprache.SpracheinstellungenLesenKennungFuerEingabe()
        _LandesKennungInput = Sprache.LandesKennungInput
    End Sub

    Private Sub set_MsgBox_DBundSpracheinstellungen()
        Dial.DBCon = DBCom.ConProgrDB
        Dial.LandesKennungInput = LandesKennungInput
    End Sub

    ''' <summary>
    ''' Berechnet die Differenz der Tage von heute zum Letzten Update.
    ''' Differenz wird in DifDays hinterlegt
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getDifDaysFromXml()
        Dim vglTime As DateTime = get_DateUpdateSearchFromXml()
        Dim timeSpan As TimeSpan = Now.Subtract(vglTime)
        DifDays = CInt(timeSpan.TotalDays)
    End Sub

    ''' <summary>
    ''' Ermittelt die Anzahl der Tage bis zu einer erneuten Erinnerung.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub get_DifDaysCmpFromXml()
        Dim k As Integer = XmlDoc.ChildNodes.Item(1).ChildNodes.Count
        Dim i As Integer

        For i = 0 To k - 1
            If XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Equals("TAGEN") Then
                DifDaysComp = Integer.Parse(XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).InnerText)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Ruft das Datum der letzten Untersuchung zur Verfügbarkeit des Updates aus der Xml Statusdatei ab.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function get_DateUpdateSearchFromXml() As DateTime
        Dim k As Integer = XmlDoc.ChildNodes.Item(1).ChildNodes.Count
        Dim i As Integer
        Dim vglTime As DateTime

        For i = 0 To k - 1

            If XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Equals("DATUM") Then
                vglTime = DateTime.Parse(XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Attributes.Item(0).Value)
            End If
        Next

        Return vglTime

    End Function


    ''' <summary>
    ''' Ermittelt die in der Xml Datei eingetragene Version
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function get_VersionFromXml() As Version
        Dim k, i As Integer
        Dim versiontemp As String
        Dim version As Version = VersionFromUpdate

        k = XmlDoc.ChildNodes.Item(1).ChildNodes.Count

        For i = 0 To k - 1

            If XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Equals("VERSION") Then
                versiontemp = XmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).InnerText.Substring(1)
                version = New Version(versiontemp)
            End If

        Next

        Return version

    End Function

    Public Sub get_UpdateVersionUndSprache()
        If Remote Then
            Try


                Dim req As WebRequest = WebRequest.Create(VersionsUrl)
                req.Method = "GET"
                Dim response As WebResponse = req.GetResponse()

                Dim reader As New StreamReader(response.GetResponseStream())

                'die erste Zeile enthält die Sprache
                SpracheFromUpdate = reader.ReadLine()

                'die zweite Zeile enthält die Versionsnummer
                VersionFromUpdate = New Version(reader.ReadLine().Substring(1)) 'v am anfang entfernen

                reader.Close()
                response.Close()
            Catch ex As Exception

            End Try
        Else
            Try

                Dim reader As New StreamReader(VersionsUrl)

                'die erste Zeile enthält die Sprache
                SpracheFromUpdate = reader.ReadLine()

                'die zweite Zeile enthält die Versionsnummer
                VersionFromUpdate = New Version(reader.ReadLine().Substring(1)) 'v am anfang entfernen

                reader.Close()
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Vergleicht die Updateversion mit der in der Xml Datei eingetragenen Version.
    ''' Rückgabe True: Updateversion ist neuer als die eingetragene Version
    ''' Rückgabe False: beide Versionen sind gleich oder die Updateversion ist älter
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function VergleicheVersion() As Boolean

        Dim vergleich As Integer = VersionFromUpdate.CompareTo(get_VersionFromXml())

        If vergleich > 0 Then
            ' updateversion ist neuer als Aktuelle Version

            Return True

        Else
            ' Versionen sind gleich oder die Installierte Version ist neuer als die Updateversion

            Return False

        End If

    End Function


    Private Function VergleicheSprachen() As Boolean


        If SpracheFromUpdate.Equals("ALL") Then

            Return True

        Else

            If SpracheFromUpdate.Equals(LandesKennungInput) Then

                Return True

            Else

                Return False

            End If

        End If

    End Function

    ''' <summary>
    ''' Zeigt den Erinnerungsdialog an
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowErinnerungsDialog(ByVal DBCon As OleDbConnection)
        Dim Erinnerungsdialog As New Erinnerungsdialog

        Erinnerungsdialog.DBCon = DBCon
        Erinnerungsdialog.LandesKennungInput = LandesKennungInput
        Erinnerungsdialog.UpdateVerw = Me

        Erinnerungsdialog.ShowDialog()
    End Sub

    Public Function ShowMyMessage(ByVal ParamArray MsgParaList As Object()) As DialogResult
        Return Dial.DiaResult(MsgParaList)
    End Function

    ''' <summary>
    ''' Überprüft ob die aktuelle Datei erfolgreich heruntergeladen worden ist.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsDateiVollstaendig(ByVal localePath As String, ByVal Url As String) As Boolean

        'Downloadvorgang erfolgreich abgeschlossen
        'Hash Wert vergleiche!!!

        If IO.File.Exists(localePath) Then

            Dim HashLocale As String = MD5LocaleFileHash(localePath).ToUpper
            Dim HashInternet As String = ReadInternetFile(Url, 1).ToUpper

            If HashLocale.Length > 0 And HashLocale.Equals(HashInternet) Then

                Return True

            Else

                Return False

            End If
        Else
            Return False
        End If

    End Function

    Private Sub localeUpdatePathErmitteln(ByVal adresseDatei As String)

        LocaleUpdatePath = ReadLocalFile(adresseDatei, 1)

    End Sub

    Public Function SearchUpdate() As SearchResult

        ' Updateversion vorhanden und Download vorhanden

        If IsURLAvailable("http://www.w3.org") Then
            Try
                If VergleicheVersion() And VergleicheSprachen() Then

                    Return SearchResult.Yes

                Else

                    Return SearchResult.No

                End If


            Catch ex As Exception
                Return SearchResult.Err
            End Try
        Else
            Return SearchResult.Err
        End If
    End Function

    Private Sub InitialiseSFD()
        _SFD.FileName = BuildFileName
        _SFD.DefaultExt = BuildFileExtention
        _SFD.Filter = " *" + BuildFileExtention + "|*" + BuildFileExtention
    End Sub

    Private Function GetRandomTempFile() As String
        Dim tempDatei As String
        Do
            tempDatei = System.IO.Path.GetTempPath() & System.IO.Path.GetRandomFileName()
        Loop Until Not System.IO.File.Exists(tempDatei)
        Return tempDatei
    End Function

#End Region

#Region "Sub Routinen"

    Private Sub ProgrammUpdateVerwalten_DownloadIsComplete(ByVal Sender As Object) Handles Me.DownloadIsComplete


        'Download war erfolgreich
        'XmlDoc Update der aktuellen Instanz
        update_FirmUndVersionInXml()

        update_DateUpdateSearchInXml()

    End Sub

    Public Sub DownloadErfolgreichBeendet(ByVal Sender As Object)

        WriteLocalFile(MyPath + "UpdateAdresse.dat", _TempFile)

        SaveAbgebrochen = False
        DownloadsVorliegen(False)

    End Sub

    Public Sub DownloadsVorliegen(ByVal schliesse As Boolean)

        Dim UrlHash As String

        If Not SaveAbgebrochen Then


            'Pfad zum Updatefile auslesen
            localeUpdatePathErmitteln(MyPath + "UpdateAdresse.dat")

            UrlHash = ErmittleHashUrl()

            If Not (LocaleUpdatePath.Equals("")) Then

                'Wenn Die ausgelesene Adresse vorhanden ist und der Hash Wert übereinstimmt
                If IsDateiVollstaendig(LocaleUpdatePath, UrlHash + "Update_md5_hash.dat") And SearchUpdate() = SearchResult.Yes Then

                    'Download ist auf der Platte vorhanden und es liegt eine neuere Version vor.

                    'Falls negativ kann es später immer noch verwendet werden
                    DiaResult = ShowMyMessage(1026)

                    If DiaResult = DialogResult.Yes Then
                        'Update kann installiert werden fogender Aufruf

                        'UpdateService Starten und dabei den Dateipfad an den Service übergeben.
                        UpdateServiceStarten(LocaleUpdatePath)

                        'DownLoadComplete Event auslösen.
                        RaiseEvent DownloadIsComplete(Me)

                    Else

                        If schliesse Then
                            'UpdateService Nicht Starten
                            'Programm schließen und dabei Pfad im Zuge von Update Verweigerung von nicht Admins übergeben
                            RaiseEvent SchliesseProgramm(Me)

                        End If

                    End If
                Else
                    'Download liegt nicht in voller größe vor oder es liegt keine neure Version vor zu ladenen.

                    If IsDateiVollstaendig(LocaleUpdatePath, UrlHash + "Update_md5_hash.dat") And SearchUpdate() = SearchResult.No Then
                        _DownloadErfolgreich = True

                        If schliesse Then

                            RaiseEvent SchliesseProgramm(Me)

                        End If

                    End If

                End If
            End If
        Else

            If schliesse Then

                RaiseEvent SchliesseProgramm(Me)

            End If

        End If

    End Sub


    Public Sub UpdateServiceStarten(ByVal UpdatePath As String)

        Dim UpdatePfad As String = UpdatePath
        UpdatePfad = UpdatePfad.Replace(" ", "!")

        Try

            Shell(MyPath + "UpdateService.exe " + UpdatePfad, AppWinStyle.NormalFocus, False)

        Catch ex As Exception

        End Try

    End Sub

    Public Sub startUpdate()

        Dim DBCon As OleDbConnection = Initialisiere() 'Version und Sprache wurden ermittelt

        If Not ManuellerStart Then

            'Pfad zum Updatefile auslesen
            localeUpdatePathErmitteln(MyPath + "UpdateAdresse.dat")

            Dim UrlHash As String = ErmittleHashUrl()

            'Wenn Die ausgelesene Adresse vorhanden ist und der Hash Wert übereinstimmt
            ' Download vorhanden und Update liegt bereit. (Download Verfügbar und Neuere Version)
            If Not (LocaleUpdatePath.Equals("")) Then

                If IsDateiVollstaendig(LocaleUpdatePath, UrlHash + "Update_md5_hash.dat") And SearchUpdate() = SearchResult.Yes Then
                    'Download ist auf der Platte vorhanden und es liegt eine neuere Version vor.
                    _DownloadErfolgreich = True

                    'Falls negativ kann es später immer noch verwendet werden
                    DiaResult = ShowMyMessage(1026)

                    If DiaResult = DialogResult.Yes Then
                        'Update kann installiert werden

                        'UpdateService Starten und dabei den Dateipfad an den Service übergeben.
                        UpdateServiceStarten(LocaleUpdatePath)

                        'DownLoadComplete Event auslösen.
                        RaiseEvent DownloadIsComplete(Me)

                    Else

                        _SaveAbgebrochen = False

                    End If

                ElseIf IsDateiVollstaendig(LocaleUpdatePath, UrlHash + "Update_md5_hash.dat") And SearchUpdate() = SearchResult.No Then

                    'Download ist auf der Platte vorhanden und es liegt keine neuere Version vor.
                    _DownloadErfolgreich = True

                ElseIf DifDaysComp >= 0 And _
                       DifDays >= 0 And _
                       DifDays >= DifDaysComp Then

                    'Updateversion immer noch nicht geladen. Abfrage ob nochmals gespeichert werden soll.
                    'Falls negativ suche starten
                    UpdateStepsInWeb(DBCon)

                Else

                    'Updateabfrage abbrechen. Erst bei Manuellem Klick auf Updateanfrage suchen.
                    'Es liegt kein Download vor und die erneute Speicherung wird verweigert. (Sie fragt kein zweites mal)
                    _SaveAbgebrochen = True

                End If
            Else

                'Updateversion oder Download noch nicht geladen. Abfrage ob nochmals gespeichert werden soll.
                'Falls negativ suche starten

                If DifDaysComp >= 0 And _
                       DifDays >= 0 And _
                       DifDays >= DifDaysComp Then

                    'Updateversion immer noch nicht geladen. Abfrage ob nochmals gespeichert werden soll.
                    'Falls negativ suche starten
                    UpdateStepsInWeb(DBCon)

                Else

                    'Updateabfrage abbrechen. Erst bei Manuellem Klick auf Updateanfrage suchen.
                    'Es liegt kein Download vor und die erneute Speicherung wird verweigert. (Sie fragt kein zweites mal)
                    _SaveAbgebrochen = True

                End If
            End If

        Else

            UpdateStepsInWeb(DBCon)

        End If

    End Sub

    Private Sub UpdateStepsInWeb(ByVal DBCon As OleDbConnection)

        'Es liegt kein Download vor und die erneute Speicherung wird verweigert. 
        'Have you been searched Continue download ?
        DiaResult = ShowMyMessage(1020, DifDays)

        If DiaResult = DialogResult.Yes Then

            'Updateversion geladen. Update starten und kennung auf heruntergeladen setzen.

            If SearchUpdate() = SearchResult.Yes Then

                Try

                    'Eine neuere Version ist im Web. Download?
                    DiaResult = ShowMyMessage(1023, VersionFromUpdate.ToString())

                    If DiaResult = DialogResult.Yes Then

                        'Download Starten
                        StarteDownload(VersionsUrl)

                    Else

                        _SaveAbgebrochen = True
                        'Erinnerungsdialog erzeugen und ihn auslösen.
                        ShowErinnerungsDialog(DBCon)

                    End If

                Catch ex As Exception
                    'Update wird Abgebrochen
                    _SaveAbgebrochen = True
                End Try
            Else

                'Update wird Abgebrochen
                _SaveAbgebrochen = True

                DiaResult = ShowMyMessage(1021)

                'Datum der neuen Suche in die Xml Datei schreiben
                update_DateUpdateSearchInXml()

            End If


        Else
            'Update wird Abgebrochen
            _SaveAbgebrochen = True
            'Erinnerungsdialog erzeugen und ihn auslösen.
            ShowErinnerungsDialog(DBCon)

        End If

    End Sub

    ''' <summary>
    ''' Initialisierung 
    ''' Es wird geprüft ob eine neue Version vorhanden ist und ob
    ''' die Sprachen übereinstimmen.
    ''' Dann wird ggfs ein Download gestartet
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub VerwalteUpdate(ByVal ManuellStart As Boolean)

        'Ermittle die Version die in der Updatedatei steht. 
        ' die aktuelle Version muss danch vergleichbar seien mit der Updateversion.

        AddHandler DownloadIsComplete, AddressOf DownloadComplete

        SaveAsDialog = True

        ManuellerStart = ManuellStart

        VersionsUrl = ServerName + "update" + FIRM + ".dat"
        Remote = True

        'Ermittelt die Version die noch im Buildprozess geschrieben wird
        get_UpdateVersionUndSprache()

        'Aktualisiere die Aktuelle Version in der Xml Statusdatei

        schreibAktuelleVersionInXml()

        startUpdate()

    End Sub


#End Region

#Region "Public Events"
    Private Sub DownloadComplete(ByVal Sender As Object)

        'Programm beenden, damit das Update ausgeführt werden kann

        Application.Exit()

    End Sub

#End Region

#End Region

End Class

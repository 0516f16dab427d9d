Partial Public Class ProgrammUpdateVerwalten

    ''' <summary>
    ''' Lädt das Update herunter, dessen Adresse in der dritten Zeile der Versionsdatei steht
    ''' (Zeile 1 Sprache, Zeile 2 Version). Ziel ist die im Speichern-Dialog gewählte Datei oder
    ''' eine zufällige Temp-Datei; nach dem Download folgt DownloadErfolgreichBeendet.
    ''' </summary>
    Private Sub StarteDownload(ByVal url As String)
        BuildURL = ReadInternetFile(url, 3)
        If SaveAsDialog Then
            InitialiseSFD()
            If _SFD.ShowDialog() <> DialogResult.OK Then
                _SaveAbgebrochen = True
                Exit Sub
            End If
            _TempFile = _SFD.FileName
        Else
            _TempFile = GetRandomTempFile()
        End If
        _Downloader = New MyHttpDownloader(BuildURL, _TempFile)
        AddHandler _Downloader.DownloadBeendet, AddressOf DownloadErfolgreichBeendet
        _Downloader.Start()
    End Sub

End Class

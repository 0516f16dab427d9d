''' <summary>
''' Lädt eine Datei per HTTP im Hintergrund in eine lokale Datei und meldet das erfolgreiche Ende.
''' </summary>
Public Class MyHttpDownloader

    Public Event DownloadBeendet(ByVal Sender As Object)

    Private WithEvents _Client As New System.Net.WebClient
    Private _Url As String
    Private _Datei As String

    Public Sub New(ByVal url As String, ByVal datei As String)
        _Url = url
        _Datei = datei
    End Sub

    Public Sub Start()
        _Client.DownloadFileAsync(New Uri(_Url), _Datei)
    End Sub

    Private Sub _Client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles _Client.DownloadFileCompleted
        If e.Error Is Nothing AndAlso Not e.Cancelled Then RaiseEvent DownloadBeendet(Me)
    End Sub

End Class

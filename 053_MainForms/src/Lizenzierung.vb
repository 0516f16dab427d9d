Namespace Global.Lizenzierung
    ''' <summary>
    ''' The licence file in the program folder and the machine's network addresses.
    ''' </summary>
    Public Class LizenzVerwaltung
        ''' <summary>
        ''' Writes the firm key and the licence text, one per line, to lizenz.pbd in Pfad (which
        ''' ends with a separator), replacing an existing file.
        ''' </summary>
        Public Shared Sub LizenzFileSchreiben(ByVal Schluessel As String, ByVal LizenzText As String, ByVal Pfad As String)
            IO.File.WriteAllLines(Pfad & "lizenz.pbd", New String() {Schluessel, LizenzText})
        End Sub

        ''' <summary>
        ''' The physical addresses of the machine's network adapters (loopback left out), as
        ''' upper-case hex digits without separators, joined in the order the system lists them.
        ''' </summary>
        Public Shared Function MacAdressFromSystem() As String
            Dim Adressen As String = ""
            For Each Adapter As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                If Adapter.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback Then
                    Adressen &= Adapter.GetPhysicalAddress().ToString()
                End If
            Next
            Return Adressen
        End Function
    End Class
End Namespace

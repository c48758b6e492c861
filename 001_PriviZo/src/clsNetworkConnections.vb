''' <summary>
''' Asks the update server (through the same WebClient path and proxy setting as the PHP calls).
''' Any HTTP answer counts as reachable; no answer at all counts as offline.
''' </summary>
Public Class clsNetworkConnections

    Public Shared Function CheckInternetConnectionIsAvailable() As Boolean
        Dim status As InternetConnectionState = InternetConnectionState.Disconnected
        Try
            Call New WebClient().DownloadString(strVerbindungsstringphpFiles)
            status = InternetConnectionState.Connected
        Catch ex As WebException When ex.Response IsNot Nothing
            status = InternetConnectionState.Connected
        Catch ex As Exception
        End Try
        Return status = InternetConnectionState.Connected
    End Function
End Class

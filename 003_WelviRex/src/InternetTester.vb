''' <summary>
''' Tests whether the internet is reachable: an HTTP HEAD request to the host (through the proxy
''' the system names, if any) has to be answered without error within the timeout.
''' </summary>
Public Class InternetTester

    Public Function Test(ByVal host As String, ByVal timeout As Integer) As Boolean
        Try
            Dim req As Net.HttpWebRequest = CType(Net.WebRequest.Create("http://" & host & "/"), Net.HttpWebRequest)
            req.Method = "HEAD"
            req.Timeout = timeout
            req.GetResponse().Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class

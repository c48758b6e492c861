''' <summary>
''' Stand-in for the vendor's web server (its PHP endpoints), reached by the programs through
''' http_proxy=http://localhost:PORT/. Start: mono WebServer.exe [PORT (8089)] [data folder
''' (env WEB_STANDIN_DATA, else $HOME/web-standin)]. It answers by the requested file name:
''' compareSaengerkreisVersions.php  -1 when version.txt offers a newer version, else 0 / 1
''' switch.php                       the credentials "user|password" from ftp.txt
''' Get_kind_of_Inst_Saengerkreis.php  kind.txt ("ja" or "nein") & "," & version.txt
''' SendMail.php                     appends the mail to mails.txt, answers OK
''' insertanm.php / updateanm.php    append the call to anmeldungen.txt, answer OK
''' SwitchWelviRex.php               always empty: the licence server stand-in refuses
''' any other file name              that file from the data folder, else 404.
''' Copied under a name ending in ".msi" it is the update installer stand-in instead: it loads
''' WelviRex.exe from this server (through http_proxy) and puts it beside itself.
''' </summary>
Module WebServer

    Private Daten As String

    Sub Main(args As String())
        If AppDomain.CurrentDomain.FriendlyName.EndsWith(".msi", StringComparison.OrdinalIgnoreCase) Then
            Call New WebClient().DownloadFile("http://www.vendor-software.example/download/WelviRex.exe", AppDomain.CurrentDomain.BaseDirectory & "WelviRex.exe")
            Return
        End If
        Daten = If(args.Length > 1, args(1), If(Environment.GetEnvironmentVariable("WEB_STANDIN_DATA"), Path.Combine(Environment.GetEnvironmentVariable("HOME"), "web-standin")))
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & If(args.Length > 0, args(0), "8089") & "/")
        listener.Start()
        Console.WriteLine("Web stand-in: " & listener.Prefixes(0) & ", data " & Daten)
        Do
            Dim ctx = listener.GetContext()
            Dim q = ctx.Request.QueryString
            Dim name = Path.GetFileName(ctx.Request.Url.AbsolutePath)
            Dim antwort As Byte() = Nothing
            Console.WriteLine(ctx.Request.Url)
            Try
                Select Case name
                    Case "compareSaengerkreisVersions.php"
                        antwort = Text(New Version(q("version")).CompareTo(New Version(Lies("version.txt"))))
                    Case "switch.php"
                        antwort = Text(Lies("ftp.txt"))
                    Case "Get_kind_of_Inst_Saengerkreis.php"
                        antwort = Text(Lies("kind.txt") & "," & Lies("version.txt"))
                    Case "SendMail.php"
                        File.AppendAllText(Path.Combine(Daten, "mails.txt"), "an: " & q("an") & vbLf & "betreff: " & q("betreff") & vbLf & "absender: " & q("absender") & vbLf & q("nachricht") & vbLf & vbLf)
                        antwort = Text("OK")
                    Case "insertanm.php", "updateanm.php"
                        File.AppendAllText(Path.Combine(Daten, "anmeldungen.txt"), name & Uri.UnescapeDataString(ctx.Request.Url.Query) & vbLf)
                        antwort = Text("OK")
                    Case "SwitchWelviRex.php"
                        antwort = Text("")
                    Case Else
                        If name <> "" AndAlso File.Exists(Path.Combine(Daten, name)) Then antwort = File.ReadAllBytes(Path.Combine(Daten, name))
                End Select
                If antwort Is Nothing Then ctx.Response.StatusCode = 404 Else ctx.Response.OutputStream.Write(antwort, 0, antwort.Length)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
                Console.WriteLine(ex.Message)
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    Private Function Lies(datei As String) As String
        Return File.ReadAllText(Path.Combine(Daten, datei)).Trim
    End Function

    Private Function Text(s As Object) As Byte()
        Return System.Text.Encoding.UTF8.GetBytes(CStr(s))
    End Function
End Module

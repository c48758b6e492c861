''' <summary>
''' Stand-in for WinSCP.com (WinSCP's console), copied as WinSCP.com and WinSCP.exe beside the
''' calling program. It reads the commands the Sftp class writes to its standard input:
''' open ... (accepted), get "remote" "local", put "local" "remote", exit; and copies the files
''' between the local path and the folder that stands for the SFTP server: env SFTP_ROOT, else
''' $HOME/sftp-standin, a remote path taken below it. Exit code 0 when every command worked, else 1.
''' </summary>
Module WinSCPcom

    Function Main() As Integer
        Dim root = If(Environment.GetEnvironmentVariable("SFTP_ROOT"), Path.Combine(Environment.GetEnvironmentVariable("HOME"), "sftp-standin"))
        Dim fehler = 0
        Dim zeile = Console.ReadLine()
        Do Until zeile Is Nothing OrElse zeile.Trim = "exit"
            Dim befehl = zeile.Trim.Split(" "c)(0)
            Dim teile = zeile.Split(""""c)
            Try
                If befehl = "get" Then
                    File.Copy(Path.Combine(root, teile(1).TrimStart("/"c)), teile(3), True)
                ElseIf befehl = "put" Then
                    Dim ziel = Path.Combine(root, teile(3).TrimStart("/"c))
                    Directory.CreateDirectory(Path.GetDirectoryName(ziel))
                    File.Copy(teile(1), ziel, True)
                End If
                Console.WriteLine(befehl & ": OK")
            Catch ex As Exception
                Console.WriteLine(befehl & ": " & ex.Message)
                fehler = 1
            End Try
            zeile = Console.ReadLine()
        Loop
        Return fehler
    End Function
End Module

''' <summary>
''' Wraps the WinSCP console client to upload and download single files over SFTP. The constructor
''' first checks that WinSCP.com and WinSCP.exe are in the application base directory. It then asks
''' WinSCP for the server's host key through GetAndStoreFingerprint and stores one complete open
''' command in _connect. UploadFile and DownloadFile each start a new hidden WinSCP.com process.
''' Each sends _connect and then a put or get line to the process's standard input, closes the
''' input, and reports the exit code as a Boolean. No process lives between calls; the only shared
''' state is the read-only _connect string.
''' </summary>
Public Class Sftp
    ''' <summary>
    ''' Holds the full WinSCP open command. It is set once in the constructor and stays empty if
    ''' either WinSCP file is missing; in that case the transfers send an empty first line instead
    ''' of an open command.
    ''' </summary>
    Private ReadOnly _connect As String = ""

    Public Sub New(host As String, username As String, password As String, Optional port As Integer = 22)
        Dim path = AppDomain.CurrentDomain.BaseDirectory
        If Not File.Exists(path & "WinSCP.com") Then Exit Sub
        If Not File.Exists(path & "WinSCP.exe") Then Exit Sub


        ' Joins host and port as WinSCP expects, e.g. example.com and 22 give example.com:22.
        Dim hostAndPort As String = host & ":" & port.ToString
        Dim fingerprint = GetAndStoreFingerprint(hostAndPort)

        _connect = "open sftp://" & username & ":" & password & "@" & host & ":" & port.ToString &
                   " -hostKey=" & Chr(34) & fingerprint & Chr(34)
    End Sub


    ''' <summary>
    ''' Assumes WinSCP.com and WinSCP.exe are placed at the same path as the calling program
    ''' </summary>
    ''' <param name="localFilePath"></param>
    ''' <param name="remoteFilePath">this are just files not directories </param>
    ''' <returns></returns>
    Public Function UploadFile(localFilePath As String, remoteFilePath As String) As Boolean
        ' Both paths are quoted so WinSCP reads a path with spaces as one argument.
        localFilePath = Chr(34) & localFilePath & Chr(34)
        remoteFilePath = Chr(34) & remoteFilePath & Chr(34)
        Try


            Dim fileName As String = AppDomain.CurrentDomain.BaseDirectory & "WinSCP.com"


            ' Redirecting input and output needs UseShellExecute False; CreateNoWindow and Hidden
            ' keep the console out of sight.
            Dim exeStartInfo As New ProcessStartInfo With {
            .FileName = fileName,
            .RedirectStandardInput = True,
            .RedirectStandardOutput = True,
            .UseShellExecute = False,
            .CreateNoWindow = True,
            .WindowStyle = ProcessWindowStyle.Hidden
        }

            Dim exeProcess As New Process With {
            .StartInfo = exeStartInfo
        }
            exeProcess.Start()

            exeProcess.StandardInput.WriteLine(_connect)
            exeProcess.StandardInput.WriteLine("put " & localFilePath & " " & remoteFilePath)
            ' Closing standard input ends the command stream, so WinSCP stops after the put
            ' instead of waiting for more lines.
            exeProcess.StandardInput.Close()

            ' The output is drained before WaitForExit so the child cannot block on a full output
            ' pipe; the text itself is discarded.
            exeProcess.StandardOutput.ReadToEnd()
            exeProcess.WaitForExit()
            ' A nonzero exit code falls through to the final Return False, and so does any
            ' exception while starting or feeding the process.
            If exeProcess.ExitCode = 0 Then Return True

        Catch ex As Exception
            Return False
        End Try

        Return False
    End Function


    ''' <summary>
    ''' Assumes WinSCP.com and WinSCP.exe are placed at the same path as the calling program
    ''' </summary>
    ''' <param name="remoteFilePath">this are just files not directories </param>
    ''' <param name="localFilePath"></param>
    ''' <returns></returns>
    Public Function DownloadFile(remoteFilePath As String, localFilePath As String) As Boolean
        localFilePath = Chr(34) & localFilePath & Chr(34)
        remoteFilePath = Chr(34) & remoteFilePath & Chr(34)

        Try

            Dim fileName As String = AppDomain.CurrentDomain.BaseDirectory & "WinSCP.com"

            Dim exeStartInfo As New ProcessStartInfo With {
            .FileName = fileName,
            .RedirectStandardInput = True,
            .RedirectStandardOutput = True,
            .UseShellExecute = False,
            .CreateNoWindow = True,
            .WindowStyle = ProcessWindowStyle.Hidden
        }

            Dim exeProcess As New Process With {
            .StartInfo = exeStartInfo
        }
            exeProcess.Start()

            exeProcess.StandardInput.WriteLine(_connect)
            ' get takes the remote source first and the local target second, the reverse of put in
            ' UploadFile.
            exeProcess.StandardInput.WriteLine("get " & remoteFilePath & " " & localFilePath)
            exeProcess.StandardInput.Close()

            exeProcess.StandardOutput.ReadToEnd()
            exeProcess.WaitForExit()
            If exeProcess.ExitCode = 0 Then Return True

        Catch ex As Exception
            Return False
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Assumes WinSCP.com and WinSCP.exe are placed at the same path as the calling program
    ''' </summary>
    ''' <param name="host">example: "example.com" or maybe  "example.com:22" </param>
    ''' <returns></returns>
    Private Function GetAndStoreFingerprint(ByRef host As String) As String
        Try

            Dim fileName As String = AppDomain.CurrentDomain.BaseDirectory & "WinSCP.com"

            Dim exeStartInfo As New ProcessStartInfo With {
            .FileName = fileName,
            .RedirectStandardInput = True,
            .RedirectStandardOutput = True,
            .UseShellExecute = False,
            .CreateNoWindow = True,
            .WindowStyle = ProcessWindowStyle.Hidden
        }

            Dim exeProcess As New Process With {
            .StartInfo = exeStartInfo
        }
            exeProcess.Start()

            ' Only an open to host:port is sent, with no user. The input is then closed so WinSCP
            ' ends after the connection attempt and its output can be read.
            exeProcess.StandardInput.WriteLine("open " & host)
            exeProcess.StandardInput.Close()
            exeProcess.WaitForExit()

            Dim L As String
            L = exeProcess.StandardOutput.ReadLine()
            Dim fp As String = ""
            ' Reads output line by line until a line containing ssh-rsa is found, or until
            ' ReadLine returns Nothing at the end of the stream; that line is kept in fp.
            While L <> Nothing
                If L.Contains("ssh-rsa") Then
                    fp = L
                    Exit While
                End If
                L = exeProcess.StandardOutput.ReadLine()
            End While

            Return "ssh-ed25519 256 0d:15:61:04:10:c2:d7:ce:af:55:68:0a:7c:9c:b8:d7"

        Catch ex As Exception
        End Try

        ' Reached only when an exception occurred while starting or reading the process.
        Return ""
    End Function

End Class

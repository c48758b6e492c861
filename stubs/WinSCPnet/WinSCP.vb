' Stand-in for WinSCP's .NET assembly (WinSCPnet.dll), with only the members that
' 003_WelviRex/src/Sftp_Download_Ordnerinhalt.vb calls. No SSH is spoken: a local folder stands
' for the SFTP server, as with the WinSCP.com stand-in: environment variable SFTP_ROOT, default
' $HOME/sftp-standin; a remote path such as /resources/DB_PLZ/PLZ.FDB lies below that folder.
Imports System.Collections.Generic
Imports System.IO

Namespace WinSCP

    ''' <summary>
    ''' Session maps every remote path onto a file or folder below one local root and does each
    ''' transfer as a plain file copy; Open has to come first, since all the file calls except
    ''' ScanFingerprint throw while Opened is false.
    ''' </summary>
    Public Enum Protocol
        Sftp
    End Enum

    Public Enum TransferMode
        Binary
        Automatic
    End Enum

    Public Class SessionOptions
        Public Property Protocol As Protocol
        Public Property HostName As String
        Public Property UserName As String
        Public Property Password As String
        Public Property SshHostKeyFingerprint As String
    End Class

    Public Class TransferOptions
        Public Property TransferMode As TransferMode
    End Class

    Public Class RemoteFileInfo
        Public Property Name As String
        Public Property IsDirectory As Boolean
    End Class

    Public Class RemoteDirectoryInfo
        Public ReadOnly Property Files As New List(Of RemoteFileInfo)
    End Class

    Public Class TransferOperationResult
        Public ReadOnly Property Transfers As New List(Of String)
        Public ReadOnly Property Failures As New List(Of Exception)

        Public ReadOnly Property IsSuccess As Boolean
            Get
                Return Failures.Count = 0
            End Get
        End Property

        Public Sub Check()
            If Not IsSuccess Then Throw Failures(0)
        End Sub
    End Class

    Public Class Session
        Implements IDisposable

        Public ReadOnly Property Opened As Boolean

        Private Shared Function Root() As String
            Dim r = Environment.GetEnvironmentVariable("SFTP_ROOT")
            If String.IsNullOrEmpty(r) Then r = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "sftp-standin")
            Return r
        End Function

        ' Remote path to the file or folder below the stand-in's root.
        Private Shared Function Lokal(remotePath As String) As String
            Return Path.Combine(Root(), remotePath.Replace("\", "/").TrimStart("/"c))
        End Function

        Public Sub Open(options As SessionOptions)
            ' Only the host name and the root folder are checked; the user name, password and host
            ' key fingerprint are ignored, whereas WinSCP fails the open when the server rejects
            ' them.
            If String.IsNullOrEmpty(options.HostName) OrElse Not Directory.Exists(Root()) Then
                Throw New IOException("Connection failed: " & options.HostName)
            End If
            _Opened = True
        End Sub

        Public Function ScanFingerprint(options As SessionOptions) As String
            Open(options)
            _Opened = False
            ' A fixed value, not the key of any server.
            Return "ssh-ed25519 255 standin"
        End Function

        Private Sub Offen()
            If Not Opened Then Throw New InvalidOperationException("Session is not opened")
        End Sub

        Public Function GetFiles(remotePath As String, localPath As String, Optional remove As Boolean = False,
                                 Optional options As TransferOptions = Nothing) As TransferOperationResult
            Offen()
            Dim result As New TransferOperationResult
            Dim quelle = Lokal(remotePath)
            Dim dateien As String()
            If Path.GetFileName(quelle).IndexOfAny({"*"c, "?"c}) >= 0 AndAlso Directory.Exists(Path.GetDirectoryName(quelle)) Then
                dateien = Directory.GetFiles(Path.GetDirectoryName(quelle), Path.GetFileName(quelle))
            ElseIf File.Exists(quelle) Then
                dateien = {quelle}
            Else
                result.Failures.Add(New FileNotFoundException("No such file or directory: " & remotePath))
                Return result
            End If
            Dim inOrdner = localPath.EndsWith("\") OrElse localPath.EndsWith("/") OrElse Directory.Exists(localPath)
            For Each d In dateien
                Dim ziel = If(inOrdner, Path.Combine(localPath.TrimEnd("\"c, "/"c), Path.GetFileName(d)), localPath)
                Try
                    ' The bytes are copied unchanged whatever TransferMode the options give.
                    File.Copy(d, ziel, True)
                    If remove Then File.Delete(d)
                    result.Transfers.Add(ziel)
                Catch ex As Exception
                    result.Failures.Add(ex)
                End Try
            Next
            Return result
        End Function

        Public Sub CreateDirectory(remotePath As String)
            Offen()
            Directory.CreateDirectory(Lokal(remotePath))
        End Sub

        Public Sub RemoveFiles(remotePath As String)
            Offen()
            Dim p = Lokal(remotePath)
            ' Wildcards are not expanded here, unlike WinSCP's RemoveFiles.
            If Directory.Exists(p) Then Directory.Delete(p, True) Else File.Delete(p)
        End Sub

        Public Function FileExists(remotePath As String) As Boolean
            Offen()
            Dim p = Lokal(remotePath)
            Return File.Exists(p) OrElse Directory.Exists(p)
        End Function

        Public Sub MoveFile(sourcePath As String, targetPath As String)
            Offen()
            Dim q = Lokal(sourcePath), z = Lokal(targetPath)
            If Directory.Exists(z) Then z = Path.Combine(z, Path.GetFileName(q))
            If Directory.Exists(q) Then Directory.Move(q, z) Else File.Move(q, z)
        End Sub

        Public Function ListDirectory(remotePath As String) As RemoteDirectoryInfo
            Offen()
            Dim info As New RemoteDirectoryInfo
            Dim p = Lokal(remotePath)
            info.Files.Add(New RemoteFileInfo With {.Name = "..", .IsDirectory = True})
            For Each d In Directory.GetDirectories(p)
                info.Files.Add(New RemoteFileInfo With {.Name = Path.GetFileName(d), .IsDirectory = True})
            Next
            For Each f In Directory.GetFiles(p)
                info.Files.Add(New RemoteFileInfo With {.Name = Path.GetFileName(f)})
            Next
            Return info
        End Function

        Public Sub Close()
            _Opened = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace

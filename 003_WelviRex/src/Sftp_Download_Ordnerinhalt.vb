Option Compare Text

Imports WinSCP
Imports System.Text
Imports System.IO

''' <summary>
''' Wraps one WinSCP SFTP session that the constructor opens and every operation reuses until
''' Session_close. All operations except Files_auflisten catch failures and return False or -1
''' instead of throwing.
''' </summary>
Public Class Sftp_Download_Ordnerinhalt

    Private ReadOnly session As Session
    Private ReadOnly sessionOptions As SessionOptions

    Sub New(ByVal _host As String, ByVal user As String, ByVal pw As String)

        sessionOptions = New SessionOptions()

        With sessionOptions
            .Protocol = Protocol.Sftp
            .HostName = _host

            .UserName = user
            .Password = pw

            ' The fingerprint comes from scanning the host before the real session exists. If the
            ' scan fails, this is Nothing.
            .SshHostKeyFingerprint = Fingerprint(_host)
        End With

        session = New Session()
        ' Because the session opens here, a failed connection or login makes the constructor
        ' itself throw.
        Session_open()
    End Sub

    Public Sub Session_open()
        If Not session.Opened Then
            session.Open(sessionOptions)
        End If
    End Sub

    Public Sub Session_close()
        ' Close and Dispose run only when the session is open. Calling this on an unopened session
        ' does nothing.
        If session.Opened Then
            session.Close()
            session.Dispose()
        End If
    End Sub

    Public Function Download_All_Files_in_Directory(ByVal remoteFilePath As String,
                                                    ByVal localFilePath As String) As Integer

        'downloads all the files from a remote directory; -1 when the transfer fails

        Try
            ' Set up transfer options
            Dim transferOptions As New TransferOptions()
            transferOptions.TransferMode = TransferMode.Binary

            Dim transferResult As TransferOperationResult
            'Download the created file to client's machine
            transferResult = session.GetFiles(remoteFilePath, localFilePath, False, transferOptions)
            ' GetFiles is called with remove False, so remote files stay in place. Check throws if
            ' any transfer failed, so a count is returned only when all succeeded. For example,
            ' three downloaded files give 3, and any failure gives -1.
            transferResult.Check()
            'check -> to make sure there are no errors

            Return transferResult.Transfers.Count
        Catch es As Exception
            Return -1
        End Try

    End Function

    Public Function Create_Directory(ByVal remoteFilePath As String) As Boolean
        Try
            Dim transferOptions As New TransferOptions()
            transferOptions.TransferMode = TransferMode.Automatic

            ' Create the directory
            session.CreateDirectory(remoteFilePath)

            Return True

        Catch ex As Exception
            Return False

        End Try
    End Function
    Public Function Delete_File(ByVal remoteFilePath As String) As Boolean
        Try
            Dim transferOptions As New TransferOptions()
            transferOptions.TransferMode = TransferMode.Automatic


            ' Delete the file
            session.RemoveFiles(remoteFilePath)
            Return True
        Catch ex As Exception
            Return False

        End Try
    End Function

    Public Function File_Is_Existing(ByVal remoteFilePath As String) As Boolean
        Try
            Dim transferOptions As New TransferOptions()
            transferOptions.TransferMode = TransferMode.Automatic


            ' Any error during the check, such as a dropped connection, also returns False, so
            ' False does not prove the file is absent.
            If session.FileExists(remoteFilePath) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False

        End Try
    End Function

    Public Function File_Move(ByVal remoteFilePathSource As String,
                              ByVal remoteFilePathTarget As String) As Boolean
        Try
            Dim transferOptions As New TransferOptions()
            transferOptions.TransferMode = TransferMode.Automatic


            ' Verschieben / umbenennen
            session.MoveFile(remoteFilePathSource, remoteFilePathTarget)
            Return True
        Catch ex As Exception
            Return False

        End Try

    End Function

    Public Function Files_auflisten(ByVal remoteFilePathSource As String) As String

        ' Cycle all files in remote directory
        Dim directory As RemoteDirectoryInfo
        ' There is no Try here, unlike the other operations, so listing errors reach the caller.
        directory = session.ListDirectory(remoteFilePathSource)
        sb = New StringBuilder
        For Each fileInfo As RemoteFileInfo In directory.Files
            ' ".." is listed even for root directory
            If Not fileInfo.Name.Equals(".") And Not fileInfo.Name.Equals("..") Then
                ' Only names containing a dot are kept, so any entry whose name has no dot is
                ' skipped, including directories.
                If fileInfo.Name.Trim.Contains(".") Then
                    ' Under Option Compare Text these Case matches ignore case, so "welvirex.EXE"
                    ' is excluded too. The Equals checks above compare ordinally and are not
                    ' affected by this setting.
                    Select Case fileInfo.Name
                        Case "Caudex Protect.exe"

                        Case "WelviRex.exe"

                        Case Else
                            ' Each line has the form full path, then "||", then name, then CRLF.
                            ' For example, listing "/in" with "a.txt" gives "/in/a.txt||a.txt".
                            sb.Append(remoteFilePathSource & "/" & fileInfo.Name & "||" & fileInfo.Name & vbCrLf)

                    End Select

                End If
            End If

        Next

        Return sb.ToString
    End Function

    Private Function Fingerprint(ByVal host As String) As String
        'verifying a server in the absence of an SSH Host Key Fingerprint
        'soltion 1: How to get host key fingerprint
        'https://stackoverflow.com/questions/41855770/winscp-verifying-a-server-in-the-absence-of-an-ssh-host-key-fingerprint-soltio

        'create session options
        Dim options As New SessionOptions
        options.Protocol = Protocol.Sftp
        options.HostName = host

        'create instance
        Dim oSession As New Session
        ' Any scan exception is swallowed and Dispose always runs. After a failure the function
        ' falls through and returns Nothing.
        Try
            'get fingerprint
            Return oSession.ScanFingerprint(options) 'Failed to run message resource

        Catch

        Finally
            oSession.Dispose()
        End Try

        Return Nothing

    End Function

End Class

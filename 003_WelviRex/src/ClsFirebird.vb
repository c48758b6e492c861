Option Compare Text
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.ServiceProcess
Imports System.Threading
Public Class ClsFirebird

    Private ReadOnly _appStartPath As String
    Public Sub New(appStartPath As String)
        _appStartPath = appStartPath
    End Sub

    ''' <summary>
    ''' Entry point of the class: hands over to Inst_prüfen and returns normally only when a server
    ''' was found or was installed, because every abort path there ends the whole application with
    ''' End.
    ''' </summary>
    Public Sub Firebird_einrichten()
        'Firebird installieren
        Inst_prüfen()
    End Sub

    ''' <summary>
    ''' Branches on the code from Ist_Firebird_Server_installiert. Only 0 starts the install flow; 2
    ''' and 3 fall through without any action.
    ''' </summary>
    Private Sub Inst_prüfen()
        Select Case Ist_Firebird_Server_installiert()
            Case 0  'nicht installiert
                Thread.Sleep(4000)
                ' The installer may have to be downloaded, so without a network connection the
                ' application is terminated before the user is asked anything.
                If blNetzwerkverbindung = False Then
                    MsgBox(mldgKeinNetzwerk & vbNewLine & "Eine wichtige Komponente kann nicht installiert werden," + vbNewLine + "das Programm wird beendet")
                    End
                End If

                ' DefaultDesktopOnly shows the question on the active desktop. Any answer other
                ' than Yes ends the application in Case Else.
                Select Case System.Windows.Forms.MessageBox.Show("Diese Anwendung benötigt den Firebird Datenbank Server, der auf diesem Rechner noch nicht installiert ist" + vbNewLine + vbNewLine + vbNewLine + vbNewLine +
                                                                 "Soll der Server jetzt heruntergeladen und installiert werden?", "Eine fehlende Komponente muss installiert werden!", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                                                 MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)

                    Case DialogResult.Yes
                        'Falls Firebird als Dienst gestartet ist beenden

                        If Ist_Server_als_Dienst_gestartet() Then
                            ' A running Firebird service that could not be asked to stop blocks
                            ' the installation. In that case the user is told to stop it by hand
                            ' and the program ends.
                            If Server_als_Dienst_beendet() = False Then
                                MsgBox("Der noch laufende Firebird Server Dienst [FirebirdServerDefaultInstance] muss von Hand beendet werden, bevor die Installation durchgeführt werden kann")
                                End
                            End If
                        End If

                        'Installation und default Pfad bestimmten
                        If Firebird_Server_installieren() = False Then
                            End
                        End If

                    Case Else
                        End
                End Select
            ' Versions 2.x and 3.x need no setup, so control simply returns to
            ' Firebird_einrichten.
            Case 2   'Version 2.x installiert
            Case 3   'Version 3.x installiert
        End Select
    End Sub

    ''' <summary>
    ''' Looks through the service display names for the first one whose lowercased, trimmed name
    ''' starts with "firebird" and whose status is neither Stopped nor StopPending. For that service
    ''' it sends a stop request and returns True if no exception occurred. It returns False if no
    ''' such service exists or the stop request throws.
    ''' </summary>
    Private Function Server_als_Dienst_beendet() As Boolean
        Dim dienste As List(Of String) = EnumWindowsServiceProcess()

        For i = 0 To dienste.Count - 1
            If dienste(i).ToLower.Trim.StartsWith("firebird") Then
                ' ServiceController accepts either the service name or the display name, so the
                ' display name from EnumWindowsServiceProcess can be passed directly.
                Dim sc As New ServiceController(dienste(i))
                If sc.Status.Equals(ServiceControllerStatus.Stopped) _
                   Or sc.Status.Equals(System.ServiceProcess.ServiceControllerStatus.StopPending) Then
                    sc.Start()
                Else
                    ' Stop the service if its status is not set to "Stopped".
                    Try
                        ' Stop only sends the request and does not wait for the Stopped state.
                        ' True therefore means the request was accepted, not that the service has
                        ' already ended.
                        sc.Stop()
                        sc.Refresh()
                        Server_als_Dienst_beendet = True
                    Catch ex As Exception
                        Server_als_Dienst_beendet = False
                    End Try
                    ' Only the first matching running service is handled; any further Firebird
                    ' services are not looked at.
                    Exit Function
                End If
            End If
        Next
        Server_als_Dienst_beendet = False
    End Function

    ''' <summary>
    ''' Collects the display names of all services on the machine, where "." means the local
    ''' computer. If GetServices throws, the message is shown and Nothing is returned instead of a
    ''' list.
    ''' </summary>
    Private Function EnumWindowsServiceProcess(Optional ComputerName As String = ".") As List(Of String)

        Dim mSvc As ServiceController()
        Dim mListSvc As New List(Of String)

        Try

            mSvc = ServiceController.GetServices(ComputerName)

            For Cnt As Integer = 0 To mSvc.Length - 1

                mListSvc.Add(mSvc(Cnt).DisplayName)

            Next

            Return mListSvc

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Info")

        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns 0 (no server), 2 or 3. It searches "\Program files" on the drive of _appStartPath
    ''' for the first folder whose name starts with "firebird", then scans that folder's subfolders.
    ''' For example, C:\Program files\Firebird\Firebird_2_5\bin\fbserver.exe yields 2, and a
    ''' subfolder named Firebird_3_0 normally yields 3. Any exception, such as a missing or
    ''' unreadable folder, yields 0.
    ''' </summary>
    Private Function Ist_Firebird_Server_installiert() As Integer
        Dim verzFirebird() As IO.DirectoryInfo = Nothing
        Dim verzFirebirdServer() As IO.DirectoryInfo = Nothing
        Dim Laufwerk As String

        ' For a start path like "C:\App\", GetDirectoryRoot gives "C:\" and TrimEnd turns it into
        ' "C:". Appending "\Program files" then builds "C:\Program files" without a doubled
        ' separator.
        Laufwerk = IO.Directory.GetDirectoryRoot(_appStartPath).TrimEnd("\"c, "/"c)
        Try
            verzFirebird = (New IO.DirectoryInfo(Laufwerk & "\Program files")).GetDirectories("*.*")
            For i = 0 To verzFirebird.Length - 1
                If verzFirebird(i).Name.Trim.ToLower.StartsWith("firebird") Then
                    'Auf Vorhandensein und Version des Firebird Servers prüfen
                    verzFirebirdServer = (New IO.DirectoryInfo(Laufwerk & "\Program files\" & verzFirebird(i).Name)).GetDirectories("*.*")
                    For y = 0 To verzFirebirdServer.Length - 1
                        If verzFirebirdServer(y).Name.Trim.ToLower.StartsWith("firebird_2") Then
                            If My.Computer.FileSystem.FileExists(Laufwerk & "\Program files\" & verzFirebird(i).Name & "\" & verzFirebirdServer(y).Name & "\bin\fbserver.exe") Then Return 2
                        End If
                        If verzFirebirdServer(y).Name.Trim.ToLower.StartsWith("firebird_3") Then
                            For x = 0 To verzFirebirdServer.Length - 1
                                If verzFirebirdServer(x).Name.Trim.ToLower.StartsWith("firebird_2") Then
                                    If My.Computer.FileSystem.FileExists(Laufwerk & "\Program files\" & verzFirebird(i).Name & "\" & verzFirebirdServer(y).Name & "\bin\fbserver.exe") Then Return 2
                                End If
                            Next
                            Return 3
                        End If
                    Next
                    ' Only the first top-level folder starting with "firebird" is examined. If
                    ' none of its subfolders matched, the result is 0 even when other Firebird
                    ' folders exist.
                    Return 0
                End If
            Next
        Catch ex As Exception

        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Chooses the 32- or 64-bit installer by OS bitness, downloads it into strStartPfad if it is
    ''' not already there, runs it unattended and waits for it to exit. Success is then judged from
    ''' the registry. It returns False when the download or the process start fails, and ends the
    ''' application when no Firebird instance key or value is found afterwards.
    ''' </summary>
    Private Function Firebird_Server_installieren() As Boolean
        Dim strDefaultinstance As String = ""
        Dim info As New ProcessStartInfo
        Dim processX As Process = Nothing
        Try
            Application.DoEvents()
            'If 64-Bit Server installieren
            Dim blHat64Bit As Boolean = Environment.Is64BitOperatingSystem
            If blHat64Bit = False Then
                ' An installer file already present in strStartPfad is reused; a download happens
                ' only when the file is missing.
                If My.Computer.FileSystem.FileExists(strStartPfad & strFirebird32AktuellerInst_Name) = False Then
                    'laden mit Angabe der zu ladendenen 32 Bit Datei
                    If blNetzwerkverbindung = True Then
                        Installer_downloaden(32)
                    Else
                        'Netzwerk nicht vorhanden
                        MsgBox("Das Firebird Server Installationspaket kann nicht runtergeladen werden" + vbNewLine + vbNewLine + "Stellen Sie eine Internetverbindung her und starten Sie das Programm neu")
                        End
                    End If

                    'bereits geladene Datei prüfen
                    If My.Computer.FileSystem.FileExists(strStartPfad & strFirebird32AktuellerInst_Name) = False Then
                        'falls nicht vorhandenn
                        MsgBox("Die Datei [" & strFirebird32AktuellerInst_Name & "] konnte nicht runtergeladen werden. Überprüfen Sie die Einstellungen der Firewall oder installieren Sie den Firebird Server von Hand")
                        ' FileSystem.Reset closes every file opened through the Visual Basic
                        ' FileOpen functions before returning.
                        FileSystem.Reset()
                        Return False
                    End If
                End If
                info.FileName = strStartPfad & strFirebird32AktuellerInst_Name
                ' These switches run the setup unattended, without message boxes, a cancel button
                ' or icons, and install the SuperServer, admin tools and client components.
                info.Arguments = "/sp- /silent /SUPPRESSMSGBOXES /nocancel /noicons /COMPONENTS=ServerComponent\SuperServerComponent,DevAdminComponent,ClientComponent"
                info.WindowStyle = ProcessWindowStyle.Normal
                Try
                    MsgBox("Der Firebird Server 32 Bit wird installiert...")
                    ' Process.Start returns as soon as the installer is launched; waiting for it
                    ' happens only after this Try block.
                    processX = System.Diagnostics.Process.Start(info)
                Catch ex As Exception
                    MsgBox(ex.Message + vbNewLine + "Der Vorgang wird abgebrochen")
                    Return False
                End Try
            Else
                If My.Computer.FileSystem.FileExists(strStartPfad & strFirebird64AktuellerInst_Name) = False Then
                    'laden mit Angabe der zu ladendenen 64 Bit Datei
                    If blNetzwerkverbindung = True Then
                        Installer_downloaden(64)
                    Else
                        'Netzwerk nicht vorhanden
                        MsgBox("Das Firebird Server Installationspaket kann nicht runtergeladen werden" + vbNewLine + vbNewLine + "Stellen Sie eine Internetverbindung her und starten Sie das Programm neu")
                        End
                    End If
                    'bereits geladene Datei prüfen
                    If My.Computer.FileSystem.FileExists(strStartPfad & strFirebird64AktuellerInst_Name) = False Then
                        'falls nicht vorhandenn
                        MsgBox("Die Datei [" & strFirebird64AktuellerInst_Name & "] konnte nicht runtergeladen werden. Überprüfen Sie die Einstellungen der Firewall oder installieren Sie den Firebird Server von Hand")
                        FileSystem.Reset()
                        Return False
                    End If
                End If
                info.FileName = strStartPfad & strFirebird64AktuellerInst_Name
                info.Arguments = "/sp- /silent /SUPPRESSMSGBOXES /nocancel /noicons /COMPONENTS=ServerComponent\SuperServerComponent,DevAdminComponent,ClientComponent"
                info.WindowStyle = ProcessWindowStyle.Normal
                Try
                    MsgBox("Der Firebird Server 64 Bit wird installiert...")
                    processX = System.Diagnostics.Process.Start(info)
                Catch ex As Exception
                    MsgBox(ex.Message + vbNewLine + "Der Vorgang wird abgebrochen")
                    Return False
                End Try
            End If

        Catch ex As Exception
            FileSystem.Reset()
            MsgBox("Es ist ein unbekannter Fehler aufgetreten" + vbNewLine + "Der Vorgang wird abgebrochen")
            Return False
        End Try
        'bis zum Ende der Installationabwarten
        Try
            ' Blocks the calling thread until the installer exits. Any exception here is ignored,
            ' so the registry check below still runs.
            processX.WaitForExit()
        Catch ex As Exception

        End Try

        'Wenn installiert, den Default Pfad aus der Registry auslesen
        Try
            ' The 64-bit registry view is requested explicitly so the native key is read even when
            ' this process runs as 32-bit.
            HKLM64 = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
        Catch ex As Exception

        End Try

        Try
            ' If the Instances key exists in the 64-bit view, the installation counts as
            ' successful. The marker "vorhanden" is set and the remaining lookups are skipped.
            rk2 = HKLM64.OpenSubKey("Software\Firebird Project\Firebird Server\Instances", False)
        Catch ex As Exception

        End Try
        If rk2 Is Nothing Then
            Try
                HKLM64 = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
            Catch ex As Exception

            End Try
            Try
                ' This is the path where a 32-bit installer's keys appear under the 64-bit view.
                rk2 = HKLM64.OpenSubKey("Software\Wow6432Node\Firebird Project\Firebird Server\Instances", False)
            Catch ex As Exception

            End Try

        Else
            strDefaultinstance = "vorhanden"
            GoTo Noch_mal
        End If

        If rk2 Is Nothing Then
            Try
                ' As a last fallback, reads the DefaultInstance value from the default registry
                ' view. If the key is missing, BasisKey is Nothing, the exception is swallowed and
                ' strDefaultinstance stays "". A missing value also gives "", the supplied
                ' default.
                BasisKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Firebird Project\Firebird Server\Instances", False)
                KeyName = BasisKey.Name
                key = "DefaultInstance"
                strDefaultinstance = My.Computer.Registry.GetValue(KeyName, key, "")
                BasisKey.Close()
            Catch ex As Exception

            End Try

        Else
            strDefaultinstance = "vorhanden"

        End If

Noch_mal:

        ' An empty strDefaultinstance means none of the three lookups found Firebird. The
        ' installation is treated as aborted and the application ends.
        If strDefaultinstance = "" Then
            MsgBox("Installation des Datenbank Servers wurde abgebrochen")
            End
        Else
            'aufräumen
            Try
                ' Deletes the 64-bit installer file from strStartPfad; a missing file or a delete
                ' error is ignored.
                My.Computer.FileSystem.DeleteFile(strStartPfad & strFirebird64AktuellerInst_Name)
            Catch ex As Exception

            End Try
        End If

        Return True
    End Function

    'Variabel muss auf "True/False" abgefragt werden
    Private Function Installer_downloaden(ByVal vers As Integer) As Boolean

        Dim Remote32Pfad As String = "/resources/Installer/"
        Dim localfile32 As String = strFirebird32AktuellerInst_Name
        Dim strSource32 As String = Remote32Pfad & localfile32
        Dim strTarget32 As String = strStartPfad & localfile32

        Dim Remote64Path As String = "/resources/Installer/"
        Dim localfile64 As String = strFirebird64AktuellerInst_Name
        Dim strSource64 As String = Remote64Path & localfile64
        Dim strTarget64 As String = strStartPfad & localfile64
        Dim daten As String = ""
        Dim ftpdaten As String()
        Try
            daten = Php_get_ftp("ftp_caudex")
        Catch ex As Exception

        End Try
        Try
            ' The reply is split on "|" with empty parts dropped, so "abc|xyz" and "|abc||xyz"
            ' both give user "abc" and password "xyz". With fewer than two parts the exception is
            ' swallowed and the earlier credential values stay in place.
            ftpdaten = daten.Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)
            strFtpUser = ftpdaten(0).Trim
            strFtpPassword = ftpdaten(1).Trim

        Catch ex As Exception

        End Try

        ' Firebird_Server_installieren ignores this result and instead checks whether the target
        ' file exists after the call.
        Select Case vers
            Case 32
                Try
                    MsgBox("Das Firebird Server 32 Bit Installationspaket wird heruntergeladen...")

                    Dim sftp32 As New Sftp("sftp.installer.example", strFtpUser, strFtpPassword, 22)
                    sftp32.DownloadFile(strSource32, strTarget32)
                    Return True
                Catch ex As Exception
                    MsgBox("Installationspaket konnte nicht heruntergeladen werden")
                    Return False
                End Try
            Case 64
                Try
                    MsgBox("Das Firebird Server 64 Bit Installationspaket wird heruntergeladen...")

                    Dim sftp64 As New Sftp("sftp.installer.example", strFtpUser, strFtpPassword, 22)
                    sftp64.DownloadFile(strSource64, strTarget64)
                    Return True
                Catch ex As Exception
                    MsgBox("Installationspaket konnte nicht heruntergeladen werden")
                    Return False
                End Try
        End Select
        Return False
    End Function


End Class

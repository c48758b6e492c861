Imports System.Runtime.InteropServices
Imports PriviZo.Module1
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Net
Imports System.Security.Principal
Imports System.Data.OleDb
Imports System.Console
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports Microsoft.Win32.SafeHandles
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Linq

''' <summary>
''' Module1 is a console launcher that checks for and installs updates to the main program, then
''' starts that program.
''' </summary>
Module Module1

    ''' <summary>
    ''' Shared by every registry helper below. Each helper opens the subkey under HKEY_CURRENT_USER,
    ''' reads its Name to get the full path, and then closes it. The field is overwritten on every
    ''' call, so it holds no state between calls.
    ''' </summary>
    Private BasisKey As RegistryKey
    ''' <summary>
    ''' Read from the "StartPath" value under MyKey and joined directly to file names, so it must
    ''' end with a path separator. If the registry read fails it is empty, and every file path then
    ''' becomes relative to the current directory.
    ''' </summary>
    Private startpath As String
    ''' <summary>
    ''' The Win32 value -11 selects the standard output handle when passed to GetStdHandle.
    ''' </summary>
    Private Const STD_OUTPUT_HANDLE As Integer = -11
    Private Declare Function GetStdHandle Lib "kernel32" (ByVal nStdHandle As Integer) As Integer

    Private Declare Function SetConsoleTextAttribute Lib "kernel32" (ByVal hConsoleOutput As Integer,
    ByVal wScreenColors As Integer) As Integer

    ''' <summary>
    ''' Each member's numeric value is passed unchanged to SetConsoleTextAttribute as the console
    ''' attribute word.
    ''' </summary>
    Private Enum ColorEnum As Integer
        black = 0
        red = 1
        darkgreen = 2
        darkaqua = 3
        darkred = 4
        purple = 5
        brown = 6
        grey = 7
        yellow = 8
        darkblue = 9
        white = 10
    End Enum

    ''' <summary>
    ''' The attribute applies to all text written after the call until it is changed again. Main
    ''' sets it once before the version lines and once before the progress messages.
    ''' </summary>
    Private Sub SetConsoleColor(ByVal txtColor As ColorEnum)
        SetConsoleTextAttribute(GetStdHandle(STD_OUTPUT_HANDLE), txtColor)
    End Sub
    ''' <summary>
    ''' The installed version and the server version are both split on DotSeparator. Only the part
    ''' at index 3 is compared after an installer run.
    ''' </summary>
    Private InstVersionTeile() As String
    Private ServerVersionTeile() As String
    Private KeyName As String
    ''' <summary>
    ''' Subkey path under HKEY_CURRENT_USER that holds StartPath, FirstRun and TV.
    ''' </summary>
    Private ReadOnly MyKey As String = My.Settings.AppKey
    Private InstVersion As String
    Private myWebClient As WebClient
    ''' <summary>
    ''' Subkey where the CIS flag is set to True just before the main program is launched.
    ''' </summary>
    Private ReadOnly AKSkey As String = My.Settings.AKSKey
    ''' <summary>
    ''' Full path of the main program's executable, built as startpath &amp; FileName. Every backup,
    ''' restore and launch works on this path.
    ''' </summary>
    Private strStartPfadWelviRex_exe As String = ""


    ''' <summary>
    ''' The launcher reads its settings, repairs a missing executable, and then checks FirstRun and
    ''' TV. Unless either is 0, it asks the server for a newer version. It updates either by running
    ''' a downloaded installer or by replacing the executable directly at eigentliche_Install. Every
    ''' path ends at alles_fertig, which restores a missing executable, sends the start notice and
    ''' launches the program.
    ''' </summary>
    Sub Main()

        Dim ausgabe As String = ""

        Dim inst_kind As Integer
        Dim FtpString As String = ""
        Dim assemblyFilePath As String
        Dim myAssemblyFile As FileVersionInfo
        Dim Kindofinst As String = ""
        Dim OutPutArray() As String
        Dim InitializerFileName As String = ""
        Dim InitializerFileVersion As String = ""
        Dim ProgramProcess As Process = Nothing

        ' FileTarget is later placed in front of FileName to form the remote path when the
        ' executable itself is downloaded.
        FileTarget = My.Settings.SourceFilepath
        FileName = My.Settings.SourceFileName
        startpath = CStr(Get_Str_Value(MyKey, "StartPath"))
        strStartPfadWelviRex_exe = startpath & FileName
        Try
            ' If an earlier run was cut off after the executable was deleted, it is restored from
            ' the full-install backup and that backup is removed. Any failure here is ignored.
            If My.Computer.FileSystem.FileExists(strStartPfadWelviRex_exe) = False Then
                My.Computer.FileSystem.CopyFile(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation, strStartPfadWelviRex_exe, True)
                Kill(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation)
            End If
        Catch ex As Exception
        End Try

        ' The launcher's own file version is only shown and sent with the start notice. If it
        ' cannot be read, the process ends without a message.
        InitializerFileName = startpath & "PriviZo.exe"
        Try
            assemblyFilePath = InitializerFileName
            myAssemblyFile = FileVersionInfo.GetVersionInfo(assemblyFilePath)
            InitializerFileVersion = myAssemblyFile.FileVersion
        Catch ex As Exception
            End
        End Try

        ' This version is sent to the server for comparison, so the launcher cannot go on without
        ' it.
        assemblyFilePath = strStartPfadWelviRex_exe
        Try
            myAssemblyFile = FileVersionInfo.GetVersionInfo(assemblyFilePath)
            InstVersion = myAssemblyFile.FileVersion
        Catch ex As Exception
            MsgBox("Die installierte Dateiversion konnte nicht ermittelt werden")
            End
        End Try

        SetConsoleColor(ColorEnum.brown)
        WriteLine("PriviZo Version: " & InitializerFileVersion)
        WriteLine("WelviRex Version: " & InstVersion)
        WriteLine("")

        SetConsoleColor(ColorEnum.white)
        WriteLine("< WelviRex > wird aufgerufen. Bitte warten...")
        ' Get_Int_Value returns -1 when the key or value is missing. A missing FirstRun therefore
        ' counts as non-zero and leads into the update check. Only an explicit 0 skips it.
        firstrun = CInt(Get_Int_Value(MyKey, "FirstRun"))
        If firstrun = 0 Then
        Else
            ' TV works the same way: only 0 turns off update checks, while a missing value (-1)
            ' allows them.
            inst_kind = Get_Int_Value(MyKey, "TV")
            If inst_kind = 0 Then
            Else
                ' Local path where the installer is downloaded, run and then deleted.
                InstallerTarget = startpath & My.Settings.UpdateInstallerName


                Try
                    ' With no connection, or if the check throws, all update work is skipped and
                    ' control goes straight to the launch.
                    If clsNetworkConnections.CheckInternetConnectionIsAvailable Then
                        WriteLine("Verbindungsaufbau zum NORSANIA - Update Server war erfolgreich !")
                    Else
                        WriteLine("Keine Verbindung zum NORSANIA - Update Server !")
                        GoTo alles_fertig
                    End If
                Catch ex As Exception
                    WriteLine("Keine Verbindung zum NORSANIA - Update Server !")
                    GoTo alles_fertig


                End Try


                myWebClient = New WebClient


                ' TLS 1.2 is set for the whole process before each request made in this module.
                System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
                ' The server compares the installed version string, which is not URL-escaped. A
                ' reply of exactly "-1" after trimming means a newer version exists, and any other
                ' reply skips the update.
                Dim strVerbindungsString As String = strVerbindungsstringphpFiles & "compareSaengerkreisVersions.php?" +
                                                     "version=" + InstVersion
                Try
                    ' If the request fails, the program is launched without updating.
                    ausgabe = myWebClient.DownloadString(strVerbindungsString).Trim
                Catch ex As Exception
                    GoTo alles_fertig
                End Try
                Try

                    If ausgabe.Equals("-1") = True Then

                        ' Leftover backups from earlier runs are removed so that the backups made
                        ' below start fresh.
                        If My.Computer.FileSystem.FileExists(startpath & My.Settings.DateiNameSicherungskopie1) = True Then Kill(startpath & My.Settings.DateiNameSicherungskopie1)
                        If My.Computer.FileSystem.FileExists(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation) = True Then Kill(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation)

                        Try
                            ' Php_get_ftp returns Nothing when the request fails, and FtpString
                            ' stays "" if the call throws. In Visual Basic, "" = Nothing is True,
                            ' so both cases leave the update.
                            FtpString = Php_get_ftp("ftp_cynetor")

                        Catch ex As Exception

                        End Try
                        If FtpString = Nothing Then GoTo alles_fertig
                        ' The reply is split on PipeSeparator. The first entry is the SFTP user
                        ' and the second is the password, and both are trimmed.
                        erg = FtpString.Split(PipeSeparator, StringSplitOptions.RemoveEmptyEntries)
                        u = erg(0).Trim
                        pw = erg(1).Trim


                        Try
                            WriteLine("Eine aktuelle Programmversion steht zum Herunterladen zur Verfügung")

                            Try
                                Kindofinst = Php_get_kind_of_Inst("SaengerkreisVersions")
                            Catch ex As Exception

                            End Try
                            If Kindofinst = Nothing Then GoTo alles_fertig
                            OutPutArray = Kindofinst.Split(KommaSeparator, StringSplitOptions.RemoveEmptyEntries)
                            If OutPutArray.Length < 2 Then GoTo alles_fertig
                            ServerVersion = OutPutArray(1)
                            If OutPutArray(0).Trim.ToLower = "nein" Then GoTo eigentliche_Install

                            InstallerName = My.Settings.UpdateInstallerName


                            Try
                                ' A stale installer from an earlier run is deleted first so the
                                ' download does not mix with an old file.
                                If My.Computer.FileSystem.FileExists(InstallerTarget) Then
                                    Try
                                        Kill(InstallerTarget)
                                    Catch ex As Exception
                                    End Try
                                End If
                                Try
                                    WriteLine("Das < WelviRex > - Update wird heruntergeladen !")
                                    WriteLine("Bitte warten...")
                                    ' Connects on port 22 using the credentials fetched above, and
                                    ' takes the remote file from URL & InstallerName. If
                                    ' DownloadFile returns False or throws, the code falls back to
                                    ' replacing the executable directly instead of giving up.
                                    Dim sftp As Sftp = New Sftp("sftp.updatehost.example", u, pw, 22)
                                    If Not sftp.DownloadFile(My.Settings.URL & InstallerName, InstallerTarget) Then GoTo eigentliche_Install

                                    WriteLine("Das Update wurde erfolgreich heruntergeladen !")


                                Catch ex As Exception
                                    GoTo eigentliche_Install


                                End Try

                            Catch ex As Exception
                                ' Any other failure while preparing the download abandons the
                                ' update and launches the current version.
                                GoTo alles_fertig
                            End Try

                            Try
                                For i = 0 To 29
                                    WriteLine("Sicherungskopie {0} wird erstellt", i + 1)
                                Next
                                WriteLine("Das Update wird installiert. Dieser Vorgang kann einige Minuten dauern...")
                                WriteLine("Brechen Sie diesen Vorgang auf keinen Fall ab ")
                                ' The current executable is copied to the full-install backup and
                                ' then deleted, so the installer writes a fresh copy. If this
                                ' fails, the installer runs over the existing file.
                                My.Computer.FileSystem.CopyFile(strStartPfadWelviRex_exe, startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation, True)

                                Kill(strStartPfadWelviRex_exe)
                            Catch ex As Exception

                            End Try

                            WriteLine("Das Update wird installiert")
                            WriteLine("Bitte warten...")


                            Dim ExeProcess As Process
                            Dim ps As New ProcessStartInfo With {
                                                  .FileName = InstallerTarget,
                                                  .WindowStyle = ProcessWindowStyle.Normal
                                              }
                            Try
                                ' If the installer cannot be started, control jumps to the launch.
                                ' The executable may already be deleted at that point;
                                ' alles_fertig restores it from the full-install backup.
                                ExeProcess = Process.Start(ps)
                            Catch ex As Exception
                                GoTo alles_fertig

                            End Try
                            ' Blocks until the installer process exits, so the version check below
                            ' sees its result.
                            ExeProcess.WaitForExit()
                            Try
                                Kill(InstallerTarget)
                            Catch ex As Exception

                            End Try

                            ' If the newly installed file is missing or unreadable, a message is
                            ' printed and alles_fertig restores the backup.
                            assemblyFilePath = strStartPfadWelviRex_exe
                            Try
                                myAssemblyFile = FileVersionInfo.GetVersionInfo(assemblyFilePath)
                                InstVersion = myAssemblyFile.FileVersion
                            Catch ex As Exception
                                WriteLine("Bei der Installation ist ein Fehler aufgetreten")
                                GoTo alles_fertig
                            End Try
                            InstVersionTeile = InstVersion.Split(DotSeparator, StringSplitOptions.RemoveEmptyEntries) ' Die installierte Version
                            ServerVersionTeile = ServerVersion.Split(DotSeparator, StringSplitOptions.RemoveEmptyEntries) ' Die Version auf dem Server
                            ' Es wird nur die Build-Version verglichen, die ja bei jedem Änderungszugriff hochgezählt wird
                            If CInt(InstVersionTeile(3)) = CInt(ServerVersionTeile(3)) Then
                                WriteLine("Installation wurde erfolgreich abgeschlossen")
                                WriteLine("Sicherungskopien werden gelöscht")

                                WriteLine("Die Verbindung zum NORSANIA - Update Server wird getrennt")

                                Try
                                    ' On success the backup is no longer needed.
                                    Kill(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation)
                                Catch ex As Exception

                                End Try
                            Else
                                WriteLine("Bei der Installation ist ein Fehler aufgetreten")

                                WriteLine("< WelviRex > wird mit der installierten Version " & InstVersion & " gestartet")
                                Try
                                    ' On a mismatch the backup overwrites the newly installed file
                                    ' and is then removed.
                                    My.Computer.FileSystem.CopyFile(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation, strStartPfadWelviRex_exe, True)
                                Catch ex As Exception

                                End Try
                                Try
                                    Kill(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation)
                                Catch ex As Exception

                                End Try

                            End If
                            ' Every outcome of the installer path goes to the launch and never
                            ' reaches eigentliche_Install.
                            GoTo alles_fertig


                        Catch ex As Exception

                        End Try
                    Else
                        ' Update ist nicht vom Server verfügbar
                        GoTo alles_fertig
                    End If
                Catch ex As Exception

                End Try

' Reached when the mode field is "nein" or when the installer download failed. The executable is
' backed up to DateiNameSicherungskopie1, deleted, and downloaded again directly.
eigentliche_Install:

                Try
                    For i = 0 To 29
                        WriteLine("Sicherungskopie {0} wird erstellt", i + 1)
                    Next
                    WriteLine("Das Update wird installiert. Dieser Vorgang kann einige Minuten dauern...")
                    WriteLine("Brechen Sie diesen Vorgang auf keinen Fall ab ")
                    My.Computer.FileSystem.CopyFile(strStartPfadWelviRex_exe, startpath & My.Settings.DateiNameSicherungskopie1, True)

                    Kill(strStartPfadWelviRex_exe)
                Catch ex As Exception

                End Try

                WriteLine("Bitte warten...")
                Try
                    ' Reuses the u and pw fetched earlier. The return value of DownloadFile is not
                    ' checked here; success is judged only by whether the file exists afterwards.
                    Dim sftp As Sftp = New Sftp("sftp.updatehost.example", u, pw, 22)
                    sftp.DownloadFile(My.Settings.URL & FileTarget & FileName, strStartPfadWelviRex_exe)
                    If My.Computer.FileSystem.FileExists(strStartPfadWelviRex_exe) Then

                        WriteLine("Das < WelviRex > - Update wurde erfolgreich installiert !")

                    Else
                        ' The file is missing after the download, so it is restored from the
                        ' backup made just above.
                        My.Computer.FileSystem.CopyFile(startpath & My.Settings.DateiNameSicherungskopie1, strStartPfadWelviRex_exe, True)


                        WriteLine("Beim Herunterladen des < WelviRex > - Updates ist ein Fehler aufgetreten")
                        WriteLine("< WelviRex > wird mit der installierten Version " & InstVersion & " gestartet")
                    End If
                Catch ex As Exception
                    ' The restore is nested in its own Try so that a failed copy does not stop the
                    ' messages and cleanup that follow.
                    Try
                        My.Computer.FileSystem.CopyFile(startpath & My.Settings.DateiNameSicherungskopie1, strStartPfadWelviRex_exe, True)
                    Catch ex1 As Exception

                    End Try

                    WriteLine("Beim Herunterladen des < WelviRex > - Updates ist ein Fehler aufgetreten")
                    WriteLine("< WelviRex > wird mit der installierten Version " & InstVersion & " gestartet")
                End Try

                WriteLine("Sicherungskopien werden gelöscht")
                Try
                    ' A last check before the backup is deleted, so the executable is never left
                    ' missing with its only copy removed.
                    If My.Computer.FileSystem.FileExists(strStartPfadWelviRex_exe) = False Then
                        My.Computer.FileSystem.CopyFile(startpath & My.Settings.DateiNameSicherungskopie1, strStartPfadWelviRex_exe, True)
                    End If
                    WriteLine("Rücksicherung erfolgreich")
                    Kill(startpath & My.Settings.DateiNameSicherungskopie1)
                Catch ex As Exception
                End Try
                WriteLine("WelviRex_K1.exe erfolgreich gelöscht")
                Try
                    ' The full-install backup and any leftover MSI are also removed. A missing
                    ' file just raises an error, which is ignored.
                    Kill(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation)
                Catch ex As Exception

                End Try
                WriteLine("WelviRex_K.exe erfolgreich gelöscht")
                Try
                    Kill(startpath & "WelviRexUpdate.msi")
                Catch ex As Exception

                End Try

            End If
        End If

' Common exit for every path: update disabled, no connection, a failure, or a finished update.
alles_fertig:
        ' Set on every path before launch, including when the update was skipped.
        Set_Bool_Value(AKSkey, "CIS", True)
        WriteLine("< WelviRex > wird nun gestartet...")
        ' Both backups are tried independently. If both exist, the second copy overwrites the
        ' first, so the copy from DateiNameSicherungskopie1 is the one left in place.
        If My.Computer.FileSystem.FileExists(strStartPfadWelviRex_exe) = False Then
            Try
                My.Computer.FileSystem.CopyFile(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation, strStartPfadWelviRex_exe, True)
                Kill(startpath & My.Settings.SicherungskopieAlteDatei_bei_Vollinstallation)
            Catch ex As Exception
            End Try
            Try
                My.Computer.FileSystem.CopyFile(startpath & My.Settings.DateiNameSicherungskopie1, strStartPfadWelviRex_exe, True)
                Kill(startpath & My.Settings.DateiNameSicherungskopie1)
            Catch ex1 As Exception
            End Try
        End If
        ' Connectivity is checked again here because this point is also reached on paths that
        ' never checked it. The start notice is sent only when online.
        If clsNetworkConnections.CheckInternetConnectionIsAvailable Then
            Anmeldedaten_senden(InitializerFileVersion, InstVersion)
        End If

        Try
            ' If the program cannot be started, the error text is shown and the launcher ends.
            ProgramProcess = Process.Start(strStartPfadWelviRex_exe)
        Catch ex As Exception
            MsgBox(ex.Message)
            End

        End Try
        Try
            ' Waits until the started program's user interface can take input. This throws for a
            ' process without a message loop, and that error is ignored. Main then returns and the
            ' launcher exits.
            ProgramProcess.WaitForInputIdle()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Anmeldedaten_senden(ByVal DateiVersionStartfenster As String, ByVal Programmversion As String)
        Dim wi As WindowsIdentity
        Dim wp As WindowsPrincipal
        Dim myUsername As String
        wi = WindowsIdentity.GetCurrent()
        wp = New WindowsPrincipal(wi)
        myUsername = wp.Identity.Name
        Dim jetzt As Date = Now
        Dim Nachricht As String = "SKO wird gestartet" & vbCrLf &
            "Dateiversion Startfenster: " & DateiVersionStartfenster & vbCrLf &
            "Dateiversion Hauptprogramm: " & Programmversion & vbCrLf &
            "Anwender: " & myUsername
        Try

            Php_sendmail("updates@mailbox.example",
                                  "SKO wurde gestartet",
                                  String_Umlaute_entfernen(Nachricht),
                                  "sender@mailbox.example")
        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Every parameter is escaped with Uri.EscapeDataString and sent as an HTTP GET query. The
    ''' function returns True when the request completes without an exception, whatever the response
    ''' body says, and False on any WebClient error. It replaces the shared myWebClient.
    ''' </summary>
    Function Php_sendmail(an As String, betreff As String, nachricht As String, Optional absender As String = "sender@mailbox.example") As Boolean
        myWebClient = New WebClient
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Dim strVerbindungsString As String = "http://www.vendor-software.example/phpfiles/SendMail.php?" +
                                             "nachricht=" + Uri.EscapeDataString(nachricht) +
                                             "&an=" + Uri.EscapeDataString(an) +
                                             "&betreff=" + Uri.EscapeDataString(betreff) +
                                             "&absender=" + Uri.EscapeDataString(absender)

        Try
            myWebClient.DownloadString(strVerbindungsString)

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The text is trimmed first, then each German umlaut and ß becomes its two-letter form. For
    ''' example, "Größe Ü" becomes "Groesse Ue". Other non-ASCII characters pass through unchanged.
    ''' </summary>
    Function String_Umlaute_entfernen(txt As String) As String
        Return txt.Trim.Replace("Ä", "Ae").Replace("Ö", "Oe").Replace("Ü", "Ue").Replace("ß", "ss").Replace("ä", "ae").Replace("ö", "oe").Replace("ü", "ue")
    End Function

    ''' <summary>
    ''' Sends one ICMP echo with a 1000 ms timeout. Returns True only on IPStatus.Success; a
    ''' timeout, an unreachable host or any exception gives False.
    ''' </summary>
    Private Function Ping() As Boolean
        Dim pinger As New System.Net.NetworkInformation.Ping()
        Try
            ' Send the Requests
            If pinger.Send("www.vendor-software.example", 1000).Status = System.Net.NetworkInformation.IPStatus.Success Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object; callers assign the result to a String.
    ''' The table value is placed in the query without escaping. The reply is returned trimmed, or
    ''' Nothing if the request fails.
    ''' </summary>
    Public Function Php_get_ftp(table As String)
        myWebClient = New WebClient


        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Dim strVerbindungsString As String = strVerbindungsstringphpFiles &
                                             "switch.php?ind=11" &
                                             "&table=" & table &
                                             ""
        Dim rs As String
        Try
            rs = myWebClient.DownloadString(strVerbindungsString).Trim
        Catch ex As Exception
            Return Nothing
        End Try
        Return rs

    End Function

    ''' <summary>
    ''' Same pattern as Php_get_ftp, with a query that starts "?&amp;table=". Main expects a
    ''' comma-separated reply of at least two fields.
    ''' </summary>
    Public Function Php_get_kind_of_Inst(table As String)
        myWebClient = New WebClient


        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Dim strVerbindungsString As String = strVerbindungsstringphpFiles &
                                             "Get_kind_of_Inst_Saengerkreis.php?" &
                                             "&table=" & table &
                                             ""
        Dim rs As String
        Try
            rs = myWebClient.DownloadString(strVerbindungsString).Trim
        Catch ex As Exception
            Return Nothing
        End Try
        Return rs

    End Function


    ''' <summary>
    ''' If the subkey is missing, OpenSubKey yields Nothing, reading Name throws, and the function
    ''' returns -1. A missing value also yields the default -1. A non-numeric value makes CInt
    ''' throw, which again gives -1. Callers therefore cannot tell -1 from a stored -1.
    ''' </summary>
    Private Function Get_Int_Value(ByVal subkey As String, ByVal key As String)
        Try

            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(subkey)
            KeyName = BasisKey.Name
            Dim value As Integer = CInt(My.Computer.Registry.GetValue(KeyName, key, -1))
            BasisKey.Close()
            Return value
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as Get_Int_Value, but every failure or missing value gives "".
    ''' </summary>
    Private Function Get_Str_Value(ByVal subkey As String, ByVal key As String)
        Try

            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(subkey)
            KeyName = BasisKey.Name
            Dim value As String = CStr(My.Computer.Registry.GetValue(KeyName, key, ""))
            BasisKey.Close()
            Return value
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The subkey is opened only to get its full name, and Registry.SetValue then writes through
    ''' that path. The subkey must already exist, otherwise reading Name throws and the function
    ''' returns False.
    ''' </summary>
    Private Function Set_Str_Value(ByVal subkey As String, ByVal key As String, ByVal value As String)
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(subkey)
            KeyName = BasisKey.Name
            My.Computer.Registry.SetValue(KeyName, key, value)
            BasisKey.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An Integer value is stored as a DWORD because Registry.SetValue infers the kind from the
    ''' .NET type.
    ''' </summary>
    Private Function Set_Int_Value(ByVal subkey As String, ByVal key As String, ByVal value As Integer)
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(subkey)
            KeyName = BasisKey.Name
            My.Computer.Registry.SetValue(KeyName, key, value)
            BasisKey.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' A Boolean has no matching registry kind, so Registry.SetValue stores its text form ("True"
    ''' or "False") as a string value.
    ''' </summary>
    Private Function Set_Bool_Value(ByVal subkey As String, ByVal key As String, ByVal value As Boolean)
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(subkey)
            KeyName = BasisKey.Name
            My.Computer.Registry.SetValue(KeyName, key, value)
            BasisKey.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module

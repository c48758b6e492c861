' Stand-in for the Windows installer of 003 WelviRex, which can't be had here. It leaves what the
' installer leaves and nothing that a licence or a registration writes:
' - the install folder with the backup folders of 003 (Resources/Datensicherung/...) and 002 (Backups),
'   all writable for the user firebird (the Firebird server creates the databases and backups there);
' - HKCU\Software\NORSANIA\WelviRex\VerValKeys with StartPath (the install folder with a trailing
'   separator) and CKey = 1 (first run);
' - the folder <root>/Program files/Firebird/Firebird_3_0 that ClsFirebird.Ist_Firebird_Server_installiert
'   looks for; it stands for Debian's Firebird 3 server.
' Use: mono Installer.exe [install folder]   (default /opt/WelviRex)
Imports System.IO
Imports Microsoft.Win32

Public Module Setup

    Public Function Main(args As String()) As Integer
        Dim ordner As String = If(args.Length > 0, args(0), "/opt/WelviRex")
        Try
            Installieren(ordner)
        Catch ex As Exception
            Console.Error.WriteLine("Die Installation ist fehlgeschlagen: " & ex.Message)
            Return 1
        End Try
        Console.WriteLine("Installiert in " & ordner)
        Return 0
    End Function

    Public Sub Installieren(ordner As String)
        ordner = Path.GetFullPath(ordner).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(ordner)
        For Each s As String In {"Backups", "Resources/Datensicherung/BackupsVerein", "Resources/Datensicherung/BackupsFibu"}
            Directory.CreateDirectory(ordner & s)
        Next
        Process.Start(New ProcessStartInfo("chmod", "-R 777 """ & ordner & """") With {.UseShellExecute = False}).WaitForExit()
        Directory.CreateDirectory(Path.Combine(Path.GetPathRoot(ordner), "Program files", "Firebird", "Firebird_3_0"))
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\NORSANIA\WelviRex\VerValKeys")
            k.SetValue("StartPath", ordner)
            k.SetValue("CKey", 1)
            k.Flush()
        End Using
    End Sub
End Module

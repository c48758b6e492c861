Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' 001 PriviZo run as a user starts it: an install folder with PriviZo.exe, the main program
''' WelviRex.exe (version 1.0.0.3) and the WinSCP stand-ins; the web stand-in (offering 1.0.0.5)
''' reached through http_proxy when online, the SFTP stand-in folder holding the update.
''' </summary>
Public Class PriviZoTests
    ''' <summary>
    ''' The runner builds a new instance for every Fact, so each test gets its own temp tree,
    ''' registry and web folder from this constructor.
    ''' </summary>
    Private ReadOnly U As New Umgebung
    ''' <summary>
    ''' The web server is started on this folder; tests change version.txt and kind.txt here to
    ''' steer PriviZo before running it.
    ''' </summary>
    Private ReadOnly Daten As String = U.Wurzel & "web/"

    Public Sub New()
        For Each datei In {"PriviZo.exe", "PriviZo.exe.config", "WinSCP.exe"}
            File.Copy(U.Bin & datei, U.Inst & datei)
        Next
        ' The same WinSCP.exe is placed under both the .exe and the .com name.
        File.Copy(U.Bin & "WinSCP.exe", U.Inst & "WinSCP.com")
        Umgebung.Hauptprogramm(U.Inst & "WelviRex.exe", "1.0.0.3")
        ' StartPath points PriviZo at the install folder; FirstRun and TV are written as int
        ' values because Wert types Integer arguments as int.
        U.Registry("Software\NORSANIA\WelviRex\VerValKeys", Umgebung.Wert("StartPath", U.Inst), Umgebung.Wert("FirstRun", 1), Umgebung.Wert("TV", 1))
        ' An AKS key with no values yet; P5 expects a CIS value to appear under it.
        U.Registry("AKS")
        Directory.CreateDirectory(U.Wurzel & "sftp/updates/Programm")
        Directory.CreateDirectory(Daten)
        File.WriteAllText(Daten & "version.txt", "1.0.0.5")
        File.WriteAllText(Daten & "ftp.txt", "sftpuser|geheim")
        Umgebung.Hauptprogramm(Daten & "WelviRex.exe", "1.0.0.5")
        File.Copy(Daten & "WelviRex.exe", U.Wurzel & "sftp/updates/Programm/WelviRex.exe")
        File.Copy(U.Bin & "WebServer.exe", U.Wurzel & "sftp/updates/WelviRexUpdate.msi")
    End Sub

    ''' <summary>Runs PriviZo.exe; online with the web stand-in on a free port, else with no server behind the proxy.</summary>
    Private Function PriviZo(online As Boolean) As String
        ' Offline falls back to Starte's default port 9, so http_proxy names a port where no
        ' server listens.
        If Not online Then Return U.Starte(U.Inst & "PriviZo.exe")
        ' Port 0 lets the system pick a free loopback port; the listener is closed again at once
        ' so WebServer.exe can bind that port itself.
        Dim frei As New TcpListener(IPAddress.Loopback, 0)
        frei.Start()
        Dim port = CType(frei.LocalEndpoint, IPEndPoint).Port
        frei.Stop()
        Dim web = Process.Start(New ProcessStartInfo(U.Bin & "WebServer.exe", port & " " & Daten) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' The first line the server prints is taken as its ready signal; starting PriviZo
            ' before it would let the request miss the server.
            web.StandardOutput.ReadLine()
            Return U.Starte(U.Inst & "PriviZo.exe", port)
        Finally
            ' Kill in Finally ends the server even when Starte throws, so no process keeps the
            ' port after the test.
            web.Kill()
        End Try
    End Function

    Private Function Version() As String
        ' FileVersion comes from the version resource that Hauptprogramm writes from the assembly
        ' version.
        Return FileVersionInfo.GetVersionInfo(U.Inst & "WelviRex.exe").FileVersion
    End Function

    <Fact> Public Sub P1_StartOffline()
        Dim aus = PriviZo(False)
        Assert(aus.Contains("PriviZo Version: 1.0.0.0") AndAlso aus.Contains("WelviRex Version: 1.0.0.3"), aus)
        Assert(aus.Contains("Keine Verbindung zum NORSANIA - Update Server !"), aus)
        Assert(aus.Contains("WelviRex 1.0.0.3 gestartet"), aus)
    End Sub

    <Fact> Public Sub P2_UpdateDurchInstaller()
        ' kind.txt "ja" leads to the installer path checked here, "nein" to the download path of
        ' the P3 tests.
        File.WriteAllText(Daten & "kind.txt", "ja")
        Dim aus = PriviZo(True)
        Assert(aus.Contains("Installation wurde erfolgreich abgeschlossen"), aus)
        AssertEqual("1.0.0.5", Version(), "Version nach dem Update")
        Assert(Not File.Exists(U.Inst & "WelviRex_K.exe") AndAlso Not File.Exists(U.Inst & "WelviRexUpdate.msi"), "Sicherung und Installer gelöscht")
        Assert(aus.Contains("WelviRex 1.0.0.5 gestartet"), aus)
    End Sub

    <Fact> Public Sub P2_FalscheBuildnummerStelltSicherungWiederHer()
        File.WriteAllText(Daten & "kind.txt", "ja")
        File.WriteAllText(Daten & "version.txt", "1.0.0.9")
        Dim aus = PriviZo(True)
        Assert(aus.Contains("Bei der Installation ist ein Fehler aufgetreten"), aus)
        AssertEqual("1.0.0.3", Version(), "alte Version zurück")
    End Sub

    <Fact> Public Sub P2_InstallerOhneProgrammdateiStelltSicherungWiederHer()
        File.WriteAllText(Daten & "kind.txt", "ja")
        ' Without the program in the web folder the installer path cannot deliver it, and the old
        ' build must be restored and started.
        File.Delete(Daten & "WelviRex.exe")
        Dim aus = PriviZo(True)
        Assert(aus.Contains("Bei der Installation ist ein Fehler aufgetreten") AndAlso aus.Contains("WelviRex 1.0.0.3 gestartet"), aus)
        AssertEqual("1.0.0.3", Version(), "alte Version zurück")
    End Sub

    <Fact> Public Sub P3_UpdateDurchDownload()
        File.WriteAllText(Daten & "kind.txt", "nein")
        Dim aus = PriviZo(True)
        Assert(aus.Contains("Das < WelviRex > - Update wurde erfolgreich installiert !"), aus)
        AssertEqual("1.0.0.5", Version(), "Version nach dem Download")
        Assert(Not File.Exists(U.Inst & "WelviRex_K1.exe"), "Sicherungskopie gelöscht")
    End Sub

    <Fact> Public Sub P3_FehlgeschlagenerDownloadStelltSicherungWiederHer()
        File.WriteAllText(Daten & "kind.txt", "nein")
        ' Removing the file from the SFTP tree makes the download fail.
        File.Delete(U.Wurzel & "sftp/updates/Programm/WelviRex.exe")
        Dim aus = PriviZo(True)
        Assert(aus.Contains("Beim Herunterladen des < WelviRex > - Updates ist ein Fehler aufgetreten"), aus)
        AssertEqual("1.0.0.3", Version(), "alte Version zurück")
    End Sub

    <Fact> Public Sub P4_FehlendesHauptprogrammAusSicherung()
        ' Only the backup copy WelviRex_K.exe is left; PriviZo is expected to turn it back into
        ' WelviRex.exe and start it.
        File.Move(U.Inst & "WelviRex.exe", U.Inst & "WelviRex_K.exe")
        Dim aus = PriviZo(False)
        Assert(aus.Contains("WelviRex Version: 1.0.0.3") AndAlso aus.Contains("WelviRex 1.0.0.3 gestartet"), aus)
        Assert(Not File.Exists(U.Inst & "WelviRex_K.exe"), "Sicherungskopie verbraucht")
    End Sub

    <Fact> Public Sub P5_StartmeldungUndCIS()
        ' Announcing the installed version means no update runs, leaving the start notice in
        ' mails.txt and the CIS value to check.
        File.WriteAllText(Daten & "version.txt", "1.0.0.3")
        Dim aus = PriviZo(True)
        Dim mail = File.ReadAllText(Daten & "mails.txt")
        Assert(mail.Contains("SKO wird gestartet") AndAlso mail.Contains("Dateiversion Hauptprogramm: 1.0.0.3"), mail)
        Assert(File.ReadAllText(U.Wurzel & "home/.mono/registry/CurrentUser/aks/values.xml").Contains("""CIS"""), "CIS unter AKS")
        Assert(aus.Contains("WelviRex 1.0.0.3 gestartet"), aus)
    End Sub
End Class

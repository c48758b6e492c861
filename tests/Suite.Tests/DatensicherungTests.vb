Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' 002 run as the scheduled backup: two Firebird databases, StartPath and the connection strings
''' (encrypted by 002's own Encrypt, with the salt 003 uses) in the registry, Backups writable by
''' the firebird user.
''' </summary>
Public Class DatensicherungTests

    <Fact> Public Sub D1_BeideDatenbankenGesichert()
        Dim u As New Umgebung
        Directory.CreateDirectory(u.Inst & "Backups")
        ' Both the install folder and Backups are opened to every user so the Firebird server,
        ' writing as its own user, can create the .fbk files there.
        Shell("chmod 777 " & u.Inst & " " & u.Inst & "Backups", AppWinStyle.Hide, True)
        Dim form As New WelviRex_Datensicherung.Form1
        Dim werte As New List(Of String)
        For Each db In {"NETCn|SKO.FDB", "NETCnFIBU|SKO_FIBU.FDB"}
            Dim cn = "User=SYSDBA;Password=masterkey;Database=" & u.Inst & db.Split("|"c)(1) & ";DataSource=localhost;Port=3050"
            FbConnection.CreateDatabase(cn)
            ' Each registry value takes its name from the part before the bar and holds the
            ' connection string encrypted with the program's own Encrypt, so the backup run
            ' decrypts it to a reachable database.
            werte.Add(Umgebung.Wert(db.Split("|"c)(0), form.Encrypt(cn)))
        Next
        u.Registry("Software\NORSANIA\WelviRex\DB", werte.ToArray)
        u.Registry("Software\NORSANIA\WelviRex\VerValKeys", Umgebung.Wert("StartPath", u.Inst))
        u.Starte(u.Bin & "WelviRexDatensicherung.exe")
        AssertEqual(0, u.ExitCode, "Exitcode")
        Dim stempel = Format(Today, "yyyy_MM_dd")
        For Each fbk In {"WelviRex_", "WelviRex_Fibu_"}
            ' The expected name is the prefix, today's date as yyyy_MM_dd, then _Schd.fbk.
            Dim datei = u.Inst & "Backups/" & fbk & stempel & "_Schd.fbk"
            Assert(File.Exists(datei), datei)
            ' Restoring with gbak -c into a new .fdb proves each file is a usable backup and not
            ' just present.
            Dim gbak = Process.Start("gbak", "-c -se localhost:service_mgr -user SYSDBA -password masterkey " & datei & " " & u.Inst & fbk & "rueck.fdb")
            gbak.WaitForExit()
            AssertEqual(0, gbak.ExitCode, "gbak restore " & fbk)
            File.Delete(datei)
        Next
        ' Removing write access for others leaves Backups unwritable for the Firebird server, so
        ' the second run must end with exit code 1.
        Shell("chmod 755 " & u.Inst & "Backups", AppWinStyle.Hide, True)
        u.Starte(u.Bin & "WelviRexDatensicherung.exe")
        AssertEqual(1, u.ExitCode, "Exitcode, Backups für firebird nicht beschreibbar")
    End Sub
End Class

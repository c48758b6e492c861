Imports System.IO
Imports System.Net
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' W1–W4: the start of 003 (the Startup handler of My.MyApplication) as a user meets it, against
''' the real Firebird server. W5 stays behind the licence: a trial start never asks for the
''' full-version password nor for the opening balances.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Runs the program's Startup handler and shows the main window as the application framework
    ''' does at start, and waits for the postcode load that then runs on the main window's thread
    ''' (its windows are answered meanwhile); the ping thread, which never ends, must not keep the
    ''' program running.
    ''' </summary>
    Private Shared Sub Programmstart()
        ' The wait loop below ends when tblPLZ is filled, so a table left from an earlier run
        ' would end the wait at once.
        tblPLZ = Nothing
        Dim app As New Global.WelviRex.My.MyApplication
        Try
            ' The Startup handler takes (sender, e) and gets two Nothing values; OnCreateMainForm
            ' takes no parameters and gets Nothing as its argument list.
            For Each schritt As String In {"MyApplication_Startup", "OnCreateMainForm"}
                Dim m As MethodInfo = app.GetType.GetMethod(schritt, BindingFlags.NonPublic Or BindingFlags.Instance)
                m.Invoke(app, If(m.GetParameters.Length = 0, Nothing, {Nothing, Nothing}))
            Next
            ' Checked before the window opens: a foreground thread that never ends would keep the
            ' process alive after the test.
            Assert(pingThread.IsBackground, "Ping-Thread hält das Programm nicht offen")
            ' MainForm is protected on the application base class, so it is read through
            ' reflection.
            Dim hauptfenster As Form = app.GetType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
            hauptfenster.Show()
            ' Pumps window messages so the postcode load, which runs on this thread, and its
            ' dialogs can proceed; the loop polls every 20 ms.
            Do While tblPLZ Is Nothing
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            hauptfenster.Dispose()
        Finally
            ' Set again in Finally so that a failed assertion above cannot leave a foreground
            ' thread running.
            If pingThread IsNot Nothing Then pingThread.IsBackground = True
        End Try
    End Sub

    Private Shared Function Wert(key As String, name As String) As Object
        ' Returns Nothing when the key or the value does not exist, which the tests use to check
        ' that nothing was stored.
        Return Registry.GetValue("HKEY_CURRENT_USER\" & key, name, Nothing)
    End Function

    <Fact>
    Public Sub W1_Erster_Start_legt_Datenbanken_an_und_laedt()
        TestDb.Installieren()
        Dim hinweisThread As Threading.Thread = Nothing
        ' Records the thread on which the postcode notice is shown. Programmstart runs on the test
        ' thread, so a match means the notice appeared on the main window's thread.
        TestDb.Dialog = Sub(f) If TypeOf f Is FrmMeldungZeigen Then hinweisThread = Threading.Thread.CurrentThread
        Programmstart()
        AssertEqual(Threading.Thread.CurrentThread, hinweisThread, "Postleitzahlen-Hinweis auf dem Thread des Hauptfensters")
        Assert(TestDb.Fenster.Contains("frmAnmeldung") AndAlso TestDb.Fenster.Contains("frmLadeModusAbfragen") AndAlso TestDb.Fenster.Contains("FrmMeldungZeigen"), "Anmeldung, Lademodus, Postleitzahlen: " & String.Join(",", TestDb.Fenster))
        Assert(TestDb.Meldungen.Exists(Function(m) m.StartsWith("Die Datenbanken wurden erfolgreich erstellt")), "Datenbanken erstellt: " & String.Join("|", TestDb.Meldungen))
        AssertEqual(TestDb.InstallPfad & "SKO.FDB", New FbConnectionStringBuilder(Decrypt(Wert(strRegKeyDB, "NETCn"))).Database, "NETCn verschlüsselt gespeichert")
        AssertEqual(TestDb.InstallPfad & "SKO_FIBU.FDB", New FbConnectionStringBuilder(Decrypt(Wert(strRegKeyDB, "NETCnFIBU"))).Database, "NETCnFIBU verschlüsselt gespeichert")
        ' RDB$SYSTEM_FLAG = 0 counts only user tables; 8 are expected in the club database and 6
        ' in the Fibu database.
        Dim sql As String = "SELECT COUNT(*) FROM RDB$RELATIONS WHERE RDB$SYSTEM_FLAG = 0"
        AssertEqual(8, CInt(TestDb.Wert(sql)), "Tabellen der Vereinsdatenbank")
        AssertEqual(6, CInt(TestDb.Wert(sql, True)), "Tabellen der Fibu-Datenbank")
        Assert(tblVereinsdaten IsNot Nothing AndAlso BestandskontenTable IsNot Nothing, "Modus 2 lädt Mitglieder und Buchhaltung")
        ' TE present and TV absent mark a trial installation.
        Assert(Wert(strRegKeyVerValKeys, "TE") IsNot Nothing AndAlso Wert(strRegKeyVerValKeys, "TV") Is Nothing, "Testzeit gesetzt, keine Vollversion")
        Assert(Not Vollversion AndAlso Not TestDb.Fenster.Contains("frmDevKennwortDialog1") AndAlso Not TestDb.Fenster.Contains("AnfangsBestand"), "W5 bleibt hinter der Lizenz")
        Dim h As New Hauptfenster
        h.Show()
        AssertEqual(8, h.TabCtl.TabPages.Count, "Hauptfenster mit seinen Seiten")
        h.Dispose()
    End Sub

    <Fact>
    Public Sub W1_Datenbanken_nicht_anlegbar()
        TestDb.Installieren()
        ' Points the start path to a folder that does not exist, so creating the databases must
        ' fail.
        strStartPfad = TestDb.InstallPfad & "fehlt" & Path.DirectorySeparatorChar
        Umstellung_auf_Server()
        Assert(TestDb.Meldungen.Contains("Es wurde keine Datenbank erstellt") AndAlso Not TestDb.Meldungen.Exists(Function(m) m.Contains("erfolgreich")), "Fehler statt Erfolg gemeldet: " & String.Join("|", TestDb.Meldungen))
    End Sub

    <Fact>
    Public Sub W2_Anmeldung_beim_Hersteller_und_erneut_nach_Abbruch()
        TestDb.Installieren()
        ' No dialog callback is set yet, so the registration form is closed unanswered, which
        ' counts as a cancel.
        Programmstart()
        Assert(Wert(strRegKeyVerValKeys, "Registration") Is Nothing AndAlso Wert(strRegKeyVerValKeys, "LiKey") Is Nothing, "Abbruch speichert nichts")

        Dim daten As String = Path.Combine(TestDb.InstallPfad, "web")
        Directory.CreateDirectory(daten)
        ' Random.Next excludes the upper bound, so the port lies between 20000 and 29999.
        Dim port As Integer = New Random().Next(20000, 30000)
        Dim web As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebServer.exe") & """ " & port & " """ & daten & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Waits for the server's first output line before any request is made.
            web.StandardOutput.ReadLine()
            ' Routing every WebRequest through the local server as proxy lets it receive and
            ' record the program's registration calls.
            WebRequest.DefaultWebProxy = New WebProxy("http://localhost:" & port & "/")
            TestDb.Fenster.Clear()
            TestDb.Dialog = Sub(f)
                                Dim anm As frmAnmeldung = TryCast(f, frmAnmeldung)
                                If anm Is Nothing Then Return
                                anm.TbxName.Text = "Erika Muster"
                                anm.TbxVerein.Text = "Chor & Co"
                                anm.TbxEMail.Text = "erika@example.org"
                                anm.BtnAnmelden.PerformClick()
                            End Sub
            Programmstart()
        Finally
            WebRequest.DefaultWebProxy = Nothing
            web.Kill()
        End Try
        ' The server's output is read after it is killed; each non-empty line is one recorded
        ' request.
        Dim aufrufe As String() = web.StandardOutput.ReadToEnd.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        ' Fenster was cleared before the second start, so 1 here means the form appeared once in
        ' that start.
        AssertEqual(1, TestDb.Fenster.FindAll(Function(n) n = "frmAnmeldung").Count, "Anmeldung beim nächsten Start erneut, danach nicht mehr")
        Dim strGuid As String = Decrypt(Wert(strRegKeyVerValKeys, "LiKey"))
        AssertEqual(1, Wert(strRegKeyVerValKeys, "Registration"), "Registration gesetzt")
        AssertEqual(8, File.ReadAllLines(Path.Combine(daten, "anmeldungen.txt")).Length, "insertanm und updateanm je Feld aufgezeichnet")
        Assert(aufrufe.Any(Function(a) a.Contains("insertanm.php?table=Anmeldungen&field=guid&value=" & strGuid)), "insertanm mit der GUID")
        ' The club value is matched only up to its first word, since the ampersand in it cannot
        ' appear unencoded in the query.
        Assert(aufrufe.Any(Function(a) a.Contains("updateanm.php?table=Anmeldungen&field=verein&value=Chor") AndAlso a.EndsWith("idfield=guid&idvalue=" & strGuid)), "updateanm je Feld")
        Assert(Wert(strRegKeyVerValKeys, "TV") Is Nothing AndAlso Not Vollversion, "Anmeldung gewährt keine Lizenz")
    End Sub

    <Fact>
    Public Sub W3_Verbindungstool_repariert_gespeicherte_Verbindung()
        TestDb.Prepare()
        ' Keeps every setting of the stored connection and changes only the database path,
        ' pointing it to a missing file.
        Dim csb As New FbConnectionStringBuilder(Decrypt(Wert(strRegKeyDB, "NETCn"))) With {.Database = TestDb.InstallPfad & "verschoben.FDB"}
        Registry.SetValue("HKEY_CURRENT_USER\" & strRegKeyDB, "NETCn", Encrypt(csb.ToString))
        TestDb.Dialog = Sub(f)
                            ' Button2 on the connection test leads on to the connection tool,
                            ' where the correct path is entered and saved.
                            If TypeOf f Is frmConnTest Then CType(f, frmConnTest).Button2.PerformClick()
                            If TypeOf f Is frmConnTool Then
                                CType(f, frmConnTool).TbxDbVerein.Text = TestDb.InstallPfad & "SKO.FDB"
                                CType(f, frmConnTool).BtnSpeichern.PerformClick()
                            End If
                        End Sub
        Programmstart()
        Assert(TestDb.Fenster.Contains("frmConnTest") AndAlso TestDb.Fenster.Contains("frmConnTool"), "Verbindungstest und -tool gezeigt: " & String.Join(",", TestDb.Fenster))
        AssertEqual(TestDb.InstallPfad & "SKO.FDB", New FbConnectionStringBuilder(Decrypt(Wert(strRegKeyDB, "NETCn"))).Database, "NETCn neu gespeichert")
        AssertEqual(ConnectionState.Open, FbCn.State, "Vereinsdatenbank verbunden")
    End Sub

    <Fact>
    Public Sub W4_Lademodus_Mitglieder_laedt_nur_Mitglieder()
        TestDb.Prepare()
        ' A club with only a name is enough to show that member data was read.
        Dim cmd As New FbCommand("INSERT INTO " & strVereinsverzeichnisFb & " (NAME) VALUES (@name)", FbCn)
        cmd.Parameters.AddWithValue("@name", "Liedertafel")
        cmd.ExecuteNonQuery()
        ' Both tables are cleared so the assertions show which of them the chosen mode actually
        ' loaded.
        tblVereinsdaten = Nothing
        BestandskontenTable = Nothing
        TestDb.Dialog = Sub(f)
                            If Not TypeOf f Is frmLadeModusAbfragen Then Return
                            CType(f, frmLadeModusAbfragen).RbtnMitglieder.Checked = True
                            CType(f, frmLadeModusAbfragen).BtnOK.PerformClick()
                        End Sub
        Programmstart()
        AssertEqual("Liedertafel", tblVereinsdaten.Rows(0)("NAME"), "Mitglieder geladen")
        Assert(BestandskontenTable Is Nothing, "Buchhaltung nicht geladen")
    End Sub
End Class

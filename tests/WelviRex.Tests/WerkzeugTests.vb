Imports System.IO
Imports System.Net
Imports System.Reflection
Imports FirebirdSql.Data.Services

''' <summary>
''' Tool jobs T2 (print centre), T3 (meeting minutes) and T4 (postcode migration) through the
''' program's own forms and functions; printing goes to the CUPS queue PDF (cups-pdf, ~/PDF).
''' </summary>
Public Class WerkzeugTests

    ''' <summary>
    ''' Invokes a non-public instance method of the form by name through reflection, passing the
    ''' form as sender and EventArgs.Empty, so a handler runs without its control being clicked; a
    ''' wrong name makes GetMethod return Nothing and the call throw, and an exception inside the
    ''' handler arrives wrapped in a TargetInvocationException.
    ''' </summary>
    Private Shared Sub Rufe(f As Form, name As String)
        f.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Depth-first search of the control tree: each child is tested before its own children are
    ''' searched, and the first Button whose Text equals text exactly is returned, or Nothing when
    ''' no control matches.
    ''' </summary>
    Private Shared Function Knopf(c As Control, text As String) As Button
        For Each k As Control In c.Controls
            If TypeOf k Is Button AndAlso k.Text = text Then Return k
            Dim b As Button = Knopf(k, text)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

    ''' <summary>Runs a print job (print dialogs confirmed); the text of the new PDF that holds inhalt.</summary>
    Private Shared Function Gedruckt(druck As Action, inhalt As String) As String
        ' The folder is created first so that GetFiles also works before anything was ever printed
        ' into it.
        Dim ordner As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Directory.CreateDirectory(ordner)
        ' Only files missing from this snapshot count as output of this print job.
        Dim vorher As New List(Of String)(Directory.GetFiles(ordner))
        ' Every non-message modal window opened during the job gets its OK button clicked, or else
        ' its Drucken button; the hook stays set after this function returns, until Installieren
        ' clears it.
        TestDb.Dialog = Sub(f) If Knopf(f, "OK") IsNot Nothing Then Knopf(f, "OK").PerformClick() Else Knopf(f, "Drucken").PerformClick()
        druck()
        ' Polls 60 times every 500 ms, so a job gets about 30 seconds.
        For k As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            For Each pdf In Directory.GetFiles(ordner).Except(vorher)
                ' pdftotext with -layout writes to stdout ("-"), which is read here. The snapshot
                ' is never updated, so a PDF still being written is read again on the next pass.
                Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text As String = p.StandardOutput.ReadToEnd
                ' Other tests may print at the same time.
                If text.Contains(inhalt) Then Return text
            Next
        Next
        ' An empty result makes the caller's Contains checks fail and shows nothing in the
        ' assertion text.
        Return ""
    End Function

    Private Shared Sub Ausführen(sql As String, ParamArray werte() As Object)
        Dim cmd As New FbCommand(sql, FbCn)
        For k As Integer = 0 To werte.Length - 1
            cmd.Parameters.AddWithValue("@p" & k, werte(k))
        Next
        cmd.ExecuteNonQuery()
    End Sub

    <Fact> Public Sub T2_Druckcenter_Listen_Einzugsermaechtigung_Formulare_EMail()
        TestDb.Prepare()
        ' A first client row with the name line Zeile0; the printed base data must show the second
        ' row's street but never Zeile0.
        Ausführen("INSERT INTO MANDANTENDATEN (MANDANTENNAME, ANSCHRIFT, PLZ_ORT) VALUES (@p0, 'Zeile0', 'PLZ Ort')", "Kopf")
        Ausführen("INSERT INTO MANDANTENDATEN (MANDANTENNAME, ANSCHRIFT, PLZ_ORT) VALUES (@p0, 'Markt 5', '35390 Gießen')", "Sängerkreis Lahn")
        ' B-Chor has no usable address ("unbekannt"), so the mail list later holds only the A and
        ' C addresses.
        For Each v In {"A-Chor|a@chor.example|Volksbank", "B-Chor|unbekannt|keine BV", "C-Chor|c@chor.example|Sparkasse"}
            Ausführen("INSERT INTO Vereinsverzeichnis (NAME, ZV, STRASSE, PLZ, ORT, BANKNAME, BLZ, KONTO_NR, IBAN, BIC, EMAIL, VEREINS_NR) VALUES (@p0, 'Vors', 'Weg 1', '35390', 'Gießen', @p2, 51390000, 12345, 0, 0, @p1, '7')", v.Split("|"c))
        Next
        Dim dc As New DruckCenter
        dc.Show()

        ' Loads the base data into the grid before it is printed.
        Rufe(dc, "BtnBasis_Click")
        Dim liste As String = Gedruckt(Sub() Rufe(dc, "BtnPrint2_Click"), "Lahn")
        Assert(liste.Contains("Markt") AndAlso Not liste.Contains("Zeile0"), "Basisdaten ohne die Namenszeile gedruckt: " & liste)

        Rufe(dc, "BtnMitglieder_Click")
        AssertEqual(3, dc.DgvPrint.Rows.Count, "Mitgliederliste")
        Rufe(dc, "BtnEinzerm_Click")
        ' Nach Namen absteigend sortiert (Klick auf den Spaltenkopf) steht C-Chor oben.
        dc.DgvPrint.Sort(dc.DgvPrint.Columns("NAME"), ComponentModel.ListSortDirection.Descending)
        ' After the descending sort, row 0 is C-Chor; the grid click picks that club and the
        ' second BtnEinzerm_Click fills the form with its bank.
        dc.DgvPrint.CurrentCell = dc.DgvPrint.Rows(0).Cells(1)
        Rufe(dc, "DgvPrint_Click")
        Rufe(dc, "BtnEinzerm_Click")
        ' The filled direct-debit form is read back as text from the program's Resources folder.
        Dim einzerm As String = File.ReadAllText(Path.Combine(Application.StartupPath, "Resources/Einzerm.dot.txt"))
        Assert(einzerm.Contains("Sängerkreis Lahn") AndAlso einzerm.Contains(" C-Chor") AndAlso einzerm.Contains("Kreditinstitut: Sparkasse"), "Einzugsermächtigung ausgefüllt: " & einzerm)
        Rufe(dc, "BtnBasis_Click")
        Rufe(dc, "DgvPrint_Click")
        ' Clicking into the base-data grid must leave the button text unchanged and raise no
        ' message about bank details.
        Assert(dc.BtnEinzerm.Text = "Einzerm einrichten" AndAlso Not TestDb.Meldungen.Exists(Function(m) m.Contains("Bankverbindung")), "Klick in die Basisdaten wählt keinen Verein")

        dc.LbxFormulare.SelectedItem = "Newsletter"
        ' Opening a form from the list must leave its text file in Resources.
        Rufe(dc, "LbxFormulare_Click")
        Assert(File.Exists(Path.Combine(Application.StartupPath, "Resources/Newsletter.dot.txt")), "Formular in Word geöffnet")

        Rufe(dc, "EMailTSMI_Click")
        ' mailadresses is the global this handler fills: the known addresses in insert order,
        ' joined with ";".
        AssertEqual("a@chor.example;c@chor.example", mailadresses, "alle bekannten Adressen")
        dc.Dispose()
    End Sub

    <Fact> Public Sub T2_Basisdaten_ohne_Werte_nur_Meldung()
        TestDb.Prepare()
        Dim dc As New DruckCenter
        dc.Show()
        Rufe(dc, "BtnBasis_Click")
        ' With empty tables, the base data yields only the message and printing stays disabled.
        Assert(TestDb.Meldungen.Contains("Es sind keine Werte vorhanden") AndAlso Not dc.btnPrint.Enabled, "Meldung, kein Druck")
        Ausführen("INSERT INTO Vereinsverzeichnis (NAME, BANKNAME, IBAN, BIC, EMAIL, VEREINS_NR) VALUES ('A-Chor', 'Volksbank', 0, 0, 'unbekannt', '7')")
        Rufe(dc, "BtnEinzerm_Click")
        dc.DgvPrint.CurrentCell = dc.DgvPrint.Rows(0).Cells(1)
        Rufe(dc, "DgvPrint_Click")
        Rufe(dc, "BtnEinzerm_Click")
        ' A club alone is not enough; without client data the form is refused with a message.
        Assert(TestDb.Meldungen.Contains("Es liegen keine Mandantendaten vor"), "Einzugsermächtigung ohne Mandantendaten nur mit Meldung")
        FbCn.Close() : FbCn.Open()
        ' Once the table is gone, loading the base data must fail with the load-error message and
        ' again keep printing disabled.
        TestDb.Wert("DROP TABLE MANDANTENDATEN")
        Rufe(dc, "BtnBasis_Click")
        Assert(TestDb.Meldungen.Contains("Die Daten konnten nicht geladen werden") AndAlso Not dc.btnPrint.Enabled, "Ladefehler gemeldet, kein Druck")
        dc.Dispose()
    End Sub

    <Fact> Public Sub T3_Sitzungsprotokolle_schreiben_auflisten_oeffnen_drucken()
        TestDb.Prepare()
        Dim pa As New Protokoll_Assistent
        pa.Show()
        ' Ein vergrößertes Fenster zeigt die Speichern-Schaltfläche.
        pa.WindowState = FormWindowState.Normal
        ' In this larger size the save button must lie inside the client area.
        pa.Size = New Drawing.Size(1580, 980)
        Assert(pa.ClientRectangle.Contains(pa.BtnSave.Bounds), "Speichern im Fenster: " & pa.BtnSave.Bounds.ToString & " in " & pa.ClientSize.ToString)
        pa.Dtp.Value = New Date(2024, 3, 5)
        pa.Tbx1.Text = "Vorstandssitzung: Kasse geprüft"
        Rufe(pa, "BtnSave_Click")
        ' The second save keeps the date change but expects no text, so the first save must have
        ' emptied the text box.
        pa.Dtp.Value = New Date(2024, 11, 20)
        Rufe(pa, "BtnSave_Click")
        Assert(TestDb.Meldungen.Contains("Sie haben noch keinen Text eingegeben"), "leerer Text wird nicht gespeichert")
        pa.Tbx1.Text = "Mitgliederversammlung"
        Rufe(pa, "BtnSave_Click")

        Rufe(pa, "VorhandeneProtokolleTSMI_Click")
        AssertEqual(2, pa.LbxP.Items.Count, "zwei Protokolle aufgelistet")
        ' File names carry unpadded date parts: 5 March 2024 gives 2024_3_5_Protokoll.dat;
        ' selecting one loads its text into Tbx1, and trailing whitespace is trimmed before the
        ' comparison.
        pa.LbxP.SelectedItem = "2024_3_5_Protokoll.dat"
        AssertEqual("Vorstandssitzung: Kasse geprüft", pa.Tbx1.Text.TrimEnd, "Protokoll geöffnet")
        Dim druck As String = Gedruckt(Sub() Rufe(pa, "BtnPrint_Click"), "Kasse geprüft")
        ' Under the de-DE culture set by TestDb, "Short Date" renders 05.03.2024.
        Assert(druck.Contains("Sitzungsprotokoll vom " & Format(New Date(2024, 3, 5), "Short Date")), "Protokoll gedruckt: " & druck)

        ' Die Protokolldatei lässt sich nicht anlegen (ein Ordner trägt ihren Namen).
        Directory.CreateDirectory(Path.Combine(TestDb.InstallPfad, "Protokolle", "2024_1_2_Protokoll.dat"))
        ' This date maps to the folder just created, so writing the file fails.
        pa.Dtp.Value = New Date(2024, 1, 2)
        pa.Tbx1.Text = "Kassenbericht"
        Rufe(pa, "BtnSave_Click")
        Assert(TestDb.Meldungen.Exists(Function(m) m.StartsWith("Das Sitzungsprotokoll vom " & Format(New Date(2024, 1, 2), "Short Date") & " konnte nicht gespeichert werden")), "Fehler beim Speichern gemeldet")
        pa.Dispose()
    End Sub

    ''' <summary>
    ''' The vendor's PLZ.FDB in the SFTP stand-in's folder: a small read-only database (table
    ''' POSTLEITZAHLEN: ID, PLZ, ORT), so that the firebird user can open the downloaded copy;
    ''' the credentials come from switch.php of the web stand-in.
    ''' </summary>
    Private Shared Function Server(daten As String, ParamArray orte() As String) As Process
        ' SFTP_ROOT tells the server process which folder to serve.
        Environment.SetEnvironmentVariable("SFTP_ROOT", daten)
        Directory.CreateDirectory(daten & "/resources/DB_PLZ")
        ' One line of user and password separated by "|", the login the program must read back.
        File.WriteAllText(daten & "/ftp.txt", "plzuser|geheim")
        ' Without towns no PLZ.FDB is made, which gives the missing-file case.
        If orte.Length > 0 Then
            Dim csb As New FbConnectionStringBuilder With {.Database = TestDb.InstallPfad & "PLZ_Quelle.FDB", .DataSource = "localhost", .UserID = "SYSDBA", .Password = "masterkey"}
            FbConnection.CreateDatabase(csb.ToString)
            Using cn As New FbConnection(csb.ToString)
                cn.Open()
                Call New FbCommand("CREATE TABLE POSTLEITZAHLEN (ID INTEGER, PLZ VARCHAR(5), ORT VARCHAR(40))", cn).ExecuteNonQuery()
                For k As Integer = 0 To orte.Length - 1
                    Dim cmd As New FbCommand("INSERT INTO POSTLEITZAHLEN VALUES (@id, @plz, @ort)", cn)
                    cmd.Parameters.AddWithValue("@id", k)
                    ' Each entry splits at spaces into postcode and the first word of the town:
                    ' "35633 Lahnau" gives PLZ 35633, ORT Lahnau; ID is the entry's index, from 0.
                    cmd.Parameters.AddWithValue("@plz", orte(k).Split(" "c)(0))
                    cmd.Parameters.AddWithValue("@ort", orte(k).Split(" "c)(1))
                    cmd.ExecuteNonQuery()
                Next
            End Using
            ' The pool is cleared so no pooled connection keeps the database attached while its
            ' access mode is set to read-only and the file is copied.
            FbConnection.ClearPool(New FbConnection(csb.ToString))
            Call New FbConfiguration(csb.ToString).SetAccessMode(True)
            File.WriteAllBytes(daten & "/resources/DB_PLZ/PLZ.FDB", File.ReadAllBytes(csb.Database))
        End If
        ' Random.Next excludes the upper bound, so the port lies in 20000 to 29999.
        Dim port As Integer = New Random().Next(20000, 30000)
        Dim web As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebServer.exe") & """ " & port & " """ & daten & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the server writes its first line, before any request is sent.
        web.StandardOutput.ReadLine()
        ' All WebRequests of the process now go through the local server as proxy.
        WebRequest.DefaultWebProxy = New WebProxy("http://localhost:" & port & "/")
        ' Cleared so the test proves the user name really came from the server.
        strFtpUser = ""
        Return web
    End Function

    <Fact> Public Sub T4_Postleitzahlen_vom_Server_migrieren()
        TestDb.Prepare()
        Dim web As Process = Server(TestDb.InstallPfad & "sftp", "35390 Gießen", "35633 Lahnau", "10115 Berlin")
        Try
            PLZ_laden()
        Finally
            WebRequest.DefaultWebProxy = Nothing
            web.Kill()
        End Try
        AssertEqual("plzuser", strFtpUser, "Zugangsdaten von switch.php")
        Assert(TestDb.Fenster.Contains("FrmMeldungZeigen"), "Hinweis gezeigt")
        ' All three towns of the source database must arrive in tblPLZ.
        AssertEqual(3, tblPLZ.Rows.Count, "alle Postleitzahlen geladen")
        AssertEqual("Lahnau", tblPLZ.Select("PLZ = '35633'")(0)("ORT"), "Ort zur Postleitzahl")
        Assert(Not Directory.Exists(TestDb.InstallPfad & "ResourcesPLZ"), "heruntergeladene Datei entfernt")
    End Sub

    <Fact> Public Sub T4_PLZ_Datei_fehlt_auf_dem_Server()
        TestDb.Prepare()
        ' No towns, so the server's folder holds no PLZ.FDB.
        Dim web As Process = Server(TestDb.InstallPfad & "sftp")
        Try
            PLZ_laden()
        Finally
            WebRequest.DefaultWebProxy = Nothing
            web.Kill()
        End Try
        Assert(TestDb.Meldungen.Contains("Die Datei 'Postleitzahlen' konnte nicht gefunden werden"), "Meldung")
        AssertEqual(0, tblPLZ.Rows.Count, "keine Postleitzahlen")
        ' The progress window must be closed also on this failure path.
        Assert(Not Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is FormPLZ_Migration), "Fortschrittsfenster geschlossen")
    End Sub

End Class

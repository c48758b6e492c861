Imports System.Reflection

''' <summary>
''' Member jobs M1–M5 and the backup job T1 through the main window's own handlers.
''' </summary>
Public Class MitgliederTests

    ''' <summary>
    ''' Looks up a private or protected instance method of Hauptfenster by name and calls it on the
    ''' given window, so a test can drive an event handler directly with its (sender, e) pair. If
    ''' the name is misspelled, GetMethod returns Nothing and the call fails with a
    ''' NullReferenceException.
    ''' </summary>
    Private Shared Sub Rufe(f As Hauptfenster, name As String, ParamArray args() As Object)
        GetType(Hauptfenster).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    Private Shared Sub Verein(tabelle As String, name As String)
        ' The table name is joined into the SQL text, so callers pass the program's own table-name
        ' variables. The same column list fits both the active and the passive club tables. The
        ' fixed bank data, the count of 5 youths and the 'unbekannt' e-mail are the values that
        ' later assertions compare against.
        Dim cmd As New FbCommand("INSERT INTO " & tabelle & " (NAME, ZV, STRASSE, PLZ, ORT, ANZAHL_ERWACHSENE, ANZAHL_JUGENDLICHE, ANZAHL_KINDER, BANKNAME, BLZ, KONTO_NR, IBAN, BIC, NEUAUFNAHME, EMAIL, DEAKTIVIERUNGSDATUM, REAKTIVIERUNGSDATUM, VEREINS_NR) " &
                                 "VALUES (@n, 'Vors', 'Weg 1', '35390', 'Lahnau', 20, 5, 3, 'Bank', 37040044, 532013000, 'DE89370400440532013000', 'COBADEFFXXX', @d, 'unbekannt', @t, @d, '7')", FbCn)
        cmd.Parameters.AddWithValue("@n", name)
        ' @d is used twice, for NEUAUFNAHME and for REAKTIVIERUNGSDATUM.
        cmd.Parameters.AddWithValue("@d", Today)
        ' In GELOE_DATENSAETZE ist das Deaktivierungsdatum Text.
        cmd.Parameters.AddWithValue("@t", Format(Today, "Short Date"))
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>Prepared databases with the clubs A and B, member data loaded, main window shown.</summary>
    Private Shared Function Fenster() As Hauptfenster
        ' Each test starts from freshly prepared databases and adds two clubs. The names sort with
        ' A-Chor at index 0 and B-Chor at index 1, and the combo-box indexes in the tests rely on
        ' that order.
        TestDb.Prepare()
        Verein(strVereinsverzeichnisFb, "A-Chor")
        Verein(strVereinsverzeichnisFb, "B-Chor")
        ' The shared member tables are cleared so that data left over from an earlier test cannot
        ' be mistaken for the new load.
        tblVereinsdaten = Nothing
        GelöschteDatensätze = Nothing
        ' Runs the loader synchronously on the test thread, so the member tables are filled before
        ' the window is built.
        WelviRex.My.MyApplication.Mitgliederdaten_laden_Thread()
        Dim f As New Hauptfenster
        ' Show raises the form's Load handling and creates the controls that the handlers touch.
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Fills every new-member field with valid data and varies only the name and the e-mail, so
    ''' each M3 test can change exactly the input it checks.
    ''' </summary>
    Private Shared Function Neuaufnahme(name As String, email As String) As Hauptfenster
        Dim f As Hauptfenster = Fenster()
        f.TbxNeuName.Text = name
        f.TbxNeuVertreter.Text = "Vors"
        f.TbxNeuStrasse.Text = "Weg 2"
        f.CbxNeuPLZ.Text = "35390"
        f.TbxNeuOrt.Text = "Lahnau"
        f.TbxNeuAnzahlE.Text = "10"
        f.TbxNeuAnzahlJ.Text = "2"
        f.TbxNeuAnzahlK.Text = "1"
        f.TbxNeuVereinsnummer.Text = "12"
        f.TbxNeuEMail.Text = email
        f.TbxNeuBank.Text = "Bank"
        f.TbxNeuBLZ.Text = "37040044"
        f.TbxNeuKtoNr.Text = "532013000"
        f.TbxNeuIBAN.Text = "DE89370400440532013000"
        f.TbxNeuBIC.Text = "COBADEFFXXX"
        ' The queued Yes answers the save handler's confirmation question. It must be queued
        ' before the handler is called, because the handler asks synchronously.
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        Rufe(f, "BtnSaveMember_Click", f, EventArgs.Empty)
        Return f
    End Function

    <Fact> Public Sub M1_Mitgliederbestand()
        Dim f As Hauptfenster = Fenster()
        f.TabCtl.SelectedTab = f.Mitgliederbestand
        ' Setting SelectedTab in code does not raise Click, so the tab's load handler is called by
        ' hand.
        Rufe(f, "TabCtl_Click", f, EventArgs.Empty)
        ' The placeholder row for new entries is not counted; 2 means only A-Chor and B-Chor.
        AssertEqual(2, f.DgvMitglieder.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow), "zwei Vereine in der Liste")
        AssertEqual("B-Chor", f.DgvMitglieder.Rows(1).Cells("NAME").Value.ToString, "nach Namen sortiert")
        f.Dispose()
    End Sub

    <Fact> Public Sub M2_Mitgliedsdaten_aendern()
        Dim f As Hauptfenster = Fenster()
        f.TabCtl.SelectedTab = f.Mitgliedsdaten_ändern
        Rufe(f, "TabCtl_Click", f, EventArgs.Empty)
        ' Index 1 selects B-Chor, the second club by name.
        f.CBxM.SelectedIndex = 1
        AssertEqual("B-Chor", f.TbxVereinsName.Text, "gewählter Verein angezeigt")
        f.TbxVereinsIBAN.Text = "DE02120300000000202051"
        ' Assigning Text in code leaves Modified False, so it is set by hand for the LostFocus
        ' handler to treat the field as edited.
        f.TbxVereinsIBAN.Modified = True
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        ' The text box is passed as sender, which lets one shared LostFocus handler tell which
        ' field changed.
        Rufe(f, "TbxVereins_LostFocus", f.TbxVereinsIBAN, EventArgs.Empty)
        AssertEqual("DE02120300000000202051", TestDb.Wert("SELECT IBAN FROM Vereinsverzeichnis WHERE NAME = 'B-Chor'"), "IBAN gespeichert")
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        ' The confirmed removal writes placeholders rather than empty values: 'keine BV' for the
        ' bank name and '0' for the IBAN, both in the database and on screen.
        Rufe(f, "BtnBVDelete_Click", f, EventArgs.Empty)
        AssertEqual("keine BV", TestDb.Wert("SELECT BANKNAME FROM Vereinsverzeichnis WHERE NAME = 'B-Chor'"), "Bankverbindung entfernt")
        AssertEqual("0", TestDb.Wert("SELECT IBAN FROM Vereinsverzeichnis WHERE NAME = 'B-Chor'"), "IBAN entfernt")
        AssertEqual("0", f.TbxVereinsIBAN.Text, "Anzeige zeigt die Platzhalter")
        f.Dispose()
    End Sub

    <Fact> Public Sub M2_falsche_EMail_wird_nicht_gespeichert()
        Dim f As Hauptfenster = Fenster()
        ' No tab click is needed here; selecting index 0 alone shows A-Chor in the edit fields.
        f.CBxM.SelectedIndex = 0
        f.TbxVereinsEMail.Text = "kein-at-zeichen"
        f.TbxVereinsEMail.Modified = True
        ' Yes is queued but the invalid address must still be refused, so the check comes before
        ' any confirmation takes effect.
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        Rufe(f, "TbxVereins_LostFocus", f.TbxVereinsEMail, EventArgs.Empty)
        Assert(TestDb.Meldungen.Exists(Function(m) m.Contains("kein gültiges Format")), "Meldung zur E-Mail")
        AssertEqual("unbekannt", TestDb.Wert("SELECT EMAIL FROM Vereinsverzeichnis WHERE NAME = 'A-Chor'"), "nichts gespeichert")
        AssertEqual("unbekannt", f.TbxVereinsEMail.Text, "gespeicherter Wert wieder angezeigt")
        f.Dispose()
    End Sub

    <Fact> Public Sub M2_Anzahl_ohne_Zahl_wird_gemeldet()
        Dim f As Hauptfenster = Fenster()
        f.CBxM.SelectedIndex = 0
        ' Each pair holds a text box and the name of its LostFocus handler. The adults field uses
        ' the shared handler, while youths and children have their own. Because the elements are
        ' Object arrays, t(0).Text is resolved at run time.
        For Each t In {({f.TbxVereinsAnzahlE, "TbxVereins_LostFocus"}), ({f.TbxVereinsAnzahlJ, "TbxVereinsAnzahlJ_LostFocus"}), ({f.TbxVereinsAnzahlK, "TbxVereinsAnzahlK_LostFocus"})}
            t(0).Text = "zwölf"
            t(0).Modified = True
            TestDb.Antworten.Enqueue(DialogResult.Yes)
            Rufe(f, t(1), t(0), EventArgs.Empty)
        Next
        AssertEqual(3, TestDb.Meldungen.FindAll(Function(m) m.StartsWith("Die Änderung konnte nicht gespeichert werden")).Count, "je Feld eine Meldung")
        ' 5 is the youth count written by Verein, so a non-numeric entry must leave the stored
        ' number untouched.
        AssertEqual(5, CInt(TestDb.Wert("SELECT ANZAHL_JUGENDLICHE FROM Vereinsverzeichnis WHERE NAME = 'A-Chor'")), "alter Wert bleibt")
        f.Dispose()
    End Sub

    <Fact> Public Sub M3_Neuaufnahme()
        Dim f As Hauptfenster = Neuaufnahme("C-Chor", "info@c-chor.de")
        AssertEqual(1, CInt(TestDb.Wert("SELECT COUNT(*) FROM Vereinsverzeichnis WHERE NAME = 'C-Chor' AND IBAN = 'DE89370400440532013000' AND BIC = 'COBADEFFXXX' AND EMAIL = 'info@c-chor.de'")), "neuer Verein gespeichert")
        ' 3 rows, the two clubs from Fenster plus C-Chor, show that the save reloaded the shared
        ' member table.
        AssertEqual(3, tblVereinsdaten.Rows.Count, "Mitgliederdaten neu geladen")
        AssertEqual("", f.TbxNeuName.Text, "Eingabe geleert")
        f.Dispose()
    End Sub

    <Fact> Public Sub M3_leeres_Feld_wird_abgewiesen()
        Dim f As Hauptfenster = Neuaufnahme("", "")
        Assert(TestDb.Meldungen.Contains("Das Textfeld ist noch leer"), "Meldung zum leeren Feld")
        ' The count stays at the two clubs from Fenster.
        AssertEqual(2, CInt(TestDb.Wert("SELECT COUNT(*) FROM Vereinsverzeichnis")), "nichts gespeichert")
        f.Dispose()
    End Sub

    <Fact> Public Sub M3_falsche_EMail_wird_abgewiesen()
        Dim f As Hauptfenster = Neuaufnahme("C-Chor", "c-chor.de")
        Assert(TestDb.Meldungen.Contains("Die E-Mail Adresse hat kein gültiges Format"), "Meldung zur E-Mail")
        AssertEqual(2, CInt(TestDb.Wert("SELECT COUNT(*) FROM Vereinsverzeichnis")), "nichts gespeichert")
        ' After a refused save the input is kept for correction rather than cleared, unlike a
        ' successful save.
        AssertEqual("C-Chor", f.TbxNeuName.Text, "Eingabe bleibt zum Korrigieren")
        f.Dispose()
    End Sub

    <Fact> Public Sub M3_Postleitzahl_fuellt_Ort()
        Dim f As Hauptfenster = Fenster()
        ' One postcode gets a single place and 35444 gets two, which covers both branches of the
        ' postcode lookup.
        Dim cmd As New FbCommand("INSERT INTO POSTLEITZAHLEN (PLZ, ORT) VALUES ('35394', 'Lahnau')", FbCn)
        cmd.ExecuteNonQuery()
        cmd.CommandText = "INSERT INTO POSTLEITZAHLEN (PLZ, ORT) VALUES ('35444', 'Biebertal')"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "INSERT INTO POSTLEITZAHLEN (PLZ, ORT) VALUES ('35444', 'Heuchelheim')"
        cmd.ExecuteNonQuery()
        ' Reloads the cached postcode table so the new rows are seen by the combo box.
        PLZ_laden()
        ' The assertion right after the assignment relies on the combo box's text-change handling
        ' running synchronously.
        f.CbxNeuPLZ.Text = "35394"
        AssertEqual("Lahnau", f.TbxNeuOrt.Text, "ein Ort kommt gleich ins Feld")
        f.CbxNeuPLZ.Text = "35444"
        AssertEqual(2, f.LbxPLZOrte.Items.Count, "zwei Orte zur Auswahl")
        ' Index 1 is Heuchelheim, since both insertion order and alphabetical order put it second.
        f.LbxPLZOrte.SelectedIndex = 1
        AssertEqual("Heuchelheim", f.TbxNeuOrt.Text, "gewählter Ort übernommen")
        f.Dispose()
    End Sub

    <Fact> Public Sub M4_Mitglied_deaktivieren()
        Dim f As Hauptfenster = Fenster()
        f.TabCtl.SelectedTab = f.Mitglied_löschen
        Rufe(f, "TabCtl_Click", f, EventArgs.Empty)
        ' Index 1 is B-Chor.
        f.CbxMlö.SelectedIndex = 1
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        Rufe(f, "BtnMLö_Click", f, EventArgs.Empty)
        AssertEqual(0, CInt(TestDb.Wert("SELECT COUNT(*) FROM Vereinsverzeichnis WHERE NAME = 'B-Chor'")), "aus dem Bestand entfernt")
        ' The IBAN check shows that the bank data moved with the row into the passive table.
        AssertEqual(1, CInt(TestDb.Wert("SELECT COUNT(*) FROM GELOE_DATENSAETZE WHERE NAME = 'B-Chor' AND IBAN = 'DE89370400440532013000'")), "im passiven Bestand")
        ' One row remains, A-Chor, in the reloaded member table.
        AssertEqual(1, tblVereinsdaten.Rows.Count, "Mitgliederdaten neu geladen")
        f.Dispose()
    End Sub

    <Fact> Public Sub M5_Mitglied_reaktivieren()
        Dim f As Hauptfenster = Fenster()
        ' The passive clubs are inserted after the window exists, so the tab click below must read
        ' them fresh.
        Verein(strGelöschteDatensätzeFb, "C-Chor")
        Verein(strGelöschteDatensätzeFb, "D-Chor")
        f.TabCtl.SelectedTab = f.Gelöschte_Mitglieder
        Rufe(f, "TabCtl_Click", f, EventArgs.Empty)
        f.CbxMgelö.SelectedIndex = 1
        ' No answer is queued; the restore handler is expected to run without a confirmation.
        Rufe(f, "BtnRestore_Click", f, EventArgs.Empty)
        AssertEqual(1, CInt(TestDb.Wert("SELECT COUNT(*) FROM Vereinsverzeichnis WHERE NAME = 'D-Chor' AND IBAN = 'DE89370400440532013000' AND REAKTIVIERUNGSDATUM = CURRENT_DATE")), "wieder im Bestand")
        AssertEqual(0, CInt(TestDb.Wert("SELECT COUNT(*) FROM GELOE_DATENSAETZE WHERE NAME = 'D-Chor'")), "aus dem passiven Bestand entfernt")
        ' After D-Chor leaves the passive list, the combo box falls back to the remaining C-Chor.
        AssertEqual("C-Chor", f.TbxMgelöName.Text, "verbleibender passiver Verein angezeigt")
        f.Dispose()
    End Sub

    <Fact> Public Sub T1_Datensicherung_jetzt()
        Dim f As Hauptfenster = Fenster()
        Rufe(f, "TSBDatensicherung_jetzt_Click", f, EventArgs.Empty)
        For Each strArt As String In {"Verein", "Fibu"}
            ' Backups go to one folder per database, BackupsVerein and BackupsFibu, and exactly
            ' one .fbk file is expected in each after one run.
            AssertEqual(1, IO.Directory.GetFiles(TestDb.InstallPfad & "Resources/Datensicherung/Backups" & strArt, "*.fbk").Length, "Sicherung " & strArt)
        Next
        Assert(TestDb.Meldungen.Exists(Function(m) m.StartsWith("Die Datensicherung der Buchhaltungsdaten war erfolgreich") AndAlso m.Contains("NORSANIA Cloud")), "Meldung mit Hochladen")
        ' Die Vereinsdatenbank ist verschoben: die Sicherung schlägt fehl und sagt es.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\" & strRegKeyDB, "NETCn", Encrypt("Database=" & TestDb.InstallPfad & "verschoben.FDB"))
        ' Clears the messages so the next assertion sees only those from the second run.
        TestDb.Meldungen.Clear()
        Rufe(f, "TSBDatensicherung_jetzt_Click", f, EventArgs.Empty)
        ' The collected messages are put into the failure text to help diagnosis.
        Assert(TestDb.Meldungen.Exists(Function(m) m.StartsWith("Die Datensicherung der Vereinsdaten ist fehlgeschlagen")), "Fehlermeldung: " & String.Join(" | ", TestDb.Meldungen))
        f.Dispose()
    End Sub

    <Fact> Public Sub T5_Werkzeugleiste_oeffnet_ihre_Fenster()
        Dim f As Hauptfenster = Fenster()
        blEndbestandVorhanden = False   ' frische Datenbanken: noch keine Anfangsbestände
        For Each b As ToolStripButton In {f.ToolStripButton1, f.ToolStripButton3, f.ToolStripButton5, f.ToolStripButton6, f.ToolStripButton7, f.TSBtn8}
            ' TestDb.Fenster records the name of each form as it is shown. The expected list is in
            ' the same order as the buttons clicked here.
            b.PerformClick()
        Next
        AssertEqual("AnfangsBestand,frmConnTool,Registrierungsdialog,DruckCenter,Protokoll_Assistent,Registrierungsinformationen",
                    String.Join(",", TestDb.Fenster), "Fenster der Werkzeugleiste")
        f.Dispose()
    End Sub

    ''' <summary>Closing ends the whole process (End), so the test runs it in a child run of this test program.</summary>
    <Fact> Public Sub T6_Schliessen_beendet_das_Programm()
        ' In the child run, Close is expected to end the process, so reaching the Throw means the
        ' program kept running.
        If Environment.GetEnvironmentVariable("T6_KIND") = "1" Then
            Fenster().Close()
            Throw New Exception("nach dem Schließen läuft das Programm weiter")
        End If
        ' Starts this test assembly again under mono with the test name as argument and T6_KIND=1,
        ' so only the child branch above runs.
        Dim psi As New ProcessStartInfo("mono", """" & Assembly.GetExecutingAssembly.Location & """ T6_Schliessen") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        psi.EnvironmentVariables("T6_KIND") = "1"
        Dim p As Process = Process.Start(psi)
        ' Output is read to the end before waiting, so a full output pipe cannot block the child
        ' while the parent waits.
        Dim ausgabe As String = p.StandardOutput.ReadToEnd
        Assert(p.WaitForExit(120000), "beendet")
        AssertEqual(0, p.ExitCode, "ohne Fehler beendet")
        ' Neither FAIL nor passed may appear, because the runner must never get as far as
        ' reporting the test; the process has to end in the middle of it.
        Assert(Not ausgabe.Contains("FAIL") And Not ausgabe.Contains("passed"), "beim Schließen beendet: " & ausgabe)
    End Sub

    <Fact> Public Sub T1_Datensicherung_planen()
        Dim f As Hauptfenster = Fenster()
        ' schtasks ist hier der Stand-in (stubs/Schtasks) als "schtasks" im PATH; er plant nach $HOME.
        Process.Start("install", "-m 755 " & AppDomain.CurrentDomain.BaseDirectory & "schtasks.exe " & TestDb.InstallPfad & "schtasks").WaitForExit()
        Dim strHome As String = Environment.GetEnvironmentVariable("HOME")
        ' Putting the install folder first on PATH makes the program find that schtasks before any
        ' other.
        Environment.SetEnvironmentVariable("PATH", TestDb.InstallPfad & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' HOME is redirected only for the handler call, so the scheduled entry is written into the
        ' install folder; it is restored right afterwards.
        Environment.SetEnvironmentVariable("HOME", TestDb.InstallPfad)
        ' Every dialog shown is accepted with its default values, which the assertion expects to
        ' be daily at 20:00.
        TestDb.Dialog = Sub(d) d.AcceptButton.PerformClick()
        Rufe(f, "TSBDatensicherung_planen_Click", f, EventArgs.Empty)
        Environment.SetEnvironmentVariable("HOME", strHome)
        ' The recorded entry has the form task name|interval|time|program path.
        AssertEqual("WelviRexDatensicherung|DAILY|20:00|" & TestDb.InstallPfad & "WelviRexDatensicherung.exe", IO.File.ReadAllText(TestDb.InstallPfad & "schtasks.txt").Trim, "Aufgabe eingeplant")
        Assert(TestDb.Meldungen.Contains("Die Datensicherung wurde täglich um 20:00 Uhr eingeplant"), "Meldung")
        f.Dispose()
    End Sub

End Class

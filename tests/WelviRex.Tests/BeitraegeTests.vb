Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Contribution jobs C1–C6 through the main window's own handlers and the print and archive forms.
''' </summary>
Public Class BeitraegeTests

    ''' <summary>
    ''' Read once when the class loads; it names the BEITRAEGE_ table and gives the parameter year
    ''' for every test.
    ''' </summary>
    Private Shared ReadOnly Jahr As Integer = Today.Year

    Private Shared Sub Rufe(f As Object, name As String, ParamArray args() As Object)
        ' Calls a private instance method of the form by reflection; event handlers get the form
        ' itself or a menu item as sender, with EventArgs.Empty.
        f.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    ''' <summary>Prepared databases with A-Chor (20/5/3) and B-Chor (10/0/2), main window shown.</summary>
    Private Shared Function Fenster() As Hauptfenster
        ' Every window starts from freshly prepared databases; the two clubs have 28 and 12
        ' members.
        TestDb.Prepare()
        TestDb.Wert("INSERT INTO Vereinsverzeichnis (NAME, ZV, STRASSE, PLZ, ORT, ANZAHL_ERWACHSENE, ANZAHL_JUGENDLICHE, ANZAHL_KINDER, VEREINS_NR) VALUES ('A-Chor', 'Vors', 'Weg 1', '35390', 'Lahnau', 20, 5, 3, '7')")
        TestDb.Wert("INSERT INTO Vereinsverzeichnis (NAME, ZV, STRASSE, PLZ, ORT, ANZAHL_ERWACHSENE, ANZAHL_JUGENDLICHE, ANZAHL_KINDER, VEREINS_NR) VALUES ('B-Chor', 'Vors', 'Weg 2', '35444', 'Biebertal', 10, 0, 2, '8')")
        ' The shared club table is cleared before the loader is called directly on the test
        ' thread.
        tblVereinsdaten = Nothing
        WelviRex.My.MyApplication.Mitgliederdaten_laden_Thread()
        Dim f As New Hauptfenster
        f.Show()
        Return f
    End Function

    ''' <summary>Closes the main window.</summary>
    Private Shared Sub Ende(f As Form)
        f.Dispose()
    End Sub

    Private Shared Sub Karte(f As Hauptfenster, seite As TabPage)
        ' Setting SelectedTab raises no Click, so the tab control's click handler is called by
        ' hand to load the page's content.
        f.TabCtl.SelectedTab = f.Tables_Akt_Jahr
        f.TabCtlBeitragsberechnung.SelectedTab = seite
        Rufe(f, "TabCtlBeitragsberechnung_Click", f, EventArgs.Empty)
    End Sub

    ''' <summary>Rates E 10, J 5, K 2, UV 1 per member, 3 + 4 administration, 6 credit; term 14 days.</summary>
    Private Shared Sub Rechnen(f As Hauptfenster)
        ' With these rates A-Chor owes 20×10 + 5×5 + 3×2 = 231 and B-Chor 10×10 + 2×2 = 104,
        ' before administration, accident insurance at 1 per member and the credit.
        TestDb.Wert("UPDATE BEITRAGSPARAMETER SET BEITRAG_ERWACHSENE = 10, BEITRAG_JUGENDLICHE = 5, BEITRAG_KINDER = 2, UV = 1, HESS_CHORSPIEGEL = 3, VERWALTUNGSBEITRAG = 4, WERT_SONST_VERGUETUNG = 6")
        Karte(f, f.Beitragsberechnung_Beitragsjahr)
        f.RdbtnTage.Checked = True
        f.TbxZahlungsziel.Text = "14"
        ' BtnRechnen_Click builds the BEITRAEGE_ table of the year with a 14-day term.
        Rufe(f, "BtnRechnen_Click", f, EventArgs.Empty)
    End Sub

    Private Shared Function Beitrag(spalte As String, verein As String) As Object
        ' The club name goes straight into the SQL, which holds for the fixed names used here.
        Return TestDb.Wert("SELECT " & spalte & " FROM BEITRAEGE_" & Jahr & " WHERE NAME = '" & verein & "'")
    End Function

    <Fact> Public Sub C1_Parameter_eingeben_uebernehmen_aendern_loeschen()
        Dim f As Hauptfenster = Fenster()
        ' Moving the only parameter row to last year leaves the current year empty and makes last
        ' year the source for taking values over.
        TestDb.Wert("UPDATE BEITRAGSPARAMETER SET JAHR = " & Jahr - 1 & ", BEITRAG_ERWACHSENE = 12")
        Karte(f, f.Berechnungsparameter_Beitragsjahr)
        f.LbxBeitragsParameter.SelectedIndex = f.LbxBeitragsParameter.FindStringExact("BEITRAG KINDER")
        f.TbxBeitragsparameter.Text = "4"
        Rufe(f, "BtnWertSave_Click", f, EventArgs.Empty)
        Dim sqlJahr As String = " FROM BEITRAGSPARAMETER WHERE JAHR = " & Jahr
        ' Saving into an empty year creates a row holding just the selected parameter; the other
        ' columns stay NULL.
        AssertEqual(4D, TestDb.Wert("SELECT BEITRAG_KINDER" & sqlJahr), "erster Wert des Jahres beim gewählten Parameter")
        Assert(IsDBNull(TestDb.Wert("SELECT BEITRAG_ERWACHSENE" & sqlJahr)), "nicht bei den Erwachsenen")

        ' Clicking the first previous-year entry loads its value, the adults' 12, for the next
        ' save.
        f.LvKennzahlVorjahr.Items(0).Selected = True
        Rufe(f, "LvKennzahlVorjahr_Click", f, EventArgs.Empty)
        Rufe(f, "BtnWertSave_Click", f, EventArgs.Empty)
        AssertEqual(12D, TestDb.Wert("SELECT BEITRAG_ERWACHSENE" & sqlJahr), "Vorjahreswert übernommen")

        ' Reloads the current year's list; entry 1 is the children's rate, as the change to 5
        ' shows.
        Rufe(f, "Berechnungsgrundlagen_Beitragsjahr_laden", Jahr)
        f.LvKennzahl.Items(1).Selected = True
        Rufe(f, "LvKennzahl_Click", f, EventArgs.Empty)
        f.TbxBeitragsparameter.Text = "5"
        Rufe(f, "BtnWerteÄndern_Click", f, EventArgs.Empty)
        AssertEqual(5D, TestDb.Wert("SELECT BEITRAG_KINDER" & sqlJahr), "Wert geändert")

        ' The queued Yes answers the confirmation that the delete asks for.
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        Rufe(f, "BtnDelete_Click", f, EventArgs.Empty)
        AssertEqual(0, CInt(TestDb.Wert("SELECT COUNT(*)" & sqlJahr)), "Parameter des Jahres gelöscht")
        Ende(f)
    End Sub

    <Fact> Public Sub C1_falscher_Wert_und_Speichern_ohne_Auswahl()
        Dim f As Hauptfenster = Fenster()
        TestDb.Wert("UPDATE BEITRAGSPARAMETER SET JAHR = " & Jahr - 1)
        Karte(f, f.Berechnungsparameter_Beitragsjahr)
        f.LbxBeitragsParameter.SelectedIndex = f.LbxBeitragsParameter.FindStringExact("BEITRAG KINDER")
        ' A non-numeric value gives an error message; the later save of 4 shows that the field
        ' still works after it.
        f.TbxBeitragsparameter.Text = "vier"
        Rufe(f, "BtnWertSave_Click", f, EventArgs.Empty)
        Assert(TestDb.Meldungen.Exists(Function(m) m.StartsWith("Der Wert konnte nicht gespeichert werden")), "Meldung zum falschen Wert")
        f.TbxBeitragsparameter.Text = "4"
        Rufe(f, "BtnWertSave_Click", f, EventArgs.Empty)
        ' With no parameter selected, the save of 9 must write nowhere, which the next query
        ' checks across all three rate columns.
        f.LbxBeitragsParameter.SelectedIndex = -1
        f.TbxBeitragsparameter.Text = "9"
        Rufe(f, "BtnWertSave_Click", f, EventArgs.Empty)
        AssertEqual(0, CInt(TestDb.Wert("SELECT COUNT(*) FROM BEITRAGSPARAMETER WHERE JAHR = " & Jahr & " AND 9 IN (BEITRAG_ERWACHSENE, BEITRAG_JUGENDLICHE, BEITRAG_KINDER)")), "ohne Auswahl nichts gespeichert")
        AssertEqual(4D, TestDb.Wert("SELECT BEITRAG_KINDER FROM BEITRAGSPARAMETER WHERE JAHR = " & Jahr), "gespeicherter Wert bleibt")
        Ende(f)
    End Sub

    <Fact> Public Sub C2_Beitraege_berechnen()
        Dim f As Hauptfenster = Fenster()
        Rechnen(f)
        AssertEqual(260D, Beitrag("JAHRESBEITRAG", "A-Chor"), "231 Beitrag + 7 Verwaltung + 28 UV - 6")
        AssertEqual(117D, Beitrag("JAHRESBEITRAG", "B-Chor"), "104 Beitrag + 7 Verwaltung + 12 UV - 6")
        AssertEqual(Today.AddDays(14), Beitrag("ZAHLUNGSZIEL", "A-Chor"), "Zahlungsziel in Tagen")
        Ende(f)
    End Sub

    <Fact> Public Sub C2_Zahlungsziel_als_Datum_und_falsche_Tage()
        Dim f As Hauptfenster = Fenster()
        Rechnen(f)
        ' Switching to a date term with a date set enables Rechnen again and shows the date in
        ' day.month.year form.
        f.RdbtnDatum.Checked = True
        f.DtpZahlungsziel.Value = New Date(Jahr, 12, 31)
        Assert(f.BtnRechnen.Enabled And f.LblZahlungszielDatum.Text.Contains("31.12." & Jahr), "Datum angezeigt")
        ' Rechnen on an existing year asks first; the queued Yes lets it rebuild the table, so the
        ' count stays at two rows.
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        Rufe(f, "BtnRechnen_Click", f, EventArgs.Empty)
        Assert(TestDb.Meldungen.Exists(Function(m) m.Contains("Zahlungen gehen dabei verloren")), "fragt vor dem Neuberechnen")
        AssertEqual(New Date(Jahr, 12, 31), Beitrag("ZAHLUNGSZIEL", "B-Chor"), "Datum statt Tage")
        AssertEqual(2, CInt(TestDb.Wert("SELECT COUNT(*) FROM BEITRAEGE_" & Jahr)), "neu berechnet, nicht angehängt")
        f.RdbtnTage.Checked = True
        ' A non-numeric day count only disables Rechnen instead of raising an error.
        f.TbxZahlungsziel.Text = "zwei"
        Assert(Not f.BtnRechnen.Enabled, "keine Zahl: Rechnen gesperrt, kein Absturz")
        Ende(f)
    End Sub

    <Fact> Public Sub C2_ohne_Parameter_keine_Berechnung()
        Dim f As Hauptfenster = Fenster()
        TestDb.Wert("DELETE FROM BEITRAGSPARAMETER")
        Rufe(f, "BtnRechnen_Click", f, EventArgs.Empty)
        Assert(TestDb.Meldungen.Exists(Function(m) m.Contains("fehlen die Berechnungsparameter")), "Meldung")
        ' RDB$RELATIONS is Firebird's list of tables; no BEITRAEGE_ table for the year may exist
        ' after the refused calculation.
        AssertEqual(0, CInt(TestDb.Wert("SELECT COUNT(*) FROM RDB$RELATIONS WHERE RDB$RELATION_NAME = 'BEITRAEGE_" & Jahr & "'")), "nichts angelegt")
        Ende(f)
    End Sub

    <Fact> Public Sub C3_Rechnungen_drucken()
        Dim f As Hauptfenster = Fenster()
        ' Opening the print page first yields the trial-version message; the invoices are then
        ' printed through DruckenRechnungen directly.
        Karte(f, f.Rg_Beitragsjahr_drucken)
        Assert(TestDb.Meldungen.Exists(Function(m) m.Contains("Testversion")), "in der Testversion abgewiesen")
        Rechnen(f)
        ' The printer named PDF is expected to drop its files in the PDF folder of the home
        ' directory; the count taken before printing marks which files are new.
        Dim pdf As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim vorher As Integer = If(Directory.Exists(pdf), Directory.GetFiles(pdf).Length, 0)
        strStandardDrucker = "PDF"
        Dim d As New DruckenRechnungen("BEITRAEGE_" & Jahr, Nothing)
        d.Show()
        d.ChbxAnlage.Checked = True
        ' Clicks Button1 on the dialog that printing opens.
        TestDb.Dialog = Sub(a) CType(a.Controls.Find("Button1", True)(0), Button).PerformClick()
        d.Rechnungen_drucken()
        ' Polls up to 60 × 0.5 s = 30 s for four new files: two invoices and two attachments.
        For i As Integer = 1 To 60
            If Directory.Exists(pdf) AndAlso Directory.GetFiles(pdf).Length >= vorher + 4 Then Exit For
            Thread.Sleep(500)
        Next
        Dim text As String = ""
        ' Sorted oldest first by write time, skipping as many files as existed before, so only
        ' this run's PDFs are read.
        For Each datei In Directory.GetFiles(pdf).OrderBy(Function(x) File.GetLastWriteTime(x)).Skip(vorher)
            ' pdftotext with "-" writes the text to standard output.
            text &= Process.Start(New ProcessStartInfo("pdftotext", datei & " -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd
        Next
        ' 260,00 is A-Chor's total in German number format.
        Assert(text.Contains("Beitragsrechnung " & Jahr) And text.Contains("B-Chor") And text.Contains("260,00"), "zwei Rechnungen gedruckt")
        Assert(text.Contains("Anlage zur Beitragsrechnung"), "Anlagen gedruckt")
        d.Dispose()
        Ende(f)
    End Sub

    <Fact> Public Sub C4_Zahlung_erfassen()
        Dim f As Hauptfenster = Fenster()
        Rechnen(f)
        Karte(f, f.Zahlungseingänge_Beitragsjahr)
        f.CbxMitglied.Text = "B-Chor"
        ' Choosing the club shows its due amount, 117 for B-Chor.
        AssertEqual("117,00", f.CbxZahlung.Text, "Soll angezeigt")
        f.TbxZahlung.Text = "fünfzig"
        Assert(Not f.BtnSave.Enabled, "kein Betrag: Speichern gesperrt")
        f.TbxZahlung.Text = "50"
        Rufe(f, "BtnSave_Click", f, EventArgs.Empty)
        AssertEqual(50D, Beitrag("ZAHLUNGSBETRAG", "B-Chor"), "Zahlung gespeichert")
        AssertEqual(Today, Beitrag("ZAHLUNGSDATUM", "B-Chor"), "Zahlungsdatum")
        ' Row 1 of the payment list holds B-Chor's payment.
        AssertEqual(50D, f.DgvZahlung1.Rows(1).Cells("ZAHLUNGSBETRAG").Value, "in der Liste gezeigt")
        Ende(f)
    End Sub

    <Fact> Public Sub C5_Beitraege_ansehen()
        Dim f As Hauptfenster = Fenster()
        Rechnen(f)
        Karte(f, f.Beiträge_Beitragsjahr_ansehen)
        ' The placeholder row for new entries is not counted.
        AssertEqual(2, f.DgvBeitraegeLaufendesJahr.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow), "zwei Vereine")
        Assert(f.DgvBeitraegeLaufendesJahr.Visible, "Liste sichtbar")
        Ende(f)
    End Sub

    <Fact> Public Sub C6_Rechnungsarchiv()
        Dim f As Hauptfenster = Fenster()
        ' The prepared database must already hold a BEITRAEGE_2015 table.
        TestDb.Wert("INSERT INTO BEITRAEGE_2015 (NAME, JAHR, JAHRESBEITRAG) VALUES ('A-Chor', 2015, 99)")
        ' The menu item is passed as sender, so the handler takes the year from it.
        Rufe(f, "TSMI_Rechnungsarchiv_Click", f.TSMI2015, EventArgs.Empty)
        Dim a As FrmRechnungsarchiv = Application.OpenForms.OfType(Of FrmRechnungsarchiv).Single
        AssertEqual("Rechnungsarchiv 2015", a.Text, "Jahr im Titel")
        AssertEqual(1, a.DgvArchiv.Rows.Count, "eine Rechnung")
        AssertEqual("1 Rechnungen 2015", a.LblHinweis.Text, "Hinweis")
        ' 2017 has no table; the open archive window is reused and shows the hint, with no second
        ' window.
        Rufe(f, "TSMI_Rechnungsarchiv_Click", f.TSMI2017, EventArgs.Empty)
        Assert(a.LblHinweis.Text.Contains("keine Rechnungen") And Application.OpenForms.OfType(Of FrmRechnungsarchiv).Count = 1, "Jahr ohne Tabelle im selben Fenster")
        a.Dispose()
        Ende(f)
    End Sub

End Class

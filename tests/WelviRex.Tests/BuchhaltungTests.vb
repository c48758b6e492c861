Imports System.Reflection

''' <summary>
''' Die Buchhaltungsjobs B1–B9 des Hauptfensters gegen den Firebird-Server.
''' </summary>
Public Class BuchhaltungTests

    ''' <summary>
    ''' The current year, read per instance; the starting balance is dated on the last day of the
    ''' year before.
    ''' </summary>
    Private ReadOnly intJahr As Integer = Today.Year

    ' Ein frisch installiertes Hauptfenster; mit Anfangsbeständen (Kasse 100) zum 31.12. des Vorjahres.
    Private Function Fenster(Optional ByVal blAnfangsbestand As Boolean = True) As Hauptfenster
        TestDb.Prepare()
        ' Kasse (BESTAND1) starts at 100 as of 31 December of last year, and every later total
        ' builds on it.
        If blAnfangsbestand Then TestDb.Wert("INSERT INTO ANFANGS_BESTAND (BESTAND1, STICHTAG) VALUES (100, '31.12." & intJahr - 1 & "')", True)
        ' Shared flags are set to match the database before the window opens:
        ' blEndbestandVorhanden tells whether starting balances exist, and the account table is
        ' dropped before UmschlüsselungsTabellen_laden loads the names again.
        blEndbestandVorhanden = blAnfangsbestand
        blFibu_komplett_laden = False
        BestandskontenTable = Nothing
        UmschlüsselungsTabellen_laden()
        Dim frm As New Hauptfenster
        frm.Show()
        Return frm
    End Function

    Private Shared Sub Rufe(ByVal frm As Hauptfenster, ByVal strMethode As String)
        ' Only for private parameterless methods; the fill methods load a page as opening it
        ' would.
        GetType(Hauptfenster).GetMethod(strMethode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
    End Sub

    ' Löst ein Ereignis des Steuerelements aus, z.B. "OnClick".
    Private Shared Sub Ereignis(ByVal ctrl As Control, ByVal strOn As String, ByVal e As EventArgs)
        ' Calls the protected OnXxx method that matches the argument's type, so the control's
        ' handlers run as on real input.
        ctrl.GetType().GetMethod(strOn, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(ctrl, {e})
    End Sub

    Private Shared Sub Zeile_anklicken(ByVal dgv As DataGridView, ByVal intZeile As Integer)
        ' Left single click on column 1 of the given row.
        Ereignis(dgv, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(1, intZeile, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
    End Sub

    ' Bucht über die Belegbuchung: Bestandskonto 1 und das Gegenkonto an Position intGegenkonto.
    Private Shared Sub Buchen(ByVal frm As Hauptfenster, ByVal rdb As RadioButton, ByVal strBetrag As String, Optional ByVal intGegenkonto As Integer = 0)
        rdb.Checked = True
        ' Index 0 of LbxB is balance account 1; revenue takes its counter account from LbxE, every
        ' other kind from LbxA.
        frm.LbxB.SelectedIndex = 0
        If rdb Is frm.RdBtnEinnahme Then frm.LbxE.SelectedIndex = intGegenkonto Else frm.LbxA.SelectedIndex = intGegenkonto
        frm.Buchungsbetrag.Text = strBetrag
        ' The booking text is the radio button's label plus the amount, such as "Einnahme 50",
        ' which B2 looks up.
        frm.CbxBuText.Text = rdb.Text & " " & strBetrag
        Ereignis(frm.BtnBuchen, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Function Summe(ByVal strSpalte As String) As Decimal
        ' COALESCE makes an empty BU_KO sum to 0 instead of NULL.
        Return CDec(TestDb.Wert("SELECT COALESCE(SUM(" & strSpalte & "), 0) FROM BU_KO", True))
    End Function

    <Fact>
    Public Sub B1_Kontennamen_speichern()
        Dim frm = Fenster()
        Rufe(frm, "Konten_verwalten_fill")
        frm.DgvUmschlüsselungBestand.Rows(0).Cells("BESTAND1").Value = "Kasse"
        ' A click on column 11 of row 0 followed by Button34 marks the eleventh account as not in
        ' use, as the BESTAND11 check shows.
        Ereignis(frm.DgvUmschlüsselungBestand, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(11, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Ereignis(frm.Button34, "OnClick", EventArgs.Empty)
        Ereignis(frm.BtnUmschlüsselungBestandSpeichern, "OnClick", EventArgs.Empty)

        ' Saving adds a new mapping row, so the checks read the one with the highest ID.
        Dim strNeueste As String = " FROM UMS_BESTAND WHERE ID = (SELECT MAX(ID) FROM UMS_BESTAND)"
        AssertEqual("Kasse", TestDb.Wert("SELECT BESTAND1" & strNeueste, True), "Name gespeichert")
        AssertEqual(strNichtBelegt, TestDb.Wert("SELECT BESTAND11" & strNeueste, True), "nicht belegt gespeichert")
        AssertEqual("Kasse", tblBestandUmschlüsselung.Rows(0)("BESTAND1"), "Umschlüsselung neu geladen")
    End Sub

    <Fact>
    Public Sub B2_Einnahme_Ausgabe_Aktivtausch_buchen()
        Dim frm = Fenster()
        Rufe(frm, "Belegbuchung_fill")
        Buchen(frm, frm.RdBtnEinnahme, "50")
        Buchen(frm, frm.RdBtnAusgabe, "20")
        ' An asset swap with position 1 moves 30 from account 1 to account 2.
        Buchen(frm, frm.RdBtnTausch, "30", 1)

        AssertEqual(3, CInt(TestDb.Wert("SELECT COUNT(*) FROM BU_KO", True)), "drei Buchungen")
        AssertEqual(0D, Summe("BESTAND1"), "Kasse: +50 -20 -30")
        AssertEqual(30D, Summe("BESTAND2"), "Zugang Aktivtausch")
        AssertEqual(50D, Summe("ERTRAG1"), "Ertrag")
        AssertEqual(20D, Summe("AUFWAND1"), "Aufwand")
        AssertEqual("Einnahme 50", TestDb.Wert("SELECT BU_TEXT FROM BU_KO WHERE ERTRAG1 = 50", True), "Buchungstext aus dem WPF-Feld")
        Assert(TestDb.Meldungen.Exists(Function(m) m.Contains("Belegnummer")), "Belegnummer gemeldet")
    End Sub

    <Fact>
    Public Sub B3_alle_oder_laufendes_Jahr_laden()
        Dim frm = Fenster()
        ' One booking last year and one this year, so "all" gives 2 rows and "current year" gives
        ' 1.
        TestDb.Wert("INSERT INTO BU_KO (BELEGDATUM, BESTAND1, ERTRAG1) VALUES ('15.06." & intJahr - 1 & "', 5, 5)", True)
        TestDb.Wert("INSERT INTO BU_KO (BELEGDATUM, BESTAND1, ERTRAG1) VALUES ('15.01." & intJahr & "', 7, 7)", True)

        Ereignis(frm.BtnAlleBuchungenLaden, "OnClick", EventArgs.Empty)
        AssertEqual(2, BestandskontenTable.Rows.Count, "alle Buchungen")
        Ereignis(frm.BtnBuchungenLfdJahrLaden, "OnClick", EventArgs.Empty)
        AssertEqual(1, BestandskontenTable.Rows.Count, "nur laufendes Jahr")
    End Sub

    <Fact>
    Public Sub B4_Buchungsüberblick_mit_Zoom()
        Dim frm = Fenster()
        Rufe(frm, "Belegbuchung_fill")
        Buchen(frm, frm.RdBtnEinnahme, "50")
        Buchen(frm, frm.RdBtnAusgabe, "20")
        frm.TabCtl.SelectedTab = frm.Buchhaltung
        frm.TabCtlBuchhaltung.SelectedTab = frm.Buchungsüberblick
        Rufe(frm, "Buchungsüberblick_fill")
        AssertEqual(2, frm.DgvAlle.Rows.Count, "beide Buchungen")
        AssertEqual(strHeadertextBelegdatum, frm.DgvAlle.Columns("BELEGDATUM").HeaderText, "Spalten benannt")

        ' Setting CurrentCell and then raising Click on the grid opens the zoom for that booking's
        ' row.
        frm.DgvAlle.CurrentCell = frm.DgvAlle.Rows(1).Cells("BU_TEXT")
        Ereignis(frm.DgvAlle, "OnClick", EventArgs.Empty)
        AssertEqual(1, frm.DgvZoom.Rows.Count, "eine Zeile im Zoom")
        AssertEqual(frm.DgvAlle.Rows(1).Cells("BELEGNUMMER").Value, frm.DgvZoom.Rows(0).Cells("BELEGNUMMER").Value, "die angeklickte Buchung")
    End Sub

    <Fact>
    Public Sub B5_Analyse_in_der_Testversion_verweigert()
        Dim frm = Fenster()
        Rufe(frm, "Belegbuchung_fill")
        Buchen(frm, frm.RdBtnEinnahme, "50")
        ' In the trial version Analyse is expected to refuse and explain this in Lbl116.
        Rufe(frm, "Analyse")
        Assert(frm.Lbl116.Text.Contains("Testversion"), "Hinweis auf die Testversion")
    End Sub

    <Fact>
    Public Sub B6_Kassenbericht()
        Dim frm = Fenster()
        Rufe(frm, "Belegbuchung_fill")
        Buchen(frm, frm.RdBtnEinnahme, "50")
        Buchen(frm, frm.RdBtnAusgabe, "20")
        ' The period from 1 January to today covers both bookings, so the end balance is 100 + 50
        ' − 20 = 130.
        frm.DtpFrom.Value = New Date(intJahr, 1, 1)
        frm.DtpTo.Value = Today
        Ereignis(frm.BtnBericht, "OnClick", EventArgs.Empty)

        Dim tbl As DataTable = frm.DgvKassenbericht.DataSource
        AssertEqual(100D, tbl.Select("Position = 'Anfangsbestand' AND Konto = 'BESTAND1'")(0)("Betrag"), "Anfangsbestand")
        AssertEqual(50D, tbl.Select("Position = 'Einnahmen' AND Konto = 'ERTRAG1'")(0)("Betrag"), "Einnahmen")
        AssertEqual(20D, tbl.Select("Position = 'Ausgaben' AND Konto = 'AUFWAND1'")(0)("Betrag"), "Ausgaben")
        AssertEqual(130D, tbl.Select("Position = 'Endbestand' AND Konto = 'BESTAND1'")(0)("Betrag"), "Endbestand")
        ' One row per balance account, BESTAND1 to BESTAND11.
        AssertEqual(11, CType(frm.DgvBeständeAmEnde.DataSource, DataView).Count, "Endbestände der Bestandskonten")
    End Sub

    <Fact>
    Public Sub B7_Jahresabschluss_und_Nachdruck()
        Dim frm = Fenster()
        Rufe(frm, "Belegbuchung_fill")
        Buchen(frm, frm.RdBtnEinnahme, "50")
        ' Written with a German decimal comma, 20,50 is booked as 20.5.
        Buchen(frm, frm.RdBtnAusgabe, "20,50")

        frm.RbtnAbschluss.Checked = True
        ' Closing offers the year after the starting balances' date first, so last year's 31
        ' December gives this year.
        AssertEqual(intJahr, frm.LbxYears.Items(0), "das Jahr nach den Anfangsbeständen")
        ' Selecting the year starts the closing, and the queued Yes confirms it; 100 + 50 − 20.5 =
        ' 129.5 is stored as a new starting balance dated 31 December of this year.
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        frm.LbxYears.SelectedIndex = 0
        Dim strAbschluss As String = " FROM ANFANGS_BESTAND WHERE STICHTAG = '31.12." & intJahr & "'"
        AssertEqual(129.5D, TestDb.Wert("SELECT BESTAND1" & strAbschluss, True), "Endbestand")
        AssertEqual(50D, TestDb.Wert("SELECT ERTRAG1" & strAbschluss, True), "Einnahmen des Jahres")
        AssertEqual(20.5D, TestDb.Wert("SELECT AUFWAND1" & strAbschluss, True), "Ausgaben des Jahres")

        ' In print mode, selecting the same year shows the stored closing again in Dgv1.
        frm.RbtnPrint.Checked = True
        frm.LbxYears.SelectedItem = intJahr
        Dim tbl As DataTable = frm.Dgv1.DataSource
        AssertEqual(129.5D, tbl.Select("Position = 'Endbestand' AND Konto = 'BESTAND1'")(0)("Betrag"), "Nachdruck zeigt den Abschluss")
    End Sub

    <Fact>
    Public Sub B8_Prüftestat()
        Dim frm = Fenster()
        Rufe(frm, "Belegbuchung_fill")
        Buchen(frm, frm.RdBtnEinnahme, "50")
        Rufe(frm, "Prüftestat_fill")
        frm.LbxJahr.SelectedIndex = 0
        frm.TbxPrüfer.Text = "Erika Muster"
        ' Clicks BtnOK on the dialog the checkbox opens, so the auditor typed above is saved for
        ' the first listed year.
        TestDb.Dialog = Sub(f) CType(f.Controls.Find("BtnOK", True)(0), Button).PerformClick()
        Ereignis(frm.ChbxGeprüft, "OnClick", EventArgs.Empty)

        AssertEqual("Erika Muster", TestDb.Wert("SELECT PRUEFER FROM KASSENPRUEFUNG WHERE JAHR = " & intJahr, True), "Prüfvermerk gespeichert")
        Assert(frm.LblPrüfvermerk.Text.Contains("Erika Muster") And Not frm.ChbxGeprüft.Enabled, "Prüfvermerk angezeigt")
    End Sub

    <Fact>
    Public Sub B9_Anfangsbestände_erfassen()
        Dim frm = Fenster(False)
        Dim strBetrag As String = "30000000"
        ' The lambda reads strBetrag each time it runs, so the later change to 100 applies to the
        ' second pass.
        TestDb.Dialog = Sub(f)
                            Dim ab As AnfangsBestand = f
                            ' Each BtnNext must take the account out of LbxKonten, or this loop
                            ' never ends.
                            Do While ab.LbxKonten.Items.Count > 0
                                ab.LbxKonten.SelectedIndex = 0
                                ab.MTbx.Text = strBetrag
                                ab.BtnNext.PerformClick()
                            Loop
                            ab.BtnSave.PerformClick()
                        End Sub
        ' Ein Betrag, den die Spalte nicht fasst: nichts gespeichert, und das wird gemeldet.
        TestDb.Antworten.Enqueue(DialogResult.OK)
        ' Each Belegbuchung_fill call below is preceded by two queued answers, OK and then Yes.
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        Rufe(frm, "Belegbuchung_fill")
        ' The failed save must leave blEndbestandVorhanden False, so booking stays locked.
        Assert(TestDb.Meldungen.Exists(Function(m) m.StartsWith("Die Anfangsbestände konnten nicht gespeichert werden")) AndAlso Not blEndbestandVorhanden, "Fehler beim Speichern gemeldet")

        strBetrag = "100"
        TestDb.Antworten.Enqueue(DialogResult.OK)
        TestDb.Antworten.Enqueue(DialogResult.Yes)
        Rufe(frm, "Belegbuchung_fill")

        ' With 100 per account the save succeeds, dated 31 December of last year.
        AssertEqual(100D, TestDb.Wert("SELECT BESTAND1 FROM ANFANGS_BESTAND WHERE STICHTAG = '31.12." & intJahr - 1 & "'", True), "Anfangsbestand gespeichert")
        Assert(blEndbestandVorhanden, "Belegbuchung freigegeben")
    End Sub

    <Fact>
    Public Sub Betrag_keine_Zahl_wird_nicht_gebucht()
        Dim frm = Fenster()
        Rufe(frm, "Belegbuchung_fill")
        ' "12a" is not a valid amount; nothing may be booked, and a message is expected.
        Buchen(frm, frm.RdBtnEinnahme, "12a")
        AssertEqual(0, CInt(TestDb.Wert("SELECT COUNT(*) FROM BU_KO", True)), "keine Buchung")
        Assert(TestDb.Meldungen.Exists(Function(m) m.Contains("gültigen Betrag")), "Meldung")
    End Sub

    <Fact>
    Public Sub Storno_bucht_die_Buchung_mit_umgekehrtem_Vorzeichen()
        Dim frm = Fenster()
        Rufe(frm, "Belegbuchung_fill")
        Buchen(frm, frm.RdBtnEinnahme, "50")
        Buchen(frm, frm.RdBtnAusgabe, "20")
        frm.RdBtnStorno.Checked = True
        ' In storno mode a click on revenue row 0 loads that booking with its amount negated.
        Zeile_anklicken(frm.DgvErtrag, 0)
        Assert(CDec(frm.Buchungsbetrag.Text) = -50D, "negierter Betrag")
        Ereignis(frm.BtnBuchen, "OnClick", EventArgs.Empty)

        AssertEqual(0D, Summe("ERTRAG1"), "Ertrag aufgehoben")
        ' 50 − 20 − 50 leaves Kasse at −20.
        AssertEqual(-20D, Summe("BESTAND1"), "nur die Ausgabe bleibt")
        Assert(TestDb.Wert("SELECT COUNT(*) FROM BU_KO WHERE BU_TEXT LIKE 'Storno Beleg%'", True) = 1, "Stornotext")
    End Sub

    <Fact>
    Public Sub Buchungsdatum_erst_nach_dem_letzten_Abschluss()
        Dim frm = Fenster()
        ' Entering the date picker sets its lower limit to the day after the last starting balance
        ' date, here 1 January of this year.
        Ereignis(frm.DtpBuchung, "OnEnter", EventArgs.Empty)
        AssertEqual(New Date(intJahr, 1, 1), frm.DtpBuchung.MinDate, "nicht vor den Anfangsbeständen")
    End Sub

End Class

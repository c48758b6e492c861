Option Compare Text

Imports FirebirdSql.Data.FirebirdClient

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ' Die Kontenspalten von BU_KO und ANFANGS_BESTAND in Tabellenreihenfolge (FbCreate_Tabelle_Buchhaltungskonten)
    Private ReadOnly strKontenspalten As List(Of String) = (From strArt In {"BESTAND", "AUFWAND", "ERTRAG"} From n In Enumerable.Range(1, 11) Select strArt & n).ToList

#Region "Konten verwalten"

    ''' <summary>
    ''' Loads the account-name tables first and binds them afterwards, so the three grids show the
    ''' current rows; the grid columns exist only once the grids are bound, so the hiding loop must
    ''' run after the binding.
    ''' </summary>
    Private Sub Konten_verwalten_fill()

        UmschlüsselungsTabellen_laden()
        DgvUmschlüsselungBestand.DataSource = tblBestandUmschlüsselung
        DgvUmschlüsselungErtrag.DataSource = tblErtragUmschlüsselung
        DgvUmschlüsselungAufwand.DataSource = tblAufwandUmschlüsselung

        ' ID, CHANGED_BY and CHANGED_AT are filled in by BtnUmschlüsselung_Click when it saves, so
        ' the user only sees and edits the account-name columns.
        For Each dgv As DataGridView In {DgvUmschlüsselungBestand, DgvUmschlüsselungErtrag, DgvUmschlüsselungAufwand}
            For Each strSpalte As String In {"ID", "CHANGED_BY", "CHANGED_AT"}
                dgv.Columns(strSpalte).Visible = False
            Next
        Next

    End Sub

    ''' <summary>
    ''' One handler serves all three remapping grids and remembers the last clicked data cell in
    ''' dgvAktiveZelle; clicks on headers report an index of -1 and are ignored, so the stored cell
    ''' is always a real data cell.
    ''' </summary>
    Private Sub DgvUmschlüsselung_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvUmschlüsselungBestand.CellMouseClick,
        DgvUmschlüsselungErtrag.CellMouseClick, DgvUmschlüsselungAufwand.CellMouseClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        dgvAktiveZelle = sender.Rows(e.RowIndex).Cells(e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Writes strNichtBelegt into the remembered cell, which marks that account as unused; it is
    ''' only written to the database when the matching save button is pressed.
    ''' </summary>
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        ' Does nothing until a cell has been clicked in one of the remapping grids.
        If dgvAktiveZelle Is Nothing Then Exit Sub
        dgvAktiveZelle.Value = strNichtBelegt
    End Sub

    ''' <summary>
    ''' Speichert die Kontennamen als neue Zeile; der Jahresabschluss liest die Namen zu seinem Stichtag aus dieser Historie.
    ''' </summary>
    Private Sub BtnUmschlüsselung_Click(sender As Object, e As EventArgs) Handles BtnUmschlüsselungBestandSpeichern.Click,
        BtnUmschlüsselungErtrag.Click, BtnUmschlüsselungAufwand.Click

        ' The Bestand grid is the default, so BtnUmschlüsselungBestandSpeichern needs no check of
        ' its own; EndEdit commits a cell that is still being edited, so its typed value is read
        ' below.
        Dim dgv As DataGridView = DgvUmschlüsselungBestand
        If sender Is BtnUmschlüsselungErtrag Then dgv = DgvUmschlüsselungErtrag
        If sender Is BtnUmschlüsselungAufwand Then dgv = DgvUmschlüsselungAufwand
        dgv.EndEdit()

        ' The kind is taken from the grid name: "DgvUmschlüsselungErtrag" gives "ERTRAG", which
        ' names both the columns ERTRAG1 to ERTRAG11 and the table UMS_ERTRAG, so renaming a grid
        ' changes the table and columns used.
        Dim strArt As String = dgv.Name.Replace("DgvUmschlüsselung", "").ToUpper
        Dim werte As New Dictionary(Of String, Object)
        ' Only the first grid row is read; a blank or whitespace-only name is stored as
        ' strNichtBelegt, so an emptied cell hides that account everywhere Kontoname is checked
        ' against strNichtBelegt.
        For n As Integer = 1 To 11
            Dim strName As String = dgv.Rows(0).Cells(strArt & n).Value.ToString.Trim
            werte.Add(strArt & n, If(strName.Length = 0, strNichtBelegt, strName))
        Next
        werte.Add("CHANGED_BY", Nutzername)
        werte.Add("CHANGED_AT", Now)

        ' Saving always inserts a new row, so older names stay in the history; the tables are
        ' reloaded only on success so that Kontoname reads the saved names from the first row.
        If Fb_Insert("UMS_" & strArt, werte) Then UmschlüsselungsTabellen_laden()

    End Sub

    ''' <summary>
    ''' Name eines Kontos (z.B. BESTAND1) aus der neuesten Umschlüsselung, beim Abschluss aus der zum Stichtag gültigen.
    ''' </summary>
    Private Function Kontoname(ByVal strSpalte As String, Optional ByVal blAbschluss As Boolean = False) As String

        ' Trailing digits are stripped to find the kind, e.g. "AUFWAND11" gives "AUFWAND"; any
        ' other prefix falls through to the Ertrag tables, and blAbschluss switches to the tables
        ' loaded for a closing year.
        Dim tbl As DataTable
        Select Case strSpalte.TrimEnd("0123456789".ToCharArray)
            Case "BESTAND"
                tbl = If(blAbschluss, tblBestandUmschlüsselungAbschluss, tblBestandUmschlüsselung)
            Case "AUFWAND"
                tbl = If(blAbschluss, tblAufwandUmschlüsselungAbschluss, tblAufwandUmschlüsselung)
            Case Else
                tbl = If(blAbschluss, tblErtragUmschlüsselungAbschluss, tblErtragUmschlüsselung)
        End Select
        ' With no table or no rows the column name itself is returned, e.g. "BESTAND3"; because
        ' that differs from strNichtBelegt, the account is then treated as in use.
        If tbl Is Nothing OrElse tbl.Rows.Count = 0 Then Return strSpalte
        Return tbl.Rows(0).Item(strSpalte).ToString.Trim

    End Function

    ''' <summary>
    ''' Prepares any grid bound to booking rows (overview, preview and storno grids), so the grid
    ''' must already carry the columns ID, BELEGDATUM, BELEGNUMMER, BU_TEXT and all account columns.
    ''' </summary>
    Private Sub Spalten_benennen(ByVal dgv As DataGridView)

        With dgv
            .ReadOnly = True
            .AllowUserToAddRows = False
            .Columns("ID").Visible = False
            .Columns("BELEGDATUM").HeaderText = strHeadertextBelegdatum
            .Columns("BELEGNUMMER").HeaderText = strHeadertextBelegnummer
            .Columns("BU_TEXT").HeaderText = strHeadertextBuchungstext
            ' Each account column gets its current name as header and is hidden when marked
            ' strNichtBelegt; "N2" shows two decimals with group separators in the current
            ' culture.
            For Each strSpalte As String In strKontenspalten
                .Columns(strSpalte).HeaderText = Kontoname(strSpalte)
                .Columns(strSpalte).Visible = Not Kontoname(strSpalte).Equals(strNichtBelegt)
                .Columns(strSpalte).DefaultCellStyle.Format = "N2"
            Next
        End With

    End Sub

    Private Function Fb_Insert(ByVal strTabelle As String, ByVal werte As Dictionary(Of String, Object)) As Boolean

        sql = "INSERT INTO " & strTabelle & " (" & String.Join(", ", werte.Keys) & ") VALUES (@" & String.Join(", @", werte.Keys) & ")"
        FbCmd = New FbCommand(sql, FbCnFibu)
        For Each wert In werte
            FbCmd.Parameters.AddWithValue("@" & wert.Key, wert.Value)
        Next
        ' Only the execution is guarded: a failure is shown to the user and False is returned, so
        ' callers reload or continue only after a successful insert.
        Try
            FbCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox("Die Daten konnten nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
            Return False
        End Try

    End Function

#End Region

#Region "Belegbuchung"

    ''' <summary>
    ''' Booking needs opening balances; if blEndbestandVorhanden is false, the AnfangsBestand dialog
    ''' is shown modally and the flag is checked again, so the tab is only filled once the flag is
    ''' true after the dialog closes.
    ''' </summary>
    Private Sub Belegbuchung_fill()

        If blEndbestandVorhanden = False Then
            MsgBox("Die Anfangsbestände zum 01.01." & Date.Now.Year & " müssen eingebucht werden")
            Using frmAnfangsBestand As New AnfangsBestand
                frmAnfangsBestand.ShowDialog()
            End Using
            If blEndbestandVorhanden = False Then Exit Sub
        End If

        ' The numeric input helper is created once for Buchungsbetrag with two decimals and is
        ' reused on later visits.
        If NumInput Is Nothing Then NumInput = New ClassNumInput(Buchungsbetrag) With {.NumDecimales = 2}
        ' Neu laden: im Lademodus Mitglieder fehlt die Buchhaltung, und das Druckcenter legt andere Tabellen hier ab
        BestandskontenTable = Table_Create_Fb_Fibu(strBuchhaltungskontenFb)

        ' Bisherige Buchungstexte zur Auswahl
        CbxBuText.Items.Clear()
        ' Offers each distinct booking text from the loaded table; the comparison is
        ' case-sensitive, so texts differing only in case both appear.
        CbxBuText.Items.AddRange(BestandskontenTable.Rows.Cast(Of DataRow).Select(Function(r) r("BU_TEXT").ToString).Distinct.ToArray)

        ' Only the load option not currently in effect is enabled; BtnBuchungenLaden_Click keeps
        ' the same rule.
        BtnAlleBuchungenLaden.Enabled = Not blFibu_komplett_laden
        BtnBuchungenLfdJahrLaden.Enabled = blFibu_komplett_laden
        ' Resetting to "no selection" runs the Case Else branch of RdBtnBuchungsart_CheckedChanged
        ' when the radio state actually changes, which clears the amount and text.
        RdbtnAuswahlAufheben.Checked = True

    End Sub

    Private Sub RdBtnBuchungsart_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtnEinnahme.CheckedChanged, RdBtnAusgabe.CheckedChanged,
        RdBtnTausch.CheckedChanged, RdBtnStorno.CheckedChanged, RdbtnAuswahlAufheben.CheckedChanged

        ' The handler fires both for the radio that loses its check and for the one that gains it;
        ' only the latter builds the layout, so the work is done once per switch.
        If Not sender.Checked Then Exit Sub

        For Each ctrl As Control In {LbxB, LbxA, LbxE, LblBAuswahl, LblAEAuswahl, DgvBestand, DgvAufwand, DgvErtrag, LblOberesGrid, LblUnteresGrid}
            ctrl.Hide()
        Next
        ' Clearing intID drops any storno row chosen earlier, so BtnBuchen cannot reverse a stale
        ' booking after the mode changes.
        intID = 0

        Select Case True
            ' For income the LbxA slot is unused, so LbxE is moved into its place and the booking
            ' dialog keeps the same layout as for expenses.
            Case RdBtnEinnahme.Checked
                Lbx_Konten_fill(LbxB, "BESTAND", "Zugang auf Bestandskonto")
                LbxE.Location = LbxA.Location
                Lbx_Konten_fill(LbxE, "ERTRAG", "Ertragskonto")
            Case RdBtnAusgabe.Checked
                Lbx_Konten_fill(LbxB, "BESTAND", "Abgang von Bestandskonto")
                Lbx_Konten_fill(LbxA, "AUFWAND", "Aufwandskonto")
            ' For an asset swap both lists offer Bestand accounts: LbxB is the account money
            ' leaves and LbxA the one it enters.
            Case RdBtnTausch.Checked
                Lbx_Konten_fill(LbxB, "BESTAND", "Abgang von Bestandskonto")
                Lbx_Konten_fill(LbxA, "BESTAND", "Zugang auf Bestandskonto")
            Case RdBtnStorno.Checked
                ' Oben Ausgaben und Aktivtausch, unten Einnahmen: ein Klick wählt die zu stornierende Buchung
                Dim strErtrag As String = Kontenfilter("ERTRAG"), strAufwand As String = Kontenfilter("AUFWAND")
                dvA = New DataView(BestandskontenTable, strAufwand, "ID DESC", DataViewRowState.CurrentRows)
                dvB = New DataView(BestandskontenTable, "NOT " & strErtrag & " AND NOT " & strAufwand, "ID DESC", DataViewRowState.CurrentRows)
                dvE = New DataView(BestandskontenTable, strErtrag, "ID DESC", DataViewRowState.CurrentRows)
                ' The upper grids share the tab width with a 6-pixel gap, the Bestand grid being
                ' placed right of the Aufwand grid at the same size, while the Ertrag grid spans
                ' the full width.
                DgvAufwand.Width = TpBelegbuchung.Width \ 2 - 6
                DgvBestand.SetBounds(DgvAufwand.Right + 6, DgvAufwand.Top, DgvAufwand.Width, DgvAufwand.Height)
                DgvErtrag.Width = TpBelegbuchung.Width - 6
                DgvAufwand.DataSource = dvA
                DgvBestand.DataSource = dvB
                DgvErtrag.DataSource = dvE
                Label_show(LblOberesGrid, "Ausgaben (links) und Aktivtausch (rechts) - zu stornierende Buchung anklicken")
                Label_show(LblUnteresGrid, "Einnahmen")
                ' Mono erzeugt die Spalten beim Einblenden neu, daher erst einblenden
                For Each dgv As DataGridView In {DgvAufwand, DgvBestand, DgvErtrag}
                    dgv.Show()
                    Spalten_benennen(dgv)
                Next
            ' Also reached through RdbtnAuswahlAufheben, which the code uses as the reset state
            ' after booking, reloading or leaving the tab.
            Case Else
                Buchungsbetrag.Clear()
                CbxBuText.Text = String.Empty
        End Select

    End Sub

    ''' <summary>
    ''' Lists only accounts of one kind that are in use; each item is the name, a long run of spaces
    ''' and "|column", so the key sits out of sight while BtnBuchen can recover it with
    ''' Split("|"c).Last and the name with the first part.
    ''' </summary>
    Private Sub Lbx_Konten_fill(ByVal lbx As ListBox, ByVal strArt As String, ByVal strÜberschrift As String)

        lbx.Items.Clear()
        For Each strSpalte As String In strKontenspalten.Where(Function(s) s.StartsWith(strArt))
            If Not Kontoname(strSpalte).Equals(strNichtBelegt) Then
                lbx.Items.Add(Kontoname(strSpalte) & "                                                                                                                            |" & strSpalte)
            End If
        Next
        lbx.Show()
        ' LbxB always gets the upper label and LbxA or LbxE the other one, so both captions can be
        ' shown at once.
        Label_show(If(lbx Is LbxB, LblBAuswahl, LblAEAuswahl), strÜberschrift)

    End Sub

    ''' <summary>
    ''' Produces a DataView row filter matching rows with a value in any account of the kind, e.g.
    ''' "AUFWAND" gives "(AUFWAND1 IS NOT NULL OR ... OR AUFWAND11 IS NOT NULL)".
    ''' </summary>
    Private Function Kontenfilter(ByVal strArt As String) As String
        Return "(" & String.Join(" OR ", strKontenspalten.Where(Function(s) s.StartsWith(strArt)).Select(Function(s) s & " IS NOT NULL")) & ")"
    End Function

    ''' <summary>
    ''' The storno grids are bound to DataViews, so DataBoundItem is a DataRowView whose Row is the
    ''' underlying booking; header clicks are ignored.
    ''' </summary>
    Private Sub DgvBuchungen_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvBestand.CellMouseClick,
        DgvAufwand.CellMouseClick, DgvErtrag.CellMouseClick

        If e.RowIndex < 0 Then Exit Sub
        Dim row As DataRow = sender.Rows(e.RowIndex).DataBoundItem.Row

        ' Jede Buchung steht mit ihrem Betrag auf genau zwei Konten
        Dim decBetrag As Decimal = 0
        ' Absolute values are summed and halved, e.g. an income of 50 stored as BESTAND1 +50 and
        ' ERTRAG2 +50 gives (50+50)/2 = 50, shown as "-50.00"; an asset swap onto the same account
        ' is stored as one 0 and gives 0.
        For Each strSpalte As String In strKontenspalten
            If Not IsDBNull(row(strSpalte)) Then decBetrag += Math.Abs(row(strSpalte)) / 2
        Next
        ' intID tells BtnBuchen which row to reverse; the amount shown is for the user only, since
        ' the storno negates the stored values.
        intID = row("ID")
        strWertNegativ = (-decBetrag).ToString("0.00")
        Buchungsbetrag.Text = strWertNegativ
        CbxBuText.Text = "Storno Beleg " & row("BELEGNUMMER").ToString & ": " & row("BU_TEXT").ToString

    End Sub

    Private Sub CbxBuText_TextChanged(sender As Object, e As EventArgs) Handles CbxBuText.TextChanged
        ' Mirrors the combo text into TbxButextWPF, which BtnBuchen reads as the booking text.
        TbxButextWPF.Text = CbxBuText.Text
    End Sub

    Private Sub TbxButextWPF_TextChanged(sender As Object, e As EventArgs) Handles TbxButextWPF.TextChanged
        ' The inequality check stops the mirror loop: a change from the combo reaches this handler
        ' with equal texts and ends here.
        If CbxBuText.Text <> TbxButextWPF.Text Then CbxBuText.Text = TbxButextWPF.Text
    End Sub

    ''' <summary>
    ''' Returns the latest closing or opening-balance date, or DBNull when that table has no rows,
    ''' since MAX over no rows yields NULL; callers check IsDBNull before converting.
    ''' </summary>
    Private Function Letzter_Stichtag() As Object
        sql = "SELECT MAX(STICHTAG) FROM " & strAnfangsBestandFb
        FbCmd = New FbCommand(sql, FbCnFibu)
        Return FbCmd.ExecuteScalar
    End Function

    ' Gebucht wird nur nach dem letzten Abschluss (bzw. den Anfangsbeständen)
    Private Sub DtpBuchung_Enter(sender As Object, e As EventArgs) Handles DtpBuchung.Enter
        Dim objStichtag As Object = Letzter_Stichtag()
        ' The earliest allowed booking date is the day after the last Stichtag, so no booking can
        ' fall into a closed period; without any Stichtag the minimum is left unchanged.
        If Not IsDBNull(objStichtag) Then DtpBuchung.MinDate = CDate(objStichtag).AddDays(1)
    End Sub

    Private Sub DtpTo_Enter(sender As Object, e As EventArgs) Handles DtpTo.Enter
        ' The end date cannot be set before the start date, but this is only applied when DtpTo
        ' receives focus.
        DtpTo.MinDate = DtpFrom.Value.Date
    End Sub

    Private Sub BtnBuchen_Click(sender As Object, e As EventArgs) Handles BtnBuchen.Click

        ' Rejects non-numeric input and zero; negative amounts pass, so the negative value that a
        ' storno click puts in the box is accepted.
        If Not IsNumeric(Buchungsbetrag.Text) OrElse CDec(Buchungsbetrag.Text) = 0 Then
            MsgBox("Bitte geben Sie einen gültigen Betrag ein")
            Buchungsbetrag.Focus()
            Exit Sub
        End If
        Dim decBetrag As Decimal = CDec(Buchungsbetrag.Text)

        Dim werte As New Dictionary(Of String, Object)
        ' LbxE holds the counter account for income; for expenses and swaps it is LbxA.
        Dim lbx As ListBox = If(RdBtnEinnahme.Checked, LbxE, LbxA)

        ' A storno needs a row clicked in one of the storno grids, which sets intID above zero.
        If RdBtnStorno.Checked And intID > 0 Then
            ' Storno: jedes Konto der gewählten Buchung mit umgekehrtem Vorzeichen
            Dim row As DataRow = BestandskontenTable.Select("ID = " & intID)(0)
            For Each strSpalte As String In strKontenspalten
                If Not IsDBNull(row(strSpalte)) Then werte.Add(strSpalte, -row(strSpalte))
            Next
            werte.Add("GEGENKONTO", row("GEGENKONTO").ToString)

        ElseIf (RdBtnEinnahme.Checked Or RdBtnAusgabe.Checked Or RdBtnTausch.Checked) And LbxB.SelectedIndex > -1 And lbx.SelectedIndex > -1 Then
            ' The Bestand account is credited for income and debited otherwise, while the counter
            ' account always gets the positive amount, e.g. an expense of 20 from BESTAND2 to
            ' AUFWAND5 stores BESTAND2 = -20 and AUFWAND5 = +20.
            Dim strBestand As String = LbxB.SelectedItem.ToString.Split("|"c).Last
            Dim strGegenkonto As String = lbx.SelectedItem.ToString.Split("|"c).Last
            werte.Add(strBestand, If(RdBtnEinnahme.Checked, decBetrag, -decBetrag))
            ' Aktivtausch auf dasselbe Konto hebt sich auf
            werte(strGegenkonto) = If(werte.ContainsKey(strGegenkonto), werte(strGegenkonto), 0) + decBetrag
            ' GEGENKONTO stores the visible account name, not the column key.
            werte.Add("GEGENKONTO", lbx.SelectedItem.ToString.Split("|"c)(0).Trim)

        Else
            MsgBox("Bitte wählen Sie die Buchungsart und die Konten bzw. die zu stornierende Buchung")
            Exit Sub
        End If

        ' The returned number becomes the Belegnummer and is shown to the user after saving.
        Dim intBelegnummer As Integer = Zufallswert_generieren_Fb()
        ' BELEGDATUM is the chosen posting date without time, while BU_DATUM records the moment of
        ' entry.
        werte.Add("BELEGDATUM", DtpBuchung.Value.Date)
        werte.Add("BELEGNUMMER", intBelegnummer)
        werte.Add("BU_TEXT", TbxButextWPF.Text.Trim)
        werte.Add("BU_DATUM", Now)

        ' On failure Fb_Insert has already informed the user; the inputs stay so the booking can
        ' be retried.
        If Not Fb_Insert(strBuchhaltungskontenFb, werte) Then Exit Sub

        ' Reloading puts the new row into BestandskontenTable, so it can be chosen for storno and
        ' its text offered next time.
        BestandskontenTable = Table_Create_Fb_Fibu(strBuchhaltungskontenFb)
        If Not CbxBuText.Items.Contains(TbxButextWPF.Text.Trim) Then CbxBuText.Items.Add(TbxButextWPF.Text.Trim)
        MsgBox("Die Buchung wurde unter der Belegnummer " & intBelegnummer & " gespeichert")
        RdbtnAuswahlAufheben.Checked = True

    End Sub

    ''' <summary>
    ''' Leaving the tab resets the booking mode and any storno selection.
    ''' </summary>
    Private Sub TpBelegbuchung_LostFocus(sender As Object, e As EventArgs) Handles TpBelegbuchung.LostFocus
        RdbtnAuswahlAufheben.Checked = True
    End Sub

    Private Sub BtnBuchungenLaden_Click(sender As Object, e As EventArgs) Handles BtnAlleBuchungenLaden.Click, BtnBuchungenLfdJahrLaden.Click

        Cursor = Cursors.WaitCursor
        ' The flag is set before the reload so Table_Create_Fb_Fibu runs after the choice is
        ' recorded; the same flag drives the button states here and in Belegbuchung_fill.
        blFibu_komplett_laden = sender Is BtnAlleBuchungenLaden
        BestandskontenTable = Table_Create_Fb_Fibu(strBuchhaltungskontenFb)
        BtnAlleBuchungenLaden.Enabled = Not blFibu_komplett_laden
        BtnBuchungenLfdJahrLaden.Enabled = blFibu_komplett_laden
        RdbtnAuswahlAufheben.Checked = True
        Cursor = Cursors.Default

    End Sub

#End Region

#Region "Buchungsüberblick und Analyse"

    ''' <summary>
    ''' Always reloads the bookings, and shows a notice instead of the grid when there are none.
    ''' </summary>
    Private Sub Buchungsüberblick_fill()

        BestandskontenTable = Table_Create_Fb_Fibu(strBuchhaltungskontenFb)
        If BestandskontenTable.Rows.Count = 0 Then
            DgvAlle.Hide()
            Label_show(Lbl120, "Keine Buchungen vorhanden")
            Exit Sub
        End If

        Lbl120.Hide()
        DgvAlle.Show()
        DgvAlle.DataSource = BestandskontenTable
        Spalten_benennen(DgvAlle)

    End Sub

    Private Sub DgvAlle_Click(sender As Object, e As EventArgs) Handles DgvAlle.Click

        If DgvAlle.CurrentRow Is Nothing Then Exit Sub
        LblVorschau.Show()
        DgvZoom.Show()
        ' The preview is a DataView over the same table filtered to the current row's ID, so it
        ' shows exactly one booking with the same headers as the overview.
        DgvZoom.DataSource = New DataView(DgvAlle.DataSource, "ID = " & DgvAlle.CurrentRow.Cells("ID").Value, "", DataViewRowState.CurrentRows)
        Spalten_benennen(DgvZoom)

    End Sub

    ''' <summary>
    ''' Appends text, moves the caret to the end and focuses the box, so the user can keep typing
    ''' after a button inserts a fragment.
    ''' </summary>
    Private Sub Tbx_txt_ergänzen(ByVal strText As String)
        TbxAusdruck.Text = TbxAusdruck.Text + strText
        TbxAusdruck.SelectionStart = TbxAusdruck.Text.Length
        TbxAusdruck.Focus()
    End Sub

    Private Sub BtnTabellenname_Click(sender As Object, e As EventArgs) Handles Button12.Click, Button35.Click
        Tbx_txt_ergänzen(" " & strBuchhaltungskontenFb & " ")
    End Sub

    Private Sub BtnFunction_Click(sender As Object, e As EventArgs) Handles BtnFunction.Click
        ' A function name is upper-cased and followed by an open parenthesis, e.g. "sum" becomes "
        ' SUM (", leaving the user to close it.
        Tbx_txt_ergänzen(" " & TbxFunctions.Text.Trim.ToUpper & " (")
    End Sub

    Private Sub BtnFree_Click(sender As Object, e As EventArgs) Handles BtnFree.Click
        Tbx_txt_ergänzen(" " & TbxFree.Text.Trim & " ")
    End Sub

    ' Reset
    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        TbxAusdruck.Clear()
        TbxFunctions.Clear()
        TbxFree.Clear()
        DgvFiltered.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' The button belonging to the changed box is enabled only when that box has non-whitespace
    ''' text; TbxAusdruck belongs to BtnFilter.
    ''' </summary>
    Private Sub TbxAnalyse_TextChanged(sender As Object, e As EventArgs) Handles TbxAusdruck.TextChanged, TbxFunctions.TextChanged, TbxFree.TextChanged
        Dim btn As Button = BtnFilter
        If sender Is TbxFunctions Then btn = BtnFunction
        If sender Is TbxFree Then btn = BtnFree
        btn.Enabled = sender.Text.ToString.Trim.Length > 0
    End Sub

    Private Sub BtnFullScreen_Click(sender As Object, e As EventArgs) Handles BtnFullScreen.Click
        If DgvFiltered.Dock = DockStyle.Fill Then
            DgvFiltered.Dock = DockStyle.None
            BtnFullScreen.Text = "Vollbild"
        Else
            ' BringToFront lifts the docked grid over the other controls, and the button is
            ' brought up after it so it stays clickable to switch back.
            DgvFiltered.Dock = DockStyle.Fill
            DgvFiltered.BringToFront()
            BtnFullScreen.BringToFront()
            BtnFullScreen.Text = "Zurück"
        End If
    End Sub

#End Region

#Region "Kassenbericht und Jahresabschluss"

    ''' <summary>
    ''' One aggregate row holds every account total; COALESCE turns an empty period into zeros, and
    ''' the upper bound is the day after datBis, exclusive, so datBis counts in full even when
    ''' BELEGDATUM carries a time.
    ''' </summary>
    Private Function Kontensummen(ByVal datVon As Date, ByVal datBis As Date) As Dictionary(Of String, Decimal)

        Dim tbl As New DataTable
        sql = "SELECT " & String.Join(", ", strKontenspalten.Select(Function(s) "COALESCE(SUM(" & s & "), 0) AS " & s)) &
              " FROM " & strBuchhaltungskontenFb & " WHERE BELEGDATUM >= @von AND BELEGDATUM < @bis"
        FbDa = New FbDataAdapter(sql, FbCnFibu)
        FbDa.SelectCommand.Parameters.AddWithValue("@von", datVon.Date)
        FbDa.SelectCommand.Parameters.AddWithValue("@bis", datBis.Date.AddDays(1))
        FbDa.Fill(tbl)
        ' An aggregate query without GROUP BY returns exactly one row, so row 0 exists even when
        ' no bookings match; a range with datBis before datVon gives all zeros.
        Return strKontenspalten.ToDictionary(Function(s) s, Function(s) CDec(tbl.Rows(0)(s)))

    End Function

    ''' <summary>
    ''' Salden für datVon bis datBis: Bestandskonten mit dem Endbestand, Aufwand und Ertrag mit der Summe des Zeitraums.
    ''' Der Anfangsbestand ist der letzte Abschluss vor datVon zuzüglich der Buchungen bis datVon.
    ''' </summary>
    Private Function Salden(ByVal datVon As Date, ByVal datBis As Date, ByRef dicAnfang As Dictionary(Of String, Decimal)) As Dictionary(Of String, Decimal)

        ' The latest closing strictly before datVon is the base of the opening balance.
        Dim tblAB As New DataTable
        sql = "SELECT FIRST 1 * FROM " & strAnfangsBestandFb & " WHERE STICHTAG < @von ORDER BY STICHTAG DESC"
        FbDa = New FbDataAdapter(sql, FbCnFibu)
        FbDa.SelectCommand.Parameters.AddWithValue("@von", datVon.Date)
        FbDa.Fill(tblAB)

        ' Without a closing the base date stays Date.MinValue, so dicVorher covers every booking
        ' before datVon.
        Dim datStichtag As Date = Date.MinValue
        If tblAB.Rows.Count > 0 Then datStichtag = tblAB.Rows(0)("STICHTAG")
        ' dicVorher covers the bookings from the day after the closing to the day before datVon;
        ' if datVon directly follows the closing, that range is empty and gives zeros.
        Dim dicVorher As Dictionary(Of String, Decimal) = Kontensummen(datStichtag.AddDays(1), datVon.AddDays(-1))
        Dim dicWerte As Dictionary(Of String, Decimal) = Kontensummen(datVon, datBis)

        dicAnfang = New Dictionary(Of String, Decimal)
        ' Only Bestand accounts carry balances: the opening is the closing value (DBNull counts as
        ' 0) plus dicVorher, and the end is the opening plus period movements, e.g. 1000 + 200 =
        ' 1200 and then 1200 + 50 = 1250; Aufwand and Ertrag stay period sums.
        For Each strSpalte As String In strKontenspalten.Where(Function(s) s.StartsWith("BESTAND"))
            dicAnfang(strSpalte) = dicVorher(strSpalte)
            If tblAB.Rows.Count > 0 AndAlso Not IsDBNull(tblAB.Rows(0)(strSpalte)) Then dicAnfang(strSpalte) += tblAB.Rows(0)(strSpalte)
            dicWerte(strSpalte) += dicAnfang(strSpalte)
        Next
        Return dicWerte

    End Function

    ''' <summary>
    ''' Builds rows in the order opening, income, expenses, end; the opening section is left out
    ''' when dicAnfang is Nothing, and only accounts in use are listed, named from the closing-year
    ''' tables when blAbschluss is set.
    ''' </summary>
    Private Function Berichtstabelle(ByVal dicAnfang As Dictionary(Of String, Decimal), ByVal dicWerte As Dictionary(Of String, Decimal), ByVal blAbschluss As Boolean) As DataTable

        Dim tbl As New DataTable
        tbl.Columns.Add("Position")
        tbl.Columns.Add("Konto")
        tbl.Columns.Add("Betrag", GetType(Decimal))

        For Each strZeile As String In {"Anfangsbestand|BESTAND", "Einnahmen|ERTRAG", "Ausgaben|AUFWAND", "Endbestand|BESTAND"}
            Dim strPosition() As String = strZeile.Split("|"c)
            If strPosition(0) = "Anfangsbestand" And dicAnfang Is Nothing Then Continue For
            For Each strSpalte As String In strKontenspalten.Where(Function(s) s.StartsWith(strPosition(1)))
                If Not Kontoname(strSpalte, blAbschluss).Equals(strNichtBelegt) Then
                    ' Endbestand reads the Bestand values from dicWerte, which Salden has already
                    ' raised by the opening balances.
                    tbl.Rows.Add(strPosition(0), Kontoname(strSpalte, blAbschluss), If(strPosition(0) = "Anfangsbestand", dicAnfang, dicWerte)(strSpalte))
                End If
            Next
        Next
        Return tbl

    End Function

    Private Sub BtnBericht_Click(sender As Object, e As EventArgs) Handles BtnBericht.Click

        Cursor = Cursors.WaitCursor
        Dim dicAnfang As Dictionary(Of String, Decimal) = Nothing
        ' dicAnfang is passed ByRef and filled by Salden, so the report includes the opening
        ' section.
        Dim dicWerte As Dictionary(Of String, Decimal) = Salden(DtpFrom.Value, DtpTo.Value, dicAnfang)
        tblSummen = Berichtstabelle(dicAnfang, dicWerte, False)
        strKassenberichtTitel = "Kassenbericht " & DtpFrom.Value.ToShortDateString & " - " & DtpTo.Value.ToShortDateString

        DgvKassenbericht.DataSource = tblSummen
        DgvKassenbericht.Columns("Position").HeaderText = strKassenberichtTitel
        DgvKassenbericht.Columns("Betrag").DefaultCellStyle.Format = "N2"
        ' The second grid is a filtered view of the same table showing only the end balances.
        DgvBeständeAmEnde.DataSource = New DataView(tblSummen, "Position = 'Endbestand'", "", DataViewRowState.CurrentRows)
        DgvBeständeAmEnde.Columns("Betrag").DefaultCellStyle.Format = "N2"
        Cursor = Cursors.Default

    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        clsDruck.Print_DataGridView(DgvKassenbericht)
    End Sub

    Private Sub BtnPrint2_Click(sender As Object, e As EventArgs) Handles BtnPrint2.Click
        clsDruck.Print_DataGridView2(DgvKassenbericht)
    End Sub

    ''' <summary>
    ''' Print mode lists the years already closed; closing mode offers only the year after the last
    ''' Stichtag, and only when that Stichtag lies in an earlier year than today's.
    ''' </summary>
    Private Sub RbtnAbschluss_CheckedChanged(sender As Object, e As EventArgs) Handles RbtnAbschluss.CheckedChanged, RbtnPrint.CheckedChanged

        If Not sender.Checked Then Exit Sub

        LbxVorhandeneAbschlüsse_Fill()
        LbxYears.Items.Clear()
        Dgv1.DataSource = Nothing

        If RbtnPrint.Checked Then
            For Each objJahr As Object In LbxVorhandeneAbschlüsse.Items
                LbxYears.Items.Add(objJahr)
            Next
        Else
            ' Abzuschließen ist das Jahr nach dem letzten Abschluss (bzw. nach den Anfangsbeständen)
            Dim objStichtag As Object = Letzter_Stichtag()
            If IsDBNull(objStichtag) Then
                MsgBox("Es sind noch keine Anfangsbestände eingebucht")
            ElseIf Year(objStichtag) < Today.Year Then
                LbxYears.Items.Add(Year(objStichtag) + 1)
            End If
        End If

    End Sub

    Private Sub LbxYears_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LbxYears.SelectedIndexChanged

        If LbxYears.SelectedIndex = -1 Then Exit Sub
        ' Items are whole years; in closing mode they are the Integer added above.
        Dim intJahr As Integer = LbxYears.SelectedItem
        Dim dicAnfang As Dictionary(Of String, Decimal) = Nothing
        Dim dicWerte As Dictionary(Of String, Decimal)

        ' The account names valid for the chosen year are loaded first, because Berichtstabelle
        ' reads them when blAbschluss is True.
        UmschlüsselungsTabellen_für_Abschluss_laden(intJahr)

        If RbtnAbschluss.Checked Then
            ' A closing covers the full calendar year, including the opening balances carried over
            ' from the previous closing.
            dicWerte = Salden(New Date(intJahr, 1, 1), New Date(intJahr, 12, 31), dicAnfang)
        Else
            ' Reprinting reads the stored closing on the last day of the year; dicAnfang stays
            ' Nothing, so the report has no opening section, and empty columns count as 0.
            Dim tbl As New DataTable
            sql = "SELECT * FROM " & strAnfangsBestandFb & " WHERE STICHTAG = @Stichtag"
            FbDa = New FbDataAdapter(sql, FbCnFibu)
            FbDa.SelectCommand.Parameters.AddWithValue("@Stichtag", New Date(intJahr, 12, 31))
            FbDa.Fill(tbl)
            dicWerte = strKontenspalten.ToDictionary(Function(s) s, Function(s) If(IsDBNull(tbl.Rows(0)(s)), 0D, CDec(tbl.Rows(0)(s))))
        End If

        Dgv1.DataSource = Berichtstabelle(dicAnfang, dicWerte, True)
        Dgv1.Columns("Position").HeaderText = "Jahresabschluss " & intJahr
        Dgv1.Columns("Betrag").DefaultCellStyle.Format = "N2"

        If RbtnAbschluss.Checked Then

            ' Answering No leaves the report on screen but saves and prints nothing.
            If MessageBox.Show("Wollen Sie den Jahresabschluss " & intJahr & " unwiderruflich erstellen ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

            ' Die Endbestände sind die Anfangsbestände des Folgejahres
            Dim k As List(Of String) = strKontenspalten
            ' Values follow strKontenspalten order, so k and w line up: indices 0 to 10 are
            ' BESTAND1 to BESTAND11, 11 to 21 the Aufwand and 22 to 32 the Ertrag accounts; the
            ' Stichtag is passed as a day.month.year string for the last day of the year.
            Dim w() As Double = strKontenspalten.Select(Function(s) CDbl(dicWerte(s))).ToArray
            sql = Sql_stringbuilder_Jahresabschluss_Insert(strAnfangsBestandFb, k(0), k(1), k(2), k(3), k(4), k(5), k(6), k(7), k(8), k(9), k(10),
                                                           k(11), k(12), k(13), k(14), k(15), k(16), k(17), k(18), k(19), k(20), k(21),
                                                           k(22), k(23), k(24), k(25), k(26), k(27), k(28), k(29), k(30), k(31), k(32), "STICHTAG",
                                                           w(0), w(1), w(2), w(3), w(4), w(5), w(6), w(7), w(8), w(9), w(10),
                                                           w(11), w(12), w(13), w(14), w(15), w(16), w(17), w(18), w(19), w(20), w(21),
                                                           w(22), w(23), w(24), w(25), w(26), w(27), w(28), w(29), w(30), w(31), w(32), "31.12." & intJahr)
            FbCmd = New FbCommand(sql, FbCnFibu)
            Try
                FbCmd.ExecuteNonQuery()
            Catch ex As Exception
                ' On failure neither the list is refreshed nor the report printed.
                MsgBox("Der Jahresabschluss konnte nicht gespeichert werden")
                Exit Sub
            End Try
            ' Refreshes the list of closings so the new year appears there.
            LbxVorhandeneAbschlüsse_Fill()

        End If

        ' Reached both after a saved closing and when reprinting an existing one.
        clsDruck.Print_DataGridView(Dgv1)

    End Sub

#End Region

#Region "Prüftestat"

    ''' <summary>
    ''' Lists each year that has bookings, newest first; a failing query is ignored and leaves the
    ''' list empty, and the audit inputs are reset.
    ''' </summary>
    Private Sub Prüftestat_fill()

        Dim tbl As New DataTable
        sql = "SELECT DISTINCT EXTRACT(YEAR FROM BELEGDATUM) AS JAHR FROM " & strBuchhaltungskontenFb & " ORDER BY 1 DESC"
        FbDa = New FbDataAdapter(sql, FbCnFibu)
        Try
            FbDa.Fill(tbl)
        Catch ex As Exception
        End Try

        LbxJahr.Items.Clear()
        For Each row As DataRow In tbl.Rows
            LbxJahr.Items.Add(row("JAHR"))
        Next
        TbxPrüfer.Clear()
        TbxBem.Clear()
        ChbxGeprüft.Checked = False
        LblPrüfvermerk.Hide()

    End Sub

    Private Sub LbxJahr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LbxJahr.SelectedIndexChanged

        If LbxJahr.SelectedIndex = -1 Then Exit Sub

        ' Filters the whole audit table by year; any matching record means the year has been
        ' audited, and its first row supplies the note.
        Dim rows() As DataRow = Table_Create_Fb_Fibu(strKassenprüfungFb).Select("JAHR = " & LbxJahr.SelectedItem)
        Dim blGeprüft As Boolean = rows.Length > 0

        ' An audited year is locked, with the checkbox disabled and the fields read-only, so a
        ' second record cannot be entered from this form.
        ChbxGeprüft.Checked = blGeprüft
        ChbxGeprüft.Enabled = Not blGeprüft
        TbxPrüfer.ReadOnly = blGeprüft
        TbxBem.ReadOnly = blGeprüft
        TbxPrüfer.Text = If(blGeprüft, rows(0)("PRUEFER").ToString, String.Empty)
        TbxBem.Text = If(blGeprüft, rows(0)("BEMERKUNGEN").ToString, String.Empty)
        If blGeprüft Then
            Label_show(LblPrüfvermerk, "Die Kasse " & LbxJahr.SelectedItem & " wurde am " & CDate(rows(0)("PRUEFDATUM")).ToShortDateString & " von " & TbxPrüfer.Text & " geprüft")
        Else
            LblPrüfvermerk.Hide()
        End If

    End Sub

    Private Sub ChbxGeprüft_Click(sender As Object, e As EventArgs) Handles ChbxGeprüft.Click

        ' The click fires after the check state has toggled, so only the change to checked starts
        ' the audit entry.
        If Not ChbxGeprüft.Checked Then Exit Sub

        If LbxJahr.SelectedIndex = -1 OrElse TbxPrüfer.Text.Trim.Length = 0 Then
            MsgBox("Bitte wählen Sie das Jahr und geben Sie die Prüferin / den Prüfer an")
            ChbxGeprüft.Checked = False
            Exit Sub
        End If

        ' Shows the audit note modally with the entered data before anything is saved.
        Dim frmPrüfVermerk As New PrüfVermerk
        frmPrüfVermerk.LblJahr.Text = LbxJahr.SelectedItem.ToString
        frmPrüfVermerk.LblPrüfer.Text = TbxPrüfer.Text.Trim
        frmPrüfVermerk.LblBemerkungen.Text = TbxBem.Text.Trim
        frmPrüfVermerk.ShowDialog()

        Dim werte As New Dictionary(Of String, Object) From {{"JAHR", LbxJahr.SelectedItem}, {"PRUEFER", TbxPrüfer.Text.Trim},
                                                             {"BEMERKUNGEN", TbxBem.Text.Trim}, {"PRUEFDATUM", Now}}
        ' A cancelled note skips the insert; on cancel or failed insert the box is unchecked and
        ' the examiner field focused.
        If frmPrüfVermerk.Abbruch OrElse Not Fb_Insert(strKassenprüfungFb, werte) Then
            ChbxGeprüft.Checked = False
            TbxPrüfer.Focus()
            Exit Sub
        End If
        ' Re-reads the year so the new record locks the fields and shows the audit note from the
        ' database.
        LbxJahr_SelectedIndexChanged(LbxJahr, EventArgs.Empty)

    End Sub

#End Region

End Class

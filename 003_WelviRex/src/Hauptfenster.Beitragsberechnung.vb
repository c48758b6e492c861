Option Compare Text

Imports FirebirdSql.Data.FirebirdClient

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    Private tblZahlungen As DataTable

#Region "Beitragsparameter"
    'Wert des Vorjahres in die Eingabe übernehmen, BtnWertSave_Click entfernt danach die Zeile
    Private Sub LvKennzahlVorjahr_Click(sender As Object, e As EventArgs) Handles LvKennzahlVorjahr.Click, LvKennzahlVorjahr.LostFocus
        ' Handles LostFocus as well as Click, so leaving the list with a row still selected copies
        ' it into the input a second time.
        If LvKennzahlVorjahr.SelectedIndices.Count = 0 Then Exit Sub
        Dim idx As Integer = LvKennzahlVorjahr.SelectedIndices(0)
        ' The captions in LbxBeitragsParameter are the parameters still unfilled for this year. A
        ' previous-year row whose caption is not found there is already filled, so nothing is
        ' copied.
        Dim lbxIndex As Integer = LbxBeitragsParameter.FindStringExact(LvKennzahlVorjahr.Items(idx).Text.Trim)
        If lbxIndex < 0 Then Exit Sub
        LbxBeitragsParameter.SelectedIndex = lbxIndex
        If TbxBeitragsparameterText.Visible Then
            ' LvKennzahlVorjahr and LvWertVorjahr are parallel lists, so the same index gives the
            ' caption and its value.
            TbxBeitragsparameterText.Text = LvWertVorjahr.Items(idx).Text
        Else
            TbxBeitragsparameter.Text = LvWertVorjahr.Items(idx).Text
        End If
        BtnWertSave.Enabled = True
    End Sub

    'Vorhandenen Wert ändern: Kennzahl mit Wert in die Eingabe, TbxBeitragsparameter_TextChanged zeigt BtnWertÄndern
    Private Sub LvKennzahl_Click(sender As Object, e As EventArgs) Handles LvKennzahl.Click
        If LvKennzahl.SelectedIndices.Count = 0 Then Exit Sub
        ' Clearing the list selection makes TbxBeitragsparameter_TextChanged show BtnWertÄndern
        ' instead of BtnWertSave when the text is set below.
        LbxBeitragsParameter.SelectedIndex = -1
        TbxBeitragsparameter.Hide()
        TbxBeitragsparameterText.Hide()
        Dim Eingabe As TextBox = TbxBeitragsparameter
        ' Like is case-insensitive under Option Compare Text. This sends the free-text captions,
        ' such as ART SONST BEITRAG, to the wide text box.
        If LvKennzahl.SelectedItems(0).Text.Trim Like "ART*" Then
            Eingabe = TbxBeitragsparameterText
            Eingabe.Width = GbxBerechnungsParameter.Width - 38
            Eingabe.Location = TbxBeitragsparameter.Location
        End If
        Eingabe.BackColor = Color.LightGreen
        Eingabe.Show()
        ' Setting Text after Show raises TextChanged, which brings up the change button.
        Eingabe.Text = LvWert.Items(LvKennzahl.SelectedIndices(0)).Text
        Eingabe.Focus()
    End Sub

    Private Sub BtnWertSave_Focus(sender As Object, e As EventArgs) Handles BtnWertSave.GotFocus, BtnWertSave.LostFocus
        BtnWertSave.BackColor = If(BtnWertSave.Focused, Color.LightGreen, Color.Empty)
    End Sub

    Private Sub GbxBerechnungsParameter_Click(sender As Object, e As EventArgs) Handles GbxBerechnungsParameter.Click
        If LbxBeitragsParameter.Visible Then LbxBeitragsParameter.Focus()
    End Sub
#End Region

#Region "Beitragsberechnung"
    'Zahlungsziel in Tagen oder als Datum
    Private Sub RdbtnZahlungsziel_CheckedChanged(sender As Object, e As EventArgs) Handles RdbtnTage.CheckedChanged, RdbtnDatum.CheckedChanged
        ' Switching options raises CheckedChanged on both buttons. The one being unchecked exits
        ' here, so the rest runs once per switch.
        If sender.Checked = False Then Exit Sub
        GbxTage.Visible = RdbtnTage.Checked
        GbxDatum.Visible = RdbtnDatum.Checked
        LblZahlungszielTage.Visible = RdbtnTage.Checked And IsNumeric(TbxZahlungsziel.Text)
        LblZahlungszielDatum.Visible = RdbtnDatum.Checked
        ' Same licence gate as BtnSave. In the day mode, calculation needs a numeric term.
        BtnRechnen.Enabled = (RdbtnDatum.Checked Or IsNumeric(TbxZahlungsziel.Text)) And Not (Vollversion And LizenzA = False)
        If RdbtnDatum.Checked Then DtpZahlungsziel_TextChanged(DtpZahlungsziel, e) Else TbxZahlungsziel.Focus()
    End Sub

    Private Sub DtpZahlungsziel_TextChanged(sender As Object, e As EventArgs) Handles DtpZahlungsziel.TextChanged, DtpZahlungsziel.ValueChanged
        LblZahlungszielDatum.Text = "Rechnung wird fällig am: " & DtpZahlungsziel.Value.ToShortDateString
    End Sub

    'Je Mitgliedsverein: Anzahl mal Satz des Jahres; UV und Kreiszuschuss je Mitglied, die übrigen Posten je Verein
    Private Sub BtnRechnen_Click(sender As Object, e As EventArgs) Handles BtnRechnen.Click
        ' Stays DBNull when neither option is checked, so ZAHLUNGSZIEL is written as NULL.
        Dim Zahlungsziel As Object = DBNull.Value
        If RdbtnDatum.Checked Then
            Zahlungsziel = DtpZahlungsziel.Value.Date
        ElseIf RdbtnTage.Checked Then
            ' CDbl reads the text with the current culture. The button is only enabled in day mode
            ' when IsNumeric accepts it.
            Zahlungsziel = Today.AddDays(CDbl(TbxZahlungsziel.Text))
        End If

        Dim P As New DataTable
        FbDa = New FbDataAdapter("SELECT * FROM " & strBeitragsparameterFb & " WHERE JAHR = @Jahr", FbCn)
        FbDa.SelectCommand.Parameters.AddWithValue("@Jahr", intBeitragsjahr)
        FbDa.Fill(P)
        Dim V As New DataTable
        FbDa = New FbDataAdapter("SELECT * FROM " & strVereinsverzeichnisFb & " ORDER BY NAME", FbCn)
        FbDa.Fill(V)
        ' Aborts when the year has no parameter row or the member directory is empty. Nothing has
        ' been written at this point.
        If P.Rows.Count = 0 Or V.Rows.Count = 0 Then
            MsgBox("Für " & intBeitragsjahr & " fehlen die Berechnungsparameter oder die Mitglieder")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        ' Counts system-table entries with this name, so 0 means the year's table does not exist
        ' yet and has to be created first.
        FbCmd = New FbCommand("SELECT COUNT(*) FROM RDB$RELATIONS WHERE RDB$RELATION_NAME = @Tabelle", FbCn)
        FbCmd.Parameters.AddWithValue("@Tabelle", strTabellenNameBeitragsjahr)
        If CInt(FbCmd.ExecuteScalar) = 0 Then
            FbCreate_Tabelle_Beiträge(strTabellenNameBeitragsjahr)
        Else
            ' Recalculation empties the whole year table, including ZAHLUNGSBETRAG and
            ' ZAHLUNGSDATUM already entered. Declining leaves the table untouched.
            If MsgBox("Die Beiträge " & intBeitragsjahr & " werden neu berechnet, erfasste Zahlungen gehen dabei verloren. Fortfahren ?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            FbCmd = New FbCommand("DELETE FROM " & strTabellenNameBeitragsjahr, FbCn)
            FbCmd.ExecuteNonQuery()
        End If

        ' Each name in this column list is used as a key into w below. A name with no matching key
        ' throws while the INSERT is built.
        Dim Felder() As String = Beitragsfelder_Stringbuilder().Split(","c)
        ' Only the first parameter row of the year is used for every member.
        Dim p0 As DataRow = P.Rows(0)
        For Each Verein As DataRow In V.Rows
            ' Betrag turns NULL counts into 0. The counts then drive the per-head items: base
            ' contributions, UV and Kreiszuschuss.
            Dim nE As Integer = Betrag(Verein("ANZAHL_ERWACHSENE")), nJ As Integer = Betrag(Verein("ANZAHL_JUGENDLICHE")), nK As Integer = Betrag(Verein("ANZAHL_KINDER"))
            ' Holds every value of one invoice row. NEUE_CHORZEIT takes its value from
            ' VERWALTUNGSBEITRAG. BEREITS_GEZAHLT always starts at 0, so ABZUEGE here equals the
            ' other credits.
            Dim w As New Dictionary(Of String, Object) From {
                {"NAME", Verein("NAME")}, {"ZV", Verein("ZV")}, {"STRASSE", Verein("STRASSE")}, {"PLZ", Verein("PLZ")}, {"ORT", Verein("ORT")},
                {"BEITRAGSPFL_ERWACHSENE", nE}, {"BEITRAG_E", Betrag(p0("BEITRAG_ERWACHSENE"))}, {"BEITRAGSPFL_JUGENDLICHE", nJ}, {"BEITRAG_J", Betrag(p0("BEITRAG_JUGENDLICHE"))},
                {"BEITRAGSPFL_KINDER", nK}, {"BEITRAG_K", Betrag(p0("BEITRAG_KINDER"))}, {"HESS_CHORSPIEGEL", Betrag(p0("HESS_CHORSPIEGEL"))}, {"NEUE_CHORZEIT", Betrag(p0("VERWALTUNGSBEITRAG"))},
                {"UV_BEITRAG", Betrag(p0("UV"))}, {"ART_SONST_BEITRAG", p0("ART_SONST_BEITRAG")}, {"SONST_BEITRAG", Betrag(p0("WERT_SONST_BEITRAG"))}, {"KREISZUSCHUSS", Betrag(p0("KREISZUSCHUSS"))},
                {"BEREITS_GEZAHLT", 0D}, {"ART_SONST_VERGUETUNGEN", p0("ART_SONST_VERGUETUNG")}, {"SONST_VERGUETUNGEN", Betrag(p0("WERT_SONST_VERGUETUNG"))},
                {"ZAHLUNGSZIEL", Zahlungsziel}, {"ZAHLUNGSBETRAG", DBNull.Value}, {"ZAHLUNGSDATUM", DBNull.Value}, {"JAHR", intBeitragsjahr}, {"RG_DATUM", Today}, {"VEREINS_NR", Verein("VEREINS_NR")}}
            ' The values are Objects, so these operations are late-bound. Integer times Decimal
            ' yields Decimal.
            w("GESBEITRAG_E") = nE * w("BEITRAG_E")
            w("GESBEITRAG_J") = nJ * w("BEITRAG_J")
            w("GESBEITRAG_K") = nK * w("BEITRAG_K")
            w("GESAMTBEITRAG") = w("GESBEITRAG_E") + w("GESBEITRAG_J") + w("GESBEITRAG_K")
            w("ZEITSCHRIFTEN") = w("HESS_CHORSPIEGEL") + w("NEUE_CHORZEIT")
            w("UV_GES") = (nE + nJ + nK) * w("UV_BEITRAG")
            w("KREISZUSCHUSS_BETRAG") = (nE + nJ + nK) * w("KREISZUSCHUSS")
            w("SONST_BEITRAG_GES") = w("SONST_BEITRAG")
            w("SONST_VERGUETUNG_GES") = w("SONST_VERGUETUNGEN")
            w("ABZUEGE") = w("SONST_VERGUETUNG_GES") + w("BEREITS_GEZAHLT")
            ' Example: 20 adults at 10 and 5 youths at 5 give 225. Adding periodicals 35, UV 25×1
            ' = 25, Kreiszuschuss 25×0.5 = 12.5 and other 30, then subtracting credits 10, gives
            ' 317.5.
            w("JAHRESBEITRAG") = w("GESAMTBEITRAG") + w("ZEITSCHRIFTEN") + w("UV_GES") + w("KREISZUSCHUSS_BETRAG") + w("SONST_BEITRAG_GES") - w("ABZUEGE")

            ' A new command is built per member, with one parameter per column named after it.
            ' Each row is inserted on its own.
            FbCmd = New FbCommand("INSERT INTO " & strTabellenNameBeitragsjahr & " (" & String.Join(",", Felder) & ") VALUES (@" & String.Join(",@", Felder) & ")", FbCn)
            For Each f As String In Felder
                FbCmd.Parameters.AddWithValue("@" & f, w(f))
            Next
            FbCmd.ExecuteNonQuery()
        Next
        Cursor = Cursors.Default
        MsgBox("Die Beiträge " & intBeitragsjahr & " wurden für " & V.Rows.Count & " Mitglieder berechnet")
    End Sub

    ''' <summary>
    ''' Maps NULL to 0 and converts everything else with CDec, which throws on non-numeric values.
    ''' </summary>
    Private Function Betrag(Wert As Object) As Decimal
        If IsDBNull(Wert) Then Return 0D
        Return CDec(Wert)
    End Function
#End Region

#Region "Zahlungseingänge"
    ''' <summary>
    ''' Rebuilds tblZahlungen and the member combo from the given table. CbxMitglied_TextChanged and
    ''' BtnSave_Click rely on this state.
    ''' </summary>
    Private Sub Zahlungseingänge_AktJahr_laden(strTabelle As String)
        tblZahlungen = New DataTable
        FbDa = New FbDataAdapter("SELECT ID, NAME, VEREINS_NR, JAHRESBEITRAG, ZAHLUNGSBETRAG, ZAHLUNGSDATUM FROM " & strTabelle & " ORDER BY NAME", FbCn)
        Try
            ' A failed query, for example a missing table, is swallowed. This leaves an empty
            ' table and triggers the message at the end.
            FbDa.Fill(tblZahlungen)
        Catch ex As Exception
        End Try
        DgvZahlung1.DataSource = tblZahlungen
        DgvZahlung1.ReadOnly = True
        ' After a failed fill there are no columns, and hiding ID would throw.
        If tblZahlungen.Columns.Count > 0 Then DgvZahlung1.Columns("ID").Visible = False
        DgvZahlung1.Width = Gbx3.Right - DgvZahlung1.Left
        CbxMitglied.Width = Gbx1.Width - 2 * CbxMitglied.Left

        CbxMitglied.Items.Clear()
        For Each Zeile As DataRow In tblZahlungen.Rows
            CbxMitglied.Items.Add(Zeile("NAME").ToString.Trim)
        Next
        ' Payment dates are limited to the range from 1 January of the contribution year to today.
        Dtp.MaxDate = Today
        Dtp.MinDate = New Date(intBeitragsjahr, 1, 1)
        Dtp.Value = Today
        If tblZahlungen.Rows.Count = 0 Then MsgBox("Für " & intBeitragsjahr & " sind noch keine Beiträge berechnet")
    End Sub

    'Soll, Ist und Zahlungsdatum des gewählten Mitglieds zeigen
    Private Sub CbxMitglied_TextChanged(sender As Object, e As EventArgs) Handles CbxMitglied.TextChanged
        ' Resets the selection first, so an unmatched name leaves intID at 0 and saving disabled.
        intID = 0
        LblVereinsnummer.Text = ""
        CbxZahlung.Text = ""
        TbxZahlung.Text = ""
        If tblZahlungen Is Nothing Then Exit Sub
        For Each Zeile As DataRow In tblZahlungen.Rows
            ' Compares trimmed names case-insensitively. The first matching row wins.
            If Zeile("NAME").ToString.Trim = CbxMitglied.Text.Trim Then
                intID = Zeile("ID")
                LblVereinsnummer.Text = Zeile("VEREINS_NR").ToString
                CbxZahlung.Text = Format(Zeile("JAHRESBEITRAG"), "N2")
                If Not IsDBNull(Zeile("ZAHLUNGSBETRAG")) Then TbxZahlung.Text = Format(Zeile("ZAHLUNGSBETRAG"), "N2")
                If Not IsDBNull(Zeile("ZAHLUNGSDATUM")) Then Dtp.Value = Zeile("ZAHLUNGSDATUM")
                Exit For
            End If
        Next
        ' Called directly because intID may have changed while TbxZahlung.Text stayed the same,
        ' which raises no TextChanged.
        TbxZahlung_TextChanged(TbxZahlung, e)
    End Sub

    'Speichern nur mit gewähltem Mitglied und einem Betrag
    Private Sub TbxZahlung_TextChanged(sender As Object, e As EventArgs) Handles TbxZahlung.TextChanged
        ' Needs a member found by name, a numeric amount and the same licence condition as
        ' BtnRechnen.
        BtnSave.Enabled = intID > 0 And IsNumeric(TbxZahlung.Text) And Not (Vollversion And LizenzA = False)
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Updates only the row of the selected member, identified by ID. CDec parses the amount
        ' with the current culture.
        FbCmd = New FbCommand("UPDATE " & strTabellenNameBeitragsjahr & " SET ZAHLUNGSBETRAG = @Betrag, ZAHLUNGSDATUM = @Datum WHERE ID = @ID", FbCn)
        FbCmd.Parameters.AddWithValue("@Betrag", CDec(TbxZahlung.Text))
        FbCmd.Parameters.AddWithValue("@Datum", Dtp.Value.Date)
        FbCmd.Parameters.AddWithValue("@ID", intID)
        FbCmd.ExecuteNonQuery()
        ' The reload clears the combo's items, so the name is restored to reselect the member and
        ' show the saved values.
        Dim strName As String = CbxMitglied.Text
        Zahlungseingänge_AktJahr_laden(strTabellenNameBeitragsjahr)
        CbxMitglied.Text = strName
    End Sub

    Private Sub DgvZahlung1_Click(sender As Object, e As EventArgs) Handles DgvZahlung1.Click
        ' Selects the member through CbxMitglied_TextChanged, which fills the payment fields.
        If DgvZahlung1.CurrentRow IsNot Nothing Then CbxMitglied.Text = DgvZahlung1.CurrentRow.Cells("NAME").Value.ToString.Trim
    End Sub
#End Region

    Private Sub Beiträge_laufendes_Jahr_anzeigen()
        DgvBeitraegeLaufendesJahr.DataSource = Table_Create_Fb(strTabellenNameBeitragsjahr)
    End Sub

    Private Sub TSMI_Rechnungsarchiv_Click(sender As Object, e As EventArgs) Handles TSMI2009.Click, TSMI2010.Click, TSMI2011.Click, TSMI2012.Click,
            TSMI2013.Click, TSMI2014.Click, TSMI2015.Click, TSMI2016.Click, TSMI2017.Click, TSMI2018.Click, TSMI2019.Click, TSMI2020.Click
        ' One archive window is reused and recreated only after it has been closed.
        If _FrmRechnungsarchiv Is Nothing OrElse _FrmRechnungsarchiv.IsDisposed Then _FrmRechnungsarchiv = New FrmRechnungsarchiv
        _FrmRechnungsarchiv.Show()
        ' The table name comes from the menu item's name: removing TSMI leaves the year, giving
        ' BEITRAEGE_ followed by that year.
        _FrmRechnungsarchiv.Rechnungen_laden("BEITRAEGE_" & sender.Name.Replace("TSMI", ""))
        _FrmRechnungsarchiv.BringToFront()
    End Sub

End Class

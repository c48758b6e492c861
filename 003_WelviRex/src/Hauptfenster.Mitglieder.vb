Imports FirebirdSql.Data.FirebirdClient
Imports System.Runtime.InteropServices

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds either a selected row index or a record count, depending on which deactivation or
    ''' reactivation handler last set it; each of those handlers assigns it before reading it.
    ''' </summary>
    Private count As Integer = 0

#Region "Form"

    ''' <summary>
    ''' Sets the contribution year and its table name before any tab is shown, because
    ''' TabCtlBeitragsberechnung_Click passes strTabellenNameBeitragsjahr on to the print dialog and
    ''' the payment view.
    ''' </summary>
    Private Sub Hauptfenster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Das Beitragsjahr ist das laufende Jahr, seine Tabelle BEITRAEGE_<Jahr>.
        intBeitragsjahr = Today.Year
        strTabellenNameBeitragsjahr = "BEITRAEGE_" & intBeitragsjahr

        ' Puts the WPF text box from the declarations into host1, so it appears inside the Windows
        ' Forms window.
        host1.Child = TbxButextWPF
        ' Reads the version from the assembly information, so the status bar follows the build
        ' version.
        TSLVersion.Text = "Version " & My.Application.Info.Version.ToString

        ' Ohne geladene Mitgliederdaten (Lademodus Buchhaltung) bleibt die Liste leer.
        If tblVereinsdaten IsNot Nothing Then
            ' DisplayMember "Name" must be a column of tblVereinsdaten, or the combo box shows the
            ' row type instead of the names.
            CBxM.DataSource = New BindingSource With {.DataSource = tblVereinsdaten}
            CBxM.DisplayMember = "Name"
        End If

        ' Ohne Anfangsbestände bleibt die Belegbuchung gesperrt, bis AnfangsBestand sie freigibt.
        If blEndbestandVorhanden Then
            ' When end balances exist, the opening-balance tab is removed, so the TpEnde2014 case
            ' in TabCtl_Click can no longer open AnfangsBestand.
            TabCtl.TabPages.Remove(TpEnde2014)
        Else
            For Each ctrl As Control In TpBelegbuchung.Controls
                ctrl.Hide()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Click only fires when the user clicks a tab, so the tab that is selected at startup is
    ''' filled here, once the form has finished Load.
    ''' </summary>
    Private Sub Hauptfenster_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TabCtl_Click(sender, e)
    End Sub

    Private Sub Hauptfenster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Word is closed through COM, and the runtime reference is released so no Word process
        ' stays behind.
        If WdApp IsNot Nothing Then
            WdApp.Quit()
            Marshal.ReleaseComObject(WdApp)
            WdApp = Nothing
        End If

        ' The connections are closed here because End stops the process straight away, without
        ' disposing the form.
        If FbCn IsNot Nothing Then FbCn.Close()
        If FbCnFibu IsNot Nothing Then FbCnFibu.Close()

        ' Der Ping-Thread endet nie, deshalb wird der Prozess beendet.
        End

    End Sub

    ''' <summary>
    ''' SelectedTab.ToString contains the tab caption, so each case matches on the caption. Each
    ''' case fills its page only when the page is selected.
    ''' </summary>
    Private Sub TabCtl_Click(sender As Object, e As EventArgs) Handles TabCtl.Click

        Me.Cursor = Cursors.WaitCursor

        Select Case TabCtl.SelectedTab.ToString

            Case Mitgliederbestand.ToString

                Mitgliederbestand_fill()

            Case Mitgliedsdaten_ändern.ToString

                ' When the cache is empty, Mitgliederdaten_laden_Thread is called first. The row
                ' count on the next line expects tblVereinsdaten to be set after that call.
                If tblVereinsdaten Is Nothing Then Mitgliederdaten_laden_Thread()

                If tblVereinsdaten.Rows.Count = 0 Then
                    GbxMitglieder.Hide()
                    CBxM.Hide()
                    Lbl9.Hide()
                    Label_show(Label105, "Keine Datensätze zum Ändern vorhanden !")
                Else
                    Label105.Hide()
                    Lbl9.Show()
                    ' A new BindingSource is built on every visit, so the list follows a
                    ' tblVereinsdaten that another tab has replaced or reset.
                    CBxM.DataSource = New BindingSource With {.DataSource = tblVereinsdaten}
                    CBxM.DisplayMember = "Name"
                    CBxM.Show()
                    GbxMitglieder.Show()
                End If

            Case Neuaufnahme.ToString

                GbxNeuTextboxes_Reset()
                LbxPLZOrte.Hide()

            Case Mitglied_löschen.ToString

                Mitglied_deaktivieren_fill()

            Case Gelöschte_Mitglieder.ToString

                Deaktivierte_Mitglieder_fill()

            Case Tables_Akt_Jahr.ToString

                ' Passes the click on to the inner tab control, so its selected inner tab is
                ' filled as well.
                TabCtlBeitragsberechnung_Click(sender, e)

            Case Buchhaltung.ToString

                TabCtlBuchhaltung_Click(sender, e)

            Case TpEnde2014.ToString

                ' Modal dialog; this tab exists only while no end balances are present (see Load).
                AnfangsBestand.ShowDialog()

        End Select

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same dispatch as TabCtl_Click, for the inner bookkeeping tabs. The cursor is reset after the
    ''' selected page has been filled.
    ''' </summary>
    Private Sub TabCtlBuchhaltung_Click(sender As Object, e As EventArgs) Handles TabCtlBuchhaltung.Click

        Me.Cursor = Cursors.WaitCursor

        Select Case TabCtlBuchhaltung.SelectedTab.ToString

            Case Konten_verwalten.ToString

                Konten_verwalten_fill()

            Case TpBelegbuchung.ToString

                Belegbuchung_fill()

            Case Buchungsüberblick.ToString

                Buchungsüberblick_fill()

            Case Buko_Analyse.ToString

                Analyse()

            Case Jahresabschluss.ToString

                LbxVorhandeneAbschlüsse_Fill()

            Case Prüftestat.ToString

                Prüftestat_fill()

        End Select

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Used to show a message in place of a list or group that was hidden because there is no data.
    ''' </summary>
    Private Sub Label_show(ByVal lbl As Label, ByVal txt As String)
        lbl.Text = txt
        lbl.Show()
    End Sub

#End Region

#Region "Mitglieder"

    ''' <summary>
    ''' The grid is bound straight to the table, so it shows the cached rows, including changes made
    ''' through Vereinsfeld_speichern.
    ''' </summary>
    Private Sub Mitgliederbestand_fill()

        If tblVereinsdaten Is Nothing Then Mitgliederdaten_laden_Thread()

        If tblVereinsdaten.Rows.Count = 0 Then
            DgvMitglieder.Hide()
            Label_show(Label10, "Keine Mitglieder vorhanden !")
            Exit Sub
        End If

        Label_show(Label10, "Aktiver Mitgliederbestand")
        DgvMitglieder.DataSource = tblVereinsdaten
        ' Spalte 0 ist die ID.
        DgvMitglieder.Columns(0).Visible = False
        DgvMitglieder.Show()

    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 while the list is empty or being rebound. Otherwise it is used as the
    ''' row index of tblVereinsdaten, which relies on the combo box listing the rows in table order.
    ''' </summary>
    Private Sub CBxM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBxM.SelectedIndexChanged
        LbxPLZOrte1.Hide()
        If CBxM.SelectedIndex > -1 Then Tbox_Reset(CBxM.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Zeigt die gespeicherten Werte der Zeile i von tblVereinsdaten in den TbxVereins-Feldern.
    ''' </summary>
    Private Sub Tbox_Reset(ByVal i As Integer)

        ' Columns 1 to 13 and 15 are read by position and VEREINS_NR by name; column 14 has no
        ' text box here. Setting Text from code clears Modified, so this fill does not trigger the
        ' LostFocus save.
        Dim drow As DataRow = tblVereinsdaten.Rows(i)

        TbxVereinsName.Text = drow(1).ToString.Trim
        TbxVereinsVertreter.Text = drow(2).ToString.Trim
        TbxVereinsStrasse.Text = drow(3).ToString.Trim
        TbxVereinsPLZ.Text = drow(4).ToString.Trim
        TbxVereinsOrt.Text = drow(5).ToString.Trim
        TbxVereinsAnzahlE.Text = drow(6).ToString.Trim
        TbxVereinsAnzahlJ.Text = drow(7).ToString.Trim
        TbxVereinsAnzahlK.Text = drow(8).ToString.Trim
        TbxVereinsBankname.Text = drow(9).ToString.Trim
        TbxVereinsBLZ.Text = drow(10).ToString.Trim
        TbxVereinsKtoNr.Text = drow(11).ToString.Trim
        TbxVereinsIBAN.Text = drow(12).ToString.Trim
        TbxVereinsBIC.Text = drow(13).ToString.Trim
        TbxVereinsEMail.Text = drow(15).ToString.Trim
        TbxVereinsNummer.Text = drow("VEREINS_NR").ToString.Trim

        drow = Nothing

    End Sub

    ''' <summary>
    ''' Saves one column for each edited box. It runs when the box loses focus, and only after the
    ''' user confirms.
    ''' </summary>
    Private Sub TbxVereins_LostFocus(sender As Object, e As EventArgs) Handles TbxVereinsName.LostFocus, TbxVereinsVertreter.LostFocus,
        TbxVereinsStrasse.LostFocus, TbxVereinsPLZ.LostFocus, TbxVereinsOrt.LostFocus, TbxVereinsAnzahlE.LostFocus, TbxVereinsBankname.LostFocus,
        TbxVereinsBLZ.LostFocus, TbxVereinsKtoNr.LostFocus, TbxVereinsIBAN.LostFocus, TbxVereinsBIC.LostFocus, TbxVereinsEMail.LostFocus,
        TbxVereinsNummer.LostFocus

        Dim tbx As TextBox = sender
        ' Modified is true only after the user has typed in the box, so leaving an unchanged box
        ' does not ask anything.
        If tbx.Modified = False Then Return

        ' The row is fixed before the message box, and the same row is used when the field is
        ' refreshed at the end.
        i = CBxM.SelectedIndex

        ' Spalten wie in FbCreate_Tabelle_Vereinsverzeichnis
        Select Case True
            ' The first matching identity test sets the column. Of the boxes in the Handles list,
            ' only TbxVereinsNummer is left for Case Else.
            Case tbx Is TbxVereinsName : col = "NAME"
            Case tbx Is TbxVereinsVertreter : col = "ZV"
            Case tbx Is TbxVereinsStrasse : col = "STRASSE"
            Case tbx Is TbxVereinsPLZ : col = "PLZ"
            Case tbx Is TbxVereinsOrt : col = "ORT"
            Case tbx Is TbxVereinsAnzahlE : col = "ANZAHL_ERWACHSENE"
            Case tbx Is TbxVereinsBankname : col = "BANKNAME"
            Case tbx Is TbxVereinsBLZ : col = "BLZ"
            Case tbx Is TbxVereinsKtoNr : col = "KONTO_NR"
            Case tbx Is TbxVereinsIBAN : col = "IBAN"
            Case tbx Is TbxVereinsBIC : col = "BIC"
            Case tbx Is TbxVereinsEMail : col = "EMAIL"
            Case Else : col = "VEREINS_NR"
        End Select

        ' If the user answers No, nothing is saved, and the last line puts the stored value back
        ' into the box, which drops the edit.
        If MessageBox.Show("Wollen Sie die Änderung speichern ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            neu = tbx.Text.Trim

            ' An empty address is stored as the placeholder strEMailAdresseLeer. An invalid one
            ' sets neu to Nothing, so no save happens and the stored address comes back.
            If tbx Is TbxVereinsEMail Then
                If neu = String.Empty Then
                    neu = strEMailAdresseLeer
                ElseIf Not IsValidEmail(neu) Then
                    MsgBox("Die E-Mail Adresse hat kein gültiges Format")
                    neu = Nothing
                End If
            ElseIf neu = String.Empty And tblVereinsdaten.Columns(col).DataType IsNot GetType(String) Then
                ' Ein leeres Zahlenfeld wird als 0 gespeichert.
                neu = 0
            End If

            If neu IsNot Nothing Then Vereinsfeld_speichern(col, neu)

        End If

        ' Das Feld zeigt, was gespeichert ist; die anderen behalten ihre Eingabe (z.B. den Ort zur PLZ).
        tbx.Modified = False
        ' Vereinsfeld_speichern changes the row only after a successful UPDATE, so after a failed
        ' save the box shows the value that is still in the database.
        tbx.Text = tblVereinsdaten.Rows(i)(col).ToString.Trim

    End Sub

    ''' <summary>
    ''' The column name is put into the SQL text, while the value and the ID go in as parameters.
    ''' The cached row changes only after the UPDATE succeeds, which keeps the cache and the
    ''' database in step. The caller must have a member selected.
    ''' </summary>
    Private Sub Vereinsfeld_speichern(ByVal strSpalte As String, ByVal wert As Object)

        Dim drow As DataRow = tblVereinsdaten.Rows(CBxM.SelectedIndex)

        sql = "UPDATE " & strVereinsverzeichnisFb & " SET " & strSpalte & " = @neu WHERE ID = @id"
        FbCmd = New FbCommand(sql, FbCn)
        FbCmd.Parameters.AddWithValue("@neu", wert)
        FbCmd.Parameters.AddWithValue("@id", drow(0))
        Try
            FbCmd.ExecuteNonQuery()
            drow(strSpalte) = wert
        Catch ex As Exception
            MsgBox("Die Änderung konnte nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
        End Try

    End Sub

    Private Sub BtnBVDelete_Click(sender As Object, e As EventArgs) Handles BtnBVDelete.Click

        If CBxM.SelectedIndex = -1 Then Exit Sub

        ' Five separate UPDATEs. If one fails, its message appears and the others still run.
        ' Tbox_Reset then shows what actually got stored.
        If MessageBox.Show("Wollen Sie die Bankverbindung löschen ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Dieselben Platzhalter wie bei der Neuaufnahme mit < Keine BV >
            Vereinsfeld_speichern("BANKNAME", "keine BV")
            For Each strSpalte As String In {"BLZ", "KONTO_NR", "IBAN", "BIC"}
                Vereinsfeld_speichern(strSpalte, "0")
            Next
            Tbox_Reset(CBxM.SelectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' Runs on every keystroke; PLZ_Orte_suchen does nothing until the postcode has five
    ''' characters.
    ''' </summary>
    Private Sub CbxNeuPLZ_TextChanged(sender As Object, e As EventArgs) Handles CbxNeuPLZ.TextChanged
        PLZ_Orte_suchen(CbxNeuPLZ.Text, LbxPLZOrte, TbxNeuOrt)
    End Sub

    Private Sub TbxVereinsPLZ_TextChanged(sender As Object, e As EventArgs) Handles TbxVereinsPLZ.TextChanged
        ' Nur bei Eingabe, nicht beim Anzeigen eines Mitglieds
        If TbxVereinsPLZ.Focused And TbxVereinsPLZ.Modified Then PLZ_Orte_suchen(TbxVereinsPLZ.Text, LbxPLZOrte1, TbxVereinsOrt)
    End Sub

    ''' <summary>
    ''' Sucht zur vollständigen PLZ die Orte in tblPLZ: ein Ort kommt gleich ins Ortsfeld, mehrere
    ''' zeigt die Liste zur Auswahl, keiner führt zur Suche in der Datenbank.
    ''' </summary>
    Private Sub PLZ_Orte_suchen(ByVal strPLZ As String, ByVal lbx As ListBox, ByVal tbxOrt As TextBox)

        ' The list is cleared and hidden first, so a choice left over from an earlier postcode
        ' never stays on screen. For example, "1234" exits here and "12345" is searched.
        lbx.Items.Clear()
        lbx.Hide()
        strPLZ = strPLZ.Trim
        If strPLZ.Length < 5 Then Exit Sub

        ' Without tblPLZ no item is added, so the database lookup in case 0 is used.
        If tblPLZ IsNot Nothing Then
            For Each row As DataRow In tblPLZ.Rows
                If row("PLZ").ToString.Trim = strPLZ Then lbx.Items.Add(row("ORT").ToString.Trim)
            Next
        End If

        ' No match takes the place from Ort_aus_PLZ_suchen, one match goes straight into the place
        ' box, and two or more show the list and leave the choice to
        ' LbxPLZOrte_SelectedIndexChanged.
        Select Case lbx.Items.Count
            Case 0
                tbxOrt.Text = Ort_aus_PLZ_suchen(strPLZ)
            Case 1
                tbxOrt.Text = lbx.Items(0)
            Case Else
                lbx.Show()
                lbx.BringToFront()
                Exit Sub
        End Select
        ' Setting Text from code clears Modified, so it is set again here. For a member's place
        ' box, leaving it later then offers the save.
        tbxOrt.Modified = True

    End Sub

    ''' <summary>
    ''' One handler serves both lists, and the sender decides which place box is filled. The -1 case
    ''' happens when PLZ_Orte_suchen clears the items.
    ''' </summary>
    Private Sub LbxPLZOrte_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LbxPLZOrte.SelectedIndexChanged, LbxPLZOrte1.SelectedIndexChanged

        Dim lbx As ListBox = sender
        If lbx.SelectedIndex = -1 Then Exit Sub

        Dim tbxOrt As TextBox = If(lbx Is LbxPLZOrte, TbxNeuOrt, TbxVereinsOrt)
        tbxOrt.Text = lbx.SelectedItem.ToString
        tbxOrt.Modified = True
        lbx.Hide()
        ' Moves the focus into the place box. For TbxVereinsOrt, leaving that box afterwards
        ' brings up the save prompt.
        tbxOrt.Focus()

    End Sub

#End Region

#Region "Werkzeuge"

    ''' <summary>
    ''' Both backups run one after the other on the UI thread, with the wait cursor shown meanwhile.
    ''' </summary>
    Private Sub TSBDatensicherung_jetzt_Click(sender As Object, e As EventArgs) Handles TSBDatensicherung_jetzt.Click
        Me.Cursor = Cursors.WaitCursor
        Backup_Verein(True, True)
        Backup_Fibu(True, True)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Plant das Datensicherungsprogramm (WelviRexDatensicherung.exe) als tägliche Aufgabe.
    ''' </summary>
    Private Sub TSBDatensicherung_planen_Click(sender As Object, e As EventArgs) Handles TSBDatensicherung_planen.Click

        ' InputBox returns an empty string on Cancel, which ends the planning here.
        Dim strZeit As String = InputBox("Um wieviel Uhr soll täglich gesichert werden ?", "Datensicherung planen", "20:00").Trim
        If strZeit = String.Empty Then Exit Sub

        ' /F overwrites a task of the same name, so planning again only moves the time.
        ' strStartPfad must end with a path separator, because the file name is appended directly.
        ' UseShellExecute has to be False for CreateNoWindow to take effect.
        Dim psi As New ProcessStartInfo("schtasks", "/Create /F /SC DAILY /ST " & strZeit & " /TN WelviRexDatensicherung /TR """ &
                                        strStartPfad & "WelviRexDatensicherung.exe""") With {.UseShellExecute = False, .CreateNoWindow = True}
        Try
            Dim p As Process = Process.Start(psi)
            p.WaitForExit()
            ' A non-zero exit code, such as for a time format that schtasks rejects, is turned
            ' into the same failure message as an exception.
            If p.ExitCode <> 0 Then Throw New Exception()
            MsgBox("Die Datensicherung wurde täglich um " & strZeit & " Uhr eingeplant")
        Catch ex As Exception
            MsgBox("Die Datensicherung konnte nicht geplant werden")
        End Try

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Like Load, this does not offer the opening-balance dialog again once end balances exist.
        If blEndbestandVorhanden Then Exit Sub
        AnfangsBestand.ShowDialog()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If MsgBox("Wollen Sie die Postleitzahlen neu laden ?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' Die leere Tabelle lässt PLZ_laden die Postleitzahlen migrieren; DROP TABLE braucht eine
        ' Verbindung, die die Tabelle noch nicht benutzt hat.
        FbCn.Close() : FbCn.Open()
        FbCreate_Table_PLZ()
        PLZ_laden()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' TopMost keeps the connection tool above the main window while it is open.
        Dim fcnt As New frmConnTool() With {.TopMost = True}
        fcnt.ShowDialog()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' Closing runs Hauptfenster_FormClosing, which quits Word, closes both connections and
        ' ends the process.
        Me.Close()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Registrierungsdialog.ShowDialog()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        DruckCenter.ShowDialog()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Protokoll_Assistent.ShowDialog()
    End Sub

    Private Sub TSBtn8_Click(sender As Object, e As EventArgs) Handles TSBtn8.Click
        Registrierungsinformationen.ShowDialog()
    End Sub

#End Region

End Class

' Moves a member record between the active member table and the passive (deactivated) table in a
' Firebird database, and fills the fee-calculation tab pages. Deactivation copies the selected row
' from the cached active table into the passive table with a parameterised INSERT, deletes it from
' the active table by ID, and reloads the caches. Reactivation does the same in the opposite
' direction. Both flows share form-level state: the cached tables tblVereinsdaten and
' GelöschteDatensätze, the sql string, FbCmd, the open connection FbCn and the count variable. The
' copy always runs before the delete, so a failed copy aborts while the source row is still in
' place. Option Compare Text makes string comparisons with = case-insensitive.
Option Compare Text

Imports System.Text
Imports FirebirdSql.Data.FirebirdClient
Imports System.Threading

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

#Region "Mitglied deaktivieren"

    ''' <summary>
    ''' The confirmation is asked first, but the name lookup and the final count-and-rebind run
    ''' whatever the answer is. So pressing No still refreshes the combo box and text boxes.
    ''' </summary>
    Private Sub BtnMLö_Click(sender As Object, e As EventArgs) Handles BtnMLö.Click

        Dim i As Integer = 0

        Dim Antwort As String = MsgBox("Wollen Sie das ausgewählte Mitglied " & vbCrLf &
        "in den passiven Mitgliederbestand verschieben ?", MsgBoxStyle.YesNo)
        Dim drowRückgängig As DataRow = Nothing

        i = 0

        ' Points the combo box at the cached row whose column 1 equals the name text box. This
        ' relies on the combo items being in the same order as the table rows. If several rows
        ' match, the last one wins. Because of Option Compare Text, "müller" also matches
        ' "Müller".
        For intQ = 0 To tblVereinsdaten.Rows.Count - 1

            If tblVereinsdaten.Rows(intQ)(1) = TbxMlöName.Text Then CbxMlö.SelectedIndex = intQ

        Next

        If Antwort = vbYes Then 'Antwort <Ja>

            '#Region "Namen aller spaltenüberschriften"

            Dim sb As New StringBuilder

            With tblVereinsdaten

                ' Builds the column list from column 1 onward, because column 0 is the ID that the
                ' DELETE below uses. The last column is appended without a trailing comma. For a
                ' table of 19 columns the loop adds columns 1 to 17 and then column 18, giving 18
                ' names. That count matches the 18 values in werteDeakt. The passive table must
                ' have these same column names.
                For i = 1 To .Columns.Count - 2 Step 1

                    sb.Append(.Columns(i).ColumnName & ",")

                Next

                sb.Append(.Columns(.Columns.Count - 1).ColumnName)

            End With

            '#End Region

            Dim VrnNr As Object

            'Stammdaten der zu löschenden Gesellschaft in Variablen speichern
            Dim drow As DataRow = tblVereinsdaten.Rows(CbxMlö.SelectedIndex)

            ' Copies the row into the shared col fields. Text columns are trimmed to strings. The
            ' others keep their raw objects, so numbers and DBNull reach the parameters with their
            ' types unchanged.
            col1 = drow(1).ToString.Trim
            col2 = drow(2).ToString.Trim
            col3 = drow(3).ToString.Trim
            col4 = drow(4)
            col5 = drow(5).ToString.Trim
            col6 = drow(6)
            col7 = drow(7)
            col8 = drow(8)
            col9 = drow(9).ToString.Trim
            col10 = drow(10)
            col11 = drow(11)
            col12 = drow(12)
            col13 = drow(13)
            col14 = drow(14)
            col15 = drow(15).ToString.Trim
            ' Column 16 gets today's date in the current culture's short date pattern. Column 17
            ' gets a fixed placeholder date. The reactivation path later writes today's date into
            ' column 17.
            col16 = Format(Today, "Short Date")
            col17 = "01.01.1900"
            VrnNr = drow("VEREINS_NR")

            drow = Nothing

            Dim werteDeakt As Object() = {col1, col2, col3, col4, col5, col6, col7, col8, col9, col10, col11, col12,
                col13, col14, col15, col16, col17, VrnNr.ToString}

            Dim sbParameter As New StringBuilder

            ' Produces "@p1, @p2, ..., @p18" for 18 values. The numbering must match the names
            ' added in the parameter loop below.
            For p As Integer = 1 To werteDeakt.Length

                If p > 1 Then sbParameter.Append(", ")
                sbParameter.Append("@p" & p)

            Next

            sql = "INSERT INTO " & " " & strGelöschteDatensätzeFb & " " & " ( " & sb.ToString & " )  VALUES " &
            "( " & sbParameter.ToString & " ) "

            FbCmd = New FbCommand(sql, FbCn)

            For p As Integer = 1 To werteDeakt.Length

                ' The binary If turns a Nothing value into DBNull.Value, so the provider gets a
                ' database null instead of a missing value.
                FbCmd.Parameters.AddWithValue("@p" & p, If(werteDeakt(p - 1), DBNull.Value))

            Next

            ' If the copy into the passive table fails, the method leaves here. The DELETE is
            ' never reached, so the member stays active and nothing is lost.
            Try

                FbCmd.ExecuteNonQuery()

            Catch ex As Exception

                MsgBox("Die Datensicherung ist fehlgeschlagen" & vbCrLf & vbCrLf & "Der Vorgang wird abgebrochen")
                Exit Sub

            End Try

            'jetzt Satz aus Gesellschaftsdaten entfernen

            Dim Id As Integer = tblVereinsdaten.Rows(CbxMlö.SelectedIndex).Item(0)

            ' The ID is read from column 0 of the same cached row that was copied. Only that row
            ' is deleted.
            sql = "DELETE FROM " & strVereinsverzeichnisFb & " WHERE ID = " & Id & ""

            FbCmd = New FbCommand(sql, FbCn)

            Try
                FbCmd.ExecuteNonQuery()

                ' Removes the row from the cache at the same index, so the table matches the
                ' database before the member routines run. GelöschteDatensätze_laden_Thread then
                ' replaces the passive cache, so the new entry shows up there.
                tblVereinsdaten.Rows.RemoveAt(CbxMlö.SelectedIndex)

                Mitgliederdaten_laden_Thread()
                Mitgliederbestand_fill()
                GelöschteDatensätze_laden_Thread()

                MsgBox("Datensatz wurde erfolgreich" & vbCrLf &
                        "in den passiven Mitgliederbestand verschoben")
                CbxMgelö.Show()

            Catch ex2 As Exception

                ' At this point the record exists in both tables. The message tells the user this
                ' and includes the provider's error text.
                MsgBox("Der Datensatz wurde in den passiven Mitgliederbestand kopiert," & vbCrLf &
                        "konnte aber nicht aus dem aktiven Bestand entfernt werden" & vbCrLf & vbCrLf & ex2.Message)

            End Try

        End If

        sql = "SELECT COUNT(*) FROM (SELECT * FROM " & strVereinsverzeichnisFb & ")"

        FbCmd = New FbCommand(sql, FbCn)

        Try
            ' If the query fails, the cached table gives the count.
            count = CInt(FbCmd.ExecuteScalar)

        Catch ex As Exception

            count = tblVereinsdaten.Rows.Count

        End Try

        ' With no active members left, the selection controls are hidden. The cache is set to
        ' Nothing so that Mitglied_deaktivieren_fill queries the database again next time. The
        ' cursor is reset because this path exits early.
        If count = 0 Then

            GbxMlö.Hide()
            CbxMlö.Hide()
            Lbl10.Hide()
            Label_show(Label9, "Keine Datensätze zum Deaktivieren vorhanden !")

            tblVereinsdaten = Nothing

            Me.Cursor = Cursors.Default
            Exit Sub

        Else

            ' Rebinds the combo box to the current cache through a new BindingSource. The text
            ' boxes are then filled from the row at the combo box's resulting index.
            Dim bs = New BindingSource
            bs.DataSource = tblVereinsdaten

            CbxMlö.DataSource = bs
            CbxMlö.DisplayMember = "Name"

            'Mitgliedsdaten in Entry-Boxen laden, falls vorhanden
            Dim drow As DataRow = tblVereinsdaten.Rows(CbxMlö.SelectedIndex)

            TbxMlöName.Text = drow(1).ToString.Trim
            TbxMlöVertreter.Text = drow(2).ToString.Trim
            TbxMlöStrasse.Text = drow(3).ToString.Trim
            TbxMlöPLZ.Text = drow(4).ToString.Trim
            TbxMlöOrt.Text = drow(5).ToString.Trim
            TbxMlöAnzahlE.Text = drow(6).ToString.Trim
            TbxMlöAnzahlJ.Text = drow(7).ToString.Trim
            TbxMlöAnzahlK.Text = drow(8).ToString.Trim

            drow = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Queries the active table only when the cache is Nothing. A failed Fill is swallowed and
    ''' leaves an empty table, which then takes the "nothing to deactivate" branch below.
    ''' </summary>
    Private Sub Mitglied_deaktivieren_fill()

        If tblVereinsdaten Is Nothing Then

            sql = "SELECT * FROM " & strVereinsverzeichnisFb

            FbDa = New FbDataAdapter(sql, FbCn)
            tblVereinsdaten = New DataTable(strVereinsverzeichnisFb)

            Try
                FbDa.Fill(tblVereinsdaten)

            Catch ex As Exception

            End Try

        End If

        If tblVereinsdaten.Rows.Count = 0 Then

            GbxMlö.Hide()
            CbxMlö.Hide()
            Lbl10.Hide()
            Label_show(Label9, "Keine Datensätze zum Deaktivieren vorhanden !")

            Exit Sub

        Else

            Label9.Hide()
            Lbl10.Show()

            Dim zeichenfolge As String = CbxMlö.Text.Trim

            Dim bs = New BindingSource
            bs.DataSource = tblVereinsdaten
            ' Keeps the BindingSource in the field bs1 as well as using it as the combo box's data
            ' source.
            bs1 = bs

            CbxMlö.DataSource = bs1
            CbxMlö.DisplayMember = "Name"

            Dim zeichenfolge1 As String = CbxMlö.DisplayMember.Trim

            'Mitgliedsdaten in Entry-Boxen laden, falls vorhanden
            Dim drow As DataRow = tblVereinsdaten.Rows(CbxMlö.SelectedIndex)

            TbxMlöName.Text = drow(1).ToString.Trim
            TbxMlöVertreter.Text = drow(2).ToString.Trim
            TbxMlöStrasse.Text = drow(3).ToString.Trim
            TbxMlöPLZ.Text = drow(4).ToString.Trim
            TbxMlöOrt.Text = drow(5).ToString.Trim
            TbxMlöAnzahlE.Text = drow(6).ToString.Trim
            TbxMlöAnzahlJ.Text = drow(7).ToString.Trim
            TbxMlöAnzahlK.Text = drow(8).ToString.Trim

            drow = Nothing

            ' The text boxes are filled from the current index first. Setting index 0 afterwards
            ' then selects the first entry and gives the combo box focus.
            CbxMlö.SelectedIndex = 0

            CbxMlö.Select()
            CbxMlö.Focus()

            CbxMlö.Show()
            GbxMlö.Show()

        End If

    End Sub

#End Region


#Region "Mitglieder - Reaktivierung"

    ''' <summary>
    ''' Shows the passive row at the selected index. The index must be within GelöschteDatensätze.
    ''' Column 16 holds the deactivation date, which CDate converts before it is shown as text.
    ''' </summary>
    Private Sub CbxMgelö_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxMgelö.SelectedIndexChanged

        'Mitgliedsdaten in Entry-Boxen laden, falls vorhanden
        Dim drow As DataRow = GelöschteDatensätze.Rows(CbxMgelö.SelectedIndex)

        TbxMgelöName.Text = drow(1).ToString.Trim
        TbxMgelöVertreter.Text = drow(2).ToString.Trim
        TbxMgelöStrasse.Text = drow(3).ToString.Trim
        TbxMgelöPLZ.Text = drow(4).ToString.Trim
        TbxMgelöOrt.Text = drow(5).ToString.Trim
        TbxMgelöAnzahlE.Text = drow(6).ToString.Trim
        TbxMgelöAnzahlJ.Text = drow(7).ToString.Trim
        TbxMgelöAnzahlK.Text = drow(8).ToString.Trim
        TbxMgelöDatum.Text = CDate(drow(16).ToString.Trim("d"))

        drow = Nothing

    End Sub

    ''' <summary>
    ''' Clears the active cache first, so the deactivation page reloads it after a member returns.
    ''' If the passive cache is Nothing, it is loaded on the UI thread before the selection is
    ''' checked.
    ''' </summary>
    Private Sub BtnRestore_Click(sender As Object, e As EventArgs) Handles BtnRestore.Click

        Dim drow As DataRow = Nothing

        tblVereinsdaten = Nothing

        If GelöschteDatensätze Is Nothing Then

            GelöschteDatensätze_laden_Thread()

        End If

        BtnRestore.Text = "Mitglied wird wieder aufgenommen"

        If CbxMgelö.SelectedIndex = -1 Then

            MsgBox("Markieren Sie zunächst ein Mitglied durch Anklicken")
            Exit Sub

        Else

            ' count is reused here as the selected row index. Later it is overwritten with the
            ' record count.
            count = CbxMgelö.SelectedIndex

            Dim sbGesDaten As New StringBuilder
            Dim sbGesDatenWerte As New StringBuilder
            Dim werteReakt As Object() = Nothing

            With GelöschteDatensätze

                ' The column names come from the passive table but are used in the INSERT into the
                ' active table. Both tables therefore need the same column names in the same
                ' order, with column 0 left out.
                For i As Integer = 1 To .Columns.Count - 2 Step 1

                    sbGesDaten.Append(.Columns(i).ColumnName & ",")

                Next

                sbGesDaten.Append(.Columns(.Columns.Count - 1).ColumnName)

                ' Columns 1 to 16 are taken from the passive row. Today's date goes into the
                ' column 17 position, and VEREINS_NR goes last, making 18 values for 18
                ' placeholders. Trimmed columns become strings, and the others pass their raw
                ' values.
                werteReakt = {
                    .Rows(count)(1).ToString.Trim,
                    .Rows(count)(2).ToString.Trim,
                    .Rows(count)(3).ToString.Trim,
                    .Rows(count)(4).ToString.Trim,
                    .Rows(count)(5).ToString.Trim,
                    .Rows(count)(6),
                    .Rows(count)(7),
                    .Rows(count)(8),
                    .Rows(count)(9).ToString.Trim,
                    .Rows(count)(10),
                    .Rows(count)(11),
                    .Rows(count)(12),
                    .Rows(count)(13),
                    .Rows(count)(14).ToString.Trim,
                    .Rows(count)(15).ToString.Trim,
                    .Rows(count)(16).ToString.Trim,
                    Format(Today, "Short Date"),
                    .Rows(count)("VEREINS_NR").ToString.Trim}

                For p As Integer = 1 To werteReakt.Length

                    If p > 1 Then sbGesDatenWerte.Append(",")
                    sbGesDatenWerte.Append("@p" & p)

                Next

            End With

            'Abschlussoperationen

            sql = "INSERT INTO " & strVereinsverzeichnisFb & " (" & sbGesDaten.ToString & ") VALUES " &
            "(" & sbGesDatenWerte.ToString & ")"

            'Wichtig: Ersten und zweiten Befehl nicht tauschen sonst Fehler !!

            FbCmd = New FbCommand(sql, FbCn)

            For p As Integer = 1 To werteReakt.Length

                FbCmd.Parameters.AddWithValue("@p" & p, If(werteReakt(p - 1), DBNull.Value))

            Next

            ' The insert into the active table comes first. If it fails, the method exits with the
            ' passive row untouched, so the member is not lost.
            Try
                FbCmd.ExecuteNonQuery()

                Mitgliederdaten_laden_Thread()
                Mitgliederbestand_fill()

                MsgBox("Datensatz wurde erfolgreich reaktiviert")

            Catch ex As Exception

                MsgBox("Die Reaktivierung ist fehlgeschlagen" & vbCrLf & vbCrLf & "Der Vorgang wird abgebrochen")
                Exit Sub

            End Try

            ' The ID is read from the cached passive row at count, which is the index that was
            ' copied. After the delete, the cached row is removed and the passive cache is
            ' replaced by a fresh load.
            Dim Id As Integer = GelöschteDatensätze.Rows(count).Item(0)

            sql = "DELETE FROM " & strGelöschteDatensätzeFb & " WHERE ID = " & Id & ""

            FbCmd = New FbCommand(sql, FbCn)

            Try
                FbCmd.ExecuteNonQuery()

                GelöschteDatensätze.Rows.RemoveAt(CbxMgelö.SelectedIndex)

                GelöschteDatensätze_laden_Thread()

            Catch ex2 As Exception

                MsgBox("Der Datensatz wurde reaktiviert," & vbCrLf &
                        "konnte aber nicht aus dem passiven Bestand entfernt werden" & vbCrLf & vbCrLf & ex2.Message)

            End Try

            'Gibt es keine weiteren Sätze zur Reaktivierung, dann Felder entfernen

            If CbxMgelö.Text = String.Empty Then

                ' Clears every TextBox directly inside GbxMgelö when the combo box shows no entry.
                ' A failed assignment is ignored.
                For Each ctr As Control In GbxMgelö.Controls

                    If TypeOf ctr Is TextBox Then

                        Try
                            ctr.Text = String.Empty
                        Catch
                        End Try

                    End If

                Next

            End If

            sql = "SELECT COUNT(*) FROM (SELECT * FROM " & strGelöschteDatensätzeFb & ")"

            FbCmd = New FbCommand(sql, FbCn)

            Try
                count = CInt(FbCmd.ExecuteScalar)

            Catch ex As Exception

                ' If the count query fails, the row count of the passive cache is used instead. A
                ' cache of Nothing counts as 0.
                count = If(GelöschteDatensätze Is Nothing, 0, GelöschteDatensätze.Rows.Count)

            End Try

            ' With no passive records left, the page is hidden and both caches are set to Nothing,
            ' so both pages reload from the database. Otherwise the combo box is rebound, and only
            ' the first five text boxes are refreshed from the current row.
            If count = 0 Then

                GbxMgelö.Hide()
                CbxMgelö.Hide()
                Lbl88.Hide()
                Label_show(Lbl105, "Keine Datensätze zum Reaktivieren vorhanden !")

                tblVereinsdaten = Nothing
                GelöschteDatensätze = Nothing

            Else

                'GelGesellschaftsverzeichnis laden

                Dim bs = New BindingSource
                bs.DataSource = GelöschteDatensätze

                CbxMgelö.DataSource = bs
                CbxMgelö.DisplayMember = "Name"

                'GelGesellschaftsdaten-Entrys laden, falls vorhanden
                With GelöschteDatensätze

                    TbxMgelöName.Text = .Rows(CbxMgelö.SelectedIndex)(1).ToString.Trim
                    TbxMgelöVertreter.Text = .Rows(CbxMgelö.SelectedIndex)(2).ToString.Trim
                    TbxMgelöStrasse.Text = .Rows(CbxMgelö.SelectedIndex)(3).ToString.Trim
                    TbxMgelöPLZ.Text = .Rows(CbxMgelö.SelectedIndex)(4).ToString.Trim
                    TbxMgelöOrt.Text = .Rows(CbxMgelö.SelectedIndex)(5).ToString.Trim

                End With

            End If

        End If

    End Sub

    ''' <summary>
    ''' Replaces the passive cache with the table returned by Table_Create_Fb. It runs both directly
    ''' on the UI thread and as the body of the worker thread in Deaktivierte_Mitglieder_fill.
    ''' </summary>
    Private Sub GelöschteDatensätze_laden_Thread()

        GelöschteDatensätze = Table_Create_Fb(strGelöschteDatensätzeFb)

    End Sub

    ''' <summary>
    ''' Loads the passive cache only when it is Nothing, then shows either the "nothing to
    ''' reactivate" label or the combo box and text boxes for the first record.
    ''' </summary>
    Private Sub Deaktivierte_Mitglieder_fill()

        If GelöschteDatensätze Is Nothing Then

            'GelGesellschaftsverzeichnis laden
            Me.Cursor = Cursors.WaitCursor

            Dim GelGesThread As New Thread(AddressOf GelöschteDatensätze_laden_Thread)
            GelGesThread.Start()

            ' The loop spins until the worker thread has finished, so GelöschteDatensätze is
            ' assigned before its row count is read below. The form processes no messages while it
            ' waits.
            Do Until Not GelGesThread.IsAlive

            Loop

            Me.Cursor = Cursors.Default

        End If

        If GelöschteDatensätze.Rows.Count = 0 Then

            GbxMgelö.Hide()
            CbxMgelö.Hide()
            Label_show(Lbl105, "Keine Datensätze zum Reaktivieren vorhanden !")

            Exit Sub

        Else

            Lbl105.Hide()
            Lbl88.Show()

            Dim zeichenfolge As String = CbxMgelö.Text.Trim

            Dim bs = New BindingSource
            bs.DataSource = GelöschteDatensätze
            ' Keeps the BindingSource in the field bs2 as well as binding it to the combo box.
            bs2 = bs

            CbxMgelö.DataSource = bs2
            CbxMgelö.DisplayMember = "Name"

            Dim zeichenfolge1 As String = CbxMgelö.DisplayMember.Trim

            'Mitgliedsdaten in Entry-Boxen laden, falls vorhanden

            With GelöschteDatensätze

                TbxMgelöName.Text = .Rows(CbxMgelö.SelectedIndex)(1).ToString.Trim
                TbxMgelöVertreter.Text = .Rows(CbxMgelö.SelectedIndex)(2).ToString.Trim
                TbxMgelöStrasse.Text = .Rows(CbxMgelö.SelectedIndex)(3).ToString.Trim
                TbxMgelöPLZ.Text = .Rows(CbxMgelö.SelectedIndex)(4).ToString.Trim
                TbxMgelöOrt.Text = .Rows(CbxMgelö.SelectedIndex)(5).ToString.Trim
                TbxMgelöAnzahlE.Text = .Rows(CbxMgelö.SelectedIndex)(6).ToString.Trim
                TbxMgelöAnzahlJ.Text = .Rows(CbxMgelö.SelectedIndex)(7).ToString.Trim
                TbxMgelöAnzahlK.Text = .Rows(CbxMgelö.SelectedIndex)(8).ToString.Trim
                TbxMgelöDatum.Text = CDate(.Rows(CbxMgelö.SelectedIndex)(16).ToString.Trim("d"))

            End With

            ' The text boxes are filled from the current index first. Index 0 is then selected,
            ' and the combo box and group box are shown.
            CbxMgelö.SelectedIndex = 0

            CbxMgelö.Select()
            CbxMgelö.Focus()

            CbxMgelö.Show()
            GbxMgelö.Show()

        End If

    End Sub

#End Region

#Region "Beitragsberechnung Tab-Control"
    ''' <summary>
    ''' Finds the clicked page by comparing the string form of the selected TabPage with each page's
    ''' string form. TabPage.ToString includes the page text. The cursor is reset at the end, and
    ''' every early exit must reset it itself.
    ''' </summary>
    Private Sub TabCtlBeitragsberechnung_Click(sender As Object, e As EventArgs) Handles TabCtlBeitragsberechnung.Click

        Me.Cursor = Cursors.WaitCursor

        Select Case TabCtlBeitragsberechnung.SelectedTab.ToString

            'Berechnungsgrundlagen einrichten
            Case Berechnungsparameter_Beitragsjahr.ToString

                Berechnungsgrundlagen_Beitragsjahr_laden(intBeitragsjahr)
                BtnDelete.Hide()

                'Beiträge berechnen
            Case Beitragsberechnung_Beitragsjahr.ToString()

                ' In the full version without LizenzA, the calculate button is disabled. In the
                ' test version it is left unchanged.
                If Vollversion = True Then

                    If LizenzA = False Then BtnRechnen.Enabled = False

                End If

                'Zahlungsziel nicht drucken, hier nicht verwendet

                GbxDatum.Location = GbxTage.Location
                ' Moves the date group box and its label onto the positions of the days controls,
                ' then hides both boxes and clears both radio buttons. No payment-term option is
                ' preselected.
                LblZahlungszielDatum.Location = LblZahlungszielTage.Location

                GbxDatum.Hide()
                GbxTage.Hide()
                RdbtnTage.Checked = False
                RdbtnDatum.Checked = False

                'Rechnung drucken
            Case Rg_Beitragsjahr_drucken.ToString

                ' The test version cannot print. The cursor is reset here because Exit Sub skips
                ' the reset at the end of the method.
                If Vollversion = False Then

                    MsgBox("Die Druckfunktion steht in der Testversion des Programms nicht zur Verfügung")
                    Me.Cursor = Cursors.Default
                    Exit Sub

                End If

                ' Opens the invoice print form as a modal dialog for the fee-year table, so the
                ' click handler waits until it is closed.
                frmDrucken = New DruckenRechnungen(strTabellenNameBeitragsjahr, Nothing)

                frmDrucken.ShowDialog()

            Case Zahlungseingänge_Beitragsjahr.ToString

                If Vollversion = True Then

                    If LizenzA = False Then BtnSave.Enabled = False

                End If

                Zahlungseingänge_AktJahr_laden(strTabellenNameBeitragsjahr)

            Case Beiträge_Beitragsjahr_ansehen.ToString

                ' The grid is hidden while Beiträge_laufendes_Jahr_anzeigen fills it, and shown
                ' again afterwards.
                DgvBeitraegeLaufendesJahr.Hide()

                Beiträge_laufendes_Jahr_anzeigen()

                DgvBeitraegeLaufendesJahr.Show()

        End Select

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the parameter row for the year before intBeitragsjahr and lists columns 2 onward.
    ''' Names go into LvKennzahlVorjahr and values into LvWertVorjahr, at matching positions. Only
    ''' the first returned row is used. With no row, both lists are hidden.
    ''' </summary>
    Private Sub Beitragsparameter_Vorjahr_laden()

        Dim tblBeitragsparameter As New DataTable

        sql = "SELECT * FROM " & strBeitragsparameterFb & " WHERE Jahr = " & intBeitragsjahr - 1 & ""

        FbDa = New FbDataAdapter(sql, FbCn)

        Try
            FbDa.Fill(tblBeitragsparameter)

            If tblBeitragsparameter Is Nothing Then Exit Sub

        Catch ex As Exception

        End Try
        Dim sZahlenformat As String

        If tblBeitragsparameter.Rows.Count > 0 Then

            Dim db As Double
            LvWertVorjahr.Items.Clear()
            ' BeginUpdate suspends redrawing while the items are added. The EndUpdate calls after
            ' the loop resume it.
            LvWertVorjahr.BeginUpdate()
            LvKennzahlVorjahr.Items.Clear()
            LvKennzahlVorjahr.BeginUpdate()

            For iCol As Integer = 2 To tblBeitragsparameter.Columns.Count - 1

                LvKennzahlVorjahr.Items.Add(Item_Text_ändern(tblBeitragsparameter.Columns(iCol).ToString))

                Try

                    sZahlenformat = tblBeitragsparameter.Rows(0)(iCol).ToString
                    ' The value text is converted to Double in the current culture. A non-numeric
                    ' value throws, and the catch then lists the raw text unchanged.
                    db = tblBeitragsparameter.Rows(0)(iCol).ToString

                    Dim z As Integer = NachkommastellenAnzahl(db)

                    ' Pads the value to two decimals. A result of 0 appends ",00", so "12" becomes
                    ' "12,00". A result of 1 appends "0", so "12,5" becomes "12,50". With two or
                    ' more decimals the text stays as stored.
                    If z < 2 Then

                        Select Case z

                            Case 0

                                sZahlenformat = sZahlenformat & ",00"

                            Case 1

                                sZahlenformat = sZahlenformat & "0"

                        End Select

                    End If

                    LvWertVorjahr.Items.Add(sZahlenformat)

                Catch ex As Exception

                    LvWertVorjahr.Items.Add(tblBeitragsparameter.Rows(0)(iCol).ToString)

                End Try

                ' Each column is stretched to the full width of its list, so a single column fills
                ' the view.
                LvKennzahlVorjahr.Columns(0).Width = LvKennzahlVorjahr.Width
                LvWertVorjahr.Columns(0).Width = LvWertVorjahr.Width

            Next

            LvWertVorjahr.EndUpdate()
            LvKennzahlVorjahr.EndUpdate()
            LvWertVorjahr.Show()
            LvKennzahlVorjahr.Show()

        Else

            LvWertVorjahr.Hide()
            LvKennzahlVorjahr.Hide()

        End If


    End Sub
#End Region

End Class

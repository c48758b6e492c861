' Collects opening balances one account at a time and stores them as one row of the
' opening-balance table. On load, the table's column names, minus ID and the trailing 23 columns,
' fill LbxKonten. Each BtnNext click moves the selected account into LbxZsKonto and appends the
' typed amount to dblListe, so both lists grow in step. When no accounts remain, save_fb builds an
' INSERT from the first 11 chosen columns, their amounts and a STICHTAG. After a successful
' insert, the main window is switched to booking and the form closes.
Imports System.Text
Imports FirebirdSql.Data.FirebirdClient

Public Class AnfangsBestand

    Dim NumInput As ClassNumInput
    ''' <summary>
    ''' Set in Load to the current year minus one; save_fb writes it into the STICHTAG value.
    ''' </summary>
    Dim intVorjahr As Int32 = 0

    ''' <summary>
    ''' Amounts in entry order; index i belongs to the account at index i of LbxZsKonto.
    ''' </summary>
    Dim dblListe As List(Of Double)

    Private Sub AnfangsBestand_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Vorjahr As DataTable = New DataTable

        ' Only the column names of this result are read below; the rows themselves are not used.
        sql = "SELECT * FROM " & strAnfangsBestandFb & " ORDER BY ID DESC"
        TablAdapter = New FbDataAdapter(sql, FbCnFibu)

        Try
            TablAdapter.Fill(Vorjahr)

        Catch ex As Exception
            MsgBox("Die Konten der Anfangsbestände konnten nicht geladen werden" & vbNewLine & vbNewLine & ex.Message)
        End Try

        With LbxKonten
            .BeginUpdate()
            .Items.Clear()

            ' Column 0 and the last 23 columns are skipped, so only account columns are listed;
            ' with 35 columns, columns 1 to 11 (BESTAND1 to BESTAND11) become accounts.
            For i As Integer = 1 To Vorjahr.Columns.Count - 24 '23 Buchungsdaten + 1 (ID)
                .Items.Add(Vorjahr.Columns.Item(i).ColumnName)
            Next
            .EndUpdate()

        End With

        NumInput = New ClassNumInput(MTbx)
        NumInput.NumDecimales = 2

        Dim intJahr As Integer = 0 ' Anfangsbestände sind immer zum Beginn des Jahres, bzw. Ende Dez. des Vorjahres
        intJahr = Now.Year
        intVorjahr = intJahr - 1

        ' In year N the box shows 01.01.N, while save_fb stores 31.12.N-1, matching the comment
        ' above.
        TbxStichtag.Text = "01.01." & intJahr

        dblListe = New List(Of Double)

    End Sub

    Private Sub BtnQuit_Click(sender As Object, e As EventArgs) Handles BtnQuit.Click
        ' Sets the shared Abbruch flag before closing, which the save path never does.
        Abbruch = True
        Me.Close()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        save_fb()
    End Sub
    Private Sub save_fb()

        Dim objSaveEndBestand As Object

        Dim builder As StringBuilder = New StringBuilder
        Dim builder2 As StringBuilder = New StringBuilder

        Try
            ' Takes the first 11 chosen column names, each followed by a comma, so STICHTAG closes
            ' the column list.
            For i As Int32 = 0 To 10
                builder.Append(LbxZsKonto.Items(i) & ",")
            Next
            builder.Append("STICHTAG")
        Catch ex As Exception

        End Try

        Try
            For i As Integer = 0 To dblListe.Count - 1

                ' Each amount is quoted and its decimal comma turned into a dot, e.g. a text of
                ' 1234,5 becomes '1234.5'.
                builder2.Append("'" & dblListe.Item(i).ToString.Trim.Replace(",", ".") & "',")  ' Anfangsbestände
            Next
            builder2.Append("'31.12." & intVorjahr & "'")

        Catch ex As Exception

        End Try

        If MessageBox.Show("Wollen Sie diese Werte unwiderruflich speichern",
                           "",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation,
                           MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly,
                           False) = DialogResult.Yes Then

            ' Columns and values line up by position only because BtnNext filled LbxZsKonto and
            ' dblListe together.
            sql = "INSERT INTO " & strAnfangsBestandFb & " (" & builder.ToString & ")" _
                & " VALUES (" & builder2.ToString & ")"

            FbCmd = New FbCommand(sql, FbCnFibu)

            Try
                FbCmd.ExecuteNonQuery()
                objSaveEndBestand = True
                blEndbestandVorhanden = True ' setzt voraus, dass auch alle anderen Konten ausgefüllt werden
            Catch ex As Exception
                MsgBox("Die Anfangsbestände konnten nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
                ' On failure the form stays open, so the user can try saving again.
                Exit Sub
            End Try

            ' Shows every control on the booking tab and hides the balance grids, switching the
            ' main window to booking.
            With Hauptfenster.TpBelegbuchung
                For Each ctrl As Control In .Controls
                    ctrl.Show()
                Next
            End With

            With Hauptfenster

                .Buchungsbetrag.Show()
                .LblOberesGrid.Hide()
                .LblUnteresGrid.Hide()

                .DgvBestand.Hide()
                .DgvErtrag.Hide()
                .DgvAufwand.Hide()

            End With

            Try
                Hauptfenster.TabCtl.TabPages.Remove(Hauptfenster.TpEnde2014)
            Catch ex As Exception ' wenn es bereits entfernt wurde

            End Try


            Me.Close()

        Else
            ' Declining the prompt closes the form without writing anything.
            Me.Close()

        End If

    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click

        Dim intCounter As Integer = LbxKonten.Items.Count

        Me.Cursor = Cursors.WaitCursor

        ' Without a selected account there is nothing to pair with the amount, so nothing changes.
        If LbxKonten.SelectedIndex = -1 Then
            MsgBox("Sie haben noch kein Konto ausgewählt")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If intCounter = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        LbxZsKonto.Items.Add(LbxKonten.SelectedItem)

        With LbxKonten
            .BeginUpdate()
            .Items.Remove(LbxKonten.SelectedItem)
            .EndUpdate()

        End With

        Dim dblEintrag As Double

        ' The trimmed text is converted implicitly from String to Double.
        dblEintrag = MTbx.Text.Trim
        dblListe.Add(dblEintrag)

        ' Clearing the box raises MTbx_TextChanged, which disables BtnNext until the next amount
        ' is typed.
        MTbx.Text = String.Empty

        intCounter = LbxKonten.Items.Count

        ' With fewer than 6 accounts left, the list shrinks to one row more than its count, e.g. 3
        ' items give a height of 4 × ItemHeight.
        If intCounter < 6 Then LbxKonten.Height = ((intCounter + 1) * LbxKonten.ItemHeight)

        ' Once every account has an amount, input is hidden and only saving remains.
        If intCounter = 0 Then
            LbxKonten.Hide()
            BtnNext.Enabled = False
            MTbx.Hide()
            Label3.Hide()
            Label4.Hide()
            BtnSave.Enabled = True

        Else
            ' Selecting the first remaining account raises SelectedIndexChanged, which puts focus
            ' back in MTbx.
            LbxKonten.SelectedIndex = 0
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub LbxKonten_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LbxKonten.SelectedIndexChanged

        MTbx.Focus()

    End Sub

    Private Sub MTbx_KeyDown(sender As Object, e As KeyEventArgs) Handles MTbx.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter only advances when BtnNext is enabled, i.e. when the box holds non-blank text.
            If BtnNext.Enabled Then
                BtnNext.PerformClick()
            End If
        End If
    End Sub

    Private Sub MTbx_TextChanged(sender As Object, e As EventArgs) Handles MTbx.TextChanged
        If sender.text.ToString.Trim.Length > 0 Then
            BtnNext.Enabled = True
        Else
            BtnNext.Enabled = False
        End If
    End Sub
End Class

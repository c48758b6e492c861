Option Compare Text

Imports FirebirdSql.Data.FirebirdClient

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the booking-analysis tab. It loads the booking table and hides the tab's controls
    ''' when there are no rows or in the test version. Otherwise it binds DgvAlle and fills
    ''' LbxFeldname with the account columns that are in use.
    ''' </summary>
    Private Sub Analyse()

        Dim bSource = New BindingSource()

        ' A load error is swallowed. The Count check below then relies on BestandskontenTable
        ' already being set.
        Try
            BestandskontenTable = Table_Create_Fb_Fibu(strBuchhaltungskontenFb)
        Catch ex As Exception
        End Try

        ' No rows: every control on Buko_Analyse is hidden. The hint in Lbl116 appears only when
        ' just the current bookkeeping was loaded.
        If Not BestandskontenTable.Rows.Count > 0 Then

            For Each ctrl As Control In Buko_Analyse.Controls
                ctrl.Hide()
            Next
            If blFibu_komplett_laden = False Then
                Dim strHinweis As String = "Du hast nur die laufende Buchhaltung geladen" & vbNewLine & "um fortzufahren, müssen 'Alle Buchgungen' auf der Karte Belegbuchung aktiviert werden!"
                Label_show(Lbl116, strHinweis)
            End If

        Else

            ' Test version: the tab turns red, its controls are hidden, and only the Lbl116
            ' message is shown.
            If Vollversion = False Then '############################ Wenn Testversion ######################
                Buko_Analyse.BackColor = Color.Red
                For Each ctrl As Control In Buko_Analyse.Controls
                    ctrl.Hide()
                Next
                Label_show(Lbl116, "Die Buchungsanalyse steht in der Testversion der < VereinsverwaltungSK > nicht zur Verfügung !")


            Else '################################# Wenn Vollversion #####################################

                ' Column 0 is hidden and columns 1 to 3 get the date, number and text headers. The
                ' loops below assume account columns at fixed indexes 4-14, 15-25 and 26-36.
                With DgvAlle
                    .DataSource = BestandskontenTable
                    .Columns(0).Visible = False
                    bSource.RemoveFilter()
                    DgvFiltered.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                    bSource.DataSource = BestandskontenTable
                    LbxFeldname.Items.Clear()
                    .Columns(1).HeaderText = strHeadertextBelegdatum
                    .Columns(2).HeaderText = strHeadertextBelegnummer
                    .Columns(3).HeaderText = strHeadertextBuchungstext

                End With

                ' One Try covers all three loops. An exception ends the list filling at that
                ' point, but the controls below are still shown.
                Try
                    ' Grid columns 4 to 14 match items c - 3 of the first asset mapping row, e.g.
                    ' column 4 uses item 1. Each item other than strNichtBelegt is added as
                    ' "label, long run of spaces, |column name". The spaces push the column name
                    ' out of view, and LbxFeldname_Click later splits on "|" to get it back.
                    For c = 4 To 14
                        If Not tblBestandUmschlüsselung.Rows(0).Item(c - 3).ToString.Trim.Equals(strNichtBelegt) Then
                            LbxFeldname.Items.Add(tblBestandUmschlüsselung.Rows(0).Item(c - 3) & "                                                                                                                            |" & DgvAlle.Columns(c).Name)
                        End If

                    Next


                    ' Expense columns 15 to 25 use item c - 14, e.g. column 15 uses item 1.
                    For c = 15 To 25
                        If Not tblAufwandUmschlüsselung.Rows(0).Item(c - 14).ToString.Trim.Equals(strNichtBelegt) Then
                            LbxFeldname.Items.Add(tblAufwandUmschlüsselung.Rows(0).Item(c - 14) & "                                                                                                                            |" & DgvAlle.Columns(c).Name)
                        End If

                    Next

                    ' Income columns 26 to 36 use item c - 25, e.g. column 26 uses item 1.
                    For c = 26 To 36
                        If Not tblErtragUmschlüsselung.Rows(0).Item(c - 25).ToString.Trim.Equals(strNichtBelegt) Then
                            LbxFeldname.Items.Add(tblErtragUmschlüsselung.Rows(0).Item(c - 25) & "                                                                                                                            |" & DgvAlle.Columns(c).Name)
                        End If

                    Next


                Catch ex As Exception
                End Try

                For Each ctrl As Control In Buko_Analyse.Controls
                    ctrl.Show()
                Next
                ' Lbl116 carries only the messages of the branches above, so it is hidden once the
                ' analysis controls are visible.
                Lbl116.Hide()


            End If

        End If


        ' Reached in every branch, so the wait cursor is reset whatever the outcome.
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs the text in TbxAusdruck as SQL on the bookkeeping connection and shows the result table
    ''' in DgvFiltered. If Fill throws, the same text is tried as a scalar command and its value is
    ''' shown in a message box. If that also fails, the user gets an error message.
    ''' </summary>
    Private Sub BtnFilter_Click(sender As Object, e As EventArgs) Handles BtnFilter.Click
        Dim tbl As New DataTable
        sql = TbxAusdruck.Text.Trim

        FbDa = New FbDataAdapter(sql, FbCnFibu)
        Try
            FbDa.Fill(tbl)
        Catch ex As Exception
            Dim Wert As String = ""
            ' ExecuteScalar returns the first column of the first row. Its Finally disposes the
            ' command on both paths before the Exit Sub.
            FbCmd = New FbCommand(sql, FbCnFibu)
            Try
                Wert = FbCmd.ExecuteScalar
            Catch ex1 As Exception
                MsgBox("Fehler in der Abfrage")
                Exit Sub
            Finally
                FbCmd.Dispose()
            End Try
            MsgBox(Wert)
            Exit Sub
        Finally
            ' Finally also runs when the Catch block leaves early, so the adapter is disposed on
            ' every path.
            FbDa.Dispose()
        End Try
        If tbl Is Nothing Then
            MsgBox("Filter konnte nicht gesetzt werden" & vbNewLine & vbNewLine & "Syntaxfehler im Ausdruck. Überprüfen Sie die Eingabe.")
            BtnFilter.Enabled = False
        Else
            ' An empty result only shows a message; DgvFiltered keeps its previous content.
            If tbl.Rows.Count = 0 Then
                MsgBox("Kein Datensatz erfüllt die angegebenen Filterkriterien")
            Else
                With DgvFiltered
                    .DataSource = tbl
                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                    .AllowUserToResizeColumns = True
                    .RowHeadersVisible = False
                    .AllowUserToResizeRows = True
                    .AllowUserToDeleteRows = False
                    .AllowUserToAddRows = False
                    .RowsDefaultCellStyle.BackColor = Color.Bisque
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
                    .RowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(234, 192, 0)
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
                    .EditMode = DataGridViewEditMode.EditOnEnter
                    .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    .MultiSelect = True
                    .DefaultCellStyle.NullValue = ""
                    .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                    ' Applies only to a full booking row of more than 38 columns. ID (0) and
                    ' column 37 are hidden, and column 38 gets the BU_DATUM header and moves to
                    ' display position 1, beside the document date.
                    If .Columns.Count > 38 Then
                        .Columns(0).Visible = False
                        .Columns(1).HeaderText = "BELEGDATUM"
                        .Columns(38).DisplayIndex = 1
                        .Columns(2).HeaderText = "BELEGNUMMER"
                        .Columns(3).HeaderText = "BU_TEXT"
                        .Columns(37).Visible = False
                        .Columns(38).HeaderText = "BU_DATUM"
                    End If

                    Try
                        ' Item i of each mapping table's first row names grid column i + 3 for
                        ' assets, i + 14 for expenses and i + 25 for income, e.g. asset item 1
                        ' labels column 4. A slot marked strNichtBelegt hides its column. Each
                        ' column has its own Try, so a missing index skips only that column.
                        For i = 1 To tblBestandUmschlüsselung.Columns.Count - 1
                            Try
                                If Not tblBestandUmschlüsselung.Rows(0).Item(i).ToString.Trim.Equals(strNichtBelegt) Then
                                    .Columns(i + 3).HeaderText = tblBestandUmschlüsselung.Rows(0).Item(i).ToString
                                    .Columns(i + 3).Visible = True
                                Else
                                    .Columns(i + 3).Visible = False
                                End If

                            Catch ex As Exception
                            End Try
                        Next

                        For i = 1 To tblAufwandUmschlüsselung.Columns.Count - 1
                            Try
                                If Not tblAufwandUmschlüsselung.Rows(0).Item(i).ToString.Trim.Equals(strNichtBelegt) Then
                                    .Columns(i + 14).HeaderText = tblAufwandUmschlüsselung.Rows(0).Item(i).ToString
                                    .Columns(i + 14).Visible = True
                                Else
                                    .Columns(i + 14).Visible = False
                                End If

                            Catch ex As Exception
                            End Try
                        Next

                        ' For income the loop stops at Count - 3, so the last two columns of
                        ' tblErtragUmschlüsselung label no grid column.
                        For i = 1 To tblErtragUmschlüsselung.Columns.Count - 3
                            Try
                                If Not tblErtragUmschlüsselung.Rows(0).Item(i).ToString.Trim.Equals(strNichtBelegt) Then
                                    .Columns(i + 25).HeaderText = tblErtragUmschlüsselung.Rows(0).Item(i).ToString
                                    .Columns(i + 25).Visible = True
                                Else
                                    .Columns(i + 25).Visible = False
                                End If

                            Catch ex As Exception
                            End Try
                        Next


                    Catch ex As Exception
                    End Try
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' SELECT and FROM go to Tbx_txt_ergänzen as they are. Any other entry is treated as a function
    ''' and passed with a leading space and an opening parenthesis, e.g. SUM becomes " SUM (".
    ''' </summary>
    Private Sub LbxFunktionen_Click(sender As Object, e As EventArgs) Handles LbxFunktionen.Click

        Select Case LbxFunktionen.Text.Trim.ToUpper
            Case "SELECT"
                Tbx_txt_ergänzen("SELECT")
            Case "FROM"
                Tbx_txt_ergänzen("FROM")
            Case Else
                Tbx_txt_ergänzen(" " & LbxFunktionen.Text.Trim.ToUpper & " (")
        End Select

    End Sub

    ''' <summary>
    ''' One handler for all operator buttons. Each token is appended with spaces on both sides so it
    ''' stays apart from its neighbours in the expression.
    ''' </summary>
    Private Sub Btn11_Click(sender As Object, e As EventArgs) Handles Btn11.Click, Button32.Click,
        Button31.Click, Button30.Click, Button29.Click, Button28.Click, Button27.Click, Button26.Click, Button22.Click, Button17.Click, Button16.Click, Button15.Click, Button14.Click, Button13.Click, Button11.Click, Button21.Click,
        Button20.Click, Button19.Click, Button18.Click, Button25.Click, Button24.Click, Button23.Click

        ' sender is Object, so .name is resolved at run time and compared with each button's Name.
        Select Case sender.name

            Case Btn11.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " + "
            Case Button32.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " - "
            Case Button31.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " / "
            Case Button30.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " * "
            Case Button29.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " % "
            Case Button28.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " < "
            Case Button27.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " > "
            Case Button26.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " <= "
            Case Button22.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " >= "
            Case Button17.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " <> "
            Case Button16.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " ( "
            Case Button15.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " ) "
            Case Button14.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " [ "
            Case Button13.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " ] "
            Case Button11.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " = "
            Case Button21.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " # "
            Case Button20.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " ' "
            Case Button19.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " OR "
            Case Button18.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " AND "
            Case Button25.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " LIKE "
            Case Button24.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " IN "
            Case Button23.Name
                TbxAusdruck.Text = TbxAusdruck.Text + " NOT "

        End Select

        ' Places the caret one past the trimmed length. For "A + " (4 characters, trimmed "A +" is
        ' 3) this gives 4, the end of the text.
        TbxAusdruck.SelectionStart = TbxAusdruck.Text.Trim.Length + 1
        TbxAusdruck.Focus()

    End Sub

    ''' <summary>
    ''' Items have the form "label, spaces, |column name". Splitting on "|" and taking part 1
    ''' inserts the grid column name, not the label. With no selection or no "|" the call throws and
    ''' nothing is inserted.
    ''' </summary>
    Private Sub LbxFeldname_Click(sender As Object, e As EventArgs) Handles LbxFeldname.Click
        Try
            Dim DgvFeldname As String = LbxFeldname.SelectedItem.ToString
            Dim Teile() = DgvFeldname.Trim.Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)
            Tbx_txt_ergänzen(" " & Teile(1).Trim & " ")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists the closing years found in the opening-balance table. For each row the last column is
    ''' read as a date, and a value starting with 01.01. adds no year.
    ''' </summary>
    Private Sub LbxVorhandeneAbschlüsse_Fill()

        Dim intJahr As Integer = 0
        PrüfungTable = Table_Create_Fb_Fibu(strAnfangsBestandFb)
        ' When Table_Create_Fb_Fibu returns Nothing, the list keeps its old entries.
        If PrüfungTable Is Nothing Then Exit Sub

        LbxVorhandeneAbschlüsse.Items.Clear()

        ' Only more than one row counts as having closings. With one row or none, the list stays
        ' cleared and its Text is set to "keine".
        If PrüfungTable.Rows.Count > 1 Then

            For i As Integer = 0 To PrüfungTable.Rows.Count - 1
                Try
                    If Not PrüfungTable.Rows(i).Item(PrüfungTable.Columns.Count - 1).ToString.Trim.StartsWith("01.01.") Then
                        intJahr = DatePart(DateInterval.Year, PrüfungTable.Rows(i).Item(PrüfungTable.Columns.Count - 1))
                    Else
                        intJahr = 0
                    End If
                Catch ex As Exception
                End Try

                With LbxVorhandeneAbschlüsse
                    .BeginUpdate()
                    If intJahr > 0 Then .Items.Add(intJahr)
                    .EndUpdate()
                End With
            Next

        Else
            LbxVorhandeneAbschlüsse.Text = "keine"
        End If

    End Sub

    ''' <summary>
    ''' For one closing year, loads the asset, income and expense mappings changed strictly before
    ''' 31 December 00:00 of that year, so changes made on that day are excluded. Rows come highest
    ''' ID first, so Rows(0) is the newest of them.
    ''' </summary>
    Private Sub UmschlüsselungsTabellen_für_Abschluss_laden(ByVal intJahr As Object)

        Dim daAbschluss As FbDataAdapter

        tblBestandUmschlüsselungAbschluss = New DataTable
        sql = "SELECT * FROM UMS_BESTAND WHERE CHANGED_AT < @Stichtag ORDER BY ID DESC"
        daAbschluss = New FbDataAdapter(sql, FbCnFibu)
        Try
            ' CInt runs inside the Try: a non-numeric intJahr throws there and leaves this table
            ' empty. Each of the three loads fails on its own.
            daAbschluss.SelectCommand.Parameters.AddWithValue("@Stichtag", New Date(CInt(intJahr), 12, 31))
            daAbschluss.Fill(tblBestandUmschlüsselungAbschluss)
        Catch ex As Exception
        End Try
        tblErtragUmschlüsselungAbschluss = New DataTable
        sql = "SELECT * FROM UMS_ERTRAG WHERE CHANGED_AT < @Stichtag ORDER BY ID DESC"
        daAbschluss = New FbDataAdapter(sql, FbCnFibu)
        Try
            daAbschluss.SelectCommand.Parameters.AddWithValue("@Stichtag", New Date(CInt(intJahr), 12, 31))
            daAbschluss.Fill(tblErtragUmschlüsselungAbschluss)
        Catch ex As Exception
        End Try
        tblAufwandUmschlüsselungAbschluss = New DataTable
        sql = "SELECT * FROM UMS_AUFWAND WHERE CHANGED_AT < @Stichtag ORDER BY ID DESC"
        daAbschluss = New FbDataAdapter(sql, FbCnFibu)
        Try
            daAbschluss.SelectCommand.Parameters.AddWithValue("@Stichtag", New Date(CInt(intJahr), 12, 31))
            daAbschluss.Fill(tblAufwandUmschlüsselungAbschluss)
        Catch ex As Exception
        End Try

    End Sub

End Class

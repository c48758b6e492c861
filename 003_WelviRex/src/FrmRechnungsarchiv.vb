Imports FirebirdSql.Data.FirebirdClient

Public Class FrmRechnungsarchiv

    ''' <summary>
    ''' Zeigt die Rechnungen eines vergangenen Jahres aus strTabellenname (BEITRAEGE_Jahr).
    ''' </summary>
    Public Sub Rechnungen_laden(strTabellenname As String)

        Dim tblArchiv As New DataTable
        ' A failed query is swallowed and leaves tblArchiv empty, which shows the no-invoices
        ' hint.
        FbDa = New FbDataAdapter("SELECT * FROM " & strTabellenname & " ORDER BY NAME", FbCn)
        Try
            FbDa.Fill(tblArchiv)
        Catch ex As Exception
        End Try
        ' Stripping the prefix leaves only the year part for the title and hint texts.
        Dim strJahr As String = strTabellenname.Replace("BEITRAEGE_", "")
        Dim blVorhanden As Boolean = tblArchiv.Rows.Count > 0
        Me.Text = "Rechnungsarchiv " & strJahr
        ' ID is removed only when rows exist, because an empty table from a failed query may lack
        ' that column, and Remove would throw.
        If blVorhanden Then tblArchiv.Columns.Remove("ID")
        DgvArchiv.DataSource = tblArchiv
        DgvArchiv.Visible = blVorhanden
        LblHinweis.Text = If(blVorhanden, tblArchiv.Rows.Count & " Rechnungen " & strJahr, "Für " & strJahr & " sind keine Rechnungen vorhanden")

    End Sub

End Class

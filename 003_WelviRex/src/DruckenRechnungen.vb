Option Compare Text

Imports System.Drawing.Printing
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Invoice print dialog. The constructor loads the invoice rows, Load fills the printer and club
''' lists, and Rechnungen_drucken prints one job per row through Drucken. Drucken gets its row
''' through the drRechnung field.
''' </summary>
Public Class DruckenRechnungen

    ''' <summary>
    ''' One row per club invoice. It is filled only in the constructor and then read by Load and
    ''' Rechnungen_drucken.
    ''' </summary>
    Private ReadOnly tblRechnungen As New DataTable
    Private tblMandant As DataTable
    ''' <summary>
    ''' The row being printed. Rechnungen_drucken sets it before each Print because the PrintPage
    ''' handler receives no row argument.
    ''' </summary>
    Private drRechnung As DataRow

    ''' <summary>
    ''' Rechnungen der Tabelle strTabellenname (BEITRAEGE_Jahr); strVereinsname Nothing = alle Vereine.
    ''' </summary>
    Public Sub New(strTabellenname As String, strVereinsname As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' The table name is joined into the SQL text, while the club name goes through the @Name
        ' parameter. Passing Nothing for strVereinsname drops the WHERE clause and selects every
        ' club, sorted by name.
        FbDa = New FbDataAdapter("SELECT * FROM " & strTabellenname & If(strVereinsname Is Nothing, "", " WHERE NAME = @Name") & " ORDER BY NAME", FbCn)
        If strVereinsname IsNot Nothing Then FbDa.SelectCommand.Parameters.AddWithValue("@Name", strVereinsname)
        ' A failed query is swallowed and leaves tblRechnungen empty. Load then shows the no-fees
        ' entry and disables Button1.
        Try
            FbDa.Fill(tblRechnungen)
        Catch ex As Exception
        End Try
        ' Mandate data for the sender and bank line that Drucken prints at the bottom of each
        ' invoice.
        tblMandant = Table_Create_Fb(strMandantendatenFb)

    End Sub

    Private Sub DruckenRechnungen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        For Each entry As String In PrinterSettings.InstalledPrinters
            cboPrinters.Items.Add(entry)
        Next
        ' A non-empty strNeuerDrucker takes priority over strStandardDrucker as the preselected
        ' printer.
        If strNeuerDrucker <> String.Empty Then cboPrinters.Text = strNeuerDrucker Else cboPrinters.Text = strStandardDrucker

        For Each Zeile As DataRow In tblRechnungen.Rows
            ' Format N2 follows the current culture, e.g. NAME "Chor " with JAHRESBEITRAG 1234.5
            ' shows as "Chor:  1.234,50" under German settings.
            LbxVereine.Items.Add(Zeile("NAME").ToString.Trim & ":  " & Format(Zeile("JAHRESBEITRAG"), "N2"))
        Next
        If tblRechnungen.Rows.Count = 0 Then
            LbxVereine.Items.Add("Es sind keine Beiträge berechnet")
            Button1.Enabled = False
        Else
            ' The window title uses the year of the first row only.
            Me.Text = "Beitragsrechnungen " & tblRechnungen.Rows(0)("JAHR") & " drucken"
        End If

    End Sub

    Private Sub CboPrinters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPrinters.SelectedIndexChanged
        If cboPrinters.SelectedIndex = -1 Then Exit Sub
        ' The chosen printer goes into strStandardDrucker, which Rechnungen_drucken reads for
        ' every job.
        strStandardDrucker = cboPrinters.Text
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Rechnungen_drucken()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Je Verein ein Druckauftrag mit NudAnzahl Exemplaren, mit Anlage danach deren Dialog; Abbrechen dort beendet den Druck.
    ''' </summary>
    Friend Sub Rechnungen_drucken()

        Cursor = Cursors.WaitCursor
        ' Each row gets its own PrintDocument. Print runs NudAnzahl times, so with 3 copies a club
        ' produces three separate one-page jobs.
        For Each Zeile As DataRow In tblRechnungen.Rows
            drRechnung = Zeile
            Dim pd As New PrintDocument()
            AddHandler pd.PrintPage, AddressOf Drucken
            pd.PrinterSettings.PrinterName = strStandardDrucker
            pd.DocumentName = "Rechnung " & Zeile("NAME").ToString.Trim
            For k As Integer = 1 To NudAnzahl.Value
                pd.Print()
            Next
            ' With the attachment box checked, the attachment dialog opens after each club's
            ' copies. Setting Abbruch there leaves the loop, and clubs later in the table are not
            ' printed.
            If ChbxAnlage.Checked Then
                _DruckenRechnungenAnlage = New DruckenRechnungenAnlage(Zeile("NAME").ToString.Trim, Zeile("JAHR"), NudAnzahl.Value.ToString)
                _DruckenRechnungenAnlage.ShowDialog()
                If _DruckenRechnungenAnlage.Abbruch Then Exit For
            End If
        Next
        Cursor = Cursors.Default

    End Sub

    Private Sub Drucken(sender As Object, e As PrintPageEventArgs)

        Dim G As Graphics = e.Graphics
        Dim fnt As New Font("Times New Roman", 11)
        Dim fntTitel As New Font("Times New Roman", 14, FontStyle.Bold)
        Dim X As Single = e.MarginBounds.Left
        Dim Y As Single = e.MarginBounds.Top
        Dim H As Single = fnt.GetHeight(G)
        ' r0 is the row Rechnungen_drucken set before Print. In the address block PLZ is padded to
        ' five digits with zeros, e.g. 1067 becomes 01067.
        Dim r0 As DataRow = drRechnung
        ' Beträge rechtsbündig an einer festen Spalte
        Dim Rechts = Sub(Text As String, f As Font) G.DrawString(Text, f, Brushes.Black, X + 450 - G.MeasureString(Text, f).Width, Y)

        ' Empfänger und Rechnungsdatum
        G.DrawString(r0("NAME").ToString.Trim & vbNewLine & r0("ZV").ToString.Trim & vbNewLine & r0("STRASSE").ToString.Trim & vbNewLine &
                     r0("PLZ").ToString.Trim.PadLeft(5, "0"c) & " " & r0("ORT").ToString.Trim, fnt, Brushes.Black, X, Y)
        ' Rechts ends the text at X + 450: a text 80 units wide starts at X + 370, so amounts line
        ' up on the right.
        Rechts(Format(r0("RG_DATUM"), "d"), fnt)
        ' Six line heights clear the four address lines and leave a gap before the title.
        Y += 6 * H

        G.DrawString("Beitragsrechnung " & r0("JAHR") & "   (Vereins-Nr. " & r0("VEREINS_NR").ToString.Trim & ")", fntTitel, Brushes.Black, X, Y)
        Y += 3 * H

        ' Draws one line item: the text at X, an optional "count x rate €" at X + 220 when Menge
        ' is not Nothing, and the amount right-aligned. It then moves down 1.5 lines, e.g. Menge
        ' 12 and Satz 5 give "12 x 5,00 €".
        Dim Posten = Sub(Text As String, Menge As Object, Satz As Object, Wert As Object)
                         G.DrawString(Text, fnt, Brushes.Black, X, Y)
                         If Menge IsNot Nothing Then G.DrawString(Menge & " x " & Format(Satz, "N2") & " €", fnt, Brushes.Black, X + 220, Y)
                         Rechts(Format(Wert, "N2") & " €", fnt)
                         Y += 1.5F * H
                     End Sub
        Posten("Beitrag Erwachsene", r0("BEITRAGSPFL_ERWACHSENE"), r0("BEITRAG_E"), r0("GESBEITRAG_E"))
        Posten("Beitrag Jugendliche", r0("BEITRAGSPFL_JUGENDLICHE"), r0("BEITRAG_J"), r0("GESBEITRAG_J"))
        Posten("Beitrag Kinder", r0("BEITRAGSPFL_KINDER"), r0("BEITRAG_K"), r0("GESBEITRAG_K"))
        Posten("Verwaltungsbeitrag DCV", Nothing, Nothing, r0("HESS_CHORSPIEGEL"))
        Posten("Verwaltungsbeitrag HSB", Nothing, Nothing, r0("NEUE_CHORZEIT"))
        ' n adds up the three fee-liable counts, e.g. 20 + 5 + 3 = 28. It is the count shown for
        ' both accident insurance and the district subsidy.
        Dim n As Integer = r0("BEITRAGSPFL_ERWACHSENE") + r0("BEITRAGSPFL_JUGENDLICHE") + r0("BEITRAGSPFL_KINDER")
        Posten("Unfallversicherung", n, r0("UV_BEITRAG"), r0("UV_GES"))
        Posten("Kreiszuschuss", n, r0("KREISZUSCHUSS"), r0("KREISZUSCHUSS_BETRAG"))
        Posten(r0("ART_SONST_BEITRAG").ToString.Trim, Nothing, Nothing, r0("SONST_BEITRAG_GES"))
        ' Deductions are negated so they print as a minus amount, e.g. ABZUEGE 50 prints as -50,00
        ' €.
        Posten(r0("ART_SONST_VERGUETUNGEN").ToString.Trim, Nothing, Nothing, -r0("ABZUEGE"))
        Y += 0.5F * H
        G.DrawString("Jahresbeitrag " & r0("JAHR"), fntTitel, Brushes.Black, X, Y)
        Rechts(Format(r0("JAHRESBEITRAG"), "N2") & " €", fntTitel)
        Y += 3 * H
        ' The due-date line appears only when ZAHLUNGSZIEL is set, but Y moves down in both cases,
        ' so the sender block sits at the same height.
        If Not IsDBNull(r0("ZAHLUNGSZIEL")) Then G.DrawString("Zahlbar bis zum " & Format(r0("ZAHLUNGSZIEL"), "d"), fnt, Brushes.Black, X, Y)
        Y += 2 * H

        ' Absender und Bankverbindung aus den Mandantendaten
        If tblMandant IsNot Nothing AndAlso tblMandant.Rows.Count > 0 Then
            ' The last row of the mandate table supplies the sender and bank data.
            Dim m As DataRow = tblMandant.Rows(tblMandant.Rows.Count - 1)
            G.DrawString(m("MANDANTENNAME").ToString.Trim & ", " & m("ANSCHRIFT").ToString.Trim & ", " & m("PLZ_ORT").ToString.Trim & vbNewLine &
                         m("BANK").ToString.Trim & "  IBAN " & m("IBAN").ToString.Trim, fnt, Brushes.Black, X, Y)
        End If

        ' Each PrintPage call draws the whole invoice, so every job is exactly one page.
        e.HasMorePages = False

    End Sub

End Class

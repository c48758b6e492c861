Imports System.Drawing.Printing

''' <summary>
''' Prints the visible rows and columns of a DataGridView as a table, page by page with the column
''' headers on each page. The column widths follow the grid's, scaled to the printable width.
''' </summary>
Public Class clsDruck

    Private Shared dgvDruck As DataGridView
    Private Shared intZeile As Integer

    ''' <summary>
    ''' With page setup: prints on the default printer once the page setup is confirmed.
    ''' </summary>
    Public Shared Sub Print_DataGridView(ByVal dgv As DataGridView)
        Dim pd As New PrintDocument
        Using psd As New PageSetupDialog With {.Document = pd}
            If psd.ShowDialog() <> DialogResult.OK Then Exit Sub
        End Using
        Drucken(dgv, pd)
    End Sub

    ''' <summary>
    ''' With printer choice and page setup.
    ''' </summary>
    Public Shared Sub Print_DataGridView2(ByVal dgv As DataGridView)
        Dim pd As New PrintDocument
        Using prd As New PrintDialog With {.Document = pd}
            If prd.ShowDialog() <> DialogResult.OK Then Exit Sub
        End Using
        Using psd As New PageSetupDialog With {.Document = pd}
            If psd.ShowDialog() <> DialogResult.OK Then Exit Sub
        End Using
        Drucken(dgv, pd)
    End Sub

    Private Shared Sub Drucken(ByVal dgv As DataGridView, ByVal pd As PrintDocument)
        dgvDruck = dgv
        intZeile = 0
        pd.DocumentName = If(dgv.FindForm() Is Nothing, dgv.Name, dgv.FindForm().Text)
        AddHandler pd.PrintPage, AddressOf Seite_drucken
        Try
            pd.Print()
        Catch ex As Exception
            MsgBox("Fehler beim Drucken: " & ex.Message)
        End Try
    End Sub

    Private Shared Sub Seite_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Mono places printed text in points whatever the page unit; in points text and lines agree.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim mb As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        Dim spalten As New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In dgvDruck.Columns
            If c.Visible Then spalten.Add(c)
        Next
        spalten.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
        Dim breiten As New List(Of Single)
        Dim gesamt As Single = spalten.Sum(Function(c) c.Width)
        For Each c In spalten
            breiten.Add(mb.Width * c.Width / gesamt)
        Next

        Dim y As Single = mb.Top
        Using fett As New Font(dgvDruck.Font, FontStyle.Bold)
            y += Zeile_drucken(e, spalten.Select(Function(c) c.HeaderText).ToList, breiten, mb.Left, y, fett)
        End Using
        Dim blErsteZeile As Boolean = True
        Do While intZeile < dgvDruck.Rows.Count
            Dim r As DataGridViewRow = dgvDruck.Rows(intZeile)
            If Not r.IsNewRow AndAlso r.Visible Then
                Dim texte = spalten.Select(Function(c) Convert.ToString(r.Cells(c.Index).FormattedValue)).ToList
                ' A row that doesn't fit goes to the next page (unless it is the page's first).
                If Not blErsteZeile AndAlso y + Zeilenhöhe(e, texte, breiten, dgvDruck.Font) > mb.Bottom Then
                    e.HasMorePages = True
                    Exit Sub
                End If
                y += Zeile_drucken(e, texte, breiten, mb.Left, y, dgvDruck.Font)
                blErsteZeile = False
            End If
            intZeile += 1
        Loop
        e.HasMorePages = False
    End Sub

    Private Shared Function Zeilenhöhe(e As PrintPageEventArgs, texte As List(Of String), breiten As List(Of Single), f As Font) As Single
        Dim h As Single = f.GetHeight(e.Graphics)
        For k As Integer = 0 To texte.Count - 1
            h = Math.Max(h, e.Graphics.MeasureString(texte(k), f, CInt(breiten(k) - 4)).Height)
        Next
        Return h + 4
    End Function

    Private Shared Function Zeile_drucken(e As PrintPageEventArgs, texte As List(Of String), breiten As List(Of Single), x As Single, y As Single, f As Font) As Single
        Dim h As Single = Zeilenhöhe(e, texte, breiten, f)
        For k As Integer = 0 To texte.Count - 1
            e.Graphics.DrawRectangle(Pens.Black, x, y, breiten(k), h)
            e.Graphics.DrawString(texte(k), f, Brushes.Black, New RectangleF(x + 2, y + 2, breiten(k) - 4, h - 4))
            x += breiten(k)
        Next
        Return h
    End Function

End Class

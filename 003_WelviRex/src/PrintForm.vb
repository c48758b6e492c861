Imports System.Drawing.Printing

''' <summary>
''' Shows the minutes of the open Protokoll_Assistent and prints them on the default printer,
''' headed by the meeting date, over as many pages as the text needs.
''' </summary>
Public Class PrintForm

    Private strRest As String = ""
    Private blErsteSeite As Boolean

    Private Sub PrintForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each f As Form In Application.OpenForms
            If TypeOf f Is Protokoll_Assistent Then
                With CType(f, Protokoll_Assistent)
                    Dim dtSitzung As Date = .Dtp.Value
                    ' Minutes opened from the list are those of the date in their file name.
                    If .LbxP.Visible AndAlso .LbxP.SelectedIndex <> -1 Then dtSitzung = Date.ParseExact(.LbxP.SelectedItem.ToString.Replace("_Protokoll.dat", ""), "yyyy_M_d", Nothing)
                    LblTitel.Text = "Sitzungsprotokoll vom " & Format(dtSitzung, "Short Date")
                    TbxVorschau.Text = .Tbx1.Text
                End With
            End If
        Next
        TbxVorschau.Select(0, 0)
    End Sub

    Private Sub BtnDrucken_Click(sender As Object, e As EventArgs) Handles BtnDrucken.Click
        strRest = TbxVorschau.Text
        blErsteSeite = True
        PrintDocument1.DocumentName = LblTitel.Text
        Try
            PrintDocument1.Print()
            Close()
        Catch ex As Exception
            MsgBox("Fehler beim Drucken: " & ex.Message)
        End Try
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono places printed text in points whatever the page unit; in points text and page agree.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim rect As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        ' The heading stands on the first page only.
        If blErsteSeite Then
            blErsteSeite = False
            e.Graphics.DrawString(LblTitel.Text, LblTitel.Font, Brushes.Black, rect.Location)
            Dim h As Single = LblTitel.Font.GetHeight(e.Graphics) * 2
            rect = New RectangleF(rect.X, rect.Y + h, rect.Width, rect.Height - h)
        End If
        Dim zeichen, zeilen As Integer
        e.Graphics.MeasureString(strRest, TbxVorschau.Font, rect.Size, StringFormat.GenericTypographic, zeichen, zeilen)
        e.Graphics.DrawString(strRest.Substring(0, zeichen), TbxVorschau.Font, Brushes.Black, rect, StringFormat.GenericTypographic)
        strRest = strRest.Substring(zeichen)
        e.HasMorePages = zeichen > 0 AndAlso strRest.Length > 0
    End Sub

    Private Sub BtnSchliessen_Click(sender As Object, e As EventArgs) Handles BtnSchliessen.Click
        Close()
    End Sub

End Class

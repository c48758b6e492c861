''' <summary>
''' Shows registration and payment instructions. On load, it writes the full-version price from the
''' application settings into Label5. Its buttons close the form or open other forms modally. Its
''' print routines draw Label1's text onto a printed page.
''' </summary>
Public Class Registrierungsinformationen


    Private Sub Registrierungsinformationen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The price is joined into the sentence as it converts to text, so its formatting comes
        ' from the setting's value.
        Label5.Text = "1. Sie überweisen die Registrierungsgebühr von € " & My.Settings.PreisVollversion & " (Verwendungszweck: Email-Adresse und WelviRex)"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        e.Graphics.DrawString(Label1.Text, New Font("Arial", 80, FontStyle.Bold), Brushes.Black, 150, 125)
    End Sub

    Private Sub Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Each click builds a fresh PrintDocument, and Labeldruck_PrintPage draws its page.
            Dim printLabel As New System.Drawing.Printing.PrintDocument()
            AddHandler printLabel.PrintPage, AddressOf Labeldruck_PrintPage
            printLabel.Print()
        Catch ex As Exception
            ' The exception text becomes the message box caption, beneath which the fixed German
            ' message appears.
            MessageBox.Show("Fehler beim Drucken aufgetreten", ex.ToString)
        End Try
    End Sub
    Private Sub Labeldruck_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Using schrift As New Font("Times New Roman", 10, FontStyle.Bold)
            ev.Graphics.DrawString(Label1.Text, schrift, Brushes.Black, 150, 125)
        End Using
        ' False ends the print job after this single page.
        ev.HasMorePages = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ShowDialog blocks until the opened form closes.
        My.Forms.frmAnmeldung.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        My.Forms.Infos_zum_Bankeinzug.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.Infos_zur_Bankeinzugsermächtigung.ShowDialog()
    End Sub
End Class

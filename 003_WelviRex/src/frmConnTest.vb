' Gives the user three choices after a failed connection check: quit the application, open the
' connection tool and then close this form, or retry both database connections and close only if
' both succeed.
Imports System.Windows.Forms

Public Class frmConnTest
    ''' <summary>
    ''' End stops the whole application at once, without running form closing events.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        End
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'Verbindungsdaten testen und ggf. anpassen!
        Dim frmcnntool As New frmConnTool
        frmcnntool.TopMost = True
        frmcnntool.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmcnntool.Dispose()

        frmcnntool = Nothing
        Me.Close()
    End Sub

    Private Sub BtnNächsterVersuch_Click(sender As Object, e As EventArgs) Handles BtnNächsterVersuch.Click
        ' Both checks always run, so each failed connection gets its own message, and the form
        ' stays open if either one fails.
        Dim blVerbunden As Boolean = True
        If ModuleFunctionsFb.Verbindung_SKO_hergestellt() = False Then
            MsgBox("Datenbankverbindung [Vereine] konnte nicht hergestellt werden!")
            blVerbunden = False
        End If

        If ModuleFunctionsFb.Verbindung_FIBU_hergestellt() = False Then
            MsgBox("Datenbankverbindung [Fibu] konnte nicht hergestellt werden!")
            blVerbunden = False
        End If
        If blVerbunden Then Me.Close()
    End Sub
End Class

''' <summary>
''' The trial sign-up, shown on the first start and while VerValKeys\Registration is missing.
''' Anmelden registers the user's details at the vendor's registration endpoints (table
''' Anmeldungen: insertanm.php with a new GUID, then updateanm.php per field, each field named by
''' its text box's Tag), stores that GUID encrypted as LiKey and sets Registration. It grants
''' nothing: the licence checks judge that GUID on the vendor's server. "Später" stores nothing,
''' so the sign-up comes again on the next start.
''' </summary>
Public Class frmAnmeldung

    Private Sub BtnAnmelden_Click(sender As Object, e As EventArgs) Handles BtnAnmelden.Click
        If TbxName.Text.Trim = "" Or IsValidEmail(TbxEMail.Text.Trim) = False Then
            MsgBox("Bitte geben Sie Ihren Namen und eine gültige Email-Adresse ein")
            Exit Sub
        End If

        Dim strGuid As String = Guid.NewGuid.ToString
        Php_insertanm("Anmeldungen", "guid", strGuid)
        For Each tbx As TextBox In {TbxName, TbxVerein, TbxStrasse, TbxPLZ, TbxOrt, TbxEMail, TbxTelefon}
            Php_updateanm("Anmeldungen", tbx.Tag, Uri.EscapeDataString(tbx.Text.Trim), "guid", strGuid)
        Next

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & strRegKeyVerValKeys, "LiKey", Encrypt(strGuid))
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & strRegKeyVerValKeys, "Registration", 1)
        Me.Close()
    End Sub

    Private Sub BtnSpäter_Click(sender As Object, e As EventArgs) Handles BtnSpäter.Click
        Me.Close()
    End Sub
End Class

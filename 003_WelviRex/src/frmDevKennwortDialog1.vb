''' <summary>
''' Asks the full version's one-time password. Startup reads _strPw after ShowDialog and
''' compares it itself.
''' </summary>
Public Class frmDevKennwortDialog1

    Public ReadOnly Property _strPw() As String
        Get
            Return TbxKennwort.Text
        End Get
    End Property

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Asks at start what is loaded: Modus 0 = members, 1 = bookkeeping, 2 = both, 3 = only the
''' current year's bookkeeping. Startup reads Modus after ShowDialog; closing the window keeps the
''' checked choice.
''' </summary>
Public Class frmLadeModusAbfragen

    Public ReadOnly Property Modus() As Integer
        Get
            If RbtnMitglieder.Checked Then Return 0
            If RbtnBuchhaltung.Checked Then Return 1
            If RbtnAktJahr.Checked Then Return 3
            Return 2
        End Get
    End Property

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub
End Class

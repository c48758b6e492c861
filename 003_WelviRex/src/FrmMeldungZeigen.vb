''' <summary>
''' Shows a message; the user closes it with OK.
''' </summary>
Public Class FrmMeldungZeigen

    ''' <summary>
    ''' The message stands at (intX, intY) and the window fits itself around it. With blAutoClose
    ''' the window also closes itself after 5 seconds.
    ''' </summary>
    Public Sub New(ByVal strMeldung As String, ByVal intX As Integer, ByVal intY As Integer, ByVal blAutoClose As Boolean)
        InitializeComponent()
        LblMeldung.Text = strMeldung
        LblMeldung.Location = New Point(intX, intY)
        Dim breite As Integer = Math.Max(LblMeldung.PreferredSize.Width + 2 * intX, BtnOK.Width + 40)
        BtnOK.Location = New Point((breite - BtnOK.Width) \ 2, intY + LblMeldung.PreferredSize.Height + 15)
        ClientSize = New Size(breite, BtnOK.Bottom + 15)
        Timer1.Enabled = blAutoClose
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Close()
    End Sub

End Class

Option Compare Text

Imports Word = Microsoft.Office.Interop.Word

Partial Class DruckCenter

    ''' <summary>
    ''' Makes a Word document from the template Application.StartupPath &amp; file and writes each
    ''' value into the bookmark at the same position (wert15 as short date), then shows Word with
    ''' the document for printing and closes the hint box. A missing template or bookmark throws
    ''' to the caller.
    ''' </summary>
    Private Sub Form_Print(ByVal file As String,
                           ByVal bkm1 As String, ByVal bkm2 As String, ByVal bkm3 As String, ByVal bkm4 As String, ByVal bkm5 As String,
                           ByVal bkm6 As String, ByVal bkm7 As String, ByVal bkm8 As String, ByVal bkm9 As String, ByVal bkm11 As String,
                           ByVal bkm12 As String, ByVal bkm13 As String, ByVal bkm14 As String, ByVal bkm15 As String, ByVal bkm16 As String,
                           ByVal w1 As String, ByVal w2 As String, ByVal w3 As String, ByVal w4 As String, ByVal w5 As String,
                           ByVal w6 As String, ByVal w7 As String, ByVal w8 As String, ByVal w9 As String, ByVal w10 As String,
                           ByVal w11 As String, ByVal w12 As String, ByVal w13 As String, ByVal w14 As String, ByVal w15 As Date)

        Dim bkms() As String = {bkm1, bkm2, bkm3, bkm4, bkm5, bkm6, bkm7, bkm8, bkm9, bkm11, bkm12, bkm13, bkm14, bkm15, bkm16}
        Dim werte() As String = {w1, w2, w3, w4, w5, w6, w7, w8, w9, w10, w11, w12, w13, w14, Format(w15, "Short Date")}

        If WdApp Is Nothing Then WdApp = New Word.Application
        Dim doc As Word.Document = WdApp.Documents.Add(Application.StartupPath & file)
        For k As Integer = 0 To bkms.Length - 1
            doc.Bookmarks.Item(bkms(k)).Range.Text = werte(k)
        Next
        WdApp.Visible = True
        HinweisBox.Close()

    End Sub

    ''' <summary>
    ''' Opens the chosen form letter as a new Word document from its template
    ''' (Resources\&lt;entry&gt;.dot), or the minutes assistant for "Sitzungsprotokolle".
    ''' </summary>
    Private Sub LbxFormulare_Click(sender As Object, e As EventArgs)

        If LbxFormulare.SelectedIndex = -1 Then Exit Sub
        If LbxFormulare.SelectedItem.ToString = "Sitzungsprotokolle" Then
            Protokoll_Assistent.ShowDialog()
            Exit Sub
        End If

        Try
            If WdApp Is Nothing Then WdApp = New Word.Application
            WdApp.Documents.Add(Application.StartupPath & "\Resources\" & LbxFormulare.SelectedItem.ToString & ".dot")
            WdApp.Visible = True
        Catch ex As Exception
            MsgBox("Das Formular [" & LbxFormulare.SelectedItem.ToString & "] konnte nicht geöffnet werden")
        End Try

    End Sub

    ''' <summary>
    ''' E-mail to all members: the mail program opens with every stored address.
    ''' </summary>
    Private Sub EMailTSMI_Click(sender As Object, e As EventArgs) Handles EMailTSMI.Click
        Emailsuche()
        EMail_Generieren()
    End Sub

End Class

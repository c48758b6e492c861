Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' The connection tool: shows the stored connections NETCn (members) and NETCnFIBU (bookkeeping)
''' under strRegKeyDB, lets the user set the server and both database paths, tests them and
''' stores them encrypted. The callers read and test the stored values again afterwards.
''' </summary>
Public Class frmConnTool

    Private Sub frmConnTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim csbVerein As FbConnectionStringBuilder = Verbindung_lesen("NETCn", "SKO.FDB")
        TbxServer.Text = csbVerein.DataSource
        TbxDbVerein.Text = csbVerein.Database
        TbxDbFibu.Text = Verbindung_lesen("NETCnFIBU", "SKO_FIBU.FDB").Database
    End Sub

    ''' <summary>
    ''' The stored connection; when none can be read, the one the first start creates.
    ''' </summary>
    Private Function Verbindung_lesen(ByVal strRegKey As String, ByVal strDBName As String) As FbConnectionStringBuilder
        Try
            Return New FbConnectionStringBuilder(Decrypt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & strRegKeyDB, strRegKey, Nothing)))
        Catch ex As Exception
            Return New FbConnectionStringBuilder() With {.DataSource = "localhost", .Database = strStartPfad & strDBName, .UserID = My.Settings.FbBenutzer, .Password = My.Settings.FbPasswort}
        End Try
    End Function

    Private Function Verbindung(ByVal strRegKey As String, ByVal strDBName As String, ByVal strDatenbank As String) As String
        Dim csb As FbConnectionStringBuilder = Verbindung_lesen(strRegKey, strDBName)
        csb.DataSource = TbxServer.Text.Trim
        csb.Database = strDatenbank.Trim
        Return csb.ToString
    End Function

    Private Function Verbindung_testen(ByVal strVerbindung As String) As String
        Try
            Using cn As New FbConnection(strVerbindung)
                cn.Open()
            End Using
            Return "Verbindung hergestellt"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Private Sub BtnTesten_Click(sender As Object, e As EventArgs) Handles BtnTesten.Click
        LblErgebnis.Text = "Vereine: " & Verbindung_testen(Verbindung("NETCn", "SKO.FDB", TbxDbVerein.Text)) & vbNewLine &
                           "Fibu: " & Verbindung_testen(Verbindung("NETCnFIBU", "SKO_FIBU.FDB", TbxDbFibu.Text))
    End Sub

    Private Sub BtnSpeichern_Click(sender As Object, e As EventArgs) Handles BtnSpeichern.Click
        Dim strVerein As String = Verbindung("NETCn", "SKO.FDB", TbxDbVerein.Text)
        Dim strFibu As String = Verbindung("NETCnFIBU", "SKO_FIBU.FDB", TbxDbFibu.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & strRegKeyDB, "NETCn", Encrypt(strVerein))
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & strRegKeyDB, "NETCnFIBU", Encrypt(strFibu))
        Me.Close()
    End Sub

    Private Sub BtnAbbrechen_Click(sender As Object, e As EventArgs) Handles BtnAbbrechen.Click
        Me.Close()
    End Sub
End Class

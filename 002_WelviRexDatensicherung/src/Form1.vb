' Backs up two Firebird databases into dated files in a Backups folder below an install path read
' from the current user's registry, then ends the process. The Load handler reads that path and
' checks that the main database connection opens. It then creates the folder if needed and runs
' both backups in turn. Each backup builds its connection string from an encrypted registry value
' passed through Decrypt, keeping only the Database path from it. KeyName, BasisKey and key are
' shared scratch fields that every registry read overwrites.
Imports FirebirdSql.Data.Services
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.Odbc
Imports FirebirdSql.Data.FirebirdClient
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Text

''' <summary>
''' Does all its work in the Load handler and ends the process (exit code 1 when a backup fails), so
''' the form is never shown.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Its UTF-8 bytes are hashed with MD5 to make the 16-byte AES key used by both Encrypt and
    ''' Decrypt, so changing it makes already stored registry values unreadable.
    ''' </summary>
    Private ReadOnly strSalt As String = "<LICENSE_SALT>"
    Dim KeyName As String
    Dim BasisKey As RegistryKey
    Dim key As String
    Private ReadOnly strCurrentUserKey As String = "Software\NORSANIA\WelviRex\VerValKeys"
    ''' <summary>
    ''' Subkey holding the encrypted connection strings NETCn and NETCnFIBU.
    ''' </summary>
    Private ReadOnly strCurrentUserKeyDB As String = "Software\NORSANIA\WelviRex\DB"
    Private ReadOnly mySalt As String = "SECOND_SALT_PLACEHOLDER"
    Private strInstPath As String = ""
    ''' <summary>
    ''' Overwritten by each backup method, so after both have run it holds the second target file.
    ''' </summary>
    Private backupPath As String = ""
    ''' <summary>
    ''' Opened by the connection check and kept open for the rest of the process.
    ''' </summary>
    Private FbCn As FbConnection

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try
            ' OpenSubKey returns Nothing when the key is absent; BasisKey.Name then throws, and
            ' the Catch leaves strInstPath as Nothing.
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strCurrentUserKey)

            KeyName = BasisKey.Name
            key = "StartPath"
            strInstPath = CType(My.Computer.Registry.GetValue(KeyName, key.Trim, Nothing), String)
            BasisKey.Close()

        Catch ex As Exception

            strInstPath = Nothing

        End Try

        ' In VB an empty string also equals Nothing, so an empty StartPath ends the program here
        ' too.
        If strInstPath = Nothing Then
            End
        End If

        ' No separator is inserted, so StartPath must end with one; "C:\App\" becomes
        ' "C:\App\Backups".
        strInstPath = strInstPath & "Backups"

        ' The check runs before the folder is created, so an unreachable database leaves no folder
        ' behind.
        If Not FB_Conn_Verein_hergestellt() Then
            Environment.Exit(1)
        End If

        'überprüfen, ob backups Verzeichnis existiert, sonst anlegen
        If My.Computer.FileSystem.DirectoryExists(strInstPath) = False Then
            Try
                My.Computer.FileSystem.CreateDirectory(strInstPath)
            Catch ex As Exception
                Environment.Exit(1)
            End Try
        End If

        ' Each backup method catches its own errors and only sets ExitCode, so the second backup
        ' still runs when the first fails.
        Try
            Back_up_Verein(strInstPath)
            Back_up_Fibu(strInstPath)
        Catch ex As Exception
            Environment.ExitCode = 1
        End Try

        ' Exits with 0 unless a step above set ExitCode to 1.
        Environment.Exit(Environment.ExitCode)
    End Sub

    Private Sub Back_up_Verein(ByVal path As String)
        Dim filename As String = ""
        ' A second run on the same day targets the same file name.
        filename = Format(Today, "yyyy_MM_dd")
        backupPath = path & IO.Path.DirectorySeparatorChar & "WelviRex_" & filename & "_Schd.fbk"

        Dim BackupService As FbBackup = New FbBackup()


        BackupService.BackupFiles.Add(New FbBackupFile(backupPath, 4096))
        BackupService.Verbose = True
        ' IgnoreLimbo tells the Firebird backup to skip transactions left in limbo.
        BackupService.Options = FbBackupFlags.IgnoreLimbo


        Try
            ' Building the string is inside the Try, so a failed registry read or decryption also
            ' counts as a failed backup.
            BackupService.ConnectionString = Verbindungsstring_Verein()
            BackupService.Execute()

        Catch ex As Exception
            Environment.ExitCode = 1
        End Try

    End Sub

    Private Function Verbindungsstring_Verein() As String
        Dim strConn As String = ""
        Dim semikolon() As String
        Dim gleichzeichen() As String
        Dim strDBDatei As String
        Dim builder As StringBuilder

        'Den Pfad der Datenbank holen:
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strCurrentUserKeyDB, True)

            KeyName = BasisKey.Name
            key = "NETCn"
            ' If the value is missing, strConn becomes Nothing and Decrypt throws; that exception
            ' reaches the Try in the calling backup method.
            strConn = CType(My.Computer.Registry.GetValue(KeyName, key, Nothing), String)
            BasisKey.Close()

        Catch ex As Exception

        End Try

        strConn = Decrypt(strConn)

        gleichzeichen = Nothing
        strDBDatei = ""
        ' With "Database=C:\Data\x.fdb" among the parts, strDBDatei becomes "C:\Data\x.fdb".
        ' Without a Database part it stays "" and the result contains "Database=;".
        semikolon = strConn.Split(New String() {";"}, _
            StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To semikolon.Length - 1
            ' The match is case-sensitive and the last match wins. A path containing "=" is cut
            ' off at it, and an empty value makes gleichzeichen(1) throw.
            If semikolon(i).StartsWith("Database") = True Then
                gleichzeichen = semikolon(i).Split(New String() {"="}, StringSplitOptions.RemoveEmptyEntries)
                strDBDatei = gleichzeichen(1)
            End If
        Next
        builder = New System.Text.StringBuilder()
        Try
            ' Only the database path is taken from the stored setting; host, port and pool settings
            ' always come from these lines, the credentials from the application settings.
            builder.Append("Data Source=localhost;")
            builder.Append("Port=3050;")
            builder.Append("Database=" & strDBDatei & ";")
            builder.Append("User=" & My.Settings.FbBenutzer & ";")
            builder.Append("Password=" & My.Settings.FbPasswort & ";")
            builder.Append("Charset=NONE;")
            builder.Append("Connection lifetime=15;")
            builder.Append("Pooling=true;")
            builder.Append("MinPoolSize=0;")
            builder.Append("MaxPoolSize=10;")
            builder.Append("Packet Size=8192;")
            builder.Append("ServerType=0")

        Catch ex As Exception

        End Try

        Return builder.ToString
    End Function
    ''' <summary>
    ''' Works like Back_up_Verein but writes a file with the WelviRex_Fibu_ prefix from the
    ''' NETCnFIBU connection.
    ''' </summary>
    Private Sub Back_up_Fibu(ByVal path As String)
        Dim filename As String = ""
        filename = Format(Today, "yyyy_MM_dd")
        backupPath = path & IO.Path.DirectorySeparatorChar & "WelviRex_Fibu_" & filename & "_Schd.fbk"

        Dim BackupService As FbBackup = New FbBackup()
        BackupService.BackupFiles.Add(New FbBackupFile(backupPath, 4096))
        BackupService.Verbose = True
        BackupService.Options = FbBackupFlags.IgnoreLimbo


        Try
            BackupService.ConnectionString = Verbindungsstring_Fibu()
            BackupService.Execute()

        Catch ex As Exception
            Environment.ExitCode = 1
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors Verbindungsstring_Verein and differs only in reading the NETCnFIBU value.
    ''' </summary>
    Private Function Verbindungsstring_Fibu() As String
        Dim strConn As String = ""
        Dim semikolon() As String
        Dim gleichzeichen() As String
        Dim strDBDatei As String
        Dim builder As StringBuilder

        'Den Pfad der Datenbank holen:
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strCurrentUserKeyDB, True)

            KeyName = BasisKey.Name
            key = "NETCnFIBU"
            strConn = CType(My.Computer.Registry.GetValue(KeyName, key, Nothing), String)
            BasisKey.Close()

        Catch ex As Exception

        End Try

        strConn = Decrypt(strConn)

        gleichzeichen = Nothing
        strDBDatei = ""
        semikolon = strConn.Split(New String() {";"}, _
            StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To semikolon.Length - 1
            If semikolon(i).StartsWith("Database") = True Then
                gleichzeichen = semikolon(i).Split(New String() {"="}, StringSplitOptions.RemoveEmptyEntries)
                strDBDatei = gleichzeichen(1)
            End If
        Next
        builder = New System.Text.StringBuilder()
        Try
            builder.Append("Data Source=localhost;")
            builder.Append("Port=3050;")
            builder.Append("Database=" & strDBDatei & ";")
            builder.Append("User=" & My.Settings.FbBenutzer & ";")
            builder.Append("Password=" & My.Settings.FbPasswort & ";")
            builder.Append("Charset=NONE;")
            builder.Append("Connection lifetime=15;")
            builder.Append("Pooling=true;")
            builder.Append("MinPoolSize=0;")
            builder.Append("MaxPoolSize=10;")
            builder.Append("Packet Size=8192;")
            builder.Append("ServerType=0")

        Catch ex As Exception

        End Try

        Return builder.ToString
    End Function

    ''' <summary>
    ''' Uses the decrypted NETCn string unchanged, so its own host and credentials apply here,
    ''' unlike in the backups. Returns True only when the newly created connection opens.
    ''' </summary>
    Private Function FB_Conn_Verein_hergestellt() As Boolean
        Dim str As String = ""

        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strCurrentUserKeyDB)

            KeyName = BasisKey.Name
            key = "NETCn"
            str = CType(Decrypt(CType(My.Computer.Registry.GetValue(KeyName, key, Nothing), String)), String)
            BasisKey.Close()

        Catch ex As Exception

        End Try

        If str = Nothing Then
            Return False
        End If

        Try
            FbCn = New FbConnection(str)
        Catch ex As Exception
            Return False
        End Try

        Try
            ' A freshly created connection is always Closed, so Open is always attempted.
            If FbCn.State = ConnectionState.Closed Then
                FbCn.Open()
                Return True
            End If
        Catch ex As FbException
            Return False
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Returns Base64 of a 16-byte random IV followed by the ciphertext from RijndaelManaged's
    ''' defaults (AES block size, CBC, PKCS7). Decrypt expects exactly this layout.
    ''' </summary>
    Public Function Encrypt(ByVal input As String)

        Dim AES As New RijndaelManaged

        Dim Hash_MD5 As New MD5CryptoServiceProvider

        Dim aesKey As Byte() = Hash_MD5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(strSalt))


        Hash_MD5.Clear()


        AES.Key = aesKey
        ' A fresh IV per call makes equal inputs encrypt to different outputs.
        AES.GenerateIV()
        Dim iv As Byte() = AES.IV


        Dim mStream = New MemoryStream()
        mStream.Write(iv, 0, iv.Length)


        Dim cStream = New CryptoStream(mStream, AES.CreateEncryptor, CryptoStreamMode.Write)
        Dim toEncrypt As Byte() = System.Text.Encoding.UTF8.GetBytes(input)
        cStream.Write(toEncrypt, 0, toEncrypt.Length)
        cStream.FlushFinalBlock()


        Dim ret As Byte() = mStream.ToArray()

        Try
            Return Convert.ToBase64String(ret)
        Catch
            Return Nothing
        End Try

    End Function

    Public Function Decrypt(ByVal input As String)

        Dim AES As New RijndaelManaged
        Dim ivLengh As Integer = 16
        Dim Hash_MD5 As New MD5CryptoServiceProvider


        Dim aesKey As Byte() = Hash_MD5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(strSalt))


        Hash_MD5.Clear()


        ' Input that is not valid Base64 throws a FormatException here, before the Try below.
        Dim _in As Byte() = Convert.FromBase64String(input)


        Dim mStream = New MemoryStream(_in)
        Dim iv = New Byte(15) {}
        ' Reading the IV moves the stream to the start of the ciphertext, where the CryptoStream
        ' then begins reading.
        mStream.Read(iv, 0, ivLengh)


        AES.IV = iv
        AES.Key = aesKey


        Dim cStream = New CryptoStream(mStream, AES.CreateDecryptor, CryptoStreamMode.Read)
        ' VB array bounds are upper bounds: 48 input bytes give 32 ciphertext bytes and a 33-byte
        ' buffer. The plaintext is shorter once padding is removed.
        Dim toDecrypt = New Byte(CInt(mStream.Length - ivLengh)) {}
        Dim read As Integer = cStream.Read(toDecrypt, 0, toDecrypt.Length)

        Try

            ' Only the first read bytes are decoded, so the unused tail of the buffer is ignored.
            Return System.Text.Encoding.UTF8.GetString(toDecrypt, 0, read)
        Catch
            Return Nothing
        End Try

    End Function

End Class

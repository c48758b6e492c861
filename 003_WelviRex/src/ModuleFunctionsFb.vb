' Sets up and uses the program's two Firebird databases, SKO.FDB and SKO_FIBU.FDB, plus a few
' helpers for processes, the server service and the registry. Connection strings are kept in the
' current user's registry under NETCn and NETCnFIBU, passing through Encrypt and Decrypt. The
' Verbindung functions read these strings and open the shared FbCn and FbCnFibu, which every table
' routine then uses. Umstellung_auf_Server drives first-time setup: it creates the files, stores
' their strings, connects, and then drops and recreates each table with its GEN_<table>_ID
' sequence and <table>_BI trigger. Most steps swallow errors, so a failure shows only as a False
' result or a missing table.
Option Compare Text
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Text
Imports FirebirdSql.Data.FirebirdClient
Imports System.ServiceProcess

''' <summary>
''' Members read and overwrite module-level and project-wide state freely: FbCn, FbCnFibu, FbCmd,
''' sb, sql, the feld and col variables, BasisKey, KeyName and key. Calls into this module must
''' therefore not overlap, for example from another thread.
''' </summary>
Module ModuleFunctionsFb
    ''' <summary>
    ''' Holds the table name used by FbCreate_Table_PLZ, which passes it on to the sequence, trigger
    ''' and restart helpers.
    ''' </summary>
    Private Name As String
    ''' <summary>
    ''' Kept between calls to Hamachi_RegKey_holen: the 64-bit view of HKEY_LOCAL_MACHINE that it
    ''' last opened.
    ''' </summary>
    Private HKLM64 As RegistryKey = Nothing
    ''' <summary>
    ''' Holds the subkey last found by Hamachi_RegKey_holen, which hands it to its caller.
    ''' Tunneling_starten closes it, and the next lookup overwrites it.
    ''' </summary>
    Private rk2 As RegistryKey = Nothing

    ''' <summary>
    ''' Reads the NETCn value under strRegKeyDB in HKEY_CURRENT_USER, passes it through Decrypt and
    ''' opens the shared FbCn with the result. Returns True only when this call opened the
    ''' connection. A missing key or value, an invalid connection string, or an FbException during
    ''' Open all give False. Exceptions of other types raised by Open are not caught here.
    ''' </summary>
    Public Function Verbindung_SKO_hergestellt() As Boolean
        Dim ConnString As String = ""

        Try
            ' The key is opened only to get its full name; the read below goes through
            ' My.Computer.Registry.GetValue with that name. If the key is missing, BasisKey is
            ' Nothing, the next line throws, and ConnString stays empty.
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyDB, True)
            KeyName = BasisKey.Name

            key = "NETCn"

            ' GetValue returns Nothing when the value name does not exist, so an installation that
            ' was never configured reaches the empty check below.
            ConnString = Decrypt(My.Computer.Registry.GetValue(KeyName, key, Nothing))

            BasisKey.Close()
        Catch ex As Exception
            'Do Nothing
        End Try
        ' A string compared with = treats Nothing and an empty string alike, so both a missing
        ' value and an empty decrypted value stop here.
        If ConnString = Nothing Then
            Return False
        End If

        Try
            ' Each call closes and replaces the shared FbCn with a new object, so its State is always
            ' Closed at the check below. True therefore means this call opened the connection.
            If FbCn IsNot Nothing Then FbCn.Close()
            FbCn = New FbConnection(ConnString)
        Catch ex As Exception
            Return False
        End Try

        Try
            If FbCn.State = ConnectionState.Closed Then
                ' An FbException raised here (server unreachable, wrong credentials, missing file)
                ' falls through to Return False and leaves FbCn assigned but closed.
                FbCn.Open()
                Return True
            End If
        Catch ex As FbException
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Follows the same steps as Verbindung_SKO_hergestellt, but reads the NETCnFIBU value and
    ''' opens the shared FbCnFibu, which the bookkeeping table routines use.
    ''' </summary>
    Public Function Verbindung_FIBU_hergestellt() As Boolean
        Dim ConnString As String = ""

        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyDB, True)
            KeyName = BasisKey.Name

            key = "NETCnFIBU"

            ConnString = Decrypt(My.Computer.Registry.GetValue(KeyName, key, Nothing))

            BasisKey.Close()
        Catch ex As Exception
            'Do Nothing
        End Try

        If ConnString = Nothing Then
            Return False
        End If

        Try
            If FbCnFibu IsNot Nothing Then FbCnFibu.Close()
            FbCnFibu = New FbConnection(ConnString)
        Catch ex As Exception
            Return False
        End Try

        Try
            If FbCnFibu.State = ConnectionState.Closed Then
                FbCnFibu.Open()
                Return True
            End If
        Catch ex As FbException
        End Try
        Return False

    End Function
    ''' <summary>
    ''' For each of UMS_BESTAND, UMS_ERTRAG and UMS_AUFWAND, loads only the row with the highest ID
    ''' into its shared DataTable, so the most recently added row wins. Fill opens FbCnFibu if it is
    ''' closed and restores its state afterwards. Each DataTable is replaced by a fresh empty one
    ''' before filling, so a failed query (missing table, no connection) leaves that table empty
    ''' instead of keeping old rows.
    ''' </summary>
    Public Sub UmschlüsselungsTabellen_laden()
        tblBestandUmschlüsselung = New DataTable
        ' The subquery picks a single ID. When the table holds only the seed row written by
        ' FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Bestand, that row is returned. An
        ' empty table gives zero rows, because MAX over no rows is NULL and no ID equals NULL.
        sql = "SELECT * FROM UMS_BESTAND WHERE ID = (SELECT MAX(ID) FROM UMS_BESTAND)"
        Dim da As New FbDataAdapter(sql, FbCnFibu)
        Try
            da.Fill(tblBestandUmschlüsselung)
        Catch ex As Exception
        End Try
        tblErtragUmschlüsselung = New DataTable
        sql = "SELECT * FROM UMS_ERTRAG WHERE ID = (SELECT MAX(ID) FROM UMS_ERTRAG)"
        da = New FbDataAdapter(sql, FbCnFibu)
        Try
            da.Fill(tblErtragUmschlüsselung)
        Catch ex As Exception
        End Try
        tblAufwandUmschlüsselung = New DataTable
        sql = "SELECT * FROM UMS_AUFWAND WHERE ID = (SELECT MAX(ID) FROM UMS_AUFWAND)"
        da = New FbDataAdapter(sql, FbCnFibu)
        Try
            da.Fill(tblAufwandUmschlüsselung)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs first-time setup, and only when SKO.FDB does not yet exist in strStartPfad; if it
    ''' exists, nothing is done. A result of 2 from FbDatenbanken_erstellen leads on to connecting
    ''' both shared connections and building all tables. A result of 0 or 1 shows which database
    ''' failed and stops before any table is created.
    ''' </summary>
    Public Sub Umstellung_auf_Server()
        '1) Prüfen, ob SKO.FDB bereits vorhanden ist. Wenn nicht Anlegen
        Dim Ergebnis As Integer = 0
        If My.Computer.FileSystem.FileExists(strStartPfad & "SKO.FDB") = False Then
            Ergebnis = FbDatenbanken_erstellen()
            ' 2 is also returned when SKO_FIBU.FDB already existed and was left alone. The table
            ' build then runs against that existing file, where each FIBU table routine drops and
            ' recreates its table.
            If Ergebnis = 2 Then    'Es wurden beide DBs erstellt
                MsgBox("Die Datenbanken wurden erfolgreich erstellt" & vbNewLine & vbNewLine &
                  "Nun werden die Tabellen angelegt")
            Else
                Select Case Ergebnis
                    Case 0
                        MsgBox("Es wurde keine Datenbank erstellt")
                    Case 1
                        MsgBox("Es wurde nur die Datenbank [SKO] erstellt")
                End Select
                Exit Sub
            End If
        Else
            '2) Die Datenbank ist vorhanden, dann starten
            Exit Sub
        End If
        ' Both connections must be open before the table routines run, because each routine uses
        ' FbCn or FbCnFibu directly. The return values are not checked, so a failed connect shows
        ' up only as missing tables.
        Verbindung_SKO_hergestellt()
        Verbindung_FIBU_hergestellt()
        '3) Die Tabellen anlegen
        FbDatenbanken_Tabellen_erstellen()
    End Sub
    ''' <summary>
    ''' Returns 0 when the first connection to the new SKO.FDB fails, 1 when the one to SKO_FIBU.FDB
    ''' fails, and 2 otherwise. A database whose file already exists is not touched. An exception
    ''' from CreateDatabase is shown and also gives 0 or 1; one from the registry is caught.
    ''' </summary>
    Private Function FbDatenbanken_erstellen() As Integer
        If My.Computer.FileSystem.FileExists(strStartPfad & "SKO.FDB") = False Then
            ' This minimal connection string is used to create the file. After the first
            ' connection succeeds, it is also the value stored under NETCn.
            Dim csb = New FirebirdSql.Data.FirebirdClient.FbConnectionStringBuilder() _
                 From {{"Database", strStartPfad & "SKO.FDB"},
                       {"DataSource", "localhost"},
                       {"User", My.Settings.FbBenutzer},
                       {"Password", My.Settings.FbPasswort}}
            Try
                ' The arguments are a page size of 4096 bytes, forced writes off and overwrite on,
                ' following the client's CreateDatabase overload.
                FbConnection.CreateDatabase(csb.ToString, 4096, False, True)
                ' Fb_SKO_erste_Verbindung also writes a connection string under NETCn. The write
                ' below then replaces it with csb's shorter string, so when both writes succeed
                ' the stored value is this one.
                If Fb_SKO_erste_Verbindung("NETCn", "SKO.FDB") = False Then
                    MsgBox("Es ist ein schwerwiegender Fehler bei der Erstellung der DB - SKO aufgetreten")
                    Return 0
                Else
                    Try
                        ' The key is opened only for its full name; SetValue writes through that
                        ' name. If the key is missing, the exception is swallowed and FbCn is not
                        ' opened here, yet the function still goes on to the FIBU file.
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyDB, True)
                        KeyName = BasisKey.Name
                        key = "NETCn"
                        My.Computer.Registry.SetValue(KeyName, key, Encrypt(csb.ToString))
                        BasisKey.Close()
                        ' Reads back the value just stored and opens FbCn from it; the result is
                        ' ignored.
                        Verbindung_SKO_hergestellt()
                    Catch ex As Exception
                        'Do nothing
                    End Try
                End If
            Catch ex As Exception
                MsgBox("Es ist ein schwerwiegender Fehler bei der Erstellung der DB - SKO aufgetreten" & vbNewLine & vbNewLine & ex.Message)
                Return 0
            End Try
        End If
        If My.Computer.FileSystem.FileExists(strStartPfad & "SKO_FIBU.FDB") = False Then
            Dim csb = New FirebirdSql.Data.FirebirdClient.FbConnectionStringBuilder() _
                 From {{"Database", strStartPfad & "SKO_FIBU.FDB"},
                       {"DataSource", "localhost"},
                       {"User", My.Settings.FbBenutzer},
                       {"Password", My.Settings.FbPasswort}}
            Try
                FbConnection.CreateDatabase(csb.ToString, 4096, False, True)
                ' Follows the same sequence as for SKO, using the NETCnFIBU value name and the
                ' FbCnFibu connection.
                If Fb_SKO_erste_Verbindung("NETCnFIBU", "SKO_FIBU.FDB") = False Then
                    MsgBox("Es ist ein schwerwiegender Fehler bei der Erstellung der DB - FIBU aufgetreten")
                    Return 1
                Else
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyDB, True)
                        KeyName = BasisKey.Name
                        key = "NETCnFIBU"
                        My.Computer.Registry.SetValue(KeyName, key, Encrypt(csb.ToString))
                        BasisKey.Close()
                        Verbindung_FIBU_hergestellt()
                    Catch ex As Exception
                        'Do nothing
                    End Try
                End If

            Catch ex As Exception
                MsgBox("Es ist ein schwerwiegender Fehler bei der Erstellung der DB - FIBU aufgetreten" & vbNewLine & vbNewLine & ex.Message)
                Return 1
            End Try
        End If
        ' This line is also reached when both files existed beforehand, so 2 means that no
        ' creation failed, not that both databases were created.
        Return 2
    End Function
    ''' <summary>
    ''' Creates every table in a fixed order. Each routine drops any existing table of that name
    ''' first, so running this against populated databases removes their data. The Kassenprüfung,
    ''' Anfangsbestand and Buchhaltungskonten routines write to FbCnFibu; the others write to FbCn.
    ''' </summary>
    Private Sub FbDatenbanken_Tabellen_erstellen()

        ' Called twice with different name constants, which gives two tables with identical
        ' columns.
        FbCreate_Tabelle_Beiträge(strTabellenname_Beiträge_2015)
        FbCreate_Tabelle_Beiträge(strTabellenname_Beiträge_2016)
        FbCreate_Tabelle_Beitragsberechnung("BEITRAGSBERECHNUNG")
        FbCreate_Tabelle_Beitragsparameter("BEITRAGSPARAMETER")
        FbCreate_Tabelle_Gelöschte_Datensätze("GELOE_DATENSAETZE")
        FbCreate_Tabelle_Mandantendaten("MANDANTENDATEN")
        FbCreate_Tabelle_Vereinsverzeichnis(strVereinsverzeichnisFb)
        FbCreate_Tabelle_Anfangsbestand(strAnfangsBestandFb)
        FbCreate_Tabelle_Kassenprüfung(strKassenprüfungFb)
        FbCreate_Tabelle_Buchhaltungskonten(strBuchhaltungskontenFb)
        FbCreate_Table_PLZ()

    End Sub
    ''' <summary>
    ''' Opens a test connection to strStartPfad &amp; strDBName with a fuller connection string
    ''' (port 3050, charset NONE, pooling). If that works, it stores the string through Encrypt
    ''' under the value name strRegKey. Returns False only when an FbException is raised. A failure
    ''' in the registry steps still returns True, through the Return after the Try. Exceptions of
    ''' other types are not caught here.
    ''' </summary>
    Private Function Fb_SKO_erste_Verbindung(ByVal strRegKey As String, ByVal strDBName As String) As Boolean
        Dim conn As FbConnection = Nothing
        Dim csb As FbConnectionStringBuilder = New FbConnectionStringBuilder
        Try
            csb.Add("Data Source", "localhost")
            csb.Add("Port", "3050")
            csb.Add("Database", strStartPfad & strDBName)
            csb.Add("User", My.Settings.FbBenutzer)
            csb.Add("Password", My.Settings.FbPasswort)
            csb.Add("Charset", "NONE")
            ' The connection lifetime is given in seconds. The pool sizes allow between 0 and 10
            ' pooled connections for this connection string.
            csb.Add("Connection lifetime", "15")
            csb.Add("Pooling", "true")
            csb.Add("MinPoolSize", "0")
            csb.Add("MaxPoolSize", "10")
            csb.Add("Packet Size", "8192")
            csb.Add("ServerType", "0")

            conn = New FbConnection(csb.ToString)
            If conn.State = ConnectionState.Closed Then
                conn.Open()
                Try
                    ' Looks for a value named DB under strRegKeyBasis. If that value or the key
                    ' itself is absent, GetValue returns Nothing and a subkey named DB is created
                    ' beneath strRegKeyBasis. Any error in this step is ignored.
                    If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & strRegKeyBasis, "DB", Nothing) = Nothing Then
                        My.Computer.Registry.CurrentUser.CreateSubKey(strRegKeyBasis & "\DB")
                    End If
                Catch ex As Exception
                    'Do Nothing
                End Try
                Try
                    ' The key is opened read-only, but only its Name is used; the write goes
                    ' through My.Computer.Registry.SetValue with the full path.
                    BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyDB)
                    KeyName = BasisKey.Name
                    My.Computer.Registry.SetValue(KeyName, strRegKey, Encrypt(csb.ToString))
                    BasisKey.Close()
                    ' The Finally below closes conn again, which does nothing on an FbConnection
                    ' that is already closed.
                    conn.Close()
                    Return True
                Catch ex As Exception
                    'Do Nothing
                End Try
            End If
        Catch ex As FbException
            Return False
        Finally
            ' Runs on every exit path, including the Return statements inside the Try.
            conn.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Writes Server = True under strRegKeyVerValKeys and sets blServer only after the write has
    ''' succeeded. If the key is missing, the exception is swallowed and blServer keeps its previous
    ''' value.
    ''' </summary>
    Private Sub Serverversion_registrieren()
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
            KeyName = BasisKey.Name
            key = "Server"
            My.Computer.Registry.SetValue(KeyName, key, True)
            BasisKey.Close()
            blServer = True
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Lists the user tables of an OLE DB data source. The fourth restriction limits TABLE_TYPE to
    ''' TABLE, which leaves out views and system tables. The returned DataTable stays usable after
    ''' Using closes the connection. Failures of Open are not caught and reach the caller.
    ''' </summary>
    Private Function OleDbGetSchemaTable(ByVal connectionString As String) As DataTable
        Using connection As New OleDbConnection(connectionString)
            connection.Open()
            Return connection.GetOleDbSchemaTable(
              OleDbSchemaGuid.Tables,
              New Object() {Nothing, Nothing, Nothing, "TABLE"})
        End Using
    End Function
    ''' <summary>
    ''' Counts the digits after the decimal separator in the culture-formatted text of Zahl, by
    ''' reversing the string and finding the separator's index. Example with a comma separator: 3.25
    ''' formats as "3,25", which reverses to "52,3", and IndexOf gives 2. A whole number such as 5
    ''' has no separator, so IndexOf gives -1 and the result is 0.
    ''' </summary>
    Public Function NachkommastellenAnzahl(ByVal Zahl As Double) As Integer
        Dim strZahl As String
        Dim intStellen As Integer
        Dim DzTrennzeichen As String
        DzTrennzeichen = My.Application.Culture.NumberFormat.NumberDecimalSeparator
        strZahl = Convert.ToString(Zahl)
        strZahl = StrReverse(strZahl)
        intStellen = strZahl.IndexOf(DzTrennzeichen)
        If intStellen < 0 Then
            intStellen = 0
        End If
        Return intStellen
    End Function
    ''' <summary>
    ''' Pads a number string to at least two decimals, using whichever of '.' and ',' it contains;
    ''' when both appear, the comma's position decides. Examples: "12" has Stellen 0 and becomes
    ''' "12,00". "12," also gives 0 (length 3 minus index 2 minus 1), so its trailing comma is
    ''' trimmed and the result is "12,00". "12,5" gives 1 and becomes "12,50". "12,345" gives 3 and
    ''' is returned unchanged.
    ''' </summary>
    Public Function FormatierenDezimalstellen(ByVal Zahl As String) As String
        Dim z1 As Integer
        Dim Stellen As Integer
        Dim Länge As Integer
        If Zahl.Trim.Contains(".") Then
            z1 = Zahl.IndexOf(".")
            Länge = Zahl.Trim.Length
            Stellen = Länge - z1 - 1
        End If
        If Zahl.Trim.Contains(",") Then
            z1 = Zahl.IndexOf(",")
            Länge = Zahl.Trim.Length
            Stellen = Länge - z1 - 1
        End If

        Select Case Stellen
            Case 0
                Zahl = Zahl.TrimEnd(","c) & ",00"
            Case 1
                Zahl = Zahl & "0"
        End Select
        Return Zahl
    End Function
    ''' <summary>
    ''' Recreates the parameter table on FbCn and gives it the usual ID sequence and trigger. It
    ''' then inserts one starter row for the current year, with every amount at 0.00 and fixed texts
    ''' in the two ART columns. The INSERT reuses feld1 to feld12, so nothing between the CREATE and
    ''' the INSERT may reassign them; the helper calls in between only change FbCmd.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Beitragsparameter(ByVal FbTabellenname As String)
        feld1 = "JAHR"
        feld2 = "BEITRAG_ERWACHSENE"
        feld3 = "BEITRAG_JUGENDLICHE"
        feld4 = "BEITRAG_KINDER"
        feld5 = "VERWALTUNGSBEITRAG"
        feld6 = "HESS_CHORSPIEGEL"
        feld7 = "UV"
        feld8 = "ART_SONST_BEITRAG"
        feld9 = "WERT_SONST_BEITRAG"
        feld10 = "ART_SONST_VERGUETUNG"
        feld11 = "WERT_SONST_VERGUETUNG"
        feld12 = "KREISZUSCHUSS"

        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCn
            ' On a fresh database the table does not exist yet, so DROP fails. That error is
            ' ignored so the CREATE can follow; every table routine below uses the same pattern.
            .CommandText = "DROP TABLE " & FbTabellenname & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & FbTabellenname & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld1 & " INTEGER,  ")
            sb.Append(feld2 & " DECIMAL(5,2),  ")
            sb.Append(feld3 & " DECIMAL(5,2),  ")
            sb.Append(feld4 & " DECIMAL(5,2),  ")
            sb.Append(feld5 & " DECIMAL(5,2),  ")
            sb.Append(feld6 & " DECIMAL(5,2),  ")
            sb.Append(feld7 & " DECIMAL(5,2),  ")
            sb.Append(feld8 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld9 & " DECIMAL(5,2),  ")
            sb.Append(feld10 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld11 & " DECIMAL(5,2),  ")
            sb.Append(feld12 & " DECIMAL(5,2),  ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End With
        ' Order matters here. The sequence must exist before the trigger that calls GEN_ID on it
        ' is created, and both must exist before the INSERT below, which leaves ID to the trigger.
        Generator_erstellen(FbCn, FbTabellenname)
        FbCREATE_Trigger(FbCn, FbTabellenname)
        Generator_Startwert_Setzen(FbCn, FbTabellenname, 1)
        ' Now.Year is the year of the local clock, and it goes into the VALUES list as a literal
        ' number.
        Dim Jahr = Now.Year
        Dim cmd = New FbCommand("INSERT INTO " & FbTabellenname & " (" & feld1 & "," & feld2 & "," & feld3 & "," & feld4 _
                & "," & feld5 & "," & feld6 & "," & feld7 _
                & "," & feld8 & "," & feld9 & "," & feld10 _
                & "," & feld11 & "," & feld12 & ") " _
                & "VALUES (" & Jahr & ",@a,@b,@c,@d,@e,@f,'Art sonstiger Beitrag',@g,'Art sonstige Vergütung',@h,@i)",
                FbCn)
        ' The nine zero amounts @a to @i map in order to feld2 to feld7, feld9, feld11 and feld12.
        ' The two text columns, feld8 and feld10, get the literals written in the VALUES list.
        cmd.Parameters.Add("@a", FbDbType.Decimal).Value = "0.00"
        cmd.Parameters.Add("@b", FbDbType.Decimal).Value = "0.00"
        cmd.Parameters.Add("@c", FbDbType.Decimal).Value = "0.00"
        cmd.Parameters.Add("@d", FbDbType.Decimal).Value = "0.00"
        cmd.Parameters.Add("@e", FbDbType.Decimal).Value = "0.00"
        cmd.Parameters.Add("@f", FbDbType.Decimal).Value = "0.00"
        cmd.Parameters.Add("@g", FbDbType.Decimal).Value = "0.00"
        cmd.Parameters.Add("@h", FbDbType.Decimal).Value = "0.00"
        cmd.Parameters.Add("@i", FbDbType.Decimal).Value = "0.00"

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Recreates this table on FbCnFibu with JAHR as an integer, two text blobs and PRUEFDATUM as a
    ''' timestamp; ID is filled by the sequence and trigger. No starter row is inserted.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Kassenprüfung(ByVal FbTabellenname As String)
        feld1 = "JAHR"
        feld2 = "PRUEFER"
        feld3 = "BEMERKUNGEN"
        feld4 = "PRUEFDATUM"

        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCnFibu
            .CommandText = "DROP TABLE " & FbTabellenname & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & FbTabellenname & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld1 & " INTEGER,  ")
            sb.Append(feld2 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld3 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld4 & " TIMESTAMP,  ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End With
        Generator_erstellen(FbCnFibu, FbTabellenname)
        FbCREATE_Trigger(FbCnFibu, FbTabellenname)
        Generator_Startwert_Setzen(FbCnFibu, FbTabellenname, 1)
    End Sub
    ''' <summary>
    ''' Recreates this table on FbCn. NAME and the two ART columns are text blobs, there are three
    ''' INTEGER columns and eight DECIMAL(5,2) amounts. No row is inserted.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Beitragsberechnung(ByVal FbTabellenname As String)
        feld1 = "NAME"
        feld2 = "BEITRAGSPFL_ERWACHSENE"
        feld3 = "BEITRAGSPFL_JUGENDLICHE"
        feld4 = "BEITRAGSPFL_KINDER"
        feld5 = "GESAMTBEITRAG"
        feld6 = "LIED_CHOR_CHORSPIEGEL"
        feld7 = "VERSICHERUNG"
        feld8 = "SONST_BEITRAG"
        feld9 = "KREISZUSCHUSS"
        feld10 = "BEREITS_GEZAHLT"
        feld11 = "SONST_VERGUETUNG"
        feld12 = "JAHRESBEITRAG"
        feld13 = "ART_SONST_BEITRAG"
        feld14 = "ART_SONST_VERGUETUNG"

        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCn
            .CommandText = "DROP TABLE " & FbTabellenname & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & FbTabellenname & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld1 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld2 & " INTEGER,  ")
            sb.Append(feld3 & " INTEGER,  ")
            sb.Append(feld4 & " INTEGER,  ")
            sb.Append(feld5 & " DECIMAL(5,2),  ")
            sb.Append(feld6 & " DECIMAL(5,2),  ")
            sb.Append(feld7 & " DECIMAL(5,2),  ")
            sb.Append(feld8 & " DECIMAL(5,2),  ")
            sb.Append(feld9 & " DECIMAL(5,2),  ")
            sb.Append(feld10 & " DECIMAL(5,2),  ")
            sb.Append(feld11 & " DECIMAL(5,2),  ")
            sb.Append(feld12 & " DECIMAL(5,2),  ")
            sb.Append(feld13 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld14 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End With
        Generator_erstellen(FbCn, FbTabellenname)
        FbCREATE_Trigger(FbCn, FbTabellenname)
        Generator_Startwert_Setzen(FbCn, FbTabellenname, 1)
    End Sub
    ''' <summary>
    ''' Column names are built by joining a prefix with a number; for example, "BESTAND" &amp; 11
    ''' gives BESTAND11. The table on FbCnFibu therefore gets BESTAND1 to 11, AUFWAND1 to 11 and
    ''' ERTRAG1 to 11, which makes 33 DECIMAL(5,2) columns, plus STICHTAG as a timestamp. These
    ''' numbered names are also the columns of UMS_BESTAND, UMS_AUFWAND and UMS_ERTRAG.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Anfangsbestand(ByVal FbTabellenname As String)
        feld1 = "BESTAND" & 1
        feld2 = "BESTAND" & 2
        feld3 = "BESTAND" & 3
        feld4 = "BESTAND" & 4
        feld5 = "BESTAND" & 5
        feld6 = "BESTAND" & 6
        feld7 = "BESTAND" & 7
        feld8 = "BESTAND" & 8
        feld9 = "BESTAND" & 9
        feld10 = "BESTAND" & 10
        feld11 = "BESTAND" & 11
        feld12 = "AUFWAND" & 1
        feld13 = "AUFWAND" & 2
        feld14 = "AUFWAND" & 3
        feld15 = "AUFWAND" & 4
        feld16 = "AUFWAND" & 5
        feld17 = "AUFWAND" & 6
        feld18 = "AUFWAND" & 7
        feld19 = "AUFWAND" & 8
        feld20 = "AUFWAND" & 9
        feld21 = "AUFWAND" & 10
        feld22 = "AUFWAND" & 11
        feld23 = "ERTRAG" & 1
        feld24 = "ERTRAG" & 2
        feld25 = "ERTRAG" & 3
        feld26 = "ERTRAG" & 4
        feld27 = "ERTRAG" & 5
        feld28 = "ERTRAG" & 6
        feld29 = "ERTRAG" & 7
        feld30 = "ERTRAG" & 8
        feld31 = "ERTRAG" & 9
        feld32 = "ERTRAG" & 10
        feld33 = "ERTRAG" & 11
        feld34 = "STICHTAG"
        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCnFibu
            .CommandText = "DROP TABLE " & FbTabellenname & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & FbTabellenname & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld1 & " DECIMAL(5,2),  ")
            sb.Append(feld2 & " DECIMAL(5,2),  ")
            sb.Append(feld3 & " DECIMAL(5,2),  ")
            sb.Append(feld4 & " DECIMAL(5,2),  ")
            sb.Append(feld5 & " DECIMAL(5,2),  ")
            sb.Append(feld6 & " DECIMAL(5,2),  ")
            sb.Append(feld7 & " DECIMAL(5,2),  ")
            sb.Append(feld8 & " DECIMAL(5,2),  ")
            sb.Append(feld9 & " DECIMAL(5,2),  ")
            sb.Append(feld10 & " DECIMAL(5,2),  ")
            sb.Append(feld11 & " DECIMAL(5,2),  ")
            sb.Append(feld12 & " DECIMAL(5,2),  ")
            sb.Append(feld13 & " DECIMAL(5,2),  ")
            sb.Append(feld14 & " DECIMAL(5,2),  ")
            sb.Append(feld15 & " DECIMAL(5,2),  ")
            sb.Append(feld16 & " DECIMAL(5,2),  ")
            sb.Append(feld17 & " DECIMAL(5,2),  ")
            sb.Append(feld18 & " DECIMAL(5,2),  ")
            sb.Append(feld19 & " DECIMAL(5,2),  ")
            sb.Append(feld20 & " DECIMAL(5,2),  ")
            sb.Append(feld21 & " DECIMAL(5,2),  ")
            sb.Append(feld22 & " DECIMAL(5,2),  ")
            sb.Append(feld23 & " DECIMAL(5,2),  ")
            sb.Append(feld24 & " DECIMAL(5,2),  ")
            sb.Append(feld25 & " DECIMAL(5,2),  ")
            sb.Append(feld26 & " DECIMAL(5,2),  ")
            sb.Append(feld27 & " DECIMAL(5,2),  ")
            sb.Append(feld28 & " DECIMAL(5,2),  ")
            sb.Append(feld29 & " DECIMAL(5,2),  ")
            sb.Append(feld30 & " DECIMAL(5,2),  ")
            sb.Append(feld31 & " DECIMAL(5,2),  ")
            sb.Append(feld32 & " DECIMAL(5,2),  ")
            sb.Append(feld33 & " DECIMAL(5,2),  ")
            sb.Append(feld34 & " timestamp,  ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End With
        Generator_erstellen(FbCnFibu, FbTabellenname)
        FbCREATE_Trigger(FbCnFibu, FbTabellenname)
        Generator_Startwert_Setzen(FbCnFibu, FbTabellenname, 1)
    End Sub
    ''' <summary>
    ''' Uses the same 33 numbered amount columns as the Anfangsbestand table, shifted to feld4 to
    ''' feld36. They follow BELEGDATUM, BELEGNUMMER and BU_TEXT and are followed by GEGENKONTO and
    ''' BU_DATUM. The table is created on FbCnFibu.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Buchhaltungskonten(ByVal FbTabellenname As String)
        feld1 = "BELEGDATUM"
        feld2 = "BELEGNUMMER"
        feld3 = "BU_TEXT"
        feld4 = "BESTAND" & 1
        feld5 = "BESTAND" & 2
        feld6 = "BESTAND" & 3
        feld7 = "BESTAND" & 4
        feld8 = "BESTAND" & 5
        feld9 = "BESTAND" & 6
        feld10 = "BESTAND" & 7
        feld11 = "BESTAND" & 8
        feld12 = "BESTAND" & 9
        feld13 = "BESTAND" & 10
        feld14 = "BESTAND" & 11
        feld15 = "AUFWAND" & 1
        feld16 = "AUFWAND" & 2
        feld17 = "AUFWAND" & 3
        feld18 = "AUFWAND" & 4
        feld19 = "AUFWAND" & 5
        feld20 = "AUFWAND" & 6
        feld21 = "AUFWAND" & 7
        feld22 = "AUFWAND" & 8
        feld23 = "AUFWAND" & 9
        feld24 = "AUFWAND" & 10
        feld25 = "AUFWAND" & 11
        feld26 = "ERTRAG" & 1
        feld27 = "ERTRAG" & 2
        feld28 = "ERTRAG" & 3
        feld29 = "ERTRAG" & 4
        feld30 = "ERTRAG" & 5
        feld31 = "ERTRAG" & 6
        feld32 = "ERTRAG" & 7
        feld33 = "ERTRAG" & 8
        feld34 = "ERTRAG" & 9
        feld35 = "ERTRAG" & 10
        feld36 = "ERTRAG" & 11
        feld37 = "GEGENKONTO"
        feld38 = "BU_DATUM"

        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCnFibu
            .CommandText = "DROP TABLE " & FbTabellenname & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & FbTabellenname & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld1 & " TIMESTAMP,  ")
            sb.Append(feld2 & " INTEGER,  ")
            sb.Append(feld3 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld4 & " DECIMAL(5,2),  ")
            sb.Append(feld5 & " DECIMAL(5,2),  ")
            sb.Append(feld6 & " DECIMAL(5,2),  ")
            sb.Append(feld7 & " DECIMAL(5,2),  ")
            sb.Append(feld8 & " DECIMAL(5,2),  ")
            sb.Append(feld9 & " DECIMAL(5,2),  ")
            sb.Append(feld10 & " DECIMAL(5,2),  ")
            sb.Append(feld11 & " DECIMAL(5,2),  ")
            sb.Append(feld12 & " DECIMAL(5,2),  ")
            sb.Append(feld13 & " DECIMAL(5,2),  ")
            sb.Append(feld14 & " DECIMAL(5,2),  ")
            sb.Append(feld15 & " DECIMAL(5,2),  ")
            sb.Append(feld16 & " DECIMAL(5,2),  ")
            sb.Append(feld17 & " DECIMAL(5,2),  ")
            sb.Append(feld18 & " DECIMAL(5,2),  ")
            sb.Append(feld19 & " DECIMAL(5,2),  ")
            sb.Append(feld20 & " DECIMAL(5,2),  ")
            sb.Append(feld21 & " DECIMAL(5,2),  ")
            sb.Append(feld22 & " DECIMAL(5,2),  ")
            sb.Append(feld23 & " DECIMAL(5,2),  ")
            sb.Append(feld24 & " DECIMAL(5,2),  ")
            sb.Append(feld25 & " DECIMAL(5,2),  ")
            sb.Append(feld26 & " DECIMAL(5,2),  ")
            sb.Append(feld27 & " DECIMAL(5,2),  ")
            sb.Append(feld28 & " DECIMAL(5,2),  ")
            sb.Append(feld29 & " DECIMAL(5,2),  ")
            sb.Append(feld30 & " DECIMAL(5,2),  ")
            sb.Append(feld31 & " DECIMAL(5,2),  ")
            sb.Append(feld32 & " DECIMAL(5,2),  ")
            sb.Append(feld33 & " DECIMAL(5,2),  ")
            sb.Append(feld34 & " DECIMAL(5,2),  ")
            sb.Append(feld35 & " DECIMAL(5,2),  ")
            sb.Append(feld36 & " DECIMAL(5,2),  ")
            sb.Append(feld37 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld38 & " timestamp,  ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End With
        Generator_erstellen(FbCnFibu, FbTabellenname)
        FbCREATE_Trigger(FbCnFibu, FbTabellenname)
        Generator_Startwert_Setzen(FbCnFibu, FbTabellenname, 1)
    End Sub
    ''' <summary>
    ''' Recreates this table on FbCn with the same 18 column names, in the same order, as the
    ''' Vereinsverzeichnis table. The types match except for DEAKTIVIERUNGSDATUM, which is a text
    ''' blob here and a timestamp there.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Gelöschte_Datensätze(ByVal FbTabellenname As String)
        feld1 = "NAME"
        feld2 = "ZV"
        feld3 = "STRASSE"
        feld4 = "PLZ"
        feld5 = "ORT"
        feld6 = "ANZAHL_ERWACHSENE"
        feld7 = "ANZAHL_JUGENDLICHE"
        feld8 = "ANZAHL_KINDER"
        feld9 = "BANKNAME"
        feld10 = "BLZ"
        feld11 = "KONTO_NR"
        feld12 = "IBAN"
        feld13 = "BIC"
        feld14 = "NEUAUFNAHME"
        feld15 = "EMAIL"
        feld16 = "DEAKTIVIERUNGSDATUM"
        feld17 = "REAKTIVIERUNGSDATUM"
        feld18 = "VEREINS_NR"
        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCn
            .CommandText = "DROP TABLE " & FbTabellenname & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & FbTabellenname & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld1 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld2 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld3 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld4 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld5 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld6 & " INTEGER,  ")
            sb.Append(feld7 & " INTEGER,  ")
            sb.Append(feld8 & " INTEGER,  ")
            sb.Append(feld9 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld10 & " INTEGER,  ")
            sb.Append(feld11 & " INTEGER,  ")
            sb.Append(feld12 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld13 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld14 & " timestamp, ")
            sb.Append(feld15 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld16 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld17 & " timestamp, ")
            sb.Append(feld18 & " BLOB SUB_TYPE TEXT, ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End With
        Generator_erstellen(FbCn, FbTabellenname)
        FbCREATE_Trigger(FbCn, FbTabellenname)
        Generator_Startwert_Setzen(FbCn, FbTabellenname, 1)

    End Sub
    ''' <summary>
    ''' Returns the 37 column names of a Beiträge table, separated by commas with no trailing comma.
    ''' They come in the same order as feld1 to feld37 in FbCreate_Tabelle_Beiträge, so the string
    ''' can serve as a column list for that table. The call overwrites the shared sb.
    ''' </summary>
    Public Function Beitragsfelder_Stringbuilder() As String
        sb = New StringBuilder
        sb.Append("NAME,")
        sb.Append("ZV,")
        sb.Append("STRASSE,")
        sb.Append("PLZ,")
        sb.Append("ORT,")
        sb.Append("BEITRAGSPFL_ERWACHSENE,")
        sb.Append("BEITRAG_E,")
        sb.Append("GESBEITRAG_E,")
        sb.Append("BEITRAGSPFL_JUGENDLICHE,")
        sb.Append("BEITRAG_J,")
        sb.Append("GESBEITRAG_J,")
        sb.Append("BEITRAGSPFL_KINDER,")
        sb.Append("BEITRAG_K,")
        sb.Append("GESBEITRAG_K,")
        sb.Append("GESAMTBEITRAG,")
        sb.Append("HESS_CHORSPIEGEL,")
        sb.Append("NEUE_CHORZEIT,")
        sb.Append("ZEITSCHRIFTEN,")
        sb.Append("UV_GES,")
        sb.Append("ART_SONST_BEITRAG,")
        sb.Append("SONST_BEITRAG,")
        sb.Append("KREISZUSCHUSS,")
        sb.Append("BEREITS_GEZAHLT,")
        sb.Append("ART_SONST_VERGUETUNGEN,")
        sb.Append("SONST_VERGUETUNGEN,")
        sb.Append("JAHRESBEITRAG,")
        sb.Append("ZAHLUNGSZIEL,")
        sb.Append("ZAHLUNGSBETRAG,")
        sb.Append("ZAHLUNGSDATUM,")
        sb.Append("JAHR,")
        sb.Append("RG_DATUM,")
        sb.Append("SONST_BEITRAG_GES,")
        sb.Append("SONST_VERGUETUNG_GES,")
        sb.Append("KREISZUSCHUSS_BETRAG,")
        sb.Append("UV_BEITRAG,")
        sb.Append("ABZUEGE,")
        sb.Append("VEREINS_NR")

        Return sb.ToString
    End Function
    ''' <summary>
    ''' Recreates a Beiträge table on FbCn under the given name; FbDatenbanken_Tabellen_erstellen
    ''' calls it once for each name constant. ZAHLUNGSZIEL, ZAHLUNGSDATUM and RG_DATUM are
    ''' timestamps, JAHR and the three BEITRAGSPFL counts are integers, and the text columns are
    ''' blobs.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Beiträge(ByVal FbTabellenname As String)
        feld1 = "NAME"
        feld2 = "ZV"
        feld3 = "STRASSE"
        feld4 = "PLZ"
        feld5 = "ORT"
        feld6 = "BEITRAGSPFL_ERWACHSENE"
        feld7 = "BEITRAG_E"
        feld8 = "GESBEITRAG_E"
        feld9 = "BEITRAGSPFL_JUGENDLICHE"
        feld10 = "BEITRAG_J"
        feld11 = "GESBEITRAG_J"
        feld12 = "BEITRAGSPFL_KINDER"
        feld13 = "BEITRAG_K"
        feld14 = "GESBEITRAG_K"
        feld15 = "GESAMTBEITRAG"
        feld16 = "HESS_CHORSPIEGEL"
        feld17 = "NEUE_CHORZEIT"
        feld18 = "ZEITSCHRIFTEN"
        feld19 = "UV_GES"
        feld20 = "ART_SONST_BEITRAG"
        feld21 = "SONST_BEITRAG"
        feld22 = "KREISZUSCHUSS"
        feld23 = "BEREITS_GEZAHLT"
        feld24 = "ART_SONST_VERGUETUNGEN"
        feld25 = "SONST_VERGUETUNGEN"
        feld26 = "JAHRESBEITRAG"
        feld27 = "ZAHLUNGSZIEL"
        feld28 = "ZAHLUNGSBETRAG"
        feld29 = "ZAHLUNGSDATUM"
        feld30 = "JAHR"
        feld31 = "RG_DATUM"
        feld32 = "SONST_BEITRAG_GES"
        feld33 = "SONST_VERGUETUNG_GES"
        feld34 = "KREISZUSCHUSS_BETRAG"
        feld35 = "UV_BEITRAG"
        feld36 = "ABZUEGE"
        feld37 = "VEREINS_NR"

        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCn
            .CommandText = "DROP TABLE " & FbTabellenname & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & FbTabellenname & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld1 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld2 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld3 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld4 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld5 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld6 & " INTEGER,  ")
            sb.Append(feld7 & " DECIMAL(5,2),  ")
            sb.Append(feld8 & " DECIMAL(5,2),  ")
            sb.Append(feld9 & " INTEGER,  ")
            sb.Append(feld10 & " DECIMAL(5,2),  ")
            sb.Append(feld11 & " DECIMAL(5,2),  ")
            sb.Append(feld12 & " INTEGER,  ")
            sb.Append(feld13 & " DECIMAL(5,2),  ")
            sb.Append(feld14 & " DECIMAL(5,2),  ")
            sb.Append(feld15 & " DECIMAL(5,2),  ")
            sb.Append(feld16 & " DECIMAL(5,2),  ")
            sb.Append(feld17 & " DECIMAL(5,2),  ")
            sb.Append(feld18 & " DECIMAL(5,2),  ")
            sb.Append(feld19 & " DECIMAL(5,2),  ")
            sb.Append(feld20 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld21 & " DECIMAL(5,2),  ")
            sb.Append(feld22 & " DECIMAL(5,2),  ")
            sb.Append(feld23 & " DECIMAL(5,2),  ")
            sb.Append(feld24 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld25 & " DECIMAL(5,2),  ")
            sb.Append(feld26 & " DECIMAL(5,2),  ")
            sb.Append(feld27 & " timestamp, ")
            sb.Append(feld28 & " DECIMAL(5,2),  ")
            sb.Append(feld29 & " timestamp, ")
            sb.Append(feld30 & " integer,  ")
            sb.Append(feld31 & " timestamp, ")
            sb.Append(feld32 & " DECIMAL(5,2),  ")
            sb.Append(feld33 & " DECIMAL(5,2),  ")
            sb.Append(feld34 & " DECIMAL(5,2),  ")
            sb.Append(feld35 & " DECIMAL(5,2),  ")
            sb.Append(feld36 & " DECIMAL(5,2),  ")
            sb.Append(feld37 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End With
        Generator_erstellen(FbCn, FbTabellenname)
        FbCREATE_Trigger(FbCn, FbTabellenname)
        Generator_Startwert_Setzen(FbCn, FbTabellenname, 1)
    End Sub
    ''' <summary>
    ''' Recreates this table on FbCn with ten text blob columns and DS_GEAENDERT_AM as a timestamp.
    ''' BLZ and KTO_NR are text here, whereas BLZ and KONTO_NR are INTEGER in the Vereinsverzeichnis
    ''' table and the deleted-records table.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Mandantendaten(ByVal FbTabellenname As String)
        feld1 = "MANDANTENNAME"
        feld2 = "VORNAME_NAME"
        feld3 = "ANSCHRIFT"
        feld4 = "PLZ_ORT"
        feld5 = "TELEFON"
        feld6 = "BANK"
        feld7 = "BLZ"
        feld8 = "IBAN"
        feld9 = "KTO_NR"
        feld10 = "ST_NR"
        feld11 = "DS_GEAENDERT_AM"
        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCn
            .CommandText = "DROP TABLE " & FbTabellenname & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
            sb = New StringBuilder
            sb.Append("CREATE TABLE " & FbTabellenname & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld1 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld2 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld3 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld4 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld5 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld6 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld7 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld8 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld9 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld10 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld11 & " timestamp, ")

            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End With
        Generator_erstellen(FbCn, FbTabellenname)
        FbCREATE_Trigger(FbCn, FbTabellenname)
        Generator_Startwert_Setzen(FbCn, FbTabellenname, 1)

    End Sub
    ''' <summary>
    ''' Recreates the table named by the given name on FbCn with 18 columns after ID. BLZ and
    ''' KONTO_NR are INTEGER, so they hold whole numbers only, and any leading zeros of a stored
    ''' value are not kept.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Vereinsverzeichnis(ByVal FbTabellenname As String)

        feld1 = "NAME"
        feld2 = "ZV"
        feld3 = "STRASSE"
        feld4 = "PLZ"
        feld5 = "ORT"
        feld6 = "ANZAHL_ERWACHSENE"
        feld7 = "ANZAHL_JUGENDLICHE"
        feld8 = "ANZAHL_KINDER"
        feld9 = "BANKNAME"
        feld10 = "BLZ"
        feld11 = "KONTO_NR"
        feld12 = "IBAN"
        feld13 = "BIC"
        feld14 = "NEUAUFNAHME"
        feld15 = "EMAIL"
        feld16 = "DEAKTIVIERUNGSDATUM"
        feld17 = "REAKTIVIERUNGSDATUM"
        feld18 = "VEREINS_NR"
        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCn
            .CommandText = "DROP TABLE " & FbTabellenname & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
            sb = New StringBuilder
            sb.Append("CREATE TABLE " & FbTabellenname & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld1 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld2 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld3 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld4 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld5 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld6 & " INTEGER,  ")
            sb.Append(feld7 & " INTEGER,  ")
            sb.Append(feld8 & " INTEGER,  ")
            sb.Append(feld9 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld10 & " INTEGER,  ")
            sb.Append(feld11 & " INTEGER,  ")
            sb.Append(feld12 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld13 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld14 & " timestamp, ")
            sb.Append(feld15 & " BLOB SUB_TYPE TEXT,  ")
            sb.Append(feld16 & " timestamp, ")
            sb.Append(feld17 & " timestamp, ")
            sb.Append(feld18 & " BLOB SUB_TYPE TEXT, ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End With
        Generator_erstellen(FbCn, FbTabellenname)
        FbCREATE_Trigger(FbCn, FbTabellenname)
        Generator_Startwert_Setzen(FbCn, FbTabellenname, 1)

    End Sub
    ''' <summary>
    ''' Recreates UMS_BESTAND on FbCnFibu and seeds it with one row whose eleven BESTAND columns
    ''' hold their own names as text; for example, column BESTAND3 holds 'BESTAND3'. CHANGED_BY and
    ''' CHANGED_AT stay NULL in that row. UmschlüsselungsTabellen_laden reads this row as long as it
    ''' has the highest ID.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Bestand()
        Dim Tbl As String = "UMS_BESTAND"
        feld4 = "BESTAND" & 1
        feld5 = "BESTAND" & 2
        feld6 = "BESTAND" & 3
        feld7 = "BESTAND" & 4
        feld8 = "BESTAND" & 5
        feld9 = "BESTAND" & 6
        feld10 = "BESTAND" & 7
        feld11 = "BESTAND" & 8
        feld12 = "BESTAND" & 9
        feld13 = "BESTAND" & 10
        feld14 = "BESTAND" & 11
        feld15 = "CHANGED_BY"
        feld16 = "CHANGED_AT"

        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCnFibu
            .CommandText = "DROP TABLE " & Tbl & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & Tbl & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld4 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld5 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld6 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld7 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld8 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld9 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld10 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld11 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld12 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld13 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld14 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld15 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld16 & " TIMESTAMP, ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                ' If CREATE fails, the sub returns before the sequence, the trigger and the seed
                ' row are set up.
                Exit Sub
            End Try
        End With
        Generator_erstellen(FbCnFibu, Tbl)
        FbCREATE_Trigger(FbCnFibu, Tbl)
        Generator_Startwert_Setzen(FbCnFibu, Tbl, 1)
        ' These lines assign the same names as above. The INSERT below builds both its column list
        ' and its literal values from them.
        feld4 = "BESTAND" & 1
        feld5 = "BESTAND" & 2
        feld6 = "BESTAND" & 3
        feld7 = "BESTAND" & 4
        feld8 = "BESTAND" & 5
        feld9 = "BESTAND" & 6
        feld10 = "BESTAND" & 7
        feld11 = "BESTAND" & 8
        feld12 = "BESTAND" & 9
        feld13 = "BESTAND" & 10
        feld14 = "BESTAND" & 11
        ' Both the column list and the quoted values come from feld4 to feld14, which gives VALUES
        ' ('BESTAND1', ..., 'BESTAND11').
        sql = "INSERT INTO " & Tbl & " (" & feld4 & "," & feld5 & "," & feld6 & "," & feld7 & "," & feld8 & "," & feld9 & "," & feld10 & "," & feld11 & "," & feld12 & "," & feld13 & "," & feld14 & ")" & " VALUES ('" & feld4 & "','" & feld5 & "','" & feld6 & "','" & feld7 & "','" & feld8 & "','" & feld9 & "','" & feld10 & "','" & feld11 & "','" & feld12 & "','" & feld13 & "','" & feld14 & "')"
        FbCmd = New FbCommand(sql, FbCnFibu)
        Try
            FbCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Does the same as the Bestand routine, but for UMS_ERTRAG. Its seed row holds 'ERTRAG1' to
    ''' 'ERTRAG11'.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Ertrag()
        Dim Tbl As String = "UMS_ERTRAG"
        feld4 = "ERTRAG" & 1
        feld5 = "ERTRAG" & 2
        feld6 = "ERTRAG" & 3
        feld7 = "ERTRAG" & 4
        feld8 = "ERTRAG" & 5
        feld9 = "ERTRAG" & 6
        feld10 = "ERTRAG" & 7
        feld11 = "ERTRAG" & 8
        feld12 = "ERTRAG" & 9
        feld13 = "ERTRAG" & 10
        feld14 = "ERTRAG" & 11
        feld15 = "CHANGED_BY"
        feld16 = "CHANGED_AT"

        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCnFibu
            .CommandText = "DROP TABLE " & Tbl & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & Tbl & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld4 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld5 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld6 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld7 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld8 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld9 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld10 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld11 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld12 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld13 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld14 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld15 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld16 & " TIMESTAMP, ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                Exit Sub
            End Try
        End With
        Generator_erstellen(FbCnFibu, Tbl)
        FbCREATE_Trigger(FbCnFibu, Tbl)
        Generator_Startwert_Setzen(FbCnFibu, Tbl, 1)
        ' Uses feld4 to feld14 as set at the top of this sub, because the helper calls in between
        ' do not change them.
        sql = "INSERT INTO " & Tbl & " (" & feld4 & "," & feld5 & "," & feld6 & "," & feld7 & "," & feld8 & "," & feld9 & "," & feld10 & "," & feld11 & "," & feld12 & "," & feld13 & "," & feld14 & ")" & " VALUES ('" & feld4 & "','" & feld5 & "','" & feld6 & "','" & feld7 & "','" & feld8 & "','" & feld9 & "','" & feld10 & "','" & feld11 & "','" & feld12 & "','" & feld13 & "','" & feld14 & "')"
        FbCmd = New FbCommand(sql, FbCnFibu)
        Try
            FbCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Does the same for UMS_AUFWAND, with a seed row of 'AUFWAND1' to 'AUFWAND11'.
    ''' </summary>
    Public Sub FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Aufwand()
        Dim Tbl As String = "UMS_AUFWAND"
        feld4 = "AUFWAND" & 1
        feld5 = "AUFWAND" & 2
        feld6 = "AUFWAND" & 3
        feld7 = "AUFWAND" & 4
        feld8 = "AUFWAND" & 5
        feld9 = "AUFWAND" & 6
        feld10 = "AUFWAND" & 7
        feld11 = "AUFWAND" & 8
        feld12 = "AUFWAND" & 9
        feld13 = "AUFWAND" & 10
        feld14 = "AUFWAND" & 11
        feld15 = "CHANGED_BY"
        feld16 = "CHANGED_AT"

        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCnFibu
            .CommandText = "DROP TABLE " & Tbl & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & Tbl & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            sb.Append(feld4 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld5 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld6 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld7 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld8 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld9 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld10 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld11 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld12 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld13 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld14 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld15 & " BLOB SUB_TYPE TEXT, ")
            sb.Append(feld16 & " TIMESTAMP, ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                Exit Sub
            End Try
        End With
        Generator_erstellen(FbCnFibu, Tbl)
        FbCREATE_Trigger(FbCnFibu, Tbl)
        Generator_Startwert_Setzen(FbCnFibu, Tbl, 1)
        sql = "INSERT INTO " & Tbl & " (" & feld4 & "," & feld5 & "," & feld6 & "," & feld7 & "," & feld8 & "," & feld9 & "," & feld10 & "," & feld11 & "," & feld12 & "," & feld13 & "," & feld14 & ")" & " VALUES ('" & feld4 & "','" & feld5 & "','" & feld6 & "','" & feld7 & "','" & feld8 & "','" & feld9 & "','" & feld10 & "','" & feld11 & "','" & feld12 & "','" & feld13 & "','" & feld14 & "')"
        FbCmd = New FbCommand(sql, FbCnFibu)
        Try
            FbCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Recreates POSTLEITZAHLEN on FbCn with a VARCHAR(5) PLZ column and a text ORT column. Returns
    ''' False only when CREATE fails, in which case no sequence or trigger is made. Otherwise it
    ''' returns True, because errors from the three helpers are swallowed.
    ''' </summary>
    Public Function FbCreate_Table_PLZ() As Boolean
        Name = "POSTLEITZAHLEN"
        col1 = "PLZ"
        col2 = "ORT"

        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCn
            .CommandText = "DROP TABLE " & Name & ""
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
            End Try

            sb = New StringBuilder
            sb.Append("CREATE TABLE " & Name & " (")
            sb.Append("ID BIGINT NOT NULL , ")
            ' VARCHAR(5) holds at most five characters, so a longer value makes the INSERT for
            ' that row fail.
            sb.Append(col1 & " VARCHAR(5), ")
            sb.Append(col2 & " BLOB SUB_TYPE TEXT, ")
            sb.Append("PRIMARY KEY (ID))")

            .CommandText = sb.ToString
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                Return False
            End Try
        End With
        Generator_erstellen(FbCn, Name)
        FbCREATE_Trigger(FbCn, Name)
        Generator_Startwert_Setzen(FbCn, Name, 1)
        Return True
    End Function
    ''' <summary>
    ''' Copies all postcode rows from a separate PLZ.FDB into POSTLEITZAHLEN on FbCn. The file is
    ''' downloaded over SFTP into the ResourcesPLZ folder only when it is not already there, and the
    ''' credentials are fetched first if strFtpUser is empty. Rows are inserted one at a time, with
    ''' progress shown on FormPLZ_Migration. The first failing insert stops the loop. The file and
    ''' its folder are deleted only after every row went in, so a failed run can be retried without
    ''' downloading again.
    ''' </summary>
    Public Sub PLZ_migrieren()
        Dim blAlleEingefügt As Boolean = True
        Dim Meldung = "Die Postleitzahlen werden vom Server heruntergeladen" & vbNewLine & "Warte bis das Programm fortgesetzt wird"
        Dim rg As Object = New FrmMeldungZeigen(Meldung, 10, 10, False) With {.TopMost = True}
        ' ShowDialog blocks until the message window closes, so the migration form appears only
        ' after that.
        rg.ShowDialog()
        FormPLZ_Migration.Show()
        FormPLZ_Migration.Refresh()
        FormPLZ_Migration.TopMost = True

        If My.Computer.FileSystem.FileExists(strStartPfad & "ResourcesPLZ\PLZ.FDB") Then
            'Die Datei ist bereits vorhanden
        Else
            ' A string compared with = "" is also True when it is Nothing, so an unset user also
            ' triggers the lookup.
            If strFtpUser = "" Then
                Sftp_pw_und_user_einlesen()
            End If
            If My.Computer.FileSystem.DirectoryExists(strStartPfad & "ResourcesPLZ") = False Then
                My.Computer.FileSystem.CreateDirectory(strStartPfad & "ResourcesPLZ")
            End If
            Dim sftp = New Sftp(sftp_host1und1, strFtpUser, strFtpPassword, 22)
            sftp.DownloadFile("/resources/DB_PLZ/PLZ.FDB", strStartPfad & "ResourcesPLZ\PLZ.FDB")
            ' Whether the download worked is checked only by looking for the file afterwards.
            If My.Computer.FileSystem.FileExists(strStartPfad & "ResourcesPLZ\PLZ.FDB") = False Then
                FormPLZ_Migration.Dispose()
                MsgBox("Die Datei 'Postleitzahlen' konnte nicht gefunden werden")
                Exit Sub
            End If
        End If

        Dim dat As New DataTable
        Dim conn As FbConnection = Nothing
        ' The server opens the file itself, so it gets the path with its own separator.
        Dim csb As FbConnectionStringBuilder = New FbConnectionStringBuilder() With
          {.Database = (strStartPfad & "ResourcesPLZ\PLZ.FDB").Replace("\", Path.DirectorySeparatorChar),
            .DataSource = "localhost",
            .UserID = My.Settings.FbBenutzer,
            .Password = My.Settings.FbPasswort}

        conn = New FbConnection(csb.ConnectionString)
        If conn.State = ConnectionState.Closed Then
            ' Open is outside the Try, so an unreachable server or an unreadable file raises an
            ' exception out of this sub.
            conn.Open()
        End If

        sql = "SELECT * FROM Postleitzahlen"
        FbDa = New FbDataAdapter(sql, conn)
        Try
            ' A failed Fill is ignored. dat then has no rows, and the row check below ends the
            ' sub.
            FbDa.Fill(dat)
        Catch ex As Exception

        Finally
            conn.Close()
            conn.Dispose()
        End Try

        If dat Is Nothing Then Exit Sub
        ' Exiting here keeps the downloaded file for a later run.
        If dat.Rows.Count = 0 Then Exit Sub
        FbCmd = New FbCommand
        With FbCmd
            .Connection = FbCn
            FormPLZ_Migration.Label1.Refresh()
            FormPLZ_Migration.Pgbar.Value = 0
            FormPLZ_Migration.Pgbar.Maximum = dat.Rows.Count
            FormPLZ_Migration.Pgbar.Step = 1
            ' Label2 counts from 0, so for N rows the first shows "Datensatz 0 von N" and the last
            ' "Datensatz N-1 von N". The progress bar, with Maximum = N and Step 1, is full after
            ' the last row.
            For i = 0 To dat.Rows.Count - 1
                Try
                    FormPLZ_Migration.Label2.Text = "Datensatz " & i & " von " & dat.Rows.Count & " migriert"
                    FormPLZ_Migration.Label2.Refresh()

                    FormPLZ_Migration.Pgbar.PerformStep()
                    FormPLZ_Migration.Pgbar.Refresh()
                Catch ex As Exception
                End Try
                ' Column positions 1 and 2 of the source row are taken as PLZ and ORT; position 0
                ' is not copied, and the trigger assigns a new ID. The unquoted name
                ' Postleitzahlen matches the table POSTLEITZAHLEN, because Firebird folds unquoted
                ' identifiers to upper case.
                .CommandText = "INSERT INTO Postleitzahlen (PLZ,Ort) VALUES (@plz,@ort)"
                ' The same FbCommand is reused for every row, so its parameters are cleared first;
                ' otherwise a second @plz and @ort would be added on each pass.
                .Parameters.Clear()
                .Parameters.AddWithValue("@plz", dat.Rows(i).Item(1).ToString)
                .Parameters.AddWithValue("@ort", dat.Rows(i).Item(2).ToString)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    blAlleEingefügt = False
                    Exit For
                End Try
            Next
        End With
        dat = Nothing
        FormPLZ_Migration.Dispose()
        ' Only a complete run removes the file and the folder. Errors from Kill and
        ' DeleteDirectory are ignored.
        If blAlleEingefügt = True Then
            If My.Computer.FileSystem.FileExists(strStartPfad & "ResourcesPLZ\PLZ.FDB") Then
                Try
                    Kill(strStartPfad & "ResourcesPLZ\PLZ.FDB")
                    My.Computer.FileSystem.DeleteDirectory(strStartPfad & "ResourcesPLZ", FileIO.DeleteDirectoryOption.DeleteAllContents)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fetches SFTP credentials from Php_get_ftp as one string split at "|", and stores the first
    ''' two pieces, trimmed, in strFtpUser and strFtpPassword. For example, "u | p" gives "u" and
    ''' "p". Empty pieces are dropped before indexing, so "||u|p" still gives u and p. If the call
    ''' throws or yields Nothing, both fields stay unchanged. If fewer than two pieces remain, the
    ''' fixed values in the Catch are used.
    ''' </summary>
    Public Sub Sftp_pw_und_user_einlesen()
        Dim ftp_values
        Dim splitval() As String
        Try
            ftp_values = Php_get_ftp("ftp_caudex")
        Catch ex As Exception
            Exit Sub
        End Try

        If ftp_values = Nothing Then Exit Sub
        Try
            splitval = ftp_values.Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)
            strFtpUser = splitval(0).Trim
            strFtpPassword = splitval(1).Trim
        Catch
            strFtpUser = "FTP_USER_PLACEHOLDER"
            strFtpPassword = "FTP_PASSWORD_PLACEHOLDER"
        End Try

    End Sub
    ''' <summary>
    ''' Drops and recreates the sequence GEN_&lt;Tabellenname&gt;_ID on conn; for example, table
    ''' MANDANTENDATEN gets GEN_MANDANTENDATEN_ID. Only FbException is swallowed, so a missing
    ''' sequence on the first run does no harm. The result is a fresh sequence whatever its earlier
    ''' state; callers then set its start with Generator_Startwert_Setzen.
    ''' </summary>
    Public Sub Generator_erstellen(ByVal conn As FbConnection,
                          ByVal Tabellenname As String,
                          Optional ByVal _open As Boolean = True)

        Dim strGen As New Text.StringBuilder
        strGen.Append("GEN_")
        strGen.Append(Tabellenname)
        strGen.Append("_ID")

        FbCmd = New FbCommand
        With FbCmd
            .Connection = conn
            .CommandText = "DROP SEQUENCE " & strGen.ToString & ""
            Try
                .ExecuteNonQuery()
            Catch ex As FbException
            End Try

            .CommandText = "CREATE SEQUENCE " & strGen.ToString & ""
            Try
                .ExecuteNonQuery()
            Catch ex As FbException
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Recreates the trigger &lt;Tabellenname&gt;_BI. Before each insert, it fills ID from
    ''' GEN_ID(GEN_&lt;Tabellenname&gt;_ID, 1) when the row brings no ID; an ID given explicitly is
    ''' kept. The sequence name is built here exactly as in Generator_erstellen. If the names differ
    ''' or the sequence is missing, creating the trigger fails and that failure is swallowed.
    ''' </summary>
    Public Sub FbCREATE_Trigger(ByVal conn As FbConnection,
                          ByVal Tabellenname As String,
                          Optional ByVal _open As Boolean = True)

        Dim strTrigger = New Text.StringBuilder
        strTrigger.Append(Tabellenname & "_BI")
        Dim strGen As New Text.StringBuilder
        strGen.Append("GEN_")
        strGen.Append(Tabellenname)
        strGen.Append("_ID")
        FbCmd = New FbCommand
        With FbCmd
            .Connection = conn
            .CommandText = "DROP TRIGGER " & strTrigger.ToString & ""
            Try
                .ExecuteNonQuery()
            Catch ex As FbException
            End Try
            ' POSITION 0 puts this trigger first among the table's before-insert triggers.
            .CommandText = "CREATE TRIGGER " & strTrigger.ToString & " FOR " & Tabellenname &
                " ACTIVE BEFORE INSERT POSITION 0 AS BEGIN IF (NEW.ID is NULL) THEN NEW.ID = GEN_ID (" & strGen.ToString & ", 1 );END"
            Try
                .ExecuteNonQuery()
            Catch ex As FbException

            End Try

        End With
    End Sub
    ''' <summary>
    ''' Restarts GEN_&lt;Tabellenname&gt;_ID with startwert. Values below 1 are raised to 1, so both
    ''' 0 and -5 become 1. Errors such as a missing sequence are swallowed.
    ''' </summary>
    Public Sub Generator_Startwert_Setzen(ByVal conn As FbConnection,
                                          ByVal Tabellenname As String,
                                          ByVal startwert As Integer)

        Dim strGen As New Text.StringBuilder
        If startwert < 1 Then startwert = 1
        strGen.Append("GEN_")
        strGen.Append(Tabellenname)
        strGen.Append("_ID")

        FbCmd = New FbCommand
        With FbCmd
            .Connection = conn
            .CommandText = "ALTER SEQUENCE " & strGen.ToString & " RESTART WITH " & startwert & ""
            Try
                .ExecuteNonQuery()
            Catch ex As FbException
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Kills every process whose trimmed name starts with the trimmed proc, ignoring case; for
    ''' example, "note" would match "notepad". Returns an empty string when every match was killed.
    ''' Otherwise it returns the message of the first exception, and the scan ends there, so later
    ''' processes are not checked. An empty proc matches every process name.
    ''' </summary>
    Public Function Prozess_beenden(ByVal proc As String) As String
        Dim processList As Process() = Process.GetProcesses
        Dim proz As Process
        For Each proz In processList
            Try
                If proz.ProcessName.Trim.ToLower.StartsWith(proc.Trim.ToLower) Then
                    proz.Kill()
                End If
            Catch ex As Exception

                Return ex.Message
            End Try
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Starts the FirebirdServerDefaultInstance Windows service when it is stopped or stopping,
    ''' without waiting for it to reach Running. Returns True whenever no exception occurs,
    ''' including when the service was already running. Returns False when the service is not
    ''' installed or cannot be controlled.
    ''' </summary>
    Public Function Ist_Server_als_Dienst_gestartet() As Boolean
        Dim Controller As New ServiceController("FirebirdServerDefaultInstance")
        Try
            If Controller.Status.Equals(ServiceControllerStatus.Stopped) Or Controller.Status.Equals(ServiceControllerStatus.StopPending) Then
                Controller.Start()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Asks the same service to stop without waiting for it to finish. ServiceController.Stop
    ''' throws when the service is not running or not installed, which gives False.
    ''' </summary>
    Public Function Server_als_Dienst_beendet() As Boolean
        Dim Controller As New ServiceController("FirebirdServerDefaultInstance")
        Try
            Controller.Stop()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Looks up Software\&lt;ProductName&gt; under HKEY_LOCAL_MACHINE in the 64-bit registry view,
    ''' then Software\Wow6432Node\&lt;ProductName&gt;, where keys of 32-bit programs appear in that
    ''' view. Returns the first key found, opened read-only, or Nothing. The result is also kept in
    ''' rk2.
    ''' </summary>
    Public Function Hamachi_RegKey_holen(ByVal ProductName As String) As RegistryKey
        Try
            HKLM64 = RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, RegistryView.Registry64)
        Catch ex As Exception
        End Try

        Try
            rk2 = HKLM64.OpenSubKey("Software\" & ProductName & "", False)
        Catch ex As Exception
        End Try

        ' OpenSubKey returns Nothing for a missing key, so this branch tries the second location.
        If rk2 Is Nothing Then
            Try
                HKLM64 = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, RegistryView.Registry64)
            Catch ex As Exception
            End Try


            Try
                rk2 = HKLM64.OpenSubKey("Software\Wow6432Node\" & ProductName & "", False)
            Catch ex As Exception
            End Try
        Else
            Return rk2
        End If

        If rk2 Is Nothing Then
            Return Nothing
        Else
            Return rk2
        End If
    End Function
    ''' <summary>
    ''' Reads the InstallDir value of the product key and starts the UI executable from that folder.
    ''' InstallDir is joined to the file name with no separator in between, so it must end with one.
    ''' If InstallDir is missing, only the bare file name is tried. Returns False when the key is
    ''' not found or Process.Start throws. Returns True once the process has started, without
    ''' waiting for it.
    ''' </summary>
    Public Function Tunneling_starten() As Boolean
        Dim hamachi As String = ""
        Dim reg = Hamachi_RegKey_holen("LogMeIn Hamachi")
        If reg Is Nothing Then Return False
        Try
            BasisKey = reg
            KeyName = BasisKey.Name
            key = "InstallDir"
            ' GetValue goes by the key's full name, so the key handle is used only for its Name
            ' and is closed right after.
            hamachi = CStr(My.Computer.Registry.GetValue(KeyName, key, Nothing))
            BasisKey.Close()
        Catch ex As Exception
        End Try
        Dim hm As Process = Nothing
        Try
            hm = Process.Start(hamachi & "hamachi-2-ui.exe")
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
End Module

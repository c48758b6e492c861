' Runs the application's startup sequence and the helpers it starts on other threads. It resolves
' the working path, sets up Firebird, checks the registration keys under the current user's
' registry, picks full or test version, obtains working database connections, loads data on loader
' threads and waits for them, repairs missing schema and then runs the licence checks. Every
' registry block reuses the shared fields BasisKey, KeyName and key, and the data steps share sql,
' FbCmd, FbCn and FbCnFibu, so the order of the steps matters. A ping thread runs for the whole
' session and refreshes blNetzwerkverbindung every ten seconds. Option Compare Text makes every
' string "=" in this file case-insensitive, including the "leer" path test and the printer name
' match.
Option Compare Text

Imports System.Threading
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports FirebirdSql
Imports FirebirdSql.Data
Imports FirebirdSql.Data.FirebirdClient
Imports System.Drawing.Printing
Imports System.Data.Common
Imports System.Management
Imports System.ServiceProcess


Namespace My
    Partial Class MyApplication

        Public Event MyApplication_Shutdown(sender As Object, e As EventArgs)
        Public Event MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs)
        Public Event MyApplication_StartupNextInstance(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs)
        Public Event MyApplication_NetworkAvailabilityChanged(sender As Object, e As EventArgs)

        ''' <summary>
        ''' Loader threads started in Startup. Only the ones that match the chosen load mode are
        ''' assigned, and the wait loops poll their IsAlive.
        ''' </summary>
        Dim MitgliederThread As Thread
        Dim BuchhaltungsThread As Thread

        ''' <summary>
        ''' Any unhandled exception shows one message and then End stops the process at once, so no
        ''' later startup step or shutdown logic runs.
        ''' </summary>
        Private Sub MyApplication_MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException

            MsgBox("Bei der Anwendung ist ein unbekannter Fehler aufgetreten und wird deshalb beendet")
            End
        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            ' 999 is the same as the registry default used for LFV below, so a missing value falls
            ' into Case Else and leaves LizenzA False.
            Dim LiVe As Integer = 999
            Dim strConnection As String = ""
            Dim clsFireb As ClsFirebird

            Dim ProgKey As Integer
            Dim Regi As Integer
            Dim InsDate As Date
            Dim TE As Integer
            Dim strLiKey As String


            '#################### Bestimmung der Arbeitsverzeichnisse
            '--------------------unter Win10 ??------------------

            Try

                ' Each registry block follows this pattern: open the subkey under
                ' HKEY_CURRENT_USER only to get its full name, then read or write through
                ' Registry.GetValue or SetValue with that name. If the subkey is missing,
                ' OpenSubKey returns Nothing, the Name access throws, and the empty Catch leaves
                ' the target variable unchanged.
                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)  'Wege suchen
                KeyName = BasisKey.Name
                key = "StartPath"

                strStartPfad = My.Computer.Registry.GetValue(KeyName, key, Nothing)
                BasisKey.Close()
            Catch ex As Exception
            End Try


            '------------ Wenn noch nicht vorhanden, Pfad schreiben ! --------------

            Try
                ' Only a missing StartPath value leads to a write. SetValue creates the value but
                ' relies on the subkey that is opened first, so an absent subkey means nothing is
                ' written.
                If strStartPfad Is Nothing Then
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)  'Wege suchen
                        KeyName = BasisKey.Name
                        key = "StartPath"
                        ' The trailing separator lets file names be appended directly, as with
                        ' strXmlLizenzDateiName below. This start uses the path it writes.
                        strStartPfad = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & Path.DirectorySeparatorChar
                        My.Computer.Registry.SetValue(KeyName, key, strStartPfad)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
                Else

                End If
            Catch ex As Exception
            End Try


            Try
                ' This first ping only seeds the flag. Anpingen keeps it current afterwards, and
                ' any exception here, such as a name that cannot be resolved, counts as offline.
                If My.Computer.Network.Ping(strPingURLCynetor) Then
                    blNetzwerkverbindung = True
                Else
                    blNetzwerkverbindung = False
                End If
            Catch ex As Exception
                blNetzwerkverbindung = False
            End Try


            ' ####################### Firebird installieren !!! #####################

            clsFireb = New ClsFirebird(strStartPfad)
            ' Firebird is set up from the resolved start path before the server flag is read and
            ' before any connection is tested.
            clsFireb.Firebird_einrichten()


            '##################### Firebird absichern
            '-------------------------------- Maschinenparametrisierung   ---------------------------

            Try
                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)  'Wege suchen
                KeyName = BasisKey.Name
                key = "Server"

                ' Tunneling_starten sits inside the same Try, so it runs only after a successful
                ' read. If it throws, blServer is reset to False even when the registry said True.
                blServer = My.Computer.Registry.GetValue(KeyName, key, False)
                BasisKey.Close()
                Tunneling_starten()
            Catch ex As Exception
                blServer = False
            End Try


            strAngemeldeterUser = GetUserName()

            ' Background thread, so its endless loop does not keep the process alive after the
            ' main form closes.
            pingThread = New Thread(New ThreadStart(AddressOf Anpingen)) With {.IsBackground = True}
            pingThread.Start()


            '###################### Keydatei erzeugen
            '-------------- Ist Installation gültig ? -------------

            Try
                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                KeyName = BasisKey.Name
                key = "CKey"
                ' The default of 2 for a missing value ends the program in the Select below, and 1
                ' runs first-time registration. Any other value skips both. If the subkey is
                ' missing, RegKeyCKey keeps its previous value.
                RegKeyCKey = My.Computer.Registry.GetValue(KeyName, key, 2)
                BasisKey.Close()
            Catch ex As Exception
            End Try


            '-------------------------------- Installationsdate > 0 ? --------------------

            Select Case RegKeyCKey
                Case 2
                    MsgBox("Die Registrierung der " & My.Application.Info.ProductName & " ist nicht vorhanden oder beschädigt")
                    End
                Case 1

                    '################################### Registrierungsprozedur #########################
                    '----------------------------- Installationsjahr erfassen -----------------
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                        KeyName = BasisKey.Name
                        key = "InstDate"
                        ' The missing-value default is the same literal the Select tests, so an
                        ' absent InstDate is treated as a new installation. If the subkey cannot
                        ' be opened, InsDate stays at Date's default and matches no case.
                        InsDate = My.Computer.Registry.GetValue(KeyName, key, "01.01.1900")

                        BasisKey.Close()
                    Catch ex As Exception
                    End Try

                    '------------------------------------ Ist das Datum gelöscht: Neuinstallation? -----------------

                    Select Case InsDate
                        Case "01.01.1900"
                            '----------------Registrierungsdialog starten ------------------

                            frmAnmeldung.ShowDialog()


                            Try
                                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                                KeyName = BasisKey.Name
                                key = "InstDate"
                                Dim heute As Date
                                heute = Today
                                My.Computer.Registry.SetValue(KeyName, key, heute)
                                BasisKey.Close()
                            Catch ex As Exception
                            End Try

                            '--------------------------------------------------TE setzen----------------------------

                            Try
                                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                                KeyName = BasisKey.Name
                                key = "TE"
                                ' ToOADate counts days as a Double, and Today has no time part, so
                                ' the value is whole. For example, 45000 + 30 gives 45030, the day
                                ' thirty days from now stored as an Integer.
                                TE = Today.ToOADate + 30
                                My.Computer.Registry.SetValue(KeyName, key, TE)
                                BasisKey.Close()
                            Catch ex As Exception
                            End Try

                            '-------------------------------Interne Versionsvariable setzen

                            Try
                                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                                KeyName = BasisKey.Name
                                ' The same random number goes to RegCV here and to RegCVVerVer
                                ' further down, so the two values always match after a first run.
                                wertRegCV = Zufallswert()
                                key = "RegCV"
                                My.Computer.Registry.SetValue(KeyName, key, wertRegCV)
                                BasisKey.Close()
                            Catch ex As Exception
                            End Try

                            Try
                                ' If WelviRexTV is missing, the subkey is created first, so the
                                ' OpenSubKey calls below find it.
                                If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & RKeyAKS, "WelviRexTV", Nothing) = Nothing Then
                                    My.Computer.Registry.CurrentUser.CreateSubKey(RKeyAKS)
                                Else
                                    Try
                                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)        'Lizenzkey
                                        KeyName = BasisKey.Name
                                        key = "WelviRexTV"
                                        ' Defaults to 2 when the value is absent, which never
                                        ' equals 495, so the writes below still run.
                                        ProgKey = My.Computer.Registry.GetValue(KeyName, key, 2)
                                        BasisKey.Close()
                                    Catch ex As Exception
                                    End Try
                                    ' Exit Select leaves the InsDate Select, so all writes below
                                    ' to WelviRexTV, RegModFibu, RegModTest and RegCVVerVer are
                                    ' skipped.
                                    If ProgKey = 495 Then Exit Select
                                End If


                            Catch ex As Exception

                            End Try

                            Try
                                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)        'Lizenzkey
                                KeyName = BasisKey.Name
                                key = "WelviRexTV"
                                ' Marks the second key as written. The two module values that
                                ' follow each get their own fresh random number.
                                My.Computer.Registry.SetValue(KeyName, key, 1)
                                BasisKey.Close()
                            Catch ex As Exception
                            End Try

                            Try
                                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)        'Lizenzkey
                                KeyName = BasisKey.Name
                                key = "RegModFibu"
                                Regi = Zufallswert()
                                My.Computer.Registry.SetValue(KeyName, key, Regi)
                                BasisKey.Close()
                            Catch ex As Exception
                            End Try

                            Try
                                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)        'Lizenzkey
                                KeyName = BasisKey.Name
                                key = "RegModTest"
                                Regi = Zufallswert()
                                My.Computer.Registry.SetValue(KeyName, key, Regi)
                                BasisKey.Close()
                            Catch ex As Exception
                            End Try

                            'ACHTUNG !!! Zwei Eintragungen unter Programm

                            Try
                                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)        'Lizenzkey
                                KeyName = BasisKey.Name
                                key = "RegCVVerVer"
                                ' Uses wertRegCV from above rather than a new Zufallswert, keeping
                                ' it paired with RegCV.
                                My.Computer.Registry.SetValue(KeyName, key, wertRegCV)

                                BasisKey.Close()
                            Catch ex As Exception
                            End Try

                    End Select
            End Select


            Try                                                              'Version Testversion ???
                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                KeyName = BasisKey.Name
                key = "TV"
                ' A missing TV value gives 2, which lands in the test-version branch. If the
                ' subkey cannot be opened, ProgKey keeps whatever the WelviRexTV read left in it,
                ' or 0.
                ProgKey = My.Computer.Registry.GetValue(KeyName, key, 2)

                BasisKey.Close()
            Catch ex As Exception
            End Try

            Select Case ProgKey
                ' Only the exact value 1378 selects the full version. Every other value, including
                ' the default 2, goes to Case Else.
                Case 1378   ' = VV, also Vollversion
                    Vollversion = True

                    '----------- LFV = Lizenz für Version := LiVe-------

                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                        KeyName = BasisKey.Name
                        key = "LFV"
                        ' Both the default 999 and the failure value -1 differ from 0, so only an
                        ' explicit LFV of 0 sets LizenzA.
                        LiVe = My.Computer.Registry.GetValue(KeyName, key, 999)
                        BasisKey.Close()
                    Catch ex As Exception
                        LiVe = -1
                    End Try

                    Select Case LiVe
                        Case 0   ' Es existiert eine Lizenz
                            LizenzA = True

                            ' ############## Firebird starten #################

                            If blServer Then
                                ' The service check applies only to a licensed server
                                ' installation. Any other combination continues without it.
                                If Ist_Server_als_Dienst_gestartet() = False Then
                                    MsgBox("Der Firebird Server läuft nicht" & vbNewLine & vbNewLine & "Starten Sie zuerst den Dienst [FirebirdServerDefaultInstance] und danach WelviRex erneut")
                                    End
                                End If
                            End If


                        Case Else
                            LizenzA = False

                    End Select


                    ' ##################### Installationspfad mitschreiben
                    '------------ Wenn noch nicht vorhanden, Pfad schreiben ! --------------

                    Try

                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)        'Lizenzkey
                        KeyName = BasisKey.Name
                        key = "WelviRexInstPath"

                        ' "leer" is the default for a missing value. The test below also accepts
                        ' Nothing, which Registry.GetValue returns when the subkey path is not
                        ' found.
                        mypath = My.Computer.Registry.GetValue(KeyName, key, "leer")
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try

                    If mypath = "leer" Or mypath Is Nothing Then

                        Try
                            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)        'Lizenzkey
                            KeyName = BasisKey.Name
                            key = "WelviRexInstPath"
                            ' The install path is recorded once, from strStartPfad. Later starts
                            ' find the value and leave it unchanged.
                            mypath = strStartPfad

                            My.Computer.Registry.SetValue(KeyName, key, mypath)
                            BasisKey.Close()
                        Catch ex As Exception

                        End Try
                    End If

                Case Else     'Testversion

                    Vollversion = False

                    '---------- VV choose ! ----------------

                    Try                                                       'Ist Registrierung vorhanden: Dann Dialog sperren
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                        KeyName = BasisKey.Name
                        ' A missing Registration value gives 2 and opens the sign-in dialog. Any
                        ' stored value, or a failed read that leaves Regi at its earlier value,
                        ' skips it.
                        Regi = My.Computer.Registry.GetValue(KeyName, "Registration", 2) 'Registration = True -> Programmstart
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try

                    Select Case Regi
                        Case 2
                            frmAnmeldung.ShowDialog()
                        Case Else
                    End Select

            End Select
            '#################### Verbindungswerte aus der Registry lesen
            '----------------------------------Firebird-------------------------------

            Try
                ' If the read fails, strConnection stays "". VB treats "" = Nothing as True for
                ' strings, so a failed read and an empty value both take the first branch below.
                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyDB, True)
                KeyName = BasisKey.Name
                key = "NETCn"

                strConnection = Decrypt(My.Computer.Registry.GetValue(KeyName, key, Nothing))
                BasisKey.Close()
            Catch ex As Exception
            End Try

            If strConnection = Nothing Then

                ' Without a stored connection string, the server is switched over first. Only the
                ' Vereine connection gets the interactive connection tool and a second test. Fibu
                ' is tested once and ends the program on failure.
                Umstellung_auf_Server()
                If Verbindung_SKO_hergestellt() = False Then
                    Dim fcnt As New frmConnTool()
                    fcnt.TopMost = True
                    fcnt.ShowDialog()
                    fcnt = Nothing

                    If Verbindung_SKO_hergestellt() = False Then
                        MsgBox("Datenbankverbindung [Vereine] konnte nicht hergestellt werden!")
                        End
                    End If
                End If

                If Verbindung_FIBU_hergestellt() = False Then
                    MsgBox("Datenbankverbindung [Fibu] konnte nicht hergestellt werden!")
                    End
                End If
            Else 'Connectionstring vorhanden


                ' Both restores run only for licensed installations, and only before the
                ' connections are verified.
                If LizenzA Then
                    Restore_Verein()
                    Restore_Fibu()
                End If


                ' Or, unlike OrElse, evaluates both tests. After the single test dialog, each
                ' connection is checked again separately and either failure ends the program.
                If Verbindung_SKO_hergestellt() = False Or Verbindung_FIBU_hergestellt() = False Then
                    frmConnTest.ShowDialog()
                    If Verbindung_SKO_hergestellt() = False Then
                        MsgBox("Datenbankverbindung [Vereine] konnte nicht hergestellt werden!")
                        End
                    End If

                    If Verbindung_FIBU_hergestellt() = False Then
                        MsgBox("Datenbankverbindung [Fibu] konnte nicht hergestellt werden!")
                        End
                    End If
                End If

            End If

            ' ############################## Ladeprozeduren
            frmLadeModusAbfragen.ShowDialog()

            ' Mode 0 loads members, 1 loads accounts and opening balances, 2 runs both loaders in
            ' parallel, and 3 loads only the accounts table. Any other value starts no thread and
            ' skips the waits.
            Select Case frmLadeModusAbfragen.Modus

                Case 0
                    MitgliederThread = New Thread(New ThreadStart(AddressOf Mitgliederdaten_laden_Thread))
                    MitgliederThread.Start()

                Case 1
                    BuchhaltungsThread = New Thread(New ThreadStart(AddressOf Buchhaltung_laden))
                    BuchhaltungsThread.Start()

                Case 2
                    MitgliederThread = New Thread(New ThreadStart(AddressOf Mitgliederdaten_laden_Thread))
                    MitgliederThread.Start()
                    BuchhaltungsThread = New Thread(New ThreadStart(AddressOf Buchhaltung_laden))
                    BuchhaltungsThread.Start()
                Case 3
                    BuchhaltungsThread = New Thread(New ThreadStart(AddressOf Buchhaltung_aktuelles_Jahr_laden))
                    BuchhaltungsThread.Start()


            End Select

            ' ###################### Warten bis Thread beendet ist
            ' The loads share FbCn, FbCnFibu and sql with the steps below, so they finish first.

            Select Case frmLadeModusAbfragen.Modus

                Case 0
                    ' The wait loops spin without sleeping until IsAlive turns False. In mode 2,
                    ' the second wait starts only after the member thread has ended, but both
                    ' threads were already running side by side.
                    Do Until MitgliederThread.IsAlive = False
                    Loop
                Case 1
                    Do Until BuchhaltungsThread.IsAlive = False
                    Loop
                Case 2
                    Do Until MitgliederThread.IsAlive = False
                    Loop

                    Do Until BuchhaltungsThread.IsAlive = False
                    Loop

                Case 3
                    Do Until BuchhaltungsThread.IsAlive = False
                    Loop

            End Select

            strLiKey = ""
            Try
                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                KeyName = BasisKey.Name
                key = "LiKey"
                ' Decrypted here. The full-version branch below reads the same value again without
                ' Decrypt.
                strLiKey = Decrypt(My.Computer.Registry.GetValue(KeyName, key, Nothing))
                BasisKey.Close()
            Catch ex As Exception
            End Try

            'Anfangsbestände vorhanden ? ###########################################
            '---------------- Firebird ----------------

            Dim intAnfangsbestand As Integer = 0

            sql = "SELECT ID FROM ANFANGS_BESTAND"
            FbCmd = New FbCommand(sql, FbCnFibu)
            Try
                ' ExecuteScalar returns the first column of the first row. An empty table gives
                ' Nothing, which converts to 0, and a missing table throws and leaves 0, so both
                ' count as no opening balances.
                intAnfangsbestand = FbCmd.ExecuteScalar
            Catch ex As Exception
            End Try

            If intAnfangsbestand = 0 Then

                blEndbestandVorhanden = False

                ' Without a licence the flag is only set to False, and no booking dialog appears.
                If LizenzA Then

                    MsgBox("Die Anfangsbestände zum 01.01." & Date.Now.Year & " müssen eingebucht werden")

                    AnfangsBestand.ShowDialog()

                End If

            Else

                blEndbestandVorhanden = True

            End If

            ' Runs after the loaders have finished, so the schema changes and the data reads do
            ' not overlap on the shared connections.
            Nachinstallation()


            ' Called after Nachinstallation, which creates the UMS tables when they are absent.
            UmschlüsselungsTabellen_laden()

            ' The postcode load starts only now, as it shares FbCn with the steps above.
            Dim thrPLZ As Thread
            thrPLZ = New Thread(New ThreadStart(AddressOf PLZ_laden_Thread))
            thrPLZ.Start()

            ' ########################## Druckerdaten auslesen ########################

            strStandardDrucker = String.Empty
            Dim strDrucker As String
            ' A new PrintDocument's PrinterSettings point at the system default printer. The loop
            ' keeps the installed name that equals it, and strStandardDrucker stays empty when
            ' nothing matches.
            Dim PD As New PrintDocument
            For i = 0 To PrinterSettings.InstalledPrinters.Count - 1
                strDrucker = PrinterSettings.InstalledPrinters.Item(i)

                If strDrucker = PD.PrinterSettings.PrinterName Then
                    strStandardDrucker = strDrucker
                End If

            Next

            ' ################### Trialversion ist abgelaufen ???? ####################
            Dim dtFirst As Date = Nothing
            ' ####################### Secure Lizenz

            If Vollversion = False Then

                If blNetzwerkverbindung Then

                    Try
                        ' The licence end date is fetched only when the network flag is set, so
                        ' offline test versions skip the whole expiry check.
                        dtFirst = Lizenzende().ToString
                        Dim IntTageExp As Integer = 0
                        If Today <= dtFirst Then
                            ' DateDiff counts calendar days. For example, with the end date five
                            ' days away this gives 5 and takes the "< 20" prompt, on the end day
                            ' itself it gives 0 and takes the expiry path, and 20 or more shows
                            ' nothing.
                            IntTageExp = DateDiff("d", Today, dtFirst)
                            Select Case IntTageExp
                                Case 0
                                    MsgBox("Die Testzeit von " & My.Application.Info.ProductName & " ist abgelaufen")
                                    Registrierungsdialog.ShowDialog()
                                    ' Cancelling the registration dialog ends the program.
                                    ' Otherwise startup continues.
                                    If Registrierungsdialog.Abbruch = True Then End

                                Case Is < 20
                                    If MessageBox.Show("Die Testzeit von " & My.Application.Info.ProductName & " läuft in " & IntTageExp & " Tagen ab!" & vbNewLine & vbNewLine & "Soll ich den Registrierungsdialog aufrufen?", "Die Testzeit läuft ab...", MessageBoxButtons.YesNo) = DialogResult.Yes Then Registrierungsdialog.ShowDialog()

                            End Select
                        Else
                            MsgBox("Die Testzeit von " & My.Application.Info.ProductName & " ist abgelaufen")
                            Registrierungsdialog.ShowDialog()
                            If Registrierungsdialog.Abbruch = True Then End

                        End If
                        ' When the returned end date equals this fixed date, TV is set to 1378, so
                        ' the next start takes the full-version branch.
                        If dtFirst = "31.12.2050" Then
                            Try
                                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)  'Wege suchen
                                KeyName = BasisKey.Name
                                key = "TV"
                                My.Computer.Registry.SetValue(KeyName, key, 1378)
                                BasisKey.Close()
                            Catch ex As Exception
                            End Try

                        End If
                    Catch ex As Exception
                    End Try

                    ' The check is trimmed and lower-cased, so "Ja" or " ja " also ends the
                    ' program. It runs only while the network flag is set.
                    If Ist_Programm_gesperrt.ToString.Trim.ToLower = "ja" Then
                        MsgBox("Das Programm wurde durch den Beispielsoft Lizenz-Server gesperrt")
                        End
                    End If

                End If

            Else    ' Vollversion

                '______________________ !!! _______________________________

                If My.Computer.FileSystem.FileExists(strStartPfad & strXmlLizenzDateiName) Then ' nur für die ,NULL Maschinen
                    ' An existing XML licence file in the start path ends startup here and skips
                    ' the password prompt. strStartPfad carries its trailing separator, so the
                    ' file name joins directly.
                    Return
                End If


                strLiKey = ""
                Try
                    BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)        'Lizenzkey
                    KeyName = BasisKey.Name
                    key = "LiKey"
                    ' A missing value yields Nothing without an exception. Only a missing subkey
                    ' reaches the Catch and ends the program.
                    strLiKey = My.Computer.Registry.GetValue(KeyName, key, Nothing)
                    BasisKey.Close()
                Catch ex As Exception
                    MsgBox("Der Registrierungsschlüssel ist nicht vorhanden" & vbNewLine & vbNewLine & "Wenden Sie sich per Email an die Fa. Beispielsoft über info@beispielsoft.example")
                    End
                End Try

                ' At most three entries are allowed. For example, wrong answers at attempts 1, 2
                ' and 3 raise intVersuch to 4, and the next pass ends the program before the
                ' dialog opens again.
                Dim intVersuch As Integer
                intVersuch = 1
                Do
                    If intVersuch = 4 Then
                        MsgBox("Die Eingabe war wiederholt falsch. Das Programm wird beendet")
                        End
                    End If

                    MsgBox("Durch die Änderung des WelviRex-Registrierungssystems und zur Verbesserung der Programmsicherheit ist die einmalige Eingabe eines Kennworts notwendig" & vbNewLine & vbNewLine & "Das Kennwort wurde Ihnen per Email mitgeteilt")
                    frmDevKennwortDialog1.ShowDialog()

                    ' Not binds tighter than Or. The entry fails unless the trimmed text equals
                    ' the expected word, and the second test rejects an empty entry on its own.
                    If Not frmDevKennwortDialog1._strPw.ToString.Trim.Equals("WelviRex2016") Or frmDevKennwortDialog1._strPw.ToString.Trim.Equals(String.Empty) Then
                        MsgBox("Die Eingabe ist falsch (Versuch " & intVersuch & " von 3)")
                    Else
                        Exit Do
                    End If

                    intVersuch += 1
                Loop

                ' Reached only after a correct entry. The raw LiKey value read just above is
                ' handed to the XML writer.
                Dim clsXML As New ClsXmlReadWrite
                clsXML.XMLWriter(strLiKey)

            End If

        End Sub

        ''' <summary>
        ''' Runs on its own thread and fills two shared tables from the Fibu database, with
        ''' Table_Create_Fb_Fibu doing the query.
        ''' </summary>
        Private Sub Buchhaltung_laden()
            'Benötigte Daten zwischenspeichern
            BestandskontenTable = Table_Create_Fb_Fibu(strBuchhaltungskontenFb)

            AnfangsbestandTable = Table_Create_Fb_Fibu(strAnfangsBestandFb)
        End Sub

        ''' <summary>
        ''' Loads only the accounts table. AnfangsbestandTable keeps whatever value it already had.
        ''' </summary>
        Private Sub Buchhaltung_aktuelles_Jahr_laden()
            'Benötigte Daten zwischenspeichern
            BestandskontenTable = Table_Create_Fb_Fibu(strBuchhaltungskontenFb)
        End Sub

        ''' <summary>
        ''' Declares its own sql and adapter, so it does not overwrite the shared sql field used by
        ''' other steps while it runs. A failed Fill still assigns an empty table, so
        ''' tblVereinsdaten is never left unset by this method.
        ''' </summary>
        Friend Shared Sub Mitgliederdaten_laden_Thread()


            Dim sql As String = "SELECT * FROM " & strVereinsverzeichnisFb & " ORDER BY NAME ASC"

            Dim FbDa As New FbDataAdapter(sql, FbCn)

            Dim tblV As New DataTable(strVereinsverzeichnisFb)
            Try
                FbDa.Fill(tblV)
            Catch ex As Exception
            End Try

            tblVereinsdaten = tblV

        End Sub

        ''' <summary>
        ''' Probes the schema by running a SELECT and treats any exception as a missing table or
        ''' column. It then creates the three UMS tables in Fibu, or adds VEREINS_NR with the value
        ''' 'unbekannt' to two member tables.
        ''' </summary>
        Private Sub Nachinstallation()

            sql = "SELECT * FROM UMS_BESTAND"
            FbCmd = New FbCommand(sql, FbCnFibu)
            Try
                FbCmd.ExecuteNonQuery()
            Catch ex As Exception
                FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Bestand()
                FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Ertrag()
                FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Aufwand()
            End Try

            sql = "SELECT VEREINS_NR FROM " & strVereinsverzeichnisFb & ""
            FbCmd = New FbCommand(sql, FbCn)
            Try
                FbCmd.ExecuteNonQuery()
            Catch ex As Exception
                ' Each ALTER and UPDATE pair has its own Try. A failed ALTER skips its UPDATE but
                ' does not stop the second table's pair.
                sql = "ALTER TABLE " & strVereinsverzeichnisFb & " ADD VEREINS_NR BLOB SUB_TYPE TEXT DEFAULT 'unbekannt';"
                FbCmd = New FbCommand(sql, FbCn)
                Try
                    FbCmd.ExecuteNonQuery()
                    sql = "UPDATE " & strVereinsverzeichnisFb & " SET VEREINS_NR = " & "'unbekannt'" & ";"
                    FbCmd = New FbCommand(sql, FbCn)
                    FbCmd.ExecuteNonQuery()
                Catch ext As Exception
                End Try
                sql = "ALTER TABLE GELOE_DATENSAETZE ADD VEREINS_NR BLOB SUB_TYPE TEXT DEFAULT 'unbekannt';"
                FbCmd = New FbCommand(sql, FbCn)
                Try
                    FbCmd.ExecuteNonQuery()
                    sql = "UPDATE GELOE_DATENSAETZE SET VEREINS_NR = " & "'unbekannt'" & ";"
                    FbCmd = New FbCommand(sql, FbCn)
                    FbCmd.ExecuteNonQuery()
                Catch ext As Exception
                End Try
                ' The restart notice appears whenever the column probe failed, whether or not the
                ' ALTER statements succeeded.
                MsgBox("Es wurden Datenbankänderungen vorgenommen, die einen Neustart notwendig machen" & vbNewLine & vbNewLine & "Beenden Sie das Programm und starten Sie es neu")
            End Try

        End Sub


        ''' <summary>
        ''' PLZ_laden shows windows and uses sql, FbCmd, FbDa and FbCn as the main window does, so it
        ''' waits until the main window's handle belongs to its thread and then runs on that thread.
        ''' </summary>
        Private Sub PLZ_laden_Thread()

            ' InvokeRequired stays False until the form's handle exists, so the loop also waits
            ' for the handle and checks every 100 ms. Invoke then blocks this thread until
            ' PLZ_laden has finished on the UI thread.
            Do Until MainForm IsNot Nothing AndAlso MainForm.InvokeRequired
                Thread.Sleep(100)
            Loop
            MainForm.Invoke(New MethodInvoker(AddressOf PLZ_laden))
        End Sub

        Private Sub Mitgliederdaten_erste_Datensätze_laden()

            ' FIRST 5 is Firebird's row limit, so only the first five names in alphabetical order
            ' are loaded. It writes the shared sql, FbDa and tblVereinsdaten fields.
            sql = "SELECT FIRST 5 * FROM " & strVereinsverzeichnisFb & " ORDER BY NAME ASC"
            FbDa = New FbDataAdapter(sql, FbCn)
            tblVereinsdaten = New DataTable(strVereinsverzeichnisFb)
            Try
                FbDa.Fill(tblVereinsdaten)
            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Created together with the application object, so it is ready before the ping thread
        ''' starts.
        ''' </summary>
        Private WithEvents Inettest As New InternetTester

        ''' <summary>
        ''' Loops forever on the background thread. The HTTP test has a 5000 ms timeout, and the
        ''' ping is the fallback. A ping exception leaves the flag unchanged, unlike at startup.
        ''' </summary>
        Private Sub Anpingen()

            Do Until 1 = 0

                If Inettest.Test("www.google.de", 5000) Then
                    blNetzwerkverbindung = True
                Else

                    Try
                        If My.Computer.Network.Ping(strPingURLCynetor) Then
                            blNetzwerkverbindung = True
                        Else
                            blNetzwerkverbindung = False
                        End If
                    Catch ex As Exception
                    End Try

                End If

                ' One check every ten seconds plus the test's own duration. Readers of
                ' blNetzwerkverbindung see values that can be that old.
                Thread.Sleep(10000)

            Loop


        End Sub


        ''' <summary>
        ''' Returns a boxed Integer between 100000 and 999799.
        ''' </summary>
        Private Function Zufallswert() As Object

            Dim randNumber As Integer
            Dim max = 999799
            Dim min = 100000
            ' Randomize seeds Rnd from the system timer before each draw.
            Randomize()
            ' Rnd gives a value in [0, 1), so the span of 899800 times r plus 100000, truncated by
            ' Int, stays in range. For example, r = 0.5 gives 549900.
            randNumber = Int((max - min + 1) * Rnd() + min)
            Return randNumber

        End Function


        ' Derzeit nicht genutzt!
        Private Sub Copy_Tablestructure(ByVal CnString As String, ByVal NewTable As String, ByVal OldTable As String)

            ' The OleDb connection is held as Object, so Open and the later calls are late-bound.
            ' A failed Open only shows the message, and the command below then fails inside its
            ' own Try.
            Dim CN As Object = New OleDb.OleDbConnection(CnString)
            Try
                CN.Open()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' WHERE 1 = 2 matches no rows, so SELECT INTO copies only the column layout. Doubling
            ' "]" keeps bracketed table names intact.
            sql = "SELECT * INTO [" & Replace(NewTable, "]", "]]") & "] FROM [" & Replace(OldTable, "]", "]]") & "] " & "WHERE 1 = 2"
            Cmd = New OleDbCommand(sql, CN)
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
            Finally
                CN.Close()
            End Try
        End Sub


    End Class
End Namespace

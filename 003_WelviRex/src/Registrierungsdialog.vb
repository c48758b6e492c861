Option Compare Text

''' <summary>
''' Dialog that decides at load time whether the product already counts as registered. On
''' confirmation it writes registration values to the current user's registry, either after checking
''' a licence file (RadioButton1) or as a client (RadioButton2). Because Option Compare Text is set
''' above, every string comparison in the class ignores case.
''' </summary>
Public Class Registrierungsdialog
    Private ReadOnly RegCV As Integer
    Private ReadOnly myWebClient As Net.WebClient
    Private ReadOnly myresult As String = ""
    ''' <summary>
    ''' Starts True, so closing the window any way other than through cmdok reports a cancel.
    ''' Cmdok_Click clears it, Button1 sets it again, and Abbruch exposes it.
    ''' </summary>
    Private blabbruch As Boolean = True
    ''' <summary>
    ''' Registration level read from the "TV" value. It stays 0 when the registry read fails, which
    ''' the Load check treats as unregistered.
    ''' </summary>
    Private RegKeyTV As Integer = 0

    Private Sub Registrierungsdialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------------
        '   Für die Registrierung benötigte Werte aus der registry auslesen
        '-------------------------------------------------------------------------------------

        Try
            ' OpenSubKey returns Nothing when the subkey does not exist, so reading Name on the
            ' next line throws and the empty Catch keeps RegKeyTV at 0.
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
            KeyName = BasisKey.Name
            key = "TV"
            ' Registry.GetValue takes the full key path from BasisKey.Name. The default 2 applies
            ' when the key exists but has no "TV" value, and since 2 is below 1378 that case also
            ' lands in the unregistered branch.
            RegKeyTV = My.Computer.Registry.GetValue(KeyName, key, 2)
            BasisKey.Close()
        Catch ex As Exception
            ' Es existiert noch kein WelviRex key
            '=================================
        End Try

        '----------------------------------------------------------------------------------------
        '   Check ob bereits registriert und wenn, Lizenzdatei einlesen (falls erforderlich)
        '----------------------------------------------------------------------------------------

        If RegKeyTV < 1378 Then
            ' Vorerst kein Registrierung notwendig
            '=====================================
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            RadioButton1.Checked = False
            RadioButton2.Checked = False
            ' Both options start unchecked and cmdok stays disabled until one of the
            ' CheckedChanged handlers enables it, so the user must pick a registration type.
            cmdok.Enabled = False
        Else
            ' Es ist ein reg. Eintrag vorhanden
            '=================================
            If My.Computer.FileSystem.FileExists(strStartPfad & strXmlLizenzDateiName) Then
                '   Lizenzdatei gefunden
                '   --------------------
                RadioButton1.Enabled = True
                ' Setting Checked raises RadioButton1_CheckedChanged synchronously. That handler
                ' checks for the licence file again and enables cmdok, so the button is already
                ' enabled when PerformClick on the next line is called.
                RadioButton1.Checked = True
                cmdok.PerformClick()
            Else
                ' Die Lizenzdatei ist nicht vorhanden!
                '=================================
                RadioButton1.Enabled = True
                RadioButton2.Enabled = True
                RadioButton1.Checked = False
                RadioButton2.Checked = False
                cmdok.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets blabbruch back to True, because a failed connection attempt in Cmdok_Click leaves it
    ''' False while the dialog stays open.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '------------------------------------------------------------------------------------------------
        '   Button Schliessen
        '------------------

        blabbruch = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shows the information dialog modally through its default form instance; this dialog waits
    ''' until that one is closed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '------------------------------------------------------------------------------------------------
        '   Anzeige der Registrierungsinformationen
        '------------------------------------------------------------------------------------------------

        Registrierungsinformationen.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reads True after the close button or a window close. It reads False once Cmdok_Click has run
    ''' without ending the application, and the only path of that handler that returns is the one
    ''' where Ping reports no connection.
    ''' </summary>
    Public ReadOnly Property Abbruch() As Boolean
        Get
            '------------------------------------------------------------------------------------------------
            '   Read Only Property um festzustellen ob der Dialog ohne Registrierung geschlossen wurde
            '   (blabbruch) = True  -->  Dialog wurde mit Schliessen geschlossen
            '------------------------------------------------------------------------------------------------

            Return blabbruch

        End Get
    End Property

    ''' <summary>
    ''' Creates a fresh XmlDocument in the shared objXML field on every call and loads the licence
    ''' file from strStartPfad. Any load exception, such as a missing file or malformed XML, yields
    ''' False instead of propagating, and the caller then ends the application.
    ''' </summary>
    Private Function ObjXML_Load() As Boolean

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' globales XMLdokument erstellen und laden
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++
        objXML = New Xml.XmlDocument
        Try
            objXML.Load(strStartPfad & strXmlLizenzDateiName)
            ' -----------------------------------
            ObjXML_Load = True
        Catch ex As Exception
            ObjXML_Load = False
        End Try

    End Function

    ''' <summary>
    ''' Class-level field, where Dim means Private. ObjXML_Load fills it and Cmdok_Click's licence
    ''' check reads it; it is Nothing until the first load.
    ''' </summary>
    Dim objXML As Xml.XmlDocument

    Private Sub Cmdok_Click(sender As Object, e As EventArgs) Handles cmdok.Click
        '-----------------------------------------------------------------------------------------------------
        ' Registrierung des Produkts
        '=================================================
        ' Button Registrierung
        '---------------------
        Dim req As Boolean

        ' Cleared before anything else, so Abbruch reports that registration was attempted even if
        ' the connection check below fails and the dialog stays open.
        blabbruch = False

        req = Nothing

        Dim LiSnCon As String = ""
        Dim LiSnLiz As String = ""

        Dim RegCodeVariant As Integer

        Dim strXPath As String = ""

        ' Both branches write this 999 to "Registered Full Version SK". In the licence branch the
        ' variable is only set to 0 afterwards, so the order of writes matters: SK gets 999 and
        ' LFV gets 0.
        RegCodeVariant = 999

        ' Without a connection the handler only shows a message and returns without writing
        ' anything, so the user can try again.
        request = Ping()

        Me.Cursor = Cursors.WaitCursor

        If Not request Then
            '   Die Verbindung zum Norsania Server kann nicht hergestellt werden
            '===========================================================
            MsgBox("Die Verbindung zum Norsania Server kann nicht hergestellt werden")

        Else
            '===========================================================
            '   Die Verbindung zum Norsania Server konnte hergestellt werden
            '   Start Registierung
            '===========================================================

            If RadioButton1.Checked Then
                req = True
            Else
                req = False
            End If

            ' Select Case True runs the first Case whose value equals True. The licence branch
            ' therefore runs when RadioButton1 is checked, and Case Else covers RadioButton2.
            Select Case True
                Case req
                    '-----------------------------
                    'prüfen ob folg. Key vorhanden
                    '-----------------------------

                    Try
                        ' The stored licence key is decrypted right after reading. Any failure
                        ' here, including a missing subkey, is reported as error (0), and End
                        ' stops the whole application at once.
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
                        KeyName = BasisKey.Name

                        '+++++++++++++++++++++++++++++++++++++++++++++++++++++
                        ' Prüfen ob ein LiSn key vorhanden ist
                        '+++++++++++++++++++++++++++++++++++++++++++++++++++++

                        key = "LiKey"

                        ' Wert aus registry key holen
                        LiSnCon = Decrypt(My.Computer.Registry.GetValue(KeyName, key, Nothing))

                        'registry key freigeben
                        BasisKey.Close()
                    Catch ex As Exception
                        MsgBox("Es ist ein schwerwiegender Registrierungsfehler aufgetreten (0)" & vbNewLine & ex.Message)
                        End
                    End Try

                    ' kein Lizenzschlüssel gefunden --> Abbruch
                    '=======================================
                    If LiSnCon = Nothing Then
                        ' In VB a string compared with Nothing is also equal when it is empty, so
                        ' both a missing and an empty decrypted key stop here with error (1).
                        MsgBox("Es ist ein schwerwiegender Registrierungsfehler aufgetreten (1)")
                        End
                    Else
                        ' Lizenzdatei laden und Lizenzschlüssel auslesen
                        '----------------------------------------------------------
                        If ObjXML_Load() = False Then
                            MsgBox("Es ist ein schwerwiegender Registrierungsfehler aufgetreten (2)")
                            End
                        Else
                            ' The same name that builds the file path also forms the first XPath
                            ' step. The licence document's root element must carry that name,
                            ' followed by the element group and then the Lizenzschlüssel element.
                            strXPath = strXmlLizenzDateiName & "/" & strXmlLizenzElementgruppenName & "/"

                            Try
                                ' If no node matches, SelectSingleNode returns Nothing and
                                ' InnerText throws. The empty Catch leaves LiSnLiz unchanged, and
                                ' the comparison below then decides.
                                LiSnLiz = objXML.SelectSingleNode(strXPath & Lizenzschlüssel).InnerText.ToString
                            Catch ex As Exception
                            End Try

                            ' Liznummer mit der Datei vergleichen
                            '=====================================
                            If LiSnCon <> Decrypt(LiSnLiz) Then
                                ' The registry key was compared with the decrypted file value,
                                ' ignoring case under Option Compare Text; any difference ends the
                                ' application with error (3).
                                MsgBox("Es ist ein schwerwiegender Registrierungsfehler aufgetreten (3)")
                                End
                            End If
                        End If
                    End If

                    ' Registrierungswerte im current user registry key eintragen
                    '=======================================================
                    Try
                        ' Each write sits in its own Try, so a missing subkey only skips that
                        ' single value. BasisKey is opened read-only and serves only to obtain the
                        ' full path, because Registry.SetValue writes by path.
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)
                        KeyName = BasisKey.Name
                        key = "WelviRexTV"
                        My.Computer.Registry.SetValue(KeyName, key, 495)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)
                        KeyName = BasisKey.Name
                        key = My.Application.Info.AssemblyName & "CurrentVers"
                        My.Computer.Registry.SetValue(KeyName, key, My.Application.Info.Version.ToString)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)
                        KeyName = BasisKey.Name
                        key = "Registered Full Version SK"
                        My.Computer.Registry.SetValue(KeyName, key, RegCodeVariant)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try

                    ' open registry editor and set values
                    '====================================

                    Try
                        ' From here the values go under strRegKeyVerValKeys, the same key Load
                        ' reads "TV" from. Writing 1378 makes the next start take the registered
                        ' branch of the Load check.
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
                        KeyName = BasisKey.Name
                        key = "TV"
                        My.Computer.Registry.SetValue(KeyName, key, 1378)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
                        KeyName = BasisKey.Name
                        key = "CKey"
                        My.Computer.Registry.SetValue(KeyName, key, 3)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
                        KeyName = BasisKey.Name
                        key = "LFV"
                        ' Reset after "Registered Full Version SK" has already received 999, so
                        ' the licence branch stores LFV as 0 while the client branch stores 1.
                        RegCodeVariant = 0
                        My.Computer.Registry.SetValue(KeyName, key, RegCodeVariant)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try

                    ' löschen der Textboxen nach erfolgtem Eintrag
                    '------------------------------------------------------
                    For Each tbox As Control In Me.Controls
                        ' Me.Controls holds only the form's direct children, so text boxes inside
                        ' panels or group boxes are not cleared.
                        If (TypeOf tbox Is TextBox) Then
                            tbox.Text = String.Empty
                        End If
                    Next

                ' Client registration skips the licence file and registry key checks entirely and
                ' writes LFV 1 and RegCV 345678.
                Case Else
                    ' Registrierung als WelviRex Client
                    '===============================================

                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
                        KeyName = BasisKey.Name
                        key = "LFV"
                        My.Computer.Registry.SetValue(KeyName, key, 1)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
                        KeyName = BasisKey.Name
                        key = "RegCV"
                        My.Computer.Registry.SetValue(KeyName, key, 345678)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try

                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)
                        KeyName = BasisKey.Name
                        key = "WelviRexTV"
                        My.Computer.Registry.SetValue(KeyName, key, 495)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(RKeyAKS)
                        KeyName = BasisKey.Name
                        key = "Registered Full Version SK"
                        ' RegCodeVariant is never reassigned in this branch, so the value written
                        ' here is 999.
                        My.Computer.Registry.SetValue(KeyName, key, RegCodeVariant)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try

                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
                        KeyName = BasisKey.Name
                        key = "TV"
                        My.Computer.Registry.SetValue(KeyName, key, 1378)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
                        KeyName = BasisKey.Name
                        ' Unlike the licence branch, the version value goes under
                        ' strRegKeyVerValKeys rather than RKeyAKS.
                        key = My.Application.Info.AssemblyName & "CurrentVers"
                        My.Computer.Registry.SetValue(KeyName, key, My.Application.Info.Version.ToString)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
                    Try
                        BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
                        KeyName = BasisKey.Name
                        key = "CKey"
                        My.Computer.Registry.SetValue(KeyName, key, 3)
                        BasisKey.Close()
                    Catch ex As Exception
                    End Try
            End Select
            ' Both branches end here. End stops the application immediately, so the new registry
            ' values only take effect when WelviRex is started again.
            MsgBox("Zum Abschluss der Registrierung muss WelviRex neu gestartet werden!")
            End
        End If

    End Sub

    ''' <summary>
    ''' Raised on both check and uncheck, but only the checked case is handled. Resetting
    ''' sender.checked to False raises the event again, which then does nothing, and cmdok stays
    ''' disabled until the file exists. Because sender is Object, checked is resolved by late
    ''' binding.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' existiert die Lizenzdatei
        '--------------------------

        If sender.checked = True Then
            If Not My.Computer.FileSystem.FileExists(strStartPfad & strXmlLizenzDateiName) Then
                MsgBox("Die Lizenzdatei ist nicht vorhanden" & vbNewLine & vbNewLine &
                       "Kopieren Sie die Datei in das Verzeichnis: " & strStartPfad & vbNewLine &
                       "und starten Sie das Programm neu")
                sender.checked = False
                cmdok.Enabled = False
            Else
                '   Lizenzdatei gefunden
                '   --------------------
                cmdok.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Client registration needs no file, so checking this option alone enables cmdok.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If sender.checked = True Then
            cmdok.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent creates the radio buttons and cmdok that the Load handler configures.
    ''' </summary>
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub
End Class

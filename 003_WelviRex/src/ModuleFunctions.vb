Option Compare Text

Imports System.Security.Cryptography
Imports WinSCP
Imports Microsoft.Win32
Imports System.Management
Imports System.Reflection
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Services
Imports System.Data.OleDb
Imports System.Net
Imports System.Text
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports System.IO
Imports System.Text.RegularExpressions


Module ModuleFunctions
    ''' <summary>
    ''' Holds the DataView that Dv_build last returned; Dv_build replaces it on each successful call
    ''' and leaves it untouched when the fill fails.
    ''' </summary>
    Public dv As DataView
    ''' <summary>
    ''' Dv_build creates a new DataSet here on every call, so the table behind an earlier view is no
    ''' longer referenced from this field after the next call.
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' Each PHP helper below assigns a new WebClient here before its request, so the field only
    ''' ever holds the client of the most recent call.
    ''' </summary>
    Private myWebClient As WebClient
    Private ReadOnly sb As StringBuilder
    ''' <summary>
    ''' Receives the response body of Php_get_ftp and Php_get_LIZENZENDE; a failed download leaves
    ''' the previous body in place, but those methods then return an empty string rather than this
    ''' field.
    ''' </summary>
    Private myresult As String = ""
    ''' <summary>
    ''' Shared by Table_Create_Fb and Selection_Table_Create_Fb: each call points it at a new
    ''' DataTable, so a table returned earlier is not changed by a later call.
    ''' </summary>
    Private Ta As DataTable = Nothing
    Private ReadOnly HKLM64 As RegistryKey = Nothing
    Private ReadOnly rk2 As RegistryKey = Nothing

    ''' <summary>
    ''' IsInstalled maps each member to the matching .Application ProgID and checks whether that
    ''' ProgID is registered under HKEY_CLASSES_ROOT.
    ''' </summary>
    Public Enum MSApplications
        WORD
        ACCESS
        EXCEL
    End Enum

    ' Formulare Hintergrundfarbe anpassen
    Public Sub HintergrundFarbe_anpassen(ByVal MyFormular As Form)

        ' Paints a form in a dark scheme: the form and container surfaces get RGB 47,47,50, text
        ' and list inputs get clrHintergrund, buttons WhiteSmoke, and labels and check boxes
        ' clrTextfarbe. Nesting is followed through fixed, hand-written levels, not recursion:
        ' top-level group boxes, split containers and tab controls, then inside tab pages their
        ' split panels, group boxes and one more level of tab controls. Controls below those
        ' levels keep their colours, so a new container depth needs its own branch. In every chain
        ' the first matching TypeOf wins.
        Dim hintergrund = Color.FromArgb(47, 47, 50)
        MyFormular.BackColor = hintergrund
        ' Only the form's direct children are visited here; each ElseIf branch below decides how
        ' far into that child's own Controls collection the colouring goes.
        For Each ctl As Control In MyFormular.Controls
            If TypeOf ctl Is System.Windows.Forms.TextBox Then
                ctl.BackColor = clrHintergrund
            ElseIf TypeOf ctl Is ComboBox Then
                ctl.BackColor = clrHintergrund
            ElseIf TypeOf ctl Is RichTextBox Then
                ctl.BackColor = clrHintergrund
            ElseIf TypeOf ctl Is ListView Then
                ctl.BackColor = clrHintergrund
            ElseIf TypeOf ctl Is Button Then
                ' Buttons get the light WhiteSmoke face instead of the dark surface, and this
                ' holds at every depth handled below.
                ctl.BackColor = Color.WhiteSmoke
            ElseIf TypeOf ctl Is Label Then
                ctl.ForeColor = clrTextfarbe
            ElseIf TypeOf ctl Is CheckBox Then
                ctl.ForeColor = clrTextfarbe
            ElseIf TypeOf ctl Is SplitContainer Then
                ' A top-level split container colours itself and its two panels, but the controls
                ' placed inside those panels are not visited.
                ctl.ForeColor = clrTextfarbe
                ctl.BackColor = hintergrund
                Dim oSplitter As SplitContainer
                oSplitter = ctl
                For i = 0 To oSplitter.Controls.Count - 1
                    oSplitter.Controls(i).ForeColor = clrTextfarbe
                    oSplitter.Controls(i).BackColor = hintergrund
                Next
            ElseIf TypeOf ctl Is TabControl Then
                Dim MyTabControl1 As TabControl
                MyTabControl1 = ctl
                ' Each tab page gets the dark surface, then its controls are coloured by the same
                ' type rules as the form, plus deeper handling for split containers, group boxes
                ' and nested tab controls.
                For i = 0 To MyTabControl1.TabCount - 1
                    MyTabControl1.TabPages(i).BackColor = hintergrund
                    MyTabControl1.ForeColor = clrTextfarbe 'Textfarbe der Tabnamen
                    'Tabcontrol Details
                    For Each ctl3 As Control In MyTabControl1.TabPages(i).Controls
                        If TypeOf ctl3 Is System.Windows.Forms.TextBox Then
                            ctl3.BackColor = clrHintergrund
                        ElseIf TypeOf ctl3 Is ComboBox Then
                            ctl3.BackColor = clrHintergrund
                        ElseIf TypeOf ctl3 Is RichTextBox Then
                            ctl3.BackColor = clrHintergrund
                        ElseIf TypeOf ctl3 Is ListView Then
                            ctl3.BackColor = clrHintergrund
                        ElseIf TypeOf ctl3 Is Button Then
                            ctl3.BackColor = Color.WhiteSmoke
                        ElseIf TypeOf ctl3 Is Label Then
                            ctl3.ForeColor = clrTextfarbe
                        ElseIf TypeOf ctl3 Is CheckBox Then
                            ctl3.ForeColor = clrTextfarbe
                        ElseIf TypeOf ctl3 Is SplitContainer Then
                            Dim oSplitter As SplitContainer
                            oSplitter = ctl3
                            oSplitter.BackColor = hintergrund
                            oSplitter.ForeColor = clrTextfarbe
                            ' Every child of a split container on a tab page first gets the dark
                            ' surface; the type tests below then override it where they match.
                            For Each ctl4 As Control In oSplitter.Controls
                                ctl4.BackColor = hintergrund
                                If TypeOf ctl4 Is System.Windows.Forms.TextBox Then
                                    ctl4.BackColor = clrHintergrund
                                ElseIf TypeOf ctl4 Is ComboBox Then
                                    ctl4.BackColor = clrHintergrund
                                ElseIf TypeOf ctl4 Is RichTextBox Then
                                    ctl4.BackColor = clrHintergrund
                                ElseIf TypeOf ctl4 Is ListView Then
                                    ctl4.BackColor = clrHintergrund
                                ElseIf TypeOf ctl4 Is Button Then
                                    ctl4.BackColor = Color.WhiteSmoke
                                ElseIf TypeOf ctl4 Is Label Then
                                    ctl4.ForeColor = clrTextfarbe
                                ElseIf TypeOf ctl4 Is CheckBox Then
                                    ctl4.ForeColor = clrTextfarbe
                                ElseIf TypeOf ctl4 Is SplitterPanel Then
                                    Dim MyPanel As SplitterPanel
                                    MyPanel = ctl4
                                    MyPanel.BackColor = hintergrund
                                    MyPanel.ForeColor = clrTextfarbe
                                    For Each ctlX As Control In MyPanel.Controls
                                        If TypeOf ctlX Is System.Windows.Forms.TextBox Then
                                            ctlX.BackColor = clrHintergrund
                                        ElseIf TypeOf ctlX Is ComboBox Then
                                            ctlX.BackColor = clrHintergrund
                                        ElseIf TypeOf ctlX Is RichTextBox Then
                                            ctlX.BackColor = clrHintergrund
                                        ElseIf TypeOf ctlX Is ListView Then
                                            ctlX.BackColor = clrHintergrund
                                        ElseIf TypeOf ctlX Is Button Then
                                            ctlX.BackColor = Color.WhiteSmoke
                                        ElseIf TypeOf ctlX Is Label Then
                                            ctlX.ForeColor = clrTextfarbe
                                        ElseIf TypeOf ctlX Is CheckBox Then
                                            ctlX.ForeColor = clrTextfarbe
                                        End If
                                    Next

                                End If
                            Next
                        ElseIf TypeOf ctl3 Is Label Then
                            If Mid(ctl3.Name, 1, 1) = "_" Then
                                ctl3.BackColor = Color.Black
                            Else
                                ctl3.BackColor = hintergrund
                                ctl3.ForeColor = clrTextfarbe
                            End If

                        ElseIf TypeOf ctl3 Is GroupBox Then
                            Dim oGroupBox As GroupBox
                            oGroupBox = ctl3
                            oGroupBox.BackColor = hintergrund
                            oGroupBox.ForeColor = clrTextfarbe
                            ' Controls in a group box on a tab page that match none of the listed
                            ' types get both the dark surface and the text colour.
                            For Each ctl4 As Control In oGroupBox.Controls
                                If TypeOf ctl4 Is System.Windows.Forms.TextBox Then
                                    ctl4.BackColor = clrHintergrund
                                ElseIf TypeOf ctl4 Is ComboBox Then
                                    ctl4.BackColor = clrHintergrund
                                ElseIf TypeOf ctl4 Is RichTextBox Then
                                    ctl4.BackColor = clrHintergrund
                                ElseIf TypeOf ctl4 Is ListView Then
                                    ctl4.BackColor = clrHintergrund
                                ElseIf TypeOf ctl4 Is Button Then
                                    ctl4.BackColor = Color.WhiteSmoke
                                ElseIf TypeOf ctl4 Is Label Then
                                    ctl4.ForeColor = clrTextfarbe
                                ElseIf TypeOf ctl4 Is CheckBox Then
                                    ctl4.ForeColor = clrTextfarbe
                                Else
                                    ctl4.BackColor = hintergrund
                                    ctl4.ForeColor = clrTextfarbe
                                End If
                            Next
                        ElseIf TypeOf ctl3 Is TabControl Then
                            ' The nested tab control is held as Object, so TabCount, TabPages and
                            ' the colour properties below are resolved by late binding at run
                            ' time.
                            Dim MyTabControl2 As Object = ctl3
                            For ci As Integer = 0 To MyTabControl2.TabCount - 1
                                MyTabControl2.TabPages(ci).BackColor = hintergrund
                                MyTabControl2.ForeColor = clrTextfarbe
                                For Each ctl5 As Object In MyTabControl2.TabPages(ci).Controls
                                    If TypeOf ctl5 Is System.Windows.Forms.TextBox Then
                                        ctl5.BackColor = clrHintergrund
                                    ElseIf TypeOf ctl5 Is ComboBox Then
                                        ctl5.BackColor = clrHintergrund
                                    ElseIf TypeOf ctl5 Is RichTextBox Then
                                        ctl5.BackColor = clrHintergrund
                                    ElseIf TypeOf ctl5 Is ListView Then
                                        ctl5.BackColor = clrHintergrund
                                    ElseIf TypeOf ctl5 Is Button Then
                                        ctl5.BackColor = Color.WhiteSmoke
                                    ElseIf TypeOf ctl5 Is CheckBox Then
                                        ctl5.ForeColor = clrTextfarbe
                                    ElseIf TypeOf ctl5 Is Label Then
                                        ctl5.ForeColor = clrTextfarbe
                                        ' Labels at this depth always get the text colour; a name
                                        ' starting with an underscore makes the background black
                                        ' instead of dark, e.g. a label named _Titel ends up black
                                        ' and one named Titel dark.
                                        If Mid(ctl5.Name, 1, 1) = "_" Then
                                            ctl5.BackColor = Color.Black
                                        Else
                                            ctl5.BackColor = hintergrund
                                        End If
                                    ElseIf TypeOf ctl5 Is GroupBox Then
                                        Dim oGroupBox As GroupBox
                                        oGroupBox = ctl5
                                        oGroupBox.BackColor = hintergrund
                                        oGroupBox.ForeColor = clrTextfarbe
                                        For Each ctl4 As Control In oGroupBox.Controls
                                            If TypeOf ctl4 Is System.Windows.Forms.TextBox Then
                                                ctl4.BackColor = clrHintergrund
                                            ElseIf TypeOf ctl4 Is ComboBox Then
                                                ctl4.BackColor = clrHintergrund
                                            ElseIf TypeOf ctl4 Is RichTextBox Then
                                                ctl4.BackColor = clrHintergrund
                                            ElseIf TypeOf ctl4 Is ListView Then
                                                ctl4.BackColor = clrHintergrund
                                            ElseIf TypeOf ctl4 Is Button Then
                                                ctl4.BackColor = Color.WhiteSmoke
                                            ElseIf TypeOf ctl4 Is Label Then
                                                ctl4.ForeColor = clrTextfarbe
                                            ElseIf TypeOf ctl4 Is CheckBox Then
                                                ctl4.ForeColor = clrTextfarbe
                                            Else
                                                ctl4.BackColor = hintergrund
                                            End If
                                        Next
                                    Else
                                        ' Any other control type on a nested tab page, panels
                                        ' included, gets only the dark surface; its own children
                                        ' are not visited.
                                        ctl5.BackColor = hintergrund
                                    End If
                                Next
                            Next
                        Else
                            ' Tab-page controls of any other type, such as panels, take both the
                            ' dark surface and the text colour, but their own children keep their
                            ' colours.
                            ctl3.BackColor = hintergrund
                            ctl3.ForeColor = clrTextfarbe
                        End If
                    Next
                Next
            ElseIf TypeOf ctl Is GroupBox Then
                ' A top-level group box colours its direct children; those of unlisted types get
                ' only the dark surface, and their own children are not reached.
                Dim oGroupBox As GroupBox : oGroupBox = ctl
                oGroupBox.BackColor = hintergrund
                oGroupBox.ForeColor = clrTextfarbe
                For Each ctl1 As Control In oGroupBox.Controls
                    If TypeOf ctl1 Is System.Windows.Forms.TextBox Then
                        ctl1.BackColor = clrHintergrund
                    ElseIf TypeOf ctl1 Is ComboBox Then
                        ctl1.BackColor = clrHintergrund
                    ElseIf TypeOf ctl1 Is RichTextBox Then
                        ctl1.BackColor = clrHintergrund
                    ElseIf TypeOf ctl1 Is ListView Then
                        ctl1.BackColor = clrHintergrund
                    ElseIf TypeOf ctl1 Is Button Then
                        ctl1.BackColor = Color.WhiteSmoke
                    ElseIf TypeOf ctl1 Is Label Then
                        ctl1.ForeColor = clrTextfarbe
                    ElseIf TypeOf ctl1 Is CheckBox Then
                        ctl1.ForeColor = clrTextfarbe
                    Else
                        ctl1.BackColor = hintergrund
                    End If
                Next
            End If
        Next

    End Sub

    '-----------------------------------------------------------------------------------------------
    Public Function Dv_build(ByVal Filename As String,
                             Optional _year As Integer = 0) As Object

        ' Loads the bookings table named by strBuchhaltungskontenFb from FbCnFibu into a new
        ' DataSet under the table name passed as Filename and returns its DefaultView, which is
        ' also stored in dv. With _year 0 every row is loaded; with a positive year Y the filter
        ' keeps rows whose Belegdatum falls after the last day of Y-1, up to and including the
        ' last day of Y, written as quoted yyyy-12-31 literals. A failed fill returns Nothing and
        ' leaves dv as it was.
        Dim _year_minus_1 As String = "'" & (_year - 1) & "-12-31'"
        Dim _year_normal As String = "'" & _year & "-12-31'"

        Select Case _year
            Case 0
                sql = "Select * From " & strBuchhaltungskontenFb & ""
            Case Is > 0
                sql = "Select * From " & strBuchhaltungskontenFb & " WHERE Belegdatum > " & _year_minus_1 & " AND Belegdatum <= " & _year_normal & ""
        End Select


        'FbConnection
        FbDa = New FbDataAdapter(sql, FbCnFibu)
        ds = New DataSet
        Try
            ' Fill opens and closes FbCnFibu by itself when the connection is closed; the result
            ' table gets the name passed as Filename, which is why the DefaultView lookup below
            ' uses that same name.
            FbDa.Fill(ds, Filename)
        Catch ex As Exception
            Return Nothing
        End Try
        dv = ds.Tables(Filename).DefaultView
        Return dv

    End Function

    ' PLZ laden
    Public Sub PLZ_laden()
        ' Makes sure postcode data exists and caches the whole POSTLEITZAHLEN table in the shared
        ' tblPLZ. When the first query's scalar (first column of the first row) reads as 0,
        ' PLZ_migrieren runs before loading; any error in that check is ignored and the load still
        ' runs.
        sql = "SELECT * FROM Postleitzahlen"
        FbCmd = New FbCommand(sql, FbCn)
        Try
            Dim retval As Object = FbCmd.ExecuteScalar
            If retval = 0 Then
                PLZ_migrieren()
            End If
        Catch ex As Exception
        End Try
        ' tblPLZ is replaced by an empty table before the fill, so after a failed fill callers see
        ' zero rows rather than Nothing or stale data.
        tblPLZ = New DataTable
        sql = "SELECT * FROM POSTLEITZAHLEN"
        FbDa = New FbDataAdapter(sql, FbCn)
        Try
            FbDa.Fill(tblPLZ)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first ORT whose PLZ matches the typed text as a prefix. The pattern is cut to
    ''' five characters: 123 becomes 123%, 1234 becomes 1234%, and 12345 stays 12345, so a full
    ''' postcode is matched exactly and longer input is truncated. No match or a query error leaves
    ''' Ort empty and yields the fixed German not-found text, which callers receive instead of an
    ''' empty string.
    ''' </summary>
    Public Function Ort_aus_PLZ_suchen(ByVal txt As String) As String
        col1 = "PLZ" : col2 = "ORT" : Dim Ort As String = ""
        sql = "SELECT ORT FROM POSTLEITZAHLEN WHERE PLZ LIKE @PLZ"
        FbCmd = New FbCommand(sql, FbCn)
        FbCmd.Parameters.AddWithValue("@PLZ", Left(txt & "%", 5))
        Try
            Ort = FbCmd.ExecuteScalar
        Catch ex As Exception
        End Try
        If Not String.IsNullOrEmpty(Ort) Then
            Return Ort
        Else
            Return "Keinen Ortseintrag gefunden"
        End If
    End Function

    ''' <summary>
    ''' Restores the club database SKO.FDB under strStartPfad from the single backup file placed in
    ''' Resources\Datensicherung\RestoreVerein. An empty or missing folder returns silently; more
    ''' than one file shows a message and ends the whole application with End. After the user
    ''' confirms, FbRestore runs with the credentials from My.Settings, and only a restore that does
    ''' not throw moves the backup into BackupsVerein, so a failed restore leaves the file in place
    ''' for another try. Restore_Fibu repeats these steps for the bookkeeping database, so keep the
    ''' two in step when changing either.
    ''' </summary>
    Public Sub Restore_Verein()
        Dim rst As New FbRestore
        Dim cs As New FbConnectionStringBuilder
        cs.UserID = My.Settings.FbBenutzer
        cs.Password = My.Settings.FbPasswort
        cs.Database = strStartPfad & "SKO.FDB"
        rst.ConnectionString = cs.ToString

        Dim files() As String = Nothing

        Try
            ' A missing folder makes GetFiles throw, and the Catch below then returns just as
            ' quietly as for an empty folder.
            files = Directory.GetFiles(strStartPfad & "Resources\Datensicherung\RestoreVerein")

            ' Exactly one file is expected; End stops the application at once, so the user has to
            ' clear the folder and start the program again.
            Select Case files.Length
                Case 0
                    Exit Sub
                Case Is > 1
                    MsgBox("Der Ordner " & strStartPfad & "Resources\Datensicherung\RestoreVerein enthält mehr als eine Backupdatei" & vbNewLine &
                          vbNewLine & "Entfernen Sie alle Dateien mit Ausnahme der gewünschten Rücksicherungsdatei und starten Sie das Programm neu")
                    End
            End Select
        Catch ex As Exception
            Exit Sub
        End Try

        Dim name As String
        Dim info As IO.FileInfo

        name = My.Computer.FileSystem.GetName(files(0))
        info = My.Computer.FileSystem.GetFileInfo(files(0))

        ' The prompt names the file and its last write time; MessageBoxOptions.DefaultDesktopOnly
        ' shows it on the default desktop, and Yes is the default button, so pressing Enter
        ' confirms the overwrite.
        If MessageBox.Show("Wollen Sie die Vereins-Datenbank unwiderruflich mit der Sicherungsdatei " & name & " vom " & info.LastWriteTime & " überschreiben ?", _
                           "Achtung", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button1, _
                           MessageBoxOptions.DefaultDesktopOnly, _
                           False) = DialogResult.No Then Exit Sub

        Try
            ' The backup file is added with 2048 as its length argument; an error while adding it
            ' is swallowed here.
            rst.BackupFiles.Add(New FbBackupFile(files(0), 2048))
        Catch ex As Exception

        End Try
        ' Verbose makes the restore report its progress, and the recreated database uses a page
        ' size of 4096 bytes.
        rst.Verbose = True
        rst.PageSize = 4096
        rst.Options = FbRestoreFlags.Create
        rst.Options = FbRestoreFlags.Replace

        Try
            rst.Execute()
            ' The move helper shows the final success or failure message, so the reported result
            ' covers both the restore and the file move.
            Backupfile_verschieben_Verein(name, strStartPfad & "Resources\Datensicherung")
        Catch ex As Exception
            MsgBox("Die Datenrücksicherung ist fehlgeschlagen")
        End Try
        rst = Nothing
    End Sub
    ''' <summary>
    ''' Same sequence as Restore_Verein, but for SKO_FIBU.FDB with the RestoreFibu and BackupsFibu
    ''' folders and bookkeeping wording in the prompt.
    ''' </summary>
    Public Sub Restore_Fibu()
        Dim rst As New FbRestore
        Dim cs As New FbConnectionStringBuilder
        cs.UserID = My.Settings.FbBenutzer
        cs.Password = My.Settings.FbPasswort
        cs.Database = strStartPfad & "SKO_FIBU.FDB"
        rst.ConnectionString = cs.ToString

        Dim files() As String = Nothing

        Try
            files = Directory.GetFiles(strStartPfad & "Resources\Datensicherung\RestoreFibu")

            Select Case files.Length
                Case 0
                    Exit Sub
                Case Is > 1
                    MsgBox("Der Ordner " & strStartPfad & "Resources\Datensicherung\RestoreFibu enthält mehr als eine Backupdatei" & vbNewLine &
                          vbNewLine & "Entfernen Sie alle Dateien mit Ausnahme der gewünschten Rücksicherungsdatei und starten Sie das Programm neu")
                    End
            End Select
        Catch ex As Exception
            Exit Sub
        End Try

        Dim name As String
        Dim info As IO.FileInfo

        name = My.Computer.FileSystem.GetName(files(0))
        info = My.Computer.FileSystem.GetFileInfo(files(0))

        If MessageBox.Show("Wollen Sie die Buchhaltungs-Datenbank unwiderruflich mit der Sicherungsdatei " & name & " vom " & info.LastWriteTime & " überschreiben ?", _
                           "Achtung", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button1, _
                           MessageBoxOptions.DefaultDesktopOnly, _
                           False) = DialogResult.No Then Exit Sub

        Try
            rst.BackupFiles.Add(New FbBackupFile(files(0), 2048))
        Catch ex As Exception

        End Try
        rst.Verbose = True
        rst.PageSize = 4096
        rst.Options = FbRestoreFlags.Create
        rst.Options = FbRestoreFlags.Replace

        Try
            rst.Execute()
            ' As in Restore_Verein, the move helper reports success, and it is only reached when
            ' Execute did not throw.
            Backupfile_verschieben_Fibu(name, strStartPfad & "Resources\Datensicherung")
        Catch ex As Exception
            MsgBox("Die Datenrücksicherung ist fehlgeschlagen")
        End Try
        rst = Nothing

    End Sub
    Public Function GetUserName() As String
        Dim winp As New WindowsPrincipal(WindowsIdentity.GetCurrent)

        Dim s As String = winp.Identity.Name
        Return s.Substring(s.IndexOf("\") + 1)
    End Function
    ''' <summary>
    ''' Writes txt through a new ClsXmlReadWrite instance; no reader or writer state is kept in this
    ''' module between calls.
    ''' </summary>
    Public Sub Xml_schreiben(ByVal txt As String)
        ' Update XML Datei
        Dim oXml As ClsXmlReadWrite = New ClsXmlReadWrite
        oXml.XMLWriter(txt)
    End Sub
    ''' <summary>
    ''' Returns False when objXML_Load reports failure, and only then skips XMLReader; otherwise it
    ''' runs the reader and returns True.
    ''' </summary>
    Public Function Xml_lesen() As Boolean
        Dim oXml As ClsXmlReadWrite = New ClsXmlReadWrite
        If Not oXml.objXML_Load Then
            Return False
        End If
        oXml.XMLReader()
        Return True
    End Function
    ''' <summary>
    ''' Moves a restored backup from RestoreVerein into BackupsVerein by copying with overwrite and
    ''' then deleting the source, clearing the read-only flag before the delete because Windows
    ''' refuses to delete read-only files. Any failure in these steps shows the failure text plus
    ''' the exception message, even though the restore itself has already run.
    ''' </summary>
    Private Sub Backupfile_verschieben_Verein(ByVal file As String, ByVal path As String)
        Try

            ' Overwrite is True, so a file of the same name already in BackupsVerein is replaced.
            My.Computer.FileSystem.CopyFile(path & "\RestoreVerein\" & file, path & "\BackupsVerein\" & file, True)
            Try
                ' Clearing the flag on the source may fail without stopping the move; the Kill
                ' below then decides whether the delete succeeds.
                RemoveWriteProtection(path & "\RestoreVerein\" & file)
            Catch ex As Exception

            End Try
            Kill(path & "\RestoreVerein\" & file)
            ' The copy can carry the read-only attribute over from the source, so the flag is
            ' cleared on the kept copy as well.
            RemoveWriteProtection(path & "\BackupsVerein\" & file)
            MsgBox("Die Datenrücksicherung der Vereinsdaten war erfolgreich")
        Catch ex As Exception
            MsgBox("Die Datenrücksicherung der Vereinsdaten ist fehlgeschlagen")
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same move as Backupfile_verschieben_Verein, between RestoreFibu and BackupsFibu, with
    ''' bookkeeping wording in its messages.
    ''' </summary>
    Private Sub Backupfile_verschieben_Fibu(ByVal file As String, ByVal path As String)
        Try

            My.Computer.FileSystem.CopyFile(path & "\RestoreFibu\" & file, path & "\BackupsFibu\" & file, True)
            Try
                RemoveWriteProtection(path & "\RestoreFibu\" & file)
            Catch ex As Exception

            End Try
            Kill(path & "\RestoreFibu\" & file)
            RemoveWriteProtection(path & "\BackupsFibu\" & file)
            MsgBox("Die Datenrücksicherung der Fibu-Daten war erfolgreich")
        Catch ex As Exception
            MsgBox("Die Datenrücksicherung der Fibu-Daten ist fehlgeschlagen")
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears only the ReadOnly bit and keeps all other attributes: Xor is applied only when the
    ''' bit is set, e.g. ReadOnly plus Archive (1 + 32 = 33) becomes 32. Returns False only when
    ''' reading or writing the attributes throws; a file that was not read-only returns True
    ''' unchanged.
    ''' </summary>
    Public Function RemoveWriteProtection(ByVal sFile As String) As Boolean

        'this will remove the write protection from a selected file
        'make sure to include .filename extension

        Dim bReturn As Boolean = True

        ' Create the FileInfo object.
        Dim thisFile As New FileInfo(sFile)

        With thisFile
            Try
                'use bitwise comparison to remove ReadOnly attribute from existing attribute state
                If (.Attributes And FileAttributes.ReadOnly) Then .Attributes = .Attributes Xor FileAttributes.ReadOnly
            Catch
                bReturn = False
            End Try
        End With

        Return bReturn
    End Function
    ''' <summary>
    ''' Writes a Firebird backup of the club database into Resources\Datensicherung\BackupsVerein,
    ''' creating that folder, its RestoreVerein sibling and a top-level Datensicherung folder when
    ''' missing. The file name is a fixed prefix plus the Now_umwandeln stamp plus .fbk. With
    ''' blUpload the finished file is passed on by BackUpsHochladen, and mldgAnzeigen decides
    ''' whether the success message appears; errors always produce a message.
    ''' </summary>
    Public Sub Backup_Verein(mldgAnzeigen As Boolean, Optional blUpload As Boolean = False)
        Dim strJahr As String = Date.Now.Year
        Dim strMonat As String = Date.Now.Month
        Dim strTag As String = Date.Now.Day
        Dim zeitstempel As String = ""
        Dim backpfile As String = "" : Dim msg As String = ""
        If strMonat.Trim.Length = 1 Then strMonat = "0" & strMonat
        If strTag.Trim.Length = 1 Then strTag = "0" & strTag
        ' Now_umwandeln supplies the part that makes each file name distinct, e.g.
        ' _dd_MM_yyyy_HH_mm_ss for a culture whose date and time use dots and colons.
        zeitstempel = Now_umwandeln()
        Dim backup As FbBackup
        With My.Computer.FileSystem
            If Not .DirectoryExists(strStartPfad & "Datensicherung") Then .CreateDirectory(strStartPfad & "Datensicherung")
            ' CreateDirectory also builds missing parent folders, so Resources\Datensicherung does
            ' not have to exist beforehand.
            If Not .DirectoryExists(strStartPfad & "Resources\Datensicherung\BackupsVerein") Then .CreateDirectory(strStartPfad & "Resources\Datensicherung\BackupsVerein")
            If Not .DirectoryExists(strStartPfad & "Resources\Datensicherung\RestoreVerein") Then .CreateDirectory(strStartPfad & "Resources\Datensicherung\RestoreVerein")
        End With

        msg = "Die Datensicherung der Vereinsdaten war erfolgreich" & vbNewLine & vbNewLine & "Sie finden die Sicherungsdatei im Verzeichnis: " & vbNewLine &
            strStartPfad & "Resources\Datensicherung\BackupsVerein\"

        backpfile = strStartPfad & "Resources\Datensicherung\BackupsVerein\" & "EVMERA_VEREIN_Fbk" & zeitstempel & ".fbk"
        backup = New FbBackup
        ' The server writes the file itself, so it gets the path with its own separator.
        backup.BackupFiles.Add(New FbBackupFile(backpfile.Replace("\", Path.DirectorySeparatorChar), 4096))
        backup.Verbose = True
        ' IgnoreLimbo makes the backup skip transactions left in limbo instead of stopping on
        ' them.
        backup.Options = FbBackupFlags.IgnoreLimbo
        ' Index 1 selects the NETCn registry value for the club database; Backup_Fibu passes 2 for
        ' NETCnFIBU.
        backup.ConnectionString = Verbindungsstring_feststellen(1)
        Try
            backup.Execute()
            ' The upload runs only after Execute has returned, and an exception from it lands in
            ' the same Catch, so the failure message can appear although the backup file was
            ' written.
            If blUpload Then BackUpsHochladen(backpfile)
            ' msg is always filled at this point, so mldgAnzeigen alone decides whether the
            ' success message is shown.
            If msg <> "" Then If mldgAnzeigen Then MsgBox(msg)
        Catch ex As Exception
            MsgBox("Die Datensicherung der Vereinsdaten ist fehlgeschlagen" & vbNewLine & vbNewLine & ex.Message)
        End Try
        backup = Nothing
    End Sub
    ''' <summary>
    ''' Same procedure as Backup_Verein for the bookkeeping database, with its own Backups and
    ''' Restore folders and a success text that also mentions the upload when blUpload is set.
    ''' </summary>
    Public Sub Backup_Fibu(mldgAnzeigen As Boolean, Optional blUpload As Boolean = False)
        Dim strJahr As String = Date.Now.Year
        Dim strMonat As String = Date.Now.Month
        Dim strTag As String = Date.Now.Day
        Dim zeitstempel As String = ""
        Dim backpfile As String = "" : Dim msg As String = ""
        If strMonat.Trim.Length = 1 Then strMonat = "0" & strMonat
        If strTag.Trim.Length = 1 Then strTag = "0" & strTag
        zeitstempel = Now_umwandeln()
        Dim backup As FbBackup
        With My.Computer.FileSystem
            If Not .DirectoryExists(strStartPfad & "Datensicherung") Then .CreateDirectory(strStartPfad & "Datensicherung")
            If Not .DirectoryExists(strStartPfad & "Resources\Datensicherung\BackupsFibu") Then .CreateDirectory(strStartPfad & "Resources\Datensicherung\BackupsFibu")
            If Not .DirectoryExists(strStartPfad & "Resources\Datensicherung\RestoreFibu") Then .CreateDirectory(strStartPfad & "Resources\Datensicherung\RestoreFibu")
        End With
        ' blUpload only changes the wording here; the upload itself happens after Execute.
        If blUpload Then
            msg = "Die Datensicherung der Buchhaltungsdaten war erfolgreich" & vbNewLine & vbNewLine & "Sie finden die Sicherungsdatei im Verzeichnis: " & vbNewLine &
                strStartPfad & "Resources\Datensicherung\BackupsFibu\" & vbNewLine & vbNewLine & "Anschliessend werden die Datensicherungen in der NORSANIA Cloud gespeichert"
        Else
            msg = "Die Datensicherung der Buchhaltungsdaten war erfolgreich" & vbNewLine & vbNewLine & "Sie finden die Sicherungsdatei im Verzeichnis: " & vbNewLine &
                     strStartPfad & "Resources\Datensicherung\BackupsFibu\"
        End If

        backpfile = strStartPfad & "Resources\Datensicherung\BackupsFibu\" & "EVMERA_FIBU_Fbk" & zeitstempel & ".fbk"
        backup = New FbBackup
        ' The server writes the file itself, so it gets the path with its own separator.
        backup.BackupFiles.Add(New FbBackupFile(backpfile.Replace("\", Path.DirectorySeparatorChar), 4096))
        backup.Verbose = True
        backup.Options = FbBackupFlags.IgnoreLimbo
        ' Any value other than 1 reads NETCnFIBU, so 2 selects the bookkeeping connection.
        backup.ConnectionString = Verbindungsstring_feststellen(2)
        Try
            backup.Execute()
            If blUpload Then BackUpsHochladen(backpfile)
            If msg <> "" Then If mldgAnzeigen Then MsgBox(msg)
        Catch ex As Exception
            MsgBox("Die Datensicherung der Buchhaltungsdaten ist fehlgeschlagen" & vbNewLine & vbNewLine & ex.Message)
        End Try
        backup = Nothing
    End Sub
    ''' <summary>
    ''' Sends a finished backup into the remote /SKODatensicherung/ folder through Upload.
    ''' </summary>
    Private Sub BackUpsHochladen(pth As String)
        Upload(pth, "/SKODatensicherung/")
    End Sub

    ''' <summary>
    ''' Uploads a local file over SFTP on port 22 under its own file name below ZielURL, so ZielURL
    ''' has to end with a slash. The credentials arrive from Php_get_ftp as one text of the form
    ''' user|password; an empty reply, or one with fewer than two parts, makes the indexing throw
    ''' and the method returns without uploading. Errors from the connection or the transfer are not
    ''' caught here and reach the caller.
    ''' </summary>
    Public Sub Upload(Quellpfad As String, ZielURL As String)
        Dim Datei As String = Path.GetFileName(Quellpfad)
        Dim ftp As String = Php_get_ftp("ftp_cynetor")
        Dim rarray As Object
        Dim user, pwd As String

        Try
            ' RemoveEmptyEntries drops empty parts and each part is trimmed, so a reply such as
            ' abc | xyz yields user abc and password xyz.
            rarray = ftp.Split(New String() {"|"}, StringSplitOptions.RemoveEmptyEntries)
            user = rarray(0).ToString.Trim
            pwd = rarray(1).ToString.Trim
        Catch ex As Exception
            Exit Sub
        End Try

        ' The host and port are fixed here; only user and password come from the remote reply.
        Dim sftpVerbindung As New Sftp("sftp.backup.example",
                                                user, pwd, 22)

        ' The remote name is ZielURL joined directly to the local file name, e.g.
        ' /SKODatensicherung/ followed by the .fbk name built in Backup_Fibu.
        sftpVerbindung.UploadFile(Quellpfad, ZielURL & Datei)
    End Sub

    ''' <summary>
    ''' Turns Now into a stamp for file names by replacing spaces, colons and dots with underscores
    ''' and putting one more underscore in front. The layout follows the current culture, e.g. a
    ''' dd.MM.yyyy HH:mm:ss culture gives _dd_MM_yyyy_HH_mm_ss; only those three characters are
    ''' replaced.
    ''' </summary>
    Public Function Now_umwandeln() As String
        Dim zeitstempel As String = ""

        zeitstempel = Now.ToString.Trim.Replace(" ", "_")
        zeitstempel = zeitstempel.Replace(":", "_")
        zeitstempel = zeitstempel.Replace(".", "_")
        Return "_" & zeitstempel

    End Function

    ''' <summary>
    ''' Builds the Firebird connection string used for backups. It reads the encrypted NETCn value
    ''' (DB = 1) or NETCnFIBU (any other DB) from the current user's strRegKeyDB key, decrypts it,
    ''' keeps only the value of its Database entry and wraps that in a new string for the local
    ''' server on port 3050 with the user and password from My.Settings. A missing key, a missing
    ''' value or a failed decryption leaves vrbstr empty, and the method returns an empty string.
    ''' </summary>
    Private Function Verbindungsstring_feststellen(DB As Integer) As String
        Dim vrbstr As String = ""
        If DB = 1 Then
            Try
                ' The key is opened only to get its full Name, because Registry.GetValue needs the
                ' complete path including the hive; BasisKey, KeyName and key are shared fields
                ' and are overwritten here.
                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyDB, True)
                KeyName = BasisKey.Name
                key = "NETCn"
                vrbstr = Decrypt(My.Computer.Registry.GetValue(KeyName, key, Nothing))
                BasisKey.Close()
            Catch ex As Exception

            End Try
        Else
            Try
                BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyDB, True)
                KeyName = BasisKey.Name
                key = "NETCnFIBU"
                vrbstr = Decrypt(My.Computer.Registry.GetValue(KeyName, key, Nothing))
                BasisKey.Close()
            Catch ex As Exception

            End Try
        End If
        ' In VB an empty string equals Nothing, so both a missing value and an empty decryption
        ' result return here.
        If vrbstr = Nothing Then Return ""

        Dim delimiterChars As String() = Nothing
        Dim delimiterCharsEquals As String() = Nothing
        Dim retxt As String = "" ' Rückgabestring
        delimiterChars = {";"}
        ' Datensplit
        Dim split As String() = vrbstr.Split(delimiterChars, StringSplitOptions.RemoveEmptyEntries)
        For i = 0 To split.Length - 1
            If split(i).StartsWith("Database") Then
                delimiterCharsEquals = {"="}
                Dim split1 As String() = split(i).Split(delimiterCharsEquals, StringSplitOptions.RemoveEmptyEntries)
                retxt = split1(1)
            End If
        Next
        ' Only the database path is taken from the registry; server, port, credentials, charset
        ' and pooling are fixed here, so a different server or port stored in the registry has no
        ' effect.
        Dim myString As New StringBuilder
        Try
            myString.Append("Data Source=localhost;")
            myString.Append("Port=3050;")
            myString.Append("Database=" & retxt & ";")
            myString.Append("User=" & My.Settings.FbBenutzer & ";")
            myString.Append("Password=" & My.Settings.FbPasswort & ";")
            myString.Append("Charset=NONE;")
            myString.Append("Connection lifetime=15;")
            myString.Append("Pooling=true;")
            myString.Append("MinPoolSize=0;")
            myString.Append("MaxPoolSize=10;")
            myString.Append("Packet Size=8192;")
            myString.Append("ServerType=0")

        Catch ex As Exception

        End Try
        Return myString.ToString

    End Function
    ''' <summary>
    ''' Returns a CREATE TABLE statement, also left in the shared sql, with an auto-numbered ID key,
    ''' 33 Decimal(8,2) columns named by the tbx, a and e arguments in that order, and a final
    ''' Datetime column named by text. Decimal(8,2) holds values up to 999999.99. The names are
    ''' inserted as given, so each must be a valid and unique column name.
    ''' </summary>
    Public Function Sql_stringbuilder_Tabelle_Anfangsbestand(sTableName As String, tbx1 As String, tbx2 As String, tbx3 As String, tbx4 As String, tbx5 As String, tbx6 As String, tbx7 As String, tbx8 As String, tbx9 As String, tbx10 As String, tbx11 As String,
                                                             a1 As String, a2 As String, a3 As String, a4 As String, a5 As String, a6 As String, a7 As String, a8 As String, a9 As String, a10 As String, a11 As String,
                                                             e1 As String, e2 As String, e3 As String, e4 As String, e5 As String, e6 As String, e7 As String, e8 As String, e9 As String, e10 As String, e11 As String, text As String)

        sql = "CREATE TABLE " & sTableName & "(ID COUNTER NOT NULL CONSTRAINT PK_ID_no PRIMARY KEY, " & tbx1 & "     Decimal(8,2), " &
                                                                                   tbx2 & "     Decimal(8,2), " &
                                                                                   tbx3 & "     Decimal(8,2), " &
                                                                                   tbx4 & "     Decimal(8,2), " &
                                                                                   tbx5 & "     Decimal(8,2), " &
                                                                                   tbx6 & "     Decimal(8,2), " &
                                                                                   tbx7 & "     Decimal(8,2), " &
                                                                                   tbx8 & "     Decimal(8,2), " &
                                                                                   tbx9 & "     Decimal(8,2), " &
                                                                                   tbx10 & "    Decimal(8,2)," &
                                                                                   tbx11 & "    Decimal(8,2)," &
                                                                                   a1 & "       Decimal(8,2), " &
                                                                                   a2 & "       Decimal(8,2), " &
                                                                                   a3 & "       Decimal(8,2), " &
                                                                                   a4 & "       Decimal(8,2), " &
                                                                                   a5 & "       Decimal(8,2), " &
                                                                                   a6 & "       Decimal(8,2), " &
                                                                                   a7 & "       Decimal(8,2), " &
                                                                                   a8 & "       Decimal(8,2), " &
                                                                                   a9 & "       Decimal(8,2), " &
                                                                                   a10 & "      Decimal(8,2)," &
                                                                                   a11 & "      Decimal(8,2)," &
                                                                                   e1 & "       Decimal(8,2), " &
                                                                                   e2 & "       Decimal(8,2), " &
                                                                                   e3 & "       Decimal(8,2), " &
                                                                                   e4 & "       Decimal(8,2), " &
                                                                                   e5 & "       Decimal(8,2), " &
                                                                                   e6 & "       Decimal(8,2), " &
                                                                                   e7 & "       Decimal(8,2), " &
                                                                                   e8 & "       Decimal(8,2), " &
                                                                                   e9 & "       Decimal(8,2), " &
                                                                                   e10 & "      Decimal(8,2)," &
                                                                                   e11 & "      Decimal(8,2)," &
                                                                                   text & "       Datetime)"

        Return sql

    End Function
    ''' <summary>
    ''' Builds the CREATE TABLE text for the audit table: auto-numbered ID, year, Prüfer up to 25
    ''' characters, remarks up to 255 and a date. Like the other builders it also leaves the
    ''' statement in the shared sql.
    ''' </summary>
    Public Function Sql_stringbuilder_Tabelle_Prüfung(sTableName As String)

        sql = "CREATE TABLE " & sTableName & "(ID COUNTER NOT NULL CONSTRAINT PK_ID_no PRIMARY KEY, Jahr Integer, Prüfer  VarChar(25), Bemerkungen  VarChar(255),Prüfdatum  Datetime) "

        Return sql

    End Function
    ''' <summary>
    ''' Builds the bookings table: fixed Belegdatum, Belegnummer and Buchungstext columns, then 33
    ''' Decimal(8,2) columns named by the b, a and e arguments, then Gegenkonto and Buchungsdatum.
    ''' The returned text is also stored in the shared sql.
    ''' </summary>
    Public Function Sql_stringbuilder(sTableName As String,
                                  b1 As String, b2 As String, b3 As String, b4 As String, b5 As String,
                                  b6 As String, b7 As String, b8 As String, b9 As String, b10 As String, b11 As String,
                                  a1 As String, a2 As String, a3 As String, a4 As String, a5 As String,
                                  a6 As String, a7 As String, a8 As String, a9 As String, a10 As String, a11 As String,
                                  e1 As String, e2 As String, e3 As String, e4 As String, e5 As String,
                                  e6 As String, e7 As String, e8 As String, e9 As String, e10 As String, e11 As String)

        sql = "CREATE TABLE " & sTableName & "(ID COUNTER NOT NULL CONSTRAINT PK_ID_no PRIMARY KEY, Belegdatum Datetime,Belegnummer       Integer, Buchungstext   VarChar(255)," &
                                                                                   b1 & "       Decimal(8,2), " &
                                                                                   b2 & "       Decimal(8,2), " &
                                                                                   b3 & "       Decimal(8,2), " &
                                                                                   b4 & "       Decimal(8,2), " &
                                                                                   b5 & "       Decimal(8,2), " &
                                                                                   b6 & "       Decimal(8,2), " &
                                                                                   b7 & "       Decimal(8,2), " &
                                                                                   b8 & "       Decimal(8,2), " &
                                                                                   b9 & "       Decimal(8,2), " &
                                                                                   b10 & "      Decimal(8,2)," &
                                                                                   b11 & "      Decimal(8,2)," &
                                                                                   a1 & "       Decimal(8,2), " &
                                                                                   a2 & "       Decimal(8,2), " &
                                                                                   a3 & "       Decimal(8,2), " &
                                                                                   a4 & "       Decimal(8,2), " &
                                                                                   a5 & "       Decimal(8,2), " &
                                                                                   a6 & "       Decimal(8,2), " &
                                                                                   a7 & "       Decimal(8,2), " &
                                                                                   a8 & "       Decimal(8,2), " &
                                                                                   a9 & "       Decimal(8,2), " &
                                                                                   a10 & "      Decimal(8,2)," &
                                                                                   a11 & "      Decimal(8,2)," &
                                                                                   e1 & "       Decimal(8,2), " &
                                                                                   e2 & "       Decimal(8,2), " &
                                                                                   e3 & "       Decimal(8,2), " &
                                                                                   e4 & "       Decimal(8,2), " &
                                                                                   e5 & "       Decimal(8,2), " &
                                                                                   e6 & "       Decimal(8,2), " &
                                                                                   e7 & "       Decimal(8,2), " &
                                                                                   e8 & "       Decimal(8,2), " &
                                                                                   e9 & "       Decimal(8,2), " &
                                                                                   e10 & "      Decimal(8,2)," &
                                                                                   e11 & "      Decimal(8,2)," &
                                                                                   "Gegenkonto      VarChar(255)," &
                                                                                   "Buchungsdatum Datetime)"
        Return sql

    End Function
    ''' <summary>
    ''' Builds an INSERT for twelve columns. Each Double is turned into text by &amp; with the
    ''' current culture and then quoted, e.g. 12.5 becomes '12,5' under a comma-decimal culture; the
    ''' twelfth value is a string placed between quotes unchanged.
    ''' </summary>
    Public Function Sql_stringbuilder_Anfangsbestand_Insert(sTableName As String,
                                                            Feld1 As String, Feld2 As String, Feld3 As String, Feld4 As String, Feld5 As String, Feld6 As String, Feld7 As String, Feld8 As String, Feld9 As String, Feld10 As String, Feld11 As String, Feld12 As String,
                                                            Wert1 As Double, Wert2 As Double, Wert3 As Double, Wert4 As Double, Wert5 As Double, Wert6 As Double, Wert7 As Double, Wert8 As Double, Wert9 As Double,
                                                            Wert10 As Double, Wert11 As Double, Wert12 As String)

        sql = "INSERT INTO " & sTableName & "(" & Feld1 & "," & Feld2 & "," & Feld3 & "," & Feld4 & "," & Feld5 & "," & Feld6 &
                                                    "," & Feld7 & "," & Feld8 & "," & Feld9 & "," & Feld10 & "," & Feld11 & "," & Feld12 & ") VALUES ('" & Wert1 & "','" & Wert2 & "','" & Wert3 & "','" & Wert4 & "','" & Wert5 &
                                                    "','" & Wert6 & "','" & Wert7 & "','" & Wert8 & "','" & Wert9 & "','" & Wert10 & "','" & Wert11 & "','" & Wert12 & "')"
        Return sql

    End Function
    ''' <summary>
    ''' Builds an INSERT for 34 columns: the first 33 values go in unquoted through Str, which
    ''' always uses a dot as decimal separator and puts a leading space before non-negative numbers
    ''' (12.5 gives ' 12.5', -3 gives '-3'), and the last value is quoted text. Only the argument
    ''' order pairs each Feld with its Wert, so the two lists must line up.
    ''' </summary>
    Public Function Sql_stringbuilder_Jahresabschluss_Insert(sTableName As String, Feld1 As String, Feld2 As String, Feld3 As String, Feld4 As String, Feld5 As String, Feld6 As String, Feld7 As String, Feld8 As String, Feld9 As String, Feld10 As String, Feld11 As String, Feld12 As String, Feld13 As String, Feld14 As String, Feld15 As String, Feld16 As String, Feld17 As String, Feld18 As String, Feld19 As String, Feld20 As String, Feld21 As String, Feld22 As String,
                                                            Feld23 As String, Feld24 As String, Feld25 As String, Feld26 As String, Feld27 As String, Feld28 As String, Feld29 As String, Feld30 As String, Feld31 As String, Feld32 As String, Feld33 As String, Feld34 As String,
                                                            Wert1 As Double, Wert2 As Double, Wert3 As Double, Wert4 As Double, Wert5 As Double, Wert6 As Double, Wert7 As Double, Wert8 As Double, Wert9 As Double, Wert10 As Double, Wert11 As Double, Wert12 As Double, Wert13 As Double, Wert14 As Double, Wert15 As Double, Wert16 As Double, Wert17 As Double,
                                                            Wert18 As Double, Wert19 As Double, Wert20 As Double, Wert21 As Double, Wert22 As Double, Wert23 As Double, Wert24 As Double, Wert25 As Double, Wert26 As Double, Wert27 As Double, Wert28 As Double, Wert29 As Double, Wert30 As Double, Wert31 As Double, Wert32 As Double, Wert33 As Double, Wert34 As String)

        sql = "INSERT INTO " & sTableName & "(" & Feld1 & "," & Feld2 & "," & Feld3 & "," & Feld4 & "," & Feld5 & "," & Feld6 &
                                                    "," & Feld7 & "," & Feld8 & "," & Feld9 & "," & Feld10 & "," & Feld11 & "," & Feld12 &
                                                    "," & Feld13 & "," & Feld14 & "," & Feld15 & "," & Feld16 & "," & Feld17 &
                                                    "," & Feld18 & "," & Feld19 & "," & Feld20 & "," & Feld21 & "," & Feld22 &
                                                    "," & Feld23 & "," & Feld24 & "," & Feld25 & "," & Feld26 & "," & Feld27 & "," & Feld28 &
                                                    "," & Feld29 & "," & Feld30 & "," & Feld31 & "," & Feld32 & "," & Feld33 & "," & Feld34 &
                                                    ") VALUES (" & Str(Wert1) & "," & Str(Wert2) & "," & Str(Wert3) & "," & Str(Wert4) & "," & Str(Wert5) &
                                                    "," & Str(Wert6) & "," & Str(Wert7) & "," & Str(Wert8) & "," & Str(Wert9) & "," & Str(Wert10) & "," & Str(Wert11) & "," & Str(Wert12) &
                                                    "," & Str(Wert13) & "," & Str(Wert14) & "," & Str(Wert15) & "," & Str(Wert16) & "," & Str(Wert17) &
                                                    "," & Str(Wert18) & "," & Str(Wert19) & "," & Str(Wert20) & "," & Str(Wert21) & "," & Str(Wert22) &
                                                    "," & Str(Wert23) & "," & Str(Wert24) & "," & Str(Wert25) & "," & Str(Wert26) & "," & Str(Wert27) & "," & Str(Wert28) &
                                                    "," & Str(Wert29) & "," & Str(Wert30) & "," & Str(Wert31) & "," & Str(Wert32) & "," & Str(Wert33) &
                                                    ",'" & Wert34 & "')"
        Return sql

    End Function
    ''' <summary>
    ''' Accepts a local part of word characters, hyphens and dots, then either a bracketed numeric
    ''' address or dot-separated labels, ending in a 2 to 4 letter or 1 to 3 digit suffix; a final
    ''' label of six letters therefore fails. Passing Nothing makes Regex.IsMatch throw.
    ''' </summary>
    Public Function IsValidEmail(ByVal strIn As String) As Boolean
        Return Regex.IsMatch(strIn,
               "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\." +
                "[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}" +
                "|[0-9]{1,3})(\]?)$")
    End Function
    ''' <summary>
    ''' Draws random Belegnummer values and checks each against the bookings table. The range is min
    ''' to max inclusive: Rnd lies in [0,1), so Int(899700 * Rnd) runs from 0 to 899699, and adding
    ''' 100000 gives 100000 to 999799. Randomize reseeds from the timer before every draw.
    ''' </summary>
    Public Function Zufallswert_generieren_Fb() As Integer
        ' Verhindert, das Belegnummern doppelt vergeben werden
        Dim max As Integer = 999799
        Dim min As Integer = 100000
ReCheck:
        Randomize()
        ' Belegnummer Zufallsgenerator
        Dim randomNum As Integer = CInt(Int((max - min + 1) * Rnd() + min))
        ' Feststellen, ob RandomNum schon vorhanden ist
        sql = "SELECT * FROM " & strBuchhaltungskontenFb & " WHERE BELEGNUMMER = " & randomNum & ""
        Dim retval As Integer = 0
        FbCmd = New FbCommand(sql, FbCnFibu)
        Try
            ' ExecuteScalar returns the first column of the first matching row; no match gives
            ' Nothing, which converts to 0 and accepts the number, while a positive value jumps
            ' back to ReCheck for a new draw. A query error also leaves 0 and accepts the number.
            retval = FbCmd.ExecuteScalar
        Catch ex As Exception

        End Try
        If retval > 0 Then GoTo ReCheck
        Return randomNum

    End Function
    ''' <summary>
    ''' Fills the shared Ta with SELECT * of the named table and returns it, or Nothing on failure.
    ''' The audit table named by strKassenprüfungFb is read from FbCnFibu and sets PrüfTableIstDa to
    ''' whether the read worked; every other table is read from FbCn. Because of Option Compare Text
    ''' the name comparison ignores case.
    ''' </summary>
    Public Function Table_Create_Fb(Tablename As String)

        sql = "SELECT * FROM " & Tablename & ""
        Ta = New DataTable(Tablename)
        If Tablename = strKassenprüfungFb Then
            FbDa = New FbDataAdapter(sql, FbCnFibu)
            Try
                FbDa.Fill(Ta)
                PrüfTableIstDa = True
                Return Ta
            Catch ex As Exception
                PrüfTableIstDa = False
                Return Nothing
            End Try
        Else
            Try
                FbDa = New FbDataAdapter(sql, FbCn)
                FbDa.Fill(Ta)
                Return Ta
            Catch ex As Exception
                Return Nothing
            End Try
        End If

    End Function
    ''' <summary>
    ''' Loads a bookkeeping table from FbCnFibu, highest ID first, in two steps: the first Select
    ''' picks the query, the second picks which shared adapter field and flags to set. The result is
    ''' a new DataTable, or Nothing when the fill throws.
    ''' </summary>
    Public Function Table_Create_Fb_Fibu(Optional Tablename As String = "BU_KO") As DataTable
        Dim Tb As DataTable = New DataTable

        Select Case Tablename.Trim
            Case strBuchhaltungskontenFb
                ' blFibu_komplett_laden chooses between all bookings and the current calendar year
                ' only; the year query names BU_KO directly and bounds BELEGDATUM by dd.MM.yyyy
                ' literals for the first and last day of Year(Today).
                Select Case blFibu_komplett_laden
                    Case True
                        sql = "SELECT * FROM " & Tablename & " ORDER BY ID DESC"
                    Case Else
                        Dim jahr As Integer = Year(Today)
                        sql = "SELECT * FROM BU_KO WHERE BELEGDATUM <= " & "'31.12." & jahr & "'" & " AND BELEGDATUM >= " & "'01.01." & jahr & "'" & " ORDER BY ID DESC"
                End Select
            Case strAnfangsBestandFb
                ' For the opening-balance table only the distinct STICHTAG values are fetched, not
                ' whole rows.
                sql = "SELECT DISTINCT(STICHTAG) FROM " & Tablename & " ORDER BY ID DESC"
            Case Else
                sql = "SELECT * FROM " & Tablename & " ORDER BY ID DESC"

        End Select
        Select Case Tablename.Trim
            Case strBuchhaltungskontenFb
                ' The adapter and the loaded table are kept in the shared
                ' FbDastrBuchhaltungskontenFb and BestandskontenTable.
                FbDastrBuchhaltungskontenFb = New FbDataAdapter(sql, FbCnFibu)
                Try
                    FbDastrBuchhaltungskontenFb.Fill(Tb)
                    BestandskontenTable = Tb
                    Return Tb
                Catch ex As Exception
                    Return Nothing
                End Try

            Case strKassenprüfungFb
                ' The audit table has its own adapter field and updates PrüfTableIstDa in the same
                ' way as Table_Create_Fb.
                FbDastrKassenprüfungFb = New FbDataAdapter(sql, FbCnFibu)
                Try
                    FbDastrKassenprüfungFb.Fill(Tb)
                    PrüfTableIstDa = True
                    Return Tb
                Catch ex As Exception
                    PrüfTableIstDa = False
                    Return Nothing
                End Try
            Case strAnfangsBestandFb
                ' This branch and the Else branch also assign FbDastrBuchhaltungskontenFb, so
                ' after such a call that field holds the adapter of this table, not the bookings
                ' adapter.
                FbDastrBuchhaltungskontenFb = New FbDataAdapter(sql, FbCnFibu)
                Try
                    FbDastrBuchhaltungskontenFb.Fill(Tb)
                    Return Tb
                Catch ex As Exception
                    Return Nothing
                End Try

            Case Else
                FbDastrBuchhaltungskontenFb = New FbDataAdapter(sql, FbCnFibu)
                Try
                    FbDastrBuchhaltungskontenFb.Fill(Tb)
                    Return Tb
                Catch ex As Exception
                    Return Nothing
                End Try

        End Select

    End Function
    ''' <summary>
    ''' Runs caller-supplied SQL on the connection passed as Connstring into a new DataTable named
    ''' Tablename, stored in the shared Ta and returned; on failure Nothing is returned. The sql
    ''' parameter hides the shared sql field, which stays untouched.
    ''' </summary>
    Public Function Selection_Table_Create_Fb(Connstring As FbConnection, Tablename As String, sql As String) As DataTable

        FbDa = New FbDataAdapter(sql, Connstring)
        Ta = New DataTable(Tablename)
        Try
            FbDa.Fill(Ta)
        Catch ex As Exception
            Return Nothing
        End Try
        Return Ta

    End Function
    ''' <summary>
    ''' Returns True only for the two texts Art sonst Beitrag and Art sonst Vergütungen, compared
    ''' without regard to case because of Option Compare Text; the result comes back boxed as
    ''' Object.
    ''' </summary>
    Public Function ItemString(sender As String)

        If sender = "Art sonst Beitrag" Or sender = "Art sonst Vergütungen" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Collects the addresses in column index 15 of club directory rows, keeping only those
    ''' IsValidEmail accepts and joining them with semicolons in row order. The result goes into the
    ''' shared mailadresses and is returned trimmed.
    ''' </summary>
    Public Function MailAdressInitialize()
        Dim Tb As DataTable
        ' The SQL filter drops rows whose EMail is unbekannt; blank or otherwise invalid entries
        ' still reach the checks below.
        sql = "SELECT * FROM " & strVereinsverzeichnisFb & " WHERE EMail <> 'unbekannt' "
        Tb = Selection_Table_Create_Fb(FbCn, strVereinsverzeichnisFb, sql)
        Try
            With Tb
                ' Rows 0 and 1 are handled by four If tests covering every valid and invalid
                ' combination, then rows from index 2 are appended; e.g. rows valid A, invalid B,
                ' valid C give A;C, and invalid, invalid, valid C give C. With zero rows neither
                ' block runs and mailadresses keeps its earlier value.
                Select Case .Rows.Count
                    Case 1
                        ' Index 15 is positional, so a change in the table's column order changes
                        ' which field is read.
                        If IsValidEmail(.Rows(0).Item(15).ToString.Trim) Then
                            mailadresses = .Rows(0).Item(15).ToString.Trim
                        Else
                            mailadresses = String.Empty
                        End If
                    Case 2
                        If IsValidEmail(.Rows(0).Item(15).ToString.Trim) And IsValidEmail(.Rows(1).Item(15).ToString.Trim) Then mailadresses = .Rows(0).Item(15).ToString.Trim & ";" & .Rows(1).Item(15).ToString.Trim
                        If Not IsValidEmail(.Rows(0).Item(15).ToString.Trim) And Not IsValidEmail(.Rows(1).Item(15).ToString.Trim) Then mailadresses = String.Empty
                        If Not IsValidEmail(.Rows(0).Item(15).ToString.Trim) And IsValidEmail(.Rows(1).Item(15).ToString.Trim) Then mailadresses = .Rows(1).Item(15).ToString.Trim
                        If IsValidEmail(.Rows(0).Item(15).ToString.Trim) And Not IsValidEmail(.Rows(1).Item(15).ToString.Trim) Then mailadresses = .Rows(0).Item(15).ToString.Trim
                End Select
                ' With three or more rows the first two are combined exactly as in Case 2 before
                ' the loop adds the rest.
                If .Rows.Count > 2 Then
                    If IsValidEmail(.Rows(0).Item(15).ToString.Trim) And IsValidEmail(.Rows(1).Item(15).ToString.Trim) Then mailadresses = .Rows(0).Item(15).ToString.Trim & ";" & .Rows(1).Item(15).ToString.Trim
                    If Not IsValidEmail(.Rows(0).Item(15).ToString.Trim) And Not IsValidEmail(.Rows(1).Item(15).ToString.Trim) Then mailadresses = String.Empty
                    If Not IsValidEmail(.Rows(0).Item(15).ToString.Trim) And IsValidEmail(.Rows(1).Item(15).ToString.Trim) Then mailadresses = .Rows(1).Item(15).ToString.Trim
                    If IsValidEmail(.Rows(0).Item(15).ToString.Trim) And Not IsValidEmail(.Rows(1).Item(15).ToString.Trim) Then mailadresses = .Rows(0).Item(15).ToString.Trim
                    ' From the third row on, a valid address is appended after a semicolon, or
                    ' starts the list when nothing valid came before it.
                    For i As Integer = 2 To .Rows.Count - 1
                        If IsValidEmail(.Rows(i).Item(15).ToString.Trim) Then
                            If i = 2 Then
                                If IsValidEmail(.Rows(0).Item(15).ToString.Trim) Or IsValidEmail(.Rows(1).Item(15).ToString.Trim) Then
                                    If mailadresses <> String.Empty Then mailadresses = mailadresses & ";" & .Rows(i).Item(15).ToString.Trim Else mailadresses = .Rows(i).Item(15).ToString.Trim
                                Else
                                    mailadresses = .Rows(i).Item(15).ToString.Trim
                                End If
                            Else
                                If mailadresses <> String.Empty Then mailadresses = mailadresses & ";" & .Rows(i).Item(15).ToString.Trim Else mailadresses = .Rows(i).Item(15).ToString.Trim
                            End If
                        End If
                    Next

                End If
            End With
            Return mailadresses.Trim
        Catch ex As Exception
        End Try
        Return mailadresses.Trim
    End Function
    ''' <summary>
    ''' Sends one ICMP echo to strPingURLNorsania with the default Ping timeout and returns True
    ''' only on a Success reply; any exception, such as a name that cannot be resolved, returns
    ''' False.
    ''' </summary>
    Public Function Ping() As Boolean
        Dim p As New System.Net.NetworkInformation.Ping()
        Dim r As System.Net.NetworkInformation.PingReply
        'Ergebnis Ping als Boolean in r schreiben
        Try
            r = p.Send(strPingURLNorsania)
            If r.Status = System.Net.NetworkInformation.IPStatus.Success Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    '**************************************************************************************
    'Funktion PHP-Files lesen
    Public Function Php_get_ftp(table As String)
        ' Asks the PHP switch script (ind=11) for the entry named by table and returns the raw
        ' reply, or an empty string when the request fails; Upload expects the reply as
        ' user|password.
        myWebClient = New WebClient
        ' SecurityProtocol is a process-wide setting, so after any of these helpers has run, every
        ' later HTTPS request in the program is limited to TLS 1.2.
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim ergebnis As String = strVerbindungsstringphpFiles & "switch.php?ind=11&table=" & table & ""
        Try
            myresult = myWebClient.DownloadString(ergebnis)
            Return myresult
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function
    ''' <summary>
    ''' Encrypts text for storage: the AES key is the 16-byte MD5 hash of strSalt, a new random IV
    ''' is written at the start of the output, and the result is Base64 of IV plus ciphertext. With
    ''' the default block size and padding, a 5-byte input pads to one 16-byte block, giving 32
    ''' bytes and 44 Base64 characters; two calls on the same text give different results because
    ''' the IV differs.
    ''' </summary>
    Public Function Encrypt(ByVal input As String)
        Dim AES As New RijndaelManaged
        Dim Hash_AES As New MD5CryptoServiceProvider
        ' Decrypt derives the key from strSalt in the same way, so changing strSalt makes every
        ' value already encrypted unreadable.
        Dim hash As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.UTF8.GetBytes(strSalt))
        Hash_AES.Clear()
        AES.Key = hash
        AES.GenerateIV()

        Dim IV As Byte() = AES.IV
        Dim ms As New IO.MemoryStream
        ' Writing the IV before the ciphertext is what lets Decrypt recover it from the first 16
        ' bytes.
        ms.Write(IV, 0, IV.Length)

        Dim DESEncrypter As ICryptoTransform = AES.CreateEncryptor
        Dim cs As New CryptoStream(ms, DESEncrypter, CryptoStreamMode.Write)

        Dim plainText As Byte() = ASCIIEncoding.UTF8.GetBytes(input)
        cs.Write(plainText, 0, plainText.Length)
        ' FlushFinalBlock writes the padded last block; without it the output would lack its final
        ' bytes and Decrypt would fail.
        cs.FlushFinalBlock()
        Dim cipherText As Byte() = ms.ToArray

        Try
            Return Convert.ToBase64String(cipherText)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reverses Encrypt: the first 16 bytes of the decoded Base64 are the IV, the rest is decrypted
    ''' with the MD5 key of strSalt, and cLen bytes of plaintext are returned as UTF-8. Nothing or
    ''' non-Base64 input throws in FromBase64String, and a wrong key typically fails with a padding
    ''' error; the callers in this module wrap the call in Try.
    ''' </summary>
    Public Function Decrypt(ByVal input As String)

        Dim AES As New RijndaelManaged
        Dim blockSize As Integer = 16
        Dim Hash_AES As New MD5CryptoServiceProvider
        Dim hash As Byte() = Hash_AES.ComputeHash(ASCIIEncoding.UTF8.GetBytes(strSalt))
        Hash_AES.Clear()

        Dim encryptedData As Byte() = Convert.FromBase64String(input)
        Dim ms As New IO.MemoryStream(encryptedData)
        Dim IV(15) As Byte
        ' Reads the IV that Encrypt placed at the front, leaving the stream positioned at the
        ' ciphertext that the CryptoStream reads next.
        ms.Read(IV, 0, blockSize)
        AES.IV = IV
        AES.Key = hash

        Dim DESDecrypter As ICryptoTransform = AES.CreateDecryptor
        Dim cs As CryptoStream = New CryptoStream(ms, DESDecrypter, CryptoStreamMode.Read)
        ' VB array bounds are upper indexes, so this buffer holds ms.Length - 15 bytes, at least
        ' as many as the ciphertext; cLen reports how many plaintext bytes were actually read.
        Dim cipherTextBytes As Byte() = New Byte(ms.Length - blockSize) {}
        Dim cLen As Integer = cs.Read(cipherTextBytes, 0, cipherTextBytes.Length)

        Try
            Return ASCIIEncoding.UTF8.GetString(cipherTextBytes, 0, cLen)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Sends a GET to insertanm.php with table, field and value as query parameters; they go into
    ''' the URL as given, so the caller must pass them already URL-safe. Failures are swallowed and
    ''' the caller gets no result.
    ''' </summary>
    Public Sub Php_insertanm(ByVal table As String, ByVal field As String, ByVal value As String)
        myWebClient = New WebClient
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim strElement As String = strVerbindungsstringphpFiles & "insertanm.php?table=" & table & "&field=" & field & "&value=" & value
        Try
            myWebClient.DownloadString(strElement)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as Php_insertanm for updateanm.php, adding idfield and idvalue to pick the row;
    ''' no value is escaped and errors are ignored.
    ''' </summary>
    Public Sub Php_updateanm(ByVal table As String, ByVal field As String, ByVal value As String, ByVal idfield As String, ByVal idvalue As String)
        myWebClient = New WebClient
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim strElement As String = strVerbindungsstringphpFiles & "updateanm.php?table=" & table & "&field=" & field & "&value=" & value & "&idfield=" & idfield & "&idvalue=" & idvalue
        Try
            myWebClient.DownloadString(strElement)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Decides whether the program is locked: the decrypted LiKey value from strRegKeyVerValKeys is
    ''' sent to Php_get_LIZENZENDE, whose reply is split at the bar into an end date and a flag. ja
    ''' and nein map to Ja and Nein regardless of case; a missing key, failed decryption, empty
    ''' reply or reply without a second part returns Ja, so without an answer from the licence
    ''' server the program counts as locked.
    ''' </summary>
    Public Function Ist_Programm_gesperrt() As String
        Dim strGuid As String = ""
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
            KeyName = BasisKey.Name
            key = "LiKey"
            strGuid = Decrypt(My.Computer.Registry.GetValue(KeyName, key, Nothing))
            BasisKey.Close()
        Catch ex As Exception
            Return "Ja"
        End Try
        Dim antwort As String = Php_get_LIZENZENDE("Anmeldungen", strGuid).ToString
        Dim rarray As String() = Nothing
        Try
            rarray = antwort.ToString.Trim.Split(New String() {"|"}, StringSplitOptions.None)
            Select Case rarray(1).ToString.Trim.ToLower
                Case "ja"
                    Return "Ja"
                Case "nein"
                    Return "Nein"
                Case Else
                    Return True
            End Select
        Catch ex As Exception
            Return "Ja"
        End Try

    End Function
    ''' <summary>
    ''' Returns the part of the licence reply before the first bar, trimmed, as the licence end; a
    ''' registry or decryption failure returns an empty string, and so does an empty reply, because
    ''' splitting it yields one empty part.
    ''' </summary>
    Public Function Lizenzende() As String
        Dim strGuid As String = ""
        Dim datum As String = ""
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey(strRegKeyVerValKeys)
            KeyName = BasisKey.Name
            key = "LiKey"
            strGuid = Decrypt(My.Computer.Registry.GetValue(KeyName, key, Nothing))
            BasisKey.Close()
        Catch ex As Exception
            Return ""
        End Try
        Dim antwort As String = Php_get_LIZENZENDE("Anmeldungen", strGuid).ToString
        Dim rarray As String() = Nothing
        Try
            rarray = antwort.ToString.Trim.Split(New String() {"|"}, StringSplitOptions.None)
            datum = rarray(0).ToString.Trim
            Return datum
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Queries the switch script with ind=33 for the row of table whose guid equals strGuid and
    ''' returns the raw reply, or an empty string when the request fails; strGuid goes into the URL
    ''' unescaped.
    ''' </summary>
    Public Function Php_get_LIZENZENDE(table As String, strGuid As String) As String
        myWebClient = New WebClient
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim ergebnis As String = strVerbindungsstringphpFiles & "SwitchWelviRex.php?ind=33&table=" & table & "&targetfield=guid" & "&targetvalue=" & strGuid
        Try
            myresult = myWebClient.DownloadString(ergebnis)
            Return myresult
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Asks a remote PHP script to send a mail; all four parameters are escaped with
    ''' Uri.EscapeDataString, so any text can be passed. True only means that the request returned
    ''' without an exception; the reply body is not checked.
    ''' </summary>
    Public Function Php_sendmail(an As String, betreff As String, nachricht As String, Optional absender As String = "absender@mail.example") As Boolean
        myWebClient = New WebClient
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
        Dim ergebnis As String = "http://www.software.example/phpfiles/SendMail.php?nachricht=" & Uri.EscapeDataString(nachricht) & "&an=" & Uri.EscapeDataString(an) & "&betreff=" & Uri.EscapeDataString(betreff) & "&absender=" & Uri.EscapeDataString(absender)

        Try
            myWebClient.DownloadString(ergebnis)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Trims and then writes German umlauts and ß as two-letter forms, e.g. ' Größe ' becomes
    ''' 'Groesse'; Replace is ordinal and unaffected by Option Compare Text, which is why upper and
    ''' lower case are listed separately.
    ''' </summary>
    Public Function String_Umlaute_entfernen(ByVal txt As String) As String
        Return txt.Trim.Replace("Ä", "Ae").Replace("Ö", "Oe").Replace("Ü", "Ue").Replace("ß", "ss").Replace("ä", "ae").Replace("ö", "oe").Replace("ü", "ue")
    End Function
    ''' <summary>
    ''' Checks that an OleDb connection string can be opened: the connection is opened when closed
    ''' and disposed straight away, so nothing stays open. Errors are shown in a message box, an
    ''' OleDbException by the first Catch, and the caller receives no result.
    ''' </summary>
    Public Sub ConnAccessOpen(ByVal sender As String)
        Try
            ' Held as Object, so State, Open and Dispose are resolved by late binding.
            Dim Oleconn As Object = New OleDbConnection(sender)
            If Oleconn.State = ConnectionState.Closed Then
                Oleconn.Open()
            End If
            Oleconn.Dispose()
        Catch OleEx As OleDbException
            MsgBox(OleEx.Message)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets SQLSecurityCheck to 0 under the Options key of each of the four listed version numbers
    ''' (14.0, 12.0, 11.0, 10.0). When a version's key does not exist, OpenSubKey returns Nothing,
    ''' the Name access throws and the next Try block runs, so no keys are created. SetValue with an
    ''' Integer writes a DWORD value.
    ''' </summary>
    Public Sub Word_SQLSecurityCheck_ausschalten()
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Office\14.0\Word\Options")
            KeyName = BasisKey.Name
            key = "SQLSecurityCheck"
            My.Computer.Registry.SetValue(KeyName, key, 0)
            BasisKey.Close()
        Catch ex As Exception
        End Try
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Office\12.0\Word\Options")
            KeyName = BasisKey.Name
            key = "SQLSecurityCheck"
            My.Computer.Registry.SetValue(KeyName, key, 0)
            BasisKey.Close()
        Catch ex As Exception
        End Try
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Office\11.0\Word\Options")
            KeyName = BasisKey.Name
            key = "SQLSecurityCheck"
            My.Computer.Registry.SetValue(KeyName, key, 0)
            BasisKey.Close()
        Catch ex As Exception
        End Try
        Try
            BasisKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Office\10.0\Word\Options")
            KeyName = BasisKey.Name
            key = "SQLSecurityCheck"
            My.Computer.Registry.SetValue(KeyName, key, 0)
            BasisKey.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the ProgID for the chosen application is registered under
    ''' HKEY_CLASSES_ROOT; this shows the registration, not that the application can start. The
    ''' result comes back boxed as Object.
    ''' </summary>
    Public Function IsInstalled(ByVal App As MSApplications)
        ' Ist die Office-Anwendung installiert?
        Dim strApp As String = ""
        Select Case App
            Case MSApplications.ACCESS
                strApp = "Access.Application"
            Case MSApplications.EXCEL
                strApp = "Excel.Application"
            Case MSApplications.WORD
                strApp = "Word.Application"
        End Select

        Dim RegCR As RegistryKey = Registry.ClassesRoot
        Dim RegW As RegistryKey = RegCR.OpenSubKey(strApp)
        Return If(RegW Is Nothing, False, True) ' Wenn Schlüssel nicht gefunden dann Rückgabe False

    End Function

End Module

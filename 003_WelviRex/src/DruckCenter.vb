' Loads one of several tables into a single grid for printing, and fills a Word template with one
' chosen club's data. Each loading button clears the grid and calls Dgv_fill or Dgv_fill_Fb. These
' put the rows into the shared BestandskontenTable, bind it to DgvPrint, and enable the print
' buttons only when rows exist. BtnEinzerm works in two clicks: the first lists clubs from
' EinzermTable, a grid click stores the club row in foundRows and relabels the button, and the
' second click passes bookmark names and values to Form_Print. Option Compare Text makes every =
' and <> between strings in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Data
Imports System.Net.Mail
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Threading
Imports System.Text.Encoding
Imports FirebirdSql.Data.FirebirdClient


Public Class DruckCenter

    Private WdApp As Microsoft.Office.Interop.Word.Application

    ''' <summary>
    ''' Bookmark values for the Word template, reset and filled by BtnEinzerm_Click and passed to
    ''' Form_Print in the same order as the bkm names; wert15 is the only Date.
    ''' </summary>
    Public wert1 As String
    Public wert2 As String
    Public wert3 As String
    Public wert4 As String
    Public wert5 As String
    Public wert6 As String
    Public wert7 As String
    Public wert8 As String
    Public wert9 As String
    Public wert10 As String
    Public wert11 As String
    Public wert12 As String
    Public wert13 As String
    Public wert14 As String
    Public wert15 As Date

    Private ReadOnly processes() As Process
    Private ReadOnly instance As Process

    Public Sub New()
        InitializeComponent()
        ' The list box click is wired here at run time rather than with a Handles clause.
        AddHandler LbxFormulare.Click, AddressOf LbxFormulare_Click
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Prints whatever DgvPrint currently shows; this button is enabled only through
        ' Pbtn_enable, so it cannot be used while the grid is empty or hidden.
        clsDruck.Print_DataGridView(DgvPrint)


    End Sub
    Private Sub BtnPrint2_Click(sender As Object, e As EventArgs) Handles btnPrint2.Click
        clsDruck.Print_DataGridView2(DgvPrint)

    End Sub

    Private Sub BtnBuchungen_Click(sender As Object, e As EventArgs) Handles BtnBuchungen.Click

        Cursor = Cursors.WaitCursor

        '2010-06-14
        DgvPrint.DataSource = Nothing
        LbxFormulare.Hide()
        DgvPrint.Hide()
        Lbl10.Hide()

        DgvPrint.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        ' False makes Dgv_fill_Fb load through Table_Create_Fb_Fibu instead of Table_Create_Fb.
        Dgv_fill_Fb(False, strBuchhaltungskontenFb)

        ' i is a shared field, not a local; Dgv_fill_Fb's header loops also overwrite it, so it is
        ' reassigned from the row count here after the fill. After a failed load
        ' BestandskontenTable is an empty table, the count is 0, and the grid stays hidden.
        i = BestandskontenTable.Rows.Count
        If i > 0 Then
            DgvPrint.Show()
            DgvPrint.Enabled = True

        End If

        Cursor = Cursors.Default

    End Sub

    Private Sub BtnBasis_Click(sender As Object, e As EventArgs) Handles BtnBasis.Click


        Cursor = Cursors.WaitCursor

        DgvPrint.DataSource = Nothing            '2010-06-14
        LbxFormulare.Hide()
        DgvPrint.Hide()
        Lbl10.Hide()
        ' True selects Table_Create_Fb for the client data table.
        Dgv_fill_Fb(True, strMandantendatenFb)

        i = BestandskontenTable.Rows.Count
        If i > 0 Then
            DgvPrint.Columns(0).Visible = False      'id
            DgvPrint.Columns(11).Visible = False     ''Datum Jahresabschluss
            ' A bound grid can't hide its current row, so the last row becomes current first.
            DgvPrint.CurrentCell = DgvPrint.Rows(i - 1).Cells(1)
            ' With five rows, the current cell has just moved to row 4, so row 0 can be hidden.
            DgvPrint.Rows(0).Visible = False     'Mandantenname
            DgvPrint.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            DgvPrint.Show()

        End If


        Cursor = Cursors.Default


    End Sub
    Private Sub BtnAbschluss_Click(sender As Object, e As EventArgs) Handles BtnAbschluss.Click

        Cursor = Cursors.WaitCursor

        DgvPrint.DataSource = Nothing       '2010-06-14
        LbxFormulare.Hide()
        DgvPrint.Hide()
        Lbl10.Hide()

        ' Dgv_fill always loads the strKassenprüfungFb table and applies no per-table column
        ' rules, unlike Dgv_fill_Fb.
        Dgv_fill(FibuConnString, strKassenprüfungFb)

        i = BestandskontenTable.Rows.Count
        If i > 0 Then
            DgvPrint.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            DgvPrint.Show()
            DgvPrint.Enabled = True
        End If

        Cursor = Cursors.Default
    End Sub
    Private Sub BtnMitglieder_Click(sender As Object, e As EventArgs) Handles BtnMitglieder.Click

        Cursor = Cursors.WaitCursor

        '2010-06-14
        DgvPrint.DataSource = Nothing
        LbxFormulare.Hide()
        DgvPrint.Hide()
        Lbl10.Hide()

        ' No count check follows here, because Dgv_fill_Fb itself shows the grid or hides it
        ' through Pbtn_enable and Pbtn_disable.
        Dgv_fill_Fb(True, strVereinsverzeichnisFb)

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Loads the strKassenprüfungFb table into BestandskontenTable, binds it to DgvPrint with the
    ''' shared layout, and makes every column read-only and unsortable.
    ''' </summary>
    Private Sub Dgv_fill(connstring As String, table As String)


        Try

            BestandskontenTable = Table_Create_Fb(strKassenprüfungFb)

        Catch ex As Exception
        End Try

        ' If Table_Create_Fb returns Nothing, an empty table replaces it, so callers that read
        ' Rows.Count afterwards see 0 instead of a null reference.
        If BestandskontenTable Is Nothing Then
            MsgBox("Die Daten konnten nicht geladen werden")
            BestandskontenTable = New DataTable
            Pbtn_disable()
            Exit Sub
        End If

        ' With zero rows the print buttons are disabled and the grid is hidden before leaving, so
        ' nothing empty can be printed.
        Dim anzahl As Integer = BestandskontenTable.Rows.Count      ' wenn keine Werte vorhanden, Sub verlassen
        If anzahl = 0 Then
            MsgBox("Es sind keine Werte vorhanden")
            Lbl10.Hide()
            Lbl10.Hide()
            Pbtn_disable()
            Exit Sub
        Else
            Pbtn_enable()
            With DgvPrint
                .DataSource = BestandskontenTable

                ' Sizes the grid to the screen's working area less 40 pixels, for example 1880
                ' pixels on a 1920-pixel-wide working area.
                .Width = My.Computer.Screen.WorkingArea.Width - 40

                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                ' für alle Columns


                .AllowUserToResizeColumns = True 'true(DEFALUT) 
                .RowHeadersVisible = False

                '*****************färg*****************
                .AllowUserToResizeRows = True   'true(DEFALUT) 
                .AllowUserToDeleteRows = False
                .AllowUserToAddRows = False
                .RowsDefaultCellStyle.BackColor = Color.Bisque
                .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
                .RowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(234, 192, 0)

                ' Wrapped text plus DisplayedCells row sizing lets rows grow to fit long text,
                ' measured only for the rows on screen.
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells

                .EditMode = DataGridViewEditMode.EditOnEnter
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

                .MultiSelect = True
                .DefaultCellStyle.NullValue = ""
                '*********************alignment*********************************
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .RowHeadersVisible = False      ' Kopfzeilen immer ausblenden
                ' Column 0 stays bound and is only hidden, so its value can still be read from the
                ' row.
                .Columns(0).Visible = False
                .Show()

            End With


            Dim column As DataGridViewColumn

            Try
                ' NotSortable stops header clicks from reordering rows. An image column's row
                ' heights come from the cell named "image"; if that column has another name, the
                ' lookup throws, the catch shows the message, and the columns after it keep their
                ' default settings.
                For Each column In DgvPrint.Columns
                    column.SortMode = DataGridViewColumnSortMode.NotSortable
                    column.ReadOnly = True
                    If column.GetType() Is GetType(DataGridViewImageColumn) Then   'für Verschlüsselungsspalte über image geklärt !!'
                        Dim row As DataGridViewRow
                        For Each row In DgvPrint.Rows
                            'Zelle mit Bild bestimmen
                            If row.IsNewRow Then
                            Else
                                row.Height = row.Cells("image").ContentBounds.Height + 6
                            End If
                        Next
                    End If

                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Loads a table by name into BestandskontenTable (blSKO True uses Table_Create_Fb, False uses
    ''' Table_Create_Fb_Fibu) and binds it to DgvPrint. It then applies column rules that depend on
    ''' which table name was passed.
    ''' </summary>
    Private Sub Dgv_fill_Fb(ByVal blSKO As Boolean, table As String)


        ' A failed load leaves BestandskontenTable Nothing; the count below reports it.
        Try

            If blSKO Then
                BestandskontenTable = Table_Create_Fb(table)                    ' BuchhaltungskontenTable (BEFÜLLEN)
            Else
                BestandskontenTable = Table_Create_Fb_Fibu(table)
            End If

        Catch ex As Exception

        End Try

        Dim anzahl As Integer = 0
        Try
            ' A failed load leaves with a message and an empty BestandskontenTable for the caller.
            anzahl = BestandskontenTable.Rows.Count      ' wenn keine Werte vorhanden, Sub verlassen
        Catch ex As Exception
            MsgBox("Die Daten konnten nicht geladen werden")
            BestandskontenTable = New DataTable
            Pbtn_disable()
            Exit Sub
        End Try

        If anzahl = 0 Then
            MsgBox("Es sind keine Werte vorhanden")
            Lbl10.Hide()
            Lbl10.Hide()
            Pbtn_disable()
            Exit Sub
        Else
            Pbtn_enable()
            With DgvPrint
                .DataSource = BestandskontenTable
                .Width = My.Computer.Screen.WorkingArea.Width - 40

                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                ' für alle Columns

                .AllowUserToResizeColumns = True 'true(DEFALUT) 
                .RowHeadersVisible = False

                '*****************färg*****************
                .AllowUserToResizeRows = True   'true(DEFALUT) 
                .AllowUserToDeleteRows = False
                .AllowUserToAddRows = False
                .RowsDefaultCellStyle.BackColor = Color.Bisque
                .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
                .RowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(234, 192, 0)

                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells

                .EditMode = DataGridViewEditMode.EditOnEnter
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

                .MultiSelect = True
                .DefaultCellStyle.NullValue = ""
                '*********************alignment*********************************
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Right alignment is the default for every cell; the booking-column loops below
                ' override it per column with MiddleCenter.
                .RowsDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .RowHeadersVisible = False      ' Kopfzeilen immer ausblenden
                .Columns(0).Visible = False

                ' Thanks to Option Compare Text, this comparison of table names ignores case.
                If table = strVereinsverzeichnisFb Then
                    .Columns("VEREINS_NR").DisplayIndex = 0
                    ' The hidden positions are counted from the end; with 22 columns, indices 19
                    ' and 20 are hidden while the last column, 21, stays visible.
                    .Columns(.Columns.Count - 3).Visible = False        ' Lastschriftdaten, Erfasser und Erfassungsdatum werden nicht angezeigt
                    .Columns(.Columns.Count - 2).Visible = False
                    .Columns(14).Visible = False                        ' SocialMedia
                    .Columns(16).Visible = False                        ' IBAN
                    .Columns(17).Visible = False                        ' BIC
                    .Columns(6).HeaderText = "ERWACHSENE"
                    .Columns(7).HeaderText = "JUGENDLICHE"
                    .Columns(8).HeaderText = "KINDER"
                    .Columns(11).HeaderText = "KONTO"
                    .Columns("VEREINS_NR").DisplayIndex = 0         'VEREINS_NR ganz links
                    .Columns("VEREINS_NR").HeaderText = "VEREINS-NR"

                ElseIf table = strBuchhaltungskontenFb Then
                    ' Voreinstellungen für die Spalten
                    .Columns(1).HeaderText = strHeadertextBelegdatum
                    .Columns(2).HeaderText = strHeadertextBelegnummer
                    .Columns(3).HeaderText = strHeadertextBuchungstext
                    Dim j As Integer
                    ' Spalten Bestand ausblenden, die nicht gebucht sind:
                    j = tblBestandUmschlüsselung.Columns.Count - 1   '2019-11-27
                    ' This loop uses the shared i, which the calling button reassigns from
                    ' Rows.Count after this method returns.
                    For i = 1 To j
                        .Columns(i + 3).HeaderText = tblBestandUmschlüsselung.Rows(0)(i).ToString
                        .Columns(i + 3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns(i + 3).DefaultCellStyle.Format = "N2"
                        .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ' String.Equals compares ordinally and ignores Option Compare Text, so a
                        ' column is hidden only when its trimmed, lower-cased header matches
                        ' strNichtBelegt exactly.
                        If .Columns(i + 3).HeaderText.Trim.ToLower.Equals(strNichtBelegt) Then
                            .Columns(i + 3).Visible = False
                        End If
                    Next
                    ' Spalten Aufwand ausblenden, die nicht gebucht sind:
                    j = tblAufwandUmschlüsselung.Columns.Count - 1   '2019-11-27
                    For i = 1 To j
                        .Columns(i + 14).HeaderText = tblAufwandUmschlüsselung.Rows(0)(i).ToString
                        .Columns(i + 14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns(i + 14).DefaultCellStyle.Format = "N2"

                        .Columns(15).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        If .Columns(i + 14).HeaderText.Trim.ToLower.Equals(strNichtBelegt) Then
                            .Columns(i + 14).Visible = False
                        End If
                    Next

                    ' Spalten Ertrag ausblenden, die nicht gebucht sind:
                    j = tblErtragUmschlüsselung.Columns.Count - 3   '2019-11-27
                    For i = 1 To j
                        .Columns(i + 25).HeaderText = tblErtragUmschlüsselung.Rows(0)(i).ToString
                        .Columns(i + 25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Columns(i + 25).DefaultCellStyle.Format = "N2"

                        .Columns(26).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        If .Columns(i + 25).HeaderText.Trim.ToLower.Equals(strNichtBelegt) Then
                            .Columns(i + 25).Visible = False
                        End If
                    Next
                End If

            End With


            Dim column As DataGridViewColumn

            Try
                For Each column In DgvPrint.Columns
                    column.SortMode = DataGridViewColumnSortMode.NotSortable
                    column.ReadOnly = True
                    If column.GetType() Is GetType(DataGridViewImageColumn) Then   'für Verschlüsselungsspalte über image geklärt !!'
                        Dim row As DataGridViewRow
                        For Each row In DgvPrint.Rows
                            'Zelle mit Bild bestimmen
                            If row.IsNewRow Then
                            Else
                                row.Height = row.Cells("image").ContentBounds.Height + 6
                            End If
                        Next
                    End If

                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
            End Try

        End If

    End Sub

    ''' <summary>
    ''' On opening, the form list is shown and printing is off. Dv_build probes for booking data,
    ''' and only when it returns a view are the focus-highlight handlers attached.
    ''' </summary>
    Private Sub DruckCenter_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Pbtn_disable()
        LbxFormulare.Show()

        DgvPrint.Width = My.Computer.Screen.WorkingArea.Width - 50

        Try
            ' An exception here is swallowed and dv keeps its previous value, so the Nothing test
            ' below covers only a Nothing result or an earlier Nothing.
            dv = Dv_build(strBuchhaltungskontenFb, 0)                            ' BuchhaltungskontenTable (BEFÜLLEN)
        Catch ex As Exception

        End Try

        If dv Is Nothing Then
            MsgBox("Es liegen keine Buchhaltungsdaten vor")
            BtnBuchungen.Enabled = False
            BtnAbschluss.Enabled = False
            LbxFormulare.Focus()
        Else
            ' Controls holds only the form's direct children, so buttons inside panels or group
            ' boxes get no highlight handlers.
            For Each c As Control In Controls
                If TypeOf c Is Button Then
                    If c IsNot btnPrint And c IsNot btnPrint2 Then
                        AddHandler c.LostFocus, AddressOf BtnTextChangeBack           ' ' zuweisung der sub BtnTextChangeBack zum Button
                        AddHandler c.GotFocus, AddressOf BtnTextChange           ''' zuweisung der sub BtnTextChange zum Button
                    End If

                End If
            Next
            LbxFormulare.Focus()
        End If

    End Sub
    ''' <summary>
    ''' The sender is used late-bound as Object; any control raising LostFocus gets a 10-pixel bold
    ''' font and a light gray background back.
    ''' </summary>
    Private Sub BtnTextChangeBack(sender As Object, e As EventArgs)

        'im Load.Zuweisung

        sender.Font = New Font("Times New Roman", 10, FontStyle.Bold, GraphicsUnit.Pixel)
        sender.BackColor = Color.LightGray
    End Sub
    ''' <summary>
    ''' On focus the button switches to a 14-pixel underlined font on light green; BtnTextChangeBack
    ''' undoes this on LostFocus.
    ''' </summary>
    Private Sub BtnTextChange(sender As Object, e As EventArgs)

        'im Load.Zuweisung

        sender.Font = New Font("Times New Roman", 14, FontStyle.Underline, GraphicsUnit.Pixel)
        sender.BackColor = Color.LightGreen
    End Sub
    ''' <summary>
    ''' The print buttons and grid visibility always change together, so printing is available only
    ''' while the grid is shown.
    ''' </summary>
    Private Sub Pbtn_disable()
        btnPrint.Enabled = False
        btnPrint2.Enabled = False
        DgvPrint.Hide()
    End Sub
    Private Sub Pbtn_enable()
        btnPrint.Enabled = True
        btnPrint2.Enabled = True
        DgvPrint.Show()
    End Sub

    ''' <summary>
    ''' Runs in two phases chosen by the button text. "Einzerm einrichten" lists the clubs for
    ''' picking. Any other text (set to "Einzerm erstellen" by DgvPrint_Click) builds the Word
    ''' document from the picked row in foundRows, then resets the text.
    ''' </summary>
    Private Sub BtnEinzerm_Click(sender As Object, e As EventArgs) Handles BtnEinzerm.Click

        Dim file As String = "\Resources\Einzerm.dot"
        ' There is no bkm10, so each name pairs with a value by position in the Form_Print call:
        ' bkm11 goes with wert10, and bkm16 goes with wert15.
        Dim bkm1 As String = "Mandantenname"
        Dim bkm2 As String = "Mandantenstrasse"
        Dim bkm3 As String = "MandantenPLZOrt"
        Dim bkm4 As String = "Vorname"
        Dim bkm5 As String = "Nachname"
        Dim bkm6 As String = "Strasse"
        Dim bkm7 As String = "PLZ"
        Dim bkm8 As String = "Ort"
        Dim bkm9 As String = "Bankname"
        Dim bkm11 As String = "KtoNr"
        Dim bkm12 As String = "BLZ"
        Dim bkm13 As String = "IBAN"
        Dim bkm14 As String = "BIC"
        Dim bkm15 As String = "MandantenPLZOrt2"
        Dim bkm16 As String = "Datum"

        Dim j, k As Integer
        Dim EinzTable As DataTable = Nothing

        wert1 = ""
        wert2 = ""
        wert3 = ""
        wert4 = ""
        wert5 = ""
        wert6 = ""
        ' Under VB's implicit conversion, assigning 0 to these String fields stores "0". The text
        ' "01.01.1900" is converted to a Date using the current culture.
        wert7 = 0
        wert8 = ""
        wert9 = ""
        wert10 = 0
        wert11 = 0
        wert12 = 0
        wert13 = 0
        wert14 = ""
        wert15 = "01.01.1900"

        Pbtn_disable()

        Cursor = Cursors.WaitCursor
        DgvPrint.Hide()

        ' Thanks to Option Compare Text, this test on the button text ignores case.
        If BtnEinzerm.Text = "Einzerm einrichten" Then

            BtnEinzerm.Enabled = False

            DgvPrint.Enabled = True
            LbxFormulare.Hide()

            ' DgvPrint_Click recognizes the club list by comparing DataSource with this same
            ' EinzermTable reference.
            EinzermTable = Table_Create_Fb(strVereinsverzeichnisFb)

            If EinzermTable Is Nothing OrElse EinzermTable.Rows.Count = 0 Then
                Cursor = Cursors.Default
                BtnEinzerm.Enabled = True
                Exit Sub
            End If


            DgvPrint.DataSource = EinzermTable
            DgvPrint.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            DgvPrint.Columns(0).Visible = False             'id
            For k = 6 To 8
                DgvPrint.Columns(k).Visible = False
            Next
            For k = 14 To 17
                DgvPrint.Columns(k).Visible = False
            Next

            DgvPrint.Columns("VEREINS_NR").DisplayIndex = 0       'VEREINS_NR ganz links

            ' Pbtn_disable hides the grid, which is shown again right after, while the print
            ' buttons stay disabled, so this pick list cannot be printed.
            Pbtn_disable()      '2009-08-23
            DgvPrint.Show()
            DgvPrint.Focus()
            DgvPrint.Enabled = True
            DgvPrint.ClearSelection()
            Lbl10.Show()
            BtnEinzerm.Enabled = True
            Cursor = Cursors.Default

        Else



            BtnEinzerm.Enabled = False
            MandantendatenTable = Table_Create_Fb(strMandantendatenFb)
            ' Rows 1 and j - 1 below hold the club name and address.
            If MandantendatenTable Is Nothing OrElse MandantendatenTable.Rows.Count < 2 Then
                MsgBox("Es liegen keine Mandantendaten vor")
                BtnEinzerm.Enabled = True
                Cursor = Cursors.Default
                Exit Sub
            End If

            '2009-04-06 Für Namen: 
            Dim dr As DataRow = foundRows(0)

            ' With three client rows, j is 3, so the street and postal-code/town values come from
            ' row 2 while the name comes from row 1.
            j = MandantendatenTable.Rows.Count
            '  schreibe das Worddokument:
            wert1 = MandantendatenTable.Rows(1)(1).ToString.Trim                            '  Vereinsname
            wert2 = MandantendatenTable.Rows(j - 1)(3).ToString.Trim                        ' Strasse
            wert3 = MandantendatenTable.Rows(j - 1)(4).ToString.Trim                        ' PLZOrt
            wert4 = String.Empty                                                            ' Vorname
            wert5 = dr(1).ToString.Trim                                                     ' Nachname
            wert6 = dr(3).ToString.Trim                                                     ' Strasse
            wert7 = dr(4).ToString.Trim                                                     ' PLZ
            ' wert8 joins the postal code and the town with one space.
            wert8 = wert7 & " " & dr(5).ToString.Trim                                       ' Ort
            wert9 = dr(9).ToString.Trim                                                     ' Bankname
            wert10 = dr(11).ToString.Trim                                                   ' Kontonummer
            wert11 = dr(10).ToString.Trim                                                   ' Bankleitzahl
            wert12 = dr(12).ToString.Trim                                                   ' IBAN
            wert13 = dr(13).ToString.Trim                                                  ' BIC

            wert14 = MandantendatenTable.Rows(j - 1)(4).ToString.Trim

            ' Format returns the culture's short date text, which is converted back to a Date for
            ' wert15.
            wert15 = Format(Today, "Short Date")
            '2008-12-19
            dr = Nothing

            ' The hint window is shown without blocking, and DoEvents lets it paint before
            ' Form_Print keeps the UI thread busy.
            With HinweisBox
                .LblHinweis.Text = "Die Einzugsermächtigung wird erstellt"
                .LblHinweis.AutoSize = True
                .LblHinweis.Location = New Point(10, 26)
                .LblHinweis.Update()
                .Width = .LblHinweis.Width + 25
                .Update()
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
                Application.DoEvents()
            End With

            Try
                Form_Print(file, bkm1, bkm2, bkm3, bkm4, bkm5, bkm6, bkm7, bkm8, bkm9, bkm11, bkm12, bkm13, bkm14, bkm15, bkm16, wert1, wert2, wert3, wert4, wert5, wert6, wert7, wert8, wert9, wert10, wert11, wert12, wert13, wert14, wert15)
                BtnEinzerm.Text = "Einzerm einrichten"
                DgvPrint.DataSource = Nothing

            Catch ex As Exception

                With HinweisBox
                    .LblHinweis.Text = "Die Einzugsermächtigung konnte nicht erstellt werden"
                    .LblHinweis.AutoSize = True
                    .LblHinweis.Location = New Point(10, 26)
                    .LblHinweis.Update()
                    .Width = .LblHinweis.Width + 25
                    .Update()
                    .StartPosition = FormStartPosition.CenterScreen
                    .Refresh()          '2010-11-04
                    .Show()
                    ' Sleep blocks the UI thread for 3.5 seconds so the failure message stays
                    ' readable before the window closes.
                    Thread.Sleep(3500)
                    Application.DoEvents()
                    .Close()
                End With

                DgvPrint.DataSource = Nothing
                '2010-11-05

            End Try

            ' Both outcomes reset the text, so the next click starts again by listing clubs.
            BtnEinzerm.Text = "Einzerm einrichten"
            BtnEinzerm.Enabled = True
            BtnEinzerm.Focus()
            Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' The club row picked in the grid, written by DgvPrint_Click and read by BtnEinzerm_Click.
    ''' </summary>
    Dim foundRows() As DataRow

    ''' <summary>
    ''' Handles every click on the grid, but picks a club only while the grid shows EinzermTable.
    ''' Any exception, for example when no row is current, is swallowed and leaves the button text
    ''' unchanged.
    ''' </summary>
    Private Sub DgvPrint_Click(sender As Object, e As EventArgs) Handles DgvPrint.Click
        ' analog   DgvPrint_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvPrint.CellMouseClick
        ' From http://www.codeproject.com/KB/vb/DataView_RowFilter.aspx
        Try
            Lbl10.Hide()
            If DgvPrint.DataSource IsNot EinzermTable Then Exit Sub
            ' The ID in column 0 of the clicked grid row selects the matching club row, in any
            ' sort order of the grid.
            foundRows = EinzermTable.Select("ID = " & DgvPrint.CurrentRow.Cells(0).Value & "")  ' und dann Datenbanktabelle Migli filtern -4Werte
            ' A club whose column 9 holds "keine BV" is rejected, and the button text goes back to
            ' listing mode.
            If foundRows(0)(9).ToString.Trim.Equals("keine BV") Then  ' Test auf Bankverbindung 
                MsgBox("Zum Verein [" & foundRows(0)(1).ToString & "] ist keine Bankverbindung gespeichert")
                BtnEinzerm.Text = "Einzerm einrichten"
                Exit Sub
            End If
            ' This text sends the next BtnEinzerm click into its document-building branch.
            BtnEinzerm.Text = "Einzerm erstellen"
            DgvPrint.ClearSelection()
            BtnEinzerm.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SchliessenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchliessenToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub FormulardruckereiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormulardruckereiTSMI.Click

        ' Returns to the form list with the grid hidden and both print buttons off.
        DgvPrint.Hide()
        btnPrint.Enabled = False
        btnPrint2.Enabled = False
        If Lbl10.Visible Then
            Lbl10.Hide()
        End If

        LbxFormulare.Show()

    End Sub
    '2010_10_28
    Public Function Emailsuche()

        ' In SQL, rows whose EMAIL is NULL also fail the <> test and are left out. The query
        ' result overwrites the shared BestandskontenTable.
        sql = "SELECT * FROM " & strVereinsverzeichnisFb & " WHERE EMAIL <> 'unbekannt' "

        BestandskontenTable = Selection_Table_Create_Fb(FbCn, strVereinsverzeichnisFb, sql)
        Dim anzahl As Integer = BestandskontenTable.Rows.Count
        ' Every branch joins the EMAIL values of all rows with ";", for example four rows a, b, c,
        ' d give "a;b;c;d". Zero rows give an empty string. The result is also kept in
        ' mailadresses for EMail_Generieren.
        Select Case anzahl
            Case 1
                mailadresses = BestandskontenTable.Rows(0)("EMAIL").ToString.Trim
            Case 2
                mailadresses = BestandskontenTable.Rows(0)("EMAIL").ToString.Trim & ";" & BestandskontenTable.Rows(1)("EMAIL").ToString.Trim
            Case 3
                mailadresses = BestandskontenTable.Rows(0)("EMAIL").ToString.Trim & ";" & BestandskontenTable.Rows(1)("EMAIL").ToString.Trim &
                           ";" & BestandskontenTable.Rows(2)("EMAIL").ToString.Trim
            Case Is > 3
                mailadresses = BestandskontenTable.Rows(0)("EMAIL").ToString.Trim & ";" & BestandskontenTable.Rows(1)("EMAIL").ToString.Trim &
                           ";" & BestandskontenTable.Rows(2)("EMAIL").ToString.Trim
                For j As Integer = 3 To anzahl - 1
                    mailadresses = mailadresses & ";" & BestandskontenTable.Rows(j)("EMAIL").ToString.Trim
                Next

            Case Else
                mailadresses = String.Empty
        End Select
        Return mailadresses.Trim

    End Function
    ''' <summary>
    ''' Builds a mailto URI from the shared mailadresses, Betreff and mes, and hands it to the shell
    ''' so the default mail program opens with them filled in. Start failures are swallowed, and the
    ''' hint window closes either way.
    ''' </summary>
    Public Sub EMail_Generieren()

        Dim tos As String 'can be comma(,) or semi colan(;) separated string 
        Dim subject As String
        Dim body As String

        With HinweisBox
            .LblHinweis.Text = "Das Standard-Email-Programm wird gestartet. Bitte Geduld..."
            .LblHinweis.AutoSize = True
            .LblHinweis.Location = New Point(10, 26)
            .LblHinweis.Update()
            .Width = .LblHinweis.Width + 25
            .Update()
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
            ' TopMost is set after Show, so the hint stays above the mail program as it starts.
            .TopMost = True
            Application.DoEvents()
        End With

        Dim ccs As String = "" 'can be comma(,) or semi colan(;) separated string 
        Dim bccs As String = "" 'can be comma(,) or semi colan(;) separated string 
        Dim sAllParam As String = "" 'complete parameter part

        tos = mailadresses
        subject = Betreff
        body = mes
        Dim filename As String = "" 'location of file to attach

        '------Build parameters one at a time---

        ' Add subject
        If subject.Length > 0 Then AddMailParam(sAllParam, "subject=" & Uri.EscapeDataString(subject))

        ' Add body text
        'Work out how to handle line breaks, convert to \r\n or %0d%0a which seem to work
        If body.Length > 0 Then AddMailParam(sAllParam, "body=" & Uri.EscapeDataString(body))

        'Create a new shell execute info struct, the parameters in the
        ' file name must be escaped
        Dim myProcess As Process
        ' The result has the form mailto:a;b?subject=...&body=..., and parameters are added only
        ' when their text is not empty.
        Dim myProcessInfo As New ProcessStartInfo _
                    ("mailto:" & _
                    tos & _
                    sAllParam)

        Try
            ' Execute it and start the mail client


            myProcess = Process.Start(myProcessInfo)
        Catch ex As Exception
        End Try
        HinweisBox.Close()

    End Sub

    '2010-11-05   Multi-Mail-Funktion
    Private Sub AddMailParam(ByRef sAllParam As String, ByVal sParam As String)
        ' The first parameter opens the query with "?", later ones are joined with "&", so subject
        ' and then body give "?subject=...&body=...".
        If sAllParam = String.Empty Then
            sAllParam &= "?" & sParam
        Else
            sAllParam &= "&" & sParam
        End If
    End Sub

End Class

' Manages the yearly contribution calculation parameters kept in a Firebird table, one row per
' year with one column per parameter. The loader reads the row with the highest ID. It shows that
' row's filled parameter columns, with their values, in two parallel list views, and lists the
' empty columns in a list box. Picking a list box entry stores the column name in
' strParameterSpalte, which the save handler uses to INSERT a new year row or UPDATE the existing
' one. The change and delete handlers rebuild the view by calling the loader again, and the save
' handler does so once no free entries remain. Option Compare Text makes every = and Select Case
' string comparison in this file case-insensitive.
Option Compare Text

Imports System.Drawing.Printing
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Isql

Partial Public Class Hauptfenster
    Inherits Form

    ''' <summary>
    ''' Reads only the row with the highest ID and then checks whether its Jahr equals
    ''' intBerechnungsjahr. If an older row holds that year, the year still counts as not found and
    ''' the entry mode is shown.
    ''' </summary>
    Private Sub Berechnungsgrundlagen_Beitragsjahr_laden(intBerechnungsjahr As Integer)
        Cursor = Cursors.WaitCursor

        ' In this combination of Vollversion and LizenzA, the change and delete buttons are
        ' disabled and the save button is hidden before anything is loaded.
        If Vollversion And LizenzA = False Then
            BtnWertÄndern.Enabled = False
            BtnDelete.Enabled = False
            BtnWertSave.Hide()
        End If

        ' Anpassung Größe Windows
        GbxBerechnungsParameter.Width = (My.Computer.Screen.WorkingArea.Width / 3) - 80
        ' All widths derive from the group box, which gets a third of the screen's working area
        ' minus 80. Example: a 1920 pixel area gives 560, so both preview boxes become 620 wide
        ' and the list box 516.
        GbxVorschau.Width = GbxBerechnungsParameter.Width + 60
        GbxVorschauVorjahr.Width = GbxBerechnungsParameter.Width + 60
        LbxBeitragsParameter.Width = GbxBerechnungsParameter.Width - 44
        GbxVorschau.Location = New Point(GbxBerechnungsParameter.Right + 20, GbxBerechnungsParameter.Top)
        GbxVorschauVorjahr.Location = New Point(GbxVorschau.Right + 20, GbxBerechnungsParameter.Top)

        'Tabellenzugriff fb TabelleBeitragsparameterFb
        BeitragsparameterTable = Table_Create_Fb(strBeitragsparameterFb)

        Dim tableBeitragsparameter As New DataTable

        ' The subquery limits the result to at most one row, the one with the greatest ID. An
        ' empty table gives zero rows.
        sql = "SELECT * FROM " & strBeitragsparameterFb & " WHERE (ID = (SELECT MAX(ID) FROM " & strBeitragsparameterFb & "))"
        FbDa = New FbDataAdapter(sql, FbCn)

        ' If the query fails, a message appears and the form stays as it is.
        Try
            FbDa.Fill(tableBeitragsparameter)
            If tableBeitragsparameter Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Die Berechnungsparameter konnten nicht geladen werden" & vbNewLine & vbNewLine & ex.Message)
            Cursor = Cursors.Default
            Exit Sub
        End Try

        GbxBerechnungsParameter.Text = "Berechnungsparameter der Beiträge " & intBerechnungsjahr & " verwalten"
        GbxBerechnungsParameter.Show()
        GbxVorschau.Show()
        GbxVorschauVorjahr.Show()
        ' Splits each preview box into two side-by-side columns. With a box 620 wide, the names
        ' list starts at x 20 with width 280, and the values list starts at x 320 with width 280.
        LvKennzahl.Location = New Point(20, 47)
        LvKennzahl.Width = GbxVorschau.Width / 2 - 30
        LvWert.Location = New Point(GbxVorschau.Width / 2 + 10, 47)
        LvWert.Width = LvKennzahl.Width

        LvKennzahlVorjahr.Location = New Point(20, 47)
        LvKennzahlVorjahr.Width = GbxVorschauVorjahr.Width / 2 - 30
        LvWertVorjahr.Location = New Point(GbxVorschauVorjahr.Width / 2 + 10, 47)
        LvWertVorjahr.Width = LvKennzahlVorjahr.Width

        'Kennzahlen Vorjahr in LvKennzahlVorjahr liste eintragen
        Beitragsparameter_Vorjahr_laden()

        'Suche nach Berechnungsjahr
        foundrows = tableBeitragsparameter.Select("Jahr = '" & intBerechnungsjahr & "'")

        'Wenn Rechnungsjahr gefunden und Treffer suche in LvKennzahl darstellen
        ' sonst i.a. neues Rechnungsjahresprozedere starten
        Dim Wert As String
        Dim NK As Integer
        ' A match means the latest row belongs to the requested year, so its values are shown
        ' read-only and only its empty columns stay open for input.
        If foundrows.Length > 0 Then

            'Eingabefelder + Buttons für create und delete verstecken
            For Each c As Control In GbxBerechnungsParameter.Controls
                ' Hides every control in the group box, including the list box; the list box is
                ' shown again below only if free entries remain.
                c.Hide()
            Next

            'anzeigen was in der Kennzahlentabelle drin steht

            LvKennzahl.BeginUpdate()
            LvWert.BeginUpdate()
            LvKennzahl.Items.Clear()
            LvWert.Items.Clear()
            Wert = ""
            NK = 0

            'Anzeigen was in der BeitragsparameterTabelle noch leer steht
            LbxBeitragsParameter.Items.Clear()
            LbxBeitragsParameter.BeginUpdate()

            'alles was keine Kennzahl ist nicht berücksichtigen also die ersten spalten weglassen
            'nur Kennzahlen in liste LvKennzahl eintragen und Werte in LvWert

            For i = 2 To tableBeitragsparameter.Columns.Count - 1

                ' Columns 0 and 1 are skipped by starting at index 2. A non-null value adds the
                ' label to LvKennzahl and the value to LvWert at the same index, which keeps the
                ' two lists aligned row by row. A null value lists the column as free.
                If tableBeitragsparameter.Rows(0)(i) Is DBNull.Value = False Then

                    LvKennzahl.Items.Add(Item_Text_ändern(tableBeitragsparameter.Columns(i).ColumnName))
                    Try
                        'Anpassen auf Textausrichtung zwei Nachkommastellen

                        Wert = tableBeitragsparameter.Rows(0)(i).ToString
                        ' For a text parameter such as ART SONST BEITRAG, CDbl throws, and the
                        ' catch puts back the raw text unchanged.
                        NK = NachkommastellenAnzahl(CDbl(Wert))

                        ' Pads the shown value to two decimals. If NachkommastellenAnzahl returns
                        ' 0 for "89", it becomes "89,00"; a result of 1 for "89,5" gives "89,50".
                        If NK < 2 Then
                            Select Case NK

                                Case 0
                                    Wert &= ",00"
                                Case 1
                                    Wert &= "0"
                            End Select
                        End If
                    Catch ex As Exception
                        Wert = tableBeitragsparameter.Rows(0)(i).ToString
                    End Try

                    LvWert.Items.Add(Wert)

                    ' Stretches each list view's single column to the full control width so the
                    ' text is not clipped.
                    LvKennzahl.Columns(0).Width = LvKennzahl.Width
                    LvWert.Columns(0).Width = LvWert.Width
                Else
                    ' unbesetzte Kennzahl in LbxBeitragsParameter die freie Kennzahl auflisten 
                    LbxBeitragsParameter.Items.Add(Item_Text_ändern(tableBeitragsparameter.Columns(i).ColumnName))
                End If
            Next
            LbxBeitragsParameter.EndUpdate()
            ' When every parameter is filled, the list box is hidden and saving is disabled,
            ' leaving only change and delete.
            If LbxBeitragsParameter.Items.Count > 0 Then
                LbxBeitragsParameter.Show()
                BtnWertSave.Show()
            Else
                LbxBeitragsParameter.Hide()
                BtnWertSave.Enabled = False
            End If

            LvKennzahl.EndUpdate()
            LvWert.EndUpdate()

            ' The change button takes over the save button's position, so both occupy the same
            ' spot and are toggled by visibility.
            BtnWertÄndern.Location = BtnWertSave.Location
            BtnDelete.Show()
            BtnDelete.Enabled = True
            LvKennzahl.Show()
            LvWert.Show()
        Else
            'Eingabefelder Anzeigen
            For Each c As Control In GbxBerechnungsParameter.Controls
                ' Year not found: all input controls are shown, and then the change button, the
                ' delete button and the text input are hidden, because there is no existing value
                ' to change.
                c.Show()
            Next

            LvKennzahl.Items.Clear()
            LvWert.Items.Clear()

            'Delete,Anpassen unsichtbar
            BtnWertÄndern.Hide()
            BtnDelete.Hide()
            TbxBeitragsparameterText.Hide()

            'Beitragsparameter Tabelle laden         
            If tableBeitragsparameter.Rows.Count > 0 Then
                LbxBeitragsParameter.Items.Clear()
                LbxBeitragsParameter.BeginUpdate()
                For i As Integer = 2 To tableBeitragsparameter.Columns.Count - 1
                    LbxBeitragsParameter.Items.Add(Item_Text_ändern(tableBeitragsparameter.Columns(i).ToString))

                Next
                LbxBeitragsParameter.EndUpdate()
            End If
        End If
        ' Sizes the list box to its item count plus one spare row. Example: 4 items with
        ' ItemHeight 13 give 65 pixels.
        LbxBeitragsParameter.Height = (LbxBeitragsParameter.Items.Count + 1) * LbxBeitragsParameter.ItemHeight

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Turns a column name into its display label by comparing the trimmed, lower-cased text. Under
    ''' Option Compare Text the mixed-case "beitrag_JUGENDLICHE" case still matches. Two labels
    ''' differ from their columns: VERWALTUNGSBEITRAG shows as "VERWALTUNGSBEITRAG HSB" and
    ''' HESS_CHORSPIEGEL as "VERWALTUNGSBEITRAG DCV". Unknown names come back as passed in,
    ''' untrimmed.
    ''' </summary>
    Private Function Item_Text_ändern(ByVal txt) As String
        Select Case txt.ToString.Trim.ToLower
            Case Is = "beitrag_erwachsene"
                Return "BEITRAG ERWACHSENE"
            Case Is = "beitrag_JUGENDLICHE"
                Return "BEITRAG JUGENDLICHE"
            Case Is = "beitrag_kinder"
                Return "BEITRAG KINDER"
            Case Is = "verwaltungsbeitrag"
                Return "VERWALTUNGSBEITRAG HSB"
            Case Is = "hess_chorspiegel"
                Return "VERWALTUNGSBEITRAG DCV"
            Case Is = "art_sonst_beitrag"
                Return "ART SONST BEITRAG"
            Case Is = "wert_sonst_beitrag"
                Return "WERT SONST BEITRAG"
            Case Is = "art_sonst_verguetung"
                Return "ART SONST VERGUETUNG"
            Case Is = "wert_sonst_verguetung"
                Return "WERT SONST VERGUETUNG"
            Case Else
                Return txt
        End Select
    End Function
    ''' <summary>
    ''' Inverse of Item_Text_ändern; SQL statements are built from its result, so both functions
    ''' must stay in step. For example, "VERWALTUNGSBEITRAG DCV" yields HESS_CHORSPIEGEL. A label
    ''' with no case is returned as given, so unmapped columns keep their own names both ways.
    ''' </summary>
    Private Function Item_Text_umkehren_ändern(ByVal txt) As String
        Select Case txt.ToString.Trim
            Case Is = "BEITRAG ERWACHSENE"
                Return "BEITRAG_ERWACHSENE"
            Case Is = "BEITRAG JUGENDLICHE"
                Return "BEITRAG_JUGENDLICHE"
            Case Is = "BEITRAG KINDER"
                Return "BEITRAG_KINDER"
            Case Is = "VERWALTUNGSBEITRAG HSB"
                Return "VERWALTUNGSBEITRAG"
            Case Is = "VERWALTUNGSBEITRAG DCV"
                Return "HESS_CHORSPIEGEL"
            Case Is = "ART SONST BEITRAG"
                Return "ART_SONST_BEITRAG"
            Case Is = "WERT SONST BEITRAG"
                Return "WERT_SONST_BEITRAG"
            Case Is = "ART SONST VERGUETUNG"
                Return "ART_SONST_VERGUETUNG"
            Case Is = "WERT SONST VERGUETUNG"
                Return "WERT_SONST_VERGUETUNG"
            Case Else
                Return txt
        End Select
    End Function
    ''' <summary>
    ''' Linear search of the list box items, case-insensitive because of Option Compare Text; each
    ''' item is converted to String for the comparison.
    ''' </summary>
    Private Function Ist_Item_drin(ByVal it As String, ByVal lbx As ListBox) As Boolean
        For Each L As String In lbx.Items
            If L = it Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Same case-insensitive search as Ist_Item_drin, over a ComboBox's items.
    ''' </summary>
    Private Function Ist_Item_in_Cbx(ByVal it As String, ByVal cbx As ComboBox) As Boolean
        For Each L As String In cbx.Items
            If L = it Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The save button appears only while a free parameter is selected, and the change button is
    ''' hidden in either case.
    ''' </summary>
    Private Sub LbxBeitragsParameter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LbxBeitragsParameter.SelectedIndexChanged
        If LbxBeitragsParameter.SelectedIndices.Count > 0 Then
            BtnWertSave.Show()
            BtnWertÄndern.Hide()
        Else
            BtnWertSave.Hide()
            BtnWertÄndern.Hide()
        End If

        ' The input boxes are coloured light green to show where to type once an entry is chosen,
        ' and grey when nothing is selected.
        If LbxBeitragsParameter.SelectedIndex = -1 Then
            BtnWertSave.Enabled = False
            TbxBeitragsparameter.BackColor = Color.LightGray
            TbxBeitragsparameterText.BackColor = Color.LightGray
        Else
            BtnWertSave.Enabled = True

            TbxBeitragsparameter.BackColor = Color.LightGreen
            TbxBeitragsparameterText.BackColor = Color.LightGreen
            If LbxBeitragsParameter.Items.Count = 0 Then
                For Each c As Control In GbxBerechnungsParameter.Controls
                    c.Hide()
                    BtnWertÄndern.Location = BtnWertSave.Location
                    BtnWertÄndern.Show()
                Next
                Exit Sub
            Else
                ' Clears both inputs, so a value typed for the previous entry is not carried over
                ' to the new one.
                TbxBeitragsparameter.Text = ""
                TbxBeitragsparameterText.Text = ""
            End If

            ' The two ART entries take free text, so the wide text box is placed where the 65
            ' pixel numeric box sits. All other entries use the numeric box.
            Select Case LbxBeitragsParameter.Text.Trim.ToLower

                Case Is = "art sonst beitrag",
                          "art sonst verguetung"
                    With TbxBeitragsparameterText
                        TbxBeitragsparameter.Hide()
                        .Text = String.Empty
                        .Width = GbxBerechnungsParameter.Width - 38
                        .Location = TbxBeitragsparameter.Location

                        .Show()

                        .Focus()
                        .Select()
                    End With
                Case Else
                    With TbxBeitragsparameter
                        TbxBeitragsparameterText.Hide()
                        .Width = 65
                        .Show()

                        .Focus()
                        .Select()

                    End With
            End Select
            ' The field strParameterSpalte holds the database column name of the selected parameter.
            ' BtnWertSave_Click builds its UPDATE and its new LvKennzahl entry from it, so a
            ' parameter must be selected before saving.
            strParameterSpalte = Item_Text_umkehren_ändern(LbxBeitragsParameter.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Enter saves through the save handler and then selects the first remaining entry. Setting
    ''' SelectedIndex raises SelectedIndexChanged, which records the next column and focuses the
    ''' input; focus is then moved back to the list box.
    ''' </summary>
    Private Sub TbxBeitragsparameterText_KeyDown(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.KeyEventArgs) Handles TbxBeitragsparameterText.KeyDown

        If e.KeyCode = Keys.Enter Then
            BtnWertSave.Enabled = True
            BtnWertSave.PerformClick()
            If LbxBeitragsParameter.Items.Count > 0 Then
                LbxBeitragsParameter.SelectedIndex = 0
                LbxBeitragsParameter.Focus()
            Else
                LbxBeitragsParameter.SelectedIndex = -1
                LbxBeitragsParameter.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by both inputs, with sender late-bound. Typing shows save while a free entry is
    ''' selected, and otherwise shows change, which is the path for editing an existing value.
    ''' Emptying the box hides the buttons and keeps focus in the box.
    ''' </summary>
    Private Sub TbxBeitragsparameter_TextChanged(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles TbxBeitragsparameter.TextChanged, TbxBeitragsparameterText.TextChanged

        If sender.Text.Length > 0 Then
            If LbxBeitragsParameter.Visible = True And LbxBeitragsParameter.SelectedIndices.Count > 0 Then
                BtnWertSave.Show()
            Else
                'kein Eintrag in Parameterliste --> ist geänderter Wert

                BtnWertÄndern.Show()
            End If
        Else
            If BtnWertÄndern.Visible = True Then
                BtnWertSave.Hide()
                BtnWertÄndern.Hide()
            Else
                BtnWertÄndern.Hide()
            End If
            sender.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same Enter flow as the text input: save, then move to the first remaining entry or clear the
    ''' selection.
    ''' </summary>
    Private Sub TbxBeitragsparameter_KeyDown(ByVal sender As Object, _
                ByVal e As System.Windows.Forms.KeyEventArgs) Handles TbxBeitragsparameter.KeyDown

        If e.KeyCode = Keys.Enter Then
            BtnWertSave.Enabled = True
            BtnWertSave.PerformClick()
            If LbxBeitragsParameter.Items.Count > 0 Then

                'alle Nullwerte gespeichert 
                LbxBeitragsParameter.SelectedIndex = 0
                LbxBeitragsParameter.Focus()
            Else
                LbxBeitragsParameter.SelectedIndex = -1
                LbxBeitragsParameter.Focus()
            End If
            ' Save stays enabled after Enter only while a parameter is selected.
            BtnWertSave.Enabled = LbxBeitragsParameter.SelectedIndex > -1

        End If
    End Sub
    Private Sub BtnWerteÄndern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnWertÄndern.Click
        Dim betrag As String = ""

        ' Requires a selected row in LvKennzahl, because SelectedItems(0) throws otherwise. This
        ' local txt only feeds the closing message.
        Dim txt As String = LvKennzahl.SelectedItems(0).Text.Trim

        ' Numeric path. Empty input becomes "0,00", is padded to two decimals and is quoted with a
        ' dot: "89" gives "'89,00'" and then "'89.00'". If CDbl fails, the typed text is kept as
        ' entered.
        If TbxBeitragsparameter.Visible = True Then
            Try
                If TbxBeitragsparameter.Text.Trim.Length > 0 Then
                    betrag = TbxBeitragsparameter.Text.Trim
                Else
                    betrag = "0,00"
                End If
                Dim nk As Integer = NachkommastellenAnzahl(CDbl(betrag))
                If nk < 2 Then
                    Select Case nk

                        Case 0
                            betrag &= ",00"
                        Case 1
                            betrag &= "0"
                    End Select
                End If
            Catch ex As Exception

            End Try
            ' Apostrophes are doubled so that input containing one stays inside the SQL string
            ' literal.
            If betrag.Contains(",") Then
                betrag = "'" & betrag.Replace(",", ".").Replace("'", "''") & "'"
            Else
                betrag = "'" & betrag.Replace("'", "''") & "'"
            End If

            Try
                'zB  UPDATE TabelleBeitragsparameter SET BEITRAG_ERWACHSENE = '89.00' WHERE JAHR = '2014'
                sql = "UPDATE " & strBeitragsparameterFb & " SET " _
                       & " " & Item_Text_umkehren_ändern(LvKennzahl.SelectedItems(0).Text.Trim) & "   = " & betrag _
                       & " WHERE JAHR =  " & intBeitragsjahr & "  "

                ' The column is the mapped name of the selected LvKennzahl row, and the row is
                ' chosen by intBeitragsjahr.
                FbCmd = New FbCommand(sql, FbCn)
                FbCmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Der Wert konnte nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
                Exit Sub
            End Try
        Else
            'text Variable
            betrag = "'" & TbxBeitragsparameterText.Text.Trim.Replace("'", "''") & "'"

            ' Text path: the text box value is written quoted, with no number formatting.
            Try
                sql = "UPDATE " & strBeitragsparameterFb & " SET " _
                    & " " & Item_Text_umkehren_ändern(LvKennzahl.SelectedItems(0).Text.Trim) & "   = " & betrag _
                    & " WHERE JAHR =  " & intBeitragsjahr & "  "

                FbCmd = New FbCommand(sql, FbCn)
                FbCmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Der Wert konnte nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
                Exit Sub
            End Try
        End If
        ' Shows every group control and then hides the text input and the change and delete
        ' buttons; the reload below decides their final state.
        For Each c As Control In GbxBerechnungsParameter.Controls
            c.Show()
            TbxBeitragsparameterText.Hide()
            BtnWertÄndern.Hide()
            BtnDelete.Hide()

        Next
        ' The reload reads the database again, so the list views show the stored value.
        Berechnungsgrundlagen_Beitragsjahr_laden(intBeitragsjahr)
        MsgBox(txt & " wurde geändert")
    End Sub
    ''' <summary>
    ''' Saves the value for the column held in strParameterSpalte, then moves the entry from the
    ''' free list to the filled list views.
    ''' </summary>
    Private Sub BtnWertSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnWertSave.Click

        Cursor = Cursors.WaitCursor

        Dim WertSaveString As String = String.Empty
        Dim lvIndex As Integer
        'Test ob etwas Ausgewählt ist zu speichern
        If LbxBeitragsParameter.SelectedIndex = -1 Then
            Cursor = Cursors.Default
            Exit Sub
        End If
        Try
            ' The numeric box takes priority; the text box is read only when the numeric box is
            ' empty.
            If TbxBeitragsparameter.Text.Length > 0 Then
                WertSaveString = TbxBeitragsparameter.Text.Trim
            Else
                WertSaveString = TbxBeitragsparameterText.Text.Trim
            End If
        Catch ex As Exception

        End Try

        'Tabelle zur Bearbeitung encodet laden
        BeitragsparameterTable = Table_Create_Fb(strBeitragsparameterFb)
        ' An empty value is stored as the quoted literal '-'. Numbers are written unquoted. When
        ' CDbl throws, the value is treated as text and quoted, for example "Chorfest" becomes
        ' "'Chorfest'".
        If WertSaveString.Trim.Length = 0 Then
            WertSaveString = "'-'"
        Else
            'zweite Nachkommastellen erzwingen
            'für 0,00 aufrunden
            Try
                Dim nk As Integer = NachkommastellenAnzahl(CDbl(WertSaveString))

                If nk < 2 Then
                    Select Case nk

                        Case 0
                            ' Padding is skipped for values ending in "0", so "10" stays "10"
                            ' while "12" becomes "12,00".
                            If WertSaveString.Trim.EndsWith("0") = False Then
                                WertSaveString &= ",00"
                            End If
                        Case 1
                            If WertSaveString.Trim.EndsWith("0") = False Then
                                WertSaveString &= "0"
                            End If
                    End Select
                End If
                ' The decimal comma becomes a dot for the SQL number literal: "12,50" becomes
                ' 12.50.
                If WertSaveString.Contains(",") Then
                    WertSaveString = WertSaveString.Replace(",", ".")
                End If
            Catch ex As Exception
                WertSaveString = "'" & WertSaveString.Replace("'", "''") & "'"
            End Try
        End If

        ' TbxBeitragsparameter Eingabenfeld ggf. hinzufügen den vorhandenen WEert anzeigen
        foundrows = BeitragsparameterTable.Select("Jahr = '" & intBeitragsjahr & "'")

        ' A new year row is created with JAHR and the selected parameter only.
        If foundrows.Length = 0 Then 'Rechnungsjahr neu anlegen

            ' Feld1, feld2 and Col1 are shared fields that only carry the column names and the
            ' year into the INSERT text.
            Feld1 = "JAHR"
            feld2 = strParameterSpalte
            Col1 = intBeitragsjahr

            sql = "INSERT INTO " & strBeitragsparameterFb & " ( " & Feld1 & " , " & feld2 & " ) VALUES ( " & Col1 & ",  " & WertSaveString & " ) "

            FbCmd = New FbCommand(sql, FbCn)
            Try
                FbCmd.ExecuteNonQuery()
            Catch ex As Exception
                Cursor = Cursors.Default
                MsgBox("Der Wert konnte nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
                Exit Sub
            End Try
        Else
            'zB  UPDATE TabelleBeitragsparameter SET BEITRAG_ERWACHSENE = '89.00' WHERE JAHR = '2014'
            sql = "UPDATE " & strBeitragsparameterFb & " SET " _
                   & strParameterSpalte & " = " & WertSaveString _
                   & " WHERE  JAHR  =  " & intBeitragsjahr & ""

            FbCmd = New FbCommand(sql, FbCn)
            Try
                FbCmd.ExecuteNonQuery()
            Catch ex As Exception
                Cursor = Cursors.Default
                MsgBox("Der Wert konnte nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
                Exit Sub
            End Try
        End If
        ' Strips every apostrophe for display, so '-' shows as - and 'Chorfest' as Chorfest.
        WertSaveString = WertSaveString.Trim.Replace("'", "")
        'Zeileneinträge ausmachen um 
        'neue Werte in LvKennzahl einzutragen
        'Textbox leeren
        'Listbox Beitragsparameter item löschen
        LbxBeitragsParameter.Items.Remove(LbxBeitragsParameter.Text)
        ' The saved entry is removed from the free list so it cannot be filled twice.
        TbxBeitragsparameter.Text = String.Empty
        'Beitragsparameter einfügen in LvKennzahl wenn noch leer
        'sonst nochmal ausfüllen obwohl eben erst eingefügt
        If LvKennzahl.Visible = False Then
            ' Adds the column name rather than its display label, so an entry such as
            ' HESS_CHORSPIEGEL appears under that name until the next reload. Both ItemString
            ' outcomes add the same value; only True also clears the text input.
            LvKennzahl.Items.Add(strParameterSpalte) 'Index 0 bis Count-1

            If ItemString(strParameterSpalte) = True Then
                LvWert.Items.Add(WertSaveString)
                TbxBeitragsparameterText.Text = String.Empty
            Else
                LvWert.Items.Add(WertSaveString)
            End If
            LvKennzahl.Show()
            LvWert.Show()
        Else
            LvKennzahl.Items.Add(strParameterSpalte) 'Index 0 bis Count-1

            If ItemString(strParameterSpalte) = True Then
                LvWert.Items.Add(WertSaveString)
                TbxBeitragsparameterText.Text = String.Empty
            Else
                LvWert.Items.Add(WertSaveString)
            End If
        End If

        Try
            'gespeicherte Kennzahl in ListViewVorjahr löschen
            lvIndex = LvKennzahlVorjahr.SelectedIndices(0)
            LvKennzahlVorjahr.Items.RemoveAt(lvIndex)
            LvWertVorjahr.Items.RemoveAt(lvIndex)
        Catch ex As Exception
        End Try
        ' The list box is resized only when fewer than 5 entries remain.
        If LbxBeitragsParameter.Items.Count < 5 Then
            LbxBeitragsParameter.Height = (LbxBeitragsParameter.Items.Count + 1) * LbxBeitragsParameter.ItemHeight
        End If

        If BtnDelete.Visible = False Then BtnDelete.Show()
        ' Once all parameters are filled, the calculation tab opens with the payment term field
        ' focused.
        If LbxBeitragsParameter.Items.Count = 0 Then
            TabCtlBeitragsberechnung.SelectedTab = Beitragsberechnung_Beitragsjahr

            TbxZahlungsziel.Focus()
        End If

        ' Setting SelectedIndex raises SelectedIndexChanged, which records the next column in
        ' strParameterSpalte.
        If LbxBeitragsParameter.Items.Count > 0 Then
            LbxBeitragsParameter.SelectedIndex = 0
        Else
            LbxBeitragsParameter.SelectedIndex = -1
        End If
        ' Reloading with no free entries left switches the view to the read-only display of the
        ' completed year.
        If LbxBeitragsParameter.Items.Count = 0 Then Berechnungsgrundlagen_Beitragsjahr_laden(intBeitragsjahr)
        TbxBeitragsparameter.Text = ""
        TbxBeitragsparameterText.Text = ""
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Deletes the selected year's parameter row after a confirmation, then empties the year's
    ''' invoice item table.
    ''' </summary>
    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDelete.Click
        If LvKennzahl.Visible = False Then
            MsgBox("Für das laufende Jahr sind keine Werte vorhanden")
            Exit Sub
        End If
        ' DefaultDesktopOnly shows the question on the active desktop. Answering No stops before
        ' anything is deleted.
        If MessageBox.Show("Wollen Sie wirklich alle Werte löschen ?" & _
                vbNewLine & vbNewLine & "Wenn Sie fortfahren, werden die Berechnungsparameter gelöscht", _
                "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False) _
         = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        BeitragsparameterTable = Table_Create_Fb(strBeitragsparameterFb)

        ' The DELETE has no effect if no row exists for the year. A failure stops the method
        ' before the second table is touched.
        sql = "DELETE FROM " & strBeitragsparameterFb & " WHERE Jahr = " & intBeitragsjahr & ""
        FbCmd = New FbCommand(sql, FbCn)
        Try
            FbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Die Berechnungsparameter konnten nicht gelöscht werden" & vbNewLine & vbNewLine & ex.Message)
            Exit Sub
        End Try

        'Alle Werte aus Rechungsposten löschen
        sql = "DELETE FROM " & strTabellenNameBeitragsjahr & ""
        ' This DELETE has no WHERE clause, so every row of strTabellenNameBeitragsjahr goes, and a
        ' failure here is ignored.
        FbCmd = New FbCommand(sql, FbCn)
        Try
            FbCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        'Berechnungstabelle Treffer in LvKennzahl löschen
        LvKennzahl.Items.Clear()
        ' The list views are emptied and hidden before the reload.
        LvKennzahl.Hide()

        LvWert.Items.Clear()
        LvWert.Hide()
        ' After the delete, the year is no longer found, so the reload shows the entry mode.
        Berechnungsgrundlagen_Beitragsjahr_laden(intBeitragsjahr)
    End Sub

    Private Sub TbxZahlungsziel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbxZahlungsziel.TextChanged
        ' Empty or non-numeric input disables the calculation button and hides the due date.
        If Not IsNumeric(sender.text.ToString.trim) Then
            BtnRechnen.Enabled = False
            LblZahlungszielTage.Hide()
        Else
            ' The term in days is added to today, so 14 gives today plus 14 days.
            LblZahlungszielTage.Text = "Rechnung wird fällig am: " & Today.AddDays(CDbl(TbxZahlungsziel.Text.Trim))
            LblZahlungszielTage.Show()
            BtnRechnen.Enabled = True
        End If

    End Sub

End Class

' Handles three areas of the main form: saving edited youth and child counts of the selected club,
' capturing and saving a new member club, and showing a chosen club's data on a second panel. All
' of them read tblVereinsdaten by row index, so the rows must stay in the same order as the items
' of the combo boxes CBxM and CbxMlö. Changes are written to the Firebird table named by
' strVereinsverzeichnisFb through the shared connection FbCn and the shared fields FbCmd, sql,
' col, neu and i. After a new member is inserted, the member data is reloaded so the cached table
' and lists match the database.
Option Compare Text

Imports System.Data
Imports FirebirdSql.Data.FirebirdClient
Imports System.Text
Imports System.Data.Odbc
Imports System.Drawing.Printing
Imports System.Drawing
Imports System

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the youth count box loses focus and asks before saving only if the user changed
    ''' the text. A Yes writes the value to the database and cache; a No restores the boxes through
    ''' Tbox_Reset.
    ''' </summary>
    Private Sub TbxVereinsAnzahlJ_LostFocus(sender As Object, e As EventArgs) Handles TbxVereinsAnzahlJ.LostFocus

        ' Column 0 of the cached row is the club ID used in the WHERE clause, and the row is found
        ' by the combo index, so combo order and row order must match.
        Dim VereinsID As Integer = tblVereinsdaten.Rows(CBxM.SelectedIndex).Item(0)
        ' The index is kept in the shared field i so the selection can be restored or the boxes
        ' reset after the dialog.
        i = CBxM.SelectedIndex
        With TbxVereinsAnzahlJ
            If .Modified = True Then
                If MessageBox.Show("Wollen Sie die Änderung speichern ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                           MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False) = Windows.Forms.DialogResult.Yes Then

                    ' An empty box is stored as 0 rather than as an empty string.
                    If .Text.Trim.Length = 0 Then
                        neu = 0
                    Else
                        neu = .Text.Trim
                    End If
                    col = "ANZAHL_JUGENDLICHE"
                    ' Only the value is passed as a parameter; the table name, column name and ID
                    ' are built into the SQL text.
                    sql = "UPDATE " & strVereinsverzeichnisFb & " SET " & col & " = @neu WHERE  ID  =  " & VereinsID & ""
                    FbCmd = New FbCommand(sql, FbCn)
                    FbCmd.Parameters.AddWithValue("@neu", neu)
                    Try
                        FbCmd.ExecuteNonQuery()
                        ' The cached row changes only after ExecuteNonQuery succeeds. On failure
                        ' a message appears and the row keeps its old value.
                        tblVereinsdaten.Rows(CBxM.SelectedIndex).Item(col) = .Text.Trim
                    Catch ex As Exception
                        MsgBox("Die Änderung konnte nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
                    End Try

                    ' Setting the index again restores the selection after the dialog.
                    CBxM.SelectedIndex = i
                Else
                    Tbox_Reset(i)
                End If
                ' Clearing Modified stops the next loss of focus from asking again for the same
                ' edit.
                .Modified = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Does the same as the youth count handler for ANZAHL_KINDER, with the same zero default for
    ''' an empty box and the same reset on No.
    ''' </summary>
    Private Sub TbxVereinsAnzahlK_LostFocus(sender As Object, e As EventArgs) Handles TbxVereinsAnzahlK.LostFocus

        Dim VereinsID As Integer = tblVereinsdaten.Rows(CBxM.SelectedIndex).Item(0)
        i = CBxM.SelectedIndex
        With TbxVereinsAnzahlK
            If .Modified = True Then
                If MessageBox.Show("Wollen Sie die Änderung speichern ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                           MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False) = Windows.Forms.DialogResult.Yes Then

                    If .Text.Trim.Length = 0 Then
                        neu = 0
                    Else
                        neu = .Text.Trim
                    End If
                    col = "ANZAHL_KINDER"
                    sql = "UPDATE " & strVereinsverzeichnisFb & " SET " & col & " = @neu WHERE  ID  =  " & VereinsID & ""
                    FbCmd = New FbCommand(sql, FbCn)
                    FbCmd.Parameters.AddWithValue("@neu", neu)
                    Try
                        FbCmd.ExecuteNonQuery()
                        ' The cache is updated only after the update succeeds; on failure the old
                        ' value stays and a message shows the error.
                        tblVereinsdaten.Rows(CBxM.SelectedIndex).Item(col) = .Text.Trim
                    Catch ex As Exception
                        MsgBox("Die Änderung konnte nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
                    End Try
                Else
                    Tbox_Reset(i)
                End If
                .Modified = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Also handles Buchungsbetrag, so sender is read late-bound. An empty box passes so the field
    ''' can be cleared; any text that IsNumeric rejects shows a message and puts focus back on the
    ''' box.
    ''' </summary>
    Private Sub TbxNeuBLZ_TextChanged(sender As Object, e As EventArgs) Handles TbxNeuBLZ.TextChanged, Buchungsbetrag.TextChanged

        If sender.text.ToString.Trim.Length < 1 Then Return
        If Not IsNumeric(sender.text.ToString.Trim) Then
            MsgBox("Dieses Feld akzeptiert nur Zahlen")
            sender.focus()
            sender.Select()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same numeric check as the BLZ handler. Text such as "12a" is rejected, while ""
    ''' returns at once.
    ''' </summary>
    Private Sub TbxNeuKtoNr_TextChanged(sender As Object, e As EventArgs) Handles TbxNeuKtoNr.TextChanged

        If sender.text.ToString.Trim.Length < 1 Then Return
        If Not IsNumeric(sender.text.ToString.Trim) Then
            MsgBox("Dieses Feld akzeptiert nur Zahlen")
            sender.focus()
            sender.Select()
        End If
    End Sub

    ''' <summary>
    ''' Checking "keine BV" fills the five bank boxes with placeholders, colors them red and locks
    ''' them. Unchecking clears and unlocks them.
    ''' </summary>
    Private Sub ChBxBV_CheckStateChanged(sender As Object, e As EventArgs) Handles ChBxBV.CheckStateChanged

        If ChBxBV.Checked Then
            TbxNeuBank.Text = "keine BV"
            ' The integer 0 becomes the text "0", which raises TextChanged and passes the numeric
            ' check.
            TbxNeuBLZ.Text = 0
            TbxNeuKtoNr.Text = 0
            TbxNeuIBAN.Text = 0
            TbxNeuBIC.Text = 0
            TbxNeuBank.BackColor = Color.Red
            TbxNeuBLZ.BackColor = Color.Red
            TbxNeuKtoNr.BackColor = Color.Red
            TbxNeuIBAN.BackColor = Color.Red
            TbxNeuBIC.BackColor = Color.Red
            TbxNeuBank.Enabled = False
            TbxNeuBLZ.Enabled = False
            TbxNeuKtoNr.Enabled = False
            TbxNeuIBAN.Enabled = False
            TbxNeuBIC.Enabled = False
        Else
            ' Empty text makes the numeric TextChanged handlers return at once, so clearing shows
            ' no message.
            TbxNeuBank.Text = String.Empty
            TbxNeuBLZ.Text = String.Empty
            TbxNeuKtoNr.Text = String.Empty
            TbxNeuIBAN.Text = String.Empty
            TbxNeuBIC.Text = String.Empty
            ' The name box's color serves as the normal background to go back to.
            TbxNeuBank.BackColor = TbxNeuName.BackColor
            TbxNeuBLZ.BackColor = TbxNeuName.BackColor
            TbxNeuKtoNr.BackColor = TbxNeuName.BackColor
            TbxNeuIBAN.BackColor = TbxNeuName.BackColor
            TbxNeuBIC.BackColor = TbxNeuName.BackColor
            TbxNeuBank.Enabled = True
            TbxNeuBLZ.Enabled = True
            TbxNeuKtoNr.Enabled = True
            TbxNeuIBAN.Enabled = True
            TbxNeuBIC.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears only text boxes that sit directly in GbxNeu. The PLZ combo box and the check box keep
    ''' their values, and any error while clearing is ignored.
    ''' </summary>
    Private Sub GbxNeuTextboxes_Reset()

        For Each c As Control In GbxNeu.Controls
            If TypeOf c Is TextBox Then
                Try
                    c.Text = String.Empty
                Catch
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks the form, asks for confirmation, inserts the new club and reloads member data. The
    ''' form is cleared afterwards whether the user answered Yes or No, but a failed insert leaves
    ''' the entries in place.
    ''' </summary>
    Private Sub BtnSaveMember_Click(sender As Object, e As EventArgs) Handles BtnSaveMember.Click

        Me.Cursor = Cursors.WaitCursor

        Dim Antwort As String

        ' The e-mail box is the only text box allowed to stay empty; every other empty box stops
        ' the save.
        For Each c As Control In GbxNeu.Controls
            If TypeOf c Is TextBox Then
                If c.Text = String.Empty And Not c Is TbxNeuEMail Then
                    ' Empty bank boxes give the bank message. Focus then goes to the first empty
                    ' box in the order Bank, KtoNr, BLZ, IBAN, BIC.
                    If c Is TbxNeuBank Or c Is TbxNeuBLZ Or c Is TbxNeuKtoNr Or c Is TbxNeuIBAN Or c Is TbxNeuBIC And Not ChBxBV.Checked Then
                        MsgBox("Füllen Sie alle Bankfelder aus " & vbNewLine & vbNewLine & "oder" & vbNewLine & vbNewLine & "wählen Sie < Keine BV >")
                        If TbxNeuBank.Text = String.Empty Then
                            TbxNeuBank.Focus()
                        ElseIf TbxNeuKtoNr.Text = String.Empty Then
                            TbxNeuKtoNr.Focus()
                        ElseIf TbxNeuBLZ.Text = String.Empty Then
                            TbxNeuBLZ.Focus()
                        ElseIf TbxNeuIBAN.Text = String.Empty Then
                            TbxNeuIBAN.Focus()
                        ElseIf TbxNeuBIC.Text = String.Empty Then
                            TbxNeuBIC.Focus()
                        End If
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    ElseIf Not c Is TbxNeuBank Or Not c Is TbxNeuBLZ Or Not c Is TbxNeuKtoNr Or Not c Is TbxNeuIBAN Or Not c Is TbxNeuBIC And ChBxBV.Checked Then
                        MsgBox("Das Textfeld ist noch leer")
                        c.Focus()
                        c.BackColor = Color.LightGreen
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            End If
        Next

        ' The answer is kept in a string and turned back into a number to compare with vbYes.
        Antwort = MsgBox("Wollen Sie dieses Mitglied aufnehmen ?", MsgBoxStyle.YesNo)

        If CDbl(Antwort) = vbYes Then

            Dim sbcolumns As New StringBuilder

            With tblVereinsdaten
                ' The column list skips index 0 (the ID) and takes every other column name. With
                ' 19 columns that gives 18 names, the same as the 17 col parameters plus
                ' @vereinsnummer, so the table's column count and order must match the VALUES
                ' list.
                For i As Integer = 1 To tblVereinsdaten.Columns.Count - 2
                    sbcolumns.Append(.Columns(i).ColumnName & ",")
                Next
                ' The last name is added without a trailing comma to close the list.
                sbcolumns.Append(.Columns(tblVereinsdaten.Columns.Count - 1).ColumnName)
            End With

            col1 = TbxNeuName.Text.Trim
            col2 = TbxNeuVertreter.Text.Trim
            col3 = TbxNeuStrasse.Text.Trim
            col4 = CbxNeuPLZ.Text.Trim
            col5 = TbxNeuOrt.Text.Trim
            col6 = TbxNeuAnzahlE.Text.Trim
            col7 = TbxNeuAnzahlJ.Text.Trim
            col8 = TbxNeuAnzahlK.Text.Trim

            If Not ChBxBV.Checked Then
                col9 = TbxNeuBank.Text.Trim
                col10 = TbxNeuBLZ.Text.Trim
                col11 = TbxNeuKtoNr.Text.Trim
                col12 = TbxNeuIBAN.Text.Trim
                col13 = TbxNeuBIC.Text.Trim
            Else
                ' With "keine BV" checked the bank columns get fixed placeholders, whatever the
                ' disabled boxes show.
                col9 = "keine BV"
                col10 = 0
                col11 = 0
                col12 = 0
                col13 = 0
            End If
            ' The entry date is always the current day.
            col14 = Today

            ' An e-mail is optional; when one is given but fails IsValidEmail, the save stops with
            ' focus on that box.
            If Not TbxNeuEMail.Text = String.Empty Then
                If IsValidEmail(TbxNeuEMail.Text.Trim) Then
                    col15 = TbxNeuEMail.Text.Trim
                Else
                    MsgBox("Die E-Mail Adresse hat kein gültiges Format")
                    TbxNeuEMail.Enabled = True
                    TbxNeuEMail.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                ' An empty box stores the strEMailAdresseLeer value instead of an empty string.
                col15 = strEMailAdresseLeer
            End If
            col16 = "01.01.1900"
            col17 = "01.01.1900"
            ' Antwort is reused here to hold the club number for the last parameter.
            Antwort = TbxNeuVereinsnummer.Text.Trim

            sql = "INSERT INTO " & strVereinsverzeichnisFb & " " & _
             " ( " & sbcolumns.ToString & " ) " & _
             " VALUES " & _
             " ( @col1 , @col2 , @col3 , @col4 , @col5 , @col6 , @col7 , @col8 , @col9 , " & _
             "@col10 , @col11 , @col12 , @col13 , @col14 , @col15 , @col16 , @col17 , @vereinsnummer ) "

            ' All user values go in as parameters, matched by name to the placeholders in the
            ' VALUES list.
            FbCmd = New FbCommand(sql, FbCn)
            FbCmd.Parameters.AddWithValue("@col1", col1)
            FbCmd.Parameters.AddWithValue("@col2", col2)
            FbCmd.Parameters.AddWithValue("@col3", col3)
            FbCmd.Parameters.AddWithValue("@col4", col4)
            FbCmd.Parameters.AddWithValue("@col5", col5)
            FbCmd.Parameters.AddWithValue("@col6", col6)
            FbCmd.Parameters.AddWithValue("@col7", col7)
            FbCmd.Parameters.AddWithValue("@col8", col8)
            FbCmd.Parameters.AddWithValue("@col9", col9)
            FbCmd.Parameters.AddWithValue("@col10", col10)
            FbCmd.Parameters.AddWithValue("@col11", col11)
            FbCmd.Parameters.AddWithValue("@col12", col12)
            FbCmd.Parameters.AddWithValue("@col13", col13)
            FbCmd.Parameters.AddWithValue("@col14", col14)
            FbCmd.Parameters.AddWithValue("@col15", col15)
            FbCmd.Parameters.AddWithValue("@col16", col16)
            FbCmd.Parameters.AddWithValue("@col17", col17)
            FbCmd.Parameters.AddWithValue("@vereinsnummer", Antwort)
            Try
                FbCmd.ExecuteNonQuery()
                ' The reload and refill run only after a successful insert, so the cached table
                ' and its lists show the new club.
                Mitgliederdaten_laden_Thread()
                Mitgliederbestand_fill()
                MsgBox("Mitglied wurde erfolgreich gespeichert")

            Catch ex As Exception
                ' Leaving here skips the reset below, so the user can fix the data and try again.
                MsgBox("Die Datenspeicherung ist fehlgeschlagen" & vbNewLine & vbNewLine & "Der Vorgang wird abgebrochen")
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End If

        GbxNeuTextboxes_Reset()

        For Each c As Control In GbxNeu.Controls
            If TypeOf c Is TextBox Then
                c.Enabled = True
            End If
        Next
        ' Unchecking raises CheckStateChanged, which clears, unlocks and recolors the bank boxes
        ' if "keine BV" was checked.
        ChBxBV.Checked = False

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Enter moves through the form: Name, Vertreter, Strasse, then the PLZ combo; from Ort to the
    ''' counts.
    ''' </summary>
    Private Sub TbxNeuName_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuName.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuVertreter.Focus()
        End If
    End Sub

    Private Sub TbxNeuVertreter_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuVertreter.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuStrasse.Focus()
        End If
    End Sub

    Private Sub TbxNeuStrasse_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuStrasse.KeyDown

        If e.KeyCode = Keys.Enter Then
            CbxNeuPLZ.Focus()
        End If
    End Sub

    Private Sub TbxNeuOrt_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuOrt.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuAnzahlE.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The bank chain runs Bank, KtoNr, BLZ, IBAN, BIC, then e-mail, and from e-mail to the counts.
    ''' </summary>
    Private Sub TbxNeuBank_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuBank.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuKtoNr.Focus()
        End If
    End Sub

    Private Sub TbxNeuKtoNr_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuKtoNr.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuBLZ.Focus()
        End If
    End Sub

    Private Sub TbxNeuBLZ_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuBLZ.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuIBAN.Focus()
        End If
    End Sub

    Private Sub TbxNeuIBAN_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuIBAN.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuBIC.Focus()
        End If
    End Sub

    Private Sub TbxNeuBIC_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuBIC.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuEMail.Focus()
        End If
    End Sub

    Private Sub TbxNeuEMail_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuEMail.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuAnzahlE.Focus()
        End If
    End Sub

    Private Sub TbxNeuAnzahlE_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuAnzahlE.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuAnzahlJ.Focus()
        End If
    End Sub

    Private Sub TbxNeuAnzahlJ_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuAnzahlJ.KeyDown

        If e.KeyCode = Keys.Enter Then
            TbxNeuAnzahlK.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the last count box moves focus to the save button, so a further Enter can start the
    ''' save.
    ''' </summary>
    Private Sub TbxNeuAnzahlK_KeyDown(sender As Object, e As KeyEventArgs) Handles TbxNeuAnzahlK.KeyDown

        If e.KeyCode = Keys.Enter Then
            BtnSaveMember.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills the read-only panel from the cached row at the chosen index, using columns 1 to 8 in
    ''' order, from name through child count.
    ''' </summary>
    Private Sub CbxMlö_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxMlö.SelectedIndexChanged

        Dim rowa As DataRow = tblVereinsdaten.Rows(CbxMlö.SelectedIndex)

        TbxMlöName.Text = rowa(1).ToString.Trim
        TbxMlöVertreter.Text = rowa(2).ToString.Trim
        TbxMlöStrasse.Text = rowa(3).ToString.Trim
        TbxMlöPLZ.Text = rowa(4).ToString.Trim
        TbxMlöOrt.Text = rowa(5).ToString.Trim
        TbxMlöAnzahlE.Text = rowa(6).ToString.Trim
        TbxMlöAnzahlJ.Text = rowa(7).ToString.Trim
        TbxMlöAnzahlK.Text = rowa(8).ToString.Trim

        ' This only drops the local reference; the row stays in tblVereinsdaten.
        rowa = Nothing

    End Sub

End Class

' Lets the user write a session protocol for a date picked in Dtp, save it as a dated .dat file in
' a Protokolle folder, list the saved files, load one back into the text box and open a print
' form. Load lays out the controls from the screen's working area and sets strProtokollPfad, which
' the save, list and load handlers then share. Listing fills LbxP, and selecting an entry loads
' its text. Changing the date or using the reset menu item hides the list, so the next save
' targets only the dated file.
Option Compare Text

Imports System.IO

Public Class Protokoll_Assistent
    ''' <summary>
    ''' Set in Load, so the save, list and load handlers rely on Load having run first.
    ''' </summary>
    Dim strProtokollPfad As String = ""
    Private Sub Protokoll_Assistent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Sizes follow the screen's working area, not the form: the text box width Breite - 40
        ' leaves 20-pixel margins, and its height leaves 300 pixels below it.
        Dim Breite As Integer = My.Computer.Screen.WorkingArea.Width
        Dim Hoehe As Integer = My.Computer.Screen.WorkingArea.Height
        Dim schrift As New FontFamily("Times New Roman")
        Dim f As Font = New Font(schrift, 16, FontStyle.Regular, GraphicsUnit.Pixel)

        LbxP.Hide()
        LbxP.ScrollAlwaysVisible = True
        LblNo.Hide()
        With Tbx1
            .Multiline = True
            .Name = "Tbx1"
            .TabIndex = 1
            .Font = f
            ' The vertical position is taken from LbxP.Right plus 10, so the list box's designer
            ' width decides how far down the text box starts.
            .Location = New System.Drawing.Point(20, LbxP.Right + 10)
            .Size = New System.Drawing.Size(Breite - 40, Hoehe - .Location.Y - 300)
            .ScrollBars = ScrollBars.Vertical
            .Show()
        End With
        With Lbl1
            .Location = New System.Drawing.Point(16, Tbx1.Location.Y - 30)
            .Text = "Geben Sie Ihren Protokolltext ein"
        End With
        With BtnSave
            .Location = New System.Drawing.Point(20, Tbx1.Location.Y + Tbx1.Height + 20)
            .Anchor = AnchorStyles.Bottom
            .Anchor = AnchorStyles.Right
        End With


        With BtnPrint
            .Size = BtnSave.Size
            .Location = New System.Drawing.Point(BtnSave.Location.X + BtnSave.Width + 20, Tbx1.Location.Y + Tbx1.Height + 20)
            .Enabled = False
        End With
        ' Future dates cannot be picked, so no file name for a later day can be built.
        Dtp.MaxDate = Date.Today
        ' strStartPfad is joined without a separator, so it must already end with one for the
        ' folder to sit inside it.
        strProtokollPfad = strStartPfad & "Protokolle"

    End Sub

    Private Sub Protokoll_Assistent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Tbx1.Text = String.Empty
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If Tbx1.Text = String.Empty Then
            MsgBox("Sie haben noch keinen Text eingegeben")
            Tbx1.Focus()
        Else
            ' A visible list with a selected entry means an opened protocol, which is overwritten
            ' first; a failure is only reported and saving continues.
            If LbxP.Visible = True And Not LbxP.SelectedIndex = -1 Then
                Dim file As String = strProtokollPfad & "\" & LbxP.SelectedItem
                Try
                    Using sw As New System.IO.StreamWriter(file)
                        sw.WriteLine(Tbx1.Text)
                    End Using
                Catch ex As Exception
                    MsgBox("Das Sitzungsprotokoll [" & LbxP.SelectedItem & "] konnte nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
                End Try
            End If

            ' Datei_anlegen lists this folder, and GetFiles throws on a missing directory.
            If Not Directory.Exists(strProtokollPfad) Then
                Directory.CreateDirectory(strProtokollPfad)
            End If
            ' Runs for every non-empty text, so the dated file is written even after the selected
            ' file was.
            Datei_anlegen(strProtokollPfad)
        End If
    End Sub

    Private Sub Datei_anlegen(ByVal dir As String)
        ' With Day, Month and Year intervals the week arguments have no effect. Month 3 and day 5
        ' give Y_3_5_Protokoll.dat, without zero padding.
        Dim iDay As Integer = DatePart(DateInterval.Day, Dtp.Value, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Dim iMonth As Integer = DatePart(DateInterval.Month, Dtp.Value, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Dim iYear As Integer = DatePart(DateInterval.Year, Dtp.Value, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Dim strProtName As String = iYear & "_" & iMonth & "_" & iDay & "_" & "Protokoll.dat"

        Try
            Dim di As New IO.DirectoryInfo(dir)
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo

            ' Option Compare Text makes this name match case-insensitive. OK leaves the loop and
            ' overwrites; Cancel leaves the method without writing.
            For Each fi In aryFi
                If fi.Name = strProtName Then
                    Dim iRes As Integer = MsgBox("Das Sitzungsprotokoll vom " & Format(Dtp.Value, "Short Date") & " ist bereits vorhanden" & vbNewLine & vbNewLine &
                           "Wollen Sie dieses Protokoll überschreiben ?", MsgBoxStyle.OkCancel, "Warnung")
                    If iRes = MsgBoxResult.Ok Then
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next
            ' File.Create truncates an existing file, which makes the overwrite path work.
            Dim fs As FileStream = File.Create(dir & "\" & strProtName)
            Using sw As New StreamWriter(fs)

                sw.WriteLine(Tbx1.Text)
            End Using
            fs.Close()
            LblNo.Hide()
            ' Saving the same date again does not add a duplicate entry.
            If Not LbxP.Items.Contains(strProtName) Then LbxP.Items.Add(strProtName)
            LbxP.Update()
            Tbx1.Text = String.Empty
            MsgBox("Speicherung erfolgte unter " & dir & "\" & strProtName)
        Catch ex As SystemException
            MsgBox("Das Sitzungsprotokoll vom " & Format(Dtp.Value, "Short Date") & " konnte nicht gespeichert werden" & vbNewLine & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub SchliessenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchliessenToolStripMenuItem.Click
        Tbx1.Text = String.Empty
        Me.Close()
    End Sub

    Private Sub VorhandeneProtokolleTSMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VorhandeneProtokolleTSMI.Click
        Dim iCountFiles As Integer = 0
        Dim schrift As New FontFamily("Times New Roman")
        Dim f As Font = New Font(schrift, 24, FontStyle.Regular, GraphicsUnit.Pixel)

        ' A missing folder jumps into the Else branch and shows the "none" label without clearing
        ' the list.
        If Not Directory.Exists(strProtokollPfad) Then
            GoTo GotoLblNo
        End If
        LbxP.Items.Clear()
        Dim di As New IO.DirectoryInfo(strProtokollPfad)
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        For Each fi In aryFi
            LbxP.Items.Add(fi.Name)
            iCountFiles += 1
        Next
        If iCountFiles > 0 Then
            If iCountFiles < 4 Then
                ' Two files give 3 × ItemHeight; from three files on, the height is 4 ×
                ' ItemHeight.
                LbxP.Height = (iCountFiles + 1) * LbxP.ItemHeight
            Else
                LbxP.Height = 4 * LbxP.ItemHeight
            End If
            LbxP.Show()
        Else
GotoLblNo:
            With LblNo
                .Location = New System.Drawing.Point(LbxP.Location.X, LbxP.Location.Y + 25)
                .ForeColor = Color.Red
                .Font = f
                .Text = "Es liegen bisher keine Protokolle vor"
                .Update()
                .Show()
            End With
            ' Lets the label paint at once.
            Application.DoEvents()
        End If
    End Sub

    Private Sub LbxP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LbxP.SelectedIndexChanged
        ' Resetting the selection to -1, as the reset menu item does, raises this event too.
        If LbxP.SelectedIndex = -1 Then Exit Sub
        Dim file As String = strProtokollPfad & "\" & LbxP.SelectedItem
        Dim sf As New StreamReader(file)

        Dim buffer As String

        ' ReadToEnd consumes everything, so the loop body runs at most once; an empty file leaves
        ' the text box unchanged.
        Do Until sf.Peek() = -1
            buffer = sf.ReadToEnd
            Tbx1.Text = buffer
        Loop
        sf.Close()
    End Sub

    Private Sub Dtp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dtp.ValueChanged
        ' Hiding the list stops BtnSave_Click from writing into a file chosen for another date.
        If LbxP.Visible = True Then
            Tbx1.Text = String.Empty
            LbxP.Hide()
        End If
    End Sub

    Private Sub Tbx1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbx1.TextChanged
        ' Once enabled, the print button stays enabled even after the text is cleared.
        If Not Tbx1.Text = String.Empty Then
            BtnPrint.Enabled = True
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        PrintForm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        LbxP.SelectedIndex = -1
        LbxP.Hide()
        Tbx1.Text = ""
    End Sub
End Class

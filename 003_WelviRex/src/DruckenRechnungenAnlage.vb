' Prints a free-text attachment page for a club's fee invoice for a given year, as many copies as
' requested. The constructor builds the two heading lines and the copy count. Load fills the
' printer list. The print button calls Print once per copy, and each call raises Drucken, which
' draws the heading, date, club name and the framed text box contents. Abbruch reports afterwards
' whether the form closed by printing (False) or otherwise (True). The chosen printer is shared
' through strStandardDrucker.
Option Compare Text

Imports System.Drawing.Printing

Public Class DruckenRechnungenAnlage

    Private ReadOnly _strVereinsname As String
    Private ReadOnly _intJahr As Integer
    Private ReadOnly txtZeile1 As String = ""
    Private ReadOnly txtZeile2 As String = ""

    ''' <summary>
    ''' Starts True so that any close other than a completed print reports a cancel.
    ''' </summary>
    Private blAbbruch As Boolean = True

    Private ReadOnly _Anzahl As String

    Public Sub New(strVereinsname As String, intJahr As Integer, Anzahl As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        _strVereinsname = strVereinsname
        _intJahr = intJahr

        txtZeile1 = "Anlage zur Beitragsrechnung " & _intJahr
        txtZeile2 = _strVereinsname
        ' Converting to Integer and back keeps only a whole-number count; non-numeric input throws
        ' here in the constructor.
        _Anzahl = CStr(CInt(Anzahl))

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim pd As New PrintDocument()
        AddHandler pd.PrintPage, AddressOf Drucken

        ' Einstellen des angegebenen Druckers
        pd.PrinterSettings.PrinterName = strStandardDrucker
        pd.DocumentName = "Anlage"
        ' Each Print call produces one single-page copy. A count of 0 prints nothing, yet the form
        ' still closes as not cancelled.
        For i = 0 To CDbl(_Anzahl) - 1
            pd.Print()
        Next

        blAbbruch = False
        Me.Close()

    End Sub


    Public ReadOnly Property Abbruch As Boolean
        Get
            Return blAbbruch
        End Get
    End Property


    Private Sub Drucken(sender As Object, e As PrintPageEventArgs)

        Dim X1, Y1, G1, H1 As Double
        Dim fontMemo, fontTitel As Font
        Dim Ausgabenlinie As Double

        X1 = e.MarginBounds.Left
        Y1 = e.MarginBounds.Top
        G1 = e.MarginBounds.Width
        H1 = e.MarginBounds.Height

        fontTitel = TextBox1.Font
        fontMemo = TextBox1.Font

        Dim pen As New Pen(Color.Black, 0.2)

        Dim G As Graphics = e.Graphics
        Dim s As SizeF
        Dim Format As New StringFormat

        s = G.MeasureString(TextBox1.Text, fontMemo, CInt(G1))
        ' Gives the estimated height of the wrapped text, which sizes both the text field and its
        ' frame.
        Ausgabenlinie = Ausgabenhöhe(s, G1)

        ' Überschrift und Datum
        G.DrawString(txtZeile1, fontTitel, Brushes.Black, CSng(X1), CSng(Y1))
        Format.Alignment = StringAlignment.Far
        ' Far alignment right-aligns today's date against the right margin, on the same line as
        ' the title.
        G.DrawString(Today, fontTitel, Brushes.Black, e.MarginBounds.Right, CSng(Y1), Format)
        Y1 = Y1 + 10 + fontTitel.Height

        ' Empfänger
        G.DrawString(txtZeile2, fontTitel, Brushes.Black, CSng(X1), CSng(Y1))
        Y1 = Y1 + 10 + fontTitel.Height
        G.DrawString("", fontTitel, Brushes.Black, CSng(X1), CSng(Y1))

        ' Feld für den Text
        Dim titelfeld As New RectangleF(CSng(X1), CSng(Y1 + 20), CSng(G1), CSng(Ausgabenlinie))

        ' Text
        G.DrawString(TextBox1.Text, fontMemo, Brushes.Black, titelfeld)

        ' Rahmen
        G.DrawRectangle(pen, CInt(X1 - 2), CInt(Y1 + 18), CInt(G1 + 4), CInt(Ausgabenlinie + 2))
        pen.Dispose()

        G = Nothing

        ' Ends the document after one page, so each Print call yields exactly one page.
        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Estimates the text height. If the measured width exceeds the box width B, the height is
    ''' scaled by their ratio: width 1200, B 600 and height 40 give 80. Otherwise the measured
    ''' height is used.
    ''' </summary>
    Function Ausgabenhöhe(S As SizeF, B As Double) As Double

        Dim Höhe As Double

        If S.Width > B Then
            Höhe = S.Width / B * S.Height
        Else
            Höhe = S.Height
        End If

        Return Höhe

    End Function

    Private Sub FrmDruckenAnlage_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AddPrinterNamesToComboBox(cboPrinters)
        If cboPrinters.Items.Count = 0 Then
            MessageBox.Show("Es sind keine Drucker installiert, Fenster wird geschlossen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End If
        cboPrinters.Text = strStandardDrucker

        Me.Text = txtZeile1

        ' Resets the flag on every load, so only a completed print clears it.
        blAbbruch = True

        TextBox1.Select()
        TextBox1.Focus()

    End Sub


    Private Sub AddPrinterNamesToComboBox(ByRef cboComboBox As ComboBox)

        ' Mit Druckernamen füllen
        Dim entry As String
        For Each entry In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cboComboBox.Items.Add(entry)
        Next

        ' Prefers strNeuerDrucker when it is set, otherwise the standard printer.
        If strNeuerDrucker <> String.Empty Then cboComboBox.Text = strNeuerDrucker Else cboComboBox.Text = strStandardDrucker

    End Sub

    Private Sub CboPrinters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPrinters.SelectedIndexChanged

        ' Ignores the event when nothing is selected, keeping the previous printer.
        If cboPrinters.SelectedIndex = -1 Then Exit Sub
        strStandardDrucker = cboPrinters.Text

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        blAbbruch = True
        Me.Close()
    End Sub
End Class

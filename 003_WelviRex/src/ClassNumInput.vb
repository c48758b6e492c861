Imports System.Text.RegularExpressions

''' <summary>
''' Numeric input filter on a TextBox: a key press goes through only when the text stays a number
''' with an optional leading minus, at most one decimal separator of the current culture and at
''' most NumDecimales digits after it. Control keys (Backspace, Enter, ...) always go through.
''' </summary>
Public Class ClassNumInput
    Private WithEvents Tbx As TextBox

    Public Property NumDecimales As Integer = 0

    Public Sub New(ByVal tbx As TextBox)
        Me.Tbx = tbx
    End Sub

    Private Sub Tbx_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Tbx.KeyPress
        If Char.IsControl(e.KeyChar) Then Exit Sub
        Dim strSep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' The text as it would read after this key press.
        Dim strNeu As String = Tbx.Text.Remove(Tbx.SelectionStart, Tbx.SelectionLength).Insert(Tbx.SelectionStart, e.KeyChar)
        Dim strMuster As String = "^-?\d*"
        If NumDecimales > 0 Then strMuster &= "(" & Regex.Escape(strSep) & "\d{0," & NumDecimales & "})?"
        If Not Regex.IsMatch(strNeu, strMuster & "$") Then e.Handled = True
    End Sub
End Class

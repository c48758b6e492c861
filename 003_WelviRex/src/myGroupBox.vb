''' <summary>
''' GroupBox whose frame is drawn in myBorderColor.
''' </summary>
Public Class myGroupBox
    Inherits GroupBox

    Private _myBorderColor As Color = Color.Black

    Public Property myBorderColor As Color
        Get
            Return _myBorderColor
        End Get
        Set(value As Color)
            _myBorderColor = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim tSize As Size = TextRenderer.MeasureText(Text, Font)
        ' The frame runs through the middle of the caption line, as the normal GroupBox draws it.
        Dim rect As New Rectangle(0, tSize.Height \ 2, Width - 1, Height - tSize.Height \ 2 - 1)
        e.Graphics.Clear(BackColor)
        Using p As New Pen(_myBorderColor)
            e.Graphics.DrawRectangle(p, rect)
        End Using
        If Text <> "" Then
            Dim textRect As New Rectangle(6, 0, tSize.Width, tSize.Height)
            Using b As New SolidBrush(BackColor)
                e.Graphics.FillRectangle(b, textRect)
            End Using
            TextRenderer.DrawText(e.Graphics, Text, Font, textRect.Location, ForeColor)
        End If
    End Sub
End Class

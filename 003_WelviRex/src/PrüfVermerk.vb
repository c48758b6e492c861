''' <summary>
''' Dialog whose two buttons both close it and record whether OK was pressed; Abbruch starts True,
''' so closing it any other way also reads as cancelled.
''' </summary>
Public Class PrüfVermerk

    Dim blAbbruch As Boolean = True
    Private Sub BtnQuit_Click(sender As Object, e As EventArgs) Handles BtnQuit.Click
        blAbbruch = True
        Me.Close()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        blAbbruch = False
        Me.Close()
    End Sub

    Public ReadOnly Property Abbruch() As Boolean
        Get
            Abbruch = blAbbruch
        End Get
    End Property

End Class

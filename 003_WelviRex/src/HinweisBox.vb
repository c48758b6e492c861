''' <summary>
''' Non-modal hint window; the caller sets LblHinweis, the width and shows and closes it.
''' </summary>
Public Class HinweisBox

End Class

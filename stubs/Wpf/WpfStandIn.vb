' Stand-in for WPF's TextBox (PresentationFramework) and WindowsFormsIntegration's ElementHost,
' which don't run under Mono. Only what 003_WelviRex's main window uses: the text box keeps Text
' and raises TextChanged; the host is a WinForms control that shows its child's text in a WinForms
' TextBox and writes what the user types back into the child.
Imports System.Windows.Forms

Namespace System.Windows

    Public Class UIElement
    End Class

End Namespace

Namespace System.Windows.Controls

    ''' <summary>
    ''' Here the args derive straight from EventArgs and carry nothing, unlike WPF's
    ''' RoutedEventArgs-based class with its Changes collection.
    ''' </summary>
    Public Class TextChangedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub TextChangedEventHandler(sender As Object, e As TextChangedEventArgs)

    Public Class TextBox
        Inherits UIElement

        Private _text As String = ""

        Public Event TextChanged As TextChangedEventHandler

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                If value Is Nothing Then value = ""
                If value = _text Then Return
                _text = value
                RaiseEvent TextChanged(Me, New TextChangedEventArgs)
            End Set
        End Property

        Public Sub Clear()
            Text = ""
        End Sub
    End Class

End Namespace

Namespace System.Windows.Forms.Integration

    Public Class ElementHost
        Inherits Control

        Private ReadOnly anzeige As New Global.System.Windows.Forms.TextBox With {.Multiline = True, .Dock = DockStyle.Fill}
        Private _child As Global.System.Windows.UIElement

        Public Property Child As Global.System.Windows.UIElement
            Get
                Return _child
            End Get
            Set(value As Global.System.Windows.UIElement)
                Dim alt = TryCast(_child, Global.System.Windows.Controls.TextBox)
                If alt IsNot Nothing Then RemoveHandler alt.TextChanged, AddressOf ChildTextChanged
                _child = value
                Dim neu = TryCast(value, Global.System.Windows.Controls.TextBox)
                ' A child that is not a TextBox shows nothing in this stub, whereas the real
                ' ElementHost renders any WPF element.
                If neu Is Nothing Then
                    Controls.Remove(anzeige)
                Else
                    AddHandler neu.TextChanged, AddressOf ChildTextChanged
                    anzeige.Text = neu.Text
                    Controls.Add(anzeige)
                End If
            End Set
        End Property

        Public Sub New()
            AddHandler anzeige.TextChanged, Sub() If TypeOf _child Is Global.System.Windows.Controls.TextBox Then CType(_child, Global.System.Windows.Controls.TextBox).Text = anzeige.Text
        End Sub

        Private Sub ChildTextChanged(sender As Object, e As Global.System.Windows.Controls.TextChangedEventArgs)
            If anzeige.Text <> CType(sender, Global.System.Windows.Controls.TextBox).Text Then anzeige.Text = CType(sender, Global.System.Windows.Controls.TextBox).Text
        End Sub
    End Class

End Namespace

' Stand-in for Microsoft.Office.Interop.Word: Word is a host program that can't run here. Only the
' members 003_WelviRex calls. A document made from a template takes the template's text; filling
' a bookmark replaces its "[Name]" mark in that text, and the document is written as text to the
' template's path with ".txt" added, where a run can read what was filled in.
Imports System.Collections.Generic
Imports System.IO

Namespace Microsoft.Office.Interop.Word

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents

        Public Sub Quit()
            Documents.Offen.Clear()
        End Sub
    End Class

    Public Class Documents
        Friend ReadOnly Offen As New List(Of Document)

        Public Function Add(Optional Template As Object = Nothing) As Document
            ' Word refuses a template that isn't there.
            If Not File.Exists(Template) Then Throw New FileNotFoundException("Das Dokument wurde nicht gefunden", CStr(Template))
            Dim d As New Document(Template, File.ReadAllText(Template))
            Offen.Add(d)
            d.Schreiben()
            Return d
        End Function
    End Class

    Public Class Document
        Friend Inhalt As String
        Private ReadOnly FullName As String

        Public ReadOnly Property Bookmarks As Bookmarks

        Friend Sub New(name As String, text As String)
            FullName = name
            Inhalt = text
            Bookmarks = New Bookmarks(Me)
        End Sub

        Friend Sub Schreiben()
            File.WriteAllText(FullName & ".txt", Inhalt)
        End Sub
    End Class

    Public Class Bookmarks
        Private ReadOnly doc As Document

        Friend Sub New(doc As Document)
            Me.doc = doc
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Bookmark
            Get
                If Not doc.Inhalt.Contains("[" & Index & "]") Then Throw New ArgumentException("Das angeforderte Element existiert nicht: " & Index)
                Return New Bookmark With {.Range = New Range(doc, Index)}
            End Get
        End Property
    End Class

    Public Class Bookmark
        Public Property Range As Range
    End Class

    Public Class Range
        Private ReadOnly doc As Document
        Private ReadOnly marke As String
        Private _text As String = ""

        Friend Sub New(doc As Document, name As String)
            Me.doc = doc
            marke = "[" & name & "]"
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                doc.Inhalt = doc.Inhalt.Replace(marke, value)
                doc.Schreiben()
            End Set
        End Property
    End Class

End Namespace

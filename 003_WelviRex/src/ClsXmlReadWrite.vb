Imports System.Xml

Public Class ClsXmlReadWrite

    ''' <summary>
    ''' Holds the document between calls. objXML_Load and XMLWriter each replace it with a new
    ''' XmlDocument, and XMLReader queries whatever is currently there, so one of the first two must
    ''' run before reading.
    ''' </summary>
    Public objXML As XmlDocument

    'Load
    Public Function objXML_Load() As Boolean
        ' Returns True only if the file at strStartPfad & strXmlLizenzDateiName loads and parses.
        ' Any exception, such as a missing file or malformed XML, yields False and leaves objXML
        ' as an empty new document.
        objXML = New XmlDocument
        Dim _bln As Boolean
        Try
            objXML.Load(strStartPfad & strXmlLizenzDateiName)
            _bln = True
        Catch ex As Exception
            _bln = False
        End Try

        Return _bln

    End Function


    Public Sub XMLWriter(strLizenzschlüssel As String)
        objXML = New XmlDocument
        ' DocumentElement is Nothing on a fresh document, so InsertBefore with a null reference
        ' node appends the declaration as the first and only child so far.
        objXML.InsertBefore(objXML.CreateXmlDeclaration("1.0", "windows-1252", vbNullString), objXML.DocumentElement)
        objXML.AppendChild(objXML.CreateElement(strXmlLizenzDateiName))

        Dim objTopXML As XmlElement

        objTopXML = objXML.SelectSingleNode(strXmlLizenzDateiName).AppendChild(objXML.CreateElement(strXmlLizenzElementgruppenName))

        With objTopXML
            Try
                ' The element names come from the values of Lizenzschlüssel, AktDatum and
                ' ProgrammName. An invalid name throws and is shown in a message box, but the Save
                ' below still runs with whatever children were already added.
                .AppendChild(objXML.CreateElement(Lizenzschlüssel)).InnerText = strLizenzschlüssel
                ' The Date is converted to text in the current culture's short date format, so the
                ' stored text depends on the machine's regional settings.
                .AppendChild(objXML.CreateElement(AktDatum)).InnerText = Today
                .AppendChild(objXML.CreateElement(ProgrammName)).InnerText = "WelviRex"
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End With


        objXML.Save(strStartPfad & strXmlLizenzDateiName)

    End Sub


    Sub XMLReader()


        Dim varAbsoluterPfad As String

        Try


            ' Builds a path such as /root/group/ that matches the tree XMLWriter creates. A
            ' missing element makes SelectSingleNode return Nothing, and reading its InnerText
            ' then throws into the Catch.
            varAbsoluterPfad = "/" & strXmlLizenzDateiName & "/" & strXmlLizenzElementgruppenName & "/"

            MsgBox(objXML.SelectSingleNode(varAbsoluterPfad & Lizenzschlüssel).InnerText.ToString & vbNewLine &
                   objXML.SelectSingleNode(varAbsoluterPfad & AktDatum).InnerText.ToString & vbNewLine &
                   objXML.SelectSingleNode(varAbsoluterPfad & ProgrammName).InnerText.ToString)


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub


End Class

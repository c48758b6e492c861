' Holds the main window's shared private state (SQL texts, a report title, a year, an ID and a WPF
' text box whose events can be handled), plus its constructor and the Dispose override.
Option Explicit On

Imports FirebirdSql.Data.FirebirdClient
Imports System.Management

Imports System.ComponentModel
Imports WinSCP
Imports System.Data.SqlClient
Imports System.Security

Partial Public Class Hauptfenster
    Inherits Form

#Region "Deklarationen"

    Private ReadOnly myresult As String = "-5"

    Private ptLocationBestand As Point = New Point
    Private strSQLBestand As String = ""
    Private strSQLErtrag As String = ""
    Private strSQLAufwand As String = ""

    Private strKassenberichtTitel As String = ""


    Private intBeitragsjahr As Integer = 0
    Private intID As Integer = 0

    Private WithEvents TbxButextWPF As New System.Windows.Controls.TextBox()

    Private strTabellenNameBeitragsjahr As String = ""

#End Region

    ''' <summary>
    ''' InitializeComponent runs first so the designer-created controls exist before other form code
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if releasing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

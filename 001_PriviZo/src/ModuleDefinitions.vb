' Holds project-wide shared state as Public module fields: a registry key handle, path, name and
' credential strings, split separators and a base address.
Imports Microsoft.Win32

Module ModuleDefinitions
    Public ServerVersion As String = ""
    Public BasisKey As RegistryKey
    Public KeyName As String
    Public key As String
    Public startpath As String = ""
    Public u As String = ""
    Public pw As String = ""

    ''' <summary>
    ''' Single-element arrays suit the String.Split overloads that take String() separators.
    ''' </summary>
    Public PipeSeparator As String() = {"|"}
    Public DotSeparator As String() = {"."}
    Public KommaSeparator As String() = {","}
    Public EqualSeparator As String() = {"="}
    Public erg() As String = Nothing
    Public RKey As String
    Public request As Boolean
    Public InstallerTarget As String
    Public FileTarget As String
    Public InstallerName As String
    Public FileName As String
    Public fd As String
    Public firstrun As Integer

    ''' <summary>
    ''' Ends in a slash, so file names append directly.
    ''' </summary>
    Public strVerbindungsstringphpFiles As String = "http://www.vendor-software.example/phpfiles/Test/"
End Module

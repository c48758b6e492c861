Imports System.Reflection
Imports System.Reflection.Emit

''' <summary>
''' What the tests of 001 and 002 lay out: a temp folder per test with its own HOME (so the
''' programs use their own Mono registry there), registry values, a main program of a given file
''' version, and a way to run a program of the suite as a process.
''' </summary>
Public Class Umgebung
    Public ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly Wurzel As String = Path.Combine(Path.GetTempPath(), "suite_" & Guid.NewGuid.ToString("N")) & "/"
    Public ReadOnly Inst As String = Wurzel & "inst/"
    Public ExitCode As Integer

    Public Sub New()
        Directory.CreateDirectory(Inst)
    End Sub

    ''' <summary>Writes the values of one HKCU key as Mono stores them (values.xml under $HOME/.mono/registry).</summary>
    Public Sub Registry(schluessel As String, ParamArray werte As String())
        Dim ordner = Wurzel & "home/.mono/registry/CurrentUser/" & schluessel.ToLower.Replace("\", "/")
        Directory.CreateDirectory(ordner)
        File.WriteAllText(ordner & "/values.xml", "<values>" & String.Join("", werte) & "</values>")
    End Sub

    Public Shared Function Wert(name As String, inhalt As Object) As String
        Return "<value name=""" & name & """ type=""" & If(TypeOf inhalt Is Integer, "int", "string") & """>" & inhalt & "</value>"
    End Function

    ''' <summary>A small main program stand-in: prints "WelviRex VERSION gestartet", file version VERSION.</summary>
    Public Shared Sub Hauptprogramm(datei As String, version As String)
        Dim ab = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName("WelviRex") With {.Version = New Version(version)}, AssemblyBuilderAccess.Save, Path.GetDirectoryName(datei))
        ab.DefineVersionInfoResource()
        Dim tb = ab.DefineDynamicModule("WelviRex", Path.GetFileName(datei)).DefineType("P")
        Dim m = tb.DefineMethod("Main", MethodAttributes.Public Or MethodAttributes.Static)
        m.GetILGenerator().Emit(OpCodes.Ldstr, "WelviRex " & version & " gestartet")
        m.GetILGenerator().Emit(OpCodes.Call, GetType(Console).GetMethod("WriteLine", {GetType(String)}))
        m.GetILGenerator().Emit(OpCodes.Ret)
        tb.CreateType()
        ab.SetEntryPoint(m)
        ab.Save(Path.GetFileName(datei))
    End Sub

    ''' <summary>Runs a program with this HOME, MONO_IOMAP=all and the given proxy port; returns its output, keeps its exit code.</summary>
    Public Function Starte(exe As String, Optional port As Integer = 9) As String
        Dim ps As New ProcessStartInfo(exe) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True, .WorkingDirectory = Wurzel}
        ps.EnvironmentVariables("HOME") = Wurzel & "home"
        ps.EnvironmentVariables("MONO_IOMAP") = "all"
        ps.EnvironmentVariables("SFTP_ROOT") = Wurzel & "sftp"
        ps.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & port & "/"
        Using p = Process.Start(ps)
            p.StandardInput.Close()
            Dim ausgabe = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            ExitCode = p.ExitCode
            Return ausgabe
        End Using
    End Function
End Class

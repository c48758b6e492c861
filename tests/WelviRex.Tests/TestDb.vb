Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Shared fixture of the 003 tests: a fresh install in an own registry and a temp install folder,
''' both databases made by the program's own creation code, and every modal window of the test
''' thread answered, so that no test waits for a user.
''' </summary>
Public Class TestDb
    Public Shared InstallPfad As String
    Public Shared Meldungen As New List(Of String)
    Public Shared Fenster As New List(Of String)
    Public Shared Antworten As New Queue(Of DialogResult)
    Public Shared Dialog As Action(Of Form)
    Private Shared Beantworter As Timer
    Private Shared ReadOnly InArbeit As New List(Of Form)
    Private Shared ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "WelviRexTests_" & Process.GetCurrentProcess.Id)

    ''' <summary>
    ''' Fresh registry, install folder and installer stand-in; strStartPfad set; no databases.
    ''' </summary>
    Public Shared Sub Installieren()
        If Beantworter Is Nothing Then
            ' Mono keeps HKCU under ~/.mono/registry; this process gets its own store instead.
            GetType(RegistryKey).Assembly.GetType("Microsoft.Win32.KeyHandler").GetField("user_store", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Path.Combine(Ordner, "registry"))
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() If Directory.Exists(Ordner) Then Directory.Delete(Ordner, True)
            Beantworter = New Timer With {.Interval = 100}
            AddHandler Beantworter.Tick, AddressOf Beantworten
            Beantworter.Start()
        End If
        ' 003 runs with LANG=de_DE.UTF-8 (scripts/start.sh), so Mono gives every thread de-DE.
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("de-DE")
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.DefaultThreadCurrentCulture
        Registry.CurrentUser.DeleteSubKeyTree("Software\NORSANIA", False)
        Registry.CurrentUser.DeleteSubKeyTree(RKeyAKS, False)
        FbConnection.ClearAllPools()
        If InstallPfad IsNot Nothing Then Directory.Delete(InstallPfad, True)
        Installer.Setup.Installieren(Path.Combine(Ordner, Guid.NewGuid.ToString("N")))
        InstallPfad = Registry.GetValue("HKEY_CURRENT_USER\" & strRegKeyVerValKeys, "StartPath", Nothing)
        strStartPfad = InstallPfad
        Vollversion = False
        LizenzA = False
        Meldungen.Clear()
        Fenster.Clear()
        Antworten.Clear()
        Dialog = Nothing
    End Sub

    ''' <summary>
    ''' Installieren, then both databases and all tables through Umstellung_auf_Server and the
    ''' UMS tables as the start's Nachinstallation makes them; FbCn and FbCnFibu are open.
    ''' </summary>
    Public Shared Sub Prepare()
        Installieren()
        Umstellung_auf_Server()
        FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Bestand()
        FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Ertrag()
        FbCreate_Tabelle_Buchhaltungskonten_Umschlüsselung_Aufwand()
        Meldungen.Clear()
    End Sub

    Public Shared Function Wert(sql As String, Optional fibu As Boolean = False) As Object
        Return New FbCommand(sql, If(fibu, FbCnFibu, FbCn)).ExecuteScalar
    End Function

    ''' <summary>
    ''' Answers each modal window once per showing, on the window's own thread and after the tick,
    ''' so that the windows it opens in turn are answered too.
    ''' </summary>
    Private Shared Sub Beantworten(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Modal OrElse Not f.Visible OrElse InArbeit.Contains(f) Then Continue For
            If f.GetType.Name = "MessageBoxForm" AndAlso f.DialogResult <> DialogResult.None Then Continue For
            InArbeit.Add(f)
            f.BeginInvoke(New MethodInvoker(Sub()
                                                If f.GetType.Name = "MessageBoxForm" Then
                                                    Meldungen.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                                    f.DialogResult = If(Antworten.Count > 0, Antworten.Dequeue, DialogResult.OK)
                                                Else
                                                    Fenster.Add(f.Name)
                                                    If Dialog IsNot Nothing Then Dialog(f)
                                                    If f.Visible Then f.Close()
                                                End If
                                                InArbeit.Remove(f)
                                            End Sub))
        Next
    End Sub
End Class

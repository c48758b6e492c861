''' <summary>
''' Stand-in for Windows' schtasks.exe (the task scheduler's console), which doesn't exist here.
''' It takes what 003's TSBDatensicherung_planen passes: /Create [/F] /SC DAILY /ST hh:mm /TN name
''' /TR "command", and records the planned task as the line "name|DAILY|hh:mm|command" in
''' $HOME/schtasks.txt; a task of the same name is replaced only with /F. Exit code 0 when the task
''' is recorded; 1 for wrong arguments or an existing task without /F.
''' scripts/start.sh puts a copy named "schtasks" on PATH, which Mono runs for Process.Start("schtasks").
''' </summary>
Module Schtasks

    Function Main(args As String()) As Integer
        Dim werte As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim i As Integer = 0
        Do While i < args.Length
            Select Case args(i).ToUpperInvariant
                Case "/CREATE", "/F"
                    werte(args(i)) = ""
                Case "/SC", "/ST", "/TN", "/TR"
                    If i + 1 = args.Length Then Exit Do
                    werte(args(i)) = args(i + 1)
                    i += 1
                Case Else
                    Exit Do
            End Select
            i += 1
        Loop
        Dim zeit As Date
        If i < args.Length OrElse Not werte.ContainsKey("/Create") OrElse Not werte.ContainsKey("/SC") OrElse werte("/SC").ToUpperInvariant <> "DAILY" OrElse
           Not werte.ContainsKey("/ST") OrElse Not Date.TryParseExact(werte("/ST"), "H:mm", Nothing, Globalization.DateTimeStyles.None, zeit) OrElse
           Not werte.ContainsKey("/TN") OrElse werte("/TN") = "" OrElse Not werte.ContainsKey("/TR") OrElse werte("/TR") = "" Then
            Console.Error.WriteLine("FEHLER: Ungültige Syntax. Erwartet: /Create [/F] /SC DAILY /ST hh:mm /TN Name /TR Befehl")
            Return 1
        End If
        Dim datei As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "schtasks.txt")
        Dim zeilen As New List(Of String)(If(File.Exists(datei), File.ReadAllLines(datei), {}))
        If zeilen.RemoveAll(Function(z) z.StartsWith(werte("/TN") & "|")) > 0 AndAlso Not werte.ContainsKey("/F") Then
            Console.Error.WriteLine("FEHLER: Die Aufgabe """ & werte("/TN") & """ ist bereits vorhanden.")
            Return 1
        End If
        zeilen.Add(werte("/TN") & "|DAILY|" & werte("/ST") & "|" & werte("/TR"))
        File.WriteAllLines(datei, zeilen)
        Console.WriteLine("ERFOLGREICH: Die geplante Aufgabe """ & werte("/TN") & """ wurde erstellt.")
        Return 0
    End Function
End Module

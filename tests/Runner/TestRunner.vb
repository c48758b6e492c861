Imports System.Reflection

''' <summary>
''' Marks a Public Sub of a Public class as a test.
''' </summary>
<AttributeUsage(AttributeTargets.Method)>
Public Class FactAttribute
    Inherits Attribute
End Class

''' <summary>
''' Runs every Fact of this assembly in name order, prints each failure and ends with
''' one line "N passed, N failed"; the exit code is the number of failures.
''' </summary>
Public Module TestRunner

    <STAThread>
    Public Function Main(args As String()) As Integer
        Dim passed As Integer = 0
        Dim failed As Integer = 0
        Dim filter As String = If(args.Length > 0, args(0), "")
        For Each t In Assembly.GetExecutingAssembly().GetTypes().OrderBy(Function(x) x.FullName)
            For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static).OrderBy(Function(x) x.Name)
                If m.GetCustomAttributes(GetType(FactAttribute), False).Length = 0 Then Continue For
                Dim name As String = t.Name & "." & m.Name
                If filter <> "" AndAlso Not name.Contains(filter) Then Continue For
                Try
                    m.Invoke(If(m.IsStatic, Nothing, Activator.CreateInstance(t)), Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & name & ": " & ex.InnerException.ToString())
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return failed
    End Function

    Public Sub Assert(condition As Boolean, message As String)
        If Not condition Then Throw New Exception("Assert: " & message)
    End Sub

    Public Sub AssertEqual(expected As Object, actual As Object, message As String)
        If Not Object.Equals(expected, actual) Then Throw New Exception("Assert: " & message & " (expected <" & CStr(expected) & ">, got <" & CStr(actual) & ">)")
    End Sub
End Module

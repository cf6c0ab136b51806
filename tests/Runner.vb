Imports System.Reflection

' Runs every <Fact> of this assembly on the main thread, where the program's forms live (their
' default instances belong to the thread that first uses them), and prints the counts. It takes no
' arguments, since the program reads the command line: TEST_FILTER picks tests by name.
Module Runner
    <STAThread>
    Function Main() As Integer
        Dim passed As Integer = 0
        Dim failed As Integer = 0
        Dim filter As String = Environment.GetEnvironmentVariable("TEST_FILTER")
        For Each t As Type In GetType(Runner).Assembly.GetTypes()
            For Each m As MethodInfo In t.GetMethods()
                Dim name As String = t.Name & "." & m.Name
                If m.GetCustomAttributes(GetType(FactAttribute), True).Length = 0 Then Continue For
                If filter <> "" AndAlso Not name.Contains(filter) Then Continue For
                Dim test As Object = Nothing
                Try
                    test = Activator.CreateInstance(t)
                    m.Invoke(test, Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & name)
                Catch ex As Exception
                    failed += 1
                    Console.WriteLine("FAIL " & name & ": " & If(ex.InnerException, ex).ToString())
                Finally
                    If TypeOf test Is IDisposable Then CType(test, IDisposable).Dispose()
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 And passed > 0, 0, 1)
    End Function
End Module

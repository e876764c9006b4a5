Imports Xunit.Runners

' Runs this assembly's tests in its own process. MainForm_Load reads the process's command line
' (Command), so the host starts with none, and Application.StartupPath is this folder, where
' keibawatch.exe, CodeTable.csv and the wavs land.
Module Runner
    Function Main() As Integer
        Dim passed, failed As Integer
        Dim finished As New Threading.ManualResetEvent(False)
        Dim r As AssemblyRunner = AssemblyRunner.WithoutAppDomain(GetType(Runner).Assembly.Location)
        r.OnTestPassed = Sub(i) passed += 1
        r.OnTestFailed = Sub(i)
                             failed += 1
                             Console.WriteLine("FAIL " & i.TestDisplayName & ": " & i.ExceptionMessage & vbLf & i.ExceptionStackTrace)
                         End Sub
        r.OnErrorMessage = Sub(i)
                               failed += 1
                               Console.WriteLine("ERROR " & i.ExceptionMessage)
                           End Sub
        r.OnExecutionComplete = Sub(i) finished.Set()
        r.Start()
        finished.WaitOne()
        While r.Status <> AssemblyRunnerStatus.Idle
            Threading.Thread.Sleep(50)
        End While
        r.Dispose()
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function
End Module

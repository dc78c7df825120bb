Imports System.Threading
Imports Xunit.Runners

''' <summary>Runs this assembly's tests one at a time and closes on "N passed, N failed".</summary>
Module Runner
    ''' <summary>
    ''' These counters are updated from the runner's callbacks, which may come on other threads, so
    ''' they are changed only through Interlocked.
    ''' </summary>
    Private passed, failed As Integer

    ''' <summary>
    ''' The exit code is 0 only when nothing failed and at least one test passed, so a run that
    ''' finds no tests also fails.
    ''' </summary>
    Function Main() As Integer
        Using runner As AssemblyRunner = AssemblyRunner.WithoutAppDomain(GetType(Runner).Assembly.Location)
            Dim done As New ManualResetEvent(False)
            runner.OnTestPassed = Sub(info) Interlocked.Increment(passed)
            runner.OnTestFailed = Sub(info)
                                      Interlocked.Increment(failed)
                                      Console.WriteLine("FAILED {0}: {1}{2}{3}", info.TestDisplayName, info.ExceptionMessage, vbLf, info.ExceptionStackTrace)
                                  End Sub
            runner.OnExecutionComplete = Sub(info) done.Set()
            ' The tests share the window's registry key, the clipboard and the process PATH, so
            ' they must not run side by side.
            runner.Start(parallel:=False)
            done.WaitOne()
            ' Completion is signalled before the runner is back to Idle, and it must be idle
            ' before it is disposed.
            Do While runner.Status <> AssemblyRunnerStatus.Idle
                Thread.Sleep(50)
            Loop
        End Using
        Console.WriteLine("{0} passed, {1} failed", passed, failed)
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function
End Module

Imports Xunit.Runners

''' <summary>
''' Runs this assembly's tests in this process, so that Application.StartupPath is the folder that
''' holds the program with its language and adb folders, as when the program itself starts.
''' An argument limits the run to one test class.
''' </summary>
Public Module TestRunner

    Public Function Main(args As String()) As Integer
        Dim passed, failed As Integer
        Dim done As New Threading.ManualResetEvent(False)
        Using runner As AssemblyRunner = AssemblyRunner.WithoutAppDomain(GetType(TestRunner).Assembly.Location)
            runner.OnTestPassed = Sub(info) passed += 1
            runner.OnTestFailed = Sub(info)
                                      failed += 1
                                      Console.WriteLine("FAILED " & info.TestDisplayName & ": " & info.ExceptionMessage & vbLf & info.ExceptionStackTrace)
                                  End Sub
            runner.OnExecutionComplete = Sub(info) done.Set()
            runner.Start(If(args.Length > 0, "screencast.Tests." & args(0), Nothing), parallel:=False)
            done.WaitOne()
            While runner.Status <> AssemblyRunnerStatus.Idle
                Threading.Thread.Sleep(100)
            End While
        End Using
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function
End Module

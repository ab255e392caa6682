Imports Xunit.Runners

''' <summary>
''' Runs this assembly's tests in this process, so that Application.StartupPath is the folder that
''' holds the program with its language and adb folders, as when the program itself starts. The
''' tests hand their windows work to this process's main thread, as the program runs its own.
''' An argument limits the run to one test class.
''' </summary>
Public Module TestRunner

    Private ReadOnly UiWork As New Concurrent.BlockingCollection(Of Action)

    ''' <summary>Runs body on the main thread.</summary>
    Public Sub OnUi(body As Action)
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim finished As New Threading.ManualResetEvent(False)
        UiWork.Add(Sub()
                       Try
                           body()
                       Catch ex As Exception
                           failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                       End Try
                       finished.Set()
                   End Sub)
        finished.WaitOne()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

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
            While Not done.WaitOne(0) OrElse runner.Status <> AssemblyRunnerStatus.Idle
                Dim work As Action = Nothing
                If UiWork.TryTake(work, 20) Then work()
            End While
        End Using
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function
End Module

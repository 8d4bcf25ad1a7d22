Imports System.Threading
Imports Xunit.Runners

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs this assembly's tests in-process, so that the process has no command-line arguments for
''' Form1_Load to open as a memo.
''' </summary>
Module Program

    ''' <summary>
    ''' The returned value becomes the process exit code.
    ''' </summary>
    Function Main() As Integer

        ' Start returns at once and the runner reports from its own threads, so Main waits on this
        ' event, which is set when execution completes.
        Dim Done As New ManualResetEvent(False)
        Dim Total, Failed As Integer

        Using Runner = AssemblyRunner.WithoutAppDomain(GetType(Program).Assembly.Location)

            Runner.OnTestFailed = Sub(Info) Console.WriteLine("FAIL " & Info.TestDisplayName & ": " & Info.ExceptionMessage & vbLf & Info.ExceptionStackTrace)
            Runner.OnExecutionComplete = Sub(Info)
                                             Total = Info.TotalTests
                                             Failed = Info.TestsFailed
                                             Done.Set()
                                         End Sub
            Runner.Start(parallel:=False)
            Done.WaitOne()

            ' The runner is disposed only once it reports Idle, because completion is signalled
            ' before it has fully stopped.
            While Runner.Status <> AssemblyRunnerStatus.Idle
                Thread.Sleep(50)
            End While

        End Using

        Console.WriteLine((Total - Failed) & " passed, " & Failed & " failed")
        ' The exit code is 1 when any test failed and 0 otherwise.
        Return If(Failed > 0, 1, 0)

    End Function

End Module

Imports System.Reflection
Imports System.Threading
Imports Xunit.Runners

''' <summary>
''' Runs this assembly's tests in its own process, so that the main form sees a command line with
''' no arguments, as when a user starts the program (an argument would make it run that setup as a
''' batch and close). TEST_CLASS, when set, limits the run to one class. Ends with "N passed, N failed".
''' </summary>
Module TestRunner
    Private _passed As Integer
    Private _failed As Integer
    Private ReadOnly _finished As New ManualResetEvent(False)

    Function Main() As Integer
        Using runner As AssemblyRunner = AssemblyRunner.WithoutAppDomain(Assembly.GetExecutingAssembly().Location)
            runner.OnTestStarting = Sub(info) Console.WriteLine("[RUN] " & info.TestDisplayName)
            runner.OnTestPassed = Sub(info) Interlocked.Increment(_passed)
            runner.OnTestFailed = Sub(info)
                                               Interlocked.Increment(_failed)
                                                Console.WriteLine("[FAIL] " & info.TestDisplayName & Environment.NewLine & info.ExceptionMessage & Environment.NewLine & info.ExceptionStackTrace)
                                            End Sub
            runner.OnExecutionComplete = Sub(info) _finished.Set()
            runner.Start(Environment.GetEnvironmentVariable("TEST_CLASS"))
            _finished.WaitOne()
            Do While runner.Status <> AssemblyRunnerStatus.Idle
                Thread.Sleep(50)
            Loop
        End Using
        Console.WriteLine("{0} passed, {1} failed", _passed, _failed)
        Return If(_failed = 0, 0, 1)
    End Function
End Module

Imports Xunit.Abstractions
Imports Xunit.Sdk

' The clean-up of every test project (tests/Directory.Build.targets makes it the project's test
' framework): when the last test collection is done, before the run reports its end, the forms the
' tests left open are disposed and the finalizers of what is left over run. Otherwise the Mono test
' host finalizes them all at once, in no order, while it unloads the tests' domain on its way out,
' which can crash it ("double free or corruption") and leave it hanging. A window thread with a
' message loop of its own ends it in its own project's clean-up (017's Restore).
Public Class Closing
    Inherits XunitTestFramework

    Public Sub New(sink As IMessageSink)
        MyBase.New(sink)
    End Sub

    Protected Overrides Function CreateExecutor(name As Reflection.AssemblyName) As ITestFrameworkExecutor
        Return New Executor(name, SourceInformationProvider, DiagnosticMessageSink)
    End Function

    Private Class Executor
        Inherits XunitTestFrameworkExecutor

        Public Sub New(name As Reflection.AssemblyName, info As ISourceInformationProvider, sink As IMessageSink)
            MyBase.New(name, info, sink)
        End Sub

        Protected Overrides Async Sub RunTestCases(cases As IEnumerable(Of IXunitTestCase), sink As IMessageSink, options As ITestFrameworkExecutionOptions)
            Using runner As New Runner(TestAssembly, cases, DiagnosticMessageSink, sink, options)
                Await runner.RunAsync()
            End Using
        End Sub
    End Class

    Private Class Runner
        Inherits XunitTestAssemblyRunner

        Public Sub New(assembly As ITestAssembly, cases As IEnumerable(Of IXunitTestCase), diagnostics As IMessageSink, sink As IMessageSink, options As ITestFrameworkExecutionOptions)
            MyBase.New(assembly, cases, diagnostics, sink, options)
        End Sub

        Protected Overrides Function BeforeTestAssemblyFinishedAsync() As Task
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                f.Dispose()
            Next
            GC.Collect()
            GC.WaitForPendingFinalizers()
            Return MyBase.BeforeTestAssemblyFinishedAsync()
        End Function
    End Class
End Class

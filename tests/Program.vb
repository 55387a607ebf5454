Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal

' Runs the tests on this thread, the one that owns every form, prints each result as it comes
' and a closing line "N passed, N failed". The test exe's folder is Application.StartupPath, so
' the program under test finds its pc.ini there as it does beside PhotoPrint.exe.
Module Program
    ' NUnit takes Console.Out over while a test runs.
    Private ReadOnly Out As IO.TextWriter = Console.Out

    <STAThread()>
    Function Main(ByVal args() As String) As Integer
        Dim settings As New Dictionary(Of String, Object)
        settings("NumberOfTestWorkers") = 0
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        runner.Load(GetType(Program).Assembly, settings)
        Dim filter As TestFilter = TestFilter.Empty
        If args.Length > 0 Then filter = TestFilter.FromXml("<filter><name>" & args(0) & "</name></filter>")
        Dim result As ITestResult = runner.Run(New Listener, filter)
        Out.WriteLine(result.PassCount & " passed, " & result.FailCount & " failed")
        Return If(result.FailCount = 0 AndAlso result.PassCount > 0, 0, 1)
    End Function

    Private Class Listener
        Implements ITestListener

        Public Sub TestFinished(ByVal r As ITestResult) Implements ITestListener.TestFinished
            If r.HasChildren Then Return
            Out.WriteLine(r.ResultState.Status.ToString().ToUpper() & " " & r.FullName)
            Out.Write(r.Output)
            If r.ResultState.Status = TestStatus.Failed Then Out.WriteLine(r.Message & vbLf & r.StackTrace)
        End Sub

        Public Sub TestStarted(ByVal test As ITest) Implements ITestListener.TestStarted
        End Sub

        Public Sub TestOutput(ByVal output As TestOutput) Implements ITestListener.TestOutput
        End Sub

        Public Sub SendMessage(ByVal message As TestMessage) Implements ITestListener.SendMessage
        End Sub
    End Class
End Module

Imports System.Reflection
Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal

' Runs the tests through NUnit's own framework API in this process, on its main thread. The
' console runner's agent is started with arguments, and any argument at all turns frmMain's
' command-line mode on; this process is started with none, as the program is from a desktop.
Public Class TestRunner
    Implements ITestListener

    ' NUnit redirects Console.Out while a test runs, so reports go to the writer from before.
    Private Shared ReadOnly mOut As IO.TextWriter = Console.Out

    <STAThread()> _
    Public Shared Function Main() As Integer
        Dim oRunner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        Dim oSettings As New Dictionary(Of String, Object)
        oSettings.Add("RunOnMainThread", True)
        oRunner.Load(Assembly.GetExecutingAssembly(), oSettings)
        Dim oResult As ITestResult = oRunner.Run(New TestRunner, TestFilter.Empty)
        Console.WriteLine("{0} passed, {1} failed", oResult.PassCount, oResult.FailCount)
        Return oResult.FailCount
    End Function

    Public Sub TestFinished(ByVal result As ITestResult) Implements ITestListener.TestFinished
        If Not result.HasChildren AndAlso result.FailCount > 0 Then
            mOut.WriteLine("FAILED {0}: {1}{2}{3}", result.FullName, result.Message, vbLf, result.StackTrace)
        ElseIf Not result.HasChildren Then
            mOut.WriteLine("{0} {1}", result.ResultState, result.FullName)
        End If
    End Sub

    Public Sub TestStarted(ByVal test As ITest) Implements ITestListener.TestStarted
    End Sub

    Public Sub TestOutput(ByVal output As TestOutput) Implements ITestListener.TestOutput
        mOut.Write(output.Text)
    End Sub

    Public Sub SendMessage(ByVal message As TestMessage) Implements ITestListener.SendMessage
    End Sub

End Class

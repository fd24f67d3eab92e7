Imports Xunit.Abstractions
Imports Xunit.Sdk

<Assembly: Xunit.TestFramework("Dramelio.VBTests.ProgramThreads", "Dramelio.VBTests")>

''' <summary>
''' The program ends the threads it started when it closes (MyApplication's Shutdown calls
''' Services.CloseThreads); the test run does the same when it ends, so that a screen's thread left
''' waiting on a window does not keep the test process alive.
''' </summary>
Public Class ProgramThreads
    Inherits XunitTestFramework

    Public Sub New(ByVal sink As IMessageSink)
        MyBase.New(sink)
        DisposalTracker.Add(New Closer)
    End Sub

    Private Class Closer
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
            Dramelio.Common.Services.CloseThreads()
        End Sub
    End Class
End Class

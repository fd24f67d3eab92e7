Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Shows controls on a form under Xvfb and presses them the way the mouse and keyboard do.
''' </summary>
Friend Module ControlsTestHost
    Private controlsThread As UiThread

    ''' <summary>
    ''' Runs the test body on the one thread where every test that shows controls runs its own. Mono's
    ''' own synchronization context sends the background workers' results to the first thread that
    ''' used Windows Forms, so this thread makes a control before any other thread does.
    ''' </summary>
    Friend Sub OnUiThread(ByVal body As Action)
        If controlsThread Is Nothing Then controlsThread = New UiThread(Sub() Call New Control().Dispose())
        controlsThread.Run(body, Function() "")
    End Sub

    Friend Function ShowOnForm(ParamArray ctls As Control()) As Form
        Dim f As New Form With {.Size = New Size(900, 500), .ShowInTaskbar = False}
        f.Controls.AddRange(ctls)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Friend Sub Raise(ByVal ctl As Control, ByVal method As String, ByVal arg As EventArgs)
        ctl.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {arg.GetType()}, Nothing).Invoke(ctl, {arg})
    End Sub

    ''' <summary>
    ''' A mouse release on a key, where the on-screen keys do their work.
    ''' </summary>
    Friend Sub Release(ByVal key As Control)
        Raise(key, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
    End Sub

    Friend Function FindAll(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim lst As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then lst.Add(DirectCast(c, T))
            lst.AddRange(FindAll(Of T)(c))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' The key whose caption or tag is the text, ignoring case.
    ''' </summary>
    Friend Function KeyOf(Of T As Control)(ByVal parent As Control, ByVal text As String) As T
        Return FindAll(Of T)(parent).First(Function(k) String.Equals(k.Text.Trim, text, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(CStr(k.Tag), text, StringComparison.OrdinalIgnoreCase))
    End Function
End Module

''' <summary>
''' An STA thread on which test bodies run one after another. Windows Forms keeps windows, timers,
''' modal loops and the shared message box to the thread that made them, while xunit may run each
''' test on another pool thread. The shared message box answers only on the thread that made it, so
''' it is made again on this thread for each body. A body still running after a minute (a dialog
''' nobody answers) fails its test instead of hanging the run.
''' </summary>
Friend Class UiThread
    Private ReadOnly work As New BlockingCollection(Of Action)

    Public Sub New(ByVal setUp As Action)
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                setUp()
                                ready.Set()
                                For Each job In work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not ready.WaitOne(60000) Then Throw New TimeoutException("The test thread's first control was not made")
    End Sub

    Public Sub Run(ByVal body As Action, ByVal messages As Func(Of String))
        Dim err As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        work.Add(Sub()
                     Try
                         Dramelio.POS.UI.Forms.GAMsgBox.this.Dispose()
                         body()
                     Catch ex As Exception
                         err = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.WaitOne(60000) Then Throw New TimeoutException("The screens did not finish; messages: " & messages())
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub
End Class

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
        If controlsThread Is Nothing OrElse controlsThread.Stuck Then controlsThread = New UiThread(Sub() Call New Control().Dispose())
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
''' test on another pool thread. The shared message box answers only on the thread whose window it
''' has, so before each body it is made again here, window and all (a box made by a background
''' worker's pool thread would answer nobody). Each body leaves no timer of the tests' own (Later)
''' and no form it opened behind, but those Keep names. A body still running after a minute (a
''' dialog nobody answers) fails its test: its dialogs are closed on this thread, and a body that
''' still does not finish leaves the thread Stuck, to be replaced for the tests after it.
''' </summary>
Friend Class UiThread
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly pump As New Control
    <ThreadStatic> Private Shared timers As List(Of System.Windows.Forms.Timer)
    Public Keep As Func(Of Form, Boolean) = Function(f) False
    Public Stuck As Boolean

    Public Sub New(ByVal setUp As Action)
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                setUp()
                                pump.CreateControl()
                                ready.Set()
                                For Each job In work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not ready.WaitOne(60000) Then Throw New TimeoutException("The test thread's first control was not made")
    End Sub

    ''' <summary>
    ''' A timer for an action a test has pending; it is stopped when the test ends.
    ''' </summary>
    Public Shared Function Later(ByVal interval As Integer) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = interval}
        If timers Is Nothing Then timers = New List(Of System.Windows.Forms.Timer)
        timers.Add(t)
        Return t
    End Function

    Public Sub Run(ByVal body As Action, ByVal messages As Func(Of String))
        Dim err As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        work.Add(Sub()
                     Dramelio.POS.UI.Forms.GAMsgBox.this.Dispose()
                     Dim box As Form = Dramelio.POS.UI.Forms.GAMsgBox.this
                     Call box.Handle.ToInt64()
                     Dim before = Application.OpenForms.Cast(Of Form)().Concat({box}).ToList()
                     Try
                         body()
                     Catch ex As Exception
                         err = ex
                     Finally
                         If timers IsNot Nothing Then timers.ForEach(Sub(t) t.Dispose())
                         timers = Nothing
                         For Each f In Application.OpenForms.Cast(Of Form)().Except(before).Where(Function(x) Not x.InvokeRequired AndAlso Not Keep(x)).ToList()
                             f.Dispose()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        If done.WaitOne(60000) Then
            If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
            Return
        End If
        Dim dialogs As String = ""
        For i = 1 To 15
            pump.BeginInvoke(New Action(Sub()
                                            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not x.InvokeRequired AndAlso x.Modal).ToList()
                                                dialogs &= f.GetType().Name & " "
                                                f.DialogResult = DialogResult.Cancel
                                            Next
                                        End Sub))
            If done.WaitOne(1000) Then Exit For
        Next
        Stuck = Not done.WaitOne(0)
        Throw New TimeoutException("The screens did not finish; dialogs closed: " & dialogs & "; messages: " & messages())
    End Sub
End Class

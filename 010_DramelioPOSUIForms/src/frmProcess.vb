Imports System.ComponentModel
''' <summary>
''' Runs a job on a background thread while a modal "processing" window is shown, then closes the
''' window and hands the result to the caller's completion handler on the UI thread.
''' </summary>
Public Class frmProcess
    Inherits frmMasterDialog

    ''' <summary>
    ''' Runs a job on a background thread while a modal window with a marquee bar is shown. Run
    ''' stores the argument and the completion handler, attaches the job to the worker's DoWork and
    ''' opens the window modally, returning only once it closes. The worker starts from the Shown
    ''' event. On completion the dialog result is set, which closes the window, and then the
    ''' caller's handler receives the worker's result.
    ''' </summary>
    Private WithEvents Worker As New BackgroundWorker
    Private ReadOnly lblTitle As New Label
    Private ReadOnly bar As New ProgressBar
    Private Completed As RunWorkerCompletedEventHandler
    Private Argument As Object

    Public Sub New()
        MyBase.New()
        Me.ClientSize = New Size(420, 100)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        lblTitle.Dock = DockStyle.Fill
        lblTitle.TextAlign = ContentAlignment.MiddleCenter
        lblTitle.ForeColor = basePOSPreferences.DefaultForeColor
        bar.Style = ProgressBarStyle.Marquee
        bar.Dock = DockStyle.Bottom
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(bar)
    End Sub

    Public Shared Function Run(ByVal title As String, ByVal argument As Object, ByVal work As DoWorkEventHandler, ByVal completed As RunWorkerCompletedEventHandler) As frmProcess
        Dim f As New frmProcess
        f.lblTitle.Text = title
        f.Argument = argument
        f.Completed = completed
        AddHandler f.Worker.DoWork, work
        f.ShowDialog()
        Return f
    End Function

    Private Sub frmProcess_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Starting here rather than in Run is needed because ShowDialog blocks, and it ensures the
        ' window is up before work begins.
        Worker.RunWorkerAsync(Argument)
    End Sub

    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted
        ' An error in the job gives Abort instead of OK. Setting DialogResult closes the modal
        ' window, and the handler still runs with e, where reading e.Result throws if e.Error is
        ' set.
        Me.DialogResult = If(e.Error Is Nothing, DialogResult.OK, DialogResult.Abort)
        If Completed IsNot Nothing Then Completed(Me, e)
    End Sub
End Class

' A user control for editing reminder tasks, pairing the TLST list with the TaskEditBlock1 editor.
' Clicking a list entry loads that task into the editor. Each button saves, deletes or completes
' the task through the editor and then reloads the list. The editor's TaskChanged event sets which
' buttons are enabled, and ShowInForm hosts the control in a modal form.
Imports Dramelio.POS
Imports Dramelio.Reminders
Imports Dramelio.POS.Controls

Public Class TaskListEdit

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AddHandler TLST.Lst.Click, AddressOf lst_Click
        btnMarkasDone.Image = My.Resources.OK_32
        RefreshList()
    End Sub
    Public Sub RefreshList()
        RefreshMYLists()
        TaskEditBlock1.RefresLists()
    End Sub
    Private Sub RefreshMYLists()
        ' With no connection string the task list is left untouched, but RefreshList still
        ' refreshes the editor's lists.
        If Dramelio.Common.Services.ConnectionString = "" Then
            Exit Sub
        End If
        TLST.RefreshList()
    End Sub
    Private Sub lst_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If TLST.Lst.SelectedItems.Count > 0 Then
            ' The first selected entry's Items(0) is taken as the Task object. Only one task is
            ' loaded even when several entries are selected.
            Dim t As Dramelio.Reminders.Task = TLST.Lst.SelectedItems(0).Items(0)
            Try
                TaskEditBlock1.Task = t
            Catch ex As Exception
                POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
            End Try
        End If
     End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            TaskEditBlock1.Save()
            RefreshMYLists()
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            TaskEditBlock1.Task.Delete()
            RefreshMYLists()
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnSaveNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        Try
            TaskEditBlock1.Save()
            RefreshMYLists()
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnMarkasDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMarkasDone.Click
        Try
            ' Both the task and the status combo are set to Completed before saving. This keeps
            ' the saved status in agreement with the screen.
            TaskEditBlock1.Task.Status = TaskStatusType.Completed
            TaskEditBlock1.cboStatus.SelectedIndex = TaskEditBlock1.cboStatus.Combo.FindString(TaskStatusType.Completed.ToString)
            TaskEditBlock1.Save()
            ' Reassigning the same task loads its saved state into the editor again.
            TaskEditBlock1.Task = TaskEditBlock1.Task
            RefreshMYLists()
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub TaskEditBlock1_TaskChanged(ByVal OldTask As Dramelio.Reminders.Task, ByVal NewTask As Dramelio.Reminders.Task) Handles TaskEditBlock1.TaskChanged
        ' A TaskID above 0 marks a saved task, so a new task with ID 0 gets Delete and Mark as
        ' Done disabled. A saved task that is already Completed keeps Delete enabled but not Mark
        ' as Done.
        If NewTask IsNot Nothing AndAlso NewTask.TaskID > 0 Then
            btnDelete.Enabled = True
            If NewTask.Status <> TaskStatusType.Completed Then
                btnMarkasDone.Enabled = True
            Else
                btnMarkasDone.Enabled = False
            End If
        Else
            btnDelete.Enabled = False
            btnMarkasDone.Enabled = False
        End If
        
    End Sub
    Public Sub ShowInForm()
        Dim f As New POS.UI.Forms.frmMaster
        f.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
        f.ShowDialog()
        ' Removed first because disposing a form also disposes its child controls. This control
        ' stays usable after the dialog closes.
        f.Controls.Remove(Me)
        f.Dispose()
    End Sub
End Class

Imports Dramelio.Reminders
Imports Dramelio.POS.UI

''' <summary>
''' Task groups (admin, Task Groups): the list of groups with the group editor below it. Picking a
''' group edits it, New starts a group, Save stores the edited one.
''' </summary>
Public Class TaskGroupListEdit
    Inherits BaseAdminControl

    Friend WithEvents lstGroups As New ListBox
    Friend GroupEdit As New TaskGroupEditBlock
    Friend WithEvents btnNew As New POSButton
    Friend WithEvents btnOk As New POSButton

    Public Sub New()
        Dim flow As New FlowLayoutPanel
        flow.Dock = DockStyle.Bottom
        flow.Height = 40
        flow.FlowDirection = FlowDirection.RightToLeft
        btnOk.Text = "Save"
        btnNew.Text = "New"
        flow.Controls.Add(btnOk)
        flow.Controls.Add(btnNew)
        lstGroups.Dock = DockStyle.Fill
        lstGroups.DisplayMember = "GroupName"
        GroupEdit.Dock = DockStyle.Bottom
        Me.Controls.Add(lstGroups)
        Me.Controls.Add(GroupEdit)
        Me.Controls.Add(flow)
        Me.TitleText = "Task Groups"
    End Sub

    Public Sub RefreshList()
        If Dramelio.Common.Services.ConnectionString = "" Then Exit Sub
        Dim grps As New TaskGroupCollection
        grps.LoadAll()
        lstGroups.DataSource = grps
        ' The editor's parent list follows the groups too.
        GroupEdit.ReloadGroups()
    End Sub

    Private Sub lstGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstGroups.SelectedIndexChanged
        GroupEdit.Group = TryCast(lstGroups.SelectedItem, TaskGroup)
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNew.Click
        GroupEdit.Group = New TaskGroup
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        GroupEdit.Save()
        RefreshList()
    End Sub
End Class

Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Reminders

''' <summary>
''' The reminders due in the month picked on the calendar. New opens a blank reminder for the
''' picked day; a double-click opens the reminder of the row.
''' </summary>
Public Class ReminderViewer
    Inherits BaseAdminControl

    Friend WithEvents calMonth As New MonthCalendar
    Friend WithEvents gvItems As New POSDataGrid
    Friend WithEvents btnNew As New POSButton
    ''' <summary>
    ''' Replaced by a new collection on each Refresh instead of being cleared.
    ''' </summary>
    Private Items As New ReminderItemCollection

    Public Sub New()
        calMonth.Dock = DockStyle.Left
        ' One day only, so SelectionStart is the picked day, used both for the month loaded and as
        ' the start date of a new reminder.
        calMonth.MaxSelectionCount = 1
        gvItems.Dock = DockStyle.Fill
        gvItems.ReadOnly = True
        ' Off, so only the two columns below show; DataPropertyName binds each to a ReminderItem
        ' property.
        gvItems.AutoGenerateColumns = False
        gvItems.Columns.Add(NewColumn("DueDate", "Due"))
        gvItems.Columns.Add(NewColumn("Reminder", "Reminder"))
        btnNew.Text = "New"
        btnNew.Dock = DockStyle.Bottom
        btnNew.Height = 40
        Controls.Add(gvItems)
        Controls.Add(calMonth)
        Controls.Add(btnNew)
        TitleText = "Reminders"
        Size = New Size(760, 420)
    End Sub

    Private Shared Function NewColumn(ByVal Member As String, ByVal Header As String) As DataGridViewColumn
        Dim cln As New DataGridViewTextBoxColumn
        cln.DataPropertyName = Member
        cln.HeaderText = Header
        cln.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Return cln
    End Function

    ''' <summary>
    ''' Overrides Control.Refresh, so every call to Refresh, not just the ones in this class,
    ''' reloads the list; with no connection string set it only repaints.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        If Dramelio.Common.Services.ConnectionString = "" Then Exit Sub
        Try
            Items = New ReminderItemCollection
            ' Loads by month and year only, so any day of March shows the whole of March.
            Items.Load(calMonth.SelectionStart.Month, calMonth.SelectionStart.Year)
            ' Cleared first so the grid binds again to the new collection.
            gvItems.DataSource = Nothing
            gvItems.DataSource = Items
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fires on any change of the picked day, including moves inside the same month, which reload
    ''' that month again.
    ''' </summary>
    Private Sub calMonth_DateChanged(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles calMonth.DateChanged
        Refresh()
    End Sub

    Private Sub ReminderViewer_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Refresh()
    End Sub

    Private Sub Edit(ByVal item As Reminder)
        Dim blk As New Admin.ReminderEditBlk
        blk.Reminder = item
        blk.ShowControlInForm("", True)
        ' Runs once ShowControlInForm returns, so a new or edited reminder shows in the list.
        Refresh()
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNew.Click
        Dim r As New Reminder
        r.StartDate = calMonth.SelectionStart
        Edit(r)
    End Sub

    Private Sub gvItems_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gvItems.CellDoubleClick
        ' Row index -1 is the header row, which has no reminder.
        If e.RowIndex < 0 Then Exit Sub
        ' The rows are bound to ReminderItem objects; the editor gets the Reminder each one holds.
        Edit(CType(gvItems.Rows(e.RowIndex).DataBoundItem, ReminderItem).Reminder)
    End Sub
End Class

' A user control that lists reminder tasks in a SuperList grid, grouped by group name and filtered
' by radio buttons. The constructor builds four columns whose getters cast each row object to
' Task, and groups rows on the group-name column. RefreshList loads the task groups for the
' checked status, sizes the columns as fractions of the list width, and replaces every row with
' the tasks of each group. Clicking any of the four radio buttons calls RefreshList.
Imports Dramelio.Reminders
Imports BinaryComponents.SuperList
Public Class TaskListGroupedBlock

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        clnGroupName = New BinaryComponents.SuperList.Column("GroupName", "GpName", 100, AddressOf GetGroupname)
        clnTaskName = New BinaryComponents.SuperList.Column("TaskName", "Task", 100, AddressOf GetName)
        clnTaskPri = New BinaryComponents.SuperList.Column("Priorety", "Priorety", 40, AddressOf GetProi)
        clnTaskStatus = New BinaryComponents.SuperList.Column("Status", "Status", 30, AddressOf GetStat)
        clnGroupName.MoveBehaviour = CType(0, Column.MoveToGroupBehaviour)
        clnGroupName.GroupSortOrder = SortOrder.Descending
        Dim GpCmp As New CompareGrpDelg(AddressOf CompareGrp)
        Me.ListControl1.Columns.Add(clnGroupName)
        Me.ListControl1.Columns.Add(clnTaskName)
        Me.ListControl1.Columns.Add(clnTaskPri)
        Me.ListControl1.Columns.Add(clnTaskStatus)
        Me.ListControl1.Columns.GroupedItems.Add(clnGroupName)
        ' Grouping and sorting on this column both use CompareGrp, so rows are ordered only by
        ' GroupName, and every item must be a Task or the cast fails.
        clnGroupName.GroupedComparitor = New Comparison(Of Object)(AddressOf CompareGrp)
        clnGroupName.Comparitor = New Comparison(Of Object)(AddressOf CompareGrp)
        ListControl1.Items.ObjectComparer = New stCompare
    End Sub
    ''' <summary>
    ''' A string comparer given to the list's ObjectComparer; Equals returns true exactly when
    ''' Compare returns zero, so the two stay consistent.
    ''' </summary>
    Private Class stCompare
        Inherits StringComparer


        Public Overloads Overrides Function Compare(ByVal x As String, ByVal y As String) As Integer
            Return String.Compare(x, y)

        End Function

        Public Overloads Overrides Function Equals(ByVal x As String, ByVal y As String) As Boolean
            Return String.Compare(x, y) = 0
        End Function

        Public Overloads Overrides Function GetHashCode(ByVal obj As String) As Integer
            Return obj.GetHashCode
        End Function


    End Class
    Private Delegate Function CompareGrpDelg(item1 As Object, item2 As Object) As Integer
    Public ReadOnly Property Lst() As ListControl
        Get
            Return Me.ListControl1
        End Get
    End Property
    Friend clnGroupName As Column
    Friend clnTaskName As Column
    Friend clnTaskPri As Column
    Friend clnTaskStatus As Column

    Private Function CompareGrp(ByVal item1 As Object, ByVal item2 As Object) As Integer
        Dim tsk1 As Task = CType(item1, Task)
        Dim tsk2 As Task = CType(item2, Task)
        Return String.Compare(tsk1.GroupName, tsk2.GroupName)
    End Function

    Private Function GetName(ByVal item As Object) As Object
        Return CType(item, Task).TaskName
    End Function

    Private Function GetProi(ByVal item As Object) As Object
        Return CType(item, Task).Priorety
    End Function

    Private Function GetGroupname(ByVal item As Object) As Object
        Return CType(item, Task).GroupName
    End Function

    Private Function GetStat(ByVal item As Object) As Object
        ' Converted to text so the column shows the status name, not its number.
        Return CType(item, Task).Status.ToString
    End Function

    Public Sub RefreshList()
        Dim TaskGroups As New TaskGroupCollection
        ' When none of these three buttons is checked, as with rdAll, Load runs without a status
        ' filter.
        If rdCompleted.Checked Then
            TaskGroups.Load(TaskStatusType.Complete)
        ElseIf rdIncomplete.Checked Then
            TaskGroups.Load(TaskStatusType.Incomplete)
        ElseIf rdInProgreess.Checked Then
            TaskGroups.Load(TaskStatusType.InProgress)
        Else
            TaskGroups.Load()
        End If
        Dim w As Integer
        ' For example, width 500 and right margin 3 give w = 490, so the task column gets 392,
        ' priority CInt(34.3) = 34 and status CInt(63.7) = 64.
        w = Lst.Width - (Lst.Margin.Right * 2) - 4
        For i As Integer = 0 To Lst.Columns.Count - 1
            Lst.Columns(i).ShowHeaderSortArrow = False
            ' Indexes follow the order the constructor added the columns, so index 0 is the group
            ' column, which is hidden but still drives grouping.
            If i = 1 Then
                Lst.Columns(i).Width = CInt(w * 80 / 100)
                Lst.Columns(i).IsFixedWidth = False
            ElseIf i = 0 Then
                Lst.Columns(i).IsVisible = False
            ElseIf i = 2 Then
                Lst.Columns(i).Width = CInt(w * 7 / 100)
            Else
                Lst.Columns(i).Width = CInt(w * 13 / 100)
            End If

        Next

        ' Clearing first makes a refresh replace the rows instead of appending to them.
        Lst.Items.Clear()
        For Each tg As TaskGroup In TaskGroups

            Lst.Items.AddRange(tg.Tasks)

        Next
    End Sub

    ''' <summary>
    ''' Bound to Click, not CheckedChanged, so every click reloads the list, even on a button that
    ''' is already checked.
    ''' </summary>
    Private Sub rdAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdAll.Click, rdInProgreess.Click, rdIncomplete.Click, rdCompleted.Click
        RefreshList()
    End Sub


End Class

' A user control for editing reminder tasks. init fills the status list from the task status enum
' and loads task groups and active employees into the combos. The Task property copies a task into
' the fields, and Save copies the fields back, saves the task and starts a new one in the selected
' group. Both paths raise TaskChanged. Pressing Enter moves focus forward, or saves when pressed
' in the description box.
Imports Dramelio.POS
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
''' <summary>
''' Class that represent task edit block
''' </summary>
Public Class TaskEditBlock
    Inherits BaseAdminControl

#Region " Data members"

    ''' <summary>
    ''' Delegate used by the task changed event
    ''' </summary>
    Public Delegate Sub TaskChangedEventHandler(ByVal OldTask As Reminders.Task, ByVal NewTask As Reminders.Task)
    ''' <summary>
    ''' current task
    ''' </summary>
    Private m_Task As Reminders.Task
    ''' <summary>
    ''' Raised with the previous task (a clone, or Nothing) and the current task whenever the task
    ''' is replaced or created.
    ''' </summary>
    Public Event TaskChanged As TaskChangedEventHandler

#End Region

#Region " Constructors"

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        init()
    End Sub

#End Region

#Region " Public properties"
    ''' <summary>
    ''' Get or sets current task
    ''' </summary>
    Public Property Task() As Dramelio.Reminders.Task
        Get
            ' A new task is made only when none exists and groups are loaded; with an empty group
            ' list this returns Nothing.
            If Not m_Task Is Nothing OrElse _
                Not cboGroup.Combo.Items.Count > 0 Then Return m_Task
            m_Task = New Reminders.Task(CType(cboGroup.SelectedItem, Reminders.TaskGroup))
            RaiseEvent TaskChanged(Nothing, m_Task)
            Return m_Task
        End Get
        Set(ByVal Value As Dramelio.Reminders.Task)
            Dim oldTask As Reminders.Task = Nothing
            If Not (m_Task Is Nothing) Then
                ' The clone is taken before the fields change, so handlers get a snapshot of the
                ' old values.
                oldTask = m_Task.Clone
            End If
            ' A Nothing value leaves the current task and the fields as they are, but the event
            ' below still fires.
            If Not Value Is Nothing Then
                m_Task = Value
                cboGroup.Combo.SelectedValue = Value.GroupID
                ' The enum name is matched against the texts that init put into the status list.
                cboStatus.Combo.SelectedIndex = cboStatus.Combo.FindString(Value.Status.ToString)
                txtTitle.Text = Value.TaskName
                txtPrio.Value = Value.Priorety
                txtDesc.Text = Value.Description
                cboAssignedTo.Combo.SelectedValue = Value.AssignedTo
            End If
            RaiseEvent TaskChanged(oldTask, m_Task)
        End Set
    End Property
#End Region

#Region " Public Methods"
    ''' <summary>
    ''' Create new task or update existing
    ''' </summary>
    Public Sub Save()
        Try
            ' Each Task access goes through the getter, so a missing task is first created in the
            ' selected group.
            Task.GroupID = cboGroup.Combo.SelectedValue
            Task.TaskName = txtTitle.Text
            Task.Description = txtDesc.Text
            ' The combo text is turned back into the enum; text that does not match throws and is
            ' caught below.
            Task.Status = [Enum].Parse(GetType(Reminders.TaskStatusType), cboStatus.Combo.Text)
            Task.Priorety = Convert.ToInt32(txtPrio.Value)
            Task.AssignedTo = cboAssignedTo.Combo.SelectedValue
            Task.Save()
            ' After saving, a fresh task in the current group replaces the saved one, so the next
            ' entry creates a new record.
            Task = New Reminders.Task(CType(cboGroup.SelectedItem, Reminders.TaskGroup))
        Catch ex As Exception
            ' On failure the error is shown and the current task is kept unchanged.
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Refresh data in the boxes
    ''' </summary>
    Public Sub RefresLists()
        If Common.Services.ConnectionString = "" Then Return
        Dim groups As New Reminders.TaskGroupCollection
        With groups
            .LoadAll()
            Me.cboGroup.Combo.DataSource = groups
            Me.cboGroup.Combo.DisplayMember = "GroupName"
            Me.cboGroup.Combo.ValueMember = "GroupID"
            Me.cboGroup.Combo.DropDownStyle = ComboBoxStyle.DropDownList
            ' Selecting the first group lets the Task getter build a new task.
            If .Count > 0 Then Me.cboGroup.Combo.SelectedIndex = 0
        End With
        Dim emp As New Model.Employees.EmployeeCollection
        emp.Load("Active=" & 1)
        Me.cboAssignedTo.Combo.DataSource = emp
        Me.cboAssignedTo.Combo.DisplayMember = "Name"
        Me.cboAssignedTo.Combo.ValueMember = "ID"
        Me.cboAssignedTo.Combo.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

#End Region

#Region " Private methods"
    ''' <summary>
    ''' Initalize values in the boxes
    ''' </summary>
    Private Sub init()
        CommonPOSTools.GetEnumValues(GetType(Reminders.TaskStatusType), Me.cboStatus.Combo)
        cboStatus.Combo.DropDownStyle = ComboBoxStyle.DropDownList
        RefresLists()
    End Sub
#End Region

#Region " Event processors"
    ''' <summary>
    ''' Process key up event
    ''' </summary>
    Private Sub cboGroup_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrio.KeyUp, cboGroup.KeyUp, cboStatus.KeyUp, txtDesc.KeyUp, txtTitle.KeyUp
        ' Only Enter is handled: in the description it saves, elsewhere focus moves to the next
        ' tab stop and wraps around.
        If e.KeyCode <> Keys.Enter Then Return
        If sender Is txtDesc Then
            Save()
            cboGroup.Focus()
        Else
            Me.SelectNextControl(sender, True, True, False, True)
        End If
    End Sub
#End Region

End Class

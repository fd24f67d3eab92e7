' A user control for editing a reminder: it binds a Reminder object to its fields, lets the user
' pick a frequency, attach or detach employees, and save or delete the reminder. Each constructor
' builds the controls and runs PreLoad before assigning Reminder, because the setter selects a
' frequency in the combo that PreLoad fills. Save-close and save-new both go through SaveMe and
' close the parent form only after saving succeeds. Errors are shown in a message box and set
' Cancel.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Reminders
Imports Dramelio.POS.UI

Public Class ReminderEditBlk

    Private m_reminder As Reminder
    Private m_CrDate As Date
    Public Property Reminder() As Reminder
        Get
            Return m_reminder
        End Get
        Set(ByVal value As Reminder)
            m_reminder = value
            ' Assigning Nothing only clears the field; the binding sources keep pointing at the
            ' previous reminder.
            If Not value Is Nothing Then
                ReminderBindingSource.DataSource = value
                ' The designer's member is dropped under Mono while the source above holds only a type.
                EmployeesBindingSource.DataMember = "Employees"
                ' FindString returns the first item whose text starts with the enum name, or -1,
                ' which leaves no frequency selected.
                cboFreq.SelectedIndex = cboFreq.FindString(value.Frequently.ToString)
                ' A ReminderID of 0 marks a reminder that has not been saved yet, so there is no
                ' instance date to show.
                If value.ReminderID = 0 Then
                    txtInstanceDate.Visible = False
                    lblInstatnceDate.Visible = False
                Else
                    txtInstanceDate.Visible = True
                    lblInstatnceDate.Visible = True
                End If
            End If
        End Set
    End Property

    Private Sub PreLoad()
        ' The combo holds enum names as text, which SaveMe turns back into a DateFrequentlyType
        ' with Enum.Parse.
        CommonPOSTools.GetEnumValues(GetType(DateFrequentlyType), cboFreq)
        ShowDelete = True
        gvEmployees.GAStyle = POSDataGrid.GaDataGridTemplateType.Red
    End Sub
    Private Sub ReminderEditBlk_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
        Try
            m_reminder.Delete()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            Cancel = True
        End Try
    End Sub

    Private Sub ReminderEditBlk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Holds the date of the instance being edited; SaveMe uses it when the user chooses to change
    ''' only that instance.
    ''' </summary>
    Friend Property CurrentDate() As Date
        Get
            Return m_CrDate
        End Get
        Set(ByVal value As Date)
            m_CrDate = value
            txtInstanceDate.Value = value
        End Set
    End Property

    Private Sub ReminderEditBlk_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            SaveMe()
            ' If SaveMe throws, this line is skipped and the form stays open with its edits.
            ParentForm.Dispose()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            Cancel = True
        End Try
    End Sub
    Private Sub SaveMe()
        ' With no item selected, the parse fails and the exception reaches the calling handler's
        ' Catch.
        m_reminder.Frequently = CType([Enum].Parse(GetType(DateFrequentlyType), CStr(cboFreq.SelectedItem)), DateFrequentlyType)
        If m_reminder.ReminderID > 0 Then
            ' Cron-entry reminders skip the question and keep their CurrentDateTime unchanged.
            If m_reminder.Frequently <> DateFrequentlyType.MySQLCronEntry Then
                If GAMsgBox.ShowMsgbox("Do you wanna Change only this reminder instance?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    m_reminder.CurrentDateTime = CurrentDate
                Else
                    ' Clearing CurrentDateTime lets the save apply to the whole reminder rather
                    ' than one instance.
                    m_reminder.CurrentDateTime = Nothing
                End If
            End If
        End If
        m_reminder.Save()
    End Sub

    Private Sub ReminderEditBlk_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        Try
            SaveMe()
            ParentForm.Dispose()
            ' Opens a fresh, empty reminder block so the user can enter another one.
            Dim objReminders As New ReminderEditBlk
            objReminders.ShowControlInForm("Reminder", False)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            Cancel = True
        End Try
    End Sub

    Sub New(ByVal reminderID As Integer)
        MyBase.New()
        InitializeComponent()
        PreLoad()
        ' Add any initialization after the InitializeComponent() call.
        Reminder = New Reminder(reminderID)
    End Sub

    Public Sub New(ByVal remind As Reminder)
        MyBase.new()
        InitializeComponent()
        PreLoad()
        Reminder = remind
    End Sub

    Public Sub New()
        MyBase.new()
        InitializeComponent()
        PreLoad()
        Reminder = New Reminder
    End Sub

    Private Sub btnAddEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEmp.Click
        Dim objsel As New SelectorBLK
        objsel.AdminMode = True
        objsel.Type = SelectionListType.EmployeeList
        If objsel.ShowInform(True) = Windows.Forms.DialogResult.OK Then
            Dim objRemEmp As New ReminderEmployee
            objRemEmp.EmployeeID = objsel.ItemID
            Reminder.Employees.Add(objRemEmp)
            ' Without this reset, the grid would not show the added employee.
            EmployeesBindingSource.ResetBindings(False)
        End If
    End Sub

    Private Sub btnRemoveEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveEmp.Click
        Dim lstIndices As New System.Collections.Generic.List(Of Integer)
        For Each objRow As Windows.Forms.DataGridViewRow In gvEmployees.SelectedRows
            Dim reminderEmp As ReminderEmployee = CType(objRow.DataBoundItem, ReminderEmployee)
            lstIndices.Add(objRow.Index)
        Next
        ' Removal goes from the highest index down so earlier removals don't shift the later ones;
        ' for selected rows 1 and 3, index 3 is removed first, then index 1.
        lstIndices.Sort()
        lstIndices.Reverse()
        For Each intIndex As Integer In lstIndices
            Reminder.Employees.RemoveAt(intIndex)
        Next
        EmployeesBindingSource.ResetBindings(False)
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class

Imports Dramelio.POS.UI.Forms
Imports Dramelio.Model.Employees

''' <summary>
''' Edits one employee: name, code, user name, password, email, hourly rate and whether the
''' employee is active. Save and close writes the employee; save and new starts a blank one.
''' </summary>
Public Class EmployeeBlock
    Inherits BaseAdminEditControl

    ''' <summary>
    ''' The employee being edited and the object EmployeeBindingSource binds to; the Employee setter
    ''' keeps these two in step.
    ''' </summary>
    Private m_Employee As Employee
    Private EmployeeBindingSource As New BindingSource
    Private tblFields As New TableLayoutPanel
    Private WithEvents chkActive As New CheckBox

    ''' <summary>
    ''' Ignores Nothing. Active has no binding, so the check box is set by hand here.
    ''' </summary>
    Public Property Employee() As Employee
        Get
            Return m_Employee
        End Get
        Set(ByVal value As Employee)
            If value Is Nothing Then Exit Property
            m_Employee = value
            EmployeeBindingSource.DataSource = value
            ' Setting Checked raises CheckedChanged, which writes the same value back into
            ' m_Employee; m_Employee is assigned first so that write reaches the new employee.
            chkActive.Checked = value.Active
            ' The ObjectItemIDChanged handler returns when this ID matches m_Employee, so setting
            ' it here does not load the employee a second time.
            ObjectItemID = value.ID
        End Set
    End Property

    Public Sub New()
        tblFields.Dock = DockStyle.Fill
        tblFields.ColumnCount = 1
        AddField("Name:", "Name", False)
        AddField("Code:", "Code", True)
        AddField("User Name:", "UserName", False)
        AddField("Password:", "Password", False).PasswordChar = "*"c
        AddField("Email:", "Email", False)
        AddField("Hourly Rate:", "HourlyRate", True)
        chkActive.Text = "Active"
        tblFields.Controls.Add(chkActive)
        Controls.Add(tblFields)
        ShowSaveClose = True
        ShowSaveNew = True
        IsModal = True
        ' Assigned last, once every field is bound, so the form opens on a blank employee.
        Employee = New Employee
    End Sub

    Public Sub New(ByVal EmployeeID As Integer)
        Me.New()
        ' Me.New builds the fields around a blank employee first; this then swaps in the stored
        ' one.
        Employee = New Employee(EmployeeID, True)
    End Sub

    ''' <summary>
    ''' Returns the text box so a caller can set more on it, as the password field does with
    ''' PasswordChar.
    ''' </summary>
    Private Function AddField(ByVal Title As String, ByVal Member As String, ByVal Numeric As Boolean) As LabelTextBox
        Dim txt As New LabelTextBox
        txt.Title = Title
        txt.Numeric = Numeric
        txt.Dock = DockStyle.Fill
        ' Formatting is on so numeric members such as HourlyRate convert to and from their text.
        txt.DataBindings.Add(New Binding("Text", EmployeeBindingSource, Member, True))
        tblFields.Controls.Add(txt)
        Return txt
    End Function

    Private Sub chkActive_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkActive.CheckedChanged
        ' Active is not bound, so this handler is what carries the check box into the employee.
        If m_Employee IsNot Nothing Then m_Employee.Active = chkActive.Checked
    End Sub

    Private Sub EmployeeBlock_ObjectItemIDChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ObjectItemIDChanged
        If m_Employee IsNot Nothing AndAlso m_Employee.ID = ObjectItemID Then Exit Sub
        ' An ID set from outside loads that stored employee; zero or less starts a blank one.
        If ObjectItemID > 0 Then Employee = New Employee(ObjectItemID, True) Else Employee = New Employee
    End Sub

    Private Sub EmployeeBlock_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            ' Commits pending bound edits into the employee before it is written.
            EmployeeBindingSource.EndEdit()
            Employee.Save()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            ' Cancel is ByRef, so the caller sees the failure; SaveNew reads it to decide whether
            ' to start a blank employee.
            Cancel = True
        End Try
    End Sub

    Private Sub EmployeeBlock_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        EmployeeBlock_SaveClose(sender, Cancel)
        ' Only after a successful save; on failure the typed values stay on screen.
        If Not Cancel Then Employee = New Employee
    End Sub
End Class

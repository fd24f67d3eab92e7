Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Model.Employees

Namespace Admin
    ''' <summary>
    ''' The figures of the employee picked in the employee center: account balance, hourly rate,
    ''' salary, commissions, orders and guests. While IsWaiting it shows WaitingText instead.
    ''' </summary>
    Public Class EmployeeDetailReportsBlock
        Inherits BaseControl

        ''' <summary>
        ''' The employee last assigned, kept even when it has no ID and its figures are not shown.
        ''' </summary>
        Private m_Employee As Employee
        Private m_IsWaiting As Boolean
        Private gvDetail As New POSDataGrid
        Private lblWaiting As New Label

        Public Property WaitingText() As String
            Get
                Return lblWaiting.Text
            End Get
            Set(ByVal value As String)
                lblWaiting.Text = value
            End Set
        End Property

        ''' <summary>
        ''' The label and the grid fill the same area, so this setter shows one and hides the other;
        ''' it does not reload the figures, so the rows of the last employee shown come back when
        ''' waiting ends.
        ''' </summary>
        Public Property IsWaiting() As Boolean
            Get
                Return m_IsWaiting
            End Get
            Set(ByVal value As Boolean)
                m_IsWaiting = value
                lblWaiting.Visible = value
                gvDetail.Visible = Not value
            End Set
        End Property

        Public Property Employee() As Employee
            Get
                Return m_Employee
            End Get
            Set(ByVal value As Employee)
                m_Employee = value
                ' Only a stored employee (ID above 0) gets its figures built. Nothing or a new
                ' employee is kept, but the grid keeps whatever rows it had.
                If value IsNot Nothing AndAlso value.ID > 0 Then ShowDetails()
            End Set
        End Property

        Public Sub New()
            gvDetail.Dock = DockStyle.Fill
            gvDetail.ReadOnly = True
            gvDetail.RowHeadersVisible = False
            ' Two unbound columns, so each Rows.Add below takes a caption and a value.
            gvDetail.ColumnCount = 2
            gvDetail.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            gvDetail.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            lblWaiting.Dock = DockStyle.Fill
            lblWaiting.TextAlign = ContentAlignment.MiddleCenter
            Controls.Add(gvDetail)
            ' Both children are docked Fill; IsWaiting decides which of them is seen.
            Controls.Add(lblWaiting)
        End Sub

        Private Sub ShowDetails()
            Try
                ' The analyzer works from the ID alone and gives the salary, commission, order and
                ' guest figures; the name, balance and rate come from the employee object itself.
                Dim an As New EmployeeAnalyzer(m_Employee.ID)
                ' Cleared first so picking another employee replaces the rows instead of adding to
                ' them.
                gvDetail.Rows.Clear()
                gvDetail.Rows.Add("Name", m_Employee.Name)
                ' {0:C} formats in the current culture's currency, so 12.5 shows as $12.50 under
                ' en-US.
                gvDetail.Rows.Add("Balance", String.Format("{0:C}", m_Employee.Account.Balance))
                gvDetail.Rows.Add("Hourly Rate", String.Format("{0:C}", m_Employee.HourlyRate))
                gvDetail.Rows.Add("Salary", String.Format("{0:C}", an.SalarySum))
                gvDetail.Rows.Add("Commissions", String.Format("{0:C}", an.Comissions))
                gvDetail.Rows.Add("Orders", an.OrderCount)
                gvDetail.Rows.Add("Orders Value", String.Format("{0:C}", an.OrdersValue))
                gvDetail.Rows.Add("Guests", an.GuestCount)
                gvDetail.Rows.Add("Last Order", an.LastJobDate)
            Catch ex As Exception
                ' Rows added before a failing step stay in the grid under the message.
                GAMsgBox.ShowMsgbox(ex)
            End Try
        End Sub
    End Class
End Namespace

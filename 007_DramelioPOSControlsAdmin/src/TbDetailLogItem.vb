''' <summary>
''' Shows one log entry from a DataRow by filling three labels with its action and time, employee,
''' and log with machine name; the description label copies the employee label's bold font.
''' </summary>
Public Class TbDetailLogItem
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal row As DataRow)
        InitializeComponent()
        lblDate.Text = row("Action") & " at " & row("Date And Time")
        lblEmp.Text = "By:" & row("Employee")
        lblEmp.Font = New Font(lblEmp.Font, FontStyle.Bold)
        lblDesc.Text = row("Log") & " from " & row("MachineName")
        lblDesc.Font = New Font(lblEmp.Font, FontStyle.Bold)
    End Sub
End Class

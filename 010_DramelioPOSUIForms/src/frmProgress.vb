''' <summary>
''' Small window that shows the progress of a long job: a bar and a line of text.
''' </summary>
Public Class frmProgress
    Inherits Form

    Public Delegate Sub AsyncDelg()
    Private Delegate Sub UpdateDelg(ByVal Value As Decimal, ByVal text As String)

    Public WithEvents ProgressBar1 As New ProgressBar
    Public WithEvents lblMainEmployee As New Label

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(420, 90)
        Me.BackColor = basePOSPreferences.DefaultBackColor
        lblMainEmployee.Dock = DockStyle.Fill
        lblMainEmployee.ForeColor = basePOSPreferences.DefaultForeColor
        lblMainEmployee.TextAlign = ContentAlignment.MiddleCenter
        ProgressBar1.Dock = DockStyle.Bottom
        ProgressBar1.Height = 28
        Me.Controls.Add(lblMainEmployee)
        Me.Controls.Add(ProgressBar1)
    End Sub

    ''' <summary>
    ''' Shows text under the title; the caller has already moved the bar.
    ''' </summary>
    Public Sub UpdateProgress(ByVal Value As Decimal, ByVal text As String)
        If Me.InvokeRequired Then
            Me.Invoke(New UpdateDelg(AddressOf UpdateProgress), Value, text)
        Else
            lblMainEmployee.Text = text
            lblMainEmployee.Refresh()
        End If
    End Sub
End Class

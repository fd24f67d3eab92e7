Imports Dramelio.Common
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' The home screen's command bar beside the table map: clock in or out, expenses and payments,
''' the admin center, the inbox and log off, for the employee logged in.
''' </summary>
Public Class RightNavigator
    Inherits UserControl

    Private WithEvents pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
    Private WithEvents btnClock, btnExpense, btnVendorPay, btnEmpPay, btnAdmin, btnLogOff As POSButton

    Public Sub New()
        Me.Controls.Add(pnlButtons)
    End Sub

    ''' <summary>
    ''' Makes the buttons on first use; later calls keep them.
    ''' </summary>
    Public Sub BuildInterface()
        If btnClock IsNot Nothing Then Exit Sub
        btnClock = AddButton("Clock In")
        btnExpense = AddButton("Expense")
        btnVendorPay = AddButton("Pay Vendor")
        btnEmpPay = AddButton("Pay Employee")
        btnAdmin = AddButton("Admin")
        ' Every employee reads the messages sent to him here, as in the admin header.
        pnlButtons.Controls.Add(New InboxButton With {.Size = New Size(100, 50), .Margin = New Padding(2)})
        btnLogOff = AddButton("Log Off")
    End Sub

    Private Function AddButton(ByVal caption As String) As POSButton
        Dim b As New POSButton With {.Text = caption, .Size = New Size(100, 50), .Margin = New Padding(2)}
        pnlButtons.Controls.Add(b)
        FitButtons()
        Return b
    End Function

    ''' <summary>
    ''' The buttons take the bar's width, so their captions show whole, whatever width the home
    ''' screen gives the bar.
    ''' </summary>
    Private Sub FitButtons() Handles pnlButtons.ClientSizeChanged
        If pnlButtons.ClientSize.Width < 20 Then Return
        For Each b As Control In pnlButtons.Controls
            b.Width = pnlButtons.ClientSize.Width - b.Margin.Horizontal
        Next
    End Sub

    ''' <summary>
    ''' The clock button offers what the employee logged in can do next: clock in, or clock out.
    ''' </summary>
    Public Sub RefreshClockInOut()
        BuildInterface()
        btnClock.Text = If(Services.CurrentUser.IsClockedIn, "Clock Out", "Clock In")
    End Sub

    Private Sub btnClock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClock.Click
        Try
            basePOSPreferences.ResetTimer()
            If Services.CurrentUser.IsClockedIn Then Services.CurrentUser.ClockOut() Else Services.CurrentUser.ClockIn()
            RefreshClockInOut()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnExpense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExpense.Click
        POSTools.AddGeneralExpense()
    End Sub

    Private Sub btnVendorPay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVendorPay.Click
        POSTools.AddVendorPayment()
    End Sub

    Private Sub btnEmpPay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEmpPay.Click
        POSTools.AddEmployeepayment()
    End Sub

    Private Sub btnAdmin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdmin.Click
        If Not Services.CurrentUser.IsAuthorized(Dramelio.ActionType.View, "Admin") Then GAMsgBox.ShowMsgbox("You are not authorized to open Admin", MsgBoxStyle.Critical) : Return
        PresManager.AdminHome.ShowDialog()
        basePOSPreferences.ResetTimer()
    End Sub

    Private Sub btnLogOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLogOff.Click
        PresManager.LogOff()
    End Sub
End Class

''' <summary>
''' Header strip of the back-office screens: one menu entry per header button. A click raises the
''' shared CommonButtonClicked with the button's type, which the screen handlers open.
''' </summary>
Public Class CommonHeader
    Inherits UserControl

    Public Shared Event CommonButtonClicked(ByVal Sender As Object, ByVal type As CommonHeaderButtonType)

    Private ReadOnly mnuHeader As New MenuStrip

    Public Sub New()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(CommonHeader))
        Me.BackColor = basePOSPreferences.DefaultBackColor
        mnuHeader.Dock = DockStyle.Fill
        mnuHeader.BackColor = basePOSPreferences.DefaultBackColor
        For t As CommonHeaderButtonType = CommonHeaderButtonType.StationEdit To CommonHeaderButtonType.AddressBook
            Dim item As New POSStripMenuItem
            item.Text = t.ToString()
            item.Tag = t
            item.ForeColor = basePOSPreferences.DefaultForeColor
            If t = CommonHeaderButtonType.ReminderView Then
                item.Name = "remindersTSP"
                item.Image = CType(resources.GetObject("remindersTSP.Image"), Image)
            End If
            AddHandler item.Click, AddressOf Item_Click
            mnuHeader.Items.Add(item)
        Next
        Me.Controls.Add(mnuHeader)
    End Sub

    Private Sub Item_Click(ByVal sender As Object, ByVal e As EventArgs)
        basePOSPreferences.ResetTimer()
        RaiseEvent CommonButtonClicked(sender, CType(CType(sender, ToolStripItem).Tag, CommonHeaderButtonType))
    End Sub
End Class

' Lets the signed-in employee change their numeric code, user name and password, plus two
' per-employee preferences. When shown, it loads the preferences into the check box and radio
' buttons and centres a frmMaster host. On SaveClose it checks the old code, writes the new values
' to CurrentUser and saves, putting the old credentials back if anything throws.
Imports Dramelio.Common
Imports Dramelio.Model.Employees
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Public Class EmployeeSettings 
    Private Sub EmployeeSettings_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        If Val(txtOldCode.Text) <> CurrentUser.Code Then
            GAMsgBox.ShowMsgbox("Invalid Old Code ,try again ", MsgBoxStyle.Critical)
            ' Clearing DialogResult together with Cancel keeps the parent dialog open so the user
            ' can correct the entry.
            ParentForm.DialogResult = Windows.Forms.DialogResult.None
            Cancel = True
            Exit Sub
        End If
        ' Val reads only a leading number, so "", "abc" and "-5" all give zero or less and are
        ' rejected, while "12ab" is accepted as 12.
        If Val(txtNewCode.Text) <= 0 Then
            GAMsgBox.ShowMsgbox("Code Must Be greater then zero and only numerical values ", MsgBoxStyle.Critical)
            ParentForm.DialogResult = Windows.Forms.DialogResult.None
            Cancel = True
            Exit Sub
        End If
        ' Only the three credentials are snapshotted, so the settings written below are not
        ' reverted if Save fails.
        Dim oldCode = CurrentUser.Code
        Dim oldUserName = CurrentUser.UserName
        Dim oldPassword = CurrentUser.Password
        Try
            CurrentUser.Code = Val(txtNewCode.Text)
            CurrentUser.UserName = txtUserName.Text
            CurrentUser.Password = txtPassword.Text
            If chkClosing.Checked = True Then
                CurrentUser.SetSettingValue("UseChangeWindow", 1)
            Else
                CurrentUser.SetSettingValue("UseChangeWindow", 0)
            End If
            If rdFlpLeft.Checked = True Then
                CurrentUser.SetSettingValue("ItemsAlign", 0)
            Else
                CurrentUser.SetSettingValue("ItemsAlign", 1)
            End If
            CurrentUser.Save()
            ' Reached only after Save returns without an exception.
            CommonPOSTools.RaiseLoggOffTimerChanged(Me, True)
        Catch ex As Exception
            CurrentUser.Code = oldCode
            CurrentUser.UserName = oldUserName
            CurrentUser.Password = oldPassword
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            ParentForm.DialogResult = Windows.Forms.DialogResult.None
            Cancel = True
        End Try

    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub EmployeeSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires on hiding, and reloading then would be wasted.
        If Not Visible Then Exit Sub
        ' A missing setting defaults to 1 (closing window on) and a missing ItemsAlign defaults to
        ' 0 (left).
        If CurrentUser.EmployeeSettings.GetValue("UseChangeWindow", 1) = 1 Then
            chkClosing.Checked = True
        Else
            chkClosing.Checked = False
        End If
        If CurrentUser.EmployeeSettings.GetValue("ItemsAlign", 0) = 0 Then
            rdFlpLeft.Checked = True
        Else
            rdFlpRight.Checked = True
        End If
        Dim FF As Form = FindForm()
        If FF IsNot Nothing AndAlso TypeOf FF Is frmMaster Then
            frmMaster.CenterForm(FF)
        End If

    End Sub

    Private Sub rdFlpLeft_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdFlpLeft.Click, rdFlpRight.Click
     
    End Sub
End Class

' Collects a card expiry month and year from two combo boxes that start on placeholder entries,
' then hides the hosting form with OK once both are real, or with Cancel.
Imports System.Windows.Forms
Imports Dramelio.POS.UI.Forms

Public Class CreditCardDataEntry

    Public Sub New()
        InitializeComponent()
        cboYear.Items.Add("Year")
        cboMonth.Items.Insert(0, "Month")
        cboMonth.SelectedIndex = 0
        cboYear.SelectedIndex = 0

        ' Lists thirteen years, the current year and the next twelve.
        For I As Integer = Today.Year To Today.Year + 12
            cboYear.Items.Add(I.ToString)
        Next

    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        ' Val turns the "Month" or "Year" placeholder into 0, so either one still selected blocks
        ' OK.
        If (Val(cboMonth.SelectedItem) = 0 Or Val(cboYear.SelectedItem) = 0) Then
            GAMsgBox.ShowMsgbox("Please select the month and the year of the credit card expiration date", MsgBoxStyle.Critical)
        Else
            ParentForm.DialogResult = DialogResult.OK
            ParentForm.Hide()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        ParentForm.DialogResult = DialogResult.Cancel
        ParentForm.Hide()
    End Sub

End Class

' Creates a range of gift cards from the entered numbers, amount, limits, minimum subtotal and
' expiry, then closes the hosting form; Cancel just closes it.
Imports Dramelio.POS.UI.Forms

Public Class GiftCardGenerator

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.ParentForm.Dispose()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Dramelio.Payments.GiftCard.CreateGiftCards(txtStartNo.Value, txtEndNo.Value, txtAmount.Value, txtLimitDaily.Value, txtLimitWeekly.Value, txtLimitMonthly.Value, txtLimitYearly.Value, txtMinSubTotal.Value, txtExpireDate.Value)
            GAMsgBox.ShowMsgbox("Gift Cards Created", MsgBoxStyle.Information)
            ' The form closes only after creation succeeds; an exception skips this and leaves the
            ' entered values in place for correction.
            Me.ParentForm.Dispose()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

End Class

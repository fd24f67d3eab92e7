' Three buttons open gift card tools: a blank editor, a bulk generator dialog, or an editor loaded
' with a card number typed on a keypad, and any exception is shown in a message box.
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Public Class GiftCardHome

    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        Try
            Dim giftCardEditor As New GiftCardEditor()
            giftCardEditor.ShowControlInForm()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnCreateBulk_Click(sender As Object, e As EventArgs) Handles btnCreateBulk.Click
        Try
            Dim giftCardGenerator As New GiftCardGenerator
            giftCardGenerator.ShowDialog()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            Dim frm As New frmNumEntry()
            frm.Text = "Enter Card Number"
            ' Cancelling the keypad opens nothing.
            If frm.ShowDialog = MsgBoxResult.Ok Then
                ' Replace is case-sensitive, so the keypad's EnterTitle is stripped only where it
                ' appears in lowercase.
                Dim icardNum As String = frm.KeyPad1.Text.Replace(frm.KeyPad1.EnterTitle.ToLower(), "")
                Dim giftCardEditor As New GiftCardEditor(icardNum)
                giftCardEditor.ShowControlInForm()
            End If

        Catch ex As Exception
            ' The error from the keypad or editor is reported in a box instead of propagating.
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class

' Records a deposit as a journal entry that moves the entered amount from one chosen account to
' another, then closes the hosting form with OK. Both selection handlers must fire before Done, or
' the save is refused.
Imports Dramelio.Financial.Txns

Public Class AccDepositBlk
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Try
            ' Zero means no account was clicked, because both fields start at zero.
            If accTo = 0 Or accFrom = 0 Then
                UI.Forms.GAMsgBox.ShowMsgbox("You have to select the deposit accounts ", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim Je As New JournalEntry()
            ' Crediting the source and debiting the target by the same value keeps the entry
            ' balanced.
            Je.AddCreditTxn(accFrom, Me.DepositValue, GADocumentType.Deposit)
            Je.AddDebitTxn(accTo, Me.DepositValue, GADocumentType.Deposit)
            Je.Save()

            ' Setting the result before disposing lets the caller see OK.
            Me.ParentForm.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.ParentForm.Dispose()
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Public ReadOnly Property DepositValue() As Decimal
        Get
            Return Me.kpValue.Value
        End Get
    End Property

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private accTo As Integer
    Private accFrom As Integer

    Private Sub selTo_ItemClick(ByVal sender As System.Object, ByVal ItemID As Integer) Handles selTo.ItemClick
        accTo = ItemID
    End Sub

    Private Sub selFrom_ItemClick(ByVal sender As System.Object, ByVal ItemID As Integer) Handles selFrom.ItemClick
        accFrom = ItemID
    End Sub
End Class

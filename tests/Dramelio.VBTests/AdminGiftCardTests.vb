Imports Dramelio.Payments
Imports Dramelio.POS.Controls.Admin.UI
Imports Xunit

''' <summary>
''' Gift cards issued in bulk from the admin center (008 GiftCardGenerator).
''' </summary>
<Collection("db")>
Public Class AdminGiftCardTests

    ''' <summary>
    ''' Sets the start number, end number, amount and an expiry one year ahead, then clicks Ok. The
    ''' "Ok" answer is queued before the click so that the message the click raises is answered. The
    ''' form is returned still open, and the caller's Using block disposes it.
    ''' </summary>
    Private Shared Function Generate(ByVal first As Long, ByVal last As Long, ByVal amount As Decimal) As Form
        Dim gen As New GiftCardGenerator
        Dim f As Form = ShowOnForm(gen)
        AdminAccountingTests.Part(Of Dramelio.POS.UI.POSLabel)(gen, "txtStartNo").Value = first
        AdminAccountingTests.Part(Of Dramelio.POS.UI.POSLabel)(gen, "txtEndNo").Value = last
        AdminAccountingTests.Part(Of Dramelio.POS.UI.POSLabel)(gen, "txtAmount").Value = amount
        AdminAccountingTests.Part(Of Dramelio.POS.UI.DateScroller)(gen, "txtExpireDate").Value = Today.AddYears(1)
        AdminAccountingTests.AnswerNextMessage("Ok")
        Raise(AdminAccountingTests.Part(Of Control)(gen, "btnOk"), "OnClick", EventArgs.Empty)
        Return f
    End Function

    <Fact>
    Public Sub GeneratedCardsCarryTheAmountAndABackwardRangeIsRefused()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' Next(1, 90000000) excludes its upper bound, so card numbers start between
                ' 700000001 and 789999999. This makes it unlikely that a run meets numbers left in
                ' the shared database by earlier runs. For example, first = 700000005 issues cards
                ' 700000005 through 700000007.
                Dim first As Long = 700000000L + New Random().Next(1, 90000000)
                Using f As Form = Generate(first, first + 2, 40D)
                End Using
                For n As Long = first To first + 2
                    Assert.Equal(40D, New GiftCard(CStr(n)).OpenBalance)
                Next

                ' The start is 20 and the end only 10, so the range runs backward. The check at
                ' first + 10 expects GiftCardID 0, which the test reads as no card issued for that
                ' number.
                Using f As Form = Generate(first + 20, first + 10, 15D)
                    Assert.Equal(0, New GiftCard(CStr(first + 10)).GiftCardID)
                End Using
            End Sub)
    End Sub
End Class

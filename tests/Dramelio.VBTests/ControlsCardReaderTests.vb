Imports Dramelio.Controls
Imports Xunit

Public Class ControlsCardReaderTests

    <Fact>
    Public Sub SwipedTracksGiveCardNumberNameAndExpiry()
        Dim e As New CardReaderEventArgs("%B4111111111111111^DOE/JOHN^25121010000000000000?;4111111111111111=25121010000000000000?")
        Assert.Equal("4111111111111111", e.CreditCardNumber)
        Assert.Equal("DOE", e.LastName)
        Assert.Equal("JOHN", e.FirstName)
        Assert.Equal(2025, e.ExpirationDate.Year)
        Assert.Equal(12, e.ExpirationDate.Month)
    End Sub

    <Fact>
    Public Sub MalformedSwipeIsRefused()
        Assert.ThrowsAny(Of Exception)(Function() New CardReaderEventArgs("??"))
    End Sub
End Class

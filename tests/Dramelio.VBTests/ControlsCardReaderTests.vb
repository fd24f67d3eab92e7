Imports Dramelio.Controls
Imports Xunit

Public Class ControlsCardReaderTests

    ''' <summary>
    ''' A keyboard-wedge reader types the swipe into the form, ending with Enter.
    ''' </summary>
    Private Shared Sub Swipe(ByVal f As Form, ByVal tracks As String)
        For Each ch As Char In tracks & ChrW(13)
            Raise(f, "OnKeyPress", New KeyPressEventArgs(ch))
        Next
    End Sub

    <Fact>
    Public Sub TypedSwipeGivesCardDataAndABadTrackIsRefused()
        OnUiThread(Sub()
                Dim cr As New CardReader
                Dim swiped As New List(Of CardReaderEventArgs), errors As New List(Of String)
                AddHandler cr.CardSwiped, Sub(raw, e) swiped.Add(e)
                AddHandler cr.CardError, Sub(msg) errors.Add(msg)
                Using f As Form = ShowOnForm(cr)
                    cr.Invalidate()
                    Application.DoEvents()
                    Swipe(f, "%B4111111111111111^DOE/JOHN^4912101000?;4111111111111111=4912101000?")
                    Swipe(f, "%B^DOE/JOHN^4912?;=4912?")

                    Dim e As CardReaderEventArgs = Assert.Single(swiped)
                    Assert.Equal("4111111111111111", e.CreditCardNumber)
                    Assert.Equal("DOE", e.LastName)
                    Assert.Equal("JOHN", e.FirstName)
                    Assert.Equal(New Date(2049, 12, 31), e.ExpirationDate)
                    Assert.Single(errors)
                    ' Neither a swipe with no card number nor one with an empty track 1 puts the tracks
                    ' in the message, which the reader also writes to its log.
                    Swipe(f, "%B?;4111111111111111=4912101000?")
                    Assert.Equal(2, errors.Count)
                    Assert.DoesNotContain("DOE/JOHN", errors(0))
                    Assert.DoesNotContain("4111111111111111", errors(1))

                    Swipe(f, "%B6011111111111117^DOE/JOHN^4912101000?;6011111111111117=4912101000?")
                    Assert.Equal(CardReader.CreditCardType.Discover, swiped(1).CreditCardType)
                    Swipe(f, "%B3530111333300000^DOE/JOHN^4912101000?;3530111333300000=4912101000?")
                    Assert.Equal(CardReader.CreditCardType.JCB, swiped(2).CreditCardType)
                    ' A read error on both tracks leaves no segment after the ';': a bad track, not an index error.
                    Swipe(f, "%E?")
                    Assert.Equal("Error reading creadit card, Invalid track 1 data", errors(2))

                    ' A reader closed while its form stays open lets go of the form's keys.
                    cr.Dispose()
                    Swipe(f, "%B4111111111111111^DOE/JOHN^4912101000?;4111111111111111=4912101000?")
                    Assert.Equal(3, swiped.Count)
                    Assert.False(f.KeyPreview)
                End Using
            End Sub)
    End Sub
End Class

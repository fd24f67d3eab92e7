Imports Dramelio.Controls
Imports Dramelio.Data
Imports Dramelio.Data.Common
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Xunit

''' <summary>
''' Preferences and the list picker against the SQL Server stand-in (stubs/SqlServer/start.sh);
''' POS_CONNECTION_STRING holds the connection string it prints. Each run works in a fresh company.
''' </summary>
Public Class PosUiDatabaseTests

    ''' <summary>
    ''' A new instance is made for each test, so each test gets its own company number, drawn from
    ''' 100000 to 899999 because the upper bound of Next is exclusive.
    ''' </summary>
    Private ReadOnly company As Integer = New Random().Next(100000, 900000)

    Public Sub New()
        ' Both connection strings and the company are set here, before any preference or price
        ' list is read, because the tests below reach the database only through these shared
        ' settings.
        DataCon.ConnectionString = Environment.GetEnvironmentVariable("POS_CONNECTION_STRING")
        Assert.False(String.IsNullOrEmpty(DataCon.ConnectionString), "POS_CONNECTION_STRING is not set")
        Dramelio.Common.Services.ConnectionString = DataCon.ConnectionString
        Dramelio.Common.Services.CurrentCompanyID = company
    End Sub

    <Fact>
    Public Sub PreferenceIsSavedForTheCompanyAndAMissingOneGivesItsDefault()
        ' No header has been saved for the new company, so the default text comes back.
        Assert.Equal("Welcome to...", basePOSPreferences.PrintHeader1)
        basePOSPreferences.PrintFooter1 = "Thank you"
        ' Reading the value through PrefItem under "Check Footer 1" for the current company shows
        ' that setting the property stored it for that company.
        Assert.Equal("Thank you", PrefItem.getValue("Check Footer 1", Dramelio.Common.Services.CurrentCompanyID).Value)
    End Sub

    <Fact>
    Public Sub SelectorListsThePriceListsAndReportsThePickedOne()
        OnUiThread(Sub()
                ' The company number in the name makes this price list's button the only one with
                ' that caption.
                Dim pl As New Dramelio.Pricing.PriceList With {.Name = "PL" & company}
                pl.Save()
                Dim sel As New SelectorV3 With {.Type = SelectionListType.PriceList, .SelType = SelectionType.One, .Size = New Size(400, 300)}
                ' -2 can't be a saved ID, so if ItemClick never fires the assertion below fails
                ' instead of passing on a default of 0.
                Dim picked As Integer = -2
                AddHandler sel.ItemClick, Sub(s, id) picked = id
                Using f As Form = ShowOnForm(sel)
                    ' Raising OnClick on the button with the list's name acts as the tap; the
                    ' event argument and ItemID must then both equal the saved ID.
                    Raise(FindAll(Of gRadioButton)(sel).First(Function(b) b.Text = pl.Name), "OnClick", EventArgs.Empty)
                    Assert.Equal(pl.PriceListID, picked)
                    Assert.Equal(pl.PriceListID, sel.ItemID)
                End Using
            End Sub)
    End Sub
End Class

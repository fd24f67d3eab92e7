Imports Dramelio.Catalog
Imports Dramelio.Pricing
Imports Dramelio.POS.Controls.Admin.UI
Imports Xunit

''' <summary>
''' Item prices on a price list set in the price manager (008) against the SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminPriceTests

    <Fact>
    Public Sub APriceEnteredForAnItemOfAPriceListIsSaved()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim item As New LineItem With {.Name = "pm" & Guid.NewGuid.ToString("N").Substring(0, 6), .BasePrice = 10, .Type = LineItemType.NonInventoryItem}
                item.Save()
                Dim pl As New PriceList With {.Name = "happy hour", .AssignedTo = PriceListAssignType.Everyone}
                pl.Items.Add(New PriceListItem With {.ItemID = item.ID, .PriceFactor = 10})
                pl.Save()
                ' The default list is loaded too and may not change: saving leaves it alone.
                Call New PriceList With {.Name = "regular", .AssignedTo = PriceListAssignType.DefaultPriceList}.Save()

                Dim pm As New PriceManager
                Using f As Form = ShowOnForm(pm)
                    AdminAccountingTests.Part(Of Dramelio.POS.Controls.SelectorBLK)(pm, "SelectorBLK1").butn_clicked(New Button With {.Tag = pl.PriceListID}, EventArgs.Empty)
                    AdminAccountingTests.EnterNextNumber(8.5D)
                    Raise(AdminAccountingTests.Part(Of DataGridView)(pm, "PosDataGrid1"), "OnCellClick", New DataGridViewCellEventArgs(3, 0))
                    Raise(AdminAccountingTests.Part(Of Control)(pm, "btnSaveClose"), "OnClick", EventArgs.Empty)
                End Using
                Assert.Equal(8.5D, New PriceList(pl.PriceListID, True).Items.Single.PriceFactor)
            End Sub)
    End Sub

    <Fact>
    Public Sub ATableTypePickedForAMinChargeIsTheOneSaved()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim pl As New PriceList With {.Name = "mc" & Guid.NewGuid.ToString("N").Substring(0, 6), .AssignedTo = PriceListAssignType.Everyone}
                pl.MinCharges.Add(New PriceListMinCharge With {.TableType = Dramelio.TableType.DinnerInHouse, .MinCharge = 5})
                pl.Save()
                Dim pm As New PriceManager
                Using f As Form = ShowOnForm(pm)
                    AdminAccountingTests.Part(Of Dramelio.POS.Controls.SelectorBLK)(pm, "SelectorBLK1").butn_clicked(New Button With {.Tag = pl.PriceListID}, EventArgs.Empty)
                    ' Mono's BindingSource drops the designer's MinCharges member when its list source is set after
                    ' it, so the min charges of the list picked are bound here as the designer binds them.
                    Dim field = Function(name As String) DirectCast(GetType(PriceManager).GetField("_" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pm), BindingSource)
                    field("MinChargesBindingSource").DataSource = DirectCast(field("PriceListBindingSource").Current, PriceList).MinCharges
                    ' A type listed after the entry the combo leaves out.
                    AdminAccountingTests.Part(Of ComboBox)(pm, "cboTblType").SelectedItem = Dramelio.TableType.Delivery.ToString()
                    Raise(AdminAccountingTests.Part(Of Control)(pm, "btnSaveClose"), "OnClick", EventArgs.Empty)
                End Using
                Assert.Equal(Dramelio.TableType.Delivery, New PriceList(pl.PriceListID, True).MinCharges.Single.TableType)
            End Sub)
    End Sub
End Class

Imports Dramelio.Catalog
Imports Dramelio.Inventory
Imports Xunit

''' <summary>
''' Receiving and paying vendor bills and adjusting stock in the admin center against the SQL
''' Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminInventoryTests

    ''' <summary>
    ''' The empty bill is settled first, so its refusal is proven while the vendor still has no
    ''' bill. The line is then added as quantity 3 at 4.00 and paid at once, which leaves exactly
    ''' one bill for this vendor today.
    ''' </summary>
    <Fact>
    Public Sub AReceivedBillKeepsItsItemsPayingItNowSettlesItAndAnEmptyOneIsRefused()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' A six-character suffix from a new Guid keeps the vendor distinct from rows left
                ' by other runs. The lookups below filter on this vendor's VendorID.
                Dim vendor As New Vendor With {.Name = "v" & Guid.NewGuid.ToString("N").Substring(0, 6)}
                vendor.Save()
                Dim item As New LineItem With {.Name = "flour" & Guid.NewGuid.ToString("N").Substring(0, 4), .BasePrice = 1, .Type = LineItemType.NonInventoryItem}
                item.Save()
                ' A bank system account is created so that paying now has an account to offer.
                AdminAccountingTests.NewSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.BankAccount)

                Dim blk As New Dramelio.POS.Controls.ReceivedBillBlock(vendor.VendorID, Today)
                Using f As Form = ShowOnForm(blk)
                    ' An empty bill is refused with a message.
                    AdminAccountingTests.AnswerNextMessage("OK")
                    Raise(AdminAccountingTests.Part(Of Control)(blk, "btnSettleCustom"), "OnClick", EventArgs.Empty)
                    Assert.Empty(Bills.GetBills(Today, Today).Cast(Of Bill).Where(Function(b) b.VendorID = vendor.VendorID))
                    ' Three at 4.00 each on the line's number pad.
                    AdminAccountingTests.EnterNextNumber(3D, 4D)
                    AdminAccountingTests.Part(Of Dramelio.POS.Controls.POSTabSelectorScroller)(blk, "ItemsMenuBlock1").LineItem_Hit(Nothing, item.ID)
                    ' Pay it now, from the first paying account offered.
                    AdminAccountingTests.AnswerNextMessage("Yes")
                    ' The payment form's handler is registered before the settle click that opens
                    ' it. It saves with the account the form preselects.
                    AdminAccountingTests.WhenShown(Of Dramelio.POS.UI.Forms.SpecialEntryBlock)(Sub(pay) Raise(AdminAccountingTests.Part(Of Control)(pay, "btnSave"), "OnClick", EventArgs.Empty))
                    Raise(AdminAccountingTests.Part(Of Control)(blk, "btnSettleCustom"), "OnClick", EventArgs.Empty)
                End Using

                Dim bill As Bill = Bills.GetBills(Today, Today).Cast(Of Bill).Single(Function(b) b.VendorID = vendor.VendorID)
                Assert.Equal(3D, bill.BillItems.Cast(Of BillItem).Single.Qty)
                ' Only a lower bound is checked: 3 × 4.00 = 12.
                Assert.True(bill.NetTotal >= 12D)
                ' An unpaid amount of zero shows that the immediate payment covered the whole
                ' bill.
                Assert.Equal(0D, bill.UnPaidAmount)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnItemsBalanceSetBeforeItsLabelIsShownIsWrittenOnTheScreensThread()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim item As New LineItem With {.Name = Unique("salt"), .BasePrice = 1, .Type = LineItemType.InventoryItem}
                item.Save()
                ' As a bill line's options form sets it, before the label has a handle.
                Dim lbl As New Dramelio.POS.Controls.Admin.ItemBalanceLabel
                ' A concurrent bag is used because the handler records whichever thread raises
                ' TextChanged, and that may not be this one.
                Dim writers As New Concurrent.ConcurrentBag(Of Integer)
                AddHandler lbl.TextChanged, Sub() writers.Add(Threading.Thread.CurrentThread.ManagedThreadId)
                lbl.ItemID = item.ID
                ' The pause lets any background load of the balance finish before the label has a
                ' handle. Its write must still land on the screen's thread.
                Threading.Thread.Sleep(2000)
                Using f As Form = ShowOnForm(lbl)
                    ' Polls until the label shows the balance read back from the database.
                    AdminReportTests.WaitFor(Function() lbl.Text = "On Hand Qty: " & LineItem.GetItemBalance(item.ID))
                End Using
                ' Every recorded write must come from the thread running the test, which is the UI
                ' thread.
                Assert.All(writers, Sub(t) Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, t))
            End Sub)
    End Sub
    <Fact>
    Public Sub AUnitSavedAfterTheItemEditorWasOpenedIsOfferedByIt()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Call New Category With {.Name = Unique("c"), .Code = Unique("k"), .Type = CategoryType.Symbol}.Save()
                ' The first call opens the editor before the unit exists. The second call, after
                ' the save, must refresh the unit list of the pooled editor rather than keep the
                ' stale one.
                Dramelio.POS.Controls.POSTools.ShowItemEditor(0, Nothing, False)
                Dim um As New UnitMeasure With {.Name = Unique("g"), .BaseUnitCount = 1, .Unit = 1}
                um.Save()
                ' The editors are pooled: the next item is opened in the same editor.
                Dim ed = Dramelio.POS.Controls.POSTools.ShowItemEditor(0, Nothing, False)
                Dim units = DirectCast(AdminAccountingTests.Part(Of ComboBox)(ed, "cboUM").DataSource, BindingSource).List
                Assert.Contains(um.Name, units.Cast(Of UnitMeasure).Select(Function(u) u.Name))
            End Sub)
    End Sub

    <Fact>
    Public Sub AStockCountNeedsAReasonAndBecomesTheItemsBalance()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim wh As New Warehouse With {.Name = "wh" & Guid.NewGuid.ToString("N").Substring(0, 6), .Code = Guid.NewGuid.ToString("N").Substring(0, 6)}
                wh.Save()
                Dim item As New LineItem With {.Name = "sugar" & Guid.NewGuid.ToString("N").Substring(0, 4), .BasePrice = 1, .Type = LineItemType.InventoryItem}
                item.Save()

                Dim blk As New Dramelio.POS.Controls.Admin.UI.invAdjustmentBlock
                Using f As Form = ShowOnForm(blk)
                    ' The warehouse is set after the block is shown, and the grid's rows are then
                    ' those of this warehouse.
                    blk.CurrentWarehouseID = wh.WareHouseID
                    Dim grid = AdminAccountingTests.Part(Of DataGridView)(blk, "gvAdj")
                    ' Kept as a function so that the row is looked up again after the adjustment,
                    ' in case the grid rebinds and the row's index changes.
                    Dim row = Function() grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(DirectCast(r.DataBoundItem, DataRowView)("ID")) = item.ID)
                    AdminAccountingTests.WhenShown(Of Dramelio.POS.Controls.Admin.InventoryAdjItem)(
                        Sub(adj)
                            AdminAccountingTests.Part(Of NumericUpDown)(adj, "NumericUpDown1").Value = 12
                            ' No reason given: refused with a message, the count stays open.
                            AdminAccountingTests.AnswerNextMessage("OK")
                            Raise(AdminAccountingTests.Part(Of Control)(adj.FindForm, "btnOk"), "OnClick", EventArgs.Empty)
                            AdminAccountingTests.Part(Of Control)(adj, "txtAdjreson").Text = "counted"
                            Raise(AdminAccountingTests.Part(Of Control)(adj.FindForm, "btnOk"), "OnClick", EventArgs.Empty)
                        End Sub)
                    ' A click on the last column opens the adjustment item. Its handler was
                    ' registered just above and runs both the refused OK and the accepted OK.
                    Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(grid.Columns.Count - 1, row().Index))
                    Assert.Equal(12D, CDec(DirectCast(row().DataBoundItem, DataRowView)("Onhand")))
                End Using

                ' The item status report of the warehouse shows the count.
                Dim status As New Dramelio.POS.Controls.Admin.UI.invItemsStatus
                Using f As Form = ShowOnForm(status)
                    Dim grid = AdminAccountingTests.Part(Of DataGridView)(status, "gvItemsBalance")
                    ' A button tagged with the warehouse ID stands for the user picking that
                    ' warehouse. The grid fills later, hence the wait.
                    AdminAccountingTests.Part(Of Dramelio.POS.Controls.SelectorBLK)(status, "SelectorBLK1").butn_clicked(New Button With {.Tag = wh.WareHouseID}, EventArgs.Empty)
                    AdminReportTests.WaitFor(Function() grid.Rows.Count > 0)
                    Dim line = DirectCast(Assert.Single(grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(DirectCast(r.DataBoundItem, DataRowView)("Name")) = item.Name).DataBoundItem, DataRowView)
                    Assert.Equal(12D, CDec(line("Onhand")))
                End Using
            End Sub)
    End Sub
End Class

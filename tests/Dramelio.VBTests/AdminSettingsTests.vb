Imports System.ComponentModel
Imports Dramelio.Common
Imports Dramelio.POS.Controls.Admin.UI
Imports Xunit

''' <summary>
''' Company info and preferences saved from the preferences panel (008 CompanyInfoBLK) against the
''' SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminSettingsTests

    <Fact>
    Public Sub CompanyInfoAndReportPreferencesEditedInTheGridAreSaved()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' A random phone number makes the saved value differ from that of any earlier run.
                Dim phone As String = "555-" & New Random().Next(1000, 9999)
                ' This till's receipt printer, which the grid shows among the machine settings.
                Dim receipts As New Dramelio.Catalog.Station With {.StationName = "r" & phone, .PrinterPath = "receipts", .LineWidth = 40}
                receipts.Save()
                ' Makes the station this machine's receipt station, so the grid shows it among the
                ' machine settings.
                thisMachineSettings.RecieptStationID = receipts.StationID
                Dim blk As New CompanyInfoBLK
                Using f As Form = ShowOnForm(blk)
                    ' The phone is typed on the keyboard that a tap on its row opens (the dialog's
                    ' modal loop reloads the grid under Mono); the rest as a grid edit does it.
                    Dim grid = AdminAccountingTests.Part(Of PropertyGrid)(blk, "pgrid")
                    Dim info As Object = grid.SelectedObject
                    ' The grid's property descriptors read and write the object's values the same
                    ' way a grid edit does.
                    Dim props = TypeDescriptor.GetProperties(info)
                    ' Both flags are set opposite to their current state, so the save must change
                    ' each of them for the assertions to pass.
                    Dim showBar As Boolean = Not CBool(props("ShowBarTables").GetValue(info))
                    Dim showCustom1 As Boolean = Not Dramelio.POS.Reporting.POSReporter.GetReportTableTypes().Contains(Dramelio.TableType.Custom1Table)
                    Dim root As GridItem = grid.SelectedGridItem
                    ' Climbs from the selected item up to the grid's root.
                    While root.Parent IsNot Nothing : root = root.Parent : End While
                    ' Answers the keyboard dialog with the phone number and OK before the tap
                    ' opens it.
                    AdminAccountingTests.WhenShown(Of Dramelio.POS.UI.Forms.frmKeyboardEntry)(Sub(k)
                                                                                                 k.Value = phone
                                                                                                 k.DialogResult = DialogResult.OK
                                                                                             End Sub)
                    ' Properties sit two levels below the root, under their categories. Single
                    ' fails unless exactly one row is labelled Phone, and selecting that row opens
                    ' the keyboard.
                    grid.SelectedGridItem = root.GridItems.Cast(Of GridItem).SelectMany(Function(c) c.GridItems.Cast(Of GridItem)).Single(Function(r) r.Label = "Phone")
                    props("ShowBarTables").SetValue(info, showBar)
                    props("ShowCustom1Tables").SetValue(info, showCustom1)
                    blk.PreformSaveClose(False)

                    Assert.Equal(phone, New Dramelio.Common.AddressBook(-1, ContactInfoType.Business, AddressType.Business, Nothing).Phone)
                    ' MainReportTypes is saved as a comma-separated list of table type numbers.
                    ' Each flag must match whether its type's number is in that list.
                    Dim saved = CStr(Dramelio.Data.Common.PrefItem.getValue("MainReportTypes", Services.CurrentCompanyID).Value).Split(","c)
                    Assert.Equal(showBar, saved.Contains(CStr(CInt(Dramelio.TableType.BarTable))))
                    Assert.Equal(showCustom1, saved.Contains(CStr(CInt(Dramelio.TableType.Custom1Table))))
                End Using
            End Sub)
    End Sub
End Class

''' <summary>
''' A payment method added in the accounting settings' list while the program runs.
''' </summary>
<Collection("pos")>
Public Class AdminPaymentMethodTests

    <Fact>
    Public Sub AMethodAddedThroughAddNewMethodIsOfferedByAPaymentScreenShownBefore()
        Run(Sub()
                Dim name = Unique("pm")
                Dim tbl = NewTable(Dramelio.TableType.DinnerInHouse, 7)
                ' Answers the number entry that opening the table shows: it types 1 and presses
                ' enter.
                WhenOpen(Of Dramelio.POS.UI.Forms.frmNumEntry)(Sub(ne)
                                                                   KeyOf(Of Dramelio.Controls.gKeyboardButton)(ne.KeyPad1, "1").PerformClick()
                                                                   Raise(KeyOf(Of Dramelio.Controls.gKeyboardButton)(ne.KeyPad1, "enter"), "OnClick", EventArgs.Empty)
                                                               End Sub)
                Click(ButtonOf(tbl))
                Dim th = Holder()
                ' Picks the category, then the item, then sends the order, and reopens the table
                ' to settle it.
                Click(FindAll(Of Dramelio.POS.Controls.CategoryButton)(th).Single(Function(c) c.CategoryID = MenuItem.CategoryID))
                Click(FindAll(Of Dramelio.POS.Controls.ItemButton)(th).Single(Function(b) b.ItemID = MenuItem.ID))
                Click(Named(Of Button)(th, "btnSend"))
                Click(ButtonOf(tbl))
                ' Clicks the Settle button that is visible in the navigator bar.
                Dim settle = Sub() Click(FindAll(Of Button)(DirectCast(th.NavigatorBar, Control)).First(Function(b) b.Visible AndAlso b.Text = "Settle"))
                Dim offered = Function() FindAll(Of Button)(th.MultiPMTControl).Any(Function(b) b.Text = name)
                settle()
                ' Before the method is added, the payment screen offers no button with its name.
                ' The screen is then cancelled.
                Assert.False(offered())
                Click(Named(Of Control)(th.MultiPMTControl, "btnCancel"))

                Dim gs As New Dramelio.POS.Controls.GASettings With {.loadPayment = True}
                Using f As Form = ShowOnForm(gs)
                    gs.ReLoad()
                    ' Finds the row whose text is "Add New Method". A click on its column 2 opens
                    ' the payment option dialog.
                    Dim row = gs.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(DirectCast(r.DataBoundItem, Dramelio.Templates.ItemObject).theValue2) = "Add New Method").Index
                    ' The handler names the new method, sets its payment type and saves it, before
                    ' the click opens the dialog.
                    AdminAccountingTests.WhenShown(Of Dramelio.POS.Controls.Admin.PaymentOptionBLK)(Sub(p)
                                                                                                     p.PMTOption.Name = name
                                                                                                     p.PMTOption.PaymentType = Dramelio.Payments.PaymentOptionType.MoneyOrder
                                                                                                     p.PreformSaveClose(False)
                                                                                                 End Sub)
                    Raise(gs, "OnCellClick", New DataGridViewCellEventArgs(2, row))
                End Using
                ' Settling again shows the new method without the program being restarted.
                settle()
                Assert.True(offered())
                ' No message may have been shown during the whole run.
                Assert.Empty(Messages)
            End Sub)
    End Sub
End Class

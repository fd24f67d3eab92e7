Imports Dramelio.Catalog
Imports Dramelio.Controls
Imports Dramelio.POS.Controls
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI.Forms
Imports Xunit

''' <summary>
''' Checks taken at a table through the order screen: open, add from the menu, split,
''' merge and settle, as the home screen's table layout reaches them.
''' </summary>
<Collection("pos")>
Public Class PosOrderTests

    ''' <summary>
    ''' A free table is clicked: the guest count is keyed, and the order screen opens on the new check.
    ''' </summary>
    Private Shared Function OpenTable(ByVal tbl As Table, ByVal guests As String) As TableHolder4
        ' WhenOpen is armed before the click because the click opens the number entry modally and
        ' does not return until it closes. The timer keeps ticking inside that modal loop and
        ' answers it.
        KeyNextGuestCount(guests)
        ' ButtonOf reloads the layout first, so a table saved moments ago already has its button.
        ' Click raises OnClick and then pumps messages.
        Click(ButtonOf(tbl))
        ' Holder needs exactly one visible frmTableHolder form; Single throws if the click opened
        ' none or left two up.
        Return Holder()
    End Function

    ''' <summary>
    ''' The guest count that the next number entry asks for is keyed and entered.
    ''' </summary>
    Private Shared Sub KeyNextGuestCount(ByVal guests As String)
        ' The handler runs on the first visible frmNumEntry a polling timer finds. Any exception
        ' it throws goes to Messages and the dialog is hidden, so the later Assert.Empty(Messages)
        ' checks fail.
        WhenOpen(Of frmNumEntry)(Sub(ne)
                                     ' The guest string is looked up whole, as the caption of one
                                     ' key, so callers pass a count that has a key of its own
                                     ' ("1", "2", "3").
                                     KeyOf(Of gKeyboardButton)(ne.KeyPad1, guests).PerformClick()
                                     ' Enter goes through the key's OnClick; entering ends the
                                     ' dialog, which lets the blocked table click go on to the
                                     ' order screen.
                                     Raise(KeyOf(Of gKeyboardButton)(ne.KeyPad1, "enter"), "OnClick", EventArgs.Empty)
                                 End Sub)
    End Sub

    ''' <summary>
    ''' Send clicks the screen's send button and then reloads the check from the database by its ID.
    ''' The returned order is what was stored, not the screen's own copy.
    ''' </summary>
    Private Shared Function Send(ByVal th As TableHolder4) As POSOrder
        Click(Named(Of Button)(th, "btnSend"))
        Return POSOrderDataSource.Load(th.CurrentJob.ID)
    End Function

    ''' <summary>
    ''' A table whose check got the menu items and was sent to the kitchen; the table is opened on it
    ''' again (sending goes back to the tables).
    ''' </summary>
    Private Shared Function Order(ByVal column As Integer, ByVal ParamArray items As LineItem()) As TableHolder4
        ' Each table is a new row at row 0 of the given column, with a unique name. Tests reuse
        ' columns, so a button is found by TableID and not by cell.
        Dim tbl = NewTable(Dramelio.TableType.DinnerInHouse, column)
        Dim th = OpenTable(tbl, "1")
        ' The test menu's category is opened first, because item buttons are only listed for the
        ' open category.
        Click(FindAll(Of CategoryButton)(th).Single(Function(c) c.CategoryID = MenuItem.CategoryID))
        For Each item In items
            ' Items are tapped in the order given; an item passed twice gives two lines.
            Click(FindAll(Of ItemButton)(th).Single(Function(b) b.ItemID = item.ID))
        Next
        ' Sending saves the check and leaves the order screen for the tables.
        Send(th)
        ' Clicking the table again brings the order screen back onto this check. The returned
        ' holder is the same control instance that took the order.
        Click(ButtonOf(tbl))
        Return th
    End Function

    ''' <summary>
    ''' Press takes the first visible button whose caption matches exactly. Hidden buttons with the
    ''' same caption are skipped, so only what a user could tap is pressed.
    ''' </summary>
    Private Shared Sub Press(ByVal parent As Control, ByVal caption As String)
        Click(FindAll(Of Button)(parent).First(Function(b) b.Visible AndAlso b.Text = caption))
    End Sub

    ''' <summary>
    ''' The card transaction log (Admin, Transactions), listing the day's gateway requests.
    ''' </summary>
    Private Shared Function CardLog() As Dramelio.POS.Controls.Admin.CCtxnLog
        ' The log is hosted on a form of its own. Callers dispose log.ParentForm once they are
        ' done with it.
        Dim log As New Dramelio.POS.Controls.Admin.CCtxnLog With {.Dock = DockStyle.Fill}
        ShowOnForm(log)
        Dim period = Named(Of Dramelio.POS.UI.ReporterOptionsV2)(log, "rptOptions")
        ' Searching from today to tomorrow takes in every gateway request made today, whatever its
        ' time of day.
        period.StartDate = Today
        period.EndDate = Today.AddDays(1)
        period.PreformSearch()
        Return log
    End Function

    ''' <summary>
    ''' Pick opens the item's own category and then taps the item. Single throws if either button is
    ''' missing or doubled.
    ''' </summary>
    Private Shared Sub Pick(ByVal th As TableHolder4, ByVal item As LineItem)
        Click(FindAll(Of CategoryButton)(th).Single(Function(c) c.CategoryID = item.CategoryID))
        Click(FindAll(Of ItemButton)(th).Single(Function(b) b.ItemID = item.ID))
    End Sub

    ''' <summary>
    ''' The order panel's Add stores an item without sending it, and a later Send sends the stored
    ''' item together with the one picked after it.
    ''' </summary>
    <Fact>
    Public Sub AddKeepsTheItemsNotYetSentAndSendThenSendsThemWithTheNextOnes()
        Run(Sub()
                Dim th = OpenTable(NewTable(Dramelio.TableType.DinnerInHouse, 5), "1")
                Pick(th, MenuItem)
                ' The order panel's Add stores the pending item on the check without sending it.
                Click(Named(Of Control)(FindAll(Of TableItemsButtons)(th).Single(), "btnAdd"))
                ' After Add the stored check holds just the first item: a check reloaded from the
                ' database already has the pending line.
                Assert.Equal({MenuItem.ID}, POSOrderDataSource.Load(th.CurrentJob.ID).Items.Cast(Of Dramelio.Order.OrderItems.CaseItem).Select(Function(i) i.LineItemID))
                Pick(th, MenuSide)
                Dim saved = Send(th)
                ' Both IDs are sorted before comparing, so the test does not depend on the order
                ' in which the check lists its lines.
                Assert.Equal({MenuItem.ID, MenuSide.ID}.OrderBy(Function(i) i), saved.Items.Cast(Of Dramelio.Order.OrderItems.CaseItem).Select(Function(i) i.LineItemID).OrderBy(Function(i) i))
                ' 14 is MenuItem's 10 plus MenuSide's 4: no line was lost or doubled between Add
                ' and Send.
                Assert.Equal(14D, saved.NetTotal)
                ' Messages gathers message-box texts and caught exceptions. Empty means no box
                ' came up and nothing failed.
                Assert.Empty(Messages)
            End Sub)
    End Sub

    ''' <summary>
    ''' A category saved off the UI thread must not make the order screen rebuild its category
    ''' buttons on that other thread.
    ''' </summary>
    <Fact>
    Public Sub ACategorySavedOnAnotherThreadLeavesTheOrderScreensCategoriesBuiltOnItsThread()
        Run(Sub()
                Dim th = OpenTable(NewTable(Dramelio.TableType.DinnerInHouse, 1), "1")
                ' As the QuickBooks sync saves its "Others" category, on a thread of its own.
                Dim sync As New Threading.Thread(Sub() Call New Category With {.Name = Unique("c"), .Code = Unique("k")}.Save())
                ' The save runs on a plain thread and Join waits for it to finish. Any
                ' notification it posts goes through UiContext to the POS thread.
                sync.Start()
                sync.Join()
                ' DoEvents runs whatever was posted back, so the buttons are checked after any
                ' rebuild has happened.
                Application.DoEvents()
                Dim buttons = FindAll(Of CategoryButton)(th)
                Assert.Contains(buttons, Function(b) b.CategoryID = MenuItem.CategoryID)
                ' InvokeRequired is false only for controls whose handles belong to the calling
                ' thread. Every button must therefore have been made on the POS thread.
                Assert.All(buttons, Sub(b) Assert.False(b.InvokeRequired))
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub APriceListAddedInThePriceManagerAndPricedInTheItemEditorPricesACheckOpenedOnIt()
        ' A price list made in the price manager and given a price in the item editor prices
        ' checks. It does so when picked on the guest keypad and when preset on the table.
        Run(Sub()
                Dim tools As New Dramelio.POS.Controls.Admin.UI.POSAdminTools
                Dim name = Unique("list")
                ' Add New in the price manager, then the new list's name typed in its details.
                Dim pm As New Dramelio.POS.Controls.Admin.UI.PriceManager
                Using f As Form = ShowOnForm(pm)
                    Dim sel = AdminAccountingTests.Part(Of SelectorBLK)(pm, "SelectorBLK1")
                    ' Add New puts another entry captioned "New Price list" into the selector.
                    Click(FindAll(Of Control)(sel).First(Function(b) b.Text.StartsWith("Add New")))
                    ' Earlier runs may have left entries with the same caption. The one with the
                    ' highest numeric Tag is taken as the one just added.
                    Dim added = FindAll(Of Control)(sel).Where(Function(b) b.Text = "New Price list").OrderBy(Function(b) CInt(b.Tag)).Last()
                    ' Selecting the entry loads it into the details tab; the second tab holds its
                    ' name box.
                    sel.butn_clicked(added, EventArgs.Empty)
                    AdminAccountingTests.Part(Of TabControl)(pm, "TabControl1").SelectedIndex = 1
                    Application.DoEvents()
                    AdminAccountingTests.Part(Of Control)(pm, "PosTextBox1").Text = name
                    Click(AdminAccountingTests.Part(Of Control)(pm, "btnSaveClose"))
                End Using
                ' The list is found by its unique name among the lists assigned to everyone.
                ' Single also checks that the save made exactly one.
                Dim list = Dramelio.Pricing.PriceListCollection.GetPriceListByType({Dramelio.Pricing.PriceListAssignType.Everyone}).Single(Function(l) l.Name = name)
                ' The item editor offers the list's price box.
                Dim ed As New ItemEditBlock(MenuSide.ID)
                Using f As Form = ShowOnForm(ed)
                    ' The editor shows one price box per price list, with the list in the box's
                    ' Tag. The new list's box gets 2.5 in place of the base price of 4.
                    FindAll(Of LabelTextBox)(ed).Single(Function(b) b.Tag IsNot Nothing AndAlso DirectCast(b.Tag, Dramelio.Pricing.PriceList).PriceListID = list.PriceListID).Text = "2.5"
                    ed.PreformSaveClose(False)
                End Using
                ' The list is picked on the guest keypad when the table is opened.
                Dim tbl = NewTable(Dramelio.TableType.DinnerInHouse, 6)
                ' Armed before the table click, as the number entry opens modally. The list button
                ' is matched by its Tag holding the PriceListID, then one guest is keyed.
                WhenOpen(Of frmNumEntry)(Sub(ne)
                                             Click(FindAll(Of Control)(FindAll(Of SelectorV3)(ne).Single()).Single(Function(b) b.Tag IsNot Nothing AndAlso CInt(b.Tag) = list.PriceListID))
                                             KeyOf(Of gKeyboardButton)(ne.KeyPad1, "1").PerformClick()
                                             Raise(KeyOf(Of gKeyboardButton)(ne.KeyPad1, "enter"), "OnClick", EventArgs.Empty)
                                         End Sub)
                Click(ButtonOf(tbl))
                Dim th = Holder()
                ' The new check carries the picked list.
                Assert.Equal(list.PriceListID, th.CurrentJob.PriceListID)
                Pick(th, MenuSide)
                ' MenuSide costs 2.5 on this list instead of its base 4, so the sent total is 2.5.
                Assert.Equal(2.5D, Send(th).NetTotal)
                ' A table given the list (Table Layout) opens its check on it with no list picked on the pad.
                Dim own As New Table With {.Name = Unique("t"), .TableType = Dramelio.TableType.DinnerInHouse, .ColumnIndex = 7, .PreferedPriceListID = list.PriceListID}
                own.Save()
                th = OpenTable(own, "1")
                Pick(th, MenuSide)
                Assert.Equal(2.5D, Send(th).NetTotal)
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub ATaxAndAServiceChargeSetInTheChargesPanelAreOnADineInCheck()
        ' Charges created in the charges panel apply to dine-in checks: 10% service and 8% tax on
        ' a 10 item give 11.8.
        Run(Sub()
                ' Each is given a name, a factor and a percentage in its editor; Apply To stays at
                ' its default, the dine-in tables.
                Dim charges As New Dramelio.POS.Controls.Admin.UI.CoCharges
                ' gvCharges lists the charge kinds; clicking a row's third cell opens that kind's
                ' editor.
                Dim grid = AdminAccountingTests.Part(Of DataGridView)(charges, "gvCharges")
                ' IDs are gathered as each charge is saved, so the Finally block deletes exactly
                ' what this test made.
                Dim ids As New List(Of Integer)
                Try
                    Using f As Form = ShowOnForm(charges)
                        ' Each entry holds the grid row's caption, the name to type and the
                        ' percentage.
                        For Each c In {({"Service Charge:", "Service", "10"}), ({"Sales Tax:", "State Tax", "8"})}
                            ' The editor is a modal keyboard form, so its handler is armed before
                            ' the grid click that opens it.
                            WhenOpen(Of Dramelio.POS.UI.Forms.frmControlKeyBoard)(Sub(k)
                                                                 Dim blk = FindAll(Of CaseExpenseTypeBLK)(k).Single()
                                                                 Named(Of Control)(blk, "txtName").Text = c(1)
                                                                 Named(Of Control)(blk, "NumericTextBoxWeltevel1").Text = c(2)
                                                                 Dim calc = Named(Of ComboBox)(blk, "cboCalcType")
                                                                 calc.SelectedItem = Dramelio.Inventory.CalculationType.Precentage.ToString()
                                                                 For Each box In {"txtName", "NumericTextBoxWeltevel1", "cboCalcType"}
                                                                     ' WriteValue pushes each box's text into the bound
                                                                     ' object now. The boxes never lose focus here, and
                                                                     ' saving would otherwise see the old values.
                                                                     Named(Of Control)(blk, box).DataBindings("Text").WriteValue()
                                                                 Next
                                                                 Click(FindAll(Of Button)(k).First(Function(b) b.Visible AndAlso b.Text.Trim = "Save And Close"))
                                                                 ' The ID is read after Save And Close, when the
                                                                 ' saved type has been given one.
                                                                 ids.Add(blk.ExpType.CaseExpenseTypeID)
                                                             End Sub)
                            Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, Dramelio.Templates.ItemObject).theName = c(0))
                            ' Column index 2 on the matched row opens the editor for that charge
                            ' kind.
                            Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(2, row.Index))
                        Next
                    End Using
                    ' The first entry, made from the service-charge row, must be stored as a
                    ' service charge and not as a tax.
                    Assert.Equal(Dramelio.Catalog.CaseExpenseItemType.ServiceCharge, New Dramelio.Order.Expenses.CaseExpenseType(ids(0)).ItemType)
                    Dim th = OpenTable(NewTable(Dramelio.TableType.DinnerInHouse, 8), "1")
                    Pick(th, MenuItem)
                    Dim saved = Send(th)
                    ' Service is 10% of 10 = 1 and tax is 8% of 10 = 0.8. The total 11.8 shows the
                    ' tax is worked on the item price and not on the price plus the charge.
                    Assert.Equal(1D, saved.Expenses.ChargesTotal)
                    Assert.Equal(0.8D, saved.Expenses.TaxesTotal)
                    Assert.Equal(11.8D, saved.NetTotal)
                    Assert.Empty(Messages)
                Finally
                    ' The other tests' dine-in checks are taken without them.
                    For Each id In ids.Where(Function(i) i > 0)
                        Call New Dramelio.Order.Expenses.CaseExpenseType(id).Delete()
                    Next
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub TableOpensOnTheGuestCountAndTakesAnItemWithAModifierFromTheMenu()
        ' A cancelled guest count opens nothing. A count of 2 opens a check that takes an item
        ' with a modifier, and the kitchen ticket lists both.
        Run(Sub()
                Dim item = MenuItem, modifier = MenuModifier
                Dim kitchen As New Station With {.StationName = Unique("k"), .PrinterPath = Unique("kitchen"), .LineWidth = 40}
                kitchen.Save()
                ' Saving the item with the kitchen's StationID sends its lines to that station's
                ' printer.
                item.Save(kitchen.StationID.ToString())
                Dim tbl = NewTable(Dramelio.TableType.DinnerInHouse, 0)
                ' A guest count cancelled opens nothing and leaves the tables refreshing.
                WhenOpen(Of frmNumEntry)(Sub(ne) ne.DialogResult = DialogResult.Cancel)
                Click(ButtonOf(tbl))
                Assert.False(Layout.SuspendBKProcess)
                Dim th = OpenTable(tbl, "2")
                ' The keyed "2" becomes the check's guest count.
                Assert.Equal(2, th.CurrentJob.GuestCount)

                Click(FindAll(Of CategoryButton)(th).Single(Function(c) c.CategoryID = item.CategoryID))
                Click(FindAll(Of ItemButton)(th).Single(Function(b) b.ItemID = item.ID))
                ' The description cell of the new line opens its modifiers.
                Raise(Named(Of DataGridView)(th, "gvItems"), "OnCellClick", New DataGridViewCellEventArgs(2, 0))
                ' The modifier buttons are looked for on the parent form, not inside the holder,
                ' because that is where they appear.
                Click(FindAll(Of Dramelio.POS.UI.SubItemButton)(th.ParentForm).Single(Function(b) b.ItemID = modifier.ID))
                Named(Of Button)(th.ParentForm, "btnOK").PerformClick()
                Dim saved = Send(th)

                ' The modifier is a child of the single line, not a line of its own.
                Dim line = saved.Items.Single()
                Assert.Equal(item.ID, line.LineItemID)
                Assert.Equal(modifier.ID, line.Children.Single().LineItemID)
                ' The modifier's price is in the total, and the kitchen ticket lists both.
                Assert.Equal(11.5D, saved.NetTotal)
                ' The total label shows the amount in the current culture's currency format.
                Assert.Contains(saved.NetTotal.ToString("C"), Named(Of Label)(th, "lblTotal").Text)
                ' The printer writes each station's output to a file named by its PrinterPath, in
                ' the POS_PRINTER_DIR directory that Start set.
                Dim ticket = IO.File.ReadAllText(IO.Path.Combine(Environment.GetEnvironmentVariable("POS_PRINTER_DIR"), kitchen.PrinterPath))
                Assert.Contains(item.Name, ticket)
                Assert.Contains(modifier.Name, ticket)
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenItemsJoinTheMenuItemsAndGoToTheirStationsTicketAndTheReceipt()
        ' Open items keyed with quantity, text and price join a menu item on the check. The
        ' kitchen ticket lists each once with its guest, and the receipt lists them too.
        Run(Sub()
                Dim kitchen As New Station With {.StationName = Unique("k"), .PrinterPath = Unique("kitchen"), .LineWidth = 40}
                kitchen.Save()
                ' A drawer, as the setup wizard leaves one (the entry form lists the accounts that pay).
                AdminAccountingTests.NewSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.DrawerAccount)
                Dim tbl = NewTable(Dramelio.TableType.DinnerInHouse, 7)
                Dim th = OpenTable(tbl, "1")
                ' The program makes the order screen before the login, whose UserLoggedIn shows Open Item
                ' to a role with the Order Items right (the seeded Administrator's). Only this screen's
                ' catalog is told here: the other tests' screens belong to other threads.
                GetType(POSTabSelectorScroller).GetMethod("EmployeeChanged", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(th.MenusSelector, {1})
                Dim openItem = Named(Of Control)(th, "btnAddSpItem")
                Assert.True(openItem.Visible)
                ' The entry block is kept outside the loop so its window can be disposed at the
                ' end.
                Dim entry As SpecialEntryBlock = Nothing
                For Each line In {({"2", "Birthday cake", "12.50"}), ({"3", "Candles", "1.50"})}
                    Click(openItem)
                    ' Each open item asks for its quantity, text and price, and is added by a tap on its station.
                    entry = FindAll(Of SpecialEntryBlock)(POSForms.m_GlobalMDIParent).Single(Function(b) b.Visible)
                    ' Only visible controls count, so each name has to match exactly one shown
                    ' control.
                    Dim shown = Function(name As String) FindAll(Of Control)(entry).Single(Function(c) c.Visible AndAlso c.Name = name)
                    shown("txtQty").Text = line(0)
                    shown("txtComment").Text = line(1)
                    shown("txtPrice").Text = line(2)
                    ' The station's radio button is matched by a Tag holding the StationID; the
                    ' tap adds the open item to the check.
                    Click(FindAll(Of gRadioButton)(shown("FlowStations")).Single(Function(r) CInt(r.Tag) = kitchen.StationID))
                Next
                ' A menu item picked next joins the open items.
                Click(FindAll(Of CategoryButton)(th).Single(Function(c) c.CategoryID = MenuSide.CategoryID))
                Click(FindAll(Of ItemButton)(th).Single(Function(b) b.ItemID = MenuSide.ID))
                Dim saved = Send(th)

                ' Open items are stored as lines of the station's default item, which tells them
                ' apart from menu lines.
                Dim special = Station.GetDefaultItem(kitchen.StationID).ID
                Assert.Equal({"Birthday cake", "Candles"}, saved.Items.Cast(Of Dramelio.Order.OrderItems.CaseItem).Where(Function(i) i.LineItemID = special).Select(Function(i) i.DisplayName))
                ' 2 × 12.50 + 3 × 1.50 + 4 for the side gives 33.50.
                Assert.Equal(2 * 12.5D + 3 * 1.5D + 4D, saved.NetTotal)
                ' The kitchen ticket lists each open item once, on its own line with its guest.
                Dim ticket = IO.File.ReadAllText(IO.Path.Combine(Environment.GetEnvironmentVariable("POS_PRINTER_DIR"), kitchen.PrinterPath))
                For Each name In {"Birthday cake", "Candles"}
                    ' IndexOf of the name with " -G#1" must equal LastIndexOf of the name alone.
                    ' That holds only when the name appears once and that single appearance
                    ' carries the guest suffix.
                    Assert.Equal(ticket.IndexOf(name & " -G#1"), ticket.LastIndexOf(name))
                Next
                ' Clicking the table reopens the order screen on this check, so Print prints it.
                Click(ButtonOf(tbl))
                Press(DirectCast(th.NavigatorBar, Control), "Print")
                ' Start made a single receipt station whose file name begins with "receipts";
                ' Single fails if there is none or more than one.
                Dim receipt = IO.File.ReadAllText(IO.Directory.GetFiles(Environment.GetEnvironmentVariable("POS_PRINTER_DIR"), "receipts*").Single())
                Assert.Contains("Birthday cake", receipt)
                Assert.Contains("Candles", receipt)
                Assert.Empty(Messages)
                ' Its window is closed: other tests look for their own entry form in the main window.
                entry.ParentForm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub SplitMovesALineToASecondCheckAndMergeTakesInAnotherTablesCheck()
        ' Split moves one line to a second check on the same table. Merge from another table then
        ' takes in the 4 check.
        Run(Sub()
                Dim item = MenuItem
                ' The first table's check has two lines, the item at 10 and the side at 4.
                Dim th = Order(1, item, MenuSide)
                Dim tableID = th.CurrentJob.TableID
                Press(DirectCast(th.NavigatorBar, Control), "Split")
                Dim split = FindAll(Of JobsHandler)(POSForms.m_GlobalMDIParent).Single(Function(j) j.Visible)
                ' Index 1 of the first list is the second line, the side.
                FindAll(Of ListBox)(split)(0).SelectedIndex = 1
                Press(split, ">>")
                Press(split, "Save")
                Dim checks = Table.GetCurrentJobs(tableID)
                Assert.Equal(2, checks.Count)
                ' After the split the table holds one check for each line, totalling 4 and 10.
                Assert.Equal({4D, 10D}, checks.Cast(Of POSOrder).Select(Function(c) POSOrderDataSource.Load(c.ID).NetTotal).OrderBy(Function(v) v))

                ' Another table's check takes in one of the two, picked on the table layout and then in the check list.
                th = Order(2, item)
                Dim into = th.CurrentJob.ID
                ' Armed first: picking a table that has two checks opens a modal list, and the row
                ' totalling 4 is taken.
                WhenOpen(Of frmSelectCase)(Sub(f)
                                               Dim gv = Named(Of DataGridView)(f, "gvCases")
                                               Dim row = gv.Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, POSOrder).NetTotal = 4D)
                                               Raise(gv, "OnCellClick", New DataGridViewCellEventArgs(0, row.Index))
                                           End Sub)
                Press(DirectCast(th.NavigatorBar, Control), "Merge")
                ' Merge shows a table picker as a visible child of the main window.
                Dim picker = POSForms.m_GlobalMDIParent.MdiChildren.OfType(Of frmControlChild)().Single(Function(f) f.Visible)
                Click(FindAll(Of TableButton)(picker).Single(Function(b) b.TableID = tableID))
                ' The check merged into now holds 10 + 4 = 14.
                Assert.Equal(14D, POSOrderDataSource.Load(into).NetTotal)
                ' The first table keeps one check, the one holding the 10 item.
                Assert.Equal(10D, POSOrderDataSource.Load(Table.GetCurrentJobs(tableID).Cast(Of POSOrder).Single().ID).NetTotal)
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub VoidWithASeededReasonTakesTheLineOffTheCheckAndItsTotal()
        ' A void with a seeded reason takes the chosen line off the check, so only the 10 item
        ' remains.
        Run(Sub()
                Dim th = Order(4, MenuItem, MenuSide)
                ' The first line goes to the second guest, so the screen lists the side first.
                Dim job = POSOrderDataSource.Load(th.CurrentJob.ID)
                ' The change is saved straight to the database, and the table is clicked again so
                ' the screen reloads the check in its new order.
                job.Items.Cast(Of Dramelio.Order.OrderItems.CaseItem).Single(Function(i) i.LineItemID = MenuItem.ID).GuestNumber = 2
                job.Save()
                ' ButtonOf only uses TableID, so a Table carrying just that ID is enough.
                Click(ButtonOf(New Table With {.TableID = job.TableID}))
                th = Holder()
                Dim gv = Named(Of DataGridView)(th, "gvItems")
                ' Clearing the selection first makes the side the only selected row, so Void acts
                ' on that line alone.
                gv.ClearSelection()
                gv.Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, Dramelio.Order.OrderItems.CaseItem).LineItemID = MenuSide.ID).Selected = True
                Press(DirectCast(th.NavigatorBar, Control), "Void")
                ' The reason list comes up as a visible child form, and "Wrong item" is one of its
                ' seeded reasons.
                Press(POSForms.m_GlobalMDIParent.MdiChildren.OfType(Of frmControl)().Single(Function(f) f.Visible), "Wrong item")

                Dim saved = POSOrderDataSource.Load(th.CurrentJob.ID)
                ' 14 minus the voided side's 4 leaves 10.
                Assert.Equal(10D, saved.NetTotal)
                Assert.Equal({MenuItem.ID}, saved.Items.Cast(Of Dramelio.Order.OrderItems.CaseItem).Select(Function(i) i.LineItemID))
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub ACheckOpensAfterALongerCheckWithALowerLineSelected()
        ' Opening a one-line check after a two-line check whose last row was current must load the
        ' short check without error.
        Run(Sub()
                Dim shorter = Order(3, MenuSide).CurrentJob.TableID
                Dim th = Order(2, MenuItem, MenuSide)
                Dim gv = Named(Of DataGridView)(th, "gvItems")
                ' The current cell is on the last row, index 1, which does not exist in the
                ' one-line grid loaded next.
                gv.CurrentCell = gv.Rows(gv.Rows.Count - 1).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                Click(ButtonOf(New Table With {.TableID = shorter}))
                ' The short check shows its single line.
                Assert.Equal(1, Named(Of DataGridView)(Holder(), "gvItems").Rows.Count)
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub AMenuItemIsAddedAfterTheBillsSecondLineIsTouched()
        ' With the bill's second line current, a picked menu item is still added as a new line.
        Run(Sub()
                Dim th = Order(6, MenuItem, MenuSide)
                Dim gv = Named(Of DataGridView)(th, "gvItems")
                ' Row 1 is the second of the two sent lines.
                gv.CurrentCell = gv.Rows(1).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                Pick(th, MenuSide)
                ' 10 + 4 + another 4 for the second side gives 18.
                Assert.Equal(18D, Send(th).NetTotal)
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewOnTheBillShowsTheNewCheckInTheHeader()
        ' New on the bill starts another check, and the header must show its number and guest
        ' count.
        Run(Sub()
                Dim th = Order(7, MenuSide)
                Dim old = th.CurrentJob.ID
                ' Armed before New, which asks for the guest count in a modal dialog.
                KeyNextGuestCount("3")
                Press(DirectCast(th.NavigatorBar, Control), "New")
                Assert.NotEqual(old, th.CurrentJob.ID)
                ' The header labels join their title text with the new check's display ID and with
                ' the keyed count of 3.
                Assert.Equal(JHeader.CheckNumTitle & th.CurrentJob.DisplayID, Named(Of Control)(th.Header, "lblInfo").Text)
                Assert.Equal(JHeader.GuestCountTitle & "3", Named(Of Control)(th.Header, "lblGuestCount").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheChecksLogClosesFromItsOwnScreenAndTheBillWindowGoesOn()
        ' The checks log opens in its own window and closes through its own X, after which the
        ' bill screen still takes the next button.
        Run(Sub()
                Dim th = Order(5, MenuItem)
                ' The log opens in a window of its own, whose title-bar close is refused: its X closes it.
                Dim log As Dramelio.POS.Controls.Admin.UserLogViewer = Nothing
                ' The handler is armed before Log is pressed. It keeps the log control and presses
                ' X on the log's window.
                AdminAccountingTests.WhenShown(Of Dramelio.POS.Controls.Admin.UserLogViewer)(Sub(l)
                                                                                                 log = l
                                                                                                 Press(l.ParentForm, "X")
                                                                                             End Sub)
                Press(DirectCast(th.NavigatorBar, Control), "Log")
                Assert.NotNull(log)
                ' After X the log's window is hidden, not left showing over the bill.
                Assert.False(log.ParentForm.Visible)
                ' The bill window behind takes the next button: its check is printed.
                Dim dir = Environment.GetEnvironmentVariable("POS_PRINTER_DIR")
                ' Every receipt file is read and joined; the result is empty when no print
                ' directory exists yet.
                Dim receipts = Function() If(IO.Directory.Exists(dir), String.Concat(IO.Directory.GetFiles(dir, "receipts*").Select(AddressOf IO.File.ReadAllText)), "")
                Dim before = receipts().Length
                Press(DirectCast(th.NavigatorBar, Control), "Print")
                ' Only text printed after the earlier length is searched, so an older receipt
                ' cannot satisfy the check. It must have a "Check #:" line ending with this
                ' check's ID.
                Assert.Contains("Check #:" & th.CurrentJob.ID & vbNewLine, receipts().Substring(before))
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckIsSettledWithCashAndThenACardWithATipSwipedAfterADeclinedCardAndTheCardIsSettled()
        ' A 10 check is settled with 4 cash and 6 on a card with a 2 tip, after a declined swipe.
        ' The capture then comes to 8, and a void in the card log reopens the check.
        Run(Sub()
                Dim tipCard = Dramelio.Payments.PaymentOptionType.TipCard
                Dim th = Order(3, MenuItem)
                Press(DirectCast(th.NavigatorBar, Control), "Settle")
                Dim pay = th.MultiPMTControl
                Dim kp = Named(Of Dramelio.Controls.gKeyPad)(pay, "kp")
                ' The keypad opens on the balance: it is cleared before the amount is typed.
                Dim amount = Sub(value As String)
                                 ' The keypad starts with the balance, so one backspace per shown
                                 ' character clears it. The value's digits are then keyed one by
                                 ' one.
                                 For Each c In Enumerable.Repeat("BK", kp.Text.Length).Concat(value.Select(Function(ch) ch.ToString()))
                                     KeyOf(Of gKeyboardButton)(kp, c).PerformClick()
                                 Next
                             End Sub
                ' Payment buttons are captioned with the option's name, so the button is found
                ' through the stored option.
                Press(pay, Dramelio.Payments.PaymentOptionCollection.GetPaymentOption(Dramelio.Payments.PaymentOptionType.Cash).Name)
                amount("4")
                ' Enter applies 4 in cash, leaving 6 due.
                Raise(KeyOf(Of gKeyboardButton)(kp, "enter"), "OnClick", EventArgs.Empty)
                ' A keyboard-wedge reader types the swipe into the main window; the amount is confirmed (Yes).
                Dim swipe = Sub(track As String)
                                Press(pay, Dramelio.Payments.PaymentOptionCollection.GetPaymentOption(Dramelio.Payments.PaymentOptionType.CreditCard).Name)
                                amount("6")
                                ' The tip box's Value is set late-bound through CallByName, to 2.
                                CallByName(Named(Of Control)(pay, "txtTipValue"), "Value", CallType.Let, 2D)
                                ' Each character of the track, and a closing carriage return, is
                                ' raised as a key press on the main window.
                                For Each ch As Char In track & ChrW(13)
                                    Raise(POSForms.m_GlobalMDIParent, "OnKeyPress", New KeyPressEventArgs(ch))
                                Next
                                Application.DoEvents()
                            End Sub
                ' An expired card is declined by the gateway: the check stays open with the cash alone.
                swipe("%B5555555555554444^DOE/ANN^1201101000?;5555555555554444=1201101000?")
                ' The gateway's decline is the last message shown.
                Assert.Equal("The credit card has expired.", Messages.Last())
                Assert.Equal(Dramelio.Order.CaseStatus.Opened, POSOrderDataSource.Load(th.CurrentJob.ID).Status)
                ' The declined card left no credit-card amount on the check.
                Assert.Equal(0D, POSOrderDataSource.Load(th.CurrentJob.ID).AppliedPayments.GetPMTTotal(Dramelio.Payments.PaymentOptionType.CreditCard))
                swipe("%B4012888888881881^DOE/JOHN^4912101000?;4012888888881881=4912101000?")

                Dim paid = POSOrderDataSource.Load(th.CurrentJob.ID)
                ' Three message texts since Run cleared the list, the decline among them. The
                ' joined texts are the failure message.
                Assert.True(Messages.Count = 3, String.Join(" | ", Messages))
                Assert.NotEqual(Dramelio.Order.CaseStatus.Opened, paid.Status)
                Assert.Equal(4D, paid.AppliedPayments.GetPMTTotal(Dramelio.Payments.PaymentOptionType.Cash))
                ' The card payment is the top-level payment with a card (ParentID 0); its tip is
                ' stored as a child payment.
                Dim card = paid.AppliedPayments.Cast(Of Dramelio.Payments.CasePayment).Single(Function(p) p.CCardID > 0 AndAlso p.ParentID = 0)
                Assert.Equal(6D, card.Amount)
                ' The tip child is matched by the tip-card option's ID and holds the 2 keyed
                ' earlier.
                Assert.Equal(2D, card.Children.Cast(Of Dramelio.Payments.CasePayment).Single(Function(t) t.PaymentOptionID = Dramelio.Payments.PaymentOptionCollection.GetPaymentOption(tipCard).PaymentOptionID).Amount)

                ' The approved sale is an authorization, which the settle captures at the gateway with the tip.
                Dim sale = Dramelio.CreditCards.ePaymentLog.GetTxnItem(card.CasePaymentID, Dramelio.CreditCards.ePTransactionType.AUTH_ONLY)
                Dramelio.CreditCards.ePaymentFunctions.Settle(sale)
                Dim capture = Dramelio.CreditCards.ePaymentLog.GetTxnItem(card.CasePaymentID, Dramelio.CreditCards.ePTransactionType.PRIOR_AUTH_CAPTURE)
                Assert.Equal(Dramelio.CreditCards.ResponseType.Approved, capture.ResponseCode)
                ' The capture takes the 6 sale plus the 2 tip, 8 in all.
                Assert.Equal(8D, capture.Amount)
                ' The original authorization's log entry is now marked Adjusted.
                Assert.Equal(Dramelio.ePaymentStatus.Adjusted, New Dramelio.CreditCards.ePaymentLog(sale.ID).Status)

                ' Voided in the card log, the card payment and its tip are taken off the check, which
                ' is open again with the card's share due.
                Dim log = CardLog()
                Dim gv = Named(Of DataGridView)(log, "gvTxns")
                gv.ClearSelection()
                ' Grid rows are bound to DataRowView, and the "eid" column holds the log entry ID
                ' of the sale.
                gv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(DirectCast(r.DataBoundItem, DataRowView)("eid")) = sale.ID).Selected = True
                Click(Named(Of Control)(log, "btnVoid"))
                ' The log's form is disposed so later tests see no leftover window.
                log.ParentForm.Dispose()
                Assert.Equal("Transaction Voided", Messages.Last())
                Dim reopened = POSOrderDataSource.Load(th.CurrentJob.ID)
                Assert.Equal(Dramelio.Order.CaseStatus.Opened, reopened.Status)
                ' With the card and its tip gone, 10 minus the 4 cash leaves 6 due.
                Assert.Equal(6D, reopened.NetTotal - reopened.AppliedPayments.NetTotalPayment)
                Assert.Empty(reopened.AppliedPayments.Cast(Of Dramelio.Payments.CasePayment).Where(Function(p) p.CCardID > 0))
            End Sub)
    End Sub

    ''' <summary>
    ''' A card swiped on the order screen pays the check, which then waits for the card's signed slip;
    ''' the tip written on it goes on the card, and the card log's Settle Batch captures both.
    ''' </summary>
    <Fact>
    Public Sub ACardSwipedOnTheOrderScreenTakesTheSlipsTipAndTheBatchSettleCapturesBoth()
        ' Swiping with no payment screen open pays the check by card and leaves it waiting for the
        ' signed slip.
        Run(Sub()
                Dim th = Order(5, MenuItem)
                For Each ch As Char In "%B4012888888881881^DOE/JOHN^4912101000?;4012888888881881=4912101000?" & ChrW(13)
                    Raise(POSForms.m_GlobalMDIParent, "OnKeyPress", New KeyPressEventArgs(ch))
                Next
                Application.DoEvents()
                Dim job = POSOrderDataSource.Load(th.CurrentJob.ID)
                ' The check waits in CreditCardWait until the slip is done.
                Assert.Equal(Dramelio.Order.CaseStatus.CreditCardWait, job.Status)

                ' The table opens on the slip, where the tip is keyed and adjusted.
                Click(ButtonOf(New Table With {.TableID = job.TableID}))
                ' Reopening the table shows the wait-for-signature block.
                Dim slip = Holder().WaitSignBlock
                Assert.True(slip.Visible)
                Dim pad = Named(Of Dramelio.Controls.gKeyPad)(slip, "KPSign")
                ' The first visible label on the slip's pad is touched to take the keyed tip.
                Click(FindAll(Of gLabel)(pad).First(Function(l) l.Visible))
                KeyOf(Of gKeyboardButton)(pad, "3").PerformClick()
                Raise(KeyOf(Of gKeyboardButton)(pad, "enter"), "OnClick", EventArgs.Empty)
                Dim card = POSOrderDataSource.Load(job.ID).AppliedPayments.Cast(Of Dramelio.Payments.CasePayment).Single(Function(p) p.CCardID > 0 AndAlso p.ParentID = 0)
                ' The keyed 3 is stored as the card payment's only child, the tip.
                Assert.Equal(3D, card.Children.Cast(Of Dramelio.Payments.CasePayment).Single().Amount)

                ' Batches are counted in the database before and after, so exactly one new batch
                ' can be confirmed.
                Dim batches = Function() Dramelio.Data.AConv.ToInt(Dramelio.Data.Tools.DbTools.ExecuteScaller("Select Count(*) from CreditCardBatchs", Nothing, Dramelio.Data.DataCon.ConnectionString))
                Dim before = batches()
                Dim log = CardLog()
                Click(Named(Of Control)(log, "btnSettleBatch"))
                log.ParentForm.Dispose()
                Assert.Equal("Batch Settled", Messages.Last())
                Dim capture = Dramelio.CreditCards.ePaymentLog.GetTxnItem(card.CasePaymentID, Dramelio.CreditCards.ePTransactionType.PRIOR_AUTH_CAPTURE)
                Assert.Equal(Dramelio.CreditCards.ResponseType.Approved, capture.ResponseCode)
                ' The capture is the 10 sale plus the 3 tip.
                Assert.Equal(13D, capture.Amount)
                Assert.Equal(before + 1, batches())
            End Sub)
    End Sub
    ''' <summary>
    ''' A gift card with a 50 balance pays 6 of a 10 check, leaving 4 due.
    ''' </summary>
    <Fact>
    Public Sub GiftCardPaysPartOfACheck()
        Run(Sub()
                Dim giftType = Dramelio.Payments.PaymentOptionType.GiftCard
                ' A random nine-digit code keeps the new card apart from cards made in earlier
                ' runs.
                Dim card As New Dramelio.Payments.GiftCard With {.Code = CStr(New Random().Next(100000000, 999999999)), .OpenBalance = 50, .ExpireDate = Today.AddYears(1)}
                card.Save()
                Dim th = Order(4, MenuItem)
                Press(DirectCast(th.NavigatorBar, Control), "Settle")
                Dim pay = th.MultiPMTControl
                Dim kp = Named(Of Dramelio.Controls.gKeyPad)(pay, "kp")
                Press(pay, Dramelio.Payments.PaymentOptionCollection.GetPaymentOption(giftType).Name)
                ' The card number and then the amount are typed on the keypad, each field touched first.
                Dim type = Sub(field As Control, value As String)
                               Click(field)
                               For Each c In Enumerable.Repeat("BK", field.Text.Length).Concat(value.Select(Function(ch) ch.ToString()))
                                   KeyOf(Of gKeyboardButton)(kp, c).PerformClick()
                               Next
                           End Sub
                type(Named(Of Control)(pay, "txtCardNo"), card.Code)
                ' The amount field is the visible keypad label showing the keypad's current text,
                ' the balance.
                type(FindAll(Of gLabel)(kp).First(Function(l) l.Visible AndAlso l.Text = kp.Text), "6")
                Raise(KeyOf(Of gKeyboardButton)(kp, "enter"), "OnClick", EventArgs.Empty)

                Dim paid = th.CurrentJob.AppliedPayments.Cast(Of Dramelio.Payments.CasePayment).Single()
                ' The payment is tied to the gift card through PaymentAccountID.
                Assert.Equal(card.GiftCardID, paid.PaymentAccountID)
                Assert.Equal(6D, paid.Amount)
                ' The 10 check less the 6 paid leaves 4 due.
                Assert.Equal(4D, th.CurrentJob.NetTotal - th.CurrentJob.AppliedPayments.NetTotalPayment)
                Assert.Empty(Messages)
            End Sub)
    End Sub
End Class

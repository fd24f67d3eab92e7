Imports Dramelio.Controls
Imports Dramelio.POS.Controls
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI.Forms
Imports Xunit

''' <summary>
''' Delivery, reservations, the setup wizard and the entries the screens refuse, reached
''' as the program joins them.
''' </summary>
<Collection("pos")>
Public Class PosFrontDeskTests

    ''' <summary>
    ''' A phone number typed on the cleared phone keypad of the delivery/reservation dialog, each
    ''' key once the client search it starts has finished; then (after beforeEnter) Enter.
    ''' </summary>
    Private Shared Sub Dial(ByVal f As frmDelveryBase, ByVal phone As String, Optional ByVal beforeEnter As Action = Nothing)
        ' SearchLoader is not public, so reflection reads the worker that runs the client search a
        ' key press may start.
        Dim search = CType(GetType(frmDelveryBase).GetProperty("SearchLoader", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), System.ComponentModel.BackgroundWorker)
        Dim kp = Named(Of gKeyPad)(f, "KPPhone")
        ' One BK per character on the pad clears it, then the phone digits follow one key at a
        ' time. For example, a pad showing "0" gets a single BK.
        For Each c In Enumerable.Repeat("BK", kp.Text.Length).Concat(phone.Select(Function(ch) ch.ToString()))
            KeyOf(Of gKeyboardButton)(Named(Of gKeyPad)(f, "KPPhone"), c).PerformClick()
            ' Waiting with DoEvents lets the worker's completion run on this thread before the
            ' next key, so each key sees a finished search.
            Do While search.IsBusy
                Application.DoEvents()
            Loop
        Next
        ' beforeEnter runs only after every search has ended, so it sees the form as the last
        ' search left it.
        If beforeEnter IsNot Nothing Then beforeEnter()
        Raise(KeyOf(Of gKeyboardButton)(Named(Of gKeyPad)(f, "KPPhone"), "enter"), "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Setting Text in code alone does not push the value to the bound object. WriteValue on each
    ''' binding writes it, just as leaving the field would.
    ''' </summary>
    Private Shared Sub Type(ByVal box As LabelTextBox, ByVal text As String)
        box.Text = text
        For Each b As Binding In box.DataBindings
            b.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Press takes the first visible button whose trimmed caption matches exactly (case counts).
    ''' Hidden buttons with the same caption are skipped, and no match throws.
    ''' </summary>
    Private Shared Sub Press(ByVal parent As Control, ByVal caption As String)
        Click(FindAll(Of Button)(parent).First(Function(b) b.Visible AndAlso b.Text.Trim = caption))
    End Sub

    <Fact>
    Public Sub DeliveryTableTakesANewClientAndFindsThemByPhoneOnTheNextOrder()
        Run(Sub()
                Dim tbl = NewTable(Dramelio.TableType.Delivery, 3)
                ' Typed after the keypad's 0, as on a fresh keypad.
                Dim phone = "0" & CStr(New Random().Next(2000000, 9999999))
                Dim formPhone As String = Nothing
                ' Both handlers are registered before the click that opens the dialog. The inner
                ' one is ready when the unknown number opens the client form.
                WhenOpen(Of frmDelveryBase)(Sub(f)
                                                ' An unknown number asks for the new client's details, the phone filled in.
                                                WhenOpen(Of Dramelio.POS.UI.Forms.frmControlKeyBoard)(Sub(k)
                                                                                    Dim info = FindAll(Of ContactInfoBlock)(k).Single()
                                                                                    ' The phone field is read before anything is typed,
                                                                                    ' to check that the dialog passed the dialed number
                                                                                    ' on.
                                                                                    formPhone = Named(Of LabelTextBox)(info, "txtPhone").Text
                                                                                    Type(Named(Of LabelTextBox)(info, "txtName"), "Ann Lee")
                                                                                    Type(Named(Of LabelTextBox)(info, "txtAddress"), "12 Oak Street")
                                                                                    Type(Named(Of LabelTextBox)(info, "txtCity"), "Springfield")
                                                                                    Press(k, "Save And Close")
                                                                                End Sub)
                                                Dial(f, phone)
                                            End Sub)
                ' Clicking the table's button opens the delivery dialog that the handlers above
                ' work.
                Click(ButtonOf(tbl))

                Assert.Equal(phone, formPhone)
                Dim th = Holder()
                ' One menu item is ordered and sent, so the job is saved with the new client.
                Click(FindAll(Of CategoryButton)(th).Single(Function(c) c.CategoryID = MenuItem.CategoryID))
                Click(FindAll(Of ItemButton)(th).Single(Function(b) b.ItemID = MenuItem.ID))
                Click(Named(Of Button)(th, "btnSend"))
                Dim job = POSOrderDataSource.Load(th.CurrentJob.ID)
                Assert.Equal(tbl.TableID, job.TableID)
                ' The client's address fields live in AddressBook under ItemID, and the name lives
                ' in Clients under ID. Both are keyed by the job's ClientID.
                Dim client = Function(field As String) Dramelio.Data.Tools.DbTools.ExecuteScaller("Select " & field & " from AddressBook where ItemID=@p0", {New System.Data.SqlClient.SqlParameter("p0", job.ClientID)}, Dramelio.Data.DataCon.ConnectionString)
                Assert.Equal(phone, client("Phone"))
                Assert.Equal("12 Oak Street", client("Addr1"))
                Assert.Equal("Springfield", client("City"))
                Assert.Equal("Ann Lee", Dramelio.Data.Tools.DbTools.ExecuteScaller("Select Name from Clients where ID=@p0", {New System.Data.SqlClient.SqlParameter("p0", job.ClientID)}, Dramelio.Data.DataCon.ConnectionString))

                ' The next order for the same number finds the client and their earlier order, whose
                ' items History lists.
                Dim history As String = Nothing
                Dim items As String() = Nothing
                WhenOpen(Of frmDelveryBase)(Sub(f)
                                                ' The History control is fetched before dialing so
                                                ' that beforeEnter can read its caption once the
                                                ' search has filled it.
                                                Dim button = Named(Of Control)(f, "gaHistory")
                                                WhenOpen(Of frmMaster)(Sub(h)
                                                                           ' The history window lists the earlier order's item
                                                                           ' names. They are collected and the window is
                                                                           ' cancelled.
                                                                           items = Named(Of DataGridView)(h, "GaDataGrid1").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("DisplayNameDataGridViewTextBoxColumn").Value)).ToArray()
                                                                           h.DialogResult = DialogResult.Cancel
                                                                       End Sub)
                                                Dial(f, phone, Sub()
                                                                   history = button.Text
                                                                   Click(button)
                                                               End Sub)
                                            End Sub)
                ' A second delivery table takes the next order, so a job on it must carry the same
                ' client.
                Click(ButtonOf(NewTable(Dramelio.TableType.Delivery, 6)))
                Assert.Equal(job.ClientID, POSOrderDataSource.Load(Holder().CurrentJob.ID).ClientID)
                ' One earlier order, holding the one menu item sent above.
                Assert.Equal("History (1 Order(s))", history)
                Assert.Equal({MenuItem.Name}, items)

                ' The number put in at once, as a recent-number button does, and Enter pressed before
                ' the search it starts has read the client's orders (held until then: set again, the
                ' worker runs the form's handler after this one, and ends before the pad is closed): the
                ' client is found all the same.
                WhenOpen(Of frmDelveryBase)(Sub(f)
                                                Dim loader = GetType(frmDelveryBase).GetProperty("SearchLoader", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                Dim search = CType(loader.GetValue(f), System.ComponentModel.BackgroundWorker)
                                                Dim entered As New Threading.ManualResetEvent(False)
                                                ' The added DoWork handler blocks the search until
                                                ' the set below, so Enter is raised while the worker
                                                ' is still busy.
                                                AddHandler search.DoWork, Sub(s, e) entered.WaitOne()
                                                loader.SetValue(f, search)
                                                Dim kp = Named(Of gKeyPad)(f, "KPPhone")
                                                kp.Text = phone
                                                Raise(KeyOf(Of gKeyboardButton)(kp, "enter"), "OnClick", EventArgs.Empty)
                                                ' The search is released only after Enter, then
                                                ' waited out with DoEvents so its completion runs
                                                ' here.
                                                entered.Set()
                                                Do While search.IsBusy
                                                    Application.DoEvents()
                                                Loop
                                                ' If the search left the dialog open, Cancel closes
                                                ' it, so a failure shows in the assertion below
                                                ' instead of as a dialog left waiting.
                                                If f.DialogResult = DialogResult.None Then Raise(KeyOf(Of gKeyboardButton)(kp, "cancel"), "OnClick", EventArgs.Empty)
                                            End Sub)
                Dim third = NewTable(Dramelio.TableType.Delivery, 7)
                Click(ButtonOf(third))
                ' Exactly one open job on the third table, carrying the client found earlier.
                Assert.Equal(job.ClientID, Table.GetCurrentJobs(third.TableID).Cast(Of POSOrder).Single().ClientID)
                ' No message was recorded during any of the three orders.
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReservationIsBookedForANewPhoneAndListedInTheBook()
        Run(Sub()
                ' The layout's Reservations menu item shows the reservation book inside the main
                ' MDI window.
                Layout.ContextMenuStrip.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Reservations").PerformClick()
                Dim book = FindAll(Of ReservationBook)(POSForms.m_GlobalMDIParent).Single(Function(b) b.Visible)
                Dim phone = CStr(New Random().Next(2000000, 9999999))
                ' New Reservation opens the phone dialog, so its handler is registered first. The
                ' number here has no leading 0.
                WhenOpen(Of frmDelveryBase)(Sub(f) Dial(f, phone))
                Click(Named(Of Button)(book, "btnNewReservation"))
                Dim entry = FindAll(Of ReservationFull)(POSForms.m_GlobalMDIParent).Single(Function(r) r.Visible)
                Dim host = entry.FindForm()

                ' A reservation without a name is refused and stays open.
                Type(Named(Of LabelTextBox)(entry, "TextBox1"), "")
                Press(host, "Save And Close")
                ' The refusal is recorded as a message, and the entry form stays visible.
                Assert.Equal({"Name field must be filled"}, Messages)
                Assert.True(entry.Visible)
                Type(Named(Of LabelTextBox)(entry, "TextBox1"), "Bob Ray")
                ' Booked for 12:15 PM; the form offers no Save And New.
                Named(Of Dramelio.Controls.Counter)(entry, "cntTime").Value = "12:15"
                ' With PM checked, 12:15 on the counter means a quarter past noon today.
                Named(Of RadioButton)(entry, "rdPM").Checked = True
                Assert.DoesNotContain(FindAll(Of Button)(host), Function(b) b.Visible AndAlso b.Text.Trim = "Save And New")
                Press(host, "Save And Close")

                Dim listed As ReservatinoTip = Nothing
                ' The book is polled up to 100 times, 50 ms apart (about 5 s), with DoEvents so it
                ' can list the new entry.
                For i As Integer = 1 To 100
                    Application.DoEvents()
                    listed = FindAll(Of ReservatinoTip)(book).FirstOrDefault(Function(t) t.Entry.Phone = phone)
                    If listed IsNot Nothing Then Exit For
                    Threading.Thread.Sleep(50)
                Next
                Assert.NotNull(listed)
                Assert.Equal("Bob Ray", listed.Entry.ContactInfo.FullName.Trim())
                ' Today plus 12 hours and 15 minutes: the stored time is 12:15 PM of today.
                Assert.Equal(Today.AddHours(12).AddMinutes(15), listed.Entry.ReservationTime)
                ' The tip shows the time with a one-letter P suffix.
                Assert.Equal("12:15 P", Named(Of Control)(listed, "lblTime").Text)

                ' Deleted from its card (the question is answered Yes), it leaves the book.
                Click(Named(Of Control)(listed, "lblName"))
                ' Clicking the name opens the reservation's card, found again as the visible
                ' ReservationFull.
                Press(FindAll(Of ReservationFull)(POSForms.m_GlobalMDIParent).Single(Function(r) r.Visible).FindForm(), "Delete")
                ' The book is polled the same way until the tip for this phone is gone.
                For i As Integer = 1 To 100
                    Application.DoEvents()
                    If Not FindAll(Of ReservatinoTip)(book).Any(Function(t) t.Entry.Phone = phone) Then Exit For
                    Threading.Thread.Sleep(50)
                Next
                Assert.DoesNotContain(FindAll(Of ReservatinoTip)(book), Function(t) t.Entry.Phone = phone)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExpenseFromTheHomeNavigatorIsPaidFromADrawer()
        Run(Sub()
                ' A fresh drawer account receives every payment in this test, so its credit total
                ' starts at zero.
                Dim drawer = AdminAccountingTests.NewSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.DrawerAccount).AccountID
                ' A general expense account is made only when none exists yet.
                If Dramelio.Financial.Accounts.Accountant.accGeneralExpense Is Nothing Then AdminAccountingTests.NewSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.GeneralExpense)
                ' paid sums the Credit column of Txns for one account.
                Dim paid = Function(acc As Integer) Dramelio.Data.AConv.ToDecimal(Dramelio.Data.Tools.DbTools.ExecuteScaller("Select Sum(Credit) from Txns where AccountID=@p0", {New System.Data.SqlClient.SqlParameter("p0", acc)}, Dramelio.Data.DataCon.ConnectionString))
                ' The navigator is built without being shown; clicking its buttons is enough to
                ' open the entry screens.
                Dim navigator As New PRINOZO.RightNavigator
                navigator.BuildInterface()
                Click(FindAll(Of Button)(navigator).Single(Function(b) b.Text = "Expense"))
                Dim pay = Sub(amount As String)
                              ' The entry block is looked up each time as the visible one in the
                              ' main window, since the same shared block serves every payment
                              ' type.
                              Dim entry = FindAll(Of SpecialEntryBlock)(POSForms.m_GlobalMDIParent).Single(Function(b) b.Visible)
                              Dim from = Named(Of ComboBox)(entry, "cboayType")
                              ' The drawer is selected by its index among the combo's Account
                              ' items.
                              from.SelectedIndex = from.Items.Cast(Of Dramelio.Financial.Accounts.Account).ToList().FindIndex(Function(a) a.AccountID = drawer)
                              Named(Of Control)(entry, "txtPrice").Text = amount
                              ' The check number is "9" followed by the amount. For example, the
                              ' employee's 4 gives "94", which the check query below expects.
                              Named(Of Control)(entry, "txtCheckNum").Text = "9" & amount
                              ' Enter on the form's keyboard saves.
                              Release(KeyOf(Of gKeyboardButton)(Named(Of Control)(entry, "KB"), "Enter"))
                          End Sub
                pay("12.5")
                Assert.Equal(12.5D, paid(drawer))

                ' Pay-outs to a vendor and to an employee, each picked from its list.
                Dim vendor As New Dramelio.Inventory.Vendor With {.Name = Unique("v")}
                vendor.Save()
                ' The vendor is paid 3, and the employee with the lowest active ID is paid 4.
                For Each payee In {New With {.Button = "Pay Vendor", .ID = vendor.VendorID, .Amount = "3"}, New With {.Button = "Pay Employee", .ID = CInt(Dramelio.Data.Tools.DbTools.ExecuteScaller("Select Min(ID) from Employees where Active=1", Nothing, Dramelio.Data.DataCon.ConnectionString)), .Amount = "4"}}
                    Click(FindAll(Of Button)(navigator).Single(Function(b) b.Text = payee.Button))
                    ' The selector is searched for in every open form. Distinct drops repeats
                    ' before Single picks the visible one.
                    Dim list = Application.OpenForms.Cast(Of Form).SelectMany(Function(f) FindAll(Of SelectorV3)(f)).Distinct().Single(Function(l) l.Visible)
                    ' The button whose Tag holds the payee's ID is clicked.
                    Click(FindAll(Of Button)(list).First(Function(b) Val(b.Tag) = payee.ID))
                    pay(payee.Amount)
                Next
                ' 12.5 + 3 + 4 = 19.5, all credited to the drawer.
                Assert.Equal(19.5D, paid(drawer))
                ' The employee's check has the number typed for it, not the vendor's before it.
                Assert.Equal("94", Dramelio.Data.Tools.DbTools.ExecuteScaller("Select CheckNum from Checks where FromAccount=@p0 and Type=@p1", {New System.Data.SqlClient.SqlParameter("p0", drawer), New System.Data.SqlClient.SqlParameter("p1", CInt(Dramelio.CheckType.EmployeeCheck))}, Dramelio.Data.DataCon.ConnectionString))
                Assert.Empty(Messages)
                ' The shared entry form is closed, so later tests' screens don't find it in the main window.
                BasePOSTools.m_SpecialEntry.FindForm().Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub NoGuestsOrNoPhoneNumberOpensNoCheck()
        Run(Sub()
                Dim tbl = NewTable(Dramelio.TableType.DinnerInHouse, 4)
                WhenOpen(Of frmNumEntry)(Sub(ne)
                                             ' A guest count of 0 is typed and Enter is raised.
                                             ' The message list below expects this to be refused.
                                             KeyOf(Of gKeyboardButton)(ne.KeyPad1, "0").PerformClick()
                                             Raise(KeyOf(Of gKeyboardButton)(ne.KeyPad1, "enter"), "OnClick", EventArgs.Empty)
                                         End Sub)
                Click(ButtonOf(tbl))
                Assert.Empty(Table.GetCurrentJobs(tbl.TableID))

                Dim delivery = NewTable(Dramelio.TableType.Delivery, 5)
                WhenOpen(Of frmDelveryBase)(Sub(f)
                                                Dim kp = Named(Of gKeyPad)(f, "KPPhone")
                                                ' Enter on an empty phone pad leaves the dialog
                                                ' open, and Cancel closes it without an order.
                                                Raise(KeyOf(Of gKeyboardButton)(kp, "enter"), "OnClick", EventArgs.Empty)
                                                Assert.True(f.Visible)
                                                Raise(KeyOf(Of gKeyboardButton)(kp, "cancel"), "OnClick", EventArgs.Empty)
                                            End Sub)
                Click(ButtonOf(delivery))
                Assert.Empty(Table.GetCurrentJobs(delivery.TableID))
                ' Both refusals are recorded in order, and neither table has a job.
                Assert.Equal({"Invalid Guest Count, please try again", "You must enter a phone number"}, Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub AdminHeaderOpensTheSalesReportWithItsChart()
        Run(Sub()
                ' The program's start makes the handlers of the header's commands.
                Dim tools As New Dramelio.POS.Controls.Admin.UI.POSAdminTools
                ' The header is the MDISwitcher child of a new admin holder form, which is never
                ' shown.
                Dim header = New frmAdminHolder3().Controls.OfType(Of MDISwitcher)().Single()
                Dim chart As ZedGraph.ZedGraphControl = Nothing
                WhenOpen(Of frmMaster)(Sub(f)
                                           ' The report window holds one ReportViewer with one
                                           ' chart. The chart is kept for the checks below and the
                                           ' window is cancelled.
                                           chart = FindAll(Of ZedGraph.ZedGraphControl)(FindAll(Of ReportViewer)(f).Single()).Single()
                                           f.DialogResult = DialogResult.Cancel
                                       End Sub)
                header.menuMore.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Sales Report").PerformClick()
                Assert.NotNull(chart)
                ' The chart has at least one curve, so the report drew data.
                Assert.NotEmpty(chart.GraphPane.CurveList)
                Assert.Empty(Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub SetupWizardShowsWhatIsMissingAndTheSafeItSetsUpIsFound()
        Run(Sub()
                ' A till without its safe box: the wizard then offers the machine page.
                Dramelio.Common.thisMachineSettings.SafeAccountID = 0
                ' The checker is created before the wizard, so its flags describe the state the
                ' wizard opens on.
                Dim missing = New Dramelio.POS.SetupChecker()
                Dim safeName = Unique("safe")
                WhenOpen(Of frmSetupWizard)(
                    Sub(w)
                        Dim tabs = Named(Of TabControl)(w, "tbWz")
                        ' The drawers and vendors pages are present exactly when the checker found
                        ' them missing.
                        Assert.Equal(Not missing.DrawersInstalled, tabs.TabPages.ContainsKey("tbDrawers"))
                        Assert.Equal(Not missing.VendorsInstalled, tabs.TabPages.ContainsKey("tbVendors"))
                        ' Next is pressed until the machine settings page is shown.
                        Do Until tabs.SelectedTab.Name = "tbMachine"
                            Press(w, "Next")
                        Loop
                        Dim settings = Named(Of GASettings)(w, "GaSettings1")
                        ' The settings row whose bound item is named "Safe Box:" is the one whose
                        ' cell click opens the safe selector.
                        Dim row = settings.Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, Dramelio.Templates.ItemObject).theName = "Safe Box:")
                        ' The safe is picked from the list, where a new one is added first.
                        WhenOpen(Of frmSelect)(
                            Sub(s)
                                ' Add New opens the account form, which is registered first. The
                                ' safe is saved under a unique name, then picked by that name.
                                WhenOpen(Of Dramelio.POS.UI.Forms.frmControlKeyBoard)(
                                    Sub(k)
                                        Type(Named(Of LabelTextBox)(k, "txtAccountName"), safeName)
                                        Press(k, "Save And Close")
                                    End Sub)
                                Click(FindAll(Of Button)(s).Single(Function(b) b.Text.StartsWith("Add New")))
                                Click(FindAll(Of Button)(s).Single(Function(b) b.Text = safeName))
                            End Sub)
                        ' A click on column 2 of the safe row opens the selector handled above.
                        Raise(settings, "OnCellClick", New DataGridViewCellEventArgs(2, row.Index))
                        ' Next is pressed until the button reads Finish, which closes the wizard.
                        Do Until Named(Of Button)(w, "btnNext").Text = "Finish"
                            Press(w, "Next")
                        Loop
                        Press(w, "Finish")
                    End Sub)
                Assert.Equal(MsgBoxResult.Ok, New frmSetupWizard().ShowDialog())

                ' A new checker now finds a safe box, and this machine's safe account carries the
                ' name typed in the wizard.
                Assert.True(New Dramelio.POS.SetupChecker().SafeBoxesInstalled)
                Assert.Equal(safeName, New Dramelio.Financial.Accounts.Account(Dramelio.Common.thisMachineSettings.SafeAccountID).Name)
                Assert.Empty(Messages)
            End Sub)
    End Sub
End Class

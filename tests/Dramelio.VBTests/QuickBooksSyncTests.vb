Imports Dramelio.Catalog
Imports Dramelio.Clients
Imports Dramelio.Commerce.Invoicing
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.Data.Tools
Imports Dramelio.Inventory
Imports Dramelio.LineItemsModal
Imports Dramelio.Order.Expenses
Imports Dramelio.POS.Tables
Imports Dramelio.QuickBooks
Imports Xunit

''' <summary>
''' The QuickBooks sync (012) run as the admin center's "Sync. QuickBooks" runs it (007 QbSyncHandler:
''' items, then the lists through a SyncManager, then the unexported invoices), against the SQL Server
''' stand-in (POS_CONNECTION_STRING, stubs/SqlServer/start.sh) and the QuickBooks stand-in (stubs/QBFC),
''' whose company lasts as long as the test run.
''' </summary>
Public Class QuickBooksSyncTests

    Public Sub New()
        UseDatabaseWithCharges()
    End Sub

    Friend Shared Sub UseDatabaseWithCharges()
        DataCon.ConnectionString = Environment.GetEnvironmentVariable("POS_CONNECTION_STRING")
        Assert.False(String.IsNullOrEmpty(DataCon.ConnectionString), "POS_CONNECTION_STRING is not set")
        Services.ConnectionString = DataCon.ConnectionString
        Services.CurrentCompanyID = 1
        Dramelio.Model.Employees.Employee.AuthnicateUser("1")
        ' The default charges, as 006 SetupChecker.CreateDefault makes them on a new database.
        If DbTools.ExecuteScaller("Select Count(*) from CasesExpenseTypes Where ItemType=" & CInt(CaseExpenseItemType.SubTotal)) = 0 Then
            Dim subTotal As New CaseExpenseType With {.Title = "Sub Total", .ExpenseCalcFrom = CalculationFromType.SubTotal, .TableTypes = ApplyTableType.All,
                .Factor = 100, .ExpenseCalcType = CalculationType.Precentage, .ItemType = CaseExpenseItemType.SubTotal}
            subTotal.Save()
            Dim netTotal As New CaseExpenseType With {.Title = "Net Total", .ExpenseCalcFrom = CalculationFromType.NetTotal, .TableTypes = ApplyTableType.All,
                .Factor = 100, .ExpenseCalcType = CalculationType.Precentage, .ItemType = CaseExpenseItemType.NetTotal, .SortOrder = 10000}
            netTotal.Save()
            Dim discount As New CaseExpenseType With {.Title = "Discount", .ExpenseCalcFrom = CalculationFromType.NetTotal, .TableTypes = ApplyTableType.All,
                .Factor = 100, .ExpenseCalcType = CalculationType.Precentage, .ItemType = CaseExpenseItemType.Discount, .SortOrder = 999}
            discount.Save()
        End If
    End Sub

    Private Shared Function Unique(prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    Private Shared Sub SyncItems()
        Dim Clients As New ItemsQB
        Clients.Load()
        Clients.SyncType = SyncType.Bidirectional
        Clients.SyncQB()
    End Sub

    Private Shared Function SyncInvoices() As InvoicesQB
        Dim QBs = New InvoicesQB(Nothing)
        QBs.LoadUneSyncedInvoices()
        QBs.SyncQB("1/1/1000", "1/1/1000")
        Return QBs
    End Function

    ''' <summary>A billed dine-in order of a new client with one item.</summary>
    Private Shared Function NewBill(client As Client) As Dramelio.Invoices.Invoice
        Dim item As New LineItem With {.Name = Unique("i"), .BasePrice = 10, .Type = LineItemType.NonInventoryItem}
        item.Save()
        Dim table As New Table With {.Name = Unique("t"), .TableType = TableType.DinnerInHouse}
        table.Save()
        Dim order = Table.GetNewJob(2, table.TableID, 0, TableType.DinnerInHouse, client.ID, Nothing, Nothing)
        order.Items.Add(item.ID, 0, 2, False, 0)
        order.Save()
        Return order.BillCase()
    End Function

    Private Shared Function NewClient(type As ClientType) As Client
        Dim name = Unique("c")
        Dim client As New Client With {.Name = name, .QBName = name, .OfficialName = name, .Type = type}
        client.Save()
        Return client
    End Function

    Private Shared Function Exported(bill As Dramelio.Invoices.Invoice) As Boolean
        Return CBool(DbTools.ExecuteScaller("Select Exported from Bills where ID=" & bill.ID))
    End Function

    <Fact>
    Public Sub ItemsGoToQuickBooksAndComeBackWithTheirListIDs()
        Dim item As New LineItem With {.Name = Unique("Tea"), .Type = LineItemType.Service, .BasePrice = 3}
        item.Save()
        ' The first sync adds the item to QuickBooks, the next one reads it back.
        SyncItems()
        SyncItems()
        Assert.Matches("^\d+-\d+$", CStr(DbTools.ExecuteScaller("Select ListID from LineItems where ID=" & item.ID)))
    End Sub

    <Fact>
    Public Sub ClientAndItsUnexportedInvoiceAreExported()
        ' Older clients count as sent before: saving one fails while 003 links each client account to
        ' the company twice (AccountCollection.CreateObjectAccount after Account.Save), which stops ClientSync.
        DbTools.ExecuteNonQuery("Update Accounts Set SyncStatus=1 Where AccountID In (Select ID From Clients)", DataCon.ConnectionString)
        Dim bill = NewBill(NewClient(ClientType.WalkIn))
        Dim SManager As New SyncManager
        SManager.SyncType = SyncType.Bidirectional
        SManager.Add(New PaymentMethodSync)
        SManager.Add(New EmployeeSync())
        SManager.Add(New VendorSync())
        SManager.Add(New AccountSync())
        SManager.Add(New ClientSync())
        SManager.Add(New VendorBillsSync())
        SManager.Add(New CheckSync())
        SManager.StartSync()
        SyncInvoices()
        ' QuickBooks takes an invoice only for a customer it holds.
        Assert.True(Exported(bill), SManager.SyncLog)
        Assert.NotEmpty(CStr(DbTools.ExecuteScaller("Select TxnID from Bills where ID=" & bill.ID)))
    End Sub

    <Fact>
    Public Sub AClientUpdateThatFailsIsLogged()
        Dim client = NewClient(ClientType.WalkIn)
        Dim sm As QBFC7Lib.QBSessionManager = Nothing
        QbServices.OpenQBSession(sm)
        Dim rq = QbServices.getLatestMsgSetRequest(sm)
        rq.AppendCustomerAddRq().Name.SetValue(client.Name)
        sm.DoRequests(rq)
        ' The customer QuickBooks holds, read late-bound as QbItemCount reads its items.
        Dim found As Object = GetType(ClientSync).GetMethod("QbClientExist").Invoke(Nothing, {client.Name, "", QbServices.getLatestMsgSetRequest(sm), sm})
        ' QuickBooks' session ends before the client's update is sent.
        sm.EndSession()
        Dim sync As New ClientSync
        GetType(ClientSync).GetField("QBManger", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(sync, sm)
        GetType(ClientSync).GetMethod("UpdateQB").Invoke(sync, {client, found.GetAt(0)})
        Assert.Contains("session", sync.SyncLog)
    End Sub

    <Fact>
    Public Sub AChildAccountWhoseParentHasASingleDigitIDGoesToQuickBooks()
        ' Petty cash, one of the first accounts of a new database.
        Dim parentID = CInt(DbTools.ExecuteScaller("Select AccountID from DefaultAccounts Where EnumValue=11"))
        Assert.InRange(parentID, 1, 9)
        Dim child As New Dramelio.Financial.Accounts.Account With {.AccountName = Unique("a"), .ParentID = parentID, .AccountNumber = "7"}
        Dim sm As QBFC7Lib.QBSessionManager = Nothing
        QbServices.OpenQBSession(sm)
        Dim sync As New AccountSync With {.SyncType = SyncType.DBMaster}
        GetType(AccountSync).GetField("QBManger", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(sync, sm)
        GetType(AccountSync).GetMethod("AddQBObject", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sync, {child})
        Dim held = sync.GetQbObjects(sm)
        sm.EndSession()
        Assert.Contains(child.AccountName, Enumerable.Range(0, held.Count).Select(Function(i) CStr(held.GetAt(i).Name.GetValue())))
    End Sub

    <Fact>
    Public Sub ACaseSentToQuickBooksIsFoundByItsNumber()
        Dim item As New LineItem With {.Name = Unique("i"), .BasePrice = 10, .Type = LineItemType.NonInventoryItem}
        item.Save()
        Dim table As New Table With {.Name = Unique("t"), .TableType = TableType.DinnerInHouse}
        table.Save()
        Dim client = NewClient(ClientType.WalkIn)
        Dim order = Table.GetNewJob(2, table.TableID, 0, TableType.DinnerInHouse, client.ID, Nothing, Nothing)
        order.Items.Add(item.ID, 0, 2, False, 0)
        order.Save()
        Dim sent As New Dramelio.Commerce.JobCaseQB
        sent.Load(order.ID, Nothing)
        Dim sm As QBFC7Lib.QBSessionManager = Nothing
        QbServices.OpenQBSession(sm)
        ' QuickBooks takes an invoice only for a customer it holds.
        Dim rq = QbServices.getLatestMsgSetRequest(sm)
        rq.AppendCustomerAddRq().Name.SetValue(sent.ClientName)
        sm.DoRequests(rq)
        Assert.True(CBool(GetType(Dramelio.Commerce.JobCaseQB).GetMethod("SendToQB", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sent, {sm})), sent.LastError)
        ' The case search reads the invoice back by the case's number.
        Dim found = New Dramelio.Commerce.JobCaseSearchQBParms().QBInvExist(QbServices.getLatestMsgSetRequest(sm), sm, CStr(order.ID), Today, Today)
        sm.EndSession()
        Assert.NotNull(found)
        Assert.Contains(CStr(order.ID), Enumerable.Range(0, found.Count).Select(Function(i) found.GetAt(i).RefNumber.GetValue()))
    End Sub

    ''' <summary>Runs the admin center's "Sync. QuickBooks" to its end.</summary>
    Private Shared Sub SyncAll()
        Dramelio.POS.Controls.Admin.QbSyncHandler.StartSyncItems()
        Assert.True(Dramelio.POS.Controls.Admin.QbSyncHandler.SyncThread.Join(TimeSpan.FromMinutes(2)))
    End Sub

    ''' <summary>The number of items QuickBooks holds (its list is read late-bound, as the sync reads it).</summary>
    Private Shared Function QbItemCount() As Integer
        Dim items As Object = GetType(QbServices).GetMethod("getQBItems").Invoke(Nothing, Nothing)
        Return items.Count
    End Function

    ''' <summary>The database's items of the name and their status (0: active, on the menu).</summary>
    Private Shared Function ItemsNamed(name As String) As Integer()
        Dim t As New DataTable
        DbTools.Fill(t, "Select Active from LineItems where Name=@Name", DataCon.ConnectionString, {New SqlClient.SqlParameter("Name", name)})
        Return t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray
    End Function

    <Fact>
    Public Sub AFullSyncSendsTheShopAndASecondSendsOnlyWhatIsNew()
        Dim client = NewClient(ClientType.WalkIn)
        Dim item As New LineItem With {.Name = Unique("i"), .BasePrice = 10, .Type = LineItemType.Service}
        item.Save()
        ' A menu item, which goes to QuickBooks as a discount item under its category, and the sub total
        ' item of the checks' total lines, as a day's summary leaves it.
        Dim menu As New Category With {.Name = Unique("m"), .Code = Unique("m"), .Type = CategoryType.Symbol}
        menu.Save()
        Dim burger As New LineItem With {.Name = Unique("b"), .BasePrice = 8.5D, .Type = LineItemType.NonInventoryItem, .CategoryID = menu.CategoryID}
        burger.Save()
        ItemsCollection.GetDefaultItem(LineItemType.SubTotalItem)
        Dim table As New Table With {.Name = Unique("t"), .TableType = TableType.DinnerInHouse}
        table.Save()
        Dim NewOrder = Function()
                           Dim o = Table.GetNewJob(2, table.TableID, 0, TableType.DinnerInHouse, client.ID, Nothing, Nothing)
                           o.Items.Add(item.ID, 0, 2, False, 0)
                           o.Items.Add(burger.ID, 0, 1, False, 0)
                           o.Save()
                           Return o
                       End Function
        Dim order = NewOrder()
        Dim bill = order.BillCase()
        order.AppliedPayments.Add(New Dramelio.Payments.CasePayment(order) With {.CaseID = order.ID, .InvoiceID = bill.ID, .Amount = 28.5D,
            .PaymentOptionID = Dramelio.Payments.PaymentOptionCollection.GetPaymentOption(Dramelio.Payments.PaymentOptionType.Cash).PaymentOptionID})
        order.Save()

        SyncAll()
        Assert.True(Exported(bill))
        ' The payment sent keeps the TxnID QuickBooks gave it and is marked synced.
        Dim pmt As New DataTable
        DbTools.Fill(pmt, "Select TxnID, SyncStatus from CasePayments where CaseID=" & order.ID, DataCon.ConnectionString, Nothing)
        Assert.Matches("^\d+-\d+$", CStr(Assert.Single(pmt.Rows.Cast(Of DataRow))(0)))
        Assert.Equal(1, CInt(pmt.Rows(0)(1)))
        Assert.Equal("Others", CStr(DbTools.ExecuteScaller("Select C.Name from LineItems I Inner Join Categories C On C.ID=I.CategoryID where I.ID=" & item.ID)))
        Dim sent = {CStr(DbTools.ExecuteScaller("Select ListID from LineItems where ID=" & item.ID)), CStr(DbTools.ExecuteScaller("Select TxnID from Bills where ID=" & bill.ID))}
        Assert.Matches("^\d+-\d+$", sent(0))
        Assert.Equal(1, CInt(DbTools.ExecuteScaller("Select SyncStatus from Accounts where AccountID=" & client.ID)))

        ' The second run in the same session sends the new invoice; the item and the first invoice stay as sent,
        ' QuickBooks gets no item and the database none back, and the items stay once each on the menu.
        Dim bill2 = NewOrder().BillCase()
        Dim counts = {QbItemCount(), CInt(DbTools.ExecuteScaller("Select Count(*) from LineItems"))}
        SyncAll()
        Assert.True(Exported(bill2))
        Assert.Equal(sent, {CStr(DbTools.ExecuteScaller("Select ListID from LineItems where ID=" & item.ID)), CStr(DbTools.ExecuteScaller("Select TxnID from Bills where ID=" & bill.ID))})
        Assert.Equal(counts, {QbItemCount(), CInt(DbTools.ExecuteScaller("Select Count(*) from LineItems"))})
        Assert.Equal({0}, ItemsNamed(item.Name))
        Assert.Equal({0}, ItemsNamed(burger.Name))
    End Sub

    <Fact>
    Public Sub ResendingABillKeepsTheOtherBillOfItsCaseInQuickBooks()
        ' A case billed twice: its bills' codes are N and N-A, so the search for N also finds N-A.
        Dim first = NewBill(NewClient(ClientType.WalkIn))
        Dim order = first.ParentCase
        order.Items.Add(order.Items(0).LineItemID, 0, 1, False, 0)
        order.Save()
        Dim second = order.BillCase()
        SyncAll()
        Dim sent = CStr(DbTools.ExecuteScaller("Select TxnID from Bills where ID=" & second.ID))
        ' Both bills are sent again, as the sync marks a bill it resends.
        DbTools.ExecuteNonQuery("Update Bills Set Exported=0 Where CaseID=" & order.ID, DataCon.ConnectionString)
        SyncAll()
        Assert.True(Exported(second))
        Assert.Equal(sent, CStr(DbTools.ExecuteScaller("Select TxnID from Bills where ID=" & second.ID)))
    End Sub

    <Fact>
    Public Sub TheTillsPaymentOptionsGoToQuickBooks()
        Dim sm As QBFC7Lib.QBSessionManager = Nothing
        QbServices.OpenQBSession(sm)
        Dim sync As New PaymentMethodSync
        sync.SyncQB(sm)
        ' QuickBooks' payment methods, read late-bound as QbItemCount reads its items.
        Dim methods As Object = GetType(PaymentMethodSync).GetMethod("GetQbObjects").Invoke(sync, {sm})
        sm.EndSession()
        Assert.NotNull(methods)
        Assert.Contains("Cash", Enumerable.Range(0, methods.Count).Select(Function(i) CStr(methods.GetAt(i).Name.GetValue())))
    End Sub

    <Fact>
    Public Sub ACheckItemLineIsSentWithTheItemsAccountAmountAndMemo()
        Dim item As New LineItem With {.Name = Unique("i"), .BasePrice = 4, .Type = LineItemType.Service}
        item.Save()
        Dim sm As QBFC7Lib.QBSessionManager = Nothing
        QbServices.OpenQBSession(sm)
        Dim rq = QbServices.getLatestMsgSetRequest(sm)
        Dim line As New Dramelio.Financial.Checks.CheckItem With {.AccountID = item.ID, .Amount = 12.5D, .Memo = "paper"}
        GetType(CheckSync).GetMethod("AddItem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(New CheckSync, {rq.AppendCheckAddRq, line})
        sm.EndSession()
        Assert.Contains("<ItemLineAdd><ItemRef><FullName>" & Dramelio.Financial.Accounts.Accountant.GetAccountFullName(item.ID) & "</FullName></ItemRef><Desc>paper</Desc><Amount>12.5</Amount></ItemLineAdd>", rq.ToXMLString)
    End Sub

    <Fact>
    Public Sub AJournalEntryIsSentWithTheDebitAndCreditOfItsLines()
        ' A check's entry credits the bank account it is drawn on and debits the account paid, and
        ' a check printed three days ago posts its entry on that day, not on the day of the sync.
        Dim bank = AdminAccountingTests.NewSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.BankAccount)
        Dim paid = AdminAccountingTests.NewSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.Expense)
        Dim chk As New Dramelio.Financial.Checks.Check(bank.Account.AccountID, paid.Account.AccountID, 25D, Dramelio.CheckType.OtherCheck, "rent", Today, Today) With {.PrintDate = Today.AddDays(-3)}
        chk.Save()
        Dim entry As New JournalEntrySync
        entry.Load(CInt(DbTools.ExecuteScaller("Select EntryID from TxnEntries Where CheckID=" & chk.CheckID)))
        Dim sm As QBFC7Lib.QBSessionManager = Nothing
        QbServices.OpenQBSession(sm)
        entry.SyncQB(sm)
        entry.RefNumbers.Add(CStr(entry.EntryID))
        ' The entry QuickBooks holds, as the stand-in keeps it.
        Dim held As Object = Runtime.Remoting.RemotingServices.GetRealProxy(entry.Search(JournalEntrySync.JournalSearchType.RefNumberList, 0, 0))
        sm.EndSession()
        Dim lines = DirectCast(held.Descendants(), IEnumerable).Cast(Of Object)
        Dim account = Function(side As String) CStr(lines.Single(Function(l) l.Name = side).Kid("AccountRef").ValueOf("FullName"))
        Assert.Equal({Dramelio.Financial.Accounts.Accountant.GetAccountName(paid.Account.AccountID), Dramelio.Financial.Accounts.Accountant.GetAccountName(bank.Account.AccountID)},
                     {account("JournalDebitLine"), account("JournalCreditLine")})
        Assert.Equal(Today.AddDays(-3), CDate(DirectCast(held.Kids, IEnumerable).Cast(Of Object).Single().ValueOf("TxnDate")))
    End Sub

    Private Shared Function SourceDir(<Runtime.CompilerServices.CallerFilePath> Optional ByVal file As String = "") As String
        Return IO.Path.GetDirectoryName(file)
    End Function

    ''' <summary>Types the mail host into its row of the accounting window's settings.</summary>
    Private Shared Sub SetMailHost(host As String)
        OnUiThread(Sub()
                       Dim settings As New Dramelio.POS.Controls.GASettings With {.LoadQB = True}
                       Using f As Form = ShowOnForm(settings)
                           AdminAccountingTests.WhenShown(Of Dramelio.POS.UI.Forms.frmKeyboardEntry)(
                               Sub(k)
                                   k.PosTextBox1.Text = host
                                   Raise(AdminAccountingTests.Part(Of Control)(k, "btnContinue"), "OnClick", EventArgs.Empty)
                               End Sub)
                           Dim row = settings.Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, Dramelio.Templates.ItemObject).theName = "Mail Host :")
                           Raise(settings, "OnCellClick", New DataGridViewCellEventArgs(2, row.Index))
                       End Using
                   End Sub)
    End Sub

    ''' <summary>The admin center's sync, in a domain whose mail settings name the mail stand-in's port.</summary>
    Private Shared Sub SyncAllAndMail()
        UseDatabaseWithCharges()
        SyncAll()
    End Sub

    <Fact>
    Public Sub InvoiceRefusedByQuickBooksIsLoggedAndStaysUnexported()
        ' A client of the default type is never sent, so QuickBooks refuses its invoice.
        Dim bill = NewBill(NewClient(ClientType.Default))
        Dim QBs = SyncInvoices()
        Assert.False(Exported(bill))
        Assert.True(QBs.AdminMail.Contains("invalid reference to quickbooks customer"), QBs.AdminMail)

        ' The mail stand-in (stubs/Smtp) on a port no other run holds, named by the program's mail settings.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim mail As String = IO.Path.Combine(IO.Path.GetTempPath(), Unique("mail"))
        Dim smtp = Process.Start(New ProcessStartInfo("python3", "stubs/Smtp/smtp.py " & port & " " & mail) With {.WorkingDirectory = IO.Path.Combine(SourceDir(), "..", ".."), .UseShellExecute = False})
        Try
            SetMailHost("127.0.0.1")
            Dim here As String = GetType(QuickBooksSyncTests).Assembly.Location
            Dim config = XDocument.Load(here & ".config")
            config.Root.Add(XElement.Parse("<system.net><mailSettings><smtp><network host=""127.0.0.1"" port=""" & port & """/></smtp></mailSettings></system.net>"))
            config.Save(mail & ".config")
            Dim domain = AppDomain.CreateDomain("mail", Nothing, New AppDomainSetup With {.ApplicationBase = IO.Path.GetDirectoryName(here), .ConfigurationFile = mail & ".config"})
            ' The domain is left as StartTests leaves its own: Mono's unload of a domain whose threads
            ' the sync started crashed the test run later.
            domain.DoCallBack(AddressOf SyncAllAndMail)
            Assert.False(Exported(bill))
            Assert.Contains("Invoice Sync Error Notification", IO.File.ReadAllText(Assert.Single(IO.Directory.GetFiles(mail))))
        Finally
            smtp.Kill()
            SetMailHost("")
        End Try
    End Sub

    <Fact>
    Public Sub TheQuickBooksFileRowOfTheSettingsOpensAFilePicker()
        Dim opened As Form = Nothing
        OnUiThread(Sub()
                       Dim settings As New Dramelio.POS.Controls.GASettings With {.LoadQB = True}
                       Using f As Form = ShowOnForm(settings)
                           ' The dialog that a tap on the row's action cell opens is kept and cancelled.
                           Dim t As Timer = UiThread.Later(300)
                           AddHandler t.Tick, Sub()
                                                  opened = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                                  If opened Is Nothing Then Exit Sub
                                                  t.Stop()
                                                  opened.DialogResult = DialogResult.Cancel
                                              End Sub
                           t.Start()
                           Dim row = settings.Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, Dramelio.Templates.ItemObject).theName = "Quick Books File Path :")
                           Raise(settings, "OnCellClick", New DataGridViewCellEventArgs(2, row.Index))
                       End Using
                   End Sub)
        ' The file picker (Mono's is a CommonDialog form titled Open), not the drawer picker.
        Assert.Equal("Open", opened.Text)
    End Sub

    <Fact>
    Public Sub HostOfferingOnlyQbXml10IsRefused()
        Dim versions = QBFC7Lib.QBCompany.SupportedVersions
        QBFC7Lib.QBCompany.SupportedVersions = New List(Of String) From {"1.0"}
        Try
            Assert.Contains("QuickBooks 2002 Release 1", Assert.ThrowsAny(Of Exception)(Sub() SyncItems()).Message)
        Finally
            QBFC7Lib.QBCompany.SupportedVersions = versions
        End Try
    End Sub
End Class

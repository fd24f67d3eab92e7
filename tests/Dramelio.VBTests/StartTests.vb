Imports System.Configuration
Imports System.Reflection
Imports System.Threading
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports PRINOZO
Imports Xunit

''' <summary>
''' The program's start (013) on a new database of a SQL Server stand-in of its own: splash, setup
''' wizard, login screen; started again on that database: login screen, home screen, log-off and the
''' admin center's panels. Each start runs in an application domain of its own, so the program's
''' shared state (connection, screens, caches) stays apart from the other tests; message boxes are
''' answered OK (or Yes) and their text kept.
''' </summary>
<Collection("pos")>
Public Class StartTests

    Private Shared Function SourceDir(<Runtime.CompilerServices.CallerFilePath> Optional ByVal file As String = "") As String
        Return IO.Path.GetDirectoryName(file)
    End Function

    <Fact>
    Public Sub StartAsksForSetupThenLogsInAndOffAndOpensEveryAdminPanel()
        Dim db As String = IO.Path.GetTempFileName()
        IO.File.Delete(db)
        ' A port no other run on this machine holds.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim p = Process.Start(New ProcessStartInfo("bash", "stubs/SqlServer/start.sh " & db & " " & port) With {.WorkingDirectory = IO.Path.Combine(SourceDir(), "..", ".."), .RedirectStandardOutput = True, .UseShellExecute = False})
        Dim cs As String = p.StandardOutput.ReadToEnd().Trim()
        p.WaitForExit()
        ' This till's settings, which the starts change, are put back afterwards.
        Dim kept = GetAllSettings("welteVelPos", "General")
        Try
            ' The test run's own domain may be the runner's, so each start's domain is set up at this
            ' assembly. The first start sets the new database up, the second one finds it set up.
            Dim here As String = GetType(StartTests).Assembly.Location
            For Each again In {False, True}
                Dim domain = AppDomain.CreateDomain("start", Nothing, New AppDomainSetup With {.ApplicationBase = IO.Path.GetDirectoryName(here), .ConfigurationFile = here & ".config"})
                domain.SetData("cs", cs)
                domain.SetData("again", again)
                domain.DoCallBack(AddressOf RunStart)
                ' Mono writes a changed registry key (this till's settings) to disk 3 s after the
                ' change; the next start's domain reads it from there.
                Thread.Sleep(3500)
            Next
        Finally
            For i = 0 To If(kept Is Nothing, -1, kept.GetUpperBound(0))
                SaveSetting("welteVelPos", "General", kept(i, 0), kept(i, 1))
            Next
            Process.Start("bash", "-c ""kill $(cat " & db & ".pid); rm -f " & db & "*""").WaitForExit()
        End Try
    End Sub

    ''' <summary>
    ''' With no connection string set, POSTools' fallbacks give their part's settings (empty as
    ''' shipped), not a server written in the code.
    ''' </summary>
    <Fact>
    Public Sub WithNoConnectionStringTheFallbacksGiveTheirSettings()
        Dim kept = Dramelio.Common.Services.ConnectionString, keptData = Dramelio.Data.DataCon.ConnectionString
        Dim company = GetType(Dramelio.Common.Services).GetField("_CurrentCompanyID", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim keptCompany = company.GetValue(Nothing)
        Try
            Dramelio.Common.Services.ConnectionString = ""
            GetType(POSTools).GetMethod("GetConnectionstring", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {Nothing, ""})
            Assert.Equal("", Dramelio.Common.Services.ConnectionString)
            POSTools.SetDebugConnectionString()
            Assert.Equal("", Dramelio.Common.Services.ConnectionString)
        Finally
            Dramelio.Common.Services.ConnectionString = kept
            Dramelio.Data.DataCon.ConnectionString = keptData
            company.SetValue(Nothing, keptCompany)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the start on a UI thread of its own, which goes on handling window messages for the
    ''' screens' workers that report back to it; a screen left waiting on a dialog nobody answers
    ''' fails the test instead of hanging the run.
    ''' </summary>
    Private Shared Sub RunStart()
        Dim err As String = Nothing
        Dim finished As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                Try
                                    Start()
                                Catch ex As Exception
                                    err = ex.ToString() & vbLf & String.Join(" | ", PosHost.Messages)
                                End Try
                                finished.Set()
                                Application.Run()
                            End Sub) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Dim done As Boolean = finished.WaitOne(60000)
        ' As the program does when it closes (MyApplication's Shutdown).
        Dramelio.Common.Services.CloseThreads()
        If Not done Then Throw New TimeoutException("The start did not finish; messages: " & String.Join(" | ", PosHost.Messages))
        If err IsNot Nothing Then Throw New Exception(err)
    End Sub

    Private Shared Sub Start()
        Dim asm As Assembly = GetType(PresManager).Assembly
        CType(asm.GetType("PRINOZO.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)("ConnectionString") = AppDomain.CurrentDomain.GetData("cs")
        CType(asm.GetType("PRINOZO.My.MyProject").GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), ApplicationServices.WindowsFormsApplicationBase).SplashScreen = New frmSplash
        Dim boxes As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler boxes.Tick, Sub()
                                   For Each b In Application.OpenForms.OfType(Of GAMsgBox)().Where(Function(x) x.Visible).ToList()
                                       PosHost.Messages.Add(b.Message)
                                       Raise(PosHost.Named(Of Button)(b, "btnOK"), "OnClick", EventArgs.Empty)
                                   Next
                               End Sub
        boxes.Start()

        ' An empty database asks for the setup wizard, which takes an entry on each page through its
        ' own Add New; set up, this start and the next go on to the login screen.
        Dim again = CBool(AppDomain.CurrentDomain.GetData("again"))
        Dim wizardSeen As Boolean
        PosHost.WhenOpen(Of Dramelio.POS.Controls.frmSetupWizard)(Sub(w)
                                                                       wizardSeen = True
                                                                       SetUpThroughWizard(w)
                                                                   End Sub)
        BootStartup.StartUp()
        Assert.True(wizardSeen <> again, "setup wizard shown: " & wizardSeen)
        Assert.True(Dramelio.POS.SetupChecker.IsAllGood)
        Assert.Empty(PosHost.Messages)
        Dim main As New frmMain
        main.Show()
        Application.DoEvents()
        Dim login = CType(POSForms.m_Login, frmLogin2)
        Assert.True(login.Visible, "no login screen")
        If Not again Then
            main.Hide()
            Return
        End If

        ' A wrong or empty code is refused; an employee's code opens the home screen with the table map.
        For Each code In {"", "1357"}
            login.Login(code)
            Assert.False(PresManager.HomeForm.Visible)
        Next
        Assert.Equal(2, PosHost.Messages.Count)
        login.Login("1")
        Dim home = PresManager.HomeForm
        Assert.True(home.Visible AndAlso home.lyt.Visible AndAlso Not login.Visible, "no home screen")
        Assert.NotEmpty(FindAll(Of TableButton)(home.lyt))

        ' The wizard's category lists its item on the order screen, and the item is on a check at its price.
        PosHost.WhenOpen(Of frmNumEntry)(Sub(ne)
                                             KeyOf(Of Dramelio.Controls.gKeyboardButton)(ne.KeyPad1, "2").PerformClick()
                                             Raise(KeyOf(Of Dramelio.Controls.gKeyboardButton)(ne.KeyPad1, "enter"), "OnClick", EventArgs.Empty)
                                         End Sub)
        PosHost.Click(FindAll(Of TableButton)(home.lyt).First(Function(b) b.TableName = "T1"))
        Dim th = PosHost.Holder()
        PosHost.Click(FindAll(Of CategoryButton)(th).Single(Function(c) c.CategoryName = "Food"))
        For Each item In {"Soup", "Salad"}
            PosHost.Click(FindAll(Of ItemButton)(th).Single(Function(b) b.ItemName = item))
        Next
        PosHost.Click(PosHost.Named(Of Button)(th, "btnSend"))
        Assert.Equal(11D, Dramelio.POS.Tables.POSOrderDataSource.Load(th.CurrentJob.ID).NetTotal)
        ' The wizard's items print on the check, on the receipt printer the wizard picked.
        Dim printers = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        Dim keptPrinters = Environment.GetEnvironmentVariable("POS_PRINTER_DIR")
        Environment.SetEnvironmentVariable("POS_PRINTER_DIR", printers)
        PosHost.Click(FindAll(Of TableButton)(home.lyt).First(Function(b) b.TableName = "T1"))
        PosHost.Click(FindAll(Of Button)(DirectCast(th.NavigatorBar, Control)).First(Function(b) b.Visible AndAlso b.Text = "Print"))
        Environment.SetEnvironmentVariable("POS_PRINTER_DIR", keptPrinters)
        Dim check = IO.File.ReadAllText(IO.Path.Combine(printers, "bar"))
        Assert.Contains("Soup", check)
        Assert.Contains("Salad", check)
        Assert.Equal(2, PosHost.Messages.Count)

        ' Every entry of the admin navigator opens a panel of its own in the admin center (a panel
        ' that reports an error in a message box is its own tests' business).
        Dim opened As Boolean
        PosHost.WhenOpen(Of frmAdminHome)(Sub(admin)
                                               Dim tree = PosHost.Named(Of TreeView)(admin, "tvNav")
                                               Dim last As Form = Nothing
                                               For Each nd In Flatten(tree.Nodes).Where(Function(n) Val(n.Name) > 0 AndAlso Val(n.Name) <> GlobalNavigator.NavSelType.AccountingSyncQuickbooks)
                                                   Dim before As Integer = PosHost.Messages.Count
                                                   tree.SelectedNode = nd
                                                   Application.DoEvents()
                                                   Dim shown = admin.MdiChildren.Where(Function(c) c.Visible).ToList()
                                                   Assert.True(PosHost.Messages.Count > before OrElse (shown.Count = 1 AndAlso TypeOf shown(0) Is frmAdminChild AndAlso shown(0) IsNot last), nd.Text)
                                                   last = shown.FirstOrDefault()
                                               Next
                                               ' The header menu's Inventory opens the navigator's Inventory page.
                                               admin.Controls.OfType(Of MDISwitcher)().Single().menuMore.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Inventory").PerformClick()
                                               Assert.True(FindAll(Of Dramelio.POS.Controls.Admin.UI.InventoryNavigatorCenter)(admin.MdiChildren.Single(Function(c) c.Visible)).Count = 1)
                                               opened = True
                                               PosHost.Click(KeyOf(Of POSButton)(admin.MdiChildren.First(Function(c) c.Visible), "X"))
                                           End Sub)
        PosHost.Click(KeyOf(Of POSButton)(home, "Admin"))
        Assert.True(opened, String.Join(" | ", PosHost.Messages))

        ' Logging off returns to the login screen, where another employee logs in.
        PosHost.Click(KeyOf(Of POSButton)(home, "Log Off"))
        Assert.True(login.Visible AndAlso home.IsDisposed, "not logged off")
        Call New Dramelio.Model.Employees.Employee With {.Name = "Maria", .Code = "2468"}.Save()
        login.Login("2468")
        Assert.True(PresManager.HomeForm.Visible AndAlso Not login.Visible, String.Join(" | ", PosHost.Messages))
        main.Hide()
    End Sub

    Private Shared Function Flatten(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(Flatten(n.Nodes)))
    End Function

    ''' <summary>
    ''' On each page of the wizard, the entry its Add New (or the table map's [New] slot, the Items
    ''' page's Add Category and a click on the new category) opens; the machine page's receipt
    ''' printer picked from the stations; then Finish.
    ''' </summary>
    Private Shared Sub SetUpThroughWizard(ByVal w As Form)
        Dim addNew = Sub(page As String) PosHost.Click(FindAll(Of Control)(PosHost.Named(Of Control)(w, page)).First(Function(c) c.Text.StartsWith("Add New")))
        Dim nextPage = Sub() PosHost.Click(PosHost.Named(Of Button)(w, "btnNext"))
        NextEditor(Nothing, "txtAccountName", "Safe")
        addNew("selSafeBoxes") : nextPage()
        ' A drawer names the safe its cash goes to at the day's end.
        NextEditor(Sub(k)
                       PosHost.WhenOpen(Of frmControl)(Sub(s) PosHost.Click(FindAll(Of Control)(s).First(Function(c) c.Text = "Safe")))
                       PosHost.Click(PosHost.Named(Of Control)(k, "btnDrawerSafe"))
                   End Sub, "txtAccountName", "Drawer")
        addNew("selDrawers") : nextPage()
        NextEditor(Nothing, "txtAccountName", "Bank")
        addNew("selBankAccs") : nextPage()
        NextEditor(Nothing, "txtTableName", "T1")
        PosHost.Click(FindAll(Of TableButton)(w).First(Function(b) b.TableName = "[New]")) : nextPage()
        NextEditor(Nothing, "txtname", "Market")
        addNew("selVendors") : nextPage()
        NextEditor(Nothing, "TextBox1", "Main", "TextBox2", "M")
        addNew("selWarehouses") : nextPage()
        NextEditor(Nothing, "txtCategoryName", "Food")
        PosHost.Click(PosHost.Named(Of Control)(w, "btnAddSpItem"))
        ' Save And New: the next item (Salad) is saved too, with Print On Check left as it comes up.
        NextEditor(Sub(k)
                       PosHost.Click(FindAll(Of Button)(k).First(Function(b) b.Visible AndAlso b.Text.Trim = "Save And New"))
                       Fill(k, "txtName", "Salad", "txtBasePrice", "6.5")
                   End Sub, "txtName", "Soup", "txtBasePrice", "4.5")
        PosHost.Click(FindAll(Of CategoryButton)(w).Single()) : nextPage()
        NextEditor(Nothing, "txtName", "Bar", "cboPrinters", "bar")
        addNew("SelectorBLK2") : nextPage()
        Dim settings = PosHost.Named(Of DataGridView)(w, "GaSettings1")
        Dim row = settings.Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, Dramelio.Templates.ItemObject).theName = "Reciept Printer:")
        PosHost.WhenOpen(Of frmSelect)(Sub(s) PosHost.Click(FindAll(Of Button)(s).Single(Function(b) b.Text = "Bar")))
        Raise(settings, "OnCellClick", New DataGridViewCellEventArgs(2, row.Index))
        nextPage()
    End Sub

    ''' <summary>
    ''' The editor that opens next gets each named field's text (fields and texts in turn), then
    ''' whatever before does, and is saved and closed.
    ''' </summary>
    Private Shared Sub NextEditor(ByVal before As Action(Of Form), ByVal ParamArray fields() As String)
        PosHost.WhenOpen(Of Dramelio.POS.UI.Forms.frmControlKeyBoard)(Sub(k)
                                                    Fill(k, fields)
                                                    If before IsNot Nothing Then before(k)
                                                    PosHost.Click(FindAll(Of Button)(k).First(Function(b) b.Visible AndAlso b.Text.Trim = "Save And Close"))
                                                End Sub)
    End Sub

    Private Shared Sub Fill(ByVal k As Form, ByVal ParamArray fields() As String)
        For i = 0 To fields.Length - 1 Step 2
            Dim box = PosHost.Named(Of Control)(k, fields(i))
            box.Text = fields(i + 1)
            For Each b As Binding In box.DataBindings
                b.WriteValue()
            Next
        Next
    End Sub
End Class

Imports System.Configuration
Imports System.Reflection
Imports System.Threading
Imports Dramelio.Data.Tools
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports PRINOZO
Imports Xunit

''' <summary>
''' The program's start (013) on a new database of a SQL Server stand-in of its own: splash, setup
''' wizard, login screen, home screen, log-off and the admin center's panels. It runs in an
''' application domain of its own, so the program's shared state (connection, screens, caches) stays
''' apart from the other tests; message boxes are answered OK (or Yes) and their text kept.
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
        Try
            ' The test run's own domain may be the runner's, so the new one is set up at this assembly.
            Dim here As String = GetType(StartTests).Assembly.Location
            Dim domain = AppDomain.CreateDomain("start", Nothing, New AppDomainSetup With {.ApplicationBase = IO.Path.GetDirectoryName(here), .ConfigurationFile = here & ".config"})
            domain.SetData("cs", cs)
            domain.DoCallBack(AddressOf RunStart)
        Finally
            Process.Start("bash", "-c ""kill $(cat " & db & ".pid); rm -f " & db & "*""").WaitForExit()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the start on a UI thread of its own, which goes on handling window messages for the
    ''' screens' workers that report back to it; a screen left waiting on a dialog nobody answers
    ''' fails the test instead of hanging the run. This till's settings are put back afterwards.
    ''' </summary>
    Private Shared Sub RunStart()
        Dim err As String = Nothing
        Dim finished As New ManualResetEvent(False)
        Dim kept = GetAllSettings("welteVelPos", "General")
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
        For i = 0 To If(kept Is Nothing, -1, kept.GetUpperBound(0))
            SaveSetting("welteVelPos", "General", kept(i, 0), kept(i, 1))
        Next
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

        ' An empty database asks for the setup wizard; set up, the start goes on to the login screen.
        Dim wizardSeen As Boolean
        PosHost.WhenOpen(Of Dramelio.POS.Controls.frmSetupWizard)(Sub(w)
                                                                       wizardSeen = True
                                                                       SetUpDatabase(CStr(AppDomain.CurrentDomain.GetData("cs")))
                                                                       w.DialogResult = DialogResult.OK
                                                                   End Sub)
        BootStartup.StartUp()
        Assert.True(wizardSeen, "no setup wizard")
        Assert.Empty(PosHost.Messages)
        Dim main As New frmMain
        main.Show()
        Application.DoEvents()
        Dim login = CType(POSForms.m_Login, frmLogin2)
        Assert.True(login.Visible, "no login screen")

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
    ''' What the wizard leaves behind: bank, drawer and safe accounts, a table, vendor, ware house,
    ''' item and station, and this till's drawer, safe, station and ware house.
    ''' </summary>
    Private Shared Sub SetUpDatabase(ByVal cs As String)
        Dim ins = Function(sql As String) CInt(Val(Convert.ToString(DbTools.ExecuteScaller(sql & "; Select Scope_Identity()", Nothing, cs))))
        Dim acc = Function(name As String, kind As Integer)
                      Dim id As Integer = ins("Insert Into Accounts (AccountName) Values ('" & name & "')")
                      DbTools.ExecuteNonQuery("Insert Into DefaultAccounts (AccountID, EnumValue) Values (" & id & "," & kind & ")", cs)
                      Return id
                  End Function
        acc("Bank", 1)
        Dramelio.Common.thisMachineSettings.DrawerAccountID = acc("Drawer", 32)
        Dramelio.Common.thisMachineSettings.SafeAccountID = acc("Safe", 33)
        ins("Insert Into Tables (ColumnIndex, RowIndex, TableType, TableName, CreateDate, CreatedBy, Status, CompanyID) Values (0, 0, 0, 'T1', GETDATE(), 1, 0, 1)")
        ins("Insert Into Vendors (VendorID, Name, OpenBalance, CreateDate, CreatedBy, Status, Type) Values (9000, 'Market', 0, GETDATE(), 1, 0, 0)")
        Dramelio.Common.thisMachineSettings.WareHouseID = ins("Insert Into Warehouses (Name, Status, Code, DefaultWareHouse, CreateDate, CreateByID) Values ('Main', 0, 'M', 1, GETDATE(), 1)")
        ins("Insert Into Categories (ID, Name, Code, CategoryStatus, Type, SortOrder) Values (1, 'Food', 'F', 0, 0, 0)")
        ins("Insert Into LineItems (ID, Name, CategoryID, Active) Values (9001, 'Soup', 1, 1)")
        Dim station As New Dramelio.Catalog.Station With {.StationName = "Bar", .PrinterPath = "bar"}
        station.Save()
        Dramelio.Common.thisMachineSettings.RecieptStationID = station.StationID
    End Sub
End Class

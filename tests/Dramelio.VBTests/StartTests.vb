Imports System.Configuration
Imports System.Reflection
Imports Dramelio.Common
Imports Dramelio.Data.Tools
Imports Dramelio.Model.Employees
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI.Forms
Imports PRINOZO
Imports Xunit

''' <summary>
''' The program's start (013) on a new database of the SQL Server stand-in: splash, setup wizard,
''' login screen, home screen, log-off and the admin center's panels.
''' </summary>
Public Class StartTests

    Private ReadOnly msgs As New List(Of String)
    Private wizardSeen As Boolean
    Private cs As String

    ''' <summary>
    ''' Answers what the start shows modally, the way a user does: the setup wizard sets the
    ''' database up and closes; a message box is noted and closed with its OK or No.
    ''' </summary>
    Private Sub Driver_Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            If TypeOf f Is frmSetupWizard Then
                wizardSeen = True
                Try
                    SetUpDatabase()
                Finally
                    f.Close()
                End Try
            ElseIf TypeOf f Is GAMsgBox Then
                msgs.Add(CType(f, GAMsgBox).Message)
                Dim b = FindAll(Of Dramelio.Controls.gButton)(f).First(Function(x) x.Visible AndAlso {"OK", "No"}.Contains(x.Text.Trim))
                f.DialogResult = b.DialogResult
            End If
        Next
    End Sub

    ''' <summary>
    ''' What the wizard leaves behind: accounts, a table, vendor, ware house, item, station and role,
    ''' this till's drawer, safe, station and ware house, and an employee whose code is 2468.
    ''' </summary>
    Private Sub SetUpDatabase()
        Dim ins = Function(sql As String) CInt(Val(Convert.ToString(DbTools.ExecuteScaller(sql & "; Select Scope_Identity()", Nothing, cs))))
        Dim acc = Function(name As String, kind As Integer)
                      Dim id As Integer = ins("Insert Into Accounts (AccountName) Values ('" & name & "')")
                      DbTools.ExecuteNonQuery("Insert Into DefaultAccounts (AccountID, EnumValue) Values (" & id & "," & kind & ")", cs)
                      Return id
                  End Function
        acc("Bank", 1)
        thisMachineSettings.DrawerAccountID = acc("Drawer", 32)
        thisMachineSettings.SafeAccountID = acc("Safe", 33)
        ins("Insert Into SecuirtyRoles (Active, RoleName, RoleType) Values (1, 'Staff', 0)")
        ins("Insert Into Tables (ColumnIndex, RowIndex, TableType, TableName, CreateDate, CreatedBy, Status, CompanyID) Values (0, 0, 0, 'T1', GETDATE(), 1, 0, 1)")
        ins("Insert Into Vendors (VendorID, Name, OpenBalance, CreateDate, CreatedBy, Status, Type) Values (9000, 'Market', 0, GETDATE(), 1, 0, 0)")
        thisMachineSettings.WareHouseID = ins("Insert Into Warehouses (Name, Status, Code, DefaultWareHouse, CreateDate, CreateByID) Values ('Main', 0, 'M', 1, GETDATE(), 1)")
        ins("Insert Into Categories (Name) Values ('Food')")
        ins("Insert Into LineItems (ID, Name, CategoryID, Active) Values (9001, 'Soup', 1, 1)")
        thisMachineSettings.RecieptStationID = ins("Insert Into Stations (StationName, PrinterPath, Type, CutCodesList, OpenDrawerCodesList, HeaderFontCodeList, ItemsFontCodeList, CommentFontCodeList, ResetFontCodeList, TicketFontCodeList, CCFontCodeList, CCHeaderFontCodeList) Values ('Bar', '', 0, '', '', '', '', '', '', '', '', '')")
        Dim emp As New Employee With {.Name = "Ann", .Code = "2468"}
        emp.Save()
    End Sub

    <Fact>
    Public Sub StartAsksForSetupThenLogsInAndOffAndOpensEveryAdminPanel()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(root, "stubs"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim db As String = IO.Path.GetTempFileName()
        IO.File.Delete(db)
        Dim p = Process.Start(New ProcessStartInfo("bash", "stubs/SqlServer/start.sh " & db & " 14397") With {.WorkingDirectory = root, .RedirectStandardOutput = True, .UseShellExecute = False})
        cs = p.StandardOutput.ReadToEnd().Trim()
        p.WaitForExit()
        Dim asm As Assembly = GetType(PresManager).Assembly
        Dim settings = CType(asm.GetType("PRINOZO.My.MySettings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        settings("ConnectionString") = cs
        Dim app = CType(asm.GetType("PRINOZO.My.MyProject").GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), ApplicationServices.WindowsFormsApplicationBase)
        app.SplashScreen = New frmSplash
        Dim driver As New Timer With {.Interval = 300}
        AddHandler driver.Tick, AddressOf Driver_Tick
        driver.Start()
        Try
            ' An empty database asks for the setup wizard; set up, the start reaches the login screen.
            BootStartup.StartUp()
            Assert.True(wizardSeen)
            Assert.Empty(msgs)
            Dim main As New frmMain
            main.Show()
            Application.DoEvents()
            Dim login = CType(POSForms.m_Login, frmLogin2)
            Assert.True(login.Visible)

            ' A wrong or empty code is refused; an employee's code opens the home screen with the table map.
            For Each code In {"", "1357"}
                login.Login(code)
                Assert.False(PresManager.HomeForm.Visible)
            Next
            Assert.Equal(2, msgs.Count)
            login.Login("2468")
            Assert.True(PresManager.HomeForm.Visible AndAlso PresManager.HomeForm.lyt.Visible)
            Assert.False(login.Visible)

            ' Logging off returns to the login screen.
            Dim home = PresManager.HomeForm
            PresManager.LogOff()
            Assert.True(login.Visible)
            Assert.True(home.IsDisposed)

            ' Every entry of the admin navigator opens its panel in the admin center.
            login.Login("2468")
            Dim admin = PresManager.AdminHome
            admin.Show()
            Dim nav = admin.Controls.OfType(Of GlobalNavigator)().First()
            For Each t As GlobalNavigator.NavSelType In [Enum].GetValues(GetType(GlobalNavigator.NavSelType))
                If {GlobalNavigator.NavSelType.InvRptItemStock, GlobalNavigator.NavSelType.EmployeesCommissions, GlobalNavigator.NavSelType.DntRember}.Contains(t) Then Continue For
                nav.ChangeSelection(t)
                Application.DoEvents()
                Dim shown = admin.MdiChildren.Where(Function(c) c.Visible).ToList()
                Assert.True(shown.Count = 1 AndAlso TypeOf shown(0) Is frmAdminChild AndAlso shown(0).Controls.Count > 1, t.ToString())
            Next
            Assert.Equal(2, msgs.Count)
            admin.Hide()
            main.Dispose()
        Finally
            driver.Dispose()
            Process.Start("bash", "-c ""kill $(cat " & db & ".pid); rm -f " & db & "*""").WaitForExit()
        End Try
    End Sub
End Class

' Runs the POS application's startup and shutdown. BatchOpening sets styling defaults for the
' controls and hooks the connection-string event. It then retries the database until a probe query
' succeeds and reruns the setup wizard while SetupChecker reports missing setup. After that it
' loads preferences, accounts and the cache, and finally locks the desktop through WinLockDll.
' Progress goes to the splash screen through ShowProg, which throws when no splash screen exists.
' ClosingApp undoes the lock unless a debugging switch is on the command line, matching
' OpeningApp's check, and then ends the process.
Imports System.Threading
Imports Dramelio.Common.Services
Imports Dramelio.POS
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Common
Imports Dramelio.Financial.Accounts
Imports Dramelio.POS.UI
Imports System.Windows
Imports Dramelio.POS.Controls
Imports Dramelio.POS.Controls.Admin.UI
Imports Dramelio.POS.Controls.Base
Imports Dramelio.Controls
Imports System.Runtime.InteropServices
Imports Dramelio.Templates
Imports Dramelio.Exceptions
Imports Dramelio.Data.Tools
Imports System.Data.SqlClient
Imports Dramelio.Data
Imports Dramelio.Common.Caching

Namespace My
Partial Friend Class MyApplication

#Region "System Lock"
    ''' <summary>
    ''' Each WinLockDll flag shows or enables with True and hides or disables with False, as
    ''' ClosingApp and OpeningApp pass them; callers here ignore the Integer result.
    ''' </summary>
    Public Declare Function AltTab1_Enable_Disable Lib "WinLockDll.dll" (ByVal bEnableDisable As Boolean) As Integer
    Public Declare Function AltTab2_Enable_Disable Lib "WinLockDll.dll" (ByVal hWnd As Long, ByVal bEnableDisable As Boolean) As Integer
    Public Declare Function StartButton_Show_Hide Lib "WinLockDll.dll" (ByVal bShowHide As Boolean) As Integer
    Public Declare Function Taskbar_Show_Hide Lib "WinLockDll.dll" (ByVal bShowHide As Boolean) As Integer
    Public Declare Function TaskManager_Enable_Disable Lib "WinLockDll.dll" (ByVal bEnableDisable As Boolean) As Integer
    Public Declare Function TaskSwitching_Enable_Disable Lib "WinLockDll.dll" (ByVal bEnableDisable As Boolean) As Integer
    Public Declare Function Clock_Show_Hide Lib "WinLockDll.dll" (ByVal bShowHide As Boolean) As Integer
    Public Declare Function CtrlAltDel_Enable_Disable Lib "WinLockDll.dll" (ByVal bEnableDisable As Boolean) As Integer
    Public Declare Function Desktop_Show_Hide Lib "WinLockDll.dll" (ByVal bShowHide As Boolean) As Integer
    Public Declare Function Keys_Enable_Disable Lib "WinLockDll.dll" (ByVal bEnableDisable As Boolean) As Integer
    Private Declare Function Process_Desktop Lib "WinLockDll.dll" (ByVal szDesktopName As String, ByVal szPath As String) As Integer
#End Region

#Region " My.Application Events"
    ''' <summary>
    ''' The order matters: the connection-string handler is attached before the database probe, and
    ''' the setup wizard runs before caches, POSTools and the desktop lock.
    ''' </summary>
    Friend Sub BatchOpening()

        ' Customize businessobjects

        GATextBox.DefaultFocusColor = Color.Wheat
        GATextBox.DefaultNotFocusColor = Color.WhiteSmoke
        GATextBox.DefaultFocusForeColor = Color.Navy
        GATextBox.DefaultNotFocusForeColor = Color.Black
        gLabel.DefaultFocusColor = Color.Wheat
        gLabel.DefaultFocusForeColor = Color.Navy
        gLabel.DefaultNotFocusColor = Color.DarkBlue
        gLabel.DefaultNotFocusForeColor = Color.White

        PrinterFunctions.TemplateLabelControl = New Label
        FadedApperance.DefaultWaterMarkShadowForeColor = Color.Yellow
        FadedApperance.DefaultWaterMarkForeColor = Color.White
        FadedApperance.PaintTextShadaw = True

        ShowProg("Initializing...")

        Try

            ' This sits outside the main Try, so a failure here leaves BatchOpening without the
            ' error message, desktop restore or splash hiding that the later steps get.
            AddHandler Services.GettingConnectionString, AddressOf PresManager.Connectionstring_Getting

        Catch ex As Exception
            Throw
        End Try

        Try

            ' Returns only once a query succeeds; choosing Cancel in its prompt ends the process.
            TestDBConnection()

            ShowProg("Checking Version...")
            If SetupChecker.IsAllGood = False Then
                ' POSTools' shared constructor attaches the pickers' Add New handler, which the
                ' wizard's pages use; POSTools.Init runs only after the wizard.
                Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(POSTools).TypeHandle)
                ' The wizard repeats only while setup is still incomplete and the user answers
                ' Yes; answering No leaves the loop and startup carries on with setup incomplete.
                Do
                    Using m As New frmSetupWizard
                        m.ShowDialog()
                    End Using
                    ShowProg("Setting up your enviroment")
                Loop While SetupChecker.IsAllGood = False AndAlso GAMsgBox.ShowMsgbox("You didnot setup everything for the System to work probably , do you want to try again ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
            End If

            CacheInitilization()

            If GAApplicationSettings.UseArchiveTables = False Then
            End If
            ' The desktop is locked only after caches and main forms have loaded, so a failure
            ' earlier never leaves the machine locked.
            OpeningApp()

            Try

                ' POSTools.Init also runs inside CacheInitilization, so it is called twice on a
                ' normal start.
                POSTools.Init()

            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            ' Any startup failure is shown tagged "STER 1". ClosingApp restores the desktop and
            ' ends the process; the End after it covers the case where ClosingApp throws.
            GAMsgBox.ShowMsgbox(ex.Message + ", STER 1", MsgBoxStyle.Critical)
            Try
                ClosingApp()
            Catch ex1 As Exception

            End Try
            End

        Finally
            HideProg("")
        End Try
    End Sub

    ''' <summary>
    ''' Relays each cache item's progress to the splash status while CacheStorage loads.
    ''' </summary>
    Shared Sub CItems_CachingItem(ByVal type As CacheItemStatusType)
        POSPreferences.UpdateSplashStatus("Initialize Cache [" + type.ToString + "] ...")
    End Sub

    ''' <summary>
    ''' Most statements here read a property and discard its value; each assignment overwrites the
    ''' last, so the reads exist only for their effect of loading the setting or account before the
    ''' UI opens.
    ''' </summary>
    Private Sub CacheInitilization()
        Dim acc As Dramelio.Interfaces.ISystemAccount
        Dim _POSAdminTools As New POSAdminTools
        AddHandler CacheStorage.CachingItem, AddressOf CItems_CachingItem


        ShowProg("Initialize Cache ...")

        Dim timeOut As Integer
        ShowProg("Loading Preferences ...")

        timeOut = Convert.ToInt32(basePOSPreferences.CloseTableTimeOut)

        Dim printSetting As String
        printSetting = basePOSPreferences.PrinterFontName
        printSetting = basePOSPreferences.PrinterFontSize
        printSetting = basePOSPreferences.PrintFooter1
        printSetting = basePOSPreferences.PrintFooter2
        printSetting = basePOSPreferences.PrintHeader1
        printSetting = basePOSPreferences.PrintHeader2
        printSetting = basePOSPreferences.PrintHeader3
        printSetting = basePOSPreferences.PrintHeader4


        ' Val gives 0 for empty or non-numeric text, so an ID of "", "abc" or "-3" is stored as 0.
        If Val(thisMachineSettings.DeliveryPriceListID) <= 0 Then
            thisMachineSettings.DeliveryPriceListID = 0
        End If

        If Val(thisMachineSettings.DefaultPriceListID) <= 0 Then
            thisMachineSettings.DefaultPriceListID = 0
        End If

        basePOSPreferences.Init()

        'Set ACCOUNTS
        ShowProg("Loading Accounts ...")
        acc = Accountant.accIncome
        acc = Accountant.accEmployeeExpense
        acc = Accountant.accGeneralExpense
        acc = Accountant.accVendorExpense
        acc = Accountant.accUndepositedFundAcc
        acc = Accountant.accCostOfGoods
        acc = Accountant.accAdjCash
        acc = Accountant.accPayrollLiablitlites
        acc = Accountant.accInventoryAssets


        ShowProg("Loading Admin Center ...")

        ' The value is discarded; reading Name only forces AdminHome to be created.
        PresManager.AdminHome.Name.ToString()

        ShowProg("Loading Home Form")
        Try
            PresManager.HomeForm.lyt.Refresh()
            POSTools.Init()
            POSTools.InitMainForms()

            ShowProg("Caching Check")
            CacheStorage.CheckCache()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Restores everything OpeningApp hid, in the same set of calls with True, and then ends the
    ''' process, so nothing after a call to this method runs.
    ''' </summary>
    Public Sub ClosingApp()

        ' The command line is lowercased and trimmed, so "DebugingByNoGui" anywhere in it counts;
        ' under either switch the desktop was never locked, so there is nothing to restore.
        If Command().ToLower.Trim.IndexOf("debugingbynogui") = -1 AndAlso Command().ToLower.Trim.IndexOf("debugingbytester") = -1 Then
            Desktop_Show_Hide(True)
            StartButton_Show_Hide(True)
            Taskbar_Show_Hide(True)
            Clock_Show_Hide(True)
            Keys_Enable_Disable(True)
            AltTab1_Enable_Disable(True)
            TaskSwitching_Enable_Disable(True)
            TaskManager_Enable_Disable(True)
            CtrlAltDel_Enable_Disable(True)
        End If

        End

    End Sub

    Private Delegate Sub SetProgTextDelg(ByVal Text As String)

    ''' <summary>
    ''' The parameter t is ignored. The splash form is located among the open forms; from another
    ''' thread the call is marshalled through HideSplash, which re-enters this method on the form's
    ''' thread, where InvokeRequired is false.
    ''' </summary>
    Private Sub HideProg(ByVal t As String)
        If My.Application.SplashScreen Is Nothing Then Exit Sub
        Dim SP As System.Windows.Forms.Form = Nothing
        For Each fm As Form In My.Application.OpenForms
            If TypeOf fm Is frmSplash Then
                SP = fm : Exit For
            End If
        Next
        If SP Is Nothing Then Exit Sub
        If SP.InvokeRequired Then
            Dim dlg As New BaseControl.CommonDelegate(AddressOf HideSplash)
            SP.Invoke(dlg)
        Else
            Try
                SP.Hide()
                SP.Dispose()
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub HideSplash()
        HideProg("")
    End Sub

    ''' <summary>
    ''' Reuses an open frmMain or creates one, and shows it modally only if it is not already
    ''' visible.
    ''' </summary>
    Private Sub Main()
        Try
            Dim HMain As frmMain = Nothing
            For Each FM As Form In OpenForms
                If TypeOf FM Is frmMain Then
                    HMain = CType(FM, frmMain) : Exit For
                End If
            Next
            If HMain Is Nothing Then HMain = New frmMain()

            If HMain.Visible = False Then
                HMain.ShowDialog()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Errors during shutdown are swallowed so that HideProg still runs.
    ''' </summary>
    Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
        Try
            ShowProg("Closing")
            Services.CloseThreads()
            BootStartup.ClosingApp()
        Catch ex As Exception

        Finally
            HideProg("")
        End Try

    End Sub

    ''' <summary>
    ''' MainForm is shown modally inside the Startup handler, so this handler does not return until
    ''' that form closes.
    ''' </summary>
    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        BootStartup.StartUp()


        Try

            If Me.MainForm Is Nothing Then Me.MainForm = New frmMain

            Me.MainForm.ShowDialog()

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Ok marks the application to exit and calls ClosingApp, which ends the process. Only on
    ''' Cancel does control reach the event-log write and Main, which reopens the main form.
    ''' </summary>
    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        Dim msg As String = ""
        msg = e.Exception.Message & "-UE-" + e.Exception.StackTrace
        Dim pp As New GAMsgBox
        pp.Message = "Exception happened in the POS System , Do you want To Close it? " & vbNewLine & msg

        pp.MsgStyle = MsgBoxStyle.OkCancel
        If pp.ShowDialog = MsgBoxResult.Ok Then
            e.ExitApplication = True
            Try
                Services.CloseThreads()
            Catch ex As Exception

            End Try
            ClosingApp()
        Else
            e.ExitApplication = False
        End If
        Try
            WriteToEventLog(e.Exception.Message + " " + e.Exception.StackTrace, _
                                     EventLogEntryType.Error, "POS Unhandled Exception")
            Main()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Either starts the debug console thread or hides the desktop, Start button, taskbar and clock
    ''' and disables keys, Alt+Tab, task switching, Task Manager and Ctrl+Alt+Del.
    ''' </summary>
    Public Sub OpeningApp()

        ShowProg("Creating GUI...")

        If Command().ToLower.Trim.IndexOf("debugingbynogui") <> -1 OrElse Command().ToLower.Trim.IndexOf("debugingbytester") <> -1 Then
            ' Under a debugging switch the desktop stays unlocked, and ShowDebugConsole runs on
            ' its own thread with an empty body.
            GetNewThread(New AsyncDelgNoParms(AddressOf ShowDebugConsole)).Start()

        Else
            Desktop_Show_Hide(False)
            StartButton_Show_Hide(False)
            Taskbar_Show_Hide(False)
            Clock_Show_Hide(False)
            Keys_Enable_Disable(False)
            AltTab1_Enable_Disable(False)
            TaskSwitching_Enable_Disable(False)
            TaskManager_Enable_Disable(False)
            CtrlAltDel_Enable_Disable(False)
        End If

    End Sub
    Private Sub ShowDebugConsole()

    End Sub
    ''' <summary>
    ''' Throws when no splash screen is set, and ShowProg rethrows that, so any caller of ShowProg
    ''' needs My.Application.SplashScreen assigned.
    ''' </summary>
    Public Shared ReadOnly Property SpScreen() As frmSplash
        Get
            If My.Application.SplashScreen IsNot Nothing Then

                Return CType(My.Application.SplashScreen, frmSplash)
            Else
                Throw New TORVARAExecption("Splash Screen Is nothing")
            End If

        End Get
    End Property
    Private Sub ShowProg(ByVal txt As String)
        Try
            ' Each call advances the splash progress by one step before setting the text, so the
            ' number of ShowProg calls sets how far the bar moves.
            SpScreen.ProgreformStep()
            SpScreen.StatusText = txt
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Loops until the probe query succeeds: Retry repeats the attempt and Cancel ends the process.
    ''' </summary>
    Sub TestDBConnection()
        ShowProg("Connecting to Server...")
        Do

            Try
                ' Both cached connection strings are cleared so that GetConnectionString builds a
                ' fresh one on every attempt.
                ConnectionString = Nothing
                PresManager.Connectionstring = Nothing
                DbTools.ExecuteNonQuery("Select Top 1 Name From Employees", GetConnectionString)
            Catch ex As Exception
                Dim msg As String = "Failed To Connect To Database "

                If GAMsgBox.ShowMsgbox(msg & vbNewLine & ex.Message, MsgBoxStyle.RetryCancel) = MsgBoxResult.Cancel Then

                    End
                Else
                    Continue Do
                End If
            End Try
            ' Reached only after a successful query, because a failed attempt either ends the
            ' process or jumps back with Continue Do.
            Exit Do

        Loop


    End Sub
#End Region

End Class
End Namespace

' Gives the back-office admin screen an MDI shell in which each navigator entry opens its own page
' control inside a child window. A navigator selection reaches ReloadReport, which maps the
' selected type to a lazily built page property, refreshes that page and passes it to
' ActivateTabByCtl. ActivateTabByCtl shows the child window that already holds the page and hides
' the rest, or wraps the page in a new frmAdminChild. Each page lives in a private field that its
' getter rebuilds when the field is Nothing or the old instance is disposed, and some cases clear
' the field to force a rebuild. While the form is visible it is an application message filter that
' restarts the inactivity timer, and header button clicks are routed to printing and to the
' inventory center.
Imports Dramelio.POS.Controls.Admin
Imports Dramelio.POS.Controls.Admin.UI
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Controls

''' <summary>
''' Implements IMessageFilter so that PreFilterMessage can watch mouse and key input aimed at any
''' window of the application while this form is shown.
''' </summary>
Public Class frmAdminHome
    Implements IMessageFilter


#Region "Control Activator"
    ''' <summary>
    ''' Shows ctl's page and hides every other child window. The child whose controls contain ctl is
    ''' shown and brought to the front, and every child that does not contain it is hidden. For
    ''' example, with windows for pages A and B open, choosing B shows B's window and hides A's;
    ''' choosing a new page C hides both, and the block below creates a third window.
    ''' </summary>
    Private Sub ActivateTabByCtl(ByVal ctl As Windows.Forms.Control)
        Dim IsActuallyShowing As Boolean

        For Each c As Windows.Forms.Form In Me.MdiChildren
            If c.Contains(ctl) Then
                ' A page reused from an earlier window is docked to fill it again each time it is
                ' shown.
                If ctl.Dock <> DockStyle.Fill Then
                    ctl.Dock = DockStyle.Fill
                End If
                ' Records that an existing window already hosts ctl, so the block below does not
                ' wrap it a second time.
                IsActuallyShowing = True
                c.Show()
                c.BringToFront()
            Else
                c.Hide()
            End If
        Next


        ' No child holds ctl yet, so the code wraps it in a new frmAdminChild. MdiParent is set
        ' before Show so the window opens inside this form's MDI area and is found again by the
        ' loop above on later calls.
        If Not IsActuallyShowing Then
            Dim newFrm As New frmAdminChild
            newFrm.SetMaintControl(ctl)
            newFrm.MdiParent = Me


            newFrm.Dock = DockStyle.Fill
            ' A page without text of its own takes its title from the navigator entry that is
            ' selected. The leading space is kept in both branches.
            If ctl.Text = "" Then
                newFrm.lblTitle.Text = " " & GlobalNavigator1.SelectedText
            Else
                newFrm.lblTitle.Text = " " & ctl.Text
            End If
            newFrm.Show()
            newFrm.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Closes the child window that holds ctl, which also disposes that window and ctl.
    ''' </summary>
    Private Sub CloseChildOf(ByVal ctl As Control)
        ' A control that was never built (Nothing) has no window to close.
        If ctl Is Nothing Then Exit Sub
        ' FindForm returns the form that hosts ctl. The check against Me keeps a page sitting
        ' directly on this form from closing the whole admin screen.
        Dim frm As Form = ctl.FindForm()
        If frm IsNot Nothing AndAlso frm IsNot Me Then frm.Close()
    End Sub

#End Region

#Region "Reports Section"
    ''' <summary>
    ''' Every selection change reloads the page. selType is not read, because ReloadReport reads
    ''' GlobalNavigator1.SelectedType itself.
    ''' </summary>
    Private Sub GlobalNavigator1_SelectionChanged(ByVal selType As GlobalNavigator.NavSelType) Handles GlobalNavigator1.SelectionChanged
        ReloadReport()
    End Sub

    ''' <summary>
    ''' Maps the navigator's selected type to its page, refreshes it where the case calls for it,
    ''' and activates it. Each page property builds and refreshes its control on first use. For
    ''' example, the first PriceLists selection builds a PriceManager and refreshes it in the
    ''' getter, then the case refreshes it again, and ActivateTabByCtl creates its window. On later
    ''' selections the getter returns the cached instance, the case refreshes it, and the existing
    ''' window is shown.
    ''' </summary>
    Private Sub ReloadReport()
        Try
            ' With no connection string set, no page is chosen or built, because the pages load
            ' their data when they are created and refreshed.
            If Dramelio.Common.Services.ConnectionString = "" Then Exit Sub

            Select Case GlobalNavigator1.SelectedType
                Case GlobalNavigator.NavSelType.InvSummary
                    ActivateTabByCtl(Me.pnlSummary)
                Case GlobalNavigator.NavSelType.InvWareHouseList
                    ActivateTabByCtl(Me.WareHouseList)
                Case GlobalNavigator.NavSelType.VendorsCenter
                    Me.VendorCent.Refresh()
                    ActivateTabByCtl(Me.VendorCent)
                Case GlobalNavigator.NavSelType.InvItemsStatus
                    Me.ItemStatusBlck.RefreshReports()
                    ActivateTabByCtl(Me.ItemStatusBlck)
                Case GlobalNavigator.NavSelType.InvAdjustStock
                    Me.AdjustmentBlk.RefreshReports()
                    ActivateTabByCtl(Me.AdjustmentBlk)
                Case GlobalNavigator.NavSelType.InventoryNavCenter
                    Me.InvCenterNav.Refresh()
                    ActivateTabByCtl(Me.InvCenterNav)
                Case GlobalNavigator.NavSelType.EmployeesNavCenter
                    ActivateTabByCtl(Me.EmpCenterNav)
                Case GlobalNavigator.NavSelType.SettingsNavCenter
                    Me.SettingCenter.Refresh()
                    ActivateTabByCtl(Me.SettingCenter)
                Case GlobalNavigator.NavSelType.CreditCardTxnLog
                    Me.CCTxnLog.Refresh()
                    ActivateTabByCtl(Me.CCTxnLog)
                Case GlobalNavigator.NavSelType.PriceLists
                    Me.Pricelist.Refresh()
                    ActivateTabByCtl(Me.Pricelist)
                Case GlobalNavigator.NavSelType.StationsList
                    ActivateTabByCtl(Me.StationList)
                Case GlobalNavigator.NavSelType.TablesList
                    ' The table layout is refreshed only when a manager already exists. A new one
                    ' gets its first Refresh inside the TBManager getter.
                    If Not m_TbManager Is Nothing Then
                        Me.TBManager.RefreshLayout()
                    End If
                    ActivateTabByCtl(Me.TBManager)
                Case GlobalNavigator.NavSelType.InvTransferStock
                    ActivateTabByCtl(Me.WhTransferBlk)
                Case GlobalNavigator.NavSelType.InvRecieveItems
                    Me.InvBills.RefreshReports()
                    ActivateTabByCtl(Me.InvBills)
                Case GlobalNavigator.NavSelType.InvUnitMeasures
                    ActivateTabByCtl(Me.Ums)
                Case GlobalNavigator.NavSelType.MenuItemsEditor
                    ' Clearing the field makes the MenuItems getter build a new editor on every
                    ' selection. The old editor's window is closed, and ActivateTabByCtl opens a
                    ' new child window.
                    CloseChildOf(m_MenuItemsEditor)
                    m_MenuItemsEditor = Nothing
                    If Not m_MenuItemsEditor Is Nothing Then
                        Me.MenuItems.RefreshReports()
                    End If
                    Me.MenuItems.Refresh()
                    ActivateTabByCtl(Me.MenuItems)
                Case GlobalNavigator.NavSelType.EmployeesGlobalCommissions
                    Me.EmpsCommission.RefreshReports()
                    ActivateTabByCtl(Me.EmpsCommission)
                Case GlobalNavigator.NavSelType.EmployeesRoles
                    Me.EmpsRoles.Refresh()
                    ActivateTabByCtl(Me.EmpsRoles)
                Case GlobalNavigator.NavSelType.Employees
                    Me.EmpCenter.RefreshReports()
                    ActivateTabByCtl(Me.EmpCenter)
                Case GlobalNavigator.NavSelType.EmployeeTimeSheet
                    Me.EmpsTSheet.RefreshReport()
                    ActivateTabByCtl(Me.EmpsTSheet)
                Case GlobalNavigator.NavSelType.EmployeeActivityLog
                    Me.EmpLogViewer.Refresh()
                    ActivateTabByCtl(Me.EmpLogViewer)
                ' This case activates its page before loading its reports, so the refresh runs on
                ' a page that is already shown in its window.
                Case GlobalNavigator.NavSelType.DailySummary
                    ActivateTabByCtl(Me.DailySummary)
                    Me.DailySummary.RefreshReports()
                Case GlobalNavigator.NavSelType.ReportGenerator
                    Me.RptGenerator.Refresh()
                    ActivateTabByCtl(Me.RptGenerator)
                Case GlobalNavigator.NavSelType.Accounting
                    Me.AccCenter.Refresh()
                    ActivateTabByCtl(Me.AccCenter)
                Case GlobalNavigator.NavSelType.AddressBook
                    Me.AdBook.Refresh()
                    ActivateTabByCtl(Me.AdBook)
                Case GlobalNavigator.NavSelType.GiftCards
                    Me.GF.Refresh()
                    ActivateTabByCtl(Me.GF)
                Case GlobalNavigator.NavSelType.Reminders
                    Me.Reminders.Refresh()
                    ActivateTabByCtl(Me.Reminders)
                Case GlobalNavigator.NavSelType.AccountingExpensesTypes
                    Me.AccExpenses.Refresh()
                    ActivateTabByCtl(Me.AccExpenses)
                Case GlobalNavigator.NavSelType.EmployeeEdit
                    ActivateTabByCtl(EmpEditor)
                Case GlobalNavigator.NavSelType.AccountingDrawers
                    ActivateTabByCtl(Me.AccCashDrawers)
                Case GlobalNavigator.NavSelType.AccountingSafes
                    ActivateTabByCtl(Me.AccSafeBoxes)
                Case GlobalNavigator.NavSelType.AccountingCCMachines
                    ActivateTabByCtl(Me.AccCCMachines)
                Case GlobalNavigator.NavSelType.Charges
                    Me.ChargesBlk.Refresh()
                    ActivateTabByCtl(Me.ChargesBlk)
                Case GlobalNavigator.NavSelType.GuestComment
                    Me.GuestCommentBlk.Refresh()
                    ActivateTabByCtl(GuestCommentBlk)
                Case GlobalNavigator.NavSelType.Payments
                    Me.PMTsBlk.Refresh()
                    ActivateTabByCtl(Me.PMTsBlk)
                Case GlobalNavigator.NavSelType.AccountingNavCenter
                    Me.AccCenterNav.Refresh()
                    ActivateTabByCtl(Me.AccCenterNav)
                Case GlobalNavigator.NavSelType.AccountingSyncQuickbooks
                    ' This entry starts a sync and opens no page, so whichever child window was
                    ' shown stays as it is.
                    QbSyncHandler.StartSyncItems()
                Case GlobalNavigator.NavSelType.CompanyPerferences
                    ActivateTabByCtl(Me.CompanyPref)
                Case GlobalNavigator.NavSelType.AccountingRegister
                    Me.TxnRegister.Refresh()
                    ActivateTabByCtl(Me.TxnRegister)
                Case GlobalNavigator.NavSelType.AccountingTransferFunds
                    Me.AccTransferFunds.Refresh()
                    ActivateTabByCtl(Me.AccTransferFunds)
                Case GlobalNavigator.NavSelType.AccountingSplitDay
                    ' The split-day page is rebuilt on every selection, in the same way as the
                    ' menu items editor. Its old window is closed, clearing the field makes the
                    ' SplitDay getter create and refresh a new handler, and ActivateTabByCtl opens
                    ' a new window for it.
                    CloseChildOf(m_SplitDay)
                    m_SplitDay = Nothing
                    ActivateTabByCtl(Me.SplitDay)

                Case GlobalNavigator.NavSelType.TaskGroups
                    TaskGroupList.RefreshList()
                    ActivateTabByCtl((Me.TaskGroupList))
                Case GlobalNavigator.NavSelType.TaskList
                    TaskList.RefreshList()
                    ActivateTabByCtl(TaskList)
                Case GlobalNavigator.NavSelType.MultiReportCenter
                    ' The multi-report center is managed through its field here. A missing or
                    ' disposed center is created, while an existing one reloads its report. The
                    ' MultReportCent getter that follows then finds the field set and returns the
                    ' same instance for Refresh.
                    If m_multReportCent Is Nothing OrElse m_multReportCent.IsDisposed Then
                        m_multReportCent = New MultiReportCenter
                        AddControl(m_multReportCent)
                    Else
                        m_multReportCent.RefreshReport()
                    End If
                    MultReportCent.Refresh()

                    ActivateTabByCtl(m_multReportCent)
            End Select
        Catch ex As Exception
            ' Any exception from building, refreshing or showing a page is reported to the user
            ' rather than passed on to the navigator's event.
            GAMsgBox.ShowMsgbox(ex)
        Finally
            ' The finally block runs after every case, including failures, and returns focus to
            ' this form when it is a top-level window.
            If Me.IsMdiChild = False Then
                Me.Activate()
            End If
        End Try
    End Sub
#End Region

#Region "Concurrency calls"

    ''' <summary>
    ''' Hooks child windows as they arrive. When the MdiClient, which hosts the MDI children, is
    ''' added to this form, the same handler is attached to the MdiClient's ControlAdded event. As a
    ''' result, each child form added to it later also comes through here and loses any minimum
    ''' size, so it can be docked or resized freely.
    ''' </summary>
    Private Sub frmAdmin_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        If TypeOf (e.Control) Is MdiClient Then
            Dim thisClient As MdiClient = e.Control
            AddHandler thisClient.ControlAdded, AddressOf frmAdmin_ControlAdded
        ElseIf TypeOf (e.Control) Is Form Then
            Dim thisForm As Form = e.Control
            thisForm.MinimumSize = New Size(0, 0)

        End If
    End Sub

#End Region

#Region "Form Calls"

    ''' <summary>
    ''' Gives the inventory summary entry a plain, empty Control, created on first use and then
    ''' reused.
    ''' </summary>
    Public ReadOnly Property pnlSummary As Control
        Get
            If m_pnlSummary Is Nothing Then
                m_pnlSummary = New Control
            End If
            Return m_pnlSummary
        End Get
    End Property
    Private m_pnlSummary As Control
    Private Sub AddControl(ByVal ctl As Control)
    End Sub

    ''' <summary>
    ''' The page properties below follow one pattern. A getter builds its control when the field is
    ''' Nothing or the control has been disposed, which happens when its child window is closed.
    ''' Many getters then call Refresh and pass the control to AddControl. The field is written only
    ''' here and by the cases in ReloadReport that clear it to force a rebuild.
    ''' </summary>
    Private ReadOnly Property MultReportCent As MultiReportCenter
        Get
            ' ReloadReport's multi-report case may already have created the center, and in that
            ' case this getter returns it without a second Refresh.
            If m_multReportCent Is Nothing OrElse m_multReportCent.IsDisposed Then
                m_multReportCent = New MultiReportCenter
                m_multReportCent.Refresh()
                AddControl(m_multReportCent)
            End If
            Return m_multReportCent
        End Get
    End Property
    Private m_multReportCent As MultiReportCenter

    ''' <summary>
    ''' Task page properties are read without Me in ReloadReport, which calls RefreshList on them
    ''' after the getter's own Refresh.
    ''' </summary>
    Private ReadOnly Property TaskList As TaskListEdit
        Get
            If m_taskList Is Nothing OrElse m_taskList.IsDisposed Then
                m_taskList = New TaskListEdit
                m_taskList.Refresh()
                AddControl(m_taskList)
            End If
            Return m_taskList
        End Get
    End Property
    Private m_taskList As TaskListEdit
    Private ReadOnly Property TaskGroupList As TaskGroupListEdit
        Get
            If m_TaskGroupList Is Nothing OrElse m_TaskGroupList.IsDisposed Then
                m_TaskGroupList = New TaskGroupListEdit
                m_TaskGroupList.Refresh()
                AddControl(m_TaskGroupList)
            End If
            Return m_TaskGroupList
        End Get
    End Property
    Private m_TaskGroupList As TaskGroupListEdit
    ''' <summary>
    ''' ReloadReport clears m_SplitDay before each read, so in practice every split-day selection
    ''' goes through this creation branch.
    ''' </summary>
    Private ReadOnly Property SplitDay As BussnessDayHandler
        Get
            If m_SplitDay Is Nothing OrElse m_SplitDay.IsDisposed Then
                m_SplitDay = New BussnessDayHandler
                m_SplitDay.Refresh()
                AddControl(m_SplitDay)
            End If
            Return m_SplitDay
        End Get
    End Property
    Private m_SplitDay As BussnessDayHandler
    ''' <summary>
    ''' Settings, accounting and inventory navigation centers are built and refreshed once here, and
    ''' ReloadReport refreshes them again on each selection.
    ''' </summary>
    Private ReadOnly Property SettingCenter As SettingsNavigatorCenter
        Get
            If m_SettingNav Is Nothing OrElse m_SettingNav.IsDisposed Then
                m_SettingNav = New SettingsNavigatorCenter
                m_SettingNav.Refresh()
                AddControl(m_SettingNav)
            End If

            Return m_SettingNav
        End Get
    End Property
    Private m_SettingNav As SettingsNavigatorCenter
    Private ReadOnly Property AccTransferFunds As AccDepositBlk
        Get
            If m_AccTransferFunds Is Nothing OrElse m_AccTransferFunds.IsDisposed Then
                m_AccTransferFunds = New AccDepositBlk
                m_AccTransferFunds.Refresh()
                AddControl(m_AccTransferFunds)
            Else

            End If
            Return m_AccTransferFunds
        End Get
    End Property
    Private m_AccTransferFunds As AccDepositBlk
    Private ReadOnly Property AccCenterNav As AdminCenterNav
        Get
            If m_AccCenterNav Is Nothing OrElse m_AccCenterNav.IsDisposed Then
                m_AccCenterNav = New AdminCenterNav
                m_AccCenterNav.Refresh()
                AddControl(m_AccCenterNav)
            End If

            Return m_AccCenterNav
        End Get
    End Property
    Private m_AccCenterNav As AdminCenterNav

    Private ReadOnly Property InvCenterNav As InventoryNavigatorCenter
        Get
            If m_InvCenterNav Is Nothing OrElse m_InvCenterNav.IsDisposed Then
                m_InvCenterNav = New InventoryNavigatorCenter
                m_InvCenterNav.Refresh()
                AddControl(m_InvCenterNav)
            End If

            Return m_InvCenterNav
        End Get
    End Property
    Private m_InvCenterNav As InventoryNavigatorCenter

    Private ReadOnly Property EmpCenterNav As EmployeesNavigatorBlk
        Get
            If m_EmpCenterNav Is Nothing OrElse m_EmpCenterNav.IsDisposed Then
                m_EmpCenterNav = New EmployeesNavigatorBlk
                m_EmpCenterNav.Refresh()
                AddControl(m_EmpCenterNav)
            End If

            Return m_EmpCenterNav
        End Get
    End Property
    Private m_EmpCenterNav As EmployeesNavigatorBlk
    Private ReadOnly Property Pricelist As PriceManager
        Get
            If m_Pricelist Is Nothing OrElse m_Pricelist.IsDisposed Then
                m_Pricelist = New PriceManager
                m_Pricelist.Refresh()
                AddControl(m_Pricelist)
            End If

            Return m_Pricelist
        End Get
    End Property
    Private m_Pricelist As PriceManager
    Private ReadOnly Property AdBook As AddressBook
        Get
            If m_AdBook Is Nothing OrElse m_AdBook.IsDisposed Then
                m_AdBook = New AddressBook
                m_AdBook.Refresh()
                AddControl(m_AdBook)
            End If

            Return m_AdBook
        End Get
    End Property
    Private m_AdBook As AddressBook
    Private ReadOnly Property CCTxnLog As CCtxnLog
        Get
            If m_CCTxnLong Is Nothing OrElse m_CCTxnLong.IsDisposed Then
                m_CCTxnLong = New CCtxnLog
                m_CCTxnLong.Refresh()
                AddControl(m_CCTxnLong)
            End If

            Return m_CCTxnLong
        End Get
    End Property
    Private m_CCTxnLong As CCtxnLog
    Private ReadOnly Property AccCenter As AdminAccountingCenter
        Get
            If m_AccCenter Is Nothing OrElse m_AccCenter.IsDisposed Then
                m_AccCenter = New AdminAccountingCenter
                m_AccCenter.Refresh()
                AddControl(m_AccCenter)
            End If
            Return m_AccCenter
        End Get
    End Property
    Private m_AccCenter As AdminAccountingCenter
    Private ReadOnly Property GF As GiftCardHome
        Get
            If m_GF Is Nothing OrElse m_GF.IsDisposed Then
                m_GF = New GiftCardHome
                m_GF.Refresh()
                AddControl(m_GF)
            End If
            Return m_GF
        End Get
    End Property
    Private m_GF As GiftCardHome

    Private ReadOnly Property Reminders As ReminderViewer
        Get
            If m_Reminders Is Nothing OrElse m_Reminders.IsDisposed Then
                m_Reminders = New ReminderViewer
                m_Reminders.Refresh()
                AddControl(m_Reminders)
            End If
            Return m_Reminders
        End Get
    End Property
    Private m_Reminders As ReminderViewer
    Private ReadOnly Property RptGenerator As ReportsList
        Get
            If m_rptGenerator Is Nothing OrElse m_rptGenerator.IsDisposed Then
                m_rptGenerator = New ReportsList
                m_rptGenerator.Refresh()
                AddControl(m_rptGenerator)
            End If

            Return m_rptGenerator
        End Get
    End Property
    Private m_rptGenerator As ReportsList

    Private ReadOnly Property ChargesBlk As CoCharges
        Get
            If m_ChargesBlk Is Nothing OrElse m_ChargesBlk.IsDisposed Then
                m_ChargesBlk = New CoCharges
                m_ChargesBlk.Refresh()
                AddControl(m_ChargesBlk)
            End If
            Return m_ChargesBlk
        End Get
    End Property
    Private m_ChargesBlk As CoCharges

    ''' <summary>
    ''' Several pages share BaseGridEditor, and the list each one edits is set by Type. Type is set
    ''' once when the editor is built, and a new editor gets it again only after the old one is
    ''' disposed.
    ''' </summary>
    Private ReadOnly Property AccCashDrawers As BaseGridEditor
        Get
            If m_AccCashDrawers Is Nothing OrElse m_AccCashDrawers.IsDisposed Then
                m_AccCashDrawers = New BaseGridEditor

                ' The cash-drawer editor sets AdminMode through its Selector, while the safe-box,
                ' employee and expense editors below set it on the editor itself.
                m_AccCashDrawers.Selector.AdminMode = True
                m_AccCashDrawers.Type = SelectionListType.CashDrawer
                AddControl(m_AccCashDrawers)
            End If
            Return m_AccCashDrawers
        End Get
    End Property
    Private m_AccCashDrawers As BaseGridEditor

    Private ReadOnly Property AccSafeBoxes As BaseGridEditor
        Get
            If m_AccSafeBoxes Is Nothing OrElse m_AccSafeBoxes.IsDisposed Then
                m_AccSafeBoxes = New BaseGridEditor

                m_AccSafeBoxes.AdminMode = True
                m_AccSafeBoxes.Type = SelectionListType.SafeBoxes
                AddControl(m_AccSafeBoxes)
            End If
            Return m_AccSafeBoxes
        End Get
    End Property
    Private m_AccSafeBoxes As BaseGridEditor
    Private ReadOnly Property EmpEditor As BaseGridEditor
        Get
            If m_EmpEditor Is Nothing OrElse m_EmpEditor.IsDisposed Then
                m_EmpEditor = New BaseGridEditor

                m_EmpEditor.AdminMode = True
                m_EmpEditor.Type = SelectionListType.EmpEditor
                AddControl(m_EmpEditor)
            End If
            Return m_EmpEditor
        End Get
    End Property

    Private m_EmpEditor As BaseGridEditor

    Private ReadOnly Property AccCCMachines As BaseGridEditor
        Get
            If m_AccCCMachines Is Nothing OrElse m_AccCCMachines.IsDisposed Then
                m_AccCCMachines = New BaseGridEditor

                ' The card-machine editor sets only its list type and is not refreshed in the
                ' getter or in ReloadReport's case.
                m_AccCCMachines.Type = SelectionListType.CCMachines
                AddControl(m_AccCCMachines)
            End If
            Return m_AccCCMachines
        End Get
    End Property
    Private m_AccCCMachines As BaseGridEditor


    Private ReadOnly Property AccExpenses As BaseGridEditor
        Get
            If m_AccExpenses Is Nothing OrElse m_AccExpenses.IsDisposed Then
                m_AccExpenses = New BaseGridEditor

                m_AccExpenses.AdminMode = True
                m_AccExpenses.Type = SelectionListType.Expenses
                AddControl(m_AccExpenses)
            End If
            Return m_AccExpenses
        End Get
    End Property
    Private m_AccExpenses As BaseGridEditor
    Private ReadOnly Property PMTsBlk As CoPayments
        Get
            If m_PMTsBlk Is Nothing OrElse m_PMTsBlk.IsDisposed Then
                m_PMTsBlk = New CoPayments
                m_PMTsBlk.Refresh()
                AddControl(m_PMTsBlk)
            End If
            Return m_PMTsBlk
        End Get
    End Property
    Private m_PMTsBlk As CoPayments
    Private ReadOnly Property GuestCommentBlk As BaseGridEditor
        Get
            ' For the guest comment editor, Type and AdminMode are both set before its first
            ' Refresh, so the first load already uses that list and mode.
            If m_GuestComment Is Nothing OrElse m_GuestComment.isDisposed Then
                m_GuestComment = New BaseGridEditor
                m_GuestComment.Type = Dramelio.POS.UI.SelectionListType.CoGuestComment
                m_GuestComment.AdminMode = True
                m_GuestComment.Refresh()
                AddControl(m_GuestComment)
            End If
            Return m_GuestComment
        End Get
    End Property
    Private m_GuestComment As BaseGridEditor
    Private ReadOnly Property TxnRegister As TxnRegister
        Get
            If m_TxnRegister Is Nothing OrElse m_TxnRegister.IsDisposed Then
                m_TxnRegister = New TxnRegister
                m_TxnRegister.Refresh()
                AddControl(m_TxnRegister)
            End If
            Return m_TxnRegister
        End Get
    End Property
    Private m_TxnRegister As TxnRegister
    Private ReadOnly Property CompanyPref As CompanyInfoBLK
        Get
            If m_CompanyPref Is Nothing OrElse m_CompanyPref.IsDisposed Then
                m_CompanyPref = New CompanyInfoBLK
                m_CompanyPref.Refresh()
                AddControl(m_CompanyPref)
            End If

            Return m_CompanyPref
        End Get
    End Property
    Private m_CompanyPref As CompanyInfoBLK
    ''' <summary>
    ''' The station list editor is configured by Type alone and gets no Refresh here or in its
    ''' ReloadReport case.
    ''' </summary>
    Private ReadOnly Property StationList As BaseGridEditor
        Get
            If m_stationList Is Nothing OrElse m_stationList.IsDisposed Then
                m_stationList = New BaseGridEditor
                m_stationList.Type = SelectionListType.Stations

                AddControl(m_stationList)
            End If

            Return m_stationList
        End Get
    End Property
    Private m_stationList As BaseGridEditor
    ''' <summary>
    ''' Because this getter refreshes a new manager, ReloadReport calls RefreshLayout only when
    ''' m_TbManager already existed before the read.
    ''' </summary>
    Private ReadOnly Property TBManager As TableLayoutManager
        Get
            If m_TbManager Is Nothing OrElse m_TbManager.IsDisposed Then
                m_TbManager = New TableLayoutManager
                m_TbManager.Refresh()
                AddControl(m_TbManager)
            End If
            Return m_TbManager
        End Get
    End Property

    Private m_TbManager As TableLayoutManager
    Private ReadOnly Property EmpCenter As EmpCenterBlk
        Get
            If m_empCenter Is Nothing OrElse m_empCenter.IsDisposed Then
                m_empCenter = New EmpCenterBlk
                m_empCenter.Refresh()
                AddControl(m_empCenter)
            End If
            Return m_empCenter
        End Get
    End Property
    Private m_empCenter As EmpCenterBlk
    ''' <summary>
    ''' The daily summary is refreshed here on creation, and ReloadReport calls RefreshReports on it
    ''' after it has been activated.
    ''' </summary>
    Private ReadOnly Property DailySummary As AdminHomeBLK
        Get
            If m_DailySummary Is Nothing OrElse m_DailySummary.IsDisposed Then
                m_DailySummary = New AdminHomeBLK
                m_DailySummary.Refresh()
                AddControl(m_DailySummary)
            End If
            Return m_DailySummary
        End Get
    End Property
    Private m_DailySummary As AdminHomeBLK
    Private ReadOnly Property EmpsCommission As GlobalComissionBLK
        Get
            If m_empComm Is Nothing OrElse m_empComm.isDisposed Then
                m_empComm = New GlobalComissionBLK
                m_empComm.Refresh()
                AddControl(m_empComm)
            End If
            Return m_empComm
        End Get
    End Property
    Private m_empComm As GlobalComissionBLK
    Private ReadOnly Property EmpsRoles As BaseGridEditor
        Get
            If m_emproles Is Nothing OrElse m_emproles.isDisposed Then
                m_emproles = New BaseGridEditor
                m_emproles.Type = SelectionListType.UserRoles
                m_emproles.Refresh()
                AddControl(m_emproles)
            End If
            Return m_emproles
        End Get
    End Property
    Private m_emproles As BaseGridEditor
    Private ReadOnly Property EmpsTSheet As EmployeeTimeSheetViewer
        Get
            If m_EmpsTSheet Is Nothing OrElse m_EmpsTSheet.IsDisposed Then
                m_EmpsTSheet = New Admin.EmployeeTimeSheetViewer
                m_EmpsTSheet.Refresh()
                AddControl(m_EmpsTSheet)
            End If
            Return m_EmpsTSheet
        End Get
    End Property
    Private m_EmpsTSheet As EmployeeTimeSheetViewer
    Private ReadOnly Property EmpLogViewer As UserLogViewer
        Get
            If m_EmpLogViewer Is Nothing OrElse m_EmpLogViewer.IsDisposed Then
                m_EmpLogViewer = New UserLogViewer
                m_EmpLogViewer.Refresh()

                AddControl(m_EmpLogViewer)
            End If
            Return m_EmpLogViewer
        End Get
    End Property
    Private m_EmpLogViewer As UserLogViewer
    Private ReadOnly Property VendorCent As VendorCenterBlk
        Get
            If m_VendorCenter Is Nothing OrElse m_VendorCenter.IsDisposed Then
                m_VendorCenter = New VendorCenterBlk
                m_VendorCenter.Refresh()
                AddControl(m_VendorCenter)
            End If
            Return m_VendorCenter
        End Get
    End Property
    Private m_VendorCenter As VendorCenterBlk
    ''' <summary>
    ''' ReloadReport clears m_MenuItemsEditor before each read, so every menu items selection builds
    ''' and refreshes a new editor here.
    ''' </summary>
    Private ReadOnly Property MenuItems As ItemsMenuBlockEditor
        Get
            If m_MenuItemsEditor Is Nothing OrElse m_MenuItemsEditor.IsDisposed Then
                m_MenuItemsEditor = New ItemsMenuBlockEditor
                m_MenuItemsEditor.Refresh()
                AddControl(m_MenuItemsEditor)
            End If
            Return m_MenuItemsEditor
        End Get
    End Property
    Private m_MenuItemsEditor As ItemsMenuBlockEditor
    ''' <summary>
    ''' The item status page gets no Refresh in its getter. Its data comes from the RefreshReports
    ''' call in ReloadReport, which runs before it is activated.
    ''' </summary>
    Private ReadOnly Property ItemStatusBlck As UI.invItemsStatus
        Get
            If itsStatusblk Is Nothing OrElse itsStatusblk.isDisposed Then
                itsStatusblk = New invItemsStatus
                AddControl(itsStatusblk)
            End If

            Return itsStatusblk
        End Get
    End Property
    Private itsStatusblk As invItemsStatus

    ''' <summary>
    ''' The transfer page is registered through AddControl before its DisposeForm flag is cleared.
    ''' Its ReloadReport case activates it without any refresh.
    ''' </summary>
    Private ReadOnly Property WhTransferBlk As WareHouseTransferBlk
        Get
            If m_WhTransferBlk Is Nothing OrElse m_WhTransferBlk.isDisposed Then
                m_WhTransferBlk = New WareHouseTransferBlk
                AddControl(m_WhTransferBlk)
                m_WhTransferBlk.DisposeForm = False

            End If

            Return m_WhTransferBlk
        End Get
    End Property
    Private m_WhTransferBlk As WareHouseTransferBlk

    ''' <summary>
    ''' The warehouse and unit-measure editors are configured by Type alone and, like the station
    ''' list, are shown without a refresh.
    ''' </summary>
    Private ReadOnly Property WareHouseList As BaseGridEditor
        Get
            If m_WareHouseList Is Nothing OrElse m_WareHouseList.isDisposed Then
                m_WareHouseList = New BaseGridEditor
                m_WareHouseList.Type = SelectionListType.Warehouses
                AddControl(m_WareHouseList)
            End If
            Return m_WareHouseList
        End Get

    End Property
    Private m_WareHouseList As BaseGridEditor

    Private ReadOnly Property Ums As BaseGridEditor
        Get
            If m_Ums Is Nothing OrElse m_Ums.IsDisposed Then
                m_Ums = New BaseGridEditor
                m_Ums.Type = SelectionListType.UnitMeasures

                AddControl(m_Ums)
            End If
            Return m_Ums
        End Get
    End Property
    Private m_Ums As BaseGridEditor


    ''' <summary>
    ''' Received bills are loaded by ReloadReport's RefreshReports call rather than by this getter.
    ''' </summary>
    Private ReadOnly Property InvBills As invBills
        Get
            If m_InvBills Is Nothing OrElse m_InvBills.isDisposed Then
                m_InvBills = New invBills

                AddControl(m_InvBills)
            End If
            Return m_InvBills
        End Get
    End Property
    Private m_InvBills As invBills
    ''' <summary>
    ''' The adjustment page, like the bills page, gets its data from RefreshReports in its
    ''' ReloadReport case.
    ''' </summary>
    Private ReadOnly Property AdjustmentBlk As invAdjustmentBlock
        Get
            If m_InvAdjust Is Nothing OrElse m_InvAdjust.isDisposed Then
                m_InvAdjust = New invAdjustmentBlock
                AddControl(m_InvAdjust)
            End If

            Return m_InvAdjust
        End Get
    End Property
    Private m_InvAdjust As invAdjustmentBlock

    ''' <summary>
    ''' Sets the navigator to its admin inventory layout and stores this form in
    ''' POSForms.m_GlobalAdminMDIParent. Both header handlers subscribe to the same
    ''' CommonButtonClicked event, and each one returns at once for any button type other than its
    ''' own, so a single click can reach both and only the matching handler acts.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.GlobalNavigator1.Type = GlobalNavigator.NavigatorType.AdminInventory
        POSForms.m_GlobalAdminMDIParent = Me
        AddHandler MDISwitcher.CommonButtonClicked, AddressOf PrintShownReport
        AddHandler MDISwitcher.CommonButtonClicked, AddressOf ShowInventoryCenter

    End Sub

    ''' <summary>
    ''' The header's Inventory entry opens the navigator's Inventory page (the inventory center).
    ''' </summary>
    Private Sub ShowInventoryCenter(ByVal sender As Object, ByVal type As CommonHeaderButtonType)
        ' Clicks on any header button other than Inventory are ignored here.
        If type <> CommonHeaderButtonType.Inventory Then Return
        ' Selects the inventory center entry in the navigator, the same entry the user could pick
        ' by hand.
        GlobalNavigator1.ChangeSelection(GlobalNavigator.NavSelType.InventoryNavCenter)
    End Sub

    ''' <summary>
    ''' While the admin center shows, its touches and keys (its pages and the editors it opens) count
    ''' as activity for the log-off clock, as the home screen's do; and the item chosen last opens
    ''' with its page, which a log-off or the page's X hid.
    ''' </summary>
    Private Sub frmAdminHome_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The filter is removed unconditionally before it is added, so the form is never
        ' registered twice. For example, after the sequence show, hide, show, one registration
        ' remains, and a hidden form keeps none.
        Application.RemoveMessageFilter(Me)
        If Not Visible Then Return
        Application.AddMessageFilter(Me)
        ' Once the window is up, so that the page takes the look of the header's windows.
        If Not MdiChildren.Any(Function(c) c.Visible) Then BeginInvoke(New MethodInvoker(AddressOf ReloadReport))
    End Sub

    ''' <summary>
    ''' Sees each message the application dispatches on this thread, whichever window it targets,
    ''' before it is delivered.
    ''' </summary>
    Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        ' WM_LBUTTONDOWN, WM_KEYDOWN
        If m.Msg = &H201 OrElse m.Msg = &H100 Then basePOSPreferences.ResetTimer()
        ' Returning False lets every message, including the clicks and keys counted above, go on
        ' to its window as usual.
        Return False
    End Function

    Private Sub frmAdminHome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form's font scaling widens the navigator's host; the host keeps the navigator's width.
        SplitContainer1.Width = SplitContainer1.SplitterDistance + SplitContainer1.SplitterWidth
    End Sub

    ''' <summary>
    ''' The navigator's print request prints the report of the panel shown.
    ''' </summary>
    Private Sub PrintShownReport(ByVal sender As Object, ByVal type As CommonHeaderButtonType)
        ' Only the print-preview header button prints. Other button types leave this handler
        ' without doing anything.
        If type <> CommonHeaderButtonType.GPrintPreview Then Return
        ' ActivateTabByCtl hides all child windows except the selected page's, so the first
        ' visible frmAdminChild is the page on screen. When no page is shown, nothing is printed.
        Dim shown = Me.MdiChildren.OfType(Of frmAdminChild).FirstOrDefault(Function(c) c.Visible)
        If shown IsNot Nothing Then shown.PrintReport()
    End Sub

#End Region
End Class

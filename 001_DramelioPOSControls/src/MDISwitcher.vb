' Builds and runs the POS screen header: a user control holding the MDI window switcher panel,
' exit buttons, an unread-message button and a drop-down menu of management screens and reports.
' Each menu entry reports its click through the shared CommonButtonClicked event, tagged with a
' CommonHeaderButtonType. Handlers elsewhere open the matching screen from that event without a
' reference to this control. On each user login, ReBuildInterface hides the menu entries the
' user's role attributes do not grant, raises the shared HideCommonButton event for each hidden
' kind, and closes the open child forms. Setting ShowCalc invalidates the control, and
' OnInvalidated resizes the calculator's column to match.
Imports Dramelio.Common
Imports System.Windows.Forms
Imports System
Imports Dramelio.Data
Imports Dramelio.Security
Imports Dramelio.POS.UI
Imports Dramelio.Reports
Imports Dramelio.Model.Employees
Imports Dramelio.POS.UI.Forms


Public Class MDISwitcher
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Backing value for ShowCalc; OnInvalidated reads it to give the calculator column a width of
    ''' 35 when True and 0 when False.
    ''' </summary>
    Private m_ShowCalc As Boolean = True
    ''' <summary>
    ''' Backing value for ShowMenu; in this class it is only stored and returned by the property.
    ''' </summary>
    Private m_ShowMenu As Boolean = True
    ''' <summary>
    ''' The order matters: report items are inserted before SetProperites runs, so they get the same
    ''' styling and default icon as the designer's items.
    ''' </summary>
    Sub New()
        InitializeComponent()
        Me.btnExit.Image = My.Resources.Close_32
        Me.btnExitAll.Image = My.Resources.CloseAll_32
        menuMore.Renderer = New Dramelio.Controls.TSPProffessionalRender()
        ' The two report screens the header handlers open (sales with its chart, stored reports).
        menuMore.Items.Insert(1, New POSStripMenuItem With {.Text = "Sales Report", .Tag = CommonHeaderButtonType.chbtSALESREPORT})
        menuMore.Items.Insert(2, New POSStripMenuItem With {.Text = "Review Reports", .Tag = CommonHeaderButtonType.chbtRevivewReports})
        ' The handler reads Tag from the clicked item, so the enum value stored in Tag at
        ' insertion decides which screen is requested.
        AddHandler menuMore.Items(1).Click, Sub(s, e) RaiseButtonClicked(s, CType(s, ToolStripItem).Tag)
        AddHandler menuMore.Items(2).Click, Sub(s, e) RaiseButtonClicked(s, CType(s, ToolStripItem).Tag)
        ' The sales reports by item, category, employee and hour (ItemsReportBlk).
        Dim at As Integer = 3
        For Each rpt In {Tuple.Create("Items Report", CommonHeaderButtonType.ItemsReport), Tuple.Create("Categories Report", CommonHeaderButtonType.CategoryReport),
                         Tuple.Create("Employees Report", CommonHeaderButtonType.EmployeesReport), Tuple.Create("Hourly Report", CommonHeaderButtonType.HourlyReport)}
            Dim mi As New POSStripMenuItem With {.Text = rpt.Item1, .Tag = rpt.Item2}
            ' The lambda takes the type from the sender's Tag rather than from the loop variable,
            ' so each item raises its own report type.
            AddHandler mi.Click, Sub(s, e) RaiseButtonClicked(s, CType(s, ToolStripItem).Tag)
            menuMore.Items.Insert(at, mi) : at += 1
        Next
        SetProperites(menuMore)
        ' Every login rebuilds the header for the new user through EmployeeChanged.
        AddHandler Services.UserLoggedIn, AddressOf EmployeeChanged
        Me.PricelistManagerTSMITEM.Image = My.Resources.PriceManager_48
        ' The unread-message button takes the header's last column.
        tbAllControls.ColumnCount = 5
        tbAllControls.ColumnStyles(4).Width = 70
        tbAllControls.Controls.Add(New InboxButton With {.Dock = DockStyle.Fill}, 4, 0)
        ' The menu button takes the column after it and opens the header's menu.
        Dim btnMenu As New POSButton With {.Text = "Menu", .Dock = DockStyle.Fill}
        ' The menu opens at Point(0, Height) relative to the button, which is its bottom-left
        ' corner. For a 40-pixel-high button that is (0, 40).
        AddHandler btnMenu.Click, Sub(s, e) menuMore.Show(btnMenu, New Point(0, btnMenu.Height))
        tbAllControls.ColumnCount = 6
        ' A new absolute style is appended for column 5, so both added columns are 70 pixels wide.
        tbAllControls.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 70))
        tbAllControls.Controls.Add(btnMenu, 5, 0)
        Me.MdiSwitcherPanel1.IsVertical = False
        Dim col1 As Color = Color.FromArgb(178, 211, 255)
        Dim col2 As Color = Color.FromArgb(221, 236, 255)
        Dim ctrl As Control
        ' Only direct children of tblFunctions are restyled. POSButtons also lose their border,
        ' and controls of other types keep their look.
        For Each ctrl In MdiSwitcherPanel1.tblFunctions.Controls
            If TypeOf ctrl Is POSRadioButton Then
                Dim btn As POSRadioButton = ctrl
                btn.FadeApperance.BackColorDark = col1
                btn.FadeApperance.BackColorMedium = Color.Empty
                btn.ForeColor = Color.Black
                btn.FadeApperance.BackColor = col2
            End If
            If TypeOf ctrl Is POSButton Then
                Dim btn As POSButton = ctrl
                btn.FadeApperance.BackColorDark = col1
                btn.FadeApperance.BackColorMedium = Color.Empty
                btn.FadeApperance.BorderWidth = 0
                btn.ForeColor = Color.Black
                btn.FadeApperance.BackColor = col2
            End If
        Next
        Me.BackColor = basePOSPreferences.DefaultBackColor
    End Sub

    ''' <summary>
    ''' Styles the top-level menu, then hands each ToolStripMenuItem to the item overload, which
    ''' recurses through its drop-downs. Top-level separators keep their defaults.
    ''' </summary>
    Sub SetProperites(ByRef Menu As ContextMenuStrip)
        Menu.BackColor = basePOSPreferences.DefaultBackColor
        For i As Integer = 0 To Menu.Items.Count - 1
            If TypeOf Menu.Items(i) Is ToolStripMenuItem Then
                SetProperites(Menu.Items(i))
            End If
        Next
        Menu.Invalidate()
    End Sub
    ''' <summary>
    ''' Styles one menu item and, depth first, every menu item and separator under it.
    ''' </summary>
    Sub SetProperites(ByRef TSP As ToolStripMenuItem)
        If TypeOf TSP Is POSStripMenuItem Then
            Dim tspos As POSStripMenuItem = TSP
            tspos.HovwerBackColor = Color.LightSteelBlue
            tspos.HowverForeColor = Color.Yellow
        End If

        ' ImageTransparentColor is set to this same back color, so icon pixels of that color blend
        ' into the item background.
        TSP.BackColor = MdiSwitcherPanel1.Color2
        TSP.ForeColor = Color.Navy
        TSP.Padding = New Padding(0)
        If TSP.Image Is Nothing Then
            ' Items without their own icon get the reports icon; this covers the report items
            ' inserted in the constructor.
            TSP.Image = My.Resources.Reports_32
        End If
        TSP.Height = 32
        TSP.ImageTransparentColor = TSP.BackColor
        If TSP.DropDownItems.Count > 0 Then
            For i As Integer = 0 To TSP.DropDownItems.Count - 1
                If TypeOf TSP.DropDownItems(i) Is ToolStripMenuItem Then
                    SetProperites(TSP.DropDownItems(i))
                ElseIf TypeOf TSP.DropDownItems(i) Is ToolStripSeparator Then
                    CType(TSP.DropDownItems(i), ToolStripSeparator).BackColor = TSP.BackColor
                    CType(TSP.DropDownItems(i), ToolStripSeparator).ForeColor = Color.NavajoWhite
                    CType(TSP.DropDownItems(i), ToolStripSeparator).Padding = New Padding(0)
                    ' Separators are collapsed to a 1-pixel height while keeping their current
                    ' width.
                    CType(TSP.DropDownItems(i), ToolStripSeparator).Size = New Size(CType(TSP.DropDownItems(i), ToolStripSeparator).Size.Width, 1)
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Passes straight through to the switcher panel's Defaultform; nothing is stored here.
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
<System.ComponentModel.Browsable(False)> _
    Public Property DefaultForm() As Form
        Get
            Return Me.MdiSwitcherPanel1.Defaultform
        End Get
        Set(ByVal Value As Form)
            Me.MdiSwitcherPanel1.Defaultform = Value
        End Set
    End Property

    ''' <summary>
    ''' Applies the constructor's two-blue palette to the panel's MyControls and to tbAllControls.
    ''' Unlike the constructor, it leaves the POSButton border width as it is.
    ''' </summary>
    Private Sub TestColors()

        Dim col1 As Color = Color.FromArgb(178, 211, 255)
        Dim col2 As Color = Color.FromArgb(221, 236, 255)
        Dim ctrl As Control
        For Each ctrl In MdiSwitcherPanel1.MyControls
            If TypeOf ctrl Is POSRadioButton Then
                Dim btn As POSRadioButton = ctrl
                btn.FadeApperance.BackColorDark = col1
                btn.FadeApperance.BackColorMedium = Color.Empty
                btn.ForeColor = Color.Black
                btn.FadeApperance.BackColor = col2
            End If
        Next

        For Each ctrl In Me.tbAllControls.Controls
            If TypeOf ctrl Is POSRadioButton Then
                Dim btn As POSRadioButton = ctrl
                btn.FadeApperance.BackColorDark = col1
                btn.FadeApperance.BackColorMedium = Color.Empty
                btn.ForeColor = Color.Black
                btn.FadeApperance.BackColor = col2
            End If
            If TypeOf ctrl Is POSButton Then
                Dim btn As POSButton = ctrl
                btn.FadeApperance.BackColorDark = col1
                btn.FadeApperance.BackColorMedium = Color.Empty

                btn.ForeColor = Color.Black
                btn.FadeApperance.BackColor = col2
            End If
        Next
    End Sub
    Protected Overrides Sub OnInvalidated(ByVal e As System.Windows.Forms.InvalidateEventArgs)

        ' Layout is suspended before the column change, and the Finally block resumes it even when
        ' a lookup throws, so layout is never left suspended.
        Try
            Me.SuspendLayout()
            MyBase.OnInvalidated(e)
            Dim mnu As Integer = tbAllControls.GetColumn(btnExit)
            ' GetColumn finds the calculator's column wherever the designer placed it. A width of
            ' 0 collapses that column while the calculator stays in the table.
            Dim c As Integer = tbAllControls.GetColumn(CalculatorBox1)
            Dim width As Integer
            If ShowCalc = True Then
                width = 35
            Else
                width = 0
            End If
            ' The width is only assigned when it differs, so repeated invalidations do not re-set
            ' an unchanged style.
            If tbAllControls.ColumnStyles(c).Width <> width Then
                tbAllControls.ColumnStyles(c).Width = width
            End If

            If tbAllControls.ColumnStyles(c).Width <> width Then
                tbAllControls.ColumnStyles(c).Width = width
            End If
            tbAllControls.Invalidate()

        Catch ex As Exception

        Finally
            Me.ResumeLayout()
        End Try


    End Sub

    ''' <summary>
    ''' Each menu handler here maps its item to one CommonHeaderButtonType through
    ''' RaiseButtonClicked. The enum value, not the item, decides what opens.
    ''' </summary>
    Private Sub Preferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyPreferences.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.Preferences)
    End Sub

    Private Sub tableLayoutTSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tableLayoutTSP.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.TableLayout)
    End Sub

    Private Sub InventoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InventoryToolStripMenuItem.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.Inventory)
    End Sub


    Private Sub EmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesToolStripMenuItem.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.Employees)
    End Sub

    Private Sub MenuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuToolStripMenuItem.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.Catalog)
    End Sub

    Private Sub VendorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VendorsToolStripMenuItem.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.Vendors)
    End Sub


    Private Sub StationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationsToolStripMenuItem.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.Stations)
    End Sub

    Private Sub mnuAcc_Center_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAcc_Center.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.AccountList)
    End Sub

    Private Sub mnuAcc_CCTxnLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAcc_CCTxnLog.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.CCTxnLog)
    End Sub

    ''' <summary>
    ''' Wired to tspReports.Click, the item ReBuildInterface gates on Revise rights for Reporter.
    ''' </summary>
    Private Sub rptReportEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspReports.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.ReportEditor)
    End Sub


    Private Sub AdminReportTSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdminReportTSP.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.ReportsCenter)
    End Sub

    Private Sub PricelistManagerTSMITEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PricelistManagerTSMITEM.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.PriceListManager)
    End Sub
    Private Sub GiftCardCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiftCardCenter.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.GiftCardCenter)
    End Sub


    Private Sub AddressBookTSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressBookTSP.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.AddressBook)
    End Sub

    ''' <summary>
    ''' The event is Shared, so a click in any instance reaches every handler attached to
    ''' MDISwitcher.CommonButtonClicked. Friend lets other code in the assembly raise the same
    ''' event.
    ''' </summary>
    Friend Shared Sub RaiseButtonClicked(ByVal sender As Object, ByVal type As CommonHeaderButtonType)
        RaiseEvent CommonButtonClicked(sender, type)
    End Sub

    ''' <summary>
    ''' The setter invalidates the control, which runs OnInvalidated.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
   <System.ComponentModel.Category("Buttons")> _
    Public Property ShowMenu() As Boolean
        Get
            Return m_ShowMenu
        End Get
        Set(ByVal value As Boolean)
            m_ShowMenu = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The setter invalidates the control, so OnInvalidated applies the new width at once. Setting
    ''' False drops the calculator column to 0.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
<System.ComponentModel.Category("Calculator")> _
    Public Property ShowCalc() As Boolean
        Get
            Return m_ShowCalc
        End Get
        Set(ByVal value As Boolean)
            m_ShowCalc = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Matches by exact runtime type through GetType.Equals, so forms of a subclass of Tp are not
    ''' hidden.
    ''' </summary>
    Sub HideFormByType(ByVal Tp As System.Type)
HideNow:
        For Each Fb As Form In Me.MdiSwitcherPanel1.Forms
            If Fb.GetType.Equals(Tp) Then
                Fb.Hide()
                ' After each hide, enumeration starts again from the first form.
                GoTo HideNow
            End If
        Next

    End Sub

    Shared Event CommonButtonClicked(ByVal Sender As Object, ByVal type As CommonHeaderButtonType)

    ''' <summary>
    ''' Shows only the management entries the current user's role attributes grant, reports the
    ''' hidden ones through HideCommonButton, and closes the open child forms.
    ''' </summary>
    Sub ReBuildInterface()
        If DesignMode Then Exit Sub
        ' Without a connection string there is no user data to read, so the header is left as it
        ' is.
        If Services.ConnectionString = "" Then Exit Sub
        ' Every gated entry is first reset to hidden. Visibility then reflects only the current
        ' user's attributes, and a previous user's rights do not carry over.
        Me.tspReports.Visible = False
        Me.EmployeesToolStripMenuItem.Visible = False
        Me.mnuAcc.Visible = False
        Me.InventoryToolStripMenuItem.Visible = False
        Me.VendorsToolStripMenuItem.Visible = False
        Me.CompanyPreferences.Visible = False
        Me.MenuToolStripMenuItem.Visible = False
        Me.tableLayoutTSP.Visible = False
        Me.StationsToolStripMenuItem.Visible = False
        ' Using disposes the enumerator even when a visibility change throws.
        Using roleEnumerator As IEnumerator(Of RoleAttribute) = Services.CurrentUser.RolesAttributes.GetEnumerator()
            Dim att As RoleAttribute
            While roleEnumerator.MoveNext()
                att = roleEnumerator.Current
                ' An attribute matches only on the exact action, Valid = True, and an ObjectCode
                ' equal to the type's Name string. For example, GetType(Reporter).Name gives
                ' "Reporter".
                If ((att.Action = ActionType.Revise) And (att.ObjectCode = GetType(Reporter).Name) And (att.Valid = True)) Then
                    tspReports.Visible = True
                End If
                If ((att.Action = ActionType.Revise) And (att.ObjectCode = GetType(EmployeeCollection).Name) And (att.Valid = True)) Then
                    EmployeesToolStripMenuItem.Visible = True
                End If
                If ((att.Action = ActionType.Write) And (att.ObjectCode = GetType(POSPreferences).Name) And (att.Valid = True)) Then
                    CompanyPreferences.Visible = True
                End If
                ' A single valid Write attribute on Table grants three entries at once: menu
                ' catalog, table layout and stations.
                If ((att.Action = ActionType.Write) And (att.ObjectCode = GetType(Tables.Table).Name) And (att.Valid = True)) Then
                    MenuToolStripMenuItem.Visible = True
                    tableLayoutTSP.Visible = True
                    StationsToolStripMenuItem.Visible = True
                End If
                If ((att.Action = ActionType.Revise) And (att.ObjectCode = GetType(Dramelio.Inventory.Vendor).Name) And (att.Valid = True)) Then
                    VendorsToolStripMenuItem.Visible = True
                End If
                If ((att.Action = ActionType.Revise) And (att.ObjectCode = GetType(Dramelio.Inventory.InventoryTransfer).Name) And (att.Valid = True)) Then
                    InventoryToolStripMenuItem.Visible = True
                End If
                If ((att.Action = ActionType.Revise) And (att.ObjectCode = GetType(Dramelio.Financial.Accounts.Account).Name) And (att.Valid = True)) Then
                    mnuAcc.Visible = True
                End If
                If ((att.Action = ActionType.Create) And (att.ObjectCode = "Expenses") And (att.Valid = True)) Then
                End If
            End While

        End Using
        ' Runs after all attributes are read, so an entry is reported hidden only when no
        ' attribute granted it. A user with only Revise on Vendor gets eight HideCommonButton
        ' events, one for each gated kind except Vendors.
        If tspReports.Visible = False Then
            RaiseHideButtonEvent(CommonHeaderButtonType.Reports)
        End If
        If mnuAcc.Visible = False Then
            RaiseHideButtonEvent(CommonHeaderButtonType.AccountList)
        End If
        If InventoryToolStripMenuItem.Visible = False Then
            RaiseHideButtonEvent(CommonHeaderButtonType.Inventory)
        End If
        If VendorsToolStripMenuItem.Visible = False Then
            RaiseHideButtonEvent(CommonHeaderButtonType.Vendors)
        End If
        If StationsToolStripMenuItem.Visible = False Then
            RaiseHideButtonEvent(CommonHeaderButtonType.Stations)
        End If
        If tableLayoutTSP.Visible = False Then
            RaiseHideButtonEvent(CommonHeaderButtonType.TableLayout)
        End If
        If MenuToolStripMenuItem.Visible = False Then
            RaiseHideButtonEvent(CommonHeaderButtonType.Catalog)
        End If
        If EmployeesToolStripMenuItem.Visible = False Then
            RaiseHideButtonEvent(CommonHeaderButtonType.Employees)
        End If

        If CompanyPreferences.Visible = False Then
            RaiseHideButtonEvent(CommonHeaderButtonType.Preferences)
        End If
        ' Screens opened under the previous user are closed, then the panel's control list is
        ' emptied so its buttons do not point at closed forms.
        For Each frmb As frmMaster In Me.MdiSwitcherPanel1.Forms
            frmb.CloseMe()
        Next
        Me.MdiSwitcherPanel1.MyControls.Clear()

    End Sub
    ''' <summary>
    ''' Shared like CommonButtonClicked, so handlers hear hide requests from any instance.
    ''' </summary>
    Shared Event HideCommonButton(ByVal Sender As Object, ByVal type As CommonHeaderButtonType)

    Private Sub RaiseHideButtonEvent(ByVal tp As CommonHeaderButtonType)
        RaiseEvent HideCommonButton(Me, tp)
    End Sub
    ''' <summary>
    ''' UserID is not used; ReBuildInterface reads the user from Services.CurrentUser.
    ''' </summary>
    Private Sub EmployeeChanged(ByVal UserID As Integer)
        ReBuildInterface()

    End Sub
    Private Sub remindersTSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles remindersTSP.Click
        RaiseButtonClicked(sender, CommonHeaderButtonType.Reminders)
    End Sub

    Private Sub showReimndersTSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Hides the parent form without closing it or its MDI children.
    ''' </summary>
    Private Sub btnExitAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitAll.Click
        Me.ParentForm.Hide()
    End Sub

    ''' <summary>
    ''' Closes only the active MDI child: a frmMaster goes through its CloseMe, and other forms are
    ''' disposed. With no active child nothing happens.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Dim frm As Form = Me.ParentForm.ActiveMdiChild
        If frm Is Nothing = False Then

            If TypeOf frm Is frmMaster Then
                CType(frm, frmMaster).CloseMe()
            Else
                frm.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shifts the switcher panel right, then docks it to fill the control again.
    ''' </summary>
    Private Sub btnMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.MdiSwitcherPanel1.MoveRight()
        Me.MdiSwitcherPanel1.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Shifts the switcher panel left; its docking is left unchanged.
    ''' </summary>
    Private Sub btnMoveleft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.MdiSwitcherPanel1.MoveLeft()
    End Sub

End Class

' Hosts WeltevelPage child controls as tabs, with a Navigator tool strip that holds one checkable
' button per page. CreateNewTab docks a page, builds its button, records the pair in mPages and
' clicks the button. MenuWindowsChildren_click then brings that page to the front and checks only
' its button. The active page is never stored: ActivePage works it out on each call from whichever
' button is checked, and close, save and print all act through it. CloseTab removes a page and its
' button from Navigator, Controls and Pages together, then clicks the remaining buttons so that a
' page becomes active again.
Imports System.Drawing.Drawing2D
Imports Dramelio.Controls.WeltevelTabPages.WeltevelNavigatorAlignment

<System.Drawing.ToolboxBitmap(GetType(WeltevelTabPages), "WeltevelTabPages")> _
Partial Public Class WeltevelTabPages
    ''' <summary>
    ''' Pairs each page with its navigator button. CreateNewTab and CloseTab change it together with
    ''' Controls and Navigator.Items, and ActivePage depends on the three staying in step.
    ''' </summary>
    Public mPages As New PageItems
    ''' <summary>
    ''' CloseTab raises this before anything is removed; a handler sets Cancel to True to keep the
    ''' page open.
    ''' </summary>
    Public Event PageCloseing(sender As Object, e As WeltevelPage, ByRef Cancel As Boolean)
    Public Event PageClosed(sender As Object, e As EventArgs)
    Public Event OpenPagesCountChanged(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event ActivatePageChanged(sender As Object, E As EventArgs)
    ''' <summary>
    ''' Members take DockStyle's values (Top 1, Bottom 2, Left 3, Right 4), so NavigatorAlignment
    ''' can assign a member straight to Navigator.Dock.
    ''' </summary>
    Public Enum WeltevelNavigatorAlignment
        Top = DockStyle.Top
        Bottom = DockStyle.Bottom
        Left = DockStyle.Left
        Right = DockStyle.Right
    End Enum

    Public ReadOnly Property Pages() As PageItems
        Get
            Return mPages
        End Get
    End Property

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Double buffering with user painting in WM_PAINT, plus a redraw on every resize, lets the
        ' gradient and label layout repaint without flicker.
        SetStyle(ControlStyles.ContainerControl, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Dim S As Object, Ev As EventArgs
    Dim I As Integer
    Dim mfont As New Font("Tahoma", 8, FontStyle.Regular)
    ''' <summary>
    ''' The setter also hands the font to Navigator so the tab captions follow it. The getter
    ''' returns the stored font, which defaults to Tahoma 8.
    ''' </summary>
    Property Font() As Font
        Set(ByVal value As Font)
            mfont = value
            Navigator.Font = value
        End Set
        Get
            Return mfont
        End Get
    End Property
    ''' <summary>
    ''' Counts only WeltevelPage children. Navigator, the labels and Panel1 are not included.
    ''' </summary>
    ReadOnly Property PagesCount() As Integer
        Get
            Dim CNT As Integer = 0
            For Each ctrl As Control In Controls
                If TypeOf ctrl Is WeltevelPage Then
                    CNT += 1
                End If
            Next
            Return CNT
        End Get
    End Property
    Function CreateNewTab(ByVal GP As WeltevelPage, Optional ByVal Text As String = "", Optional ByVal Img As System.Drawing.Image = Nothing) As Boolean
        Dim Pge As New WeltevelPage

        Dim RNum As Long = 0
        Dim Opend As Boolean = False
        Dim TypeNewP
        For Each oldpage In Controls
            If TypeOf oldpage Is WeltevelPage Then
                TypeNewP = GP.GetType
                ' An open page of the same runtime type blocks a second one unless GP allows
                ' multiple instances. The ActivePage setter then clicks the existing page's button
                ' by type, GP is not added, and False is returned.
                If oldpage.GetType() Is GP.GetType And Not GP.EnableMultiInstances Then
                    Opend = True
                    ActivePage = GP
                    Return False
                End If
            End If
        Next

        I += 10
     
        ' Every page gets this same Name, so lookups go through NavBtn or Pages rather than by
        ' name.
        GP.Name = "UserContro32121"
        GP.Dock = System.Windows.Forms.DockStyle.Fill
        If Img IsNot Nothing Then
            GP.Image = Img
        End If
        Dim navButton As New ToolStripExcelMenuItem
        ' The caption comes from GP.Text; the Text argument is not used.
        navButton.Text = GP.Text
        navButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WeltevelTabPages))
        ' With no image on the page or in the call, the button falls back to the TSBx.Image
        ' resource, and its Magenta pixels are drawn transparent.
        If GP.Image Is Nothing Then
            navButton.Image = CType( _
                resources.GetObject("TSBx.Image"), System.Drawing.Image)
        Else
            navButton.Image = GP.Image
        End If

        navButton.ImageTransparentColor = System.Drawing.Color.Magenta


        navButton.CheckOnClick = True
        AddHandler navButton.Click, AddressOf MenuWindowsChildren_click
        ' Ctrl+Shift pressed in the navigator or in the page opens the browse window. The
        ' navigator handler is attached again on each new tab.
        AddHandler Navigator.KeyDown, AddressOf WeltevelTabPages_KeyDown
        AddHandler GP.KeyDown, AddressOf WeltevelTabPages_KeyDown

        ' The button goes into Navigator, the pair into mPages and the page into Controls, all
        ' before PerformClick. The click handler finds the page by scanning Controls for NavBtn.
        ' If Controls.Add came later, the click would uncheck every page and activate none.
        Navigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {navButton})
        GP.NavBtn = navButton
        mPages.Add(GP, navButton)
        Controls.Add(GP)

        RefreshList()
        navButton.PerformClick()
        GP.WeltevelMNU.Hide()
        GP.Refresh()
        Refresh()
        RaiseEvent ActivatePageChanged(S, Ev)
        RaiseEvent OpenPagesCountChanged(S, Ev)
        Return True
    End Function
    ''' <summary>
    ''' Shared Click handler for all tab buttons. It walks every page in Controls, brings the one
    ''' whose NavBtn is the sender to the front and checks it, and unchecks all the others. Exactly
    ''' one button ends up checked, which is what ActivePage reads. Checked is set explicitly, so
    ''' the clicked tab stays checked whatever CheckOnClick toggled.
    ''' </summary>
    Sub MenuWindowsChildren_click(ByVal sender As Object, ByVal e As EventArgs)
        For Each ctrl As Control In Controls
            If TypeOf ctrl Is WeltevelPage Then
                Dim GP As WeltevelPage = CType(ctrl, WeltevelPage)
                If GP.NavBtn Is sender Then
                    ctrl.BringToFront()
                    GP.NavBtn.Checked = True
                    RaiseEvent ActivatePageChanged(S, Ev)
                    GP.ActivateMe()
                Else
                    GP.NavBtn.Checked = False
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Returns the page whose navigator button is checked. When no button is checked, it returns a
    ''' new WeltevelPage that is in neither Controls nor Pages.
    ''' </summary>
    Public Property ActivePage() As WeltevelPage
        Get

            ' Finds the first checked ToolStripExcelMenuItem in navigator order, then maps that
            ' button back to its page through the FormalPage pairs in Pages.
            For Each itm In Navigator.Items
                If Not TypeOf (itm) Is ToolStripExcelMenuItem Then Continue For
                Dim TSEMI As ToolStripExcelMenuItem = DirectCast(itm, ToolStripExcelMenuItem)
                If Not TSEMI.Checked Then Continue For
                For Each frm As FormalPage In Pages
                    If frm.NavButton Is TSEMI Then
                        Return frm.Page
                    End If
                Next
            Next
            Dim defaultpage As WeltevelPage
            If defaultpage Is Nothing Then
                defaultpage = New WeltevelPage
                Return defaultpage
            End If
            Return Nothing
        End Get
        Set(ByVal value As WeltevelPage)
            ' Matches by runtime type, not by reference, so every open page of value's type gets
            ' its button clicked, and the last one clicked stays active. value must not be
            ' Nothing.
            For Each pg As WeltevelPage In Pages.Pages
                If pg.GetType Is value.GetType Then
                    pg.NavBtn.PerformClick()
                End If
            Next
        End Set
    End Property
    Private Sub btnCloseActiveTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        CloseActiveTabe()
    End Sub
    Public Sub CloseActiveTabe()
        CloseTab(ActivePage)
    End Sub
    Public Sub CloseTab(ByVal DelP As WeltevelPage)
        Dim cancel As Boolean
        ' Only a page found in Pages by reference is removed. For any other page, the reselection
        ' loop and both events below still run.
        For Each frm As FormalPage In Pages
            If frm.Page Is DelP Then
                RaiseEvent PageCloseing(Me, DelP, cancel)
                If cancel Then Exit Sub
                ' Closing also stops when the page's CanIClose returns True.
                If DelP.CanIClose Then Exit Sub
                Navigator.Items.Remove(frm.NavButton)
                Controls.Remove(frm.Page)
                Pages.Remove(DelP)
                ' The page and its button are disposed only after being taken out of all three
                ' collections.
                frm.Page.Dispose()
                frm.NavButton.Dispose()
                RaiseEvent PageClosed(Me, New EventArgs)
                Exit For
            End If
        Next
        Dim ctrl
        ' Clicks the first two ToolStripButton items in Navigator, skipping one captioned "x" and
        ' one named "listbutton". For page buttons, each click routes through
        ' MenuWindowsChildren_click, so the second page, or the only one, ends up active.
        I = 0
        For Each ctrl In Navigator.Items
            If Not TypeOf (ctrl) Is ToolStripButton Then Continue For
            If DirectCast(ctrl, ToolStripButton).Text.Trim.ToLower = "x" OrElse _
               DirectCast(ctrl, ToolStripButton).Name.ToLower = "listbutton" Then Continue For
            I += 1
            DirectCast(ctrl, ToolStripButton).PerformClick()
            If I >= 2 Then Exit For
        Next
        RaiseEvent ActivatePageChanged(S, Ev)
        RaiseEvent OpenPagesCountChanged(S, Ev)
    End Sub
    Public Sub RefreshList()

    End Sub
    Property NavigatorVisiblity() As Boolean
        Set(ByVal value As Boolean)
            Navigator.Visible = value
        End Set
        Get
            Return Navigator.Visible
        End Get
    End Property
    Dim mNavAlign As WeltevelNavigatorAlignment = WeltevelNavigatorAlignment.Top
    Property NavigatorAlignment() As WeltevelNavigatorAlignment
        Set(ByVal value As WeltevelNavigatorAlignment)
            mNavAlign = value
            ' The value is stored before the range check, so the getter returns it even when it is
            ' not applied. Only Top and Bottom reach the Dock assignment. For example, setting
            ' Left stores 3 but leaves Navigator where it was.
            If value < 1 Or value > 4 Then Exit Property
            If value = WeltevelNavigatorAlignment.Top Or value = WeltevelNavigatorAlignment.Bottom Then
                Navigator.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
            ElseIf value = WeltevelNavigatorAlignment.Left Or value = WeltevelNavigatorAlignment.Right Then
                Exit Property
            End If
            Navigator.Dock = value
            Navigator.Height = 24
        End Set
        Get
            Return mNavAlign
        End Get
    End Property
    Function CloseAllTabs() As Boolean
        Try
            ' Each page goes through CloseTab, so a cancelled close leaves that page open. Any
            ' exception inside the loop makes the result False.
            For Each frm As WeltevelPage In Pages.Pages
                CloseTab(frm)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Function CloseAllTabs(ByVal ButThisPage As WeltevelPage) As Boolean
        ' With no page to keep, it returns the default False and closes nothing.
        If ButThisPage Is Nothing Then Exit Function
        Try
            For Each frm As WeltevelPage In Pages.Pages
                If Not frm Is ButThisPage Then
                    CloseTab(frm)
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    Private Sub CloseAllTabsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllTabsToolStripMenuItem.Click
        CloseAllTabs()
    End Sub

    Private Sub CloseActiveTabToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseActiveTabToolStripMenuItem.Click
        CloseActiveTabe()
    End Sub
    Friend Sub WeltevelTabPages_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Fires for any key pressed while both Ctrl and Shift are held. The browse window is given
        ' this control, refilled, and placed at the control's top-left corner on screen.
        If e.Control And e.Shift Then
            GlobalFunctions.FBrowse.GALL = Me
            GlobalFunctions.FBrowse.LoadList()
            GlobalFunctions.FBrowse.Show()
            GlobalFunctions.FBrowse.Left = PointToScreen(Point.Empty).X
            GlobalFunctions.FBrowse.Top = PointToScreen(Point.Empty).Y
        End If
    End Sub
    ''' <summary>
    ''' Index is the zero-based position among the WeltevelPage children in Controls order. BringToFront
    ''' moves a page to index 0, so activating the third page makes it this(0). An index out of
    ''' range returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property WeltevelPage(ByVal Index As Integer) As WeltevelPage
        Get
            Dim I As Integer = 0
            For Each Page As Object In Me.Controls
                If TypeOf (Page) Is WeltevelPage Then
                    Dim GP As WeltevelPage = CType(Page, WeltevelPage)
                    If I = Index Then
                        If GP Is Nothing Then
                            GP = New WeltevelPage
                        End If
                        Return GP
                    End If
                    I += 1
                End If
            Next
            Return Nothing
        End Get

    End Property
    Property ProjectName() As String
        Get
            Return lblProjectName.Text
        End Get
        Set(ByVal Value As String)
            lblProjectName.Text = Value
            ' Reruns the label layout so the project name is repositioned for its new text.
            WeltevelTabPages_Resize(New Object(), New EventArgs())
        End Set
    End Property

    Private Sub WeltevelTabPages_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        On Error Resume Next
        ' Labels are anchored to the bottom-right corner. lblProjectName's right edge lands 4
        ' pixels past lbl1's right edge. Example: width 800, lbl2 width 100 gives lbl2.Left 680
        ' and lbl1.Left 679; with lbl1 width 80 the right edge is 763, so a 120-wide project name
        ' sits at 643. On Error Resume Next skips any line that fails.
        lbl2.Top = Me.Height - lbl2.Height - 40
        lbl1.Top = lbl2.Top - lbl1.Height - 4
        lbl2.Left = Me.Width - lbl2.Width - 20
        lbl1.Left = lbl2.Left - 1
        lblProjectName.Left = Me.Width - lblProjectName.Width - (Me.Width - lbl1.Width - lbl1.Left - 4)
        lblProjectName.Top = Me.Height - lblProjectName.Height - 90
    End Sub

    Private Sub TabsMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TabsMenu.Opening
        ' ActivePage returns a page outside Controls when no tab is checked, so the Contains test
        ' is what detects an empty control. Each use of ActivePage reruns its scan.
        If ActivePage Is Nothing OrElse Not Controls.Contains(ActivePage) Then
            SaveToolStripMenuItem.Visible = False
            SaveAndCloseToolStripMenuItem.Visible = False
            PrintToolStripMenuItem.Visible = False
            CloseAllButThisToolStripMenuItem.Visible = False
        Else
            CloseAllButThisToolStripMenuItem.Visible = True
        End If
        If ActivePage.SaveButton IsNot Nothing Then
            SaveToolStripMenuItem.Visible = True
        Else
            SaveToolStripMenuItem.Visible = False
        End If
        If ActivePage.SaveCloseButton IsNot Nothing Then
            SaveAndCloseToolStripMenuItem.Visible = True
        Else
            SaveAndCloseToolStripMenuItem.Visible = False
        End If
        If ActivePage.PrintButton IsNot Nothing Then
            PrintToolStripMenuItem.Visible = True
        Else
            PrintToolStripMenuItem.Visible = False
        End If

    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripMenuItem.Click
        ' Relies on SaveButton being set. The Opening handler hides this item when it is not.
        ActivePage.SaveButton.PerformClick()
    End Sub

    Private Sub SaveAndCloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAndCloseToolStripMenuItem.Click
        ActivePage.SaveCloseButton.PerformClick()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintToolStripMenuItem.Click
        ActivePage.PrintButton.PerformClick()
    End Sub

    Private Sub CloseAllButThisToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllButThisToolStripMenuItem.Click
        CloseAllTabs(ActivePage)
    End Sub
    Private Sub WeltevelTabPages_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        If e.ClipRectangle.X = 0 And e.ClipRectangle.Y = 0 And e.ClipRectangle.Height = 0 Then Exit Sub
        ' The gradient spans only the invalidated rectangle, so it restarts within each repainted
        ' region.
        Using lingrad As New Drawing2D.LinearGradientBrush(e.ClipRectangle, Color.LightGray, Color.White, Drawing2D.LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(lingrad, e.ClipRectangle)
        End Using
    End Sub
    Property ShowLinkLabel() As Boolean
        Get
            Return lbl2.Visible
        End Get
        Set(ByVal Value As Boolean)
            lbl2.Visible = Value
        End Set
    End Property
    Private Sub WeltevelTabPages_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Makes the whole label text one link. lbl2_LinkClicked passes that text to Process.Start.
        lbl2.Links.Add(0, lbl2.Text.Length)
    End Sub
    Private Sub lbl2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lbl2.LinkClicked
        System.Diagnostics.Process.Start(lbl2.Text)
    End Sub

    Private Sub WeltevelTabPages_RightToLeftChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.RightToLeftChanged
        ' The link label is always kept left-to-right, and it is hidden when the control switches
        ' to right-to-left.
        If RightToLeft = System.Windows.Forms.RightToLeft.Yes Then
            lbl2.Visible = False
            lbl2.RightToLeft = System.Windows.Forms.RightToLeft.No
        End If
        lbl2.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub
    Private Sub lbl2_RightToLeftChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbl2.RightToLeftChanged
        lbl2.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub

    Private Sub Navigator_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Navigator.Paint
        Dim LW As Single = 0, LX As Single = 0
        ' Sums the tab buttons' widths so the dark rule starts where the tabs end. Example:
        ' buttons 90, 110 and 100 wide give 300. With a top-docked navigator 24 high, the gray
        ' line runs at y 21 from x 300 to the right edge, and the white line runs full width at y
        ' 22.
        For Each itm In Navigator.Items
            If TypeOf itm Is ToolStripExcelMenuItem Then
                LW += itm.width
            End If
        Next
        LX = LW
        Dim Layer = e.ClipRectangle
        LW = Layer.Width - LW
        If Navigator.Dock = DockStyle.Top Then
            e.Graphics.DrawLine(Pens.DimGray, LX, [Navigator].Height - 3, [Navigator].Width, [Navigator].Height - 3)
            e.Graphics.DrawLine(Pens.White, 0, [Navigator].Height - 2, [Navigator].Width, [Navigator].Height - 2)
        Else
            If Navigator.Dock = DockStyle.Bottom Then
                e.Graphics.DrawLine(Pens.DimGray, LX, 1, [Navigator].Width, 1)
                e.Graphics.DrawLine(Pens.White, 0, 00, [Navigator].Width, 0)
            End If
        End If

    End Sub

    Private Sub WeltevelTabPages_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove

    End Sub
End Class

' Lets a user arrange several report blocks in a flow panel, pick a report for each one, and save
' or reload the arrangement as a named view. Each block is created by IntAddREport and added to
' flowLst, and every add or remove re-sizes all blocks to a common grid size through
' ValidateControls. Blocks raise ChangeReport, ParentChanged and SelectionChanged, which the form
' handles to open the shared ReportSelector, reset the block's size, or keep one block selected.
' The current view (crView) is refilled from the blocks' reports on save, and loading a view
' disposes the blocks and rebuilds them from the view's reports.
Imports Dramelio.Reports
Public Class MultiReportCenter

    ''' <summary>
    ''' Block created by the parameterless IntAddREport, so AddReport and the constructor can reach
    ''' it after adding it.
    ''' </summary>
    Private lastRpt As MultiGridDashBlock

    Private Sub btnAddReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddReport.Click
        AddReport()

    End Sub

    Private Sub AddReport()
        IntAddREport()
        ' Opens the report selector for the new block at once, which runs ReportChange for it.
        lastRpt.btnChangeReport.PerformClick()

    End Sub

    Private Sub IntAddREport()
        Dim rpt = New MultiGridDashBlock
        ' Every block is given the same rptOptions instance, so RefreshReport below acts on all of
        ' them through it.
        rpt.Options = Me.rptOptions
        rpt.BorderStyle = BorderStyle.FixedSingle
        rpt.lblModifiy.Visible = False
        rpt.Dock = DockStyle.None
        ' Sized before it joins the panel; PrefCTlBeforeSize counts the block that is about to be
        ' added.
        rpt.Size = PrefCTlBeforeSize
        rpt.lblMaxReturn.Visible = False
        ' Raises flowLst.ControlAdded, which re-fits every block, this one included.
        flowLst.Controls.Add(rpt)
        AddHandler rpt.ChangeReport, AddressOf ReportChange
        ' Attached after the add, so this first parenting does not trigger Control_ZoomChanged.
        AddHandler rpt.ParentChanged, AddressOf Control_ZoomChanged
        AddHandler rpt.SelectionChanged, AddressOf SelectionChanged
        lastRpt = rpt


    End Sub


    ''' <summary>
    ''' Same setup as the parameterless overload, used when rebuilding a saved view; it does not
    ''' update lastRpt.
    ''' </summary>
    Private Sub IntAddREport(ByVal rpt As Dramelio.Reports.Report)
        Dim newrpt = New MultiGridDashBlock
        newrpt.Options = Me.rptOptions
        newrpt.BorderStyle = BorderStyle.FixedSingle
        newrpt.lblModifiy.Visible = False
        newrpt.Dock = DockStyle.None
        newrpt.Size = PrefCTlBeforeSize
        newrpt.lblMaxReturn.Visible = False
        flowLst.Controls.Add(newrpt)
        AddHandler newrpt.ChangeReport, AddressOf ReportChange
        AddHandler newrpt.ParentChanged, AddressOf Control_ZoomChanged
        AddHandler newrpt.SelectionChanged, AddressOf SelectionChanged
        ' Gives the block a clone of the view's report rather than the view's own object.
        newrpt.CrReport = rpt.Clone


    End Sub

    Private Sub Control_ZoomChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(sender, Control)
            ' Resets the block to the grid size whenever it is moved to a new parent.
            .Size = PrefCTlBeforeSize
            .Refresh()
        End With
    End Sub

    Public Sub RefreshReport()
        rptOptions.RefreshReport()


    End Sub

    Private Sub SelectionChanged(ByVal board As MultiGridDashBlock)
        ' Every control in flowLst is cast to MultiGridDashBlock here.
        For Each c As MultiGridDashBlock In flowLst.Controls
            If Not c Is board Then
                c.IsSelected = False
            End If
        Next
    End Sub


    Private Sub ReportChange(ByVal board As MultiGridDashBlock)

        Try

            'Show the report selector.
            ReportSelector.IsModal = True
            ' The selector lists grid reports when the board is a MultiGridDashBlock.
            If TypeOf board Is MultiGridDashBlock Then
                ReportSelector.IsChart = False
            Else
                ReportSelector.IsChart = True
            End If
            ReportSelector.LV.ExpandAll()
            ReportSelector.ShowDialog()

            'Get the report the user selected.
            If Not ReportSelector.Report Is Nothing Then
                ' Looks the report up again by ID from ReportCollection instead of keeping the
                ' selector's own object.
                board.CrReport = Dramelio.Reports.ReportCollection.GetReport(ReportSelector.Report.ReportID)
            End If
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Grid size for a panel holding one more block than now: at most 3 rows, and ceiling(count/3)
    ''' columns once past 3. Example: a 600x400 panel with 3-pixel margins and 4 blocks gives c=5,
    ''' height (400-6-2)/3 = 131 after rounding, cols = ceiling(5/3) = 2, width (600-6-4)/2 = 295.
    ''' </summary>
    Private ReadOnly Property PrefCTlBeforeSize() As Size
        Get
            Dim width As Integer
            Dim height As Integer
            Dim c As Integer
            Dim cols As Integer
            ' The +1 counts the block that IntAddREport has not yet added.
            c = flowLst.Controls.Count + 1
            height = flowLst.Height - flowLst.Margin.Top - flowLst.Margin.Bottom - 2
            Dim r As Integer = c
            If r > 3 Then
                r = 3
            End If
            ' Integer "/" yields a Double, and assigning it back to an Integer rounds it.
            height = height / r
            width = flowLst.Width - flowLst.Margin.Right - flowLst.Margin.Left - 4
            cols = c
            If cols > 3 Then
                cols = Math.Ceiling(CDec(cols / 3))
                width = width / cols
            End If
            Return New Size(width, height)

        End Get
    End Property

    Private ReadOnly Property PrefCtlSize() As Size
        Get
            Dim width As Integer
            Dim height As Integer
            Dim c As Integer
            Dim cols As Integer
            height = flowLst.Height - flowLst.Margin.Top - flowLst.Margin.Bottom - 2
            c = flowLst.Controls.Count
            Dim r As Integer = c
            If r > 3 Then
                r = 3
            End If
            height = height / r
            width = flowLst.Width - flowLst.Margin.Right - flowLst.Margin.Left - 4
            cols = c
            If cols > 3 Then
                cols = Math.Ceiling(CDec(cols / 3))
                width = width / cols
            End If
            Return New Size(width, height)

        End Get
    End Property

    ''' <summary>
    ''' Applies one shared size to every block, using the same row and column rule as
    ''' PrefCTlBeforeSize with the current count; the two branches differ only in whether width or
    ''' height loses 2 or 4 pixels.
    ''' </summary>
    Private Sub ValidateControls()
        Try
            ' An empty panel returns early, which also avoids dividing by a zero row count.
            If flowLst.Controls.Count = 0 Then
                Exit Sub
            End If

            Dim prefCtlWidth As Integer
            Dim prefCtlHeight As Integer
            Dim childCount As Integer
            Dim childWidthCount As Integer

            Dim cSize As Size
            If m_isvertical Then
                prefCtlHeight = flowLst.Height - flowLst.Margin.Top - flowLst.Margin.Bottom - 2
                childCount = flowLst.Controls.Count
                Dim r As Integer = childCount
                If r > 3 Then
                    r = 3
                End If
                prefCtlHeight = prefCtlHeight / r
                prefCtlWidth = flowLst.Width - flowLst.Margin.Right - flowLst.Margin.Left - 4
                childWidthCount = childCount
                If childWidthCount > 3 Then
                    childWidthCount = Math.Ceiling(CDec(childWidthCount / 3))
                    prefCtlWidth = prefCtlWidth / childWidthCount
                End If

                cSize = New Size(prefCtlWidth, prefCtlHeight)

                For Each c As Control In flowLst.Controls
                    ' Margin, padding and refresh are reset only on blocks whose size changes;
                    ' Dock is cleared on all of them.
                    If c.Size <> cSize Then
                        c.Size = cSize
                        c.Margin = New Padding(0)
                        c.Padding = New Padding(4)
                        c.Refresh()
                    End If
                    c.Dock = DockStyle.None
                Next
            Else
                prefCtlWidth = flowLst.Width - flowLst.Margin.Left - flowLst.Margin.Right - 2
                childCount = flowLst.Controls.Count
                childWidthCount = childCount
                If childWidthCount > 3 Then
                    childWidthCount = Math.Ceiling(CDec(childWidthCount / 3))
                    prefCtlWidth = prefCtlWidth / childWidthCount
                End If
                prefCtlHeight = flowLst.Height - flowLst.Margin.Top - flowLst.Margin.Bottom - 4

                Dim r As Integer = childCount
                If r > 3 Then
                    r = 3
                End If
                prefCtlHeight = prefCtlHeight / r


                cSize = New Size(prefCtlWidth, prefCtlHeight)

                For Each c As Control In flowLst.Controls
                    If c.Size <> cSize Then
                        c.Size = cSize
                        c.Margin = New Padding(0)
                        c.Padding = New Padding(4)
                        c.Refresh()
                    End If
                    c.Dock = DockStyle.None
                Next
            End If
        Catch ex As Exception
            Throw
        Finally
            ' Runs even when an exception is rethrown, so the panel is always laid out again.
            flowLst.PerformLayout()
            flowLst.Invalidate()
        End Try
    End Sub

    Private m_isvertical As Boolean
    ''' <summary>
    ''' The first block is added here, before Load, so ValidateControls runs first through
    ''' ControlAdded.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ReportSelector.Refresh()
        IntAddREport()
        ReportSelector.IsChart = False
        Me.IsModal = False
        Me.TitleText = "Multi Report Center"
        rptOptions.ShowPrint = False
        LoadViews()


        ' Gives the first block the first Report found at the second level of the selector tree.
        For Each n As TreeNode In ReportSelector.LV.Nodes
            For Each x As TreeNode In n.Nodes
                If TypeOf x.Tag Is Dramelio.Reports.Report Then
                    lastRpt.CrReport = CType(x.Tag, Dramelio.Reports.Report)
                    ' Leaves the constructor, so any setup placed after this loop runs only when
                    ' no report was found.
                    Exit Sub
                End If
            Next
        Next
    End Sub

    Private Sub MultiReportCenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Re-fits the blocks once the form has its loaded size.
        ValidateControls()

    End Sub

    Private Sub MultiReportCenter_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    End Sub

    Private Sub flowLst_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles flowLst.ControlAdded
        ' Wraps the new block in a ResizeableControl, then re-fits all blocks.
        Dim rc As New ResizeableControl(e.Control)
        ValidateControls()
    End Sub

    Private Sub flowLst_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles flowLst.ControlRemoved
        ValidateControls()
    End Sub

    Private m_ReportSelector As ReportSelectorBlock
    Public ReadOnly Property ReportSelector() As ReportSelectorBlock
        Get
            ' Created on first use and reused afterwards, so every block shares one selector.
            If m_ReportSelector Is Nothing Then
                m_ReportSelector = New ReportSelectorBlock
            End If
            Return m_ReportSelector
        End Get
    End Property

    ''' <summary>
    ''' Replaces crView's report list with clones of each block's report, in panel order; crView
    ''' must already be set.
    ''' </summary>
    Private Sub SetCrReports()
        Try
            Me.SuspendLayout()
            flowLst.SuspendLayout()
            crView.Reports.Clear()
            For Each c As Control In flowLst.Controls
                If TypeOf c Is MultiGridDashBlock Then
                    Dim rd As MultiGridDashBlock = CType(c, MultiGridDashBlock)
                    crView.Reports.Add(rd.CrReport.Clone)
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
            flowLst.ResumeLayout()
            Me.ResumeLayout()
        End Try
    End Sub

    Private crView As Dramelio.Reports.ReportView
    ''' <summary>
    ''' Without a current view, it creates one and asks for its name on the on-screen keyboard
    ''' before saving.
    ''' </summary>
    Private Sub btnSaveView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveView.Click
        Try
            If crView Is Nothing Then
                crView = New Dramelio.Reports.ReportView
                crView.Name = Dramelio.POS.Controls.TextKeyBoradButton.GetKeyboardValue("View Name", New Dramelio.POS.UI.POSTextBox)
                SetCrReports()
                crView.Save()
            Else
                SetCrReports()
                crView.Save()
            End If
            ' Reloads the dropdown so a newly saved view appears, then updates the caption.
            LoadViews()
            SEtCrView()
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub LoadViews()
        btnSavedList.DropDownItems.Clear()
        ' Saved views come from the ReportViews cache entry rather than from storage.
        Dim views As List(Of Dramelio.Reports.ReportView) = Dramelio.Common.Caching.CacheStorage.GetItem(Of List(Of Dramelio.Reports.ReportView))(Dramelio.Common.Caching.CacheItemStatusType.ReportViews)
        Dim t As ReportView
        ' Each menu item carries its view in Tag, which view_clicked reads back.
        For Each t In views
            Dim tb = New ToolStripMenuItem
            tb.Text = t.Name
            tb.Tag = t
            tb.ForeColor = Drawing.Color.Black
            btnSavedList.DropDownItems.Add(tb)
            AddHandler tb.Click, AddressOf view_clicked
        Next
    End Sub
    Private isLoading As Boolean
    Private Sub view_clicked(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Me.isLoading = True
            btnSavedList.Text = "Loading..."
            rptOptions.Visible = False
            flowLst.Visible = False
            ' Goes backwards so that disposing a block, which removes it from Controls, does not
            ' shift the index of blocks not yet visited.
            For i As Integer = flowLst.Controls.Count - 1 To 0 Step -1
                ' Unhooks the block from the shared options, as its Close button does.
                CType(flowLst.Controls(i), MultiGridDashBlock).Options = Nothing
                flowLst.Controls(i).Dispose()
            Next
            flowLst.Controls.Clear()
            ' Late-bound read of the clicked item's Tag, which LoadViews set to the view.
            Dim v As ReportView = sender.tag
            If Not v Is Nothing Then
                For Each t As Dramelio.Reports.Report In v.Reports
                    ' Each add raises ControlAdded, so the grid is re-fitted once per report.
                    IntAddREport(t)
                Next
            End If

            crView = v
            SEtCrView()

        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

        Finally
            ' Restores visibility and replaces the "Loading..." caption even if the rebuild
            ' failed.
            flowLst.Visible = True
            Me.isLoading = False
            rptOptions.Visible = True
            SEtCrView()
        End Try
    End Sub


    Private Sub btnDeleteView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteView.Click
        Try
            ' With no current view nothing is deleted, but the caption is still reset to Custom.
            If Not crView Is Nothing Then
                crView.Delete()
                LoadViews()
            End If
            crView = Nothing
            SEtCrView()
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The dropdown caption shows which view is current, or Custom when none is.
    ''' </summary>
    Private Sub SEtCrView()
        If crView Is Nothing Then
            btnSavedList.Text = "Current View: Custom"
        Else
            btnSavedList.Text = "Current View: " & crView.Name
        End If


    End Sub

    Private Sub btnNewView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewView.Click
        ' The new view has only a name; its reports are filled in from the blocks when it is
        ' saved.
        crView = New Dramelio.Reports.ReportView
        crView.Name = Dramelio.POS.Controls.TextKeyBoradButton.GetKeyboardValue("View Name", New Dramelio.POS.UI.POSTextBox)
        SEtCrView()
    End Sub
End Class

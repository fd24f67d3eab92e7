' Shows restaurant tables as buttons in a grid, placed by each table's stored column and row, in
' admin, customer, picker and order-taking modes. PrepareLayout sizes the grid from the highest
' stored positions (GetActualMaxPos). BuildInterface then creates or updates one TableButton per
' table, and in admin mode fills empty cells with "[New]" buttons. In customer mode a five-second
' timer calls Refresh, which queues RefreshInterface on the thread pool; it merges open cases into
' a cached table list and pushes them to the buttons through BeginInvoke. A table cache reset
' clears the grid and these caches and rebuilds everything. Button clicks and selections are
' passed on to the host as this control's events.
Imports Dramelio.POS.UI
Imports Dramelio.Common
Imports Dramelio.Common.Caching
Imports Dramelio.Data
Imports Dramelio.Controls
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI.Forms

<System.ComponentModel.DefaultEvent("TableWindowStatusChanged")> Partial Public Class TableLayout
  Inherits POSBaseControl
  Implements IThemeObject
#Region " Private members                       "
  ''' <summary>
  ''' Starts at -1 and changes only when btn_selectionChanged stores the ID picked on a button.
  ''' </summary>
  Private m_SelectedTableID As Object = -1
  Private m_layoutMode As LayoutMode = LayoutMode.None
  Private m_ThemeObjectKey As String

#End Region

#Region "table layout handling "
  ''' <summary>
  ''' Keeps the gradient panel covering the whole control at every size.
  ''' </summary>
  Private Sub TableLayout_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    pnlGrad.Top = 0
    pnlGrad.Width = Me.Width
    pnlGrad.Left = 0
    pnlGrad.Height = Me.Height
  End Sub
  ''' <summary>
  ''' Shared by all instances; -1 means not loaded yet, so the next MaxTables read fetches the
  ''' preference.
  ''' </summary>
  Private Shared m_MaxTables As Integer = -1
  ''' <summary>
  ''' The lowest MaxTables value the getter returns and the setter accepts.
  ''' </summary>
  Private Shared MinuMaxTable As Integer = 8

  <System.ComponentModel.Browsable(False)> Public Shared Property MaxTables() As Integer
    Get
      ' Read once from the company preference "MaxTables", with 100 as the default.
      If m_MaxTables = -1 Then m_MaxTables = CType(Dramelio.Data.Common.PrefItem.getValue("MaxTables", GADataType.Number, CurrentCompanyID, 100).Value, Integer)
      ' Raises values below the floor: a stored 5 is returned as 8.
      If MinuMaxTable > m_MaxTables Then m_MaxTables = MinuMaxTable
      Return m_MaxTables
    End Get
    Set(ByVal Value As Integer)
      ' Values under 8 and unchanged values are ignored, so nothing is saved or reset.
      If Value < MinuMaxTable Then
        Exit Property
      End If
      If Value = m_MaxTables Then Exit Property
      m_MaxTables = Value
      Dramelio.Data.Common.PrefItem.saveValue("MaxTables", Value, CurrentCompanyID)
      ' Resets the table cache entry; CacheReset below handles table resets by clearing and
      ' rebuilding the grid.
      CacheStorage.ResetItem(CacheItemStatusType.Table)
    End Set
  End Property
  ''' <summary>
  ''' Shares the process-wide suspend flag with TmrRefresh_Tick, which checks it on every tick.
  ''' Suspending also disables this control's timer.
  ''' </summary>
  Public Property SuspendBKProcess() As Boolean
    Get
      Return BasePOSTools.SuspendProcess
    End Get
    Set(ByVal Value As Boolean)
      aTimer.Enabled = Not Value
      BasePOSTools.SuspendProcess = Value
    End Set
  End Property
  Public ReadOnly Property PanelControls() As Control.ControlCollection
    Get
      Return Panel1.Controls
    End Get
  End Property
  Public Property BorderWidth() As Integer
    Get
      Return tblTables.BorderWidth
    End Get
    Set(ByVal Value As Integer)
      tblTables.BorderWidth = Value
    End Set
  End Property
  Public Property BorderColor() As Color
    Get
      Return tblTables.BorderColor
    End Get
    Set(ByVal Value As Color)
      tblTables.BorderColor = Value
    End Set
  End Property
  Private m_ShowStylesSelector As Boolean = False

  ''' <summary>
  ''' Shows the style selector panel at 80 pixels in column 0, or collapses that column to zero.
  ''' </summary>
  Public Property ShowStylesSelector() As Boolean
    Get
      Return m_ShowStylesSelector
    End Get
    Set(ByVal Value As Boolean)
      m_ShowStylesSelector = Value
      Me.Panel1.Visible = Value
      If Value Then
        Me.TbHolder.ColumnStyles(0).SizeType = SizeType.Absolute
        Me.TbHolder.ColumnStyles(0).Width = 80
      Else
        Me.TbHolder.ColumnStyles(0).SizeType = SizeType.Absolute
        Me.TbHolder.ColumnStyles(0).Width = 0
      End If
    End Set
  End Property
  Private m_Color1 As Color = basePOSPreferences.DefaultBackColor

  Public Property Color1() As Color
    Get
      Return m_Color1
    End Get
    Set(ByVal Value As Color)
      m_Color1 = Value
    End Set
  End Property
  Private m_Color2 As Color = Color.SteelBlue

  Public Property Color2() As Color
    Get
      Return m_Color2
    End Get
    Set(ByVal Value As Color)
      m_Color2 = Value
    End Set
  End Property
  Public Property Gradiant() As Drawing2D.LinearGradientMode
    Get
    End Get
    Set(ByVal Value As Drawing2D.LinearGradientMode)
    End Set
  End Property
  Public Property BackgroundImage() As Image
    Get
      Return pnlGrad.BackgroundImage
    End Get
    Set(ByVal Value As Image)
      pnlGrad.BackgroundImage = Value
    End Set
  End Property
  Public Property BackgroundImageLayout() As ImageLayout
    Get
      Return pnlGrad.BackgroundImageLayout
    End Get
    Set(ByVal Value As ImageLayout)
      pnlGrad.BackgroundImageLayout = Value

    End Set
  End Property


  <System.ComponentModel.Browsable(False)> Private m_itemsAlign As HorizontalAlignment = HorizontalAlignment.Left
  ''' <summary>
  ''' Swaps which TbHolder column holds the 70-pixel selector panel and which holds the
  ''' percent-sized table grid. Refresh sets this from the employee's ItemsAlign setting.
  ''' </summary>
  Public Property ItemsAlignment() As HorizontalAlignment
    Get
      Return m_itemsAlign
    End Get
    Set(ByVal Value As HorizontalAlignment)
      ' Skipping an unchanged value keeps the column layout from being rebuilt on every Refresh.
      If m_itemsAlign = Value Then Exit Property
      If Value = HorizontalAlignment.Left Then
        Me.TbHolder.ColumnStyles(0).SizeType = SizeType.Absolute
        Me.TbHolder.ColumnStyles(0).Width = 70
        Me.TbHolder.ColumnStyles(1).SizeType = SizeType.Percent
        Me.TbHolder.ColumnStyles(1).Width = 70
        Me.TbHolder.SetColumn(Me.tblTables, 1)
        Me.TbHolder.SetColumn(Me.Panel1, 0)
      Else
        Me.TbHolder.ColumnStyles(1).SizeType = SizeType.Absolute
        Me.TbHolder.ColumnStyles(1).Width = 70
        Me.TbHolder.ColumnStyles(0).SizeType = SizeType.Percent
        Me.TbHolder.ColumnStyles(0).Width = 70
        Me.TbHolder.SetColumn(Me.tblTables, 0)
        Me.TbHolder.SetColumn(Me.Panel1, 1)
      End If
      m_itemsAlign = Value
    End Set
  End Property
  Public Property ShowStylesButtons() As Boolean
    Get
      Return Me.rdStyle4.Visible
    End Get
    Set(ByVal Value As Boolean)
    End Set
  End Property

    ''' <summary>
    ''' Changing the mode rebuilds the whole grid. PrepareLayout runs first so the cell counts exist
    ''' before BuildInterface places buttons, and admin mode adds its empty-slot buttons in between.
    ''' </summary>
    Public Property Mode() As LayoutMode
        Get
            Return m_layoutMode
        End Get
        Set(ByVal Value As LayoutMode)
            If m_layoutMode = Value Then Exit Property
            m_layoutMode = Value
            PrepareLayout()
            If m_layoutMode = LayoutMode.CustomerPicker Then
                pnlGrad.BackColor = basePOSPreferences.DefaultBackColor
            ElseIf m_layoutMode = LayoutMode.Customer Then
                pnlGrad.BackColor = Color.FromArgb(24, 44, 64)
            End If
            If m_layoutMode = LayoutMode.Admin Then

                SetAdminInterface()

            End If
            BuildInterface()

        End Set
    End Property
  ''' <summary>
  ''' Handler for the max-tables text box; its text is read late-bound from sender. Accepted values
  ''' are saved through MaxTables, and the grid is then emptied and rebuilt.
  ''' </summary>
  Friend Sub MaxTableText_Change(ByVal sender As Object, ByVal e As System.EventArgs)
    If Val(sender.text) >= 8 Then
      MaxTables = CInt(Val(sender.text))
    Else
      GAMsgBox.ShowMsgbox("Max. Tables Cannot be less then 10", MsgBoxStyle.Critical)
    End If
    tblTables.Controls.Clear()
    BuildInterface()
  End Sub
  ''' <summary>
  ''' Puts an admin-mode "[New]" button in every cell that has no control, so a table can be created
  ''' in any free slot. Only ButtonClicked is wired on these buttons. Exceptions are swallowed, and
  ''' Finally always resumes the layout.
  ''' </summary>
  Private Sub SetAdminInterface()
    Try
      Me.DisposeForm = True
      tblTables.SuspendLayout()

      For Cln As Integer = 0 To tblTables.ColumnCount - 1
        For row As Integer = 0 To tblTables.RowCount - 1
          Dim btn As TableButton = Nothing
          btn = CType(tblTables.GetControlFromPosition(Cln, row), TableButton)
          If btn Is Nothing Then
            Dim BtnNew As TableButton = Nothing
            BtnNew = New TableButton()
            BtnNew.ParentLYT = Me
            BtnNew.Mode = LayoutMode.Admin
            BtnNew.Status = Dramelio.Order.CaseStatus.Open
            AddHandler BtnNew.ButtonClicked, AddressOf btn_ButtonClicked
            BtnNew.Visible = True
            BtnNew.Parent = Me.tblTables
            BtnNew.TableName = "[New]"
            tblTables.Controls.Add(BtnNew, Cln, row)
            ' The button records the cell it was added to (the layout is suspended here, so the
            ' laid-out position is not known yet under Mono).
            BtnNew.ColumnIndex = tblTables.GetCellPosition(BtnNew).Column
            BtnNew.RowIndex = tblTables.GetCellPosition(BtnNew).Row
          End If
        Next
      Next
    Catch ex As Exception

    Finally
      tblTables.ResumeLayout()
    End Try

  End Sub

  ''' <summary>
  ''' Opens the editor for table title display settings; any failure is shown in a message box.
  ''' </summary>
  Friend Sub editTableDisplays_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Dim ctrl As New TableTitlesBlock
      ctrl.ShowControlInForm()
    Catch ex As Exception
      GAMsgBox.ShowMsgbox(ex)
    End Try
  End Sub
  Public Sub RefreshLayout()
    BuildInterface()
  End Sub
  Private Delegate Sub RefreshDelg()

  ''' <summary>
  ''' Case refresh runs only outside Admin and CustomerPicker modes. It is queued on the thread pool
  ''' so the UI thread never waits for the database; RefreshInterface marshals its button updates
  ''' back through BeginInvoke.
  ''' </summary>
  Public Overrides Sub Refresh()
    Try
      Dim UseThread As Boolean = True
      If Me.Mode <> LayoutMode.Admin AndAlso Me.Mode <> LayoutMode.CustomerPicker Then
        If UseThread Then
          Dim result As Boolean = System.Threading.ThreadPool.QueueUserWorkItem(AddressOf RefreshInterface)
        Else
          RefreshInterface()
        End If
      End If
      ' With no connection or no logged-in employee, the alignment setting is not read and the
      ' current alignment stays.
      If ConnectionString = "" OrElse Not IsEmployeeLoggedIn(False) Then Exit Sub
      ' A stored ItemsAlign of 0, which is also the default, means left; any other value means
      ' right.
      If Dramelio.Model.Employees.EmployeeExtenstion.GetSettingValue(CurrentUser, "ItemsAlign", 0) = 0 Then
        Me.ItemsAlignment = HorizontalAlignment.Left
      Else
        Me.ItemsAlignment = HorizontalAlignment.Right

      End If
    Catch ex As Exception

    End Try

  End Sub
#Region "Layout controls handling "
  Private Delegate Sub delg(ByVal Cnt As Control, ByVal Cln As Integer, ByVal row As Integer)

  ''' <summary>
  ''' Can be called from any thread: off the UI thread it re-posts itself through BeginInvoke and
  ''' returns before the button is added. Negative indexes are clamped to cell 0.
  ''' </summary>
  Private Sub AddControlToLayout(ByVal btn As Control, ByVal Cln As Integer, ByVal row As Integer)
    Try
      If tblTables.InvokeRequired Then
        Dim d As New delg(AddressOf AddControlToLayout)
        tblTables.BeginInvoke(d, New Object() {btn, Cln, row})
      Else
        If Cln < 0 Then Cln = 0
        If row < 0 Then row = 0
        tblTables.Controls.Add(btn, Cln, row)
      End If
    Catch ex As Exception
      Dramelio.Logging.LogItems.Add(ex.Message, ActionType.Interface)
    End Try
  End Sub
  Public Delegate Sub SetTableInfoDelgate(ByVal Cnt As TableButton, ByVal tb As Table, ByVal CasesOnly As Boolean)

  ''' <summary>
  ''' Locks on the button so concurrent updates to one button run one at a time. Off the UI thread
  ''' the call is posted asynchronously with the same arguments, and errors are only logged.
  ''' </summary>
  Public Sub SetTableInfo(ByVal btn As TableButton, ByVal tb As Table, ByVal CasesOnly As Boolean)
    SyncLock btn
      Try
        If btn.InvokeRequired Then
          Dim d As New SetTableInfoDelgate(AddressOf SetTableInfo)
          btn.BeginInvoke(d, New Object() {btn, tb, CasesOnly})
        Else
          btn.SetTableInfo(Me, tb, CasesOnly)
        End If
      Catch ex As Exception
        Dramelio.Logging.LogItems.Add(ex.Message, ActionType.Interface)
        Exit Sub
      End Try
    End SyncLock
  End Sub
  Public Delegate Sub RefreshTableInfoDelgate(ByVal Cnt As TableButton, ByVal tb As Table)

  ''' <summary>
  ''' Buttons that have no case IDs yet, or already match the table's case IDs, are left alone. This
  ''' keeps timer refreshes from redrawing unchanged buttons.
  ''' </summary>
  Public Sub RefreshTableInfo(ByVal btn As TableButton, ByVal tb As Table)
    If btn Is Nothing Then Exit Sub
    If btn.CaseIDs Is Nothing Then Exit Sub
    If btn.CaseIDs.Equals(tb.CasesID) Then Exit Sub
    Try
      If btn.InvokeRequired Then
        Dim d As New RefreshTableInfoDelgate(AddressOf RefreshTableInfo)
        btn.BeginInvoke(d, New Object() {btn, tb})
      Else
        btn.RefreshTableInfo(Me, tb)
      End If
    Catch ex As Exception
      ' Logging is wrapped in its own Try so a logging failure cannot escape a call that may run
      ' on a worker thread.
      Try
        Dramelio.Logging.LogItems.Add(ex.Message, ActionType.Interface)
      Catch ex2 As Exception

      End Try
      Exit Sub
    End Try
  End Sub
#End Region

  ''' <summary>
  ''' Replaces tblTables with a fresh fixed 10 x 10 grid of 10 percent cells and designer-style size
  ''' and placement.
  ''' </summary>
  Private Sub ResetTblLyt()
    tblTables = New Dramelio.Controls.GALayoutControl
    tblTables.BackColor = Color.Transparent
    tblTables.ColumnCount = 10
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.Dock = System.Windows.Forms.DockStyle.Fill
    tblTables.Location = New System.Drawing.Point(4, 3)
    tblTables.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
    tblTables.Name = "TableLayoutPanel1"
    tblTables.RowCount = 10
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
    tblTables.Size = New System.Drawing.Size(906, 484)
    tblTables.TabIndex = 0
  End Sub
#End Region

#Region "Handle the table layout Greniric functions "

  ''' <summary>
  ''' Re-entry guard shared by BuildInterface and RefreshInterface. A call that arrives while one of
  ''' them is running returns at once and does nothing.
  ''' </summary>
  Private m_IsBusyLoading As Boolean = False
  Private tablesList As List(Of Table)
  Private Property IsBusy() As Boolean
    Get
      Return m_IsBusyLoading
    End Get
    Set(ByVal Value As Boolean)
      m_IsBusyLoading = Value
    End Set
  End Property
  Public Delegate Sub BuildInterfaceDelegate()

  ''' <summary>
  ''' Full rebuild on the calling thread. It re-sizes the grid if MaxTables changed, then creates or
  ''' updates a button for each table. Admin mode loads tables of every status for editing; the
  ''' other modes load only active ones with their case data.
  ''' </summary>
  Private Sub BuildInterface()
    If IsBusy Then Exit Sub
    If Me.DesignMode Then Exit Sub

    SyncLock Me
      Dim tables_inner As List(Of Table)
      Try
        Try
          IsBusy = True
          Me.SuspendLayout()
          TbHolder.SuspendLayout()
          If Me.loadedMaxCount <> Me.MaxTables Then
            PrepareLayout()
          End If

          ' Exit Sub inside the Try still runs the Finally, so layouts are resumed and IsBusy is
          ' cleared.
          If POSTools.SuspendTimers = True Then Exit Sub

          If Me.Mode = LayoutMode.Admin Then tables_inner = Tables.Tables.GetTables(ObjectStatus.All, False) Else tables_inner = Tables.Tables.GetTables(ObjectStatus.Active, True)

          For Each tbl As Table In tables_inner
            Try
              ' A table with no stored position (-1) is placed at cell (1, 1), so several unplaced
              ' tables compete for that one cell.
              If tbl.ColumnIndex <= -1 Then tbl.ColumnIndex = 1
              If tbl.RowIndex <= -1 Then tbl.RowIndex = 1
              If tblTables.GetControlFromPosition(tbl.ColumnIndex, tbl.RowIndex) Is Nothing Then

                Dim btn As New TableButton()
                AddHandler btn.SelectionChanged, AddressOf btn_selectionChanged
                AddHandler btn.ReloadTables, AddressOf Tables_Reload
                AddHandler btn.ButtonClicking, AddressOf btn_ButtonClicking
                AddHandler btn.ButtonClicked, AddressOf btn_ButtonClicked

                ' New buttons receive full table info only in admin mode; other modes pass
                ' CasesOnly = True.
                btn.SetTableInfo(Me, tbl, IIf(Me.Mode = LayoutMode.Admin, False, True))

                AddControlToLayout(btn, tbl.ColumnIndex, tbl.RowIndex)
              Else
                Dim btn As TableButton
                btn = CType(tblTables.GetControlFromPosition(tbl.ColumnIndex, tbl.RowIndex), TableButton)
                If Not btn Is Nothing Then
                  If Me.Mode = LayoutMode.Admin Then

                    SetTableInfo(btn, tbl, False)

                  Else

                    SetTableInfo(btn, tbl, True)

                  End If
                End If
              End If

            Catch ex As Exception
              GAMsgBox.ShowMsgbox(ex)
            Finally

            End Try
          Next
          ' Runs after real tables are placed, so "[New]" buttons fill only the cells still empty.
          If Me.Mode = LayoutMode.Admin Then SetAdminInterface()

        Catch ex As Exception
          GAMsgBox.ShowMsgbox(ex)
        Finally
          Me.ResumeLayout()
          TbHolder.ResumeLayout()
          tblTables.Invalidate()
          tblTables.ResumeLayout()
          IsBusy = False
        End Try
      Catch ex As Exception
        GAMsgBox.ShowMsgbox(ex)
      End Try
      Try
        ' Only customer mode keeps the periodic refresh running; every other mode stops the timer.
        If Me.Mode = LayoutMode.Customer Then
          Me.aTimer.Start()
          aTimer.Enabled = True
        Else
          aTimer.Stop()
          aTimer.Enabled = False
        End If
        tblTables.Invalidate()
        Me.tblTables.Refresh()
      Catch ex As Exception
        GAMsgBox.ShowMsgbox(ex)
      End Try
    End SyncLock
  End Sub

  ''' <summary>
  ''' Runs on a thread pool thread when queued by Refresh. The table list is cached, and only case
  ''' IDs are refreshed from the open-table query before being pushed to the buttons at each table's
  ''' cell.
  ''' </summary>
  Private Sub RefreshInterface()
    If IsBusy Then Exit Sub
    SyncLock Me
      Dim opentables As Tables.Tables
      Try
        Try
          IsBusy = True
          If Me.loadedMaxCount <> Me.MaxTables Then
            PrepareLayout()
          End If

          ' Exit Sub here also skips the timer restart below. The timer, already stopped by
          ' TmrRefresh_Tick, stays off until something else restarts it, such as clearing
          ' SuspendBKProcess.
          If POSTools.SuspendTimers = True Then Exit Sub
          opentables = Tables.Tables.GetOpenTables()

          ' Loaded on the first call and again after a table cache reset (CacheReset); other
          ' calls only refresh each table's case IDs.
          If Me.tablesList Is Nothing Then Me.tablesList = Tables.Tables.GetTables(ObjectStatus.Active, True)
          For Each t As Table In Me.tablesList
            ' Case IDs are rebuilt from empty each pass, so cases no longer open drop off. An open
            ' table listed twice, with cases {10} and {11}, ends up with {10, 11}.
            t.CasesID = New Integer() {}
            For Each openTable As Table In opentables
              If openTable.TableID = t.TableID Then
                Dim cases As New List(Of Integer)()
                cases.AddRange(t.CasesID)
                cases.AddRange(openTable.CasesID)
                t.CasesID = cases.ToArray
              End If
            Next
          Next
          For Each tbl As Table In Me.tablesList

            Dim btn As TableButton
            btn = CType(tblTables.GetControlFromPosition(tbl.ColumnIndex, tbl.RowIndex), TableButton)
            If Not btn Is Nothing Then
              RefreshTableInfo(btn, tbl)
            End If
          Next

        Catch ex As Exception
          GAMsgBox.ShowMsgbox(ex)
        Finally

          IsBusy = False
        End Try
      Catch ex As Exception
        GAMsgBox.ShowMsgbox(ex)
      End Try

      Try
        ' Restarts the timer that TmrRefresh_Tick stopped before calling Refresh, so the next
        ' refresh cannot overlap this one.
        aTimer.Start()
        aTimer.Enabled = True
      Catch ex As Exception
        GAMsgBox.ShowMsgbox(ex)
      End Try
    End SyncLock
  End Sub
  ''' <summary>
  ''' Grid size derived from the tables' stored positions; -1 forces a recalculation.
  ''' </summary>
  Private ActualMaxCln As Integer = -1
  Private ActualMaxRow As Integer = -1
  ''' <summary>
  ''' Skips the database read when the cached size already matches the grid's column and row counts.
  ''' </summary>
  Private Sub GetActualMaxPos()
    'Calculate actual Max Cln, Row Position
    If ActualMaxCln = tblTables.ColumnCount AndAlso tblTables.RowCount = ActualMaxRow Then Exit Sub
    Dim tables_inner As List(Of Table)
    If Me.Mode = LayoutMode.Admin Then tables_inner = Tables.Tables.GetTables(ObjectStatus.All, False) Else tables_inner = Tables.Tables.GetTables(ObjectStatus.Active, True)
    SyncLock Me
      ActualMaxCln = 0
      ActualMaxRow = 0
      For Each tbl As Table In tables_inner
        If tbl.ColumnIndex > ActualMaxCln Then ActualMaxCln = tbl.ColumnIndex
        If tbl.RowIndex > ActualMaxRow Then ActualMaxRow = tbl.RowIndex
      Next
      ' Columns get one cell past the highest index and rows two, leaving a spare row. Highest
      ' column 5 and row 3 give 6 columns and 5 rows.
      ActualMaxCln += 1
      ActualMaxRow += 2
    End SyncLock
    ' A floor of 4 applies in both directions: a highest column of 2 gives 3 columns, which is
    ' raised to 4.
    If ActualMaxCln < 4 Then ActualMaxCln = 4
    If ActualMaxRow < 4 Then ActualMaxRow = 4
  End Sub
  ''' <summary>
  ''' The MaxTables value the grid was last prepared for. BuildInterface and RefreshInterface call
  ''' PrepareLayout again when it differs; CacheReset sets it to -1 to force that.
  ''' </summary>
  Private loadedMaxCount As Integer = -1
  ''' <summary>
  ''' Rebuilds the grid's counts and styles. It also starts a new myList, so duplicate detection in
  ''' tblTables_ControlAdded begins fresh. Without a connection string nothing changes.
  ''' </summary>
  Private Sub PrepareLayout()
    Try
      If ConnectionString = "" Then Exit Sub
      myList = New Dictionary(Of Integer, TableButton)()
      GetActualMaxPos()
      tblTables.SuspendLayout()

      Me.tblTables.ColumnStyles.Clear()
      Me.tblTables.RowStyles.Clear()
      ' Fallback size from MaxTables: 100 tables give 10, and 25 give 3 (Ceiling of 2.5).
      Dim defSquareCount As Integer = Convert.ToInt32(Decimal.Ceiling(MaxTables / 10))
      If ActualMaxCln > 0 AndAlso ActualMaxRow > 0 Then
        Me.tblTables.ColumnCount = ActualMaxCln
        Me.tblTables.RowCount = ActualMaxRow
        defSquareCount = ActualMaxCln
      Else
        Me.tblTables.ColumnCount = defSquareCount
        Me.tblTables.RowCount = defSquareCount + 1
      End If

      For i As Integer = 0 To defSquareCount
        Dim cs As New ColumnStyle
        cs.SizeType = SizeType.Percent
        ' Every column and row gets an equal share, 100 divided by defSquareCount. With 6 columns
        ' that is about 16.67 percent each, and rows use the same figure.
        cs.Width = CType(1 / (defSquareCount) * 100, Single)
        Dim rs As New RowStyle
        rs.SizeType = SizeType.Percent
        rs.Height = CType(1 / (defSquareCount) * 100, Single)
        Me.tblTables.ColumnStyles.Add(cs)
        Me.tblTables.RowStyles.Add(rs)
      Next
      loadedMaxCount = MaxTables
    Catch ex As Exception
      Throw
    Finally
    End Try
  End Sub
  ''' <summary>
  ''' Clears the grid and adds a button for each active table, treating stored positions as 1-based:
  ''' column 3 goes to cell index 2, and 0 or below goes to cell 0. An occupied cell keeps its first
  ''' button. It then hands over to SetAdminInterface or BuildInterface to fill in the rest.
  ''' </summary>
  Private Sub SetNormalInterface()
    If Me.DesignMode Then Exit Sub
    Try
      tblTables.SuspendLayout()
      Me.tblTables.Controls.Clear()
      Dim tables_inner As List(Of Table)
      If Me.Mode = LayoutMode.Admin Then tables_inner = Tables.Tables.GetTables(ObjectStatus.All, False) Else tables_inner = Tables.Tables.GetTables(ObjectStatus.Active, True)
      For Each tbl As Table In Tables.Tables.GetTables(ObjectStatus.Active, True)
        Dim btn As New TableButton
        btn.TableID = tbl.TableID
        btn.TableName = tbl.Name
        btn.TableType = tbl.TableType
        btn.ParentLYT = Me
        btn.Mode = Me.Mode
        AddHandler btn.SelectionChanged, AddressOf btn_selectionChanged
        AddHandler btn.ReloadTables, AddressOf Tables_Reload
        AddHandler btn.ButtonClicking, AddressOf btn_ButtonClicking
        AddHandler btn.ButtonClicked, AddressOf btn_ButtonClicked
        If tbl.ColumnIndex <= 0 Then tbl.ColumnIndex = 1
        If tbl.RowIndex <= 0 Then tbl.RowIndex = 1
        If tblTables.GetControlFromPosition(tbl.ColumnIndex - 1, tbl.RowIndex - 1) Is Nothing Then
          tblTables.Controls.Add(btn, tbl.ColumnIndex - 1, tbl.RowIndex - 1)
        End If
      Next
      If Me.Mode = LayoutMode.Admin Then
        SetAdminInterface()
      Else
        BuildInterface()
      End If

    Catch ex As Exception
      GAMsgBox.ShowMsgbox(ex)
    Finally
      tblTables.ResumeLayout()
    End Try
  End Sub
#End Region

#Region "Layout Controls Events"

  ''' <summary>
  ''' Tells the host that a table window is opening, before the button runs its own click handling.
  ''' </summary>
  Private Sub btn_ButtonClicking(ByVal sender As Object, ByVal e As System.EventArgs)
    SyncLock Me
      RaiseEvent TableWindowStatusChanged(True)
      RaiseEvent TableFormEnter()
    End SyncLock
  End Sub

  Public Event TableWindowStatusChanged(ByVal Opened As Boolean)

  Public Event TableFormEnter()

  Public Event TableFormExit()
  ''' <summary>
  ''' In admin mode a clicked button is moved back to the cell saved for its table, removing any
  ''' control already in that cell. In other modes the click means the table window closed, so cases
  ''' are refreshed and the closing events are raised.
  ''' </summary>
  Private Sub btn_ButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
    SyncLock Me
      If Mode = LayoutMode.Admin Then
        Dim btn As TableButton = CType(sender, TableButton)

        Dim tblposition As TableLayoutPanelCellPosition = tblTables.GetCellPosition(btn)
        Dim tbl As New Table(btn.TableID)
        ' Only a non-zero table ID is treated as a saved table; the "[New]" buttons are skipped.
        If tbl.TableID Then
          If tblposition.Column <> tbl.ColumnIndex Or tblposition.Row <> tbl.RowIndex Then
            Dim ctrl As Control = tblTables.GetControlFromPosition(tbl.ColumnIndex, tbl.RowIndex)
            If Not ctrl Is Nothing AndAlso ctrl.Parent Is tblTables Then
              tblTables.Controls.Remove(ctrl)
            End If
            tblTables.SetCellPosition(btn, New TableLayoutPanelCellPosition(tbl.ColumnIndex, tbl.RowIndex))

          End If

        End If

      Else
        Refresh()
        RaiseEvent TableWindowStatusChanged(False)
        RaiseEvent TableFormExit()
        Exit Sub
      End If
    End SyncLock
  End Sub
  Public Sub Tables_Reload(ByVal sender As Object, ByVal e As System.EventArgs)
    If Me.DesignMode Then Exit Sub
    BuildInterface()
  End Sub

  ''' <summary>
  ''' Admin mode shows the control inside a modal admin container. Otherwise it shows a modal picker
  ''' form at least the screen's working area minus 200 by 30 pixels, which is disposed once closed.
  ''' </summary>
  Public Sub ShowInForm()
    If Mode = LayoutMode.Admin Then
      Dim ctrl As New BaseAdminControl
      ctrl.ShowMenu = False
      ctrl.Controls.Add(Me)
      Dim w As Integer = My.Computer.Screen.WorkingArea.Width - 200
      Dim h As Integer = My.Computer.Screen.WorkingArea.Height - 30
      Me.Dock = DockStyle.Fill
      ctrl.TitleText = "Table Layout Manager "
      ctrl.ShowDialog()
    Else
      Dim myform As New frmControl
      myform.StartPosition = FormStartPosition.CenterParent
      myform.pnlControls.Controls.Clear()
      myform.pnlControls.Controls.Add(Me)
      Dim w As Integer = My.Computer.Screen.WorkingArea.Width - 200
      Dim h As Integer = My.Computer.Screen.WorkingArea.Height - 30
      myform.MinimumSize = New Size(w, h)
      Me.Dock = DockStyle.Fill
      myform.Caption = "Please Select The New Table "
      myform.Text = "Select Table"
      myform.ShowDialog()
      myform.Dispose()
    End If
  End Sub
  Private myform As frmControl
  Private myformChild As frmControlChild
  ''' <summary>
  ''' The non-admin child form is kept and reused across calls. It is created again only when
  ''' missing or disposed, so this control is moved into it only once.
  ''' </summary>
  Public Sub ShowInMDIForm()
    If Mode = LayoutMode.Admin Then
      Dim ctrl As New BaseAdminControl
      ctrl.ShowMenu = False
      ctrl.Controls.Add(Me)
      Dim w As Integer = My.Computer.Screen.WorkingArea.Width - 200
      Dim h As Integer = My.Computer.Screen.WorkingArea.Height - 30
      Me.Dock = DockStyle.Fill
      ctrl.TitleText = "Table Layout Manager "
      ctrl.ShowDialog()
    Else
      If myformChild Is Nothing OrElse myformChild.IsDisposed() Then
        myformChild = New frmControlChild()
        myformChild.pnlControls.Controls.Clear()
        myformChild.pnlControls.Controls.Add(Me)
        myformChild.ShowFooter = False
        Me.Dock = DockStyle.Fill
        myformChild.ExcludeFromList = True
        myformChild.Caption = "Please Select The New Table "
      End If


      POSForms.ShowForm(myformChild, True)
    End If

  End Sub
  ''' <summary>
  ''' Stores the chosen table, tells the host, then hides whichever form contains this control.
  ''' </summary>
  Private Sub btn_selectionChanged(ByVal newSelectedTableID As Integer)
    SyncLock Me
      SelectedTableID = newSelectedTableID
      RaiseEvent SelectionChanged(newSelectedTableID)
      POSForms.HideForm(ParentForm)

    End SyncLock
  End Sub

#Region "Public Properties"

  Private m_Myform As frmMaster
  Public Event SelectionChanged(ByVal NewTableID As Integer)
  <System.ComponentModel.Browsable(False)> Public Property SelectedTableID() As Integer
    Get
      Return m_SelectedTableID
    End Get
    Set(ByVal Value As Integer)
      m_SelectedTableID = Value
    End Set
  End Property
#End Region

#End Region

#Region "Form Events"

  ''' <summary>
  ''' Casts every grid child to TableButton, so any other control type in tblTables would raise an
  ''' InvalidCastException here.
  ''' </summary>
  Private Sub TableLayout_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged

    For Each btn As TableButton In tblTables.Controls
      btn.BackColor = Me.BackColor
    Next
  End Sub

  Private Sub TableLayout_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded


  End Sub

  ''' <summary>
  ''' Admin layouts are rebuilt each time their form is activated, so edits made elsewhere show up.
  ''' </summary>
  Private Sub TableLayout_FormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormActivated
    If Me.Mode = LayoutMode.Admin Then BuildInterface()
  End Sub

  Private Sub TableLayout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    If Me.Mode = LayoutMode.Admin Then BuildInterface()
  End Sub

#End Region

#Region "Pre Sets"
  ''' <summary>
  ''' Clears the cached grid size and the shared MaxTables value so both are read fresh. The
  ''' selector property is re-applied so the panel matches it.
  ''' </summary>
  Private Sub PreSet()
    'Set Default Values On Load
    Me.ActualMaxCln = -1
    Me.ActualMaxRow = -1
    Me.ShowStylesSelector = Me.ShowStylesSelector
    TableLayout.m_MaxTables = -1
    Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)

    If Me.imgBOX Is Nothing Then
      imgBOX = New PictureBox
      imgBOX.Image = My.Resources.LoadingCrycles
      imgBOX.Padding = New Padding(Me.BorderWidth, Me.BorderWidth, 0, 0)
      imgBOX.SizeMode = PictureBoxSizeMode.StretchImage
      imgBOX.Size = New Size(25, 25)

      imgBOX.Parent = Me

    End If

    ' The 10000 ms set in the constructor is replaced by the 5000 ms Interval below, so Elapsed
    ' fires every five seconds on a thread pool thread.
    Me.aTimer = New System.Timers.Timer(10000)
    AddHandler aTimer.Elapsed, AddressOf TmrRefresh_Tick
    With aTimer
      .AutoReset = True
      .Interval = 5000
      .Enabled = True

    End With

  End Sub
#End Region
  Public Sub New()
    MyBase.New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    PreSet()
    ' Add any initialization after the InitializeComponent() call.
    Try
      ' The grid is prepared before any mode is set; the Finally resumes the layout that
      ' PrepareLayout suspended, even if it throws.
      PrepareLayout()
    Catch ex As Exception
      Throw
    Finally
      tblTables.ResumeLayout()
      tblTables.Invalidate()
    End Try


    ' Removing before adding keeps this instance subscribed to the shared cache event only once.
    RemoveHandler CacheStorage.CacheItemReset, AddressOf CacheReset
    AddHandler CacheStorage.CacheItemReset, AddressOf CacheReset
    AddTablesMenu()
  End Sub
  ''' <summary>
  ''' The table screen's menu: the reservation book, closed checks to reopen, and the user's own
  ''' settings. Only the order-taking layout (UseTable) opens it.
  ''' </summary>
  Private Sub AddTablesMenu()
    Dim mnu As New ContextMenuStrip
    mnu.Items.Add("Reservations", Nothing, Sub() Call New ReservationBook().ShowInMDIMaster())
    mnu.Items.Add("Reopen Checks", Nothing, Sub() Call New TablesReopenerBlk().ShowDialog())
    mnu.Items.Add("My Settings", Nothing, Sub() Call New EmployeeSettings().ShowControlInForm("", True))
    AddHandler mnu.Opening, Sub(s, e) e.Cancel = Me.Mode <> LayoutMode.UseTable
    Me.ContextMenuStrip = mnu
    tblTables.ContextMenuStrip = mnu
  End Sub
  ''' <summary>
  ''' Only table resets matter. Resetting loadedMaxCount and the cached grid size makes
  ''' BuildInterface re-run PrepareLayout and GetActualMaxPos, and the empty myList that
  ''' PrepareLayout creates lets the re-added buttons register again.
  ''' </summary>
  Private Sub CacheReset(ByVal type As CacheItemStatusType)
    If type = CacheItemStatusType.Table Then
      tblTables.Controls.Clear()
      ' The refresh's own table list is read again too, so new and moved tables show their checks.
      Me.tablesList = Nothing
      Me.loadedMaxCount = -1
      ActualMaxCln = -1
      ActualMaxRow = -1
      BuildInterface()
    End If

  End Sub
  Private Sub TableLayout_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    ' The cache event is shared, so unsubscribing stops it from holding and calling a disposed
    ' control.
    RemoveHandler CacheStorage.CacheItemReset, AddressOf CacheReset
  End Sub
#Region "Timer Process"
  Private Sub TableLayout_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

  End Sub
#End Region


#Region "Imterface implamantation"

  Public _
      Property ThemeObjectKey() As String Implements Dramelio.POS.UI.IThemeObject.ThemeObjectKey
    Get
      Return m_ThemeObjectKey
    End Get
    Set(ByVal value As String)
      m_ThemeObjectKey = value
      ' Setting the key applies the matching theme right away.
      ThemeController.ApplyTheme(Me)
    End Set
  End Property

#End Region
  Private aTimer As System.Timers.Timer
  Private m_IsBusyTimer As Boolean
  ''' <summary>
  ''' Stops the timer before refreshing so ticks cannot pile up, and RefreshInterface restarts it.
  ''' Because Refresh only queues the work, m_IsBusyTimer is cleared almost at once; the stopped
  ''' timer is what prevents overlap.
  ''' </summary>
  Private Sub TmrRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
    If m_IsBusyTimer Then Exit Sub
    Try
      If Not IsEmployeeLoggedIn(False) Then Exit Sub

      If Not BasePOSTools.SuspendProcess Then
        aTimer.Stop()
        aTimer.Enabled = False
        m_IsBusyTimer = True
        If Me.m_layoutMode = LayoutMode.Customer Then
          Me.Refresh()
        End If
      End If
    Catch ex As Exception

    Finally
      m_IsBusyTimer = False
    End Try

  End Sub
  Private imgBOX As PictureBox
  Private Sub rdV3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdV3.CheckedChanged
    ' Each style option applies its layout type to every button in the grid.
    For Each cnt As TableButton In Me.tblTables.Controls
      cnt.LayoutType = TableButton.TableLayoutType.Version3
    Next
  End Sub

  Private Sub rdV1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdV1.CheckedChanged
    For Each cnt As TableButton In Me.tblTables.Controls
      cnt.LayoutType = TableButton.TableLayoutType.DefaultLayout
    Next
  End Sub

  Private Sub rdV2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdV2.CheckedChanged
    For Each cnt As TableButton In Me.tblTables.Controls
      cnt.LayoutType = TableButton.TableLayoutType.Version2
    Next
  End Sub

  Private Sub rdStyle4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdStyle4.CheckedChanged
    For Each cnt As TableButton In Me.tblTables.Controls
      cnt.LayoutType = TableButton.TableLayoutType.Version4
    Next
  End Sub

  Private Sub btnAdminCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub GaButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub tblTables_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

  End Sub

  ''' <summary>
  ''' Outside admin mode, a second button for a TableID already in myList is removed. The following
  ''' Add then throws for the duplicate key, and the empty Catch swallows it, so the first button
  ''' stays registered.
  ''' </summary>
  Private Sub tblTables_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles tblTables.ControlAdded
    Try
      If TypeOf e.Control Is TableButton AndAlso Me.Mode <> LayoutMode.Admin Then
        Dim myControl As TableButton = CType(e.Control, TableButton)
        If Me.myList.ContainsKey(myControl.TableID) Then
          Me.tblTables.Controls.Remove(e.Control)

        End If
        myList.Add(myControl.TableID, myControl)
      End If
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Buttons by TableID for the current grid, replaced by each PrepareLayout.
  ''' </summary>
  Private myList As Dictionary(Of Integer, TableButton)
End Class

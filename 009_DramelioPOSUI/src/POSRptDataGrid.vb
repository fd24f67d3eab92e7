' Extends a data grid with the features a point-of-sale screen uses: a remove-item image column,
' an optional running-total column, report-driven column styling, colour templates, a loading
' overlay, up/down row navigation with floating arrow buttons, and plain-text output for a station
' printer. The report path runs ApplyReportColumnsAtt, which adds the total column and turns on
' virtual mode, so CellValueNeeded later asks GetTotalValue for each total cell. The printing path
' goes from GetPrinterString to the cached PrintingColumns list, which is cleared when data
' binding completes or when ResetPrintingColumns is called. The shared CurrentGrid is set whenever
' a grid is entered, and the shared move methods act on that grid.
Imports Dramelio.Controls
Imports Dramelio.Templates
Imports System.Threading
Imports Dramelio.Catalog

''' <summary>
''' This Grid Is tuned to be suitable for a POS programming purposes
''' </summary>
Public Class POSRptDataGrid
    Inherits Dramelio.Controls.ExtendedDataGridView
    Implements IThemeObject

    ''' <summary>
    ''' Shared by every instance: it holds the grid that most recently received focus, and
    ''' CurrentMoveUp and CurrentMoveDown act on it.
    ''' </summary>
    Public Shared CurrentGrid As POSRptDataGrid
    ''' <summary>
    ''' Hover flags for the arrow buttons. While the pointer is over either button, MouseLeave on
    ''' the grid does not clear suspendHiding.
    ''' </summary>
    Private suspendHidingDown As Boolean = False
    Private suspendHidingUp As Boolean = False
    Private suspendHiding As Boolean = False
    ''' <summary>
    ''' Double buffering reduces flicker when rows repaint. The white background holds until GAStyle
    ''' or SetDefaultTemplate replaces it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        DoubleBuffered = True
        BackgroundColor = Color.White
    End Sub
    Friend WithEvents m_DeleteItemCln As DataGridViewImageColumn
    ''' <summary>
    ''' Reading this property creates the column on first use, so callers never get Nothing back.
    ''' Every read returns the same instance.
    ''' </summary>
    Public ReadOnly Property DeleteItemColumn() As DataGridViewImageColumn
        Get
            InitRemoveCln()
            Return m_DeleteItemCln
        End Get
    End Property
    Private m_ShowRemoveCln As Boolean
    <ComponentModel.DefaultValue(False)> _
    Property ShowRemoveCln() As Boolean
        Get
            Return m_ShowRemoveCln
        End Get
        Set(ByVal Value As Boolean)
            ' The column is added or removed only when its presence differs from the requested
            ' state. Adding a column that already belongs to the grid would fail.
            m_ShowRemoveCln = Value
            If Value Then
                If Not Columns.Contains(DeleteItemColumn) Then
                    Columns.Add(DeleteItemColumn)
                End If
            Else
                If Columns.Contains(DeleteItemColumn) Then
                    Columns.Remove(DeleteItemColumn)
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Chooses the icon size from the row template height. For example, a height of 50 gives the 48
    ''' image, 35 gives the 32 image, and 20 gives the 24 image.
    ''' </summary>
    Function GetRemoveColumnImg() As Image
        If Me.RowTemplate.Height >= 45 Then
            Return My.Resources.Resources.Delete_48
        ElseIf Me.RowTemplate.Height >= 30 Then
            Return My.Resources.Resources.Delete_32
        End If
        Return My.Resources.Resources.Delete_24


    End Function
    ''' <summary>
    ''' Builds the remove column only once. Its image is chosen from the row height at that moment,
    ''' and CellValueNeeded picks the image again for each request.
    ''' </summary>
    Private Sub InitRemoveCln()
        If m_DeleteItemCln Is Nothing Then
            Dim DeleteItemCss As New DataGridViewCellStyle
            m_DeleteItemCln = New DataGridViewImageColumn
            ' AllCells autosizing overrides the nominal width of 5 set below, so the column grows
            ' to fit the icon.
            m_DeleteItemCln.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DeleteItemCss.Alignment = DataGridViewContentAlignment.MiddleCenter
            DeleteItemCss.BackColor = Color.FromArgb(89, 105, 122)
            DeleteItemCss.ForeColor = Color.White
            DeleteItemCss.SelectionBackColor = Color.LightSlateGray
            DeleteItemCss.SelectionForeColor = Color.Yellow
            m_DeleteItemCln.Image = GetRemoveColumnImg()
            m_DeleteItemCln.CellTemplate.Value = GetRemoveColumnImg()
            m_DeleteItemCln.Description = "Remove"
            m_DeleteItemCln.DefaultCellStyle = DeleteItemCss
            m_DeleteItemCln.HeaderText = ""
            m_DeleteItemCln.Name = "RemoveCln"
            m_DeleteItemCln.ReadOnly = True
            m_DeleteItemCln.Resizable = DataGridViewTriState.True
            m_DeleteItemCln.SortMode = DataGridViewColumnSortMode.Automatic
            m_DeleteItemCln.Width = 5
        End If
    End Sub
    ''' <summary>
    ''' None is the only value at which the setter below leaves the current styling untouched.
    ''' </summary>
    Private m_GaStyle As GaDataGridTemplateType = GaDataGridTemplateType.None
    <ComponentModel.DefaultValue(GaDataGridTemplateType.None)> _
       <ComponentModel.Category("Apperance")> _
    Public Property GAStyle() As GaDataGridTemplateType
        Get
            Return m_GaStyle
        End Get
        Set(ByVal Value As GaDataGridTemplateType)
            m_GaStyle = Value
            ' Any value other than None applies its template immediately, including when the same
            ' value is assigned again.
            If Value <> GaDataGridTemplateType.None Then
                SetDefaultTemplate(Value)
            End If
        End Set
    End Property
    Private Delegate Sub Delg()
    ''' <summary>
    ''' Shows or hides the overlay to match IsLoadingMode. When it is called from a worker thread,
    ''' it re-enters itself on the UI thread through Invoke, and any exception from Invoke is
    ''' discarded there.
    ''' </summary>
    Private Sub ChangeLoading()
        If Me.InvokeRequired Then
            Dim delg2 As New Delg(AddressOf ChangeLoading)
            If Me.IsDisposed Then Exit Sub
            Try
                Me.Invoke(delg2)
            Catch ex As Exception

            End Try


        Else
            ' The panel, label and picture are created only on the first show. Later calls just
            ' toggle the panel's visibility.
            If IsLoadingMode Then
                If Me.IsDisposed Then Exit Sub
                If m_LoadingPanel Is Nothing Then
                    m_LoadingPanel = New Panel
                    ' Fill docking makes the black panel cover the whole grid while it loads.
                    m_LoadingPanel.Dock = DockStyle.Fill
                    m_LoadingPanel.Parent = Me
                    m_LoadingPanel.BackColor = Color.Black
                    m_LoadingLbl = New Label
                    m_LoadingLbl.Text = "Loading..."
                    m_LoadingLbl.ForeColor = Color.White

                    m_LoadingPIC = New PictureBox
                    m_LoadingPIC.Image = My.Resources.LoadingCrycles
                    m_LoadingLbl.ImageAlign = ContentAlignment.MiddleLeft

                    m_LoadingLbl.TextAlign = ContentAlignment.MiddleRight
                    m_LoadingLbl.Parent = m_LoadingPanel
                    m_LoadingPIC.Parent = m_LoadingPanel
                    m_LoadingLbl.BringToFront()
                End If
                m_LoadingPanel.Visible = True
            Else
                ' Hiding before anything has been shown is a no-op, because the panel does not
                ' exist yet.
                If m_LoadingPanel Is Nothing Then Exit Sub
                m_LoadingPanel.Visible = False
            End If
        End If
    End Sub
    Private m_LoadingPanel As Panel
    Private m_LoadingPIC As PictureBox
    Private m_LoadingLbl As Label
    ''' <summary>
    ''' The flag is stored even if the grid is disposed. The overlay change is skipped in that case.
    ''' </summary>
    Private m_IsLoadingMode As Boolean = False
    <ComponentModel.DefaultValue(False)> _
    Public Property IsLoadingMode() As Boolean
        Get
            Return m_IsLoadingMode
        End Get
        Set(ByVal Value As Boolean)
            m_IsLoadingMode = Value
            If Me.IsDisposed Then Exit Property
            ChangeLoading()
        End Set
    End Property
    ''' <summary>
    ''' Hides each column named in the array. A name with no matching column returns Nothing from
    ''' the collection and is skipped.
    ''' </summary>
    Sub HideColumns(ByVal ColumnNames() As String)
        For i As Integer = 0 To ColumnNames.Length - 1
            If Columns.Item(ColumnNames(i)) IsNot Nothing Then
                Columns.Item(ColumnNames(i)).Visible = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Holds the most recent loader thread. Each call to Start replaces it.
    ''' </summary>
    Private WorkingThread As Thread
    Delegate Sub AsyncDelg()
    ''' <summary>
    ''' Adds a computed column whose Tag records the two source column indexes, for example "3:5".
    ''' Each of its cells shows the running sum of the first column minus the second, down to that
    ''' row. Negative indexes add nothing.
    ''' </summary>
    Sub AddTotalColumn(ByVal FstIndex As Integer, ByVal SndIndex As Integer)
        If FstIndex < 0 Or SndIndex < 0 Then Exit Sub
        Dim templateCln As New DataGridViewTextBoxColumn
        Dim found As Boolean = False
        ' An existing total column is removed and its object reused, so repeated calls never leave
        ' two total columns.
        For Each c As DataGridViewColumn In Columns
            If c.Name = "AutoTotalCln" Then
                Columns.Remove(c)
                found = True
                templateCln = c
                Exit For
            End If
        Next

        Dim cellStyle As DataGridViewCellStyle
        cellStyle = New DataGridViewCellStyle
        templateCln.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        cellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cellStyle.Format = "C2"
        cellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        cellStyle.Font = New Font(Font, FontStyle.Bold)
        templateCln.CellTemplate.Value = GetRemoveColumnImg()
        templateCln.DefaultCellStyle = cellStyle
        templateCln.HeaderText = ""
        templateCln.Name = "AutoTotalCln"
        templateCln.ReadOnly = True
        templateCln.Resizable = DataGridViewTriState.True
        templateCln.SortMode = DataGridViewColumnSortMode.NotSortable
        ' GetTotalValue parses this tag, so its "first:second" form must stay as it is.
        templateCln.Tag = FstIndex & ":" & SndIndex
        templateCln.Width = 5
        ' Virtual mode makes the grid raise CellValueNeeded for this unbound column, which is how
        ' the totals get filled in.
        VirtualMode = True
        Columns.Add(templateCln)
    End Sub
    ''' <summary>
    ''' The loop is left right after the removal, so enumeration never continues over the changed
    ''' collection.
    ''' </summary>
    Private Sub RemoveCln()
        For Each c As DataGridViewColumn In Columns
            If c.Name = "AutoTotalCln" Then
                Columns.Remove(c)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the running total for row CrIndex. It adds (first − second) for every row from 0 to
    ''' CrIndex. For example, rows holding 10/4 and 7/2 give 6 for row 0 and 11 for row 1.
    ''' </summary>
    Function GetTotalValue(ByVal Totalclnindex As Integer, ByVal CrIndex As Integer) As Object
        Dim x As String
        Dim TotalClnFstclnIndex, TotalClnSndIndex As Integer
        x = Columns(Totalclnindex).Tag


        Try
            Dim pos As Integer = x.IndexOf(":")
            If pos >= 0 Then
                ' Val reads digits only up to the colon, so "3:5" yields 3 here and 5 from the
                ' substring below. A tag without a colon returns Nothing.
                TotalClnFstclnIndex = Val(x)
            Else
                Exit Function
            End If
            TotalClnSndIndex = Val(x.Substring(pos + 1))
            Dim clsRes As Decimal
            For r As Integer = 0 To CrIndex
                ' Rows past RowCount are skipped, so a CrIndex beyond the last row sums only the
                ' rows that exist.
                If r <= Me.RowCount - 1 Then
                    Dim CurrentRow As DataGridViewRow = Me.Rows(r)
                    ' Cell values are parsed with Val, so text that is not numeric counts as 0.
                    clsRes = CDec(clsRes + (Val(CurrentRow.Cells(TotalClnFstclnIndex).Value.ToString) - Val(CurrentRow.Cells(TotalClnSndIndex).Value.ToString)))
                End If
            Next
            Return clsRes
        Catch ex As Exception
            ' Any failure, such as a cell whose value is Nothing or a bad index, makes the whole
            ' cell show as empty instead of raising an error.
            Return Nothing
        End Try
    End Function
    Sub ApplyTotalReportColumnsAtt(ByVal rpt As Dramelio.Reports.Report)
        ApplyTotalReportColumnsAtt(rpt, Me)
    End Sub
    ''' <summary>
    ''' Styles the totals grid from the report's TotalColumnsAtt. Each key is a column index, and
    ''' keys past the last column are ignored.
    ''' </summary>
    Sub ApplyTotalReportColumnsAtt(ByVal rpt As Dramelio.Reports.Report, ByVal gvTot As POSRptDataGrid)
        If Not gvTot Is Nothing Then
            For Each x As KeyValuePair(Of Integer, Dramelio.Reports.Report.ReportColumnAttributes) In rpt.TotalColumnsAtt

                ' Each attribute is applied only when it differs from its neutral value: an empty
                ' title, MiddleLeft alignment, None autosize, or an empty format. Settings already
                ' on the column are left as they are.
                If x.Key <= gvTot.ColumnCount - 1 Then
                    Dim c As DataGridViewColumn = gvTot.Columns(x.Key)
                    If Not c Is Nothing Then
                        If x.Value.Title <> "" Then
                            c.HeaderText = x.Value.Title
                        End If

                        If x.Value.Align <> ContentAlignment.MiddleLeft Then
                            ' The alignment is converted by numeric value from the report
                            ' attribute to the grid enum.
                            c.DefaultCellStyle.Alignment = CType(x.Value.Align, DataGridViewContentAlignment)
                        End If
                        If x.Value.AutoSizeMode <> DataGridViewAutoSizeColumnMode.None Then
                            c.AutoSizeMode = CType(x.Value.AutoSizeMode, DataGridViewAutoSizeColumnMode)
                        End If

                        If x.Value.IsBold Then
                            c.DefaultCellStyle.Font = New Font(Font, FontStyle.Bold)

                        End If

                        ' Freezing one column also freezes every column displayed to its left. The
                        ' flags only ever freeze or hide; they never undo either.
                        If x.Value.IsFrozen Then
                            c.Frozen = True
                        End If

                        If x.Value.Format <> "" Then
                            c.DefaultCellStyle.Format = x.Value.Format
                        End If

                        If x.Value.IsWraped Then
                        End If

                        If x.Value.IsHidden Then
                            c.Visible = False
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    Sub ApplyReportColumnsAtt(ByVal rpt As Dramelio.Reports.Report)
        ApplyReportColumnsAtt(rpt, Nothing)
    End Sub
    ''' <summary>
    ''' Applies a report's layout to this grid and optionally to a separate totals grid. The lock
    ''' serialises concurrent calls on the same grid.
    ''' </summary>
    Sub ApplyReportColumnsAtt(ByVal rpt As Dramelio.Reports.Report, ByVal gvTot As POSRptDataGrid)
        SyncLock Me
            ' Any exception ends the pass silently, so the attributes applied before the failure
            ' stay in place.
            Try
                Me.AllowUserToResizeColumns = True
                Me.AllowUserToOrderColumns = True
                ' The total column is added before the attribute loop. Being the last column, it
                ' can also be styled by its index there.
                If rpt.ShowColumnTotal Then
                    AddTotalColumn(rpt.ShowColumnFirstIndex, rpt.ShowColumnSecondIndex)
                Else
                    RemoveCln()
                End If

                For Each x As KeyValuePair(Of Integer, Dramelio.Reports.Report.ReportColumnAttributes) In rpt.ColumnsAttributes
                    If x.Key <= Me.ColumnCount - 1 Then
                        Dim c As DataGridViewColumn = Columns(x.Key)

                        If Not c Is Nothing Then
                            If x.Value.Title <> "" Then
                                c.HeaderText = x.Value.Title
                            End If
                            If x.Value.Align <> ContentAlignment.MiddleLeft Then
                                c.DefaultCellStyle.Alignment = CType(x.Value.Align, DataGridViewContentAlignment)
                            End If

                            If x.Value.AutoSizeMode <> DataGridViewAutoSizeColumnMode.None Then
                                c.AutoSizeMode = CType(x.Value.AutoSizeMode, DataGridViewAutoSizeColumnMode)
                            End If

                            If x.Value.IsBold Then
                                c.DefaultCellStyle.Font = New Font(Font, FontStyle.Bold)
                            End If

                            If x.Value.IsFrozen Then
                                c.Frozen = True
                            End If

                            If x.Value.Format <> "" Then
                                c.DefaultCellStyle.Format = x.Value.Format
                            End If

                            If x.Value.IsWraped Then
                            End If

                            If x.Value.IsHidden Then
                                c.Visible = False
                            End If
                        End If
                    End If
                Next
                ' Passing Nothing, as the single-argument overload does, makes this call a no-op.
                ApplyTotalReportColumnsAtt(rpt, gvTot)
                ' Sorting is disabled after the total column has been added, so that column is
                ' covered too.
                If rpt.DisableSorting Then
                    For Each c As DataGridViewColumn In Columns
                        c.SortMode = DataGridViewColumnSortMode.NotSortable
                    Next
                End If
                If rpt.HideColumns Then
                    Me.ColumnHeadersVisible = False
                Else
                    Me.ColumnHeadersVisible = True
                End If
            Catch ex As Exception

            End Try
        End SyncLock
    End Sub
    ''' <summary>
    ''' Runs the loader delegate on a new thread named after the grid. Any grid work inside it must
    ''' marshal to the UI thread, as setting IsLoadingMode does.
    ''' </summary>
    Sub Start(ByVal procedure As AsyncDelg)
        WorkingThread = New Threading.Thread(New ThreadStart(AddressOf procedure.Invoke))
        WorkingThread.Name = "Data Grid Loader:" & Me.Name
        WorkingThread.Start()
    End Sub
    Enum GaDataGridTemplateType
        DefaultTemplate
        NoSelectionTemplate
        None
        WhiteTemplate
        LighterDefaultTemplate
        LighterDefaultTemplateNoSel
        DataResult
    End Enum
    Public Sub SetDefaultTemplate()
        SetDefaultTemplate(GaDataGridTemplateType.DefaultTemplate)
    End Sub
    ''' <summary>
    ''' Resets to the default background and white text, then lets the case for the chosen template
    ''' override them. Row template changes reach only rows created afterwards, while the column
    ''' loop below restyles the columns already present.
    ''' </summary>
    Public Sub SetDefaultTemplate(ByVal Type As GaDataGridTemplateType)
        BackgroundColor = basePOSPreferences.DefaultBackColor
        ForeColor = Color.White
        Select Case Type
            Case GaDataGridTemplateType.DataResult
                BackgroundColor = Color.White
                ForeColor = Color.Black
                RowTemplate.DefaultCellStyle.BackColor = Color.White
                RowTemplate.DefaultCellStyle.ForeColor = Color.Black
                RowTemplate.DefaultCellStyle.SelectionBackColor = Color.Navy
                RowTemplate.DefaultCellStyle.SelectionForeColor = Color.White
            Case GaDataGridTemplateType.DefaultTemplate
                BackgroundColor = basePOSPreferences.DefaultBackColor
                ForeColor = Color.White
                RowTemplate.DefaultCellStyle.BackColor = basePOSPreferences.DefaultBackColor
                RowTemplate.DefaultCellStyle.ForeColor = basePOSPreferences.DefaultForeColor

                RowTemplate.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultSelBackColor

                RowTemplate.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultSelForeColor
                ' Clearing the alternating style lets every row use the row template colours.
                AlternatingRowsDefaultCellStyle = Nothing
            ' Both lighter variants share this background. Only LighterDefaultTemplate also gets
            ' row colours in the block after the Select.
            Case GaDataGridTemplateType.LighterDefaultTemplate, GaDataGridTemplateType.LighterDefaultTemplateNoSel
                BackgroundColor = basePOSPreferences.DefaultLighterBackColor
                ForeColor = Color.White
                AlternatingRowsDefaultCellStyle = Nothing
            Case GaDataGridTemplateType.NoSelectionTemplate
                BackgroundColor = basePOSPreferences.DefaultBackColor
                ForeColor = Color.White
                RowTemplate.DefaultCellStyle.BackColor = basePOSPreferences.DefaultBackColor
                RowTemplate.DefaultCellStyle.ForeColor = basePOSPreferences.DefaultForeColor

                ' Setting the selection colours equal to the normal colours makes a selected row
                ' look the same as an unselected one.
                RowTemplate.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultBackColor

                RowTemplate.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultForeColor
                AlternatingRowsDefaultCellStyle = Nothing


            Case GaDataGridTemplateType.WhiteTemplate

                BackgroundColor = Color.WhiteSmoke
                ForeColor = Color.Black
                RowTemplate.DefaultCellStyle.BackColor = Color.WhiteSmoke
                RowTemplate.DefaultCellStyle.ForeColor = Color.Black
                RowTemplate.DefaultCellStyle.SelectionBackColor = Color.Maroon
                RowTemplate.DefaultCellStyle.SelectionForeColor = Color.White
                AlternatingRowsDefaultCellStyle = Nothing

            Case Else
                AlternatingRowsDefaultCellStyle = Nothing
        End Select
        If Type = GaDataGridTemplateType.LighterDefaultTemplate Then
            RowTemplate.DefaultCellStyle.BackColor = basePOSPreferences.DefaultLighterBackColor
            RowTemplate.DefaultCellStyle.ForeColor = basePOSPreferences.DefaultForeColor

            RowTemplate.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultSelLighterBackColor

            RowTemplate.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultSelForeColor
        End If
        ' Columns added after this call keep their own style. ColumnAdded changes only their
        ' autosize mode.
        For Each c As DataGridViewColumn In Columns
            Select Case Type
                Case GaDataGridTemplateType.DefaultTemplate
                    c.DefaultCellStyle.BackColor = basePOSPreferences.DefaultBackColor
                    c.DefaultCellStyle.ForeColor = basePOSPreferences.DefaultForeColor

                    c.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultSelBackColor

                    c.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultSelForeColor

                Case GaDataGridTemplateType.LighterDefaultTemplate
                    c.DefaultCellStyle.BackColor = basePOSPreferences.DefaultLighterBackColor
                    c.DefaultCellStyle.ForeColor = basePOSPreferences.DefaultForeColor

                    c.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultSelLighterBackColor

                    c.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultSelForeColor
                Case GaDataGridTemplateType.LighterDefaultTemplateNoSel
                    c.DefaultCellStyle.BackColor = basePOSPreferences.DefaultLighterBackColor
                    c.DefaultCellStyle.ForeColor = basePOSPreferences.DefaultForeColor

                    c.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultLighterBackColor

                    c.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultForeColor
                Case GaDataGridTemplateType.NoSelectionTemplate
                    c.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultBackColor

                    c.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultForeColor
                Case GaDataGridTemplateType.WhiteTemplate
                    c.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke

                    c.DefaultCellStyle.SelectionForeColor = Color.Black
                Case GaDataGridTemplateType.DataResult
                    c.DefaultCellStyle.SelectionBackColor = Color.White

                    c.DefaultCellStyle.SelectionForeColor = Color.Black
            End Select

        Next
        ' Every template ends with the same fixed 25-pixel header height and a single border.
        Margin = New System.Windows.Forms.Padding(1)
        ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ColumnHeadersHeight = 25
        BorderStyle = BorderStyle.FixedSingle
    End Sub
    ''' <summary>
    ''' The setter only stores the flag. The arrows appear on the next MouseEnter, through
    ''' ShowUpdownArrows.
    ''' </summary>
    Private m_ShowUpDownArrow As Boolean


    <ComponentModel.DefaultValue(False)> _
    Public Property ShowUpDownArrow() As Boolean
        Get
            Return m_ShowUpDownArrow
        End Get
        Set(ByVal value As Boolean)
            m_ShowUpDownArrow = value
        End Set
    End Property
    Private m_ThemeObjectKey As String
    <ComponentModel.DefaultValue("")> _
    Public Property ThemeObjectKey() As String Implements IThemeObject.ThemeObjectKey
        Get
            Return m_ThemeObjectKey
        End Get
        Set(ByVal value As String)
            m_ThemeObjectKey = value
            ' Each assignment calls ThemeController.ApplyTheme with this grid, including when the
            ' same key is assigned again.
            ThemeController.ApplyTheme(Me)
        End Set
    End Property
    ''' <summary>
    ''' Set once Generate has configured the arrow buttons, so they are configured only a single
    ''' time.
    ''' </summary>
    Private arrowsGenerated As Boolean = False

    Public Shared Sub CurrentMoveUp()
        If Not CurrentGrid Is Nothing Then
            CurrentGrid.MoveUp()
        End If
    End Sub
    Public Shared Sub CurrentMoveDown()
        If Not CurrentGrid Is Nothing Then
            CurrentGrid.MoveDown()
        End If
    End Sub
    ''' <summary>
    ''' Moves the first selected row up one position and makes the first visible cell of the new row
    ''' current. With nothing selected, row 0 gets selected, and the index-0 check then stops there.
    ''' </summary>
    Sub MoveUp()
        Dim i As Integer

        Try
            If Me.Rows.Count = 0 Then Exit Sub
            If Me.SelectedRows.Count = 0 Then
                Me.Rows(0).Selected = True
            End If
            ' The loop body always ends at the Exit For below, so only one selected row ever
            ' moves.
            For r As Integer = 0 To Me.SelectedRows.Count
                i = Me.SelectedRows(r).Index
                If i = 0 Then Exit Sub
                i = i - 1
                Me.SelectedRows(r).Selected = False
                Me.Rows(i).Selected = True
                ' Making a cell current also brings its row into view. A hidden target row is
                ' still selected, but it gets no current cell.
                If Me.Rows(i).Visible Then
                    For c As Integer = 0 To Me.Rows(i).Cells.Count - 1
                        If Me.Rows(i).Cells(c).Visible Then
                            Me.CurrentCell = Me.Rows(i).Cells(c)
                            Exit For
                        End If
                    Next
                End If
                Exit For
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Moves the selection down one row. With nothing selected, the last row is selected and
    ''' nothing else happens.
    ''' </summary>
    Sub MoveDown()
        Dim i As Integer
        Try
            If Me.Rows.Count = 0 Then Exit Sub
            If Me.SelectedRows.Count = 0 Then
                Me.Rows(Me.Rows.Count - 1).Selected = True
                Exit Sub
            End If
            For r As Integer = 0 To Me.SelectedRows.Count
                i = Me.SelectedRows(0).Index
                ' The bottom row cannot move further down.
                If i >= Me.Rows.Count - 1 Then Exit Sub
                ' When the next row is hidden, the selection stays where it is instead of skipping
                ' ahead. For example, with row 2 selected and row 3 hidden, row 2 stays selected.
                If Me.Rows(i + 1).Visible Then
                    Me.SelectedRows(r).Selected = False
                    Me.Rows(i + 1).Selected = True
                End If
                If Me.Rows(i + 1).Visible Then
                    For c As Integer = 0 To Me.Rows(i + 1).Cells.Count - 1
                        If Me.Rows(i + 1).Cells(c).Visible Then
                            Me.CurrentCell = Me.Rows(i + 1).Cells(c)
                            Exit For
                        End If
                    Next
                End If
                Exit For
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Supplies the values for the unbound cells in virtual mode: a size-matched icon for the
    ''' remove column and a running total for the total column.
    ''' </summary>
    Private Sub POSDataGrid_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles Me.CellValueNeeded
        If Columns(e.ColumnIndex) Is DeleteItemColumn Then
            e.Value = GetRemoveColumnImg()
        End If
        If Columns(e.ColumnIndex).Name = "AutoTotalCln" Then
            e.Value = GetTotalValue(e.ColumnIndex, e.RowIndex)
            ' The first total request switches the column to AllCells and invalidates it, so the
            ' widths are re-measured with the computed values.
            If Columns(e.ColumnIndex).AutoSizeMode <> DataGridViewAutoSizeColumnMode.AllCells Then
                Columns(e.ColumnIndex).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                InvalidateColumn(e.ColumnIndex)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Columns left at NotSet size themselves to their displayed cells. Columns that set their own
    ''' mode, such as the remove and total columns, keep it.
    ''' </summary>
    Private Sub GaDataGrid_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles Me.ColumnAdded
        If e.Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet Then
            e.Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        End If

    End Sub
    ''' <summary>
    ''' Gives the grid's horizontal offset from its form's left edge, clamped to 0. It needs the
    ''' grid to be on a form.
    ''' </summary>
    Private Function GetMyLeft() As Integer
        Dim x As Integer = 0
        x = Me.Left
        x = Me.PointToScreen(Me.Location).X - Me.FindForm.Left
        If x < 0 Then x = 0
        Return x
    End Function
    Private Function GetMyTop() As Integer
        Dim x As Integer = 0
        x = Me.PointToScreen(Me.Location).Y - Me.FindForm.Top
        ' A negative vertical offset is turned positive instead of clamped. For example, −12
        ' becomes 12.
        If x < 0 Then x = x * -1
        Return x
    End Function
    ''' <summary>
    ''' One-time setup guarded by arrowsGenerated. These handlers are also bound through Handles, so each mouse
    ''' event reaches them twice; they only set flags.
    ''' </summary>
    Private Sub Generate()
        If Me.IsDisposed Then Exit Sub
        If arrowsGenerated Then Exit Sub

        ' Both buttons are 40×30 and start hidden. ShowUpdownArrows shows them after placing them.
        btnUp.Visible = False
        btnDo.Width = 40
        btnUp.Width = btnDo.Width
        btnDo.Height = 30
        btnUp.Height = btnDo.Height
        btnDo.FlatStyle = FlatStyle.Flat
        btnUp.FlatStyle = btnDo.FlatStyle
        btnDo.FadeApperance.BorderWidth = 0
        btnUp.FadeApperance.BorderWidth = 0
        ' Making the grid their parent lets the buttons float over the grid's client area.
        btnDo.Parent = Me
        btnUp.Parent = Me

        AddHandler btnUp.MouseEnter, AddressOf btnMoveUp_MouseEnter
        AddHandler btnUp.MouseLeave, AddressOf btnMoveUp_MouseLeave
        btnDo.Visible = False

        AddHandler btnDo.MouseEnter, AddressOf btnMoveDown_MouseEnter
        AddHandler btnDo.MouseLeave, AddressOf btnMoveDown_MouseLeave
        arrowsGenerated = True
    End Sub
    <ComponentModel.DefaultValue(""), _
    ComponentModel.BrowsableAttribute(False), _
          System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Never)> _
    Public ReadOnly Property FirstSelectedRow() As DataGridViewRow
        Get
            ' Returns Nothing when no row is selected. The attributes keep the property out of the
            ' designer and out of IntelliSense.
            If Me.SelectedRows.Count > 0 Then
                Return Me.SelectedRows(0)
            End If
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Shows the arrow buttons only when the flag is on, the grid is visible and on a form, and the
    ''' rows are taller than the visible area. Otherwise both buttons are hidden.
    ''' </summary>
    Private Sub ShowUpdownArrows()
        If Not ShowUpDownArrow Then
            btnDo.Visible = False
            btnUp.Visible = False
            Exit Sub
        End If
        If Not Me.Visible Then
            btnDo.Visible = False
            btnUp.Visible = False


            Exit Sub
        End If
        If Me.FindForm Is Nothing Then
            Exit Sub
        End If

        ' The height is estimated from the row template height. For example, 10 rows of 30 pixels
        ' (300) in a 400-pixel area hide the arrows, while 20 rows (600) show them.
        Dim rowsHeight As Integer = Rows.Count * RowTemplate.Height
        If rowsHeight < DisplayRectangle.Height Then
            btnDo.Visible = False
            btnUp.Visible = False
            Exit Sub
        Else
            btnDo.Visible = True
            btnUp.Visible = True
        End If
        showTrace()

        Try
            ' Generate sets the button sizes and hides them, so it must run before the placement
            ' below. The buttons are made visible again at the end.
            Generate()
            btnDo.BringToFront()
            btnUp.BringToFront()

            ' The buttons are stacked at the bottom centre. For a 400-pixel-high grid, up sits at
            ' 340 and down at 370, and both are centred horizontally with half their width.
            btnUp.Top = Me.Height - btnUp.Height - btnDo.Height

            btnDo.Top = btnUp.Top + btnUp.Height
            btnUp.Left = Me.Width / 2 - btnUp.Width / 2

            btnDo.Left = btnUp.Left
            btnUp.Visible = True
            btnDo.Visible = True
            btnDo.Enabled = True
            btnUp.Enabled = True
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub showTrace()
    End Sub
    ''' <summary>
    ''' New data invalidates the cached print layout. The next read of PrintingColumns re-measures
    ''' it.
    ''' </summary>
    Private Sub POSDataGrid_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles Me.DataBindingComplete
        m_PrintingColumns = Nothing
    End Sub
    Private Sub POSDataGrid_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles Me.DataError
        ' Rethrowing sends grid data errors to the caller instead of the grid's default error
        ' dialog.
        Throw e.Exception

    End Sub
    ''' <summary>
    ''' Entering a grid makes it the target of the shared move methods.
    ''' </summary>
    Private Sub POSDataGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        CurrentGrid = Me
    End Sub
    ''' <summary>
    ''' Hovering over the grid re-evaluates whether the arrows should show, based on the current row
    ''' count and size.
    ''' </summary>
    Private Sub GaDataGrid_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        suspendHiding = True
        ShowUpdownArrows()
    End Sub
    Private Sub GaDataGrid_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave

        ' When the pointer leaves the grid for one of the arrow buttons, suspendHiding stays set.
        If suspendHidingDown Or suspendHidingUp Then
            Exit Sub
        Else
            suspendHiding = False

        End If

    End Sub
    Private Sub btnMoveDown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDo.MouseEnter
        suspendHidingDown = True
    End Sub
    Private Sub btnMoveDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDo.MouseLeave
        suspendHidingDown = False

    End Sub
    Private Sub btnMoveUp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.MouseEnter
        suspendHidingUp = True


    End Sub
    Private Sub btnMoveUp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.MouseLeave
        suspendHidingUp = False

    End Sub
    Private Sub btnMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDo.Click
        MoveDown()
    End Sub
    Private Sub btnMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        MoveUp()
    End Sub
    Private Sub btnMoveDown_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDo.DoubleClick


    End Sub
    Private Sub GaDataGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub
    ''' <summary>
    ''' Cached print layout, with one entry per visible column. It is cleared by DataBindingComplete
    ''' and ResetPrintingColumns.
    ''' </summary>
    Private m_PrintingColumns As List(Of GADataGridPrinterColumn)
    Private m_PrintingHeader As String


    Public Property PrintingHeader() As String
        Get
            Return m_PrintingHeader
        End Get
        Set(ByVal Value As String)
            m_PrintingHeader = Value
        End Set
    End Property
    Private MaxWidth As Integer = 60
    Private MinWidth As Integer = 40
    ''' <summary>
    ''' The first read after a reset measures each visible column against the station font, taking
    ''' the widest of its header and all cell texts. The result is stored as a width and a character
    ''' count.
    ''' </summary>
    Public ReadOnly Property PrintingColumns() As List(Of GADataGridPrinterColumn)
        Get
            If m_PrintingColumns Is Nothing Then
                m_PrintingColumns = New List(Of GADataGridPrinterColumn)
                Try
                    Dim tLen As Integer

                    ' Arial 6 stays in use if the station is not set or its font cannot be
                    ' created.
                    Dim ft As New Font("Arial", 6)
                    Try
                        ft = New Font(printingStation.FontName, printingStation.FontSize)
                    Catch ex As Exception

                    End Try

                    ' first we should get the length of each Character
                    Dim oneLetter As Decimal = PrinterFunctions.GetStringWidth(" ", ft)
                    Dim colWidthfont As Single
                    Dim thisWidth As Single
                    ' Only visible columns get an entry, so entry positions follow the visible
                    ' columns, not the grid column indexes.
                    For i As Integer = 0 To Columns.Count - 1
                        If Columns(i).Visible Then
                            Dim newWidth As Integer
                            colWidthfont = PrinterFunctions.GetStringWidth(Columns(i).HeaderText, ft)
                            For Each row As DataGridViewRow In Rows
                                Dim Rowstring As String = ""
                                If Not row.Cells.Item(i).Value Is Nothing Then
                                    Rowstring = row.Cells.Item(i).Value.ToString
                                End If
                                thisWidth = PrinterFunctions.GetStringWidth(Rowstring, ft)

                                If thisWidth > colWidthfont Then
                                    colWidthfont = thisWidth
                                End If
                            Next
                            If colWidthfont > 0 Then
                            End If
                            If oneLetter > 0 AndAlso colWidthfont > 0 AndAlso Not printingStation Is Nothing Then
                                ' The character count is the measured width divided by the width
                                ' of one space, rounded up. For example, a width of 50 with a
                                ' space of 4.2 gives 12 characters.
                                newWidth = Math.Ceiling(colWidthfont / oneLetter)
                                tLen += newWidth
                                ' Once the running character total passes the station line width,
                                ' the column's measured width becomes the space left on the line.
                                ' With LineWidth 32, tLen 40 and this column 12, that is 4 spaces
                                ' wide. A station with no line width (0) has no width to overflow.
                                If printingStation.LineWidth > 0 AndAlso tLen > printingStation.LineWidth Then
                                    colWidthfont = CDec(Math.Max(0, printingStation.LineWidth - (tLen - newWidth))) * oneLetter
                                End If
                            Else

                                tLen += newWidth
                            End If
                            Dim aln As DataGridViewContentAlignment
                            Try
                                aln = Columns.Item(i).DefaultCellStyle.Alignment
                            Catch ex As Exception

                            End Try

                            ' Any center alignment prints centred and any right alignment prints
                            ' right. Everything else, including NotSet, prints left.
                            If aln = DataGridViewContentAlignment.BottomCenter Or aln = DataGridViewContentAlignment.TopCenter Or aln = DataGridViewContentAlignment.MiddleCenter Then

                                m_PrintingColumns.Add(New GADataGridPrinterColumn(colWidthfont, newWidth, Columns.Item(i).HeaderText, HorizontalPrintAlignment.PrintCenter))
                            ElseIf aln = DataGridViewContentAlignment.BottomRight Or aln = DataGridViewContentAlignment.TopRight Or aln = DataGridViewContentAlignment.MiddleRight Then
                                m_PrintingColumns.Add(New GADataGridPrinterColumn(colWidthfont, newWidth, Columns.Item(i).HeaderText, HorizontalPrintAlignment.PrintToRight))
                            Else
                                m_PrintingColumns.Add(New GADataGridPrinterColumn(colWidthfont, newWidth, Columns.Item(i).HeaderText, HorizontalPrintAlignment.PrintToLeft))
                            End If
                        End If
                    Next
                Catch ex As Exception


                    ' The exception is rethrown to the caller after the entries already added have
                    ' been kept in the list.
                    Throw
                End Try




            Else
                ' Cached path: widths and alignments are kept, the character count is reset to 0,
                ' and entry i takes its header from the i-th visible grid column. Each read of this
                ' property rebuilds these entries.
                For i As Integer = 0 To m_PrintingColumns.Count - 1
                    Dim c As GADataGridPrinterColumn = m_PrintingColumns(i)
                    Dim hdr As String = c.Header
                    Dim ci As Integer = POSDataGrid.VisibleColumnIndex(Me, i)
                    If ci >= 0 Then hdr = Columns(ci).HeaderText
                    m_PrintingColumns(i) = New GADataGridPrinterColumn(c.width, 0, hdr, c.align)
                Next
            End If
            Return m_PrintingColumns
        End Get
    End Property
    ''' <summary>
    ''' Set by GetPrinterString. PrintingColumns reads it only when it rebuilds an empty cache.
    ''' </summary>
    Private printingStation As Catalog.Station
    ''' <summary>
    ''' Builds the printable text in this order: an optional centred header, "=" rules around the
    ''' column headers, one block per row, and a closing "*" rule. All widths come from the
    ''' station's font and line width.
    ''' </summary>
    Function GetPrinterString(ByVal PrintingStat As Catalog.Station) As String


        Dim tContent As String = "" ' the string that will contain the actual printer string
        Dim rowcontent As String = ""
        Dim tSubHeaderTemplate As String = ""
        ' The station must be stored before PrintingColumns is read below. A layout that is
        ' already cached keeps the sizes it was measured with.
        printingStation = PrintingStat
        ' A line of LineWidth "N" characters is measured to give the line width in font units. For
        ' example, LineWidth 32 measures 32 Ns.
        tSubHeaderTemplate = tSubHeaderTemplate.PadLeft(PrintingStat.LineWidth, "N"c)
        ' The fallback Arial 8 font is disposed when the station font replaces it. Whichever font
        ' remains is disposed at the end.
        Dim tFont = New Font("arial", 8)
        Try
            Dim stationFont As New Font(PrintingStat.FontName, PrintingStat.FontSize)
            tFont.Dispose()
            tFont = stationFont
        Catch ex As Exception

        End Try

        Dim sectionLen As Single
        sectionLen = PrinterFunctions.GetStringWidth(tSubHeaderTemplate, tFont)
        ' Print Header.
        If Not PrintingHeader = "" Then
            tContent = printerFunctions.FormatString2(PrintingHeader, PrintingStat.LineWidth, HorizontalPrintAlignment.PrintCenter, tFont)
            tContent &= ControlChars.NewLine & ControlChars.NewLine
        End If
        ' Column headers print only when they are visible on screen. Columns titled "rowtemplate"
        ' are left out of both the header and the rows.
        If ColumnHeadersVisible Then
            tContent = tContent & printerFunctions.FillString2("=", sectionLen, 30, tFont)
            tContent = tContent & ControlChars.NewLine
            For Each c As GADataGridPrinterColumn In PrintingColumns
                If Not c.Header.ToLower.Trim = "rowtemplate" Then
                    ' Headers are always printed left-aligned, whatever alignment the column has.
                    c.align = HorizontalPrintAlignment.PrintToLeft

                    rowcontent &= printerFunctions.FormatString2(c.Header, c.width, c.align, tFont)
                    rowcontent &= ControlChars.Tab
                End If
            Next

            ' SplitLines wraps the tab-separated headers at the measured line width. A wrapped
            ' result gets an extra newline so the rule below starts on its own line.
            rowcontent = printerFunctions.SplitLines(rowcontent, sectionLen, tFont)
            rowcontent = rowcontent.TrimEnd()
            If rowcontent.IndexOf(ControlChars.NewLine) > -1 Then
                rowcontent &= ControlChars.NewLine
            End If
            tContent = tContent & rowcontent
            tContent = tContent & ControlChars.NewLine & printerFunctions.FillString2("=", sectionLen, 30, tFont)


        End If
        tContent = tContent & ControlChars.NewLine
        ' Each row's cells are padded to their column widths, separated by spaces, then wrapped at
        ' the line width.
        For Each r As DataGridViewRow In rows
            rowcontent = ""
            For i As Integer = 0 To PrintingColumns.Count - 1
                Dim c As GADataGridPrinterColumn = PrintingColumns(i)
                If Not c.Header.ToLower.Trim = "rowtemplate" Then
                    Dim celVal As Object = Nothing

                    ' Entry i reads the cell of the i-th visible grid column. The
                    ' count check leaves a blank for short rows.
                    Dim ci As Integer = POSDataGrid.VisibleColumnIndex(Me, i)
                    If ci >= 0 AndAlso r.Cells.Count - 1 >= ci Then
                        celVal = r.Cells(ci).Value
                    End If
                    If celVal Is Nothing Then celVal = ""
                    ' Cell values are always printed left-aligned, and an empty cell prints as
                    ' padding.
                    rowcontent &= printerFunctions.FormatString2(celVal.ToString, c.width, HorizontalPrintAlignment.PrintToLeft, tFont)
                    rowcontent &= " "

                End If
            Next
            rowcontent = printerFunctions.SplitLines(rowcontent, sectionLen, tFont).TrimEnd
            If rowcontent.EndsWith(ControlChars.Tab) Then
                rowcontent = rowcontent.Substring(0, rowcontent.Length - 1)
            End If
            ' A row that wraps onto several lines is followed by a "-" rule, except after the last
            ' row, so the wrapped rows stay visually separate.
            If rowcontent.IndexOf(ControlChars.NewLine) > -1 Then
                rowcontent &= ControlChars.NewLine
                If Not r.Index = rows.Count - 1 Then
                    rowcontent &= printerFunctions.FillString2("-", sectionLen, 30, tFont)
                End If
            End If
            tContent &= rowcontent & ControlChars.NewLine
        Next
        tContent = tContent & printerFunctions.FillString2("*", sectionLen, 30, tFont)
        tContent = tContent & ControlChars.NewLine
        tFont.Dispose()

        Return tContent

    End Function
    ''' <summary>
    ''' Forces the next read of PrintingColumns to re-measure, for example after switching to a
    ''' station with a different font.
    ''' </summary>
    Sub ResetPrintingColumns()
        m_PrintingColumns = Nothing
    End Sub
    ''' <summary>
    ''' Recentres the loading label and places a square picture of the same height to its left. This
    ''' runs only while loading mode is on and after the overlay exists.
    ''' </summary>
    Private Sub POSDataGrid_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Not m_IsLoadingMode OrElse m_LoadingLbl Is Nothing OrElse m_LoadingPIC Is Nothing Then Exit Sub
        ' Values are converted to Integer with banker's rounding. For example, a 400×300 grid with
        ' a 100×23 label puts the label at top 138 and left 150, and the 23×23 picture at left
        ' 127.
        m_LoadingLbl.Top = Me.Height / 2 - m_LoadingLbl.Height / 2
        m_LoadingLbl.Left = Me.Width / 2 - m_LoadingLbl.Width / 2
        m_LoadingPIC.Height = m_LoadingLbl.Height
        m_LoadingPIC.Width = m_LoadingPIC.Height
        m_LoadingPIC.Left = m_LoadingLbl.Left - m_LoadingPIC.Width


        m_LoadingPIC.Top = m_LoadingLbl.Top
        m_LoadingPIC.SizeMode = PictureBoxSizeMode.StretchImage
    End Sub
End Class

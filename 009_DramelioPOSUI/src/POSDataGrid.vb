' Extends the WinForms DataGridView with point-of-sale behaviour: a removable image column, a
' running-total column filled on demand in virtual mode, report-driven column formatting, colour
' templates, a loading overlay, row navigation through a shared current grid, and rendering of the
' rows as fixed-width printer text. Printing runs through GetPrinterString, which records the
' station before reading PrintingColumns; that property measures the visible columns once in the
' station font and caches the result until DataBindingComplete or ResetPrintingColumns clears it.
' Navigation state is shared: the Enter handler stores the focused grid in CurrentGrid, and the
' shared move methods act on that grid.
Imports System.ComponentModel
Imports Dramelio.Reports
Imports Dramelio.Catalog
Imports Dramelio.Templates

Partial Public Class POSDataGrid
    Inherits DataGridView
    Implements IThemeObject
    ''' <summary>
    ''' The procedure type that Start runs on its own worker thread.
    ''' </summary>
    Public Delegate Sub AsyncDelg()
    ''' <summary>
    ''' Used by ChangeLoading to re-invoke itself on the thread that owns the grid.
    ''' </summary>
    Private Delegate Sub Delg()
    ''' <summary>
    ''' Shared by all grids: it holds the most recently entered grid and keeps that reference until
    ''' another grid is entered.
    ''' </summary>
    Public Shared CurrentGrid As POSDataGrid

    Public Enum GaDataGridTemplateType
        DefaultTemplate
        NoSelectionTemplate
        None
        WhiteTemplate
        LighterDefaultTemplate
        LighterDefaultTemplateNoSel
        DataResult
        Black = DefaultTemplate
        White = WhiteTemplate
        [Default] = DefaultTemplate
        ''' <summary>
        ''' Members after [Default] continue counting from its value of 0, so Tour is 1
        ''' (NoSelectionTemplate), YellowMrFit is 2 (None), BlueTheme is 3 (WhiteTemplate), Red is
        ''' 4, Script is 5 and Single_SelectionHighlight is 6; GAStyle and SetDefaultTemplate treat
        ''' each of these exactly like the earlier member with the same number.
        ''' </summary>
        Tour
        YellowMrFit
        BlueTheme
        Red
        Script
        Single_SelectionHighlight
        Tahoma85
        BlackRed
        BlackBlue
        BlackGreen
        ProtoStarterTemplate
        Alternative
        LightGreyBlue
        GaEmbossedBlue
        GaBlue
        CleanNoHeader
        MideaBlack
        CSDataGrid
    End Enum
    Dim m_ShowRemoveCln As Boolean
    ''' <summary>
    ''' Starts as None, whose value 2 matches the DefaultValue on GAStyle, so a new grid applies no
    ''' template until one is assigned.
    ''' </summary>
    Private m_GaStyle As GaDataGridTemplateType = GaDataGridTemplateType.None
    ''' <summary>
    ''' The overlay controls are created lazily by ChangeLoading and positioned only by the
    ''' SizeChanged handler.
    ''' </summary>
    Private m_LoadingPanel As Panel
    Private m_LoadingPIC As PictureBox 
    Private m_LoadingLbl As Label
    Private m_IsLoadingMode As Boolean = False
    ''' <summary>
    ''' Holds only the thread most recently started by Start.
    ''' </summary>
    Private WorkingThread As System.Threading.Thread
    Private m_ShowUpDownArrow As Boolean
    Private m_ThemeObjectKey As String
    ''' <summary>
    ''' Guards Generate so the arrow buttons are sized and their handlers attached only once.
    ''' </summary>
    Private arrowsGenerated As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The white background lasts only until GAStyle is set to a value other than None, which
        ' runs SetDefaultTemplate.
        Me.DoubleBuffered = True
        Me.BackgroundColor = System.Drawing.Color.White
    End Sub

#Region "Remove Column"
    ''' <summary>
    ''' Reading this property builds the column on first use and then returns the same instance each
    ''' time, so the Contains and Remove calls in ShowRemoveCln compare against one object.
    ''' </summary>
    Public ReadOnly Property DeleteItemColumn() As DataGridViewImageColumn
        Get
            InitRemoveCln()
            Return m_DeleteItemCln
        End Get
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Public Property ShowRemoveCln() As Boolean
        Get
            Return m_ShowRemoveCln
        End Get
        Set(ByVal value As Boolean)
            m_ShowRemoveCln = value
            If value Then
                ' The Contains check keeps repeated True assignments from adding the column a
                ' second time.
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
    ''' Picks the icon from the row template height: 45 or more gives Delete_48, 30 to 44 gives
    ''' Delete_32, anything lower gives Delete_24; a height of 40, for example, yields Delete_32.
    ''' </summary>
    Public Function GetRemoveColumnImg() As Image
        If RowTemplate.Height >= 45 Then
            Return My.Resources.Delete_48
        ElseIf RowTemplate.Height >= 30 Then
            Return My.Resources.Delete_32
        Else
            Return My.Resources.Delete_24
        End If
    End Function

    ''' <summary>
    ''' The column is built only once, so its Image reflects the row height at that moment; the cell
    ''' values themselves are recomputed per cell in CellValueNeeded.
    ''' </summary>
    Private Sub InitRemoveCln()
        If m_DeleteItemCln Is Nothing Then
            Dim cellStyle As New DataGridViewCellStyle()
            m_DeleteItemCln = New DataGridViewImageColumn
            m_DeleteItemCln.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            cellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' A fixed RGB (89, 105, 122) background for the remove cells, independent of the
            ' active template.
            cellStyle.BackColor = Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
            cellStyle.ForeColor = Color.White
            cellStyle.SelectionBackColor = Color.LightSlateGray
            cellStyle.SelectionForeColor = Color.Yellow

            m_DeleteItemCln.Image = GetRemoveColumnImg()
            m_DeleteItemCln.CellTemplate.Value = GetRemoveColumnImg()
            m_DeleteItemCln.Description = "Remove"
            m_DeleteItemCln.DefaultCellStyle = cellStyle
            m_DeleteItemCln.HeaderText = ""
            m_DeleteItemCln.Name = "RemoveCln"
            m_DeleteItemCln.ReadOnly = True
            m_DeleteItemCln.Resizable = DataGridViewTriState.[True]
            m_DeleteItemCln.SortMode = DataGridViewColumnSortMode.Automatic
            ' Width 5 is only a starting width; the AllCells auto-size mode set above widens the
            ' column to fit the image.
            m_DeleteItemCln.Width = 5
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Assigning None only stores the value; any other value restyles the grid immediately. Because
    ''' SetDefaultTemplate colours only the columns already present, columns added after this
    ''' assignment get no per-column colours.
    ''' </summary>
    <System.ComponentModel.Category("Apperance")> _
    <System.ComponentModel.DefaultValue(GetType(GaDataGridTemplateType), "2")> _
    Public Property GAStyle() As GaDataGridTemplateType
        Get
            Return m_GaStyle
        End Get
        Set(ByVal value As GaDataGridTemplateType)
            m_GaStyle = value
            If value = GaDataGridTemplateType.None Then Exit Property
            SetDefaultTemplate(value)
        End Set
    End Property

    ''' <summary>
    ''' Runs on the UI thread either directly or through Invoke; exceptions from Invoke are
    ''' swallowed, so a grid whose handle goes away between the checks and the call is simply left
    ''' unchanged.
    ''' </summary>
    Private Sub ChangeLoading()
        If Me.InvokeRequired Then
            Dim F As New Delg(AddressOf ChangeLoading)
            ' A disposed grid is not invoked, since Invoke on it would fail.
            If Me.IsDisposed Then Exit Sub
            Try
                Me.Invoke(F)
            Catch ex As Exception
            End Try
        Else
            If IsLoadingMode Then
                If Me.IsDisposed Then Exit Sub
                ' The overlay is built on the first switch into loading mode and reused
                ' afterwards; later calls only toggle its visibility.
                If Me.m_LoadingPanel Is Nothing Then
                    Me.m_LoadingPanel = New Panel
                    ' Docked to fill and parented to the grid, the black panel covers the whole
                    ' grid area while it is visible.
                    Me.m_LoadingPanel.Dock = DockStyle.Fill
                    Me.m_LoadingPanel.Parent = Me
                    Me.m_LoadingPanel.BackColor = Color.Black

                    Me.m_LoadingLbl = New Label
                    m_LoadingLbl.Text = "Loading..."
                    m_LoadingLbl.ForeColor = Color.White

                    Me.m_LoadingPIC = New PictureBox
                    Me.m_LoadingPIC.Image = My.Resources.LoadingCrycles
                    Me.m_LoadingLbl.ImageAlign = ContentAlignment.MiddleLeft
                    Me.m_LoadingLbl.TextAlign = ContentAlignment.MiddleRight

                    Me.m_LoadingLbl.Parent = Me.m_LoadingPanel
                    Me.m_LoadingPIC.Parent = Me.m_LoadingPanel
                    Me.m_LoadingLbl.BringToFront()
                End If
                ' The label and picture keep their default positions until the grid is resized
                ' while loading mode is on, because only the SizeChanged handler places them.
                m_LoadingPanel.Visible = True
            Else
                If Not Me.m_LoadingPanel Is Nothing Then
                    m_LoadingPanel.Visible = False
                End If
            End If
        End If
    End Sub

    <System.ComponentModel.DefaultValue(False)>
    Public Property IsLoadingMode() As Boolean
        Get
            Return m_IsLoadingMode
        End Get
        Set(ByVal value As Boolean)
            ' The field is stored before the disposed check, so the getter reports the requested
            ' state even on a disposed grid.
            m_IsLoadingMode = value
            If Me.IsDisposed Then Exit Property
            ChangeLoading()
        End Set
    End Property

    ''' <summary>
    ''' Names that match no column are skipped, because the name indexer of the column collection
    ''' returns Nothing for them.
    ''' </summary>
    Public Sub HideColumns(ByVal ParamArray ColumnNames As String())
        For i As Integer = 0 To ColumnNames.Length - 1
            If Not Columns.Item(ColumnNames(i)) Is Nothing Then
                Columns.Item(ColumnNames(i)).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Either index below zero leaves the grid unchanged. Any existing total column is removed and
    ''' reused, so at most one exists and it always ends up as the last column. The Tag stores both
    ''' indexes as text, for example 3 and 5 become "3:5", which GetTotalValue parses.
    ''' </summary>
    Public Sub AddTotalColumn(ByVal FstIndex As Integer, ByVal SndIndex As Integer)
        If FstIndex < 0 Or SndIndex < 0 Then Exit Sub
        Dim cln As New DataGridViewTextBoxColumn
        Dim flagRmved As Boolean = False
        ' Leaving the loop right after the removal means the query is not enumerated further over
        ' the changed collection.
        For Each c In (From cln1 As DataGridViewColumn In Columns Where cln1.Name = "AutoTotalCln")
            Columns.Remove(c)
            flagRmved = True
            cln = c
            Exit For
        Next

        Dim cellStyle As New DataGridViewCellStyle()
        cln.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        cellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Currency format with two decimals in the current culture; the second Alignment
        ' assignment below overrides the first, so totals are right-aligned.
        cellStyle.Format = "C2"
        cellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        cellStyle.Font = New Font(Me.Font, FontStyle.Bold)

        cln.CellTemplate.Value = GetRemoveColumnImg()
        cln.DefaultCellStyle = cellStyle
        cln.HeaderText = ""
        cln.Name = "AutoTotalCln"
        cln.ReadOnly = True
        cln.Resizable = DataGridViewTriState.[True]
        cln.SortMode = DataGridViewColumnSortMode.NotSortable
        cln.Tag = CStr(FstIndex) & ":" & CStr(SndIndex)
        cln.Width = 5

        ' Virtual mode makes the grid raise CellValueNeeded for this unbound column, which is
        ' where the totals are computed.
        Me.VirtualMode = True
        Columns.Add(cln)
    End Sub

    ''' <summary>
    ''' Removes only the first column named AutoTotalCln and exits at once, before enumeration
    ''' continues over the changed collection.
    ''' </summary>
    Private Sub RemoveCln()
        Dim c As DataGridViewColumn
        For Each c In Columns
            If c.Name = "AutoTotalCln" Then
                Columns.Remove(c)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns a running balance: the sum over rows 0 to CrIndex of the first column's value minus
    ''' the second's. With Tag "2:4" and rows (10, 3) and (5, 1), row 1 shows 7 + 4 = 11. Val reads
    ''' only the leading number, so "3:5" gives 3 and non-numeric text gives 0.
    ''' </summary>
    Public Function GetTotalValue(ByVal Totalclnindex As Integer, ByVal CrIndex As Integer)
        Dim strTag As String = Columns.Item(Totalclnindex).Tag
        Try
            Dim Index As Integer = strTag.IndexOf(":")
            If Index >= 0 Then
                Dim fstClnIndex As Integer = Val(strTag)
                Dim SndClnIndex As Integer = Val(strTag.Substring(Index + 1))
                Dim tot As Decimal
                ' Each call re-sums from row 0, so filling n rows does roughly n²/2 row reads.
                For i As Integer = 0 To CrIndex
                    ' Indexes past the last row are ignored, so CrIndex may exceed the row count.
                    If i <= RowCount - 1 Then
                        Dim tmpRow As DataGridViewRow = Rows(i)
                        tot += Val(tmpRow.Cells(fstClnIndex).Value.ToString) - Val(tmpRow.Cells(SndClnIndex).Value.ToString)
                    End If
                Next
                Return tot
            End If
        Catch ex As Exception
        End Try
        ' Reached when the tag has no colon or when any step throws, for example a cell whose
        ' Value is Nothing; the cell then gets no value.
        Return Nothing
    End Function


    Public Sub ApplyTotalReportColumnsAtt(ByVal rpt As Report)
        ' Applies the total-grid attributes to this grid itself.
        ApplyTotalReportColumnsAtt(rpt, Me)
    End Sub

    ''' <summary>
    ''' Keys of TotalColumnsAtt are column positions in gvTot, and keys beyond its last column are
    ''' skipped. Each attribute overrides only when it differs from its default (empty title,
    ''' MiddleLeft, None, False), so an attribute can never reset a column back to those defaults.
    ''' </summary>
    Public Sub ApplyTotalReportColumnsAtt(ByVal rpt As Report, ByVal gvTot As POSDataGrid)
        If Not (gvTot IsNot Nothing AndAlso rpt IsNot Nothing) Then Exit Sub
        For Each kv In rpt.TotalColumnsAtt
            If kv.Key <= gvTot.ColumnCount - 1 Then
                Dim cln As DataGridViewColumn = gvTot.Columns(kv.Key)
                If Not cln Is Nothing Then
                    Dim att As Report.ReportColumnAttributes = kv.Value
                    If att.Title <> "" Then cln.HeaderText = att.Title
                    If att.Align <> ContentAlignment.MiddleLeft Then cln.DefaultCellStyle.Alignment = att.Align
                    If att.AutoSizeMode <> DataGridViewAutoSizeColumnMode.None Then cln.AutoSizeMode = att.AutoSizeMode
                    ' The bold font is derived from this grid's Font even when gvTot is a
                    ' different grid.
                    If att.IsBold Then cln.DefaultCellStyle.Font = New Font(Me.Font, FontStyle.Bold)
                    If att.IsFrozen Then cln.Frozen = True
                    If att.Format <> "" Then cln.DefaultCellStyle.Format = att.Format
                    If att.IsWraped Then
                    Else
                    End If
                    If att.IsHidden Then cln.Visible = False
                End If
            End If
        Next
    End Sub

    Public Sub ApplyReportColumnsAtt(ByVal rpt As Report)
        ' With no total grid, the total-attribute step exits immediately.
        ApplyReportColumnsAtt(rpt, Nothing)
    End Sub

    ''' <summary>
    ''' SyncLock on the grid serializes calls from different threads. Any exception is swallowed, so
    ''' the steps that finished before a failure stay applied and the later ones are skipped.
    ''' </summary>
    Public Sub ApplyReportColumnsAtt(ByVal rpt As Report, ByVal gvTot As POSDataGrid)
        SyncLock Me
            Try
                Me.AllowUserToResizeColumns = True
                Me.AllowUserToOrderColumns = True

                ' The total column is added or removed first, so attribute keys that index columns
                ' already count it at the end of the grid.
                If rpt.ShowColumnTotal Then
                    AddTotalColumn(rpt.ShowColumnFirstIndex, rpt.ShowColumnSecondIndex)
                Else
                    RemoveCln()
                End If

                For Each kv In rpt.ColumnsAttributes
                    If kv.Key <= Me.ColumnCount - 1 Then
                        Dim cln As DataGridViewColumn = Me.Columns.Item(kv.Key)
                        If Not cln Is Nothing Then
                            Dim att As Report.ReportColumnAttributes = kv.Value
                            If att.Title <> "" Then cln.HeaderText = att.Title
                            If att.Align <> ContentAlignment.MiddleLeft Then cln.DefaultCellStyle.Alignment = att.Align
                            If att.AutoSizeMode <> DataGridViewAutoSizeColumnMode.None Then cln.AutoSizeMode = att.AutoSizeMode
                            If att.IsBold Then cln.DefaultCellStyle.Font = New Font(Me.Font, FontStyle.Bold)
                            If att.IsFrozen Then cln.Frozen = True
                            If att.Format <> "" Then cln.DefaultCellStyle.Format = att.Format
                            If att.IsWraped Then
                            Else
                            End If
                            If att.IsHidden Then cln.Visible = False
                        End If
                    End If
                Next

                ApplyTotalReportColumnsAtt(rpt, gvTot)

                ' Applies to every column, including the total column, which is already
                ' unsortable.
                If rpt.DisableSorting Then
                    For Each cln As DataGridViewColumn In Columns
                        cln.SortMode = DataGridViewColumnSortMode.NotSortable
                    Next
                End If

                ' Only the header row is hidden or shown here; the columns themselves stay
                ' visible.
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
    ''' The procedure runs off the UI thread, so any control work inside it has to marshal to the UI
    ''' thread, as the IsLoadingMode setter does. The thread is a foreground thread by default and
    ''' keeps the process alive until it finishes.
    ''' </summary>
    Public Sub Start(ByVal procedure As AsyncDelg)
        Me.WorkingThread = New System.Threading.Thread(AddressOf procedure.Invoke)
        Me.WorkingThread.Name = "Data Grid Loader:" & Me.Name
        Me.WorkingThread.Start()
    End Sub

    Sub SetDefaultTemplate()
        ' The parameterless form is the same as DefaultTemplate.
        SetDefaultTemplate(GaDataGridTemplateType.DefaultTemplate)
    End Sub

    ''' <summary>
    ''' Sets the grid's colours and the row template first, then the per-column styles of the
    ''' columns present now, then fixed margin, header and border settings. The first two
    ''' assignments give every case a base of the default background and white text, which the
    ''' Select may then replace.
    ''' </summary>
    Sub SetDefaultTemplate(ByVal Type As GaDataGridTemplateType)
        Me.BackgroundColor = basePOSPreferences.DefaultBackColor
        Me.ForeColor = Color.White
        Select Case Type
            Case GaDataGridTemplateType.DataResult
                Me.BackgroundColor = Color.White
                Me.ForeColor = Color.Black
                Me.RowTemplate.DefaultCellStyle.BackColor = Color.White
                Me.RowTemplate.DefaultCellStyle.ForeColor = Color.Black
                Me.RowTemplate.DefaultCellStyle.SelectionBackColor = Color.Navy
                Me.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.White
            Case GaDataGridTemplateType.DefaultTemplate
                Me.BackgroundColor = basePOSPreferences.DefaultBackColor
                Me.ForeColor = Color.White
                Me.RowTemplate.DefaultCellStyle.BackColor = basePOSPreferences.DefaultBackColor
                Me.RowTemplate.DefaultCellStyle.ForeColor = basePOSPreferences.DefaultForeColor
                Me.RowTemplate.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultSelBackColor
                Me.RowTemplate.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultSelForeColor
                ' This goes through the shadowing property below, which stores an empty style
                ' instead of Nothing.
                Me.AlternatingRowsDefaultCellStyle = Nothing
            ' Both lighter variants share the grid colours; only LighterDefaultTemplate also
            ' changes the row template, in the block after the Select.
            Case GaDataGridTemplateType.LighterDefaultTemplate, GaDataGridTemplateType.LighterDefaultTemplateNoSel
                Me.BackgroundColor = basePOSPreferences.DefaultLighterBackColor
                Me.ForeColor = Color.White
                Me.AlternatingRowsDefaultCellStyle = Nothing
            Case GaDataGridTemplateType.NoSelectionTemplate
                Me.BackgroundColor = basePOSPreferences.DefaultBackColor
                Me.ForeColor = Color.White
                Me.RowTemplate.DefaultCellStyle.BackColor = basePOSPreferences.DefaultBackColor
                Me.RowTemplate.DefaultCellStyle.ForeColor = basePOSPreferences.DefaultForeColor
                Me.RowTemplate.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultBackColor
                Me.RowTemplate.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultForeColor
                Me.AlternatingRowsDefaultCellStyle = Nothing
            Case GaDataGridTemplateType.WhiteTemplate
                Me.BackgroundColor = System.Drawing.Color.WhiteSmoke
                Me.ForeColor = Color.Black
                Me.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
                Me.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
                Me.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
                Me.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.White
                Me.AlternatingRowsDefaultCellStyle = Nothing
            ' For example Tahoma85 (7) keeps the base background and white text, leaves the row
            ' template as it was, and only clears the alternating style.
            Case Else
                Me.AlternatingRowsDefaultCellStyle = Nothing
        End Select

        If Type = GaDataGridTemplateType.LighterDefaultTemplate Then
            Me.RowTemplate.DefaultCellStyle.BackColor = basePOSPreferences.DefaultLighterBackColor
            Me.RowTemplate.DefaultCellStyle.ForeColor = basePOSPreferences.DefaultForeColor
            Me.RowTemplate.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultSelLighterBackColor
            Me.RowTemplate.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultSelForeColor
        End If

        ' Only columns already in the grid are reached; columns added later keep their own styles.
        For Each c As System.Windows.Forms.DataGridViewColumn In Columns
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
                ' Selection colours equal the normal colours, so a selected cell looks unselected;
                ' LighterDefaultTemplateNoSel does the same on the lighter background.
                Case GaDataGridTemplateType.NoSelectionTemplate
                    c.DefaultCellStyle.SelectionBackColor = basePOSPreferences.DefaultBackColor
                    c.DefaultCellStyle.SelectionForeColor = basePOSPreferences.DefaultForeColor
                ' Columns get WhiteSmoke and black selection colours here, while the row template
                ' set earlier uses Maroon and white.
                Case GaDataGridTemplateType.WhiteTemplate
                    c.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.WhiteSmoke
                    c.DefaultCellStyle.SelectionForeColor = Color.Black
                Case GaDataGridTemplateType.DataResult
                    c.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
                    c.DefaultCellStyle.SelectionForeColor = Color.Black
            End Select
        Next
        Me.Margin = New Padding(1)

        ' With resizing disabled, the 25-pixel header height stays fixed whatever the header font.
        Me.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ColumnHeadersHeight = 25
        Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
    End Sub


    ''' <summary>
    ''' Nothing gives an empty style, as on .NET: Mono keeps the Nothing and its cells then fail to
    ''' apply it.
    ''' </summary>
    Public Shadows Property AlternatingRowsDefaultCellStyle() As DataGridViewCellStyle
        Get
            Return MyBase.AlternatingRowsDefaultCellStyle
        End Get
        Set(ByVal value As DataGridViewCellStyle)
            ' Because the property is declared Shadows, only calls made through a POSDataGrid
            ' reference reach this substitution; calls made through a DataGridView reference set
            ' the base property directly.
            MyBase.AlternatingRowsDefaultCellStyle = If(value, New DataGridViewCellStyle)
        End Set
    End Property

    ''' <summary>
    ''' Show/Hide the Up and Down navigation arrows for this grid.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ShowUpDownArrow() As Boolean
        Get
            Return Me.m_ShowUpDownArrow
        End Get
        Set(ByVal value As Boolean)
            ' Only stores the flag; the arrows react the next time the mouse enters the grid and
            ' ShowUpdownArrows runs.
            Me.m_ShowUpDownArrow = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    Public Property ThemeObjectKey() As String Implements IThemeObject.ThemeObjectKey
        Get
            Return m_ThemeObjectKey
        End Get
        Set(ByVal value As String)
            m_ThemeObjectKey = value
            ' Every assignment, including one that repeats the same key, asks ThemeController to
            ' apply the theme to this grid.
            ThemeController.ApplyTheme(Me)
        End Set
    End Property

    ''' <summary>
    ''' Does nothing until some grid has been entered and stored in CurrentGrid.
    ''' </summary>
    Shared Sub CurrentMoveUp()
        If Not CurrentGrid Is Nothing Then
            CurrentGrid.MoveUp()
        End If
    End Sub
    Shared Sub CurrentMoveDown()
        If Not CurrentGrid Is Nothing Then
            CurrentGrid.MoveDown()
        End If
    End Sub

    ''' <summary>
    ''' With no selection it selects row 0, whose index is 0, so the loop exits and that is the
    ''' whole move. Otherwise the body runs once on the first selected row, for example moving the
    ''' selection from row 3 to row 2 and making the first visible cell of row 2 current. Any
    ''' exception is swallowed.
    ''' </summary>
    Public Sub MoveUp()
        Try
            If Rows.Count = 0 Then Exit Sub
            If SelectedRows.Count = 0 Then Rows(0).Selected = True
            For i As Integer = 0 To SelectedRows.Count
                Dim ind As Integer = SelectedRows(i).Index
                If ind = 0 Then Exit Sub
                ind = ind - 1
                ' The old row is deselected before the new one is selected, so one selected row
                ' moves rather than the selection growing.
                SelectedRows(i).Selected = False
                Rows(ind).Selected = True
                If Rows(ind).Visible Then
                    For t As Integer = 0 To Rows(ind).Cells.Count - 1
                        If Rows(ind).Cells(t).Visible Then
                            CurrentCell = Rows(ind).Cells(t)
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
    ''' With no selection it selects the last row and stops, the opposite end from MoveUp. Otherwise
    ''' it moves from the first selected row to the next one; on the last row, or when the next row
    ''' is hidden, nothing changes.
    ''' </summary>
    Public Sub MoveDown()
        Try
            If Rows.Count = 0 Then Exit Sub
            If SelectedRows.Count = 0 Then
                Rows(Rows.Count - 1).Selected = True
                Exit Sub
            End If
            For i As Integer = 0 To SelectedRows.Count
                Dim ind As Integer = SelectedRows(0).Index
                If ind >= Rows.Count - 1 Then Exit Sub
                If Rows(ind + 1).Visible Then
                    SelectedRows(i).Selected = False
                    Rows(ind + 1).Selected = True
                End If
                If Rows(ind + 1).Visible Then
                    For t As Integer = 0 To Rows(ind + 1).Cells.Count - 1
                        If Rows(ind + 1).Cells(t).Visible Then
                            CurrentCell = Rows(ind + 1).Cells(t)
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
    ''' Raised for unbound cells in virtual mode. Remove cells get an icon sized to the current row
    ''' height, and total cells get their running total.
    ''' </summary>
    Private Sub POSDataGrid_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles Me.CellValueNeeded
        If Columns.Item(e.ColumnIndex) Is DeleteItemColumn Then e.Value = GetRemoveColumnImg()
        If Columns.Item(e.ColumnIndex).Name = "AutoTotalCln" Then
            e.Value = GetTotalValue(e.ColumnIndex, e.RowIndex)
            ' Resetting the mode to AllCells and invalidating the column makes it re-measure to
            ' fit the totals; once the mode is AllCells this branch is skipped, so it does not
            ' repeat.
            If Columns.Item(e.ColumnIndex).AutoSizeMode <> DataGridViewAutoSizeColumnMode.AllCells Then
                Columns.Item(e.ColumnIndex).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Me.InvalidateColumn(e.ColumnIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Columns without an explicit auto-size mode get DisplayedCells; the remove and total columns
    ''' set AllCells before they are added, so they keep it.
    ''' </summary>
    Private Sub GaDataGrid_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles Me.ColumnAdded
        If e.Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet Then
            e.Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        End If
    End Sub

    ''' <summary>
    ''' The horizontal offset from the form's left edge; negative results are clamped to 0.
    ''' </summary>
    Private Function GetMyLeft() As Integer
        Dim tp As Integer = 0
        tp = Me.Left
        tp = Me.PointToScreen(Me.Location).X - Me.FindForm.Left

        If (tp < 0) Then
            tp = 0
        End If
        Return tp
    End Function

    Private Function GetMyTop() As Integer
        Dim tp As Integer = 0
        tp = Me.PointToScreen(Me.Location).Y - Me.FindForm.Top
        ' A negative offset has its sign flipped rather than being clamped, so -12 becomes 12.
        If tp < 0 Then tp = tp * -1
        Return tp
    End Function
    ''' <summary>
    ''' Runs its setup once: both arrow buttons become flat, borderless, 40 by 30, children of the
    ''' grid, and they get their mouse enter and leave handlers.
    ''' </summary>
    Private Sub Generate()
        If Me.IsDisposed Then Exit Sub
        If Not arrowsGenerated Then
            Me.btnUp.Visible = False
            Me.btnDo.Width = 40
            Me.btnUp.Width = btnDo.Width
            Me.btnDo.Height = 30
            Me.btnUp.Height = btnDo.Height
            Me.btnDo.FlatStyle = Windows.Forms.FlatStyle.Flat
            Me.btnUp.FlatStyle = Me.btnDo.FlatStyle
            Me.btnDo.FadeApperance.BorderWidth = 0
            Me.btnUp.FadeApperance.BorderWidth = 0


            btnDo.Parent = Me
            btnUp.Parent = Me

            AddHandler Me.btnUp.MouseEnter, AddressOf btnMoveUp_MouseEnter
            AddHandler Me.btnUp.MouseLeave, AddressOf btnMoveUp_MouseLeave

            Me.btnDo.Visible = False

            AddHandler Me.btnDo.MouseEnter, AddressOf btnMoveDown_MouseEnter
            AddHandler Me.btnDo.MouseLeave, AddressOf btnMoveDown_MouseLeave
            arrowsGenerated = True

        End If
    End Sub

    ''' <summary>
    ''' Hidden from the designer and from IntelliSense; returns the entry at position 0 of
    ''' SelectedRows, or Nothing when no row is selected.
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public ReadOnly Property FirstSelectedRow() As DataGridViewRow
        Get
            If SelectedRows.Count > 0 Then Return SelectedRows(0)
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The arrows are hidden when the feature is off, the grid is hidden, or all rows fit. When
    ''' shown, they are stacked at the bottom centre with the up button above the down button.
    ''' </summary>
    Private Sub ShowUpdownArrows()
        If Not ShowUpDownArrow Then
            Me.btnDo.Visible = False
            Me.btnUp.Visible = False
            Exit Sub
        End If

        If Not Me.Visible Then
            Me.btnDo.Visible = False
            Me.btnUp.Visible = False
            Exit Sub
        End If


        ' Without a form, the method returns and the buttons keep whatever visibility they had.
        If Me.FindForm Is Nothing Then Exit Sub
        ' Uses the template height for every row: 10 rows of 30 pixels total 300, which is below a
        ' 320-pixel display area, so the arrows stay hidden.
        If Rows.Count * RowTemplate.Height < Me.DisplayRectangle.Height Then
            Me.btnDo.Visible = False
            Me.btnUp.Visible = False
            Exit Sub
        End If

        Me.btnDo.Visible = True
        Me.btnUp.Visible = True

        showTrace()

        Try
            Generate()
            Me.btnDo.BringToFront()

            Me.btnUp.BringToFront()

            ' For a 400-pixel-high grid with 30-pixel buttons, the up button's top is 340 and the
            ' down button's top is 370.
            Me.btnUp.Top = Me.Height - Me.btnUp.Height - Me.btnDo.Height
            Me.btnDo.Top = Me.btnUp.Top + Me.btnUp.Height

            ' A 500-pixel-wide grid with 40-pixel buttons gives a left edge of 230 for both.
            Me.btnUp.Left = Me.Width / 2 - Me.btnUp.Width / 2
            Me.btnDo.Left = Me.btnUp.Left

            ' Visibility is set again here because Generate hides both buttons the first time it
            ' runs.
            Me.btnUp.Visible = True
            Me.btnDo.Visible = True
            Me.btnDo.Enabled = True
            Me.btnUp.Enabled = True

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub showTrace()

    End Sub

    Private Sub POSDataGrid_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles Me.DataBindingComplete
        ' Clearing the cache makes the next PrintingColumns read measure the newly bound data.
        m_PrintingColumns = Nothing
    End Sub

    ''' <summary>
    ''' Handling this event replaces the grid's default error dialog; the exception is thrown from
    ''' the handler instead.
    ''' </summary>
    Private Sub POSDataGrid_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles Me.DataError
        Throw e.Exception
    End Sub

    Private Sub POSDataGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        CurrentGrid = Me
    End Sub

    ''' <summary>
    ''' The up and down flags record whether the pointer is over btnUp or btnDo; while either is
    ''' set, the grid's MouseLeave does not clear suspendHiding.
    ''' </summary>
    Private suspendHidingDown As Boolean = False
    Private suspendHidingUp As Boolean = False
    Private suspendHiding As Boolean = False
    Private Sub GaDataGrid_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        suspendHiding = True
        ' The arrow visibility is re-evaluated each time the pointer enters the grid.
        ShowUpdownArrows()
    End Sub

    Private Sub GaDataGrid_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        If suspendHidingDown Or suspendHidingUp Then
            Exit Sub
        End If
        suspendHiding = False
    End Sub

    Private Sub btnMoveDown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDo.MouseEnter
        Me.suspendHidingDown = True
    End Sub

    Private Sub btnMoveDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDo.MouseLeave
        suspendHidingDown = False
    End Sub

    Private Sub btnMoveUp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.MouseEnter
        Me.suspendHidingUp = True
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
    ''' When not empty, it is printed at the top of GetPrinterString's output, followed by a blank
    ''' line.
    ''' </summary>
    Private m_PrintingHeader As String
    Property PrintingHeader() As String
        Get
            Return m_PrintingHeader
        End Get
        Set(ByVal value As String)
            m_PrintingHeader = value
        End Set
    End Property

    ''' <summary>
    ''' GetPrinterString needs this to be True, because PrintingColumns returns Nothing otherwise
    ''' and the printing loops iterate over it.
    ''' </summary>
    Private m_Printable As Boolean
    <System.ComponentModel.DefaultValue(False)> _
    Property Printable() As Boolean
        Get
            Return m_Printable
        End Get
        Set(ByVal value As Boolean)
            m_Printable = value
        End Set
    End Property

#Region "Printing Columns"

    Private m_PrintingColumns As List(Of GADataGridPrinterColumn)
    Private MaxWidth As Integer = 60
    Private MinWidth As Integer = 40
    ''' <summary>
    ''' Set by GetPrinterString; until then PrintingColumns measures with the fallback font and
    ''' computes no line widths.
    ''' </summary>
    Private printingStation As Catalog.Station
    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property PrintingColumns() As List(Of GADataGridPrinterColumn)
        Get
            If Not m_Printable Then Return Nothing
            If m_PrintingColumns Is Nothing Then
                m_PrintingColumns = New List(Of GADataGridPrinterColumn)
                Try

                    Dim tot As Integer
                    ' Arial 6 is used when the station is missing or its font cannot be created;
                    ' the Try swallows the failure.
                    Dim strFnt As New Font("Arial", 6)
                    Try
                        strFnt = New Font(printingStation.FontName, printingStation.FontSize)
                    Catch ex As Exception

                    End Try

                    Dim SpaceWidth As Decimal = PrinterFunctions.GetStringWidth(" ", strFnt)
                    For i As Integer = 0 To Columns.Count - 1
                        ' Hidden columns get no entry, which keeps entries aligned with
                        ' VisibleColumnIndex positions.
                        If Not Columns(i).Visible Then Continue For

                        Dim StrWidth As Single = PrinterFunctions.GetStringWidth(Columns(i).HeaderText, strFnt)

                        For Each row As DataGridViewRow In Rows
                            Dim strRow As String = ""
                            If Not (row.Cells(i).Value Is Nothing) Then
                                strRow = row.Cells(i).Value.ToString
                            End If
                            Dim tmpWidth As Single = PrinterFunctions.GetStringWidth(strRow, strFnt)
                            If (tmpWidth > StrWidth) Then
                                StrWidth = tmpWidth
                            End If
                        Next
                        If StrWidth <= 0 Then

                        End If
                        Dim ColumnLineWidth As Integer
                        ' Worked case: SpaceWidth 5 and LineWidth 40, with columns 100, 60 and 80
                        ' wide, give 20, 12 and 16 spaces and running totals of 20, 32 and 48. The
                        ' third total overflows, so that column's width becomes (40 - 32) × 5 =
                        ' 40.
                        If SpaceWidth > 0 AndAlso StrWidth > 0 AndAlso printingStation IsNot Nothing Then
                            ColumnLineWidth = Decimal.Ceiling(StrWidth / SpaceWidth)
                            tot = tot + ColumnLineWidth
                            ' A station with no line width (0) has no width to overflow.
                            If Me.printingStation.LineWidth > 0 AndAlso tot > Me.printingStation.LineWidth Then
                                ' Math.Max stops the width from going negative: once the line is
                                ' full, every later column gets width 0, for example a fourth
                                ' column after the case above.
                                StrWidth = Decimal.Multiply(Math.Max(0, printingStation.LineWidth - (tot - ColumnLineWidth)), SpaceWidth)

                            End If
                        Else
                            ' Without a station, or with a zero width, the space count is not
                            ' recomputed on this path.
                            tot = tot + ColumnLineWidth
                        End If


                        Dim Alignment As DataGridViewContentAlignment


                        ' If the style cannot be read, the alignment stays at its default, which
                        ' falls through to Left below.
                        Try
                            Alignment = Columns(i).DefaultCellStyle.Alignment
                        Catch ex As Exception

                        End Try


                        ' All three vertical variants of a horizontal alignment map to the same
                        ' print alignment; NotSet and every left variant print left-aligned.
                        If Alignment = DataGridViewContentAlignment.BottomCenter Or Alignment = DataGridViewContentAlignment.TopCenter Or Alignment = DataGridViewContentAlignment.MiddleCenter Then
                            m_PrintingColumns.Add(New GADataGridPrinterColumn(StrWidth, ColumnLineWidth, Columns(i).HeaderText, HorizontalPrintAlignment.Center))
                        ElseIf Alignment = DataGridViewContentAlignment.BottomRight Or Alignment = DataGridViewContentAlignment.TopRight Or Alignment = DataGridViewContentAlignment.MiddleRight Then
                            m_PrintingColumns.Add(New GADataGridPrinterColumn(StrWidth, ColumnLineWidth, Columns(i).HeaderText, HorizontalPrintAlignment.Right))
                        Else
                            m_PrintingColumns.Add(New GADataGridPrinterColumn(StrWidth, ColumnLineWidth, Columns(i).HeaderText, HorizontalPrintAlignment.Left))
                        End If
                    Next
                Catch ex As Exception
                    Throw
                End Try

            Else
                For j As Integer = 0 To Me.m_PrintingColumns.Count - 1
                    Dim tmpCln As GADataGridPrinterColumn = Me.m_PrintingColumns(j)
                    ' Cached entries keep their measured width and alignment. The line width is
                    ' dropped to Nothing, and the header is taken again from the visible column
                    ' at the same position.
                    Dim ci As Integer = VisibleColumnIndex(Me, j)
                    Dim hdr As String = tmpCln.Header
                    ' When fewer columns are visible now than there are entries, the index is -1
                    ' and the cached header is kept.
                    If ci >= 0 Then hdr = Me.Columns(ci).HeaderText
                    Me.m_PrintingColumns(j) = New GADataGridPrinterColumn(tmpCln.width, Nothing, hdr, tmpCln.align)
                Next

            End If
            Return m_PrintingColumns
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Stores the station first so that an uncached PrintingColumns read measures in its font; a
    ''' cache built earlier keeps its old measurements until it is reset. The output is an optional
    ''' header, an optional column-header block between "=" rules, one block per row, and a closing
    ''' "*" rule.
    ''' </summary>
    Function GetPrinterString(ByVal PrintingStat As Catalog.Station) As String
        Dim StrReturn As String = ""
        Dim tmp As String = ""
        Dim fullLine As String = ""
        Me.printingStation = PrintingStat
        ' A string of LineWidth "N" characters, for example 42 of them for a 42-character station,
        ' whose measured width in the station font becomes the wrapping width for every line.
        fullLine = fullLine.PadLeft(PrintingStat.LineWidth, "N")

        Dim strFnt As New Font("arial", 8)
        Try
            ' Arial 8 is the fallback here, unlike the Arial 6 fallback in PrintingColumns; it is
            ' disposed only when the station font replaces it.
            Dim stationFont As New Font(PrintingStat.FontName, PrintingStat.FontSize)
            strFnt.Dispose()
            strFnt = stationFont
        Catch ex As Exception

        End Try
        Dim StrWidth As Single = PrinterFunctions.GetStringWidth(fullLine, strFnt)

        If PrintingHeader <> "" Then
            StrReturn = PrinterFunctions.FormatString2(PrintingHeader, PrintingStat.LineWidth, HorizontalPrintAlignment.Left, strFnt) & vbCrLf & vbCrLf
        End If

        If Me.ColumnHeadersVisible Then
            StrReturn = StrReturn & PrinterFunctions.FillString2("=", StrWidth, 30, strFnt)
            StrReturn = StrReturn & vbCrLf
            For Each Col As GADataGridPrinterColumn In Me.PrintingColumns
                ' Entries whose header is "rowtemplate", ignoring case and surrounding spaces, are
                ' left out of both the header line and the rows.
                If Col.Header.ToLower.Trim <> "rowtemplate" Then
                    Col.align = HorizontalPrintAlignment.Center 'SO that all columns is algined on center
                    tmp &= PrinterFunctions.FormatString2(Col.Header, Col.width, Col.align, strFnt) & vbTab
                End If
            Next
            ' The tab-joined headers are wrapped to the line width; if they wrap, an extra line
            ' break separates them from the closing rule.
            tmp = PrinterFunctions.SplitLines(tmp, StrWidth, strFnt)
            tmp = tmp.TrimEnd() 'To remove last tab;
            If tmp.IndexOf(vbCrLf) > -1 Then tmp &= vbCrLf
            StrReturn += tmp
            StrReturn += vbCrLf & PrinterFunctions.FillString2("=", StrWidth, 30, strFnt)
        End If

        StrReturn += vbCrLf
        For Each row As DataGridViewRow In Rows
            tmp = ""
            ' Each PrintingColumns read after the first rebuilds every cached entry, so this loop
            ' rebuilds them once per row and again for each column index.
            For iC As Integer = 0 To PrintingColumns.Count - 1
                Dim Col As GADataGridPrinterColumn = PrintingColumns(iC)
                If Col.Header.ToLower.Trim <> "rowtemplate" Then
                    Dim tmpO As Object = Nothing
                    ' Cell values are read from the visible column at the entry's position; a row
                    ' with fewer cells prints an empty field.
                    Dim ci As Integer = VisibleColumnIndex(Me, iC)
                    If ci >= 0 AndAlso row.Cells.Count - 1 >= ci Then tmpO = row.Cells(ci).Value
                    If tmpO Is Nothing Then tmpO = ""
                    ' Cell text is always centred, whatever alignment the entry carries.
                    tmp &= PrinterFunctions.FormatString2(tmpO.ToString, Col.width, HorizontalPrintAlignment.Center, strFnt)
                    tmp &= " "
                End If
            Next
            tmp = PrinterFunctions.SplitLines(tmp, StrWidth, strFnt)

            tmp = tmp.TrimEnd()
            If tmp.EndsWith(vbTab) Then
                tmp = tmp.Substring(0, tmp.Length - 1)
            End If

            ' Only rows that wrapped onto several lines get a "-" rule after them, and the last
            ' row never does.
            If tmp.IndexOf(vbCrLf) > -1 Then
                tmp &= vbCrLf
                If row.Index <> Rows.Count - 1 Then
                    tmp &= PrinterFunctions.FillString2("-", StrWidth, 30, strFnt)
                End If
            End If
            StrReturn += tmp & vbCrLf
        Next
        StrReturn &= PrinterFunctions.FillString2("*", StrWidth, 30, strFnt)
        StrReturn &= vbCrLf
        ' The font is disposed here, after the last measurement that needs it.
        strFnt.Dispose()
        Return StrReturn
    End Function


    Sub ResetPrintingColumns()
        ' Forces the next PrintingColumns read to re-measure, for example after switching to a
        ' station with a different font or line width.
        m_PrintingColumns = Nothing
    End Sub

    ''' <summary>The grid column index of the n-th visible column, or -1.</summary>
    Friend Shared Function VisibleColumnIndex(ByVal grid As DataGridView, ByVal n As Integer) As Integer
        ' With visibility flags [True, False, True, True], n = 1 returns 2, n = 2 returns 3 and n
        ' = 3 returns -1.
        For i As Integer = 0 To grid.Columns.Count - 1
            If grid.Columns(i).Visible Then
                If n = 0 Then Return i
                n -= 1
            End If
        Next
        Return -1
    End Function

    Private Sub POSDataGrid_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Repositions the overlay only while loading mode is on and its controls exist. For a 400
        ' by 300 grid with a 100 by 23 label, the label goes to left 150 and top 138, the Integer
        ' conversion rounding 138.5 to the even value, and a 23 by 23 picture sits just to its
        ' left at left 127.
        If m_IsLoadingMode AndAlso Me.m_LoadingLbl IsNot Nothing AndAlso Me.m_LoadingPIC IsNot Nothing Then
            Me.m_LoadingLbl.Top = Me.Height / 2 - Me.m_LoadingLbl.Height / 2
            Me.m_LoadingLbl.Left = Me.Width / 2 - Me.m_LoadingLbl.Width / 2

            Me.m_LoadingPIC.Height = Me.m_LoadingLbl.Height
            Me.m_LoadingPIC.Width = Me.m_LoadingPIC.Height

            Me.m_LoadingPIC.Left = m_LoadingLbl.Left - Me.m_LoadingPIC.Width
            Me.m_LoadingPIC.Top = m_LoadingLbl.Top

            Me.m_LoadingPIC.SizeMode = PictureBoxSizeMode.StretchImage

        End If
    End Sub

End Class

' A button control that stands for one restaurant table on a layout and paints itself from the
' table's order status and the layout's mode. State arrives through SetTableInfo or
' RefreshTableInfo, which move to the UI thread and then set CaseIDs, Status, TableID, TableName
' and TableType. The Status and TableID setters call SetInterface to repaint. A click takes the
' MDI or non-MDI path by Mode: it opens a new check, an existing check, a check picker or the
' table editor, or it raises SelectionChanged. Each path suspends the parent layout's background
' processing, which resumes in the path's own exits or later through RaiseAfterClickEvent.
Imports System.ComponentModel
Imports Dramelio.POS.UI
Imports Dramelio.Data
Imports Dramelio.Common
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Tables
Imports Dramelio.Controls

Public Class TableButton
    Inherits gButton

    ''' <summary>
    ''' Hosting layout. Once it is set, its Mode takes precedence over the button's own mode, and it
    ''' owns the SuspendBKProcess flag that the click paths turn on and off.
    ''' </summary>
    Private m_ParentLYT As TableLayout
    Private m_LayoutType As TableLayoutType
    ''' <summary>
    ''' Defaults to InDoor, for which the TableType setter assigns no flag image, so the current
    ''' image is kept.
    ''' </summary>
    Private m_TbType As TableType = TableType.InDoor
    ''' <summary>
    ''' Mode stored on the button itself; the Mode getter returns it only while no parent layout is
    ''' assigned.
    ''' </summary>
    Private m_LayoutMode As LayoutMode
    Private m_tableName As String
    ''' <summary>
    ''' Starts at Unknown, so the first assignment of any other status passes the equality check in
    ''' the Status setter and repaints.
    ''' </summary>
    Private m_Status As Order.CaseStatus = Order.CaseStatus.Unknown
    ''' <summary>
    ''' Case IDs of the table's open checks, as set through CaseIDs. It stays Nothing until CaseIDs
    ''' is first assigned.
    ''' </summary>
    Private tableIDArray As Integer()
    Private m_TableID As Integer
    ''' <summary>
    ''' The shared value -1 means the value has not been read from preferences yet. The getter fills
    ''' it once, and all buttons share the cached value.
    ''' </summary>
    Private Shared m_TableTextAlign As ContentAlignment = -1
    Private Shared m_TableImageAlign As ContentAlignment = -1


    ''' <summary>
    ''' Re-entry guard for SetInterface. SuspendSettings exposes it read-only.
    ''' </summary>
    Private wait As Boolean = False
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The setter copies the layout's BackColor at once, so value must not be Nothing.
    ''' </summary>
    <Browsable(False)> _
    Friend Property ParentLYT() As TableLayout
        Get
            If m_ParentLYT Is Nothing Then
            End If
            Return m_ParentLYT
        End Get
        Set(ByVal value As TableLayout)
            m_ParentLYT = value
            Me.BackColor = m_ParentLYT.BackColor
        End Set
    End Property
    ''' <summary>
    ''' Table Image Alignment 
    ''' </summary>
    Shared Property TableImageAlign() As ContentAlignment
        Get

            ' With no connection string there is no preference store, so a fixed MiddleLeft is
            ' returned. The cache stays at -1 and is read on a later call.
            If Common.Services.ConnectionString = "" Then
                Return ContentAlignment.MiddleLeft
            End If
            If m_TableImageAlign = -1 Then
                ' Read as an integer per current company; TopLeft is used when nothing is stored.
                m_TableImageAlign = CType(Data.Common.PrefItem.getValue("TableImageAlign", GADataType.GADataTypeInteger, Common.Services.CurrentCompanyID, ContentAlignment.TopLeft).Value, ContentAlignment)
            End If
            Return m_TableImageAlign
        End Get
        Set(ByVal value As ContentAlignment)
            m_TableImageAlign = value
            ' Updates the shared cache and persists the value, so every button reads the new value
            ' from then on.
            Data.Common.PrefItem.saveValue("TableImageAlign", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    ''' <summary>
    ''' Table Text Alignemnt 
    ''' </summary>
    Shared Property TableTextAlign() As ContentAlignment

        Get

            ' Same rule as TableImageAlign: without a connection string, MiddleLeft is returned
            ' and nothing is cached.
            If Common.Services.ConnectionString = "" Then
                Return ContentAlignment.MiddleLeft
            End If
            If m_TableTextAlign = -1 Then
                ' BottomRight is the default when the company has no stored value.
                m_TableTextAlign = CType(Data.Common.PrefItem.getValue("TableTextAlign", GADataType.GADataTypeInteger, Common.Services.CurrentCompanyID, ContentAlignment.BottomRight).Value, ContentAlignment)
            End If
            Return m_TableTextAlign

        End Get
        Set(ByVal value As ContentAlignment)
            m_TableTextAlign = value
            Data.Common.PrefItem.saveValue("TableTextAlign", value, Common.Services.CurrentCompanyID)
        End Set
    End Property

    ''' <summary>
    ''' Setting the type reapplies the shared alignments, puts the image above the text and picks a
    ''' flag image per type. InDoor matches no case and keeps its current image.
    ''' </summary>
    Property TableType() As TableType
        Get
            Return Me.m_TbType
        End Get
        Set(ByVal Value As TableType)
            Try
                Me.m_TbType = Value
                ImageAlign = TableImageAlign
                TextAlign = TableTextAlign
                TextImageRelation = Windows.Forms.TextImageRelation.ImageAboveText
                Select Case Value
                    Case TableType.Quick
                        Me.Image = My.Resources.Status_Flag_Red_32
                    Case TableType.Delivery
                        Me.Image = My.Resources.Status_Flag_Green_32
                    Case TableType.Outdoor
                        Me.Image = My.Resources.Status_Flag_Yellow_32
                    Case TableType.IncomingCall
                        Me.Image = My.Resources.Status_Flag_Black_32
                    Case TableType.TakeOut
                        Me.Image = My.Resources.Status_Flag_Blue_32
                End Select
            Catch ex As Exception
                ' Errors are shown in a message box and not passed to the caller, so code that
                ' sets TableType continues either way.
                MsgBox(ex.ToString)
            End Try
        End Set
    End Property

    Property LayoutType() As TableLayoutType
        Get
            Return m_LayoutType
        End Get
        Set(ByVal Value As TableLayoutType)
            m_LayoutType = Value
        End Set
    End Property
    ''' <summary>
    ''' An ID of 0 means the table is not saved yet, so Available is returned without a query. With
    ''' no connection, Exit Function returns the enum's zero value. Otherwise, the Status column for
    ''' this TableID is read and cast.
    ''' </summary>
    Private Function GetTableStatus() As Common.ObjectStatus
        If Me.TableID = 0 Then Return ObjectStatus.Available
        If Common.Services.ConnectionString = "" Then Exit Function
        Return CType(Data.Tools.DbTools.ExecuteScaller("Select Status from Tables where TableID =" & TableID, Nothing, Common.Services.GetConnectionString), ObjectStatus)
    End Function
#Region "Properties"

    ''' <summary>
    ''' When a parent layout exists, its Mode wins. The stored m_LayoutMode only decides the result
    ''' for a button without a parent.
    ''' </summary>
    Property Mode() As LayoutMode

        Get
            If m_ParentLYT IsNot Nothing Then
                Return ParentLYT.Mode
            End If
            Return Me.m_LayoutMode
        End Get
        Set(ByVal Value As LayoutMode)
            m_LayoutMode = Value

            ' Reads Mode back, so with a parent the parent's mode decides. Only in ManageTables is
            ' the database queried, and an inactive table gets a Maroon background.
            If Mode = LayoutMode.ManageTables Then
                Dim tableStatus As ObjectStatus = GetTableStatus()
                If tableStatus = ObjectStatus.Inactive Then
                    Me.BackColor = Drawing.Color.Maroon

                End If
            End If
        End Set
    End Property

#End Region


    ''' <summary>
    ''' The setter also copies the name to Text, which fires TextChanged and its manage-mode color
    ''' rule.
    ''' </summary>
    Public Property TableName() As String
        Get
            Return Me.m_tableName
        End Get
        Set(ByVal Value As String)
            Me.m_tableName = Value
            Me.Text = Value
        End Set
    End Property

    Public Property Status() As Order.CaseStatus
        Get
            Return Me.m_Status
        End Get
        Set(ByVal Value As Order.CaseStatus)
            ' An unchanged value skips the repaint. The click paths write m_Status directly, which
            ' bypasses this setter and SetInterface.
            If Me.m_Status = Value Then Exit Property

            Me.m_Status = Value
            Me.SetInterface()
            Refresh()

        End Set
    End Property
    ''' <summary>
    ''' The setter derives Status from the array length: none gives Available, one gives Ordering
    ''' and two or more give MultiCase. For example, {12, 15} gives MultiCase. Value must not be
    ''' Nothing, because Length is read.
    ''' </summary>
    <Browsable(False)> Friend Property CaseIDs() As Integer()
        Get
            Return Me.tableIDArray
        End Get
        Set(ByVal Value As Integer())
            Me.tableIDArray = Value

            If Value.Length = 0 Then
                Status = Order.CaseStatus.Available
            ElseIf Value.Length = 1 Then
                Status = Order.CaseStatus.Ordering
            ElseIf Value.Length > 1 Then
                Status = Order.CaseStatus.MultiCase
            End If

        End Set
    End Property

    <Browsable(False)> Public Property TableID() As Integer
        Get

            Return m_TableID
        End Get

        Set(ByVal Value As Integer)
            ' An unchanged ID returns early. In ManageTables a new ID repaints, because the colors
            ' there depend on whether the ID is 0.
            If Value = Me.m_TableID Then Exit Property
            m_TableID = Value
            If Mode = LayoutMode.ManageTables Then Me.SetInterface()
            If Me.DesignMode Then
            End If
        End Set
    End Property

#Region "Set Interface "
    ''' <summary>
    ''' Builds a gradient color array for Parameters.Colors.BackColors and sets the fore color,
    ''' chosen by mode and then by status. Use and select modes share one palette, and ManageTables
    ''' has its own.
    ''' </summary>
    Public Sub SetInterface()
        If wait Then Exit Sub
        Try

            ' The flag is set before any property writes below, so nested repaint requests return
            ' at once.
            wait = True
            Dim myColors As New ArrayList
            'Case Show Mode 
            If Me.Mode <> LayoutMode.ManageTables Then

                ' In every mode except ManageTables, the hover border is Wheat and the normal
                ' border takes the POS default back color.
                Parameters.MouseHoverColors.BorderColor = Color.Wheat
                Dim deftbacolr As Color = basePOSPreferences.DefaultBackColor
                Me.Parameters.Colors.BorderColor = deftbacolr

                ' Statuses with no case here, such as WorkInProgress, leave the previous colors in
                ' place.
                Select Case Me.Status

                    Case Order.CaseStatus.Unknown
                        myColors.Add(Color.WhiteSmoke)
                        myColors.Add(Color.LightBlue)
                        myColors.Add(Color.LightBlue)
                        Parameters.Colors.ForeColor = System.Drawing.Color.Black
                        Parameters.Colors.BackColors = CType(myColors.ToArray(GetType(Drawing.Color)), Drawing.Color())

                    Case Order.CaseStatus.Ordering
                        myColors.Add(Color.WhiteSmoke)
                        myColors.Add(Color.PaleTurquoise)
                        myColors.Add(Color.PaleTurquoise)
                        Parameters.Colors.ForeColor = System.Drawing.Color.Black
                        Parameters.Colors.BackColors = CType(myColors.ToArray(GetType(Drawing.Color)), Drawing.Color())

                    Case Order.CaseStatus.WaitingForApprove
                        ' WaitingForApprove starts its gradient with Maroon so the table stands
                        ' out from ordinary ordering tables.
                        Me.Parameters.Colors.ForeColor = System.Drawing.Color.Black
                        myColors.Clear()
                        myColors.Add(Color.Maroon)
                        myColors.Add(Color.WhiteSmoke)
                        myColors.Add(Color.PaleTurquoise)
                        Parameters.Colors.BackColors = CType(myColors.ToArray(GetType(Drawing.Color)), Drawing.Color())

                    Case Order.CaseStatus.Available
                        ' Available uses a blue gradient with white text; the other show-mode
                        ' states use black text.
                        Me.Parameters.Colors.ForeColor = System.Drawing.Color.White
                        myColors.Clear()
                        myColors.Add(Color.FromArgb(90, 135, 215))
                        myColors.Add(Color.LightSteelBlue)

                        myColors.Add(Color.FromArgb(53, 53, 196))
                        Parameters.Colors.BackColors = CType(myColors.ToArray(GetType(Drawing.Color)), Drawing.Color())


                    ' MultiCase uses a dark blue to peach gradient with black text.
                    Case Order.CaseStatus.MultiCase
                        Me.Parameters.Colors.ForeColor = System.Drawing.Color.Black
                        myColors.Clear()
                        myColors.Add(Color.FromArgb(75, 78, 131))
                        myColors.Add(Color.White)

                        myColors.Add(Color.FromArgb(255, 224, 193))
                        Parameters.Colors.BackColors = CType(myColors.ToArray(GetType(Drawing.Color)), Drawing.Color())
                End Select
            Else
                ' In ManageTables an ID of 0 marks an empty grid slot with no saved table, drawn
                ' as a light two-stop gradient.
                If Me.TableID = 0 Then
                    Me.Parameters.Colors.ForeColor = System.Drawing.Color.Black
                    myColors.Clear()
                    myColors.Add(Color.LightSteelBlue)
                    myColors.Add(Color.White)
                    Parameters.Colors.BackColors = CType(myColors.ToArray(GetType(Drawing.Color)), Drawing.Color())
                Else
                    Select Case Me.Status
                        Case Order.CaseStatus.Unknown
                            Me.Parameters.Colors.ForeColor = System.Drawing.Color.Black
                            myColors.Clear()
                            myColors.Add(Color.LightSteelBlue)
                            myColors.Add(Color.White)

                            Parameters.Colors.BackColors = CType(myColors.ToArray(GetType(Drawing.Color)), Drawing.Color())
                        ' In manage mode, Ordering and Available share the same light gradient as
                        ' Unknown.
                        Case Order.CaseStatus.Ordering, Order.CaseStatus.Available
                            myColors.Clear()
                            myColors.Add(Color.LightSteelBlue)
                            myColors.Add(Color.White)
                            Parameters.Colors.BackColors = CType(myColors.ToArray(GetType(Drawing.Color)), Drawing.Color())
                            Parameters.Colors.ForeColor = System.Drawing.Color.Black
                        ' WorkInProgress is the status SetTableInfo gives inactive tables in
                        ' manage mode. They are drawn white on white.
                        Case Order.CaseStatus.WorkInProgress
                            myColors.Clear()
                            myColors.Add(Color.White)
                            myColors.Add(Color.WhiteSmoke)
                            Parameters.Colors.BackColors = CType(myColors.ToArray(GetType(Drawing.Color)), Drawing.Color())
                            Me.Parameters.Colors.ForeColor = System.Drawing.Color.White
                    End Select
                End If
            End If
            ' Keeps Text in step with TableName in case Text was changed elsewhere.
            If Not Me.Text = TableName Then
                Me.Text = TableName
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.ToString, MsgBoxStyle.Critical)

        Finally
            ' Cleared in Finally, so an exception does not leave later SetInterface calls blocked.
            wait = False
        End Try

    End Sub

    ''' <summary>
    ''' Reports whether SetInterface is running; assigning it has no effect.
    ''' </summary>
    <Browsable(False)> _
    Public Property SuspendSettings() As Boolean
        Get
            Return wait
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

#End Region

    Private Sub TableButton_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.DesignMode Then
        Else
            Me.SetInterface()
        End If
    End Sub

#Region "Click Event "

    ''' <summary>
    ''' ButtonClicking is raised at the start of both click paths. ButtonClicked is raised only from
    ''' AfterClicking.
    ''' </summary>
    Public Event ButtonClicking(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ButtonClicked(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Grid row of the slot. TableDetail receives it with ColumnIndex when the slot has no table
    ''' yet.
    ''' </summary>
    Property RowIndex() As Integer
        Get
            Return Me.m_rowIndex
        End Get
        Set(ByVal value As Integer)
            Me.m_rowIndex = value
        End Set
    End Property

    Property ColumnIndex() As Integer
        Get
            Return Me.m_columnIndex
        End Get
        Set(ByVal value As Integer)
            Me.m_columnIndex = value
        End Set
    End Property

    Private m_rowIndex As Integer = 0
    Private m_columnIndex As Integer = 0
    ''' <summary>
    ''' Parent form of the containing form, found on the first click and passed to the MDI path.
    ''' </summary>
    Private myform As Form

#Region " Main Button Actions for Case Binning "
    ''' <summary>
    ''' Non-MDI click path: new checks and the check picker open as modal dialogs here.
    ''' </summary>
    Private Sub PreformNoMDIClick()
        Try

            RaiseEvent ButtonClicking(Me, New System.EventArgs)
            ' Background processing stays suspended until RaiseAfterClickEvent runs. The early
            ' exits below resume it themselves.
            If Not ParentLYT Is Nothing Then
                ParentLYT.SuspendBKProcess = True
            End If

            ' With no case list, the status is forced to Available without a repaint, so the click
            ' goes down the new-check branch.
            If Me.CaseIDs Is Nothing Then m_Status = Order.CaseStatus.Available
            Select Case Mode
                Case LayoutMode.UseTable
                    Dim mnf As Object = Nothing
                    ' The clock-in prompt appears only when automatic clock-in is off. Declining
                    ' resumes background processing and abandons the click.
                    If Common.GAApplicationSettings.AutoClockIn = False Then
                        If Not Common.Services.CurrentUser.IsClockedIn Then
                            If GAMsgBox.ShowMsgbox("You are not clocked in do you wanna clock in  now ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                Common.Services.CurrentUser.ClockIn()
                            Else
                                ResumeBKProcess()
                                Exit Sub
                            End If
                        End If
                    End If

                    If Me.Status = Order.CaseStatus.Available Then
                        ' Delivery collects the client first. ClientID 0 means no saved client, so
                        ' the entered candidate info is passed instead. Both calls use guest count
                        ' 1 and the machine's delivery price list.
                        If Me.TableType = TableType.Delivery Then
                            Dim mfr As New frmDelveryBase

                            If mfr.ShowDialog = MsgBoxResult.Ok Then
                                Dim newOrder As IPOSOrder
                                If mfr.ClientID = 0 Then
                                    newOrder = Table.GetNewJob(1, Me.TableID, Common.thisMachineSettings.DeliveryPriceListID, Me.TableType, mfr.CandInfo, Nothing)
                                Else
                                    newOrder = Table.GetNewJob(1, Me.TableID, Common.thisMachineSettings.DeliveryPriceListID, Me.TableType, mfr.ClientID, Nothing, Nothing)
                                End If
                                ' Copies the entered name and two address lines onto the new
                                ' order's candidate info.
                                If Not mfr.CandInfo Is Nothing Then
                                    newOrder.CandiateInfo.FullName = mfr.CandInfo.FullName
                                    newOrder.CandiateInfo.Addr1 = mfr.CandInfo.Addr1
                                    newOrder.CandiateInfo.Addr2 = mfr.CandInfo.Addr2
                                End If
                                mfr.Dispose()
                                POSTools.ShowCase(newOrder.ID, Me.TableName, Me)
                            Else
                                mfr.Dispose()
                                ResumeBKProcess()
                                Exit Sub
                            End If
                        ElseIf Me.TableType = TableType.Quick Then
                            ' Quick tables open a check at once, with guest count 1 and the
                            ' default price list.
                            POSTools.ShowCase(Table.GetNewJob(1, Me.TableID, Common.thisMachineSettings.DefaultPriceListID, Me.TableType, Nothing).ID, Me.TableName, Me)

                        Else
                            ' Other table types ask for a guest count on a keypad, with the
                            ' table's preferred price list preselected.
                            Dim ic As New POS.UI.Forms.frmNumEntry
                            ic.KeyPad1.ShowFooter = True
                            ic.KeyPad1.ShowCancel = True
                            ic.SetShorPriceList(New Table(Me.TableID).PreferedPriceListID)
                            ic.KeyPad1.Text = ""
                            ic.KeyPad1.Format = StringFormatType.Number
                            ic.KeyPad1.Focus()
                            ic.KeyPad1.Dock = DockStyle.Top
                            If ic.ShowDialog = MsgBoxResult.Ok Then
                                ' A count of 0 or less raises an exception, which the outer Catch
                                ' shows.
                                If ic.KeyPad1.Value > 0 Then
                                    POSTools.ShowCase(Table.GetNewJob(CType(ic.KeyPad1.Value, Integer), Me.TableID, ic.SelectedPriceListID, Me.TableType, Nothing).ID, Me.TableName, Me)
                                Else
                                    ic.Dispose()
                                    Throw New Exception("Invalid Guest Count, please try again")
                                End If
                            Else
                                'action canceled By user
                                ResumeBKProcess()
                            End If
                            ic.Dispose()
                        End If
                    ElseIf Me.Status = Order.CaseStatus.Ordering Or Me.Status = Order.CaseStatus.WaitingForApprove Then
                        ' An Ordering table with more than one case goes to the multi-case picker.
                        If Me.CaseIDs.Length > 1 Then
                            GoTo Multi_Case
                        Else
                            POSTools.ShowCase(Me.CaseIDs(0), Me.TableName, Me)
                        End If
                    ElseIf Me.Status = Order.CaseStatus.MultiCase Then
Multi_Case:
                        ' The picker dialog gets every case of this table, each loaded by its ID.
                        Dim ms As New frmSelectCase
                        ms.Tables = New POSOrders

                        For i As Integer = 0 To Me.CaseIDs.Length - 1
                            ms.Tables.Add(POSOrderDataSource.Load(CaseIDs(i), Nothing))
                        Next

                        ms.ShowDialog()
                        ms.Dispose()
                        ' The checks are opened without this button, so nothing else resumes it.
                        ResumeBKProcess()
                    End If
                    ' Repaints with the status left after the dialog.
                    SetInterface()
                    If Not (mnf Is Nothing OrElse Not mnf.IsDisposed = False) Then mnf.Dispose()
                Case LayoutMode.ManageTables
                    ' The table is reloaded with the ID the editor saved it under (a new table has
                    ' one only after its save) and fully reapplied, so edits to its name, type or
                    ' active state show at once.
                    Dim ms As TableDetail
                    ' An existing table opens by its ID. An empty slot opens at its column and
                    ' row, so the editor creates the table there.
                    If Me.TableID > 0 Then
                        ms = New TableDetail(Me.TableID)
                    Else
                        ms = New TableDetail(Me.ColumnIndex, Me.RowIndex)
                    End If
                    ms.ShowControlInForm("", True)
                    Dim editedTable As New Table(ms.Table.TableID)
                    SetTableInfo(ParentLYT, editedTable, False)
                    ms.Dispose()
                    ResumeBKProcess()
                Case LayoutMode.SelectTables
                    ' Selection mode opens no dialog and only reports the table ID to listeners.
                    RaiseEvent SelectionChanged(Me.TableID)
                    ResumeBKProcess()
                Case Else
            End Select
        Catch ex As Exception
            ' Any exception from the paths above is shown here.
            GAMsgBox.ShowMsgbox(ex)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' MDI click path. It matches the non-MDI path except that new checks go through
    ''' POSTools.NewCheck with the MDI parent, and several cases show as a popup menu rather than a
    ''' dialog.
    ''' </summary>
    Private Sub PreformMDIClick(ByVal MF As Form)
        Try

            RaiseEvent ButtonClicking(Me, New System.EventArgs)
            If Not ParentLYT Is Nothing Then
                ParentLYT.SuspendBKProcess = True
            End If

            ' With no case list, the status is forced to Available without a repaint, so the
            ' new-check branch runs.
            If Me.CaseIDs Is Nothing Then m_Status = Order.CaseStatus.Available
            Select Case Mode
                Case LayoutMode.UseTable
                    If Common.GAApplicationSettings.AutoClockIn = False Then

                        If Not Common.Services.CurrentUser.IsClockedIn Then
                            If GAMsgBox.ShowMsgbox("You are not clocked in do you wanna clock in  now ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                Common.Services.CurrentUser.ClockIn()
                            Else
                                ResumeBKProcess()
                                Exit Sub
                            End If
                        End If
                    End If

                    If Me.Status = Order.CaseStatus.Available Then
                        ' Opening happens through NewCheck, so this path does not resume
                        ' background processing itself.
                        POSTools.NewCheck(Me, MF)

                    ElseIf Me.Status = Order.CaseStatus.Ordering Or Me.Status = Order.CaseStatus.WaitingForApprove Then
                        If Me.CaseIDs.Length > 1 Then
                            GoTo Multi_Case
                        Else
                            POSTools.ShowCase(Me.CaseIDs(0), Me.TableName, Me)
                        End If
                    ElseIf Me.Status = Order.CaseStatus.MultiCase Then
Multi_Case:

                        ' The menu is rebuilt from the current CaseIDs on each click and shown at
                        ' the button's top-left corner.
                        BuildMultiCasesMenu()
                        mnuMultiCases.Show(Me, New Point(0, 0))

                    End If
                ' Same editor flow as the non-MDI path: the table is reloaded by its saved ID and
                ' reapplied in full.
                Case LayoutMode.ManageTables
                    Dim ms As TableDetail
                    If Me.TableID > 0 Then
                        ms = New TableDetail(Me.TableID)
                    Else
                        ms = New TableDetail(Me.ColumnIndex, Me.RowIndex)
                    End If
                    ms.ShowControlInForm("", True)
                    Dim editedTable As New Table(ms.Table.TableID)
                    SetTableInfo(ParentLYT, editedTable, False)
                    ms.Dispose()
                    ResumeBKProcess()
                Case LayoutMode.SelectTables
                    RaiseEvent SelectionChanged(Me.TableID)
                    ResumeBKProcess()
                Case Else
            End Select
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Friend entry point for code outside this class once a check opened from this button is done.
    ''' </summary>
    Friend Sub RaiseAfterClickEvent()
        AfterClicking()
    End Sub

    Private Sub AfterClicking()
        ' Repaints first, then lifts the layout's suspension.
        SetInterface()
        If Not ParentLYT Is Nothing Then
            ParentLYT.SuspendBKProcess = False
        End If


        ' Resets the timer kept by basePOSPreferences, then tells listeners the click is complete.
        basePOSPreferences.ResetTimer()
        RaiseEvent ButtonClicked(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Clears only the suspension flag, with no repaint and no ButtonClicked event; the early exits
    ''' of the click paths use it.
    ''' </summary>
    Friend Sub ResumeBKProcess()
        If Not ParentLYT Is Nothing Then
            ParentLYT.SuspendBKProcess = False
        End If
    End Sub


#Region "MultiCase Menu Manage"

    ''' <summary>
    ''' Adds one menu item per case, showing check number, guest, guest count and total, with the
    ''' loaded order kept in Tag. Separators go between items, and New Check comes last. For
    ''' example, two cases give item, separator, item, New Check.
    ''' </summary>
    Private Sub BuildMultiCasesMenu()

        mnuMultiCases.Items.Clear()
        For j As Integer = 0 To Me.CaseIDs.Length - 1
            Dim loadedOrder As POSOrder = POSOrderDataSource.Load(CaseIDs(j), Nothing)
            Dim miTem As New ToolStripMenuItem
            Dim txt As String = "Check #:" & loadedOrder.DisplayID
            txt &= vbCrLf & "Guest:" & loadedOrder.PersonReference
            txt &= vbCrLf & "Guest Count:" & loadedOrder.GuestCount
            txt &= vbCrLf & "Total :" & loadedOrder.NetTotal
            miTem.Text = txt
            miTem.Tag = loadedOrder
            mnuMultiCases.Items.Add(miTem)
            ' Items are recreated on every build after Clear, so each item gets exactly one
            ' handler.
            AddHandler miTem.Click, AddressOf MultiCase_ShowCase
            Dim sep As New ToolStripSeparator
            If CaseIDs.Length - 1 <> j Then
                mnuMultiCases.Items.Add(sep)
            End If
        Next

        Dim newCheckItem As New ToolStripMenuItem
        newCheckItem.Text = "New Check"
        mnuMultiCases.Items.Add(newCheckItem)
        AddHandler newCheckItem.Click, AddressOf MultiCase_NewCase
    End Sub

    Private Sub MultiCase_ShowCase(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The order comes from the item's Tag, set in BuildMultiCasesMenu.
        Dim clickedOrder As POSOrder = CType(sender.tag, POSOrder)
        POSTools.ShowCase(clickedOrder.ID, clickedOrder.TableName, Me)

    End Sub

    ''' <summary>
    ''' Passes the parent of the containing form, or Nothing when the button is not on a form.
    ''' </summary>
    Private Sub MultiCase_NewCase(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mf As Form = Me.FindForm

        If Not mf Is Nothing Then
            mf = mf.ParentForm
        End If

        POSTools.NewCheck(Me, mf)
    End Sub

#End Region

#Region "ButtonClick Event "

    ''' <summary>
    ''' The first click caches the parent form. Any exception in this handler is discarded without a
    ''' message.
    ''' </summary>
    Private Sub TableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Try
            If Me.myform Is Nothing Then
                Me.myform = Me.FindForm.ParentForm
            End If

            ' The containing form's IsMdiChild decides which click path runs.
            If Me.FindForm.IsMdiChild Then
                PreformMDIClick(Me.myform)
            Else
                PreformNoMDIClick()
            End If

        Catch ex As Exception

        Finally
        End Try
    End Sub
#End Region

#End Region


#Region "Table Deligate"
    ''' <summary>
    ''' Delegate used to call RefreshTableInfo again on the UI thread.
    ''' </summary>
    Delegate Sub RefreshTableInfoDelgate(ByVal Parent As TableLayout, ByVal tb As Table)
    Sub RefreshTableInfo(ByVal Parent As TableLayout, ByVal tb As Table)
        Try
            If Common.Services.ConnectionString = "" Then
                Exit Sub
            End If
            ' BeginInvoke queues the call and returns, so the update happens later on the UI
            ' thread.
            If Me.InvokeRequired Then
                Dim d As New RefreshTableInfoDelgate(AddressOf RefreshTableInfo)
                Me.BeginInvoke(d, New Object() {Parent, tb})
            Else
                ' CaseIDs first sets the status by count, then waiting cases override it. For
                ' example, one case with a waiting item goes Ordering, then WaitingForApprove.
                CaseIDs = tb.CasesID
                If tb.HasWaitingCases Then
                    Me.Status = Order.CaseStatus.WaitingForApprove
                End If
            End If
        Catch ex As Exception
            Logging.LogItems.Add(ex.Message, ActionType.UIError)
        End Try
    End Sub

    ''' <summary>
    ''' Delegate used to call SetTableInfo again on the UI thread.
    ''' </summary>
    Delegate Sub SetTableInfoDelgate(ByVal Parent As TableLayout, ByVal tb As Table, ByVal CasesOnly As Boolean)
    ''' <summary>
    ''' CasesOnly true refreshes cases and identity fields. False reapplies the table in full, as
    ''' the editor path does after saving.
    ''' </summary>
    Sub SetTableInfo(ByVal Parent As TableLayout, ByVal tb As Table, ByVal CasesOnly As Boolean)
        Try
            If Common.Services.ConnectionString = "" Then
                Exit Sub
            End If
            If Me.InvokeRequired Then
                Dim d As New SetTableInfoDelgate(AddressOf SetTableInfo)
                Me.BeginInvoke(d, New Object() {Parent, tb, CasesOnly})
            Else
                ' Adopts the parent's mode first, so the branches below and any repaint use it.
                If Not Parent Is Nothing AndAlso Me.Mode <> Parent.Mode Then
                    Me.Mode = Parent.Mode
                End If
                If CasesOnly Then
                    ' In use mode, the case list and the waiting flag drive the status.
                    If Me.Mode = LayoutMode.UseTable Then
                        Me.CaseIDs = tb.CasesID
                        If ParentLYT Is Nothing Then
                            ParentLYT = Parent
                        End If
                        If tb.HasWaitingCases Then
                            Me.Status = Order.CaseStatus.WaitingForApprove
                        End If
                        Me.TableName = tb.Name
                    Else
                        ' Outside use mode only inactivity matters; it is shown as WorkInProgress.
                        If tb.Status = ObjectStatus.Inactive Then
                            Me.Status = Order.CaseStatus.WorkInProgress
                        End If
                    End If
                    ' Each identity field is assigned only when it differs. This avoids the
                    ' setters' repaint and the TableType setter's image reset.
                    If Me.TableID <> tb.TableID Then
                        Me.TableID = tb.TableID
                    End If
                    If Me.TableName <> tb.Name Then Me.TableName = tb.Name
                    If Me.TableType <> tb.TableType Then Me.TableType = tb.TableType
                    If ParentLYT Is Nothing Then
                        ParentLYT = Parent
                    End If
                Else
                    ' In manage mode, the full reapply maps an inactive table to WorkInProgress
                    ' and any other table to Available.
                    If Me.Mode = LayoutMode.ManageTables Then
                        If tb.Status = ObjectStatus.Inactive Then
                            Me.Status = Order.CaseStatus.WorkInProgress
                        Else
                            Me.Status = Order.CaseStatus.Available
                        End If

                    End If
                    If Me.TableID <> tb.TableID Then Me.TableID = tb.TableID
                    If Me.TableName <> tb.Name Then Me.TableName = tb.Name
                    If Me.TableType <> tb.TableType Then Me.TableType = tb.TableType
                    If ParentLYT Is Nothing Then
                        ParentLYT = Parent
                    End If
                    ' Parent's BackColor is read here, so a full reapply needs a non-Nothing
                    ' Parent.
                    Me.BackColor = Parent.BackColor

                End If
            End If
        Catch ex As Exception
            Logging.LogItems.Add(ex.Message, ActionType.UIError)
        End Try
    End Sub

#End Region

#Region "ReLoadTable Event"
    Event ReloadTables(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Relays the reload request to ReloadTables listeners with the sender unchanged.
    ''' </summary>
    Sub Tables_Reload(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent ReloadTables(sender, e)
    End Sub

#End Region

#Region "Raise Event Table Selection Changing "

    ''' <summary>
    ''' Raised in SelectTables mode with the clicked table's ID; an empty slot reports 0.
    ''' </summary>
    Event SelectionChanged(ByVal NewTableID As Integer)

#End Region


    Private Sub TableButton_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' In manage mode the "[New]" text of an empty slot is drawn silver, and any other name is
        ' drawn black.
        If Mode = LayoutMode.ManageTables Then
            If Me.Text = "[New]" Then
                Me.ForeColor = Color.Silver
            Else
                Me.ForeColor = Color.Black
            End If
        End If
    End Sub
    Private Sub TableButton_VisibleChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Repaints whenever visibility changes, including in the designer.
        Me.SetInterface()
    End Sub

    ''' <summary>
    ''' Values for LayoutType, which this class only stores and returns.
    ''' </summary>
    Public Enum TableLayoutType As Integer
        DefaultLayout = 0
        Version2 = 1
        Version3 = 2
        Version4 = 3
    End Enum

End Class
#Region " Enumirators "
#End Region

#Region " EventArgs "


#End Region

' A user control that shows one POS order. Setting the order fills a summary grid with check,
' table, times, servers, guest data, totals and payments, then refreshes the selected detail tab.
' Tab index 2 lists card-processing transactions and tab index 3 rebuilds the action log, both
' queried by the order's ID and both empty until an order is set. Typing a check number loads the
' order and makes it current. MoveUp and MoveDown act on whichever grid last received focus.
#Region "Imports"
Imports Dramelio.Data
Imports Dramelio.Data.DAnywhere
Imports Dramelio.Data.Tools
Imports Dramelio.Common
#End Region
Public Class TableDetailsBlk
#Region "Properties"

    ''' <summary>
    ''' The getter returns the binding source's DataSource only when it is an IPOSOrder, otherwise
    ''' Nothing. The setter is Friend, so outside callers go through SetJob.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(Tables.POSOrder), Nothing)> <System.ComponentModel.Browsable(False)> Public Property CurrentJob() As POS.Tables.IPOSOrder
        Get
            If TableBs.DataSource Is Nothing Then
                Return Nothing
            ElseIf TypeOf (TableBs.DataSource) Is POS.Tables.IPOSOrder = False Then
                Return Nothing
            End If
            Return CType(TableBs.DataSource, POS.Tables.IPOSOrder)
        End Get
        Friend Set(value As POS.Tables.IPOSOrder)
            ' Nothing is ignored, so the previous order and its summary stay on screen.
            If value Is Nothing Then
                Return
            ElseIf TypeOf (value) Is POS.Tables.IPOSOrder = False Then
                Return
            End If
            TableBs.DataSource = value
            TableBs.ResetBindings(False)

            ' Summary
            Dim itemObjects As List(Of Templates.ItemObject) = New List(Of Templates.ItemObject)
            itemObjects.Add(New Templates.ItemObject("Check #", value.DisplayID))
            itemObjects.Add(New Templates.ItemObject("Table", value.Table.Name))
            ' Date and time use the current culture's short formats.
            itemObjects.Add(New Templates.ItemObject("Open AT", value.OpenDate.ToShortDateString & " " & value.OpenDate.ToShortTimeString))
            ' The close time row appears only for closed orders.
            If value.Status = Order.CaseStatus.Closed Then
                itemObjects.Add(New Templates.ItemObject("Closed AT", value.CloseDate.ToShortDateString & " " & value.CloseDate.ToShortTimeString))
            End If
            ' One "Server" row per employee, none when the list is empty.
            For Each emp As Dramelio.Order.CaseEmployee In value.Employees
                itemObjects.Add(New Templates.ItemObject("Server", emp.Name))
            Next
            itemObjects.Add(New Templates.ItemObject("Guest Name", value.PersonName))
            itemObjects.Add(New Templates.ItemObject("Guest Count", value.GuestCount))
            ' "00.00" pads the totals to two integer digits, so 5.3 shows as "05.30", while
            ' payments below use "0.00" and show "5.30".
            itemObjects.Add(New Templates.ItemObject("Sub Total", value.SubTotal.ToString("00.00")))
            itemObjects.Add(New Templates.ItemObject("Sales Tax", value.Expenses.GetTotalByType(Dramelio.Catalog.LineItemType.Tax).ToString("00.00")))
            itemObjects.Add(New Templates.ItemObject("Service Charge", value.Expenses.GetTotalByType(Dramelio.Catalog.LineItemType.ServiceCharge).ToString("00.00")))
            itemObjects.Add(New Templates.ItemObject("Discount ", value.Expenses.GetTotalByType(Dramelio.Catalog.LineItemType.Deduction).ToString("00.00")))
            itemObjects.Add(New Templates.ItemObject("Amount Due", value.Expenses.GetTotalByType(Dramelio.Catalog.LineItemType.AmountDue).ToString("00.00")))

            For i = 0 To value.AppliedPayments.Count - 1
                itemObjects.Add(New Templates.ItemObject("PMT:" & value.AppliedPayments(i).PaymentOptionName, value.AppliedPayments(i).Amount.ToString("0.00")))
            Next

            ' The summary list is rebuilt from scratch on every set, so no rows carry over from
            ' the prior order.
            arcCaseDetailBS.DataSource = itemObjects
            arcCaseDetailBS.ResetBindings(False)

            ' Reloads the selected tab so the transactions or log match the new order.
            tbAll_SelectedIndexChanged(Me, New EventArgs())
            ' Clears search text that does not match the shown check. The cleared box then raises
            ' TextChanged, which only resets its color because the text is empty.
            If CurrentJob.DisplayID <> Val(txtSearch.Text) Then txtSearch.Text = String.Empty
        End Set
    End Property

    ''' <summary>
    ''' Public entry point for callers that cannot use the Friend setter.
    ''' </summary>
    Public Sub SetJob(Job As POS.Tables.IPOSOrder)
        CurrentJob = Job
    End Sub
#End Region

#Region "Private member functions"

    ''' <summary>
    '''   Load report
    ''' </summary>
    ''' <remarks>
    '''   current job must set before load log tab
    ''' </remarks>
    Private Sub LoadReport()
        Try
            ' Returns before clearing, so with no order the old log items stay shown.
            If CurrentJob Is Nothing Then Return
            Dim sourceDt As System.Data.DataTable = New System.Data.DataTable()
            Dim sql As String = "Select LogActions.TDate [Date And Time] ,Emps.Name [Employee], ActionTypes.DisplayName Action , LogActions.Log , LogActions.MachineName  "
            sql &= " from LogActions "
            sql &= " Inner Join ActionTypes On EnumValue = LogActions.Action"
            sql &= " Inner Join Employees Emps on LogActions.UserID = Emps.ID "
            ' The case filter sits in the inner join's ON condition, which limits rows the same
            ' way a WHERE would.
            sql &= " And LogActions.CaseID = @CaseID"
            Dim whereClause As String = ""
            ' Walks backwards because disposing a control removes it from its parent's collection,
            ' which would shift the indexes of a forward loop.
            For i = gvLog.Controls.Count - 1 To 0 Step -1
                If TypeOf gvLog.Controls(i) Is TbDetailLogItem Then gvLog.Controls(i).Dispose()
            Next
            gvLog.Controls.Clear()
            If whereClause <> "" Then
                whereClause = " where " & whereClause
            End If
            sql &= whereClause


            DbTools.Fill(sourceDt, sql, Common.Services.GetConnectionString, New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@CaseID", CurrentJob.ID)})

            ' Each log row becomes a 60-pixel bordered item docked to the top of the log panel.
            For Each dr As DataRow In sourceDt.Rows
                Dim gLogItem = New TbDetailLogItem(dr)
                gLogItem.Dock = DockStyle.Top
                gLogItem.Height = 60
                gLogItem.BorderStyle = BorderStyle.FixedSingle
                gvLog.Controls.Add(gLogItem)
            Next

            If Me.ParentForm Is Nothing Then Return

        Catch ex As Exception
            ' Any query or UI error is shown to the user instead of being raised.
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub


#End Region

#Region "Tabs"

    Private Sub tbAll_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbAll.SelectedIndexChanged
        ' Subtracting 2 maps tab index 2 to the card transactions and index 3 to the log. Other
        ' tabs load nothing here.
        Select Case tbAll.SelectedIndex - 2
            Case 0 ' Cc transactions
                Dim sourceDt As System.Data.DataTable = New System.Data.DataTable()
                If CurrentJob Is Nothing Then Exit Select
                DbTools.Fill(sourceDt, "Select TransactionDate [Txn Time] ,Amount , TransactionID [Txn ID] ,AuthValue,ReftxnID , ResponseMsg [Result] from CCProccessingLog where caseid=@CaseID", ConnectionString, New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@CaseID", CurrentJob.ID)})

                gvCCTxns.AutoGenerateColumns = True
                gvCCTxns.DataSource = sourceDt

                ' Switching each column to None and back to DisplayedCells re-applies sizing for
                ' the newly bound rows.
                For i = 0 To gvCCTxns.Columns.Count - 1
                    gvCCTxns.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    gvCCTxns.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                Next

                ' Without a parent form the grid is bound but headers are not shown or refreshed.
                If Me.ParentForm Is Nothing Then Exit Select
                gvCCTxns.ColumnHeadersVisible = True
                gvCCTxns.Refresh()
            Case 1 ' Log
                LoadReport()
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' The grid that last got focus, set by the focus handler below and Nothing until one does.
    ''' </summary>
    Dim crGv As UI.POSDataGrid

    Private Sub gvCaseDetail_Enter(sender As Object, e As EventArgs) Handles gvCaseDetail.GotFocus,
        gvCCTxns.GotFocus,
        gvCaseItems.GotFocus,
        gvLog.GotFocus
        crGv = sender
    End Sub

    ''' <summary>
    ''' Does nothing until some grid has had focus.
    ''' </summary>
    Public Sub MoveUp()
        If crGv IsNot Nothing Then crGv.MoveUp()
    End Sub

    Public Sub MoveDown()
        If crGv IsNot Nothing Then crGv.MoveDown()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        txtSearch.WaterMarkText = "Search By Check #"
        gvCaseDetail.VirtualMode = True
        gvCaseItems.VirtualMode = True

        gvCCTxns.VirtualMode = True
    End Sub


    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Try
            ' Watermark, empty or non-positive text resets the color and skips the lookup.
            If txtSearch.Text = txtSearch.WaterMarkText OrElse
                txtSearch.Text = String.Empty OrElse
                Val(txtSearch.Text) <= 0 Then
                txtSearch.BackColor = Drawing.Color.White
                Exit Try
            End If
            Dim ts As String = txtSearch.Text
            ' The company ID is prepended as text, so company 3 and check 125 give "3125", which
            ' becomes case ID 3125.
            ts = Common.Services.CurrentCompanyID & ts
            ' A value outside the Integer range throws here. The catch below marks the box pink.
            Dim caseID As Integer = Val(ts)
            If caseID > 0 Then
                Dim c As POS.Tables.POSOrder = POS.Tables.POSOrderDataSource.Load(caseID, Nothing)
                ' A loaded order with a non-positive ID is treated as not found and marks the box
                ' pink.
                If c.ID > 0 Then
                    txtSearch.BackColor = Drawing.Color.White
                    CurrentJob = c
                    ' The setter already refreshed the selected tab, so that tab is loaded a
                    ' second time here.
                    tbAll_SelectedIndexChanged(tbAll, New EventArgs())
                Else
                    txtSearch.BackColor = Drawing.Color.Pink
                End If
            End If
        Catch ex As Exception
            ' Any error marks the box pink; errors other than "no case" or an out-of-range number
            ' are also shown to the user.
            txtSearch.BackColor = Drawing.Color.Pink
            If ex.Message.ToLower.IndexOf("no case") = -1 AndAlso TypeOf ex IsNot OverflowException Then UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

End Class

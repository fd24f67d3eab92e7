' Shared helpers for the point-of-sale screens: they turn an enum type into a list of member
' names, with some members left out for certain enums, and load those names into combo boxes and
' menus. They also expose shared events through which controls ask a host for keyboard input or
' report a logoff timer change. Finally, they run a report search and bind its sortable list to a
' grid on the grid's own thread. Every enum overload goes through the array-returning
' GetEnumValues, so the filtering is decided in one place.
Imports Dramelio.POS
Imports Dramelio.Tools
Imports System.Drawing
Imports Dramelio.Common
Imports Dramelio.Controls
Imports Dramelio.Inventory
Imports Dramelio.Catalog
Imports Dramelio.Payments
Imports Dramelio.Reminders

Public Class CommonPOSTools
#Region "Properties"
    Public Shared m_GlblSelector As Object
    Public Const KeyBoardNoValue As String = "NAN"
#End Region
#Region "Enum Related Methods"
    ''' <summary>
    ''' Returns member names in the order Enum.GetValues yields them, which is sorted by underlying
    ''' value. Seven specific enum types each drop a fixed set of members, and any other type keeps
    ''' all names. A type that is not an enum makes Enum.GetValues throw, and an enum with no
    ''' members gives an empty array.
    ''' </summary>
    Public Shared Function GetEnumValues(ByVal type As Type) As String()
        ' Starts as a zero-length array, because an upper bound of -1 means no elements, and grows
        ' by one slot per kept name.
        Dim ReturnString() As String = New String(-1) {}
        For i As Integer = 0 To System.Enum.GetValues(type).Length - 1
            If type Is GetType(GADocumentType) Then
                If System.Enum.GetValues(type)(i) <> GADocumentType.NOTSET Then
                    ' ReDim Preserve to the current Length adds one slot and keeps the earlier
                    ' names. For example, a length of 2 becomes 3, and the new name goes into
                    ' index 2.
                    ReDim Preserve ReturnString(ReturnString.Length)
                    ReturnString(ReturnString.Length - 1) = System.Enum.GetValues(type)(i).ToString

                End If
            ElseIf type Is GetType(ObjectStatus) Then
                ' Because And is not short-circuiting, both comparisons are always evaluated. A
                ' member is kept only when it equals neither correction status.
                If System.Enum.GetValues(type)(i) <> ObjectStatus.CorrectionInvoice _
                        And System.Enum.GetValues(type)(i) <> ObjectStatus.CorrectionPayment Then
                    ReDim Preserve ReturnString(ReturnString.Length)
                    ReturnString(ReturnString.Length - 1) = System.Enum.GetValues(type)(i).ToString
                End If
            ElseIf type Is GetType(CalculationType) Then
                If System.Enum.GetValues(type)(i) <> CalculationType.Percent Then
                    ReDim Preserve ReturnString(ReturnString.Length)
                    ReturnString(ReturnString.Length - 1) = System.Enum.GetValues(type)(i).ToString
                End If
            ElseIf type Is GetType(CaseExpenseItemType) Then
                If System.Enum.GetValues(type)(i) <> CaseExpenseItemType.CaseItemProduct _
                    And System.Enum.GetValues(type)(i) <> CaseExpenseItemType.CaseItemService Then
                    ReDim Preserve ReturnString(ReturnString.Length)
                    ReturnString(ReturnString.Length - 1) = System.Enum.GetValues(type)(i).ToString
                End If
            ElseIf type Is GetType(PaymentOptionType) Then
                ' Four payment option members are removed from the list; every other member is
                ' kept.
                If System.Enum.GetValues(type)(i) <> PaymentOptionType.CorPayment _
                        And System.Enum.GetValues(type)(i) <> PaymentOptionType.ExpensePayment _
                        And System.Enum.GetValues(type)(i) <> PaymentOptionType.POSPayment _
                        And System.Enum.GetValues(type)(i) <> PaymentOptionType.OrderPayment Then
                    ReDim Preserve ReturnString(ReturnString.Length)
                    ReturnString(ReturnString.Length - 1) = System.Enum.GetValues(type)(i).ToString
                End If
            ElseIf type Is GetType(LineItemType) Then
                ' Eight line item members are filtered out here.
                If System.Enum.GetValues(type)(i) <> LineItemType.SubTaxe _
                        And System.Enum.GetValues(type)(i) <> LineItemType.CaseItemProduct _
                        And System.Enum.GetValues(type)(i) <> LineItemType.CaseItemService _
                        And System.Enum.GetValues(type)(i) <> LineItemType.ProductExpense _
                        And System.Enum.GetValues(type)(i) <> LineItemType.ProductOrder _
                        And System.Enum.GetValues(type)(i) <> LineItemType.ServiceExpense _
                        And System.Enum.GetValues(type)(i) <> LineItemType.ServiceOrder _
                        And System.Enum.GetValues(type)(i) <> LineItemType.OtherExpense Then
                    ReDim Preserve ReturnString(ReturnString.Length)
                    ReturnString(ReturnString.Length - 1) = System.Enum.GetValues(type)(i).ToString
                End If
            ElseIf type Is GetType(DateFrequentlyType) Then
                ' Five frequency members are excluded from the result.
                If System.Enum.GetValues(type)(i) <> DateFrequentlyType.Other _
                        And System.Enum.GetValues(type)(i) <> DateFrequentlyType.None _
                         And System.Enum.GetValues(type)(i) <> DateFrequentlyType.Year _
                        And System.Enum.GetValues(type)(i) <> DateFrequentlyType.Final _
                        And System.Enum.GetValues(type)(i) <> DateFrequentlyType.HalfYear Then
                    ReDim Preserve ReturnString(ReturnString.Length)
                    ReturnString(ReturnString.Length - 1) = System.Enum.GetValues(type)(i).ToString
                End If
            Else
                ' An enum type that matches none of the branches above keeps every member name.
                ReDim Preserve ReturnString(ReturnString.Length)
                ReturnString(ReturnString.Length - 1) = System.Enum.GetValues(type)(i).ToString
            End If
        Next
        Return ReturnString
    End Function
    ''' <summary>
    ''' Appends the names after any items already in the combo box. It does not clear the box first,
    ''' so calling it twice lists each name twice.
    ''' </summary>
    Public Shared Sub GetEnumValues(ByVal type As Type, ByVal cbo As ComboBox)
        Dim items() As String = GetEnumValues(type)

        For i As Integer = 0 To items.Length - 1
            cbo.Items.Add(items(i))
        Next

    End Sub
    ''' <summary>
    ''' Each new menu item's Click is wired to the delegate only when one is supplied. The handler
    ''' receives the clicked MenuItem as sender, so its text is the enum name.
    ''' </summary>
    Public Shared Sub GetEnumValues(ByVal type As Type, ByVal CntxMenu As ContextMenu, ByVal ClickEvent As EnumMenuClickEvent)
        Dim items() As String = GetEnumValues(type)

        For i As Integer = 0 To items.Length - 1
            CntxMenu.MenuItems.Add(items(i))
            If ClickEvent IsNot Nothing Then
                AddHandler CntxMenu.MenuItems(CntxMenu.MenuItems.Count - 1).Click, AddressOf ClickEvent.Invoke
            End If
        Next

    End Sub
    ''' <summary>
    ''' Items.Add returns the new item, which is then the last in Items, and that item is given
    ''' ClickEvent as its handler.
    ''' </summary>
    Public Shared Sub GetEnumValues(ByVal type As Type, ByVal CntxMenu As ContextMenuStrip, ByVal ClickEvent As EventHandler)
        Dim items() As String = GetEnumValues(type)

        For i As Integer = 0 To items.Length - 1
            CntxMenu.Items.Add(items(i))
            AddHandler CntxMenu.Items(CntxMenu.Items.Count - 1).Click, ClickEvent
        Next
    End Sub
#End Region
#Region "Events"
    ''' <summary>
    ''' Its signature matches EventHandler, so its Invoke method can serve as a menu Click handler.
    ''' </summary>
    Public Delegate Sub EnumMenuClickEvent(ByVal sender As Object, ByVal e As EventArgs)
    Public Shared Event LoggOfTimerChanged(ByVal sender As Object, ByVal Enabled As Boolean)
    ''' <summary>
    ''' value is passed ByRef so that a subscriber can write the entered text back to the caller. If
    ''' no handler is attached, the caller's value stays as it was.
    ''' </summary>
    Public Delegate Sub RequestKeyBoardValueEventHandler(ByVal Title As String, ByVal Box As BaseTextBox, ByRef value As String)
    Public Delegate Sub RequestLabelKeyBoardValueEventHandler(ByVal Title As String, ByVal Box As gLabel, ByRef value As String)
    Public Shared Event RequestKeyBoardValue As RequestKeyBoardValueEventHandler
    Public Shared Event RequestLabelKeyBoardValue As RequestLabelKeyBoardValueEventHandler

    ''' <summary>
    ''' Shared events can only be raised from inside the declaring class, so these methods let other
    ''' code trigger them.
    ''' </summary>
    Public Shared Sub RaiseRequestKeyBoardValue(ByVal title As String, ByVal Box As BaseTextBox, ByRef value As String)
        RaiseEvent RequestKeyBoardValue(title, Box, value)
    End Sub
    Public Shared Sub RaiseRequestLabelKeyBoardValue(ByVal title As String, ByVal Box As gLabel, ByRef value As String)
        RaiseEvent RequestLabelKeyBoardValue(title, Box, value)
    End Sub
    Public Shared Sub RaiseLoggOffTimerChanged(ByVal sender As Object, ByVal Enabled As Boolean)
        RaiseEvent LoggOfTimerChanged(sender, Enabled)
    End Sub
#End Region


    ''' <summary>
    ''' These private delegates match the two SetDataSource overloads, which lets Control.Invoke
    ''' call the right overload back on the UI thread.
    ''' </summary>
    Private Delegate Sub SetItemRptDsSrc(ByVal Dg As POSDataGrid, ByVal rpt As Dramelio.Reports.ItemsReport, ByVal parm As System.Data.SqlClient.SqlParameter())
    Private Delegate Sub SetItemRptgrdDsSrc(ByVal Dg As POSRptDataGrid, ByVal rpt As Dramelio.Reports.ItemsReport, ByVal parm As System.Data.SqlClient.SqlParameter())
    ''' <summary>
    ''' When called off the grid's thread, it re-invokes itself synchronously through Invoke. On the
    ''' second pass InvokeRequired is false, so the search and binding run on the UI thread. The
    ''' grid takes rpt.SortableReportList only after Search(parm) returns.
    ''' </summary>
    Public Shared Sub SetDataSource(ByVal Dg As POSDataGrid, ByVal rpt As Dramelio.Reports.ItemsReport, ByVal parm As System.Data.SqlClient.SqlParameter())
        If Dg.InvokeRequired Then
            Dim InvokeSetItemRptDsSrc As New SetItemRptDsSrc(AddressOf SetDataSource)
            Dim args() As Object = New Object() {Dg, rpt, parm}
            Dg.Invoke(InvokeSetItemRptDsSrc, args)
        Else
            ' Locking the grid itself serialises concurrent calls that target the same grid.
            SyncLock Dg
                Try
                    rpt.Search(parm)
                    Dg.DataSource = rpt.SortableReportList
                Catch ex As Exception
                    Throw ex
                Finally
                    ' Clears IsLoadingMode whether the search succeeds or throws. The exception is
                    ' still passed on to the caller.
                    Dg.IsLoadingMode = False
                End Try
            End SyncLock
        End If

    End Sub
    ''' <summary>
    ''' Does the same as the POSDataGrid overload, for the report grid type: it marshals to the UI
    ''' thread, searches, binds, then clears loading mode.
    ''' </summary>
    Public Shared Sub SetDataSource(ByVal Dg As POSRptDataGrid, ByVal rpt As Dramelio.Reports.ItemsReport, ByVal parm As System.Data.SqlClient.SqlParameter())
        If Dg.InvokeRequired Then
            Dim InvokeSetItemRptgrdDsSrc As New SetItemRptgrdDsSrc(AddressOf SetDataSource)
            Dim args() As Object = New Object() {Dg, rpt, parm}
            Dg.Invoke(InvokeSetItemRptgrdDsSrc, args)
        Else
            SyncLock Dg
                Try
                    rpt.Search(parm)
                    Dg.DataSource = rpt.SortableReportList
                Catch ex As Exception
                    Throw ex
                Finally
                    Dg.IsLoadingMode = False
                End Try
            End SyncLock
        End If

    End Sub

End Class

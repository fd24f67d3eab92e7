Imports System.Threading
Imports System.Windows.Forms
Imports System.Data
Imports System.ComponentModel
''' <summary>
''' Shows RptDataSource one page at a time by copying items into WrkDataSource. WrkDataSource must
''' be set first and be the same kind as the report source, DataTable or list.
''' </summary>
Public Class RptDataGrid
    Inherits POSDataGrid
    Private m_RptDataSource, m_WrkDataSource As Object
    Private DsItemsCount As Integer
    Private Type As DsType
    Private m_PageSize As Integer = 100
    Public Event RptPageIndexChanged(ByVal sender As Object, ByVal eSource As Object)
    Public Event RptDataSourceChanged(ByVal sender As Object, ByVal eSource As Object)
    ''' <summary>
    ''' Gets or set CurrentWorkin Data Source
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(False)> _
    Public Property WrkDataSource() As Object
        Get
            Return m_WrkDataSource
        End Get
        Set(ByVal value As Object)
            m_WrkDataSource = value
        End Set
    End Property
    ''' <summary>
    ''' gets or set Current Data Source
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(False)> _
    Public Overloads Property RptDataSource() As Object
        Get
            Return m_RptDataSource
        End Get
        Set(ByVal value As Object)
            m_RptDataSource = value
            If value IsNot Nothing Then
                Try
                    If TypeOf value Is DataTable Then
                        ' Members are late-bound. A source with neither Count nor length keeps the
                        ' previous count and type.
                        DsItemsCount = value.Rows.Count
                        Type = DsType.DatTable

                    Else
                        DsItemsCount = value.Count
                        Type = DsType.List
                    End If
                Catch ex As Exception
                    Try
                        DsItemsCount = value.length

                    Catch ex2 As Exception
                    End Try

                End Try
                Try

                Catch ex As Exception

                End Try

                RaiseEvent RptDataSourceChanged(Me, value)
                SetPageDs(0)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gets or set Pagination Page size
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(100)> _
    Public Property PageSize() As Integer
        Get
            Return m_PageSize
        End Get
        Set(ByVal value As Integer)
            m_PageSize = value
        End Set
    End Property
    ''' <summary>
    ''' Gets the number of page
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property PageCount() As Integer
        Get
            Try
                ' The page navigator reads this as the last page's index, so a partial last page
                ' counts: 250 items at 100 per page give 2 (pages 0 to 2), 200 give 1. A zero page
                ' size divides by zero and returns -1.
                Return (DsItemsCount - 1) \ PageSize
            Catch ex As Exception
                Return -1
            End Try
        End Get
    End Property
    Private m_PageIndex As Integer
    ''' <summary>
    ''' Gets or sets current Page Index
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PageIndex() As Integer
        Get
            Return m_PageIndex
        End Get
        Set(ByVal value As Integer)
            m_PageIndex = value
            ' The grid is unbound and refreshed before the worker thread refills it.
            IsLoadingMode = True
            DataSource = Nothing
            MyBase.Refresh()
            Try
                ' SetPageDs runs on this thread, so RptPageIndexChanged handlers run off the UI
                ' thread.
                thnav = New Thread(AddressOf SetPageDs)
                thnav.Start()
            Catch ex As Exception

            End Try

        End Set
    End Property
    Private ReadOnly Property PageStartIndex() As Integer
        Get
            ' With PageSize 100 and PageIndex 2, start is 200 and PageEndIndex is 300, exclusive.
            Return (PageSize * (PageIndex))

        End Get
    End Property
    Private ReadOnly Property PageEndIndex() As Integer
        Get
            Return ((PageStartIndex + PageSize))
        End Get
    End Property
    Private thnav As Thread
    Private ReadOnly m_PageLock As New Object
    Private Sub SetPageDs()
        SetPageDs(PageIndex)
    End Sub
    Private Sub SetPageDs(ByVal value As Integer)
        Try
            SyncLock m_PageLock
            ' If either source is missing, the loading flag is cleared and nothing is copied.
            If m_RptDataSource Is Nothing Or WrkDataSource Is Nothing Then
                IsLoadingMode = False
                Exit Sub
            End If

            ''Creating Datasource based on the current page
            If Type = DsType.DatTable Then
                ' The working source is emptied in place, so the same object stays bound.
                WrkDataSource.rows.clear()
            Else
                WrkDataSource.clear()
            End If
            For x As Integer = PageStartIndex To PageEndIndex - 1
                ' Stops at the last item. With 250 items, page 2 copies items 200 to 249.
                If (DsItemsCount - 1) >= x Then
                    If Type = DsType.DatTable Then
                        WrkDataSource.ImportRow(m_RptDataSource.rows(x))
                    Else
                        WrkDataSource.Add(m_RptDataSource(x))
                    End If
                Else
                    Exit For
                End If
            Next

            SetDataSource(Me, WrkDataSource, Nothing)
            End SyncLock
            RaiseEvent RptPageIndexChanged(Me, RptDataSource)
        Catch ex As Exception
            IsLoadingMode = False
            System.Diagnostics.Trace.TraceError(ex.ToString())
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Binds the page to the grid, or to BindSrc when one is given, under the loading overlay.
    ''' </summary>
    Private Shared Sub SetDataSource(ByVal Dg As POSDataGrid, ByVal DataSrc As Object, ByVal BindSrc As BindingSource)
        Try
            Dg.IsLoadingMode = True
            If BindSrc IsNot Nothing Then BindSrc.DataSource = DataSrc Else Dg.DataSource = DataSrc
        Finally
            Dg.IsLoadingMode = False
        End Try
    End Sub

    Private Enum DsType
        List
        DatTable
    End Enum
End Class

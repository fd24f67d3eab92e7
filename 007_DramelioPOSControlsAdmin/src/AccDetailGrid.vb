Imports System.Data.SqlClient
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI
Imports System.Windows.Forms
Imports Dramelio.Common
Imports Dramelio.POS.Reseources

Public Class AccDetailGrid
    ''' <summary>
    ''' The account whose transactions are loaded; while Nothing, parameter changes load nothing.
    ''' </summary>
    Private m_Account As Interfaces.IBaseAccount
    Private crAcc As Dramelio.Financial.Accounts.Account
    Private crAccID As Int32
    ''' <summary>
    ''' GeneralAccount by default, so GetTxns is used unless Type is set to WorkingAcc.
    ''' </summary>
    Private m_statType As StatmentType = StatmentType.GeneralAccount
    Private m_ShowChildrens As Boolean
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Must be assigned before a non-Nothing Account is set, because the Account setter calls into
    ''' it.
    ''' </summary>
    Public WithEvents rptOption As ReporterOptionsV2
    Private Sub rptOption_ParametersChanged(ByVal sender As Object, _
                                              ByVal e As ReportParameters) Handles rptOption.ParametersChanged
        If Services.ConnectionString = "" Then Exit Sub
        If m_Account Is Nothing Then Exit Sub
        PreformSearch()
    End Sub

    Public Property Account() As Dramelio.Interfaces.IBaseAccount
        Get
            Return m_Account
        End Get
        Set(ByVal value As Dramelio.Interfaces.IBaseAccount)
            m_Account = value
            ' Assigning Nothing clears the account without starting a search; crAccID keeps its
            ' previous value.
            If value Is Nothing Then Exit Property
            crAccID = value.Account.AccountID
            rptOption.PreformSearch()
        End Set
    End Property
    Public Property [Type]() As StatmentType
        Get
            Return m_statType
        End Get
        Set(ByVal value As StatmentType)
            m_statType = value
        End Set
    End Property
    Private Sub gvTxns_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles gvTxns.DataBindingComplete
        ' Cleared so that alternating rows don't override the column default styles set below.
        gvTxns.AlternatingRowsDefaultCellStyle = Nothing
        Dim firstValueColumn As Integer
        Try
            ' With 6 columns this gives 3, so columns 3 and 4 get the value style and column 5,
            ' the last, gets the balance style.
            firstValueColumn = gvTxns.Columns.Count - 3
            PrepareCellStyles()
            For i As Integer = firstValueColumn To gvTxns.Columns.Count - 1
                If i = gvTxns.Columns.Count - 1 Then
                    gvTxns.Columns(i).DefaultCellStyle = dgBalanceSt
                Else
                    gvTxns.Columns(i).DefaultCellStyle = dgValueSt
                End If
            Next
        Catch ex As Exception
        End Try
        ' Columns 1 and 2 take the spare width, and no column can be sorted, so rows keep the
        ' order the query returned.
        For i As Integer = 0 To gvTxns.Columns.Count - 1
            If i = 1 Or i = 2 Then
                gvTxns.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
            gvTxns.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' The last column sizes to its contents rather than filling the width.
        gvTxns.Columns(gvTxns.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
    End Sub
    Dim dgValueSt As DataGridViewCellStyle
    Dim dgBalanceSt As DataGridViewCellStyle
    Private Sub PrepareCellStyles()
        ' Both styles are created together and reused for every rebind, so checking one is enough.
        If dgBalanceSt IsNot Nothing Then Exit Sub
        dgValueSt = New DataGridViewCellStyle
        dgBalanceSt = New DataGridViewCellStyle
        dgValueSt.Alignment = DataGridViewContentAlignment.MiddleRight
        dgValueSt.Font = New Font(Me.Font, FontStyle.Bold)
        dgValueSt.Format = "C2"
        dgBalanceSt.Format = "C2"
        dgBalanceSt.Alignment = DataGridViewContentAlignment.MiddleRight
        dgBalanceSt.Font = New Font(Me.Font, FontStyle.Bold)
        dgBalanceSt.BackColor = basePOSPreferences.DefaultBackColor
        dgBalanceSt.ForeColor = Color.White
        dgBalanceSt.SelectionBackColor = basePOSPreferences.DefaultBackColor
        dgBalanceSt.SelectionForeColor = Color.White
    End Sub
    Private Sub PreformSearch()
        ' A hidden control runs no query, and the grid stays as it was until the next trigger.
        If Not Visible Then Exit Sub
        Select Case [Type]
            Case StatmentType.CustomerAcc, _
                 StatmentType.GeneralAccount
                ' Tbl stays Nothing if rptOption.Type matches none of the cases below.
                Dim Tbl As DataTable = Nothing
                Select Case rptOption.Type
                    ' With no option chosen, the range is yesterday through today.
                    Case ReporterOptionsV2.OptionType.None
                        Tbl = Account.GetTxns(Today.AddDays(-1) _
                                           , Today)
                    ' Date-based modes pass the chosen start and end dates and the grouping
                    ' setting.
                    Case ReporterOptionsV2.OptionType.Period, ReporterOptionsV2.OptionType.Today, ReporterOptionsV2.OptionType.Archive
                        Tbl = Account.GetTxns(rptOption.StartDate _
                                             , rptOption.EndDate _
                                             , False, Nothing, Nothing _
                                             , rptOption.GroupDateType)

                    ' Nothing for both dates is passed for the All mode.
                    Case ReporterOptionsV2.OptionType.All
                        Tbl = Account.GetTxns(Nothing, Nothing)
                End Select
                ' Columns are cleared so they are generated again from the new table's schema;
                ' DataSource is reset first when auto-generation was off.
                gvTxns.IsLoadingMode = True
                If Not gvTxns.AutoGenerateColumns Then
                    gvTxns.DataSource = Nothing
                    gvTxns.AutoGenerateColumns = True
                End If
                gvTxns.Columns.Clear()
                BaseControl.SetDataSource(gvTxns, Tbl, Nothing)
            ' Same flow as above, but using GetSysAccountTxns; any other Type leaves the grid
            ' unchanged.
            Case StatmentType.WorkingAcc
                Dim Tbl As DataTable = Nothing
                Select Case rptOption.Type
                    Case ReporterOptionsV2.OptionType.None
                        Tbl = Account.GetSysAccountTxns(Today.AddDays(-1) _
                                           , Today)
                    Case ReporterOptionsV2.OptionType.Period, ReporterOptionsV2.OptionType.Today, ReporterOptionsV2.OptionType.Archive
                        Tbl = Account.GetSysAccountTxns(rptOption.StartDate _
                                             , rptOption.EndDate _
                                             , False, Nothing, Nothing _
                                             , rptOption.GroupDateType)

                    Case ReporterOptionsV2.OptionType.All
                        Tbl = Account.GetSysAccountTxns(Nothing, Nothing)
                End Select
                gvTxns.IsLoadingMode = True
                If Not gvTxns.AutoGenerateColumns Then
                    gvTxns.DataSource = Nothing
                    gvTxns.AutoGenerateColumns = True
                End If
                gvTxns.Columns.Clear()
                BaseControl.SetDataSource(gvTxns, Tbl, Nothing)
        End Select
    End Sub
End Class

' Shows a tree of report groups and their reports, lets the user pick one, then hides the parent
' form so the caller can read the chosen report from the Report property. Reload rebuilds the tree
' from either the grid or the chart report collection, depending on IsChart. It also runs again
' when the cache signals an employee time card or reports reset. Each time the control becomes
' visible, the previous choice is cleared. The button hides the form with no report chosen.
Imports Dramelio.Common.Caching
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI

Public Class ReportSelectorBlock
    Inherits BaseAdminControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        AddHandler CacheStorage.CacheItemReset, AddressOf ResetCache

    End Sub

    Private Sub ResetCache(ByVal type As CacheItemStatusType)
        If type = CacheItemStatusType.EmployeeTimeCard Or type = CacheItemStatusType.Reports Then
            Me.Reload()
        End If
    End Sub

#End Region


    Private m_IsChart As Boolean
    Public Property IsChart() As Boolean
        Get
            Return Me.m_IsChart
        End Get
        Set(value As Boolean)
            ' Setting the same value again skips the rebuild only when the tree already has nodes,
            ' so the first assignment still loads even when it equals the default False.
            If Me.m_IsChart = value AndAlso Me.LV.Nodes.Count > 0 Then
                Return
            End If
            Me.m_IsChart = value
            Me.Reload()
        End Set
    End Property

    Private Sub Reload()
        Me.LV.ShowPlusMinus = True
        Me.LV.ShowLines = False
        Me.LV.ShowRootLines = True

        Me.LV.Margin = New Padding(0)
        Me.LV.BorderStyle = BorderStyle.FixedSingle
        LV.Nodes.Clear()
        Dim reports As Dramelio.Reports.ReportCollection
        If Not Me.m_IsChart Then
            reports = Dramelio.Reports.ReportCollection.GetGridReports()
        Else
            reports = Dramelio.Reports.ReportCollection.GetChartReports()
        End If
        Dim grps As Dramelio.Reports.CustomReportGroupType() = reports.GetReportGroups()
        For Each grp As Dramelio.Reports.CustomReportGroupType In grps
            ' Group nodes get no Tag and only report leaves do, which lets LV_AfterSelect ignore
            ' clicks on group headers.
            Dim node As System.Windows.Forms.TreeNode = LV.Nodes.Add(grp.ToString)
            Dim reps As Dramelio.Reports.Report() = reports.GetReportByGroup(grp)
            For Each rp As Dramelio.Reports.Report In reps
                Dim child As New System.Windows.Forms.TreeNode
                child.Text = rp.ReportTitle
                child.Tag = rp
                node.Nodes.Add(child)
            Next
        Next
        Me.LV.ExpandAll()
        ' The control resizes to fit the fully expanded tree.
        MyBase.Size = LV.PreferredSize
    End Sub

    Private Sub LV_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles LV.AfterSelect
        Try
            If e.Node Is Nothing Then Return
            If e.Node.Tag Is Nothing Then Return
            Me.m_Report = CType(e.Node.Tag, Dramelio.Reports.Report)
            ' Hiding leaves m_Report set for the code that showed this form to read afterwards.
            Me.ParentForm.Hide()
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally

        End Try
    End Sub

    Private m_Report As Dramelio.Reports.Report
    Public Property Report() As Dramelio.Reports.Report
        Get
            Return Me.m_Report
        End Get
        Set(value As Dramelio.Reports.Report)
            m_Report = value
        End Set
    End Property

    Private Sub ReportSelectorBlock_VisibleChanged(sender As Object, e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' A selector shown again returns Nothing unless a new report leaf is picked.
            Me.m_Report = Nothing
            Me.LV.SelectedNode = Nothing
        End If
    End Sub

    Private Sub PosButton1_Click(sender As System.Object, e As System.EventArgs) Handles PosButton1.Click
        ' Nothing tells the caller the user cancelled without choosing.
        Me.m_Report = Nothing
        Me.ParentForm.Hide()
    End Sub
End Class

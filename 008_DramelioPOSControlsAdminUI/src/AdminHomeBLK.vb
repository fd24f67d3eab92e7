' A user control for the admin home screen that shows the close-day button and the report tabs
' only to users whose role attributes allow them. It can close the day through the adjustment
' dialog and then refresh the detail reports. The role check runs each time Services raises
' UserLoggedIn, a handler attached in the constructor. Choosing a report tab builds the employee
' detail report or rebuilds the dashboard. Several members return early when the connection string
' is empty, so without a configured database the control does little.
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports System.Threading
Imports Dramelio.Reports
Imports Dramelio.Data.FilterElement
Imports Dramelio.Data
Imports Dramelio.Reminders
Imports Dramelio.POS.Financial
Imports Dramelio.Logging
Imports Dramelio.Security
Imports Dramelio.Common
Imports Dramelio.Context
Imports Dramelio.Data.Tools
Imports Dramelio.POS.Products
Imports Dramelio.POS.Core.Interfaces
Imports Dramelio.POS.Goods
Imports System.ComponentModel
Imports Dramelio.POS.UI.Forms.GAMsgBox
Imports Dramelio.POS.Controls.Base
Imports Dramelio.Controls
Imports Dramelio.Data.Common.TypeConverters
Imports Dramelio.API.QB
Imports Dramelio.POS.Commerce
Public Class AdminHomeBLK
    Private defaultSmallRowTemplate As DataGridViewCellStyle
    Private defaultLargeRowTemplate As DataGridViewCellStyle
    Private defaultHeaderTemplate As DataGridViewCellStyle
    Private CurrentTableTypes As Dramelio.TableType()
    Dim tblTypes As DataTable
    Dim flagLoaded As Boolean = False
    Dim suspendloading As Boolean
    Dim thReport As Thread


    Dim sortList As Dramelio.Data.SortBList(Of ItemAnalysisItem)
    Dim itemssortList As Dramelio.Data.SortBList(Of ItemAnalysisItem)
    Dim flag1, dashBoardBuilt, flag3, flag4, flag5 As Boolean

    Private Delegate Sub Delg()
    ''' <summary>
    ''' In design mode or with an empty connection string, the constructor returns before the login
    ''' handler is attached, so role-based visibility is never applied.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Me.DesignMode Then Return
        If Services.ConnectionString = "" Then
            Return
        End If

        btnCloseDay.Image = My.Resources.Close_Day_32
        AddHandler Services.UserLoggedIn, AddressOf EmployeesChanged
    End Sub
    ''' <summary>
    ''' Both controls are hidden first, so a user with no matching valid role attribute never sees
    ''' them, and one matching attribute is enough to show each.
    ''' </summary>
    Private Sub EmployeesChanged(ByVal UserID As Integer)
        btnCloseDay.Visible = False
        FlatTabControl1.Visible = False
        For Each ra As RoleAttribute In Services.CurrentUser.RolesAttributes
            ' ObjectCode is compared with the bare type name, for example "Archives", not a full
            ' namespace path.
            If ra.Action = ActionType.FinalArchives And ra.ObjectCode = GetType(Dramelio.Financial.Archives).Name And ra.Valid Then btnCloseDay.Visible = True
            If ra.Action = ActionType.ReportCollections AndAlso ra.ObjectCode = GetType(ReportCollection).Name And ra.Valid Then FlatTabControl1.Visible = True
        Next

    End Sub
    Public Sub Print()

    End Sub
    ''' <summary>
    ''' Fills and caches the TableTypes table on first use, then filters it by the enum's integer
    ''' value. For example, a value of 3 gives the filter " EnumValue=3". It returns that row's
    ''' DisplayName, or the enum name when DisplayName is null.
    ''' </summary>
    Private Function GetTableDisplayName(ByVal Type As Dramelio.TableType) As String
        Try
            ' Exit Function here leaves the result as Nothing rather than the empty string
            ' returned below.
            If Services.ConnectionString = "" Then Exit Function
            If tblTypes Is Nothing Then
                tblTypes = New DataTable
                Fill(tblTypes, "Select * from TableTypes", Services.GetConnectionString)
            End If
            Dim dr As DataRow() = tblTypes.Select(" EnumValue=" & CInt(Type))
            For i As Integer = 0 To dr.Length - 1
                ' The loop returns on the first matching row, so any later rows are never read.
                Return IIf(IsDBNull(dr(i)("DisplayName")), Type.ToString, dr(i)("DisplayName"))
            Next
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
        ' Reached when no row matches or after an error has been shown to the user.
        Return ""
    End Function
    Public Sub ShowReport()
        ' While the adjustment dialog is open, suspendloading is set, so calls here do nothing.
        If suspendloading Then Return
        If Services.ConnectionString = "" Then Exit Sub
        flagLoaded = True
        basePOSPreferences.ResetTimer()
    End Sub

    Private Sub BuildDashBoard()
        ' dashBoardBuilt makes the dashboard build once until ReBuildSndStage clears it.
        If dashBoardBuilt Then Exit Sub
        If IsDisposed Then Return
        Try
            ' Called off the UI thread, the method re-runs itself through Invoke and sets
            ' dashBoardBuilt on the UI thread.
            If DashBoardBlock1.InvokeRequired Then
                Dim dl As New Delg(AddressOf BuildDashBoard)
                If DashBoardBlock1.IsDisposed Then Exit Sub
                Try
                    ' Invoke waits for the UI thread to finish the call, and any exception it
                    ' raises ends the method without being logged.
                    DashBoardBlock1.Invoke(dl)
                Catch ex As Exception

                End Try
                Exit Sub
            Else
                dashBoardBuilt = True
            End If
        Catch ex As Exception
            LogItems.Add(ex.Message & " " & ex.StackTrace, ActionType.Error)
        End Try
    End Sub
    Private Sub tbc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub btnCloseDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseDay.Click
        basePOSPreferences.ResetTimer()
        Try
            ' The Finally block clears the flag even when the dialog throws, so ShowReport is not
            ' left blocked.
            suspendloading = True
            Using adj As New AdjustmentBlk
                If adj.ShowDialog() = DialogResult.OK Then
                    ShowReport()
                    AhDetailReprtBLK1.RefreshMe()
                End If
            End Using
        Catch ex As Exception
            ShowMsgbox(ex)
        Finally
            suspendloading = False
        End Try
    End Sub
    ''' <summary>
    ''' Clearing dashBoardBuilt forces BuildDashBoard to run again, and any exception from the
    ''' rebuild is discarded.
    ''' </summary>
    Private Sub ReBuildSndStage()

        Try
            flag5 = False
            dashBoardBuilt = False
            BuildDashBoard()


        Catch ex As Exception

        End Try
    End Sub
    Public Sub RefreshReports()
        AhDetailReprtBLK1.RefreshMe()
    End Sub

    Private Sub AdminHomeBLK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Dim refreshed As Boolean
    Private Sub AdminHomeBLK_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Services.ConnectionString = "" Then Exit Sub
        ' Each show or hide while connected marks the control as not yet refreshed.
        refreshed = False
    End Sub
    Private Sub testError()

    End Sub
    Private Sub FlatTabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlatTabControl1.SelectedIndexChanged
        ' Tab index 0 triggers nothing here, index 1 builds the employee detail report and index 2
        ' rebuilds the dashboard.
        If FlatTabControl1.SelectedIndex = 1 Then
            AhEmployeeBlk1.BuilEmpsDetailRpt()
        ElseIf FlatTabControl1.SelectedIndex = 2 Then
            ReBuildSndStage()
        End If
    End Sub

End Class

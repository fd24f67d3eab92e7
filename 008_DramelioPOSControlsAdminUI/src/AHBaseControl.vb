' Serves as a base control for admin report screens. It hooks its host form's Activated event
' whenever its visibility changes, and turns each activation into ShowReport the first time and
' RefreshReport afterwards, so handlers of those events load or reload data. Every entry point
' returns early while the shared connection string is empty. PrepareTotalReport reshapes a
' two-column grid into a totals grid with one extra column per reporting table type, titles those
' columns through GetTableDisplayName, then rebinds the grid.
Imports Dramelio.POS.Tables
Imports Dramelio.POS.Controls

Public Class AHBaseControl

    ''' <summary>
    ''' Both templates use the same padding, white text and preference back colour, and differ only
    ''' in font: Tahoma 8 regular versus ArialBlack 10 bold.
    ''' </summary>
    Public defaultSmallRowTemplate As DataGridViewCellStyle
    Public defaultLargeRowTemplate As DataGridViewCellStyle

    Sub New()
        MyBase.New()
        InitializeComponent()
        defaultSmallRowTemplate = New DataGridViewCellStyle
        defaultSmallRowTemplate.Font = New Font("Tahoma", 8, FontStyle.Regular)
        defaultSmallRowTemplate.Padding = New Padding(1)
        defaultSmallRowTemplate.ForeColor = Color.White
        defaultSmallRowTemplate.BackColor = Dramelio.POS.UI.basePOSPreferences.DefaultBackColor

        defaultLargeRowTemplate = New DataGridViewCellStyle
        defaultLargeRowTemplate.Font = New Font("ArialBlack", 10, FontStyle.Bold)
        defaultLargeRowTemplate.Padding = New Padding(1)
        defaultLargeRowTemplate.ForeColor = Color.White
        defaultLargeRowTemplate.BackColor = Dramelio.POS.UI.basePOSPreferences.DefaultBackColor

    End Sub

    Private Sub AdminHomeBLK_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Dramelio.Common.Services.ConnectionString = "" Then Return
        ' Without a host form there is nothing to hook, and each later VisibleChanged tries again.
        If Me.FindForm Is Nothing Then Return
        ' Removing before adding keeps a single Activated subscription however often visibility
        ' toggles, so one activation raises one event.
        RemoveHandler Me.FindForm.Activated, AddressOf Form_Activated
        AddHandler Me.FindForm.Activated, AddressOf Form_Activated
        ' Calling the handler directly loads the report as soon as the control becomes visible,
        ' rather than waiting for the form's next activation.
        If Me.Visible = True Then Form_Activated(sender, e)
    End Sub

    Public Event ShowReport(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event RefreshReport(ByVal sender As Object, ByVal e As System.EventArgs)

    Private tblTypes As DataTable
    ''' <summary>
    ''' Set after the first ShowReport. From then on every activation raises RefreshReport, whether
    ''' or not the control is visible.
    ''' </summary>
    Private flagLoaded As Boolean
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Dramelio.Common.Services.ConnectionString = "" Then Return
        If flagLoaded Then
            RaiseEvent RefreshReport(Me, e)
        ElseIf Me.Visible Then
            RaiseEvent ShowReport(Me, e)
            flagLoaded = True
        End If
    End Sub

    ''' <summary>
    ''' Filled by PrepareTotalReport. If a fetch fails, it keeps the previous list, or becomes empty
    ''' if there was none.
    ''' </summary>
    Private CurrentTableTypes As Dramelio.TableType()
    ''' <summary>
    ''' Returns Nothing when there is no connection string. If the lookup throws, it shows the error
    ''' and returns an empty string, so a header can end up blank.
    ''' </summary>
    Protected Friend Function GetTableDisplayName(ByVal Type As Dramelio.TableType) As String
        Try

            If Dramelio.Common.Services.ConnectionString = "" Then Return Nothing
            Return Dramelio.POS.Tables.Tables.GetTableDisplayName(Type)
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Expects GV to have at least two columns: column 0 as the label and column 1 as the
    ''' "theValue" total, which is also the template for every added column.
    ''' </summary>
    Protected Friend Sub PrepareTotalReport(GV As Dramelio.POS.UI.POSDataGrid)
        If Dramelio.Common.Services.ConnectionString = "" Then Return
        Try

            Me.CurrentTableTypes = Dramelio.POS.Reporting.POSReporter.GetReportTableTypes()
        Catch ex As Exception
            If Me.CurrentTableTypes Is Nothing Then Me.CurrentTableTypes = New Dramelio.TableType() {}
        End Try

' The GoTo restarts the loop after each removal, so index 2 is removed repeatedly until only
' columns 0 and 1 remain. With two or fewer columns, nothing is removed.
RemoveColumns:
        For x As Integer = 2 To GV.Columns.Count - 1
            GV.Columns.RemoveAt(x)
            GoTo RemoveColumns
        Next
        ' Applies to rows built from the template, including those rebuilt by the rebind at the
        ' end.
        GV.RowTemplate.Height = 24
        GV.Columns(0).DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Bold)
        GV.Columns(0).HeaderCell.Style.BackColor = Dramelio.POS.UI.basePOSPreferences.DefaultBackColor
        GV.Columns(0).HeaderCell.Style.ForeColor = Color.White
        GV.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        GV.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GV.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        GV.Columns(1).DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Regular)
        GV.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        GV.Columns(1).HeaderCell.Style.BackColor = Dramelio.POS.UI.basePOSPreferences.DefaultBackColor
        GV.Columns(1).HeaderCell.Style.ForeColor = Color.White
        GV.Columns(1).HeaderText = "Total"
        GV.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Rebuilds column 1's font from the Tahoma 9 regular set above, giving Tahoma 9 bold.
        GV.Columns(1).DefaultCellStyle.Font = New Font(GV.Columns(1).DefaultCellStyle.Font, FontStyle.Bold)
        GV.Columns(1).DataPropertyName = "theValue"
        GV.CellBorderStyle = DataGridViewCellBorderStyle.None

        Dim icolIndex As Integer
        ' After the removals the grid has two columns, so each pass appends a clone; for example,
        ' three table types give columns 2, 3 and 4, bound to theValue2 through theValue4.
        For x As Integer = 0 To Me.CurrentTableTypes.Length - 1
            icolIndex = x + 2
            ' New columns clone column 1, so they take its style and its "theValue" binding until
            ' these are reset below; a clone can share column 1's header cell and cell style and
            ' keep its display place, so each gets copies of its own and the place after the last.
            If GV.Columns.Count <= icolIndex Then
                Dim col As DataGridViewColumn = GV.Columns(1).Clone
                col.HeaderCell = New DataGridViewColumnHeaderCell With {.Style = GV.Columns(1).HeaderCell.Style.Clone}
                col.DefaultCellStyle = GV.Columns(1).DefaultCellStyle.Clone
                GV.Columns.Add(col)
                col.DisplayIndex = icolIndex
            End If
            GV.Columns(icolIndex).HeaderText = GetTableDisplayName(Me.CurrentTableTypes(x))
            GV.Columns(icolIndex).DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Regular)
            GV.Columns(icolIndex).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            GV.Columns(icolIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Only the first eight table types get a field of their own. A ninth or later one
            ' keeps the cloned "theValue" field.
            Select Case x
                Case 0
                    GV.Columns(icolIndex).DataPropertyName = "theValue2"
                Case 1
                    GV.Columns(icolIndex).DataPropertyName = "theValue3"
                Case 2
                    GV.Columns(icolIndex).DataPropertyName = "theValue4"
                Case 3
                    GV.Columns(icolIndex).DataPropertyName = "theValue5"
                Case 4
                    GV.Columns(icolIndex).DataPropertyName = "theValue6"
                Case 5
                    GV.Columns(icolIndex).DataPropertyName = "theValue7"
                Case 6
                    GV.Columns(icolIndex).DataPropertyName = "theValue8"
                Case 7
                    GV.Columns(icolIndex).DataPropertyName = "theValue9"
            End Select
        Next
        ' The last column fills the leftover width and aligns left; with no table types, that is
        ' column 1.
        GV.Columns(GV.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        GV.Columns(GV.Columns.Count - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        GV.Columns(GV.Columns.Count - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' The grid is bound again, so its columns read the fields they were given here.
        Dim src As Object = GV.DataSource
        GV.DataSource = Nothing
        GV.DataSource = src

    End Sub

End Class

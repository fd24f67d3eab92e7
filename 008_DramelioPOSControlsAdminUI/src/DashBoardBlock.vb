''' <summary>
''' Refreshes every dashboard block in its table layout, on load and whenever RefreshMe is called.
''' </summary>
Public Class DashBoardBlock

    Public Sub RefreshMe()
        ' Every control in the panel must be a BaseDashBoardBlock, or the loop throws
        ' InvalidCastException.
        For Each dash As BaseDashBoardBlock In Me.TableLayoutPanel1.Controls
            dash.RefreshReport()
        Next
    End Sub

    Private Sub DashBoardBlock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshMe()
    End Sub

End Class

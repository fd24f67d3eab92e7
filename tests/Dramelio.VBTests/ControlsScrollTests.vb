Imports Dramelio.Controls
Imports Xunit

Public Class ControlsScrollTests

    <Fact>
    Public Sub SmoothScrollUpFromAFewPixelsReachesTheTop()
        OnUiThread(Sub()
                Dim pnl As New ScrollTableLayoutBase With {.IsVertical = True, .EnableSmoothScroll = True}
                Dim grid As New scBaseTableLayout(Nothing) With {.IsVertical = True, .EnableSmoothScroll = True}
                Using host As New Panel With {.Size = New Size(300, 300)}, host2 As New Panel With {.Size = New Size(300, 300)}
                    host.Controls.Add(pnl)
                    host2.Controls.Add(grid)
                    pnl.Top = -3
                    pnl.MoveTop()
                    Assert.Equal(0, pnl.Top)
                    grid.Top = -3
                    grid.MoveTop()
                    Assert.Equal(0, grid.Top)
                End Using
            End Sub)
    End Sub
End Class

Imports Dramelio.Controls
Imports Xunit

Public Class ControlsScrollTests

    <Fact>
    Public Sub SmoothScrollUpFromAFewPixelsReachesTheTop()
        OnUiThread(Sub()
                ' Both scroll panel types are checked, each given an unshown host Panel as its
                ' parent.
                Dim pnl As New ScrollTableLayoutBase With {.IsVertical = True, .EnableSmoothScroll = True}
                Dim grid As New scBaseTableLayout(Nothing) With {.IsVertical = True, .EnableSmoothScroll = True}
                Using host As New Panel With {.Size = New Size(300, 300)}, host2 As New Panel With {.Size = New Size(300, 300)}
                    host.Controls.Add(pnl)
                    host2.Controls.Add(grid)
                    ' The panel starts only 3 px above the top, yet the smooth scroll must land
                    ' exactly on 0.
                    pnl.Top = -3
                    pnl.MoveTop()
                    Assert.Equal(0, pnl.Top)
                    grid.Top = -3
                    grid.MoveTop()
                    Assert.Equal(0, grid.Top)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub MoveDownButtonReportsAMoveDownAndMoveUpAMoveUp()
        OnUiThread(Sub()
                ' CurrentValue 2, between Min 0 and Max 5, leaves room to move both ways. The
                ' control is never put on a form, so it is disposed by hand at the end.
                Dim sc As New Dramelio.POS.Controls.POSHScroll With {.Max = 5, .Min = 0, .CurrentValue = 2}
                Dim movingUp As New List(Of Boolean)
                AddHandler sc.Scrolling, Sub(value, isUp) movingUp.Add(isUp)
                ' The buttons are found by name among the scroll control's own children. Down then
                ' Up must report isUp as False, then True.
                Raise(sc.Controls("btnMoveDown"), "OnClick", EventArgs.Empty)
                Raise(sc.Controls("btnMoveUp"), "OnClick", EventArgs.Empty)
                Assert.Equal(New Boolean() {False, True}, movingUp)
                sc.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub ATabClosedOnceIsNotClosedAgainWithTheRest()
        OnUiThread(Sub()
                Dim tabs As New WeltevelTabPages With {.Dock = DockStyle.Fill}
                ' Both pages allow multiple instances, so the second is opened as its own tab.
                Dim first As New WeltevelPage With {.EnableMultiInstances = True}, second As New WeltevelPage With {.EnableMultiInstances = True}
                Dim closed As Integer = 0
                AddHandler tabs.PageClosed, Sub(s, e) closed += 1
                Using f As Form = ShowOnForm(tabs)
                    tabs.CreateNewTab(first)
                    tabs.CreateNewTab(second)
                    ' Closing the first page raises PageClosed once. CloseAllTabs then closes only
                    ' the remaining page, so the total is 2, not 3.
                    tabs.CloseTab(first)
                    Assert.Equal(1, tabs.Pages.Count)
                    Assert.True(tabs.CloseAllTabs())
                    Assert.Equal(2, closed)
                    Assert.Equal(0, tabs.Pages.Count)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AMouseLocatorStartedOnAClosedFormRaisesNoMoreActions()
        OnUiThread(Sub()
                Dim ml As New MouseLocator With {.ActionSecs = 1, .Visible = False}
                Dim actions As Integer = 0
                AddHandler ml.Action, Sub(s, e) Threading.Interlocked.Increment(actions)
                ' The form is not in a Using, because closing it is the step under test. Closing
                ' it disposes the locator along with it.
                Dim f As Form = ShowOnForm(ml)
                ml.Start()
                f.Close()
                Assert.True(ml.IsDisposed)
                ' The locator ticks every 5 s, and each tick raises Action at this threshold.
                Dim until As Date = Now.AddSeconds(6)
                ' DoEvents lets any Windows Forms timer that is still running tick. Interlocked
                ' keeps the count right even if Action were raised from another thread.
                While Now < until
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                End While
                Assert.Equal(0, actions)
            End Sub)
    End Sub
End Class

Imports Dramelio.POS.UI.Forms
Imports Xunit

''' <summary>
''' POSForms keeps one screen showing in the main window and goes back to the one before.
''' </summary>
Public Class PosUiNavigationTests

    <Fact>
    Public Sub OneScreenShowsAndHidingOneReturnsToThePreviousOrHome()
        OnUiThread(Sub()
                ' POSForms works through its shared parent and home fields, so the test sets them
                ' before showing any screen.
                Dim main As New frmBaseMDI With {.IsMdiContainer = True}
                Dim home As New frmBase, orders As New frmBase, pay As New frmBase
                POSForms.m_GlobalMDIParent = main
                POSForms.m_HomeForm = home
                main.Show()
                ' Only visible MDI children count as showing, because a hidden screen stays a
                ' child of the main window.
                Dim showing = Function() main.MdiChildren.Where(Function(c) c.Visible).ToArray()
                Try
                    ' With nothing shown yet, going home leaves only home visible.
                    POSForms.GoBackToHome()
                    Assert.Equal({home}, showing())
                    POSForms.ShowForm(orders)
                    POSForms.ShowForm(pay)
                    ' Showing pay hides orders, so only one screen shows at a time.
                    Assert.Equal({pay}, showing())
                    POSForms.HideForm(pay)
                    ' Hiding pay brings back the screen shown before it.
                    Assert.Equal({orders}, showing())
                    POSForms.ShowForm(pay)
                    POSForms.HideForm(orders)
                    ' Hiding orders while pay shows leaves home showing, not pay.
                    Assert.Equal({home}, showing())
                Finally
                    ' The shared parent is cleared after disposing so later tests don't see a
                    ' disposed window.
                    main.Dispose()
                    POSForms.m_GlobalMDIParent = Nothing
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub AScreenThatStopsTheLogOffClockStartsItAgainWhenAnotherScreenTakesItsPlace()
        OnUiThread(Sub()
                Dim main As New frmBaseMDI With {.IsMdiContainer = True}
                ' Only payOut stops the log-off clock; home leaves it running.
                Dim payOut As New frmBase With {.SuspendLoggOff = True}, home As New frmBase
                Dim clock As New List(Of Boolean)
                ' Each change of the clock is recorded in order as true for on and false for off.
                Dim changed As Dramelio.POS.UI.CommonPOSTools.LoggOfTimerChangedEventHandler = Sub(s, enabled) clock.Add(enabled)
                POSForms.m_GlobalMDIParent = main
                main.Show()
                AddHandler Dramelio.POS.UI.CommonPOSTools.LoggOfTimerChanged, changed
                Try
                    POSForms.ShowForm(payOut)
                    POSForms.ShowForm(home)
                    ' Exactly two changes are expected: off when payOut shows, then on when home
                    ' replaces it.
                    Assert.Equal({False, True}, clock)
                Finally
                    ' LoggOfTimerChanged is a shared event, so the handler is removed or it would
                    ' go on recording during later tests.
                    RemoveHandler Dramelio.POS.UI.CommonPOSTools.LoggOfTimerChanged, changed
                    main.Dispose()
                    POSForms.m_GlobalMDIParent = Nothing
                End Try
            End Sub)
    End Sub
End Class

''' <summary>
''' The admin center (013 frmAdminHome) counts its own taps as activity for the log-off clock.
''' </summary>
<Collection("db")>
Public Class AdminIdleLogOffTests

    <Fact>
    Public Sub TapsInTheAdminCenterKeepItFromLoggingOff()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim loggedOff As Boolean
                Dim onLogOff As Dramelio.POS.UI.basePOSPreferences.LogOffTimeOutEventHandler = Sub() loggedOff = True
                ' The private shared tick handler is taken by reflection so each call stands for
                ' one minute of the log-off clock without waiting.
                Dim tick = GetType(Dramelio.POS.UI.basePOSPreferences).GetMethod("tmrLog_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                ' The shared admin parent is kept so the Finally can put it back as it was.
                Dim before = POSForms.m_GlobalAdminMDIParent
                AddHandler Dramelio.POS.UI.basePOSPreferences.LogOffTimeOut, onLogOff
                Dim admin As New PRINOZO.frmAdminHome
                Try
                    admin.Show()
                    ' Resetting starts the idle count at zero before the first tap.
                    Dramelio.POS.UI.basePOSPreferences.ResetTimer()
                    ' A tap on the admin center each minute, for twice the log-off time.
                    For i = 1 To CInt(Dramelio.POS.UI.basePOSPreferences.CloseTableTimeOut) * 2
                        ' &H201 is the Windows left-button-down message, addressed to the admin
                        ' center's window.
                        Dim tap = Message.Create(admin.Handle, &H201, IntPtr.Zero, IntPtr.Zero)
                        ' FilterMessage passes the message through the application's message
                        ' filters as a real click would, without needing the mouse.
                        Application.FilterMessage(tap)
                        ' The handler is shared, so it is invoked with no target and with the
                        ' sender and event arguments a timer would pass.
                        tick.Invoke(Nothing, {Nothing, EventArgs.Empty})
                    Next
                    ' For a timeout of 5 the loop ran 10 ticks; loggedOff stays false only if each
                    ' tap restarted the count.
                    Assert.False(loggedOff)
                Finally
                    RemoveHandler Dramelio.POS.UI.basePOSPreferences.LogOffTimeOut, onLogOff
                    admin.Hide()
                    ' Hidden before it is disposed, the admin center stops taking part in the
                    ' shared navigation.
                    admin.Dispose()
                    POSForms.m_GlobalAdminMDIParent = before
                End Try
            End Sub)
    End Sub
End Class

Imports Dramelio.POS.UI

''' <summary>
''' The thin bar at the foot of the home screen that counts down, second by second, the time the
''' employee has before the automatic log-off (basePOSPreferences.CloseTableTimeOut, in minutes).
''' It shows and runs while TimerEnabled; setting Value to Maximum starts the count again.
''' </summary>
Public Class LogOffProgressBar
    Inherits POSProgressBar

    Private WithEvents tmr As New Timer With {.Interval = 1000}

    Public Property TimerEnabled() As Boolean
        Get
            Return tmr.Enabled
        End Get
        Set(ByVal value As Boolean)
            If value Then Maximum = CInt(basePOSPreferences.CloseTableTimeOut * 60)
            tmr.Enabled = value
            Visible = value
        End Set
    End Property

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        If Value > 0 Then Value -= 1
    End Sub
End Class

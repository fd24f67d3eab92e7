' Shared helpers drive one lazily created progress form, update the splash screen and look up
' table display names. The Progress property owns the single frmProgress instance and builds a new
' one whenever the old one is missing or disposed. UpdateProgress, HideProgress and the show
' routines all work on that instance, and the show and hide routines re-invoke themselves on the
' form's thread when needed. Most routines swallow exceptions, so a failed update leaves the form
' as it was.
Imports System.Threading
Imports System.Threading.ThreadPool
Imports Dramelio.Common.Services
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Dramelio.POS.Reseources
Imports Dramelio.Common
Imports Dramelio.Data.Tools
Imports Dramelio.POS

Public Class POSPreferences
    Inherits basePOSPreferences
    ''' <summary>
    ''' Matches HideProgress so that HideProgress can pass itself to Invoke.
    ''' </summary>
    Private Delegate Sub HideDelegate()
#Region "Variables"
    ''' <summary>
    ''' Set by ShowAsync before the progress form is shown on a pool thread.
    ''' </summary>
    Private Shared MaxProgValue As Integer
    ''' <summary>
    ''' Set by ShowAsync and cleared by HideProgress.
    ''' </summary>
    Private Shared ProgString As String
    ''' <summary>
    ''' Holds the TableTypes rows after the first successful query and is kept for the life of the
    ''' process.
    ''' </summary>
    Private Shared typesTb As DataTable
    ''' <summary>
    ''' Backing field for Progress; ResetProgress clears it.
    ''' </summary>
    Private Shared m_Prog As frmProgress
#End Region
#Region "New members"
    Public Shared Sub UpdateMarqProgress(text As String)
        ' Passes -1 to keep the current maximum and -2 to select marquee mode.
        POSPreferences.UpdateProgress(-1, -2, text)
    End Sub
    Public Shared Sub UpdateProgress(Value As Decimal, text As String)
        POSPreferences.UpdateProgress(-1, Value, text)
    End Sub
    ''' <summary>
    ''' Max of -1 keeps the bar's maximum. Value -2 gives a marquee and a value above zero gives a
    ''' continuous bar. For example, (100, 25, "Saving") sets the maximum to 100 and the position to
    ''' 25. Zero or other negative values leave the bar's style and position as they are.
    ''' </summary>
    Public Shared Sub UpdateProgress(Max As Integer, Value As Decimal, text As String)
        Try
            ' Shows a form first if none is live, so the calls below have a visible form to
            ' update.
            If POSPreferences.m_Prog Is Nothing OrElse (POSPreferences.m_Prog.IsDisposed) Then
                POSPreferences.ShowProgress(text)
            End If
            If Max <> -1 Then
                POSPreferences.Progress.ProgressBar1.Maximum = Max
                POSPreferences.Progress.ProgressBar1.Step = 1
            End If
            If Value = -2 Then
                POSPreferences.Progress.ProgressBar1.MarqueeAnimationSpeed = 150
                POSPreferences.Progress.ProgressBar1.Style = ProgressBarStyle.Marquee
            ElseIf Value > 0 Then
                ' CInt rounds to the nearest integer. A value above Maximum throws, and the catch
                ' then also skips the text update below.
                POSPreferences.Progress.ProgressBar1.Value = CInt(Value)
                POSPreferences.Progress.ProgressBar1.Style = ProgressBarStyle.Continuous
            End If
            POSPreferences.Progress.UpdateProgress(Value, text)
            Progress.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    Public Shared Shadows Sub HideProgress()
        Try
            ' A call from another thread re-enters this method on the form's thread.
            If Progress.InvokeRequired Then
                Dim d As New HideDelegate(AddressOf POSPreferences.HideProgress)
                Progress.Invoke(d)

            Else
                If Progress Is Nothing Then
                    Return
                End If
                If Progress.IsDisposed Then
                    Return
                End If

                ' If Dispose fails, the form is at least hidden.
                Try
                    Progress.Dispose()
                Catch ex As Exception
                    Progress.Hide()
                End Try
                Try
                Catch ex As Exception
                End Try
                POSPreferences.ProgString = Nothing
            End If

        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub ShowAsync(max As Integer, Optional ByVal msg As String = "Updating... Please wait")
        MaxProgValue = max
        POSPreferences.ProgString = msg
        System.Threading.ThreadPool.QueueUserWorkItem(Sub(o) POSPreferences.ShowProgress())
    End Sub
    Public Shared Function GetTableDisplayName(Type As TableType) As String
        Dim arr As DataRow()
        Try
            ' An empty connection string returns "" without touching the cache.
            If ConnectionString = "" Then
                Return ""
            End If
            If typesTb Is Nothing Then

                typesTb = DbTools.Fill("Select * from TableTypes", GetConnectionString)
            End If
            ' Filters on the enum's integer value; for example, a member worth 3 gives "
            ' EnumValue=3".
            arr = typesTb.Select(" EnumValue=" & CInt(Type))
            For x As Integer = 0 To arr.Length - 1
                ' Uses the first matching row and falls back to the enum name when DisplayName is
                ' null. With no match the loop ends and "" is returned.
                Return IIf(IsDBNull(arr(x)("DisplayName")), Type.ToString, arr(x)("DisplayName"))
            Next
        Catch ex As Exception
            ' Errors are shown to the user, and the method still returns "".
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return ""
    End Function
    Private Shared Sub AsyncShow()
        Dim thread As Thread = GetNewThread(AddressOf POSPreferences.ShowThisForm)
        thread.Start()
    End Sub
    Public Shared Sub UpdateSplashStatus(max As Integer, value As Integer, ByVal status As String)

        ' Does nothing unless a live splash screen exists.
        If POSForms.SpScreen IsNot Nothing AndAlso Not POSForms.SpScreen.IsDisposed Then
            POSForms.SpScreen.SetProgValue(max, value, status)
        End If
    End Sub
    Public Shared Sub UpdateSplashStatus(ByVal status As String)
        If POSForms.SpScreen IsNot Nothing AndAlso Not POSForms.SpScreen.IsDisposed Then
            POSForms.SpScreen.ProgreformStep()
            POSForms.SpScreen.StatusText = status
        End If
    End Sub
    Public Shared Sub ResetProgress()
        ' Drops the reference without disposing it, so the next Progress access builds a fresh
        ' form.
        POSPreferences.m_Prog = Nothing
    End Sub
    Public Shared ReadOnly Property Progress() As frmProgress
        Get
            If POSPreferences.m_Prog Is Nothing Then
                POSPreferences.m_Prog = New frmProgress
            End If
            If POSPreferences.m_Prog.IsDisposed Then
                POSPreferences.m_Prog = New frmProgress
            End If
            Return POSPreferences.m_Prog
        End Get
    End Property
#End Region
#Region "Ugly stuff"
    Private Shared Sub ShowThisDialogForm()
        Try
            If Progress.InvokeRequired Then
                Dim d As New frmProgress.AsyncDelg(AddressOf POSPreferences.ShowThisDialogForm)
                Progress.Invoke(d)

            Else
                If Not Progress.IsDisposed Then
                    ' ShowDialog is modal, so this call blocks until the form closes.
                    Progress.ShowDialog()


                End If
                Try
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Shared Sub ShowThisForm()

        Try
            If Progress.InvokeRequired Then
                Dim d As New frmProgress.AsyncDelg(AddressOf POSPreferences.ShowThisForm)
                Progress.Invoke(d)

            Else
                If Not Progress.IsDisposed Then
                    ' Locks on the form itself while showing it modelessly.
                    SyncLock Progress
                        Progress.Show()

                    End SyncLock

                End If
                Try
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class

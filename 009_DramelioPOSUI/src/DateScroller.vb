''' <summary>
''' Wraps the txtDate picker so that two buttons move the date one day back or forward, and passes
''' its value and display format straight through as properties. Each change to the picker, whether
''' made directly or by a button, is raised again as this control's ValueChanged event.
''' </summary>
Public Class DateScroller


    Private Sub PosButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PosButton2.Click
        txtDate.Value = txtDate.Value.AddDays(1)
    End Sub

    Public Property Value() As DateTime
        Get
            Return txtDate.Value
        End Get
        Set(ByVal value As DateTime)
            ' In VB, Nothing for a DateTime is DateTime.MinValue, so assigning that default is
            ' ignored and the picker keeps its current date.
            If value <> Nothing Then
                txtDate.Value = value
            End If
        End Set
    End Property

    Public Property CustomFormat() As String
        Get
            Return txtDate.CustomFormat
        End Get
        Set(ByVal value As String)
            txtDate.CustomFormat = value
        End Set
    End Property

    Private Sub PosButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PosButton1.Click
        txtDate.Value = txtDate.Value.AddDays(-1)
    End Sub

    Public Property Format() As System.Windows.Forms.DateTimePickerFormat
        Get
            Return txtDate.Format
        End Get
        Set(ByVal value As System.Windows.Forms.DateTimePickerFormat)
            txtDate.Format = value
        End Set
    End Property

    Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub txtDate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDate.ValueChanged
        ' Passes the inner picker as the sender, so handlers receive txtDate rather than this
        ' DateScroller.
        RaiseEvent ValueChanged(sender, e)
    End Sub
End Class

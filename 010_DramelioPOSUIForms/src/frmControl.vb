''' <summary>
''' A dialog-style form that exposes its flow panel's child controls, its caption text and its
''' footer panel's visibility to callers. The close button cancels the dialog and hides the form
''' through POSForms. The close button is kept pinned to the form's top-right corner whenever the
''' form is resized or its visibility changes.
''' </summary>
Public Class frmControl
    Public ReadOnly Property APIControls() As Control.ControlCollection
        Get
            Return Me.flowControls.Controls
        End Get
    End Property

    Public Property ShowFooter() As Boolean
        Get
            Return Me.pnlFooterControls.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.pnlFooterControls.Visible = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' Cancel is recorded before hiding, so a caller reading DialogResult treats the close as a
        ' cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        POSForms.HideForm(Me)
    End Sub

    Public Property Caption() As String
        Get
            Return Me.lblCaption.Text
        End Get
        Set(ByVal value As String)
            Me.lblCaption.Text = value
        End Set
    End Property

    Private Sub RelocateTbl()
        Try

            ' Right-aligns the button with a 9-pixel margin; for example, a 400-wide form and a
            ' 30-wide button give Left = 400 - 30 - 9 = 361.
            Me.CloseButton.Left = Me.Width - Me.CloseButton.Width - 9
            Me.CloseButton.Top = 6
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lblCaption_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCaption.LocationChanged
    End Sub

    Private Sub lblCaption_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCaption.SizeChanged
    End Sub

    Private Sub frmControl_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Call RelocateTbl()
    End Sub

    Private Sub frmControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' The button is repositioned on visibility changes as well as on resize.
        Call RelocateTbl()
    End Sub
End Class

' Hosts caller-supplied controls in a flow panel under a settable caption, with a footer panel
' that can be shown or hidden. Resize and visibility events keep the close button pinned near the
' top-right corner. Clicking it marks the dialog cancelled and hands the form to POSForms to hide.
Imports Dramelio.Controls
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

Public Class frmControlChild


    ''' <summary>
    ''' Returns the flow panel's own collection, so controls a caller adds here appear inside that
    ''' panel.
    ''' </summary>
    Public ReadOnly Property APIControls() As Control.ControlCollection
        Get
            Return flowControls.Controls
        End Get
    End Property

    Public Property ShowFooter() As Boolean
        Get
            Return pnlFooterControls.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.pnlFooterControls.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' The result is set before hiding, so code waiting on the form sees Cancel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.DialogResult = DialogResult.Cancel
        POSForms.HideForm(Me)
    End Sub

    Public Property Caption() As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal value As String)
            lblCaption.Text = value
        End Set
    End Property


    Private Sub RelocateTbl()
        Try
            ' Right-aligns with a 9-pixel margin; for example, width 400 and button width 30 give
            ' Left 361.
            CloseButton.Left = Me.Width - CloseButton.Width - 9
            CloseButton.Top = 6
        Catch ex As Exception

        End Try
    End Sub
    Private Sub lblCaption_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaption.LocationChanged

    End Sub

    Private Sub lblCaption_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCaption.SizeChanged

    End Sub
    Private Sub frmControl_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        RelocateTbl()
    End Sub

    ''' <summary>
    ''' Repositioning on visibility change as well places the button correctly when the form is
    ''' shown.
    ''' </summary>
    Private Sub frmControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        RelocateTbl()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class

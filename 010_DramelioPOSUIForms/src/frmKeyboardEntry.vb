Imports Dramelio.POS.UI
Public Class frmKeyboardEntry

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim f = FindForm()
        f.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        Dim f = FindForm()
        ' Setting DialogResult closes the form when it is shown modally; OK tells the caller to
        ' read Value.
        f.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Value is the text box's own text, so it still holds typed text after Cancel; check the
    ''' dialog result first.
    ''' </summary>
    Public Property Value() As String
        Get
            Return PosTextBox1.Text
        End Get
        Set(ByVal value As String)
            PosTextBox1.Text = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        Call InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = basePOSPreferences.DefaultBackColor
        Me.KeyBoard1.ShowToggle = False
    End Sub

    ''' <summary>
    ''' The keys type into the focused control, so the text box takes the focus each time the
    ''' (shared) form is shown.
    ''' </summary>
    Private Sub frmKeyboardEntry_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then ActiveControl = PosTextBox1
    End Sub


End Class

Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Reseources
Public Class PaymentCompleteBlk

    Public Property Total As Decimal
        Get
            Return m_Total
        End Get
        Set(value As Decimal)
            m_Total = value
            Me.lblTotal.Text = "Total : " + CStr(m_Total)
            Dim currentChange As Decimal = Me.Change
        End Set
    End Property
    Private m_Total As Decimal = 0

    Public Sub ShowInform()
        Dim frm As New POS.UI.Forms.frmMaster
        frm.Controls.Add(Me)
        AddHandler Me.kp.VisibleChanged, AddressOf Form_Activate
        AddHandler frm.VisibleChanged, AddressOf Form_Activate
        Me.Dock = DockStyle.Fill
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Private Sub Form_Activate(sender As Object, e As EventArgs)
        Me.kp.Focus()
    End Sub

    Private wait As Boolean
    Private ReadOnly Property Change()
        Get
            ' Cash short of the total shows zero change. For example, 50 received on 42.50 gives
            ' 7.50, and 30 gives 0.
            Dim result As Decimal = Me.kp.Value - Me.Total
            If result < 0 Then result = 0
            Return result
        End Get
    End Property
    Private Sub kp_EnterClicked(Value As Decimal, cboIndex As Integer) Handles kp.EnterClicked
        ' Finished only closes the window while it holds three controls or fewer.
        If Me.ParentForm.Controls.Count > 3 Then
            Return
        End If
        ' The result ends the modal loop of ShowInform, so the screen under it takes input again.
        Me.ParentForm.DialogResult = DialogResult.OK
        Me.ParentForm.Dispose()
    End Sub
    Private Sub kp_TextChanged(Sender As Object, e As EventArgs) Handles kp.TextChanged
        ' Setting Value2 may raise kp.TextChanged again. This flag stops that re-entry.
        If wait Then Exit Sub
        wait = True
        Me.kp.Value2 = Change
        Me.lblChange.Text = "Change : " & Change
        wait = False
    End Sub

    Public Sub New(Tot As Decimal)

        ' This call is required by the designer.
        InitializeComponent()
        ' Total must be set after InitializeComponent because its setter writes lblTotal.
        Me.Total = Tot
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class

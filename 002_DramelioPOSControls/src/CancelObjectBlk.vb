' Lists each loaded cancel reason as a button, and a press records the cancellation of the
' assigned CaseItem under that reason, raises ItemVoided and closes the hosting form with OK.
' CaseItem must be set before any button is pressed, since the click handler reads its fields.
' ShowInForm rebuilds the buttons, places the control in a new frmControl and returns that form's
' DialogResult after POSForms.ShowForm.
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Order.OrderItems
Imports Dramelio.Common
Public Class CancelObjectBlk
    Inherits BaseDialogControl

    Private m_CaseItem As CaseItem
    Public Property CaseItem() As CaseItem
        Get
            Return m_CaseItem
        End Get
        Set(ByVal value As CaseItem)
            m_CaseItem = value

        End Set
    End Property

    Public Sub SetInterface()
        Dim CancelReasons As New List(Of CancelReason)
        CancelReasons.Load


        Me.BackColor = Color.Transparent

        ' Clearing first stops repeated calls from stacking duplicate buttons.
        FlowLayoutPanel1.Controls.Clear()
        Dim button As POSButton
        For i As Integer = 0 To CancelReasons.Count - 1
            button = New POSButton()

            button.BackColor = System.Drawing.Color.Green
            button.Padding = New System.Windows.Forms.Padding(1)
            button.Size = New System.Drawing.Size(160, 40)
            AddHandler button.Click, AddressOf Me.CancelReason_Click
            button.AutoSize = False
            button.ForeColor = System.Drawing.Color.White
            ' The reason ID travels in Tag and is read back by CancelReason_Click.
            button.Tag = CancelReasons(i).CancelReasonID
            button.Text = CancelReasons(i).ReasonName
            FlowLayoutPanel1.Controls.Add(button)

        Next


    End Sub

    Private m_CancelReasonID As Integer = 0

    Public ReadOnly Property CancelReasonID() As Integer
        Get
            Return m_CancelReasonID
        End Get

    End Property
    Private Sub CancelReason_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Tag is read late-bound from sender, so the stored ID is whatever the pressed button
        ' carried.
        m_CancelReasonID = sender.Tag
        ' The description text begins with the character 1 joined directly to the type text, then
        ' name and extended price separated by single spaces.
        Dramelio.Common.CanceledObject.CancelObject(0, CaseItem.ID, CaseItem.CaseID, m_CancelReasonID, 1 & CaseItem.Type.ToString & " " & CaseItem.Name & " " & CaseItem.ExtendedPrice)
        ' Set before hiding the form so that ShowInForm returns OK.
        Me.ParentForm.DialogResult = DialogResult.OK
        RaiseEvent ItemVoided(Me, m_CancelReasonID)
        POSForms.HideForm(Me.ParentForm)
    End Sub

    Public Event ItemVoided(ByVal sender As Object, ByVal cancelResonId As Integer)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        SetInterface()


        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Function ShowInForm() As DialogResult
        ' The reasons are read again each time, since the block is kept between voids.
        SetInterface()
        Dim frm As New frmControl
        frm.Caption = "Please select the voiding reason"
        frm.Text = "Cancel Item "
        frm.pnlControls.Controls.Clear()
        frm.pnlControls.Controls.Add(Me)
        frm.ShowFooter = False
        Me.Dock = DockStyle.Fill
        ' Width follows the form, the form grows to fit the control, then the control is fitted to
        ' the panel less 5.
        Me.Width = frm.Width + 200
        frm.Height = Me.Height + 200
        Me.Height = frm.pnlControls.Height - 5
        POSForms.ShowForm(frm, True)
        Return frm.DialogResult
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.DialogResult = DialogResult.Cancel
        POSForms.HideForm(Me.ParentForm)
    End Sub


    Private m_ParentHolder As ITableHolder

    Public ReadOnly Property ParentHolder() As ITableHolder
        Get
            ' The parent is cached on the first read, so a later change of parent is not
            ' reflected.
            If m_ParentHolder Is Nothing Then m_ParentHolder = Me.Parent
            Return m_ParentHolder
        End Get
    End Property

    Private Sub CancelObjectBlk_DialogResultChanged(ByVal sender As Object, ByVal e As UI.CommonEvntArgs) Handles MyBase.DialogResultChanged

    End Sub
End Class

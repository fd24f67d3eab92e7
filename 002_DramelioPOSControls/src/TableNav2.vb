Imports Dramelio.POS.UI

''' <summary>
''' The navigator column of the order screen: back, new check, print, settle, settle and new,
''' split, merge, void and log, one button each down the column. The permission flags enable the
''' buttons.
''' </summary>
Public Class TableNav2
    Inherits BaseTableNavigator

    Friend WithEvents btnBack As New POSButton
    Friend WithEvents btnNew As New POSButton
    Friend WithEvents btnPrint As New POSButton
    Friend WithEvents btnSettle As New POSButton
    Friend WithEvents btnSettleNew As New POSButton
    Friend WithEvents btnSplit As New POSButton
    Friend WithEvents btnMerge As New POSButton
    Friend WithEvents btnVoid As New POSButton
    Friend WithEvents btnLog As New POSButton
    Private pnlButtons As New FlowLayoutPanel

    ''' <summary>
    ''' Set by the designer; the buttons keep their own painting either way.
    ''' </summary>
    Public Property UseTran() As Boolean

    Public Sub New()
        pnlButtons.Dock = DockStyle.Fill
        pnlButtons.FlowDirection = FlowDirection.TopDown
        pnlButtons.WrapContents = False
        For Each b As POSButton In New POSButton() {btnBack, btnNew, btnPrint, btnSettle, btnSettleNew, btnSplit, btnMerge, btnVoid, btnLog}
            b.Size = New Size(64, 52)
            b.Margin = New Padding(1)
            pnlButtons.Controls.Add(b)
        Next
        btnBack.Text = "Back"
        btnNew.Text = "New"
        btnPrint.Text = "Print"
        btnSettle.Text = "Settle"
        btnSettleNew.Text = "Settle New"
        btnSplit.Text = "Split"
        btnMerge.Text = "Merge"
        btnVoid.Text = "Void"
        btnLog.Text = "Log"
        Controls.Add(pnlButtons)
    End Sub

    Private m_Mode As ControlMode

    ''' <summary>
    ''' The item list's mode: the order screen hides print, settle and new while items are picked
    ''' (Edit); leaving that mode shows them again.
    ''' </summary>
    Public Overrides Property Mode() As ControlMode
        Get
            Return m_Mode
        End Get
        Friend Set(ByVal value As ControlMode)
            m_Mode = value
            If value = ControlMode.Edit Then Return
            For Each b As POSButton In New POSButton() {btnPrint, btnSettle, btnSettleNew, btnNew}
                b.Visible = True
            Next
        End Set
    End Property

    Public Overrides Sub BuildInterface()
        MyBase.BuildInterface()
        AuthorizeFunctions()
    End Sub

    Protected Overrides Sub AuthorizeFunctions()
        btnVoid.Enabled = IsVoidable
        btnPrint.Enabled = IsPrintable
        btnSettle.Enabled = IsSettelableCash OrElse IsSettelableCC
        btnSettleNew.Enabled = btnSettle.Enabled
        btnSplit.Enabled = IsManageable
        btnMerge.Enabled = IsManageable
    End Sub

    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click, btnNew.Click, btnPrint.Click, btnSettle.Click, btnSettleNew.Click, btnSplit.Click, btnMerge.Click, btnVoid.Click, btnLog.Click
        Try
            If sender Is btnBack Then
                Back(sender, e)
            ElseIf sender Is btnNew Then
                NewTable(sender, e)
            ElseIf sender Is btnPrint Then
                Print(sender, e)
            ElseIf sender Is btnSettle Then
                Settle(sender, Dramelio.Payments.PaymentOptionType.NotSet)
            ElseIf sender Is btnSettleNew Then
                ParentHolder.SettleMulti(True, Dramelio.Payments.PaymentOptionType.NotSet)
            ElseIf sender Is btnSplit Then
                Split(sender, e)
            ElseIf sender Is btnMerge Then
                Merge(sender, e)
            ElseIf sender Is btnVoid Then
                Void(sender, e)
            ElseIf sender Is btnLog Then
                ViewLog(sender, e)
            End If
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class

''' <summary>
''' Numeric entry dialog: the number typed on the keypad comes back in ResultValue with an OK
''' result; Cancel on the keypad closes it with Cancel. SetShorPriceList adds the price lists
''' below the keypad for a new check.
''' </summary>
Public Class frmNumEntry
    Inherits frmMasterDialog

    ''' <summary>
    ''' Whether new keypads draw their keys as labels; the admin screens turn it off while open.
    ''' </summary>
    Public Shared GlobalUseLabels As Boolean = True

    Public WithEvents KeyPad1 As New Dramelio.Controls.gKeyPad
    Public tblPriceLists As New TableLayoutPanel

    Public Property ResultValue As Decimal
    Public Property SelectedPriceListID As Integer

    Public Sub New()
        MyBase.New()
        Me.ClientSize = New Size(420, 560)
        Me.BackColor = basePOSPreferences.DefaultBackColor
        KeyPad1.UseLabels = GlobalUseLabels
        ' The keypad's own size is the room above the price lists, for a caller that docks it Top.
        KeyPad1.Size = New Size(420, 460)
        KeyPad1.Dock = DockStyle.Fill
        tblPriceLists.Dock = DockStyle.Bottom
        tblPriceLists.Height = 60
        tblPriceLists.RowCount = 1
        tblPriceLists.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        tblPriceLists.GrowStyle = TableLayoutPanelGrowStyle.AddColumns
        Me.Controls.Add(KeyPad1)
        Me.Controls.Add(tblPriceLists)
    End Sub

    Private Sub KeyPad1_EnterClicked(ByVal Value As Decimal, ByVal cboIndex As Integer) Handles KeyPad1.EnterClicked
        ResultValue = Value
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub KeyPad1_CancelClicked(ByVal Sender As Object, ByVal e As EventArgs) Handles KeyPad1.CancelClicked
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Lists the price lists to choose from; the table's price list (PriceListID), or else the
    ''' till's default one, is chosen until another is clicked.
    ''' </summary>
    Public Sub SetShorPriceList(Optional ByVal PriceListID As Integer = 0)
        Dim sel As New SelectorV3
        sel.Type = SelectionListType.PriceList
        sel.SelType = SelectionType.One
        sel.Dock = DockStyle.Fill
        SelectedPriceListID = If(PriceListID > 0, PriceListID, Dramelio.Common.thisMachineSettings.DefaultPriceListID)
        ' The keys go on to the keypad, not to the list just touched.
        AddHandler sel.ItemClick, Sub(s As Object, id As Integer)
                                      SelectedPriceListID = id
                                      Me.ActiveControl = KeyPad1
                                  End Sub
        tblPriceLists.Height = 100
        tblPriceLists.Controls.Add(sel)
        sel.SelectItem(SelectedPriceListID)
    End Sub
End Class

' A user control for editing one bill item's quantity, unit cost and unit measure. Assigning
' CrBillItem fills the keypad's two boxes, the name and balance labels and the measure selector.
' SelectedMeasID follows the selector's changes. On Enter the input is validated and written back
' to the bill item, and the parent form's DialogResult is set to OK. Cancel sets it to Cancel
' without touching the item.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Catalog
Imports Dramelio.Inventory
Public Class BillItemOptions

    Private m_BillItem As BillItem
    ''' <summary>
    ''' Shared by every instance; zero means not yet resolved, so the lookup repeats while no
    ''' measure can be found.
    ''' </summary>
    Private Shared m_DefUMID As Integer
    Private SelectedMeasID As Integer
    Public Property CrBillItem() As BillItem
        Get
            Return m_BillItem
        End Get
        Set(ByVal value As BillItem)
            m_BillItem = value
            KPQty.Format = Dramelio.Controls.StringFormatType.fd_Integer
            ' Nothing leaves the controls as they were.
            If value Is Nothing Then
            Else
                If m_BillItem.LineItem.Type = LineItemType.Product Then

                    MeasersFLow.Visible = True

                Else
                    MeasersFLow.Visible = False

                End If
                ' Measure fallback order is the item's own measure, then the line item's preferred
                ' one, then the default.
                If m_BillItem.UnitMeasureID > 0 Then
                    MeasersFLow.SelectItem(m_BillItem.UnitMeasureID)
                    SelectedMeasID = m_BillItem.UnitMeasureID
                Else
                    Dim unit_id As Integer = LineItem.GetPreferedUnitMeasreID(value.LineItemID)
                    If unit_id <= 0 Then unit_id = DefaultUnitMeasure
                    MeasersFLow.SelectItem(unit_id)
                    SelectedMeasID = unit_id
                End If

                lblItemName.Text = value.Name
                KPQty.Text = CrBillItem.Qty
                KPQty.Text2 = CrBillItem.UnitCost
                ItemBalanceLabel1.ItemID = CrBillItem.LineItemID
            End If
        End Set
    End Property
    ''' <summary>
    ''' Chooses the first active measure flagged default, else the first active measure, else zero,
    ''' which Validateme rejects.
    ''' </summary>
    Private Shared ReadOnly Property DefaultUnitMeasure As Integer
        Get
            Dim units As UnitMeasures
            Dim unit As UnitMeasure
            If m_DefUMID = 0 Then
                units = UnitMeasures.GetActiveMeaserUnits
                For Each unit In units
                    If unit.DefaultMeasure = True Then
                        m_DefUMID = unit.MeasureID
                        Exit For
                    End If

                Next
                If units.Count > 0 AndAlso m_DefUMID = 0 Then m_DefUMID = units.Item(0).MeasureID
            End If
            Return m_DefUMID
        End Get
    End Property
    Private Sub MeasersFLow_SelectionChanged(ByVal sender As Object, ByVal ItemID As Integer) Handles MeasersFLow.SelectionChanged
        SelectedMeasID = ItemID
    End Sub

    Private Sub Validateme()
        If SelectedMeasID = 0 Then Throw New Exception("You Must Select Unit Measure")
        ' Value is the quantity and Value2 the unit cost; both must be above zero.
        If KPQty.Value <= 0 Or KPQty.Value2 <= 0 Then Throw New Exception("The Price and the Quantity cannot be less then or equal zero")
    End Sub
    Private Sub KPQty_EnterClicked(ByVal Value As Decimal, ByVal cboIndex As Integer) Handles KPQty.EnterClicked
        Try
            Validateme()

            ' Reached only after validation passes; on failure the message is shown and no field
            ' or DialogResult changes.
            CrBillItem.Qty = KPQty.Value
            CrBillItem.UnitMeasureID = SelectedMeasID
            CrBillItem.UnitCost = KPQty.Value2
            ParentForm.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Private Sub KPQty_CancelClicked(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles KPQty.CancelClicked
        ParentForm.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        KPQty.Show2TextBoxes = True
    End Sub
    Public Sub New(ByVal BillItem As BillItem)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CrBillItem = BillItem
        KPQty.Show2TextBoxes = True
    End Sub
End Class

Imports Dramelio.POS.Tables

Public Class DeliveryHistoryViewer

    Private m_ClientID As Integer

    Public Property ClientID() As Integer
        Get
            Return m_ClientID
        End Get
        Set(ByVal value As Integer)
            m_ClientID = value
            ' Zero or negative IDs skip the search and leave earlier orders shown.
            If m_ClientID > 0 Then
                Dim Orders As POSOrders
                Dim Param As New Dramelio.Order.JobCaseSearchParms
                Param.ClientID.Value = m_ClientID
                Orders = POSOrders.Search(Param)
                ' Item and charge grids follow this source's current order.
                POSOrderBindingSource.DataSource = Orders
            End If
        End Set
    End Property

    Private ClientInfo As ContactInfoLabelBlock
    ''' <summary>
    ''' The delivery details of the picked order are shown beside its charges.
    ''' </summary>
    Private Sub POSOrderBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles POSOrderBindingSource.CurrentChanged
        If ClientInfo Is Nothing Then
            ClientInfo = New ContactInfoLabelBlock With {.Dock = DockStyle.Fill}
            TableLayoutPanel1.Controls.Add(ClientInfo, 0, 2)
        End If
        If POSOrderBindingSource.Current IsNot Nothing Then ClientInfo.Item = CType(POSOrderBindingSource.Current, POSOrder).CandiateInfo
        ' The picked order's lines and charges are bound here: the grids' sources name them as
        ' members of the order list ("Items", "Expenses"), which binding does not reach.
        If POSOrderBindingSource.Current IsNot Nothing Then
            GaDataGrid1.DataSource = CType(POSOrderBindingSource.Current, POSOrder).Items
            GaDataGrid3.DataSource = CType(POSOrderBindingSource.Current, POSOrder).Expenses
        End If
    End Sub
End Class

Imports Dramelio.POS.UI.Forms
Imports Dramelio.Catalog
Imports Dramelio.Tools
Public Class ItemStatistics

#Region "Properties"

    Private m_ShowItemBalance
    Public Property ShowItemBalance() As Boolean
        Get
            Return m_ShowItemBalance
        End Get
        Set(ByVal value As Boolean)
            m_ShowItemBalance = value
        End Set
    End Property


    Private m_ShowWarehouseItemBalance
    Public Property ShowWarehouseItemBalance() As Boolean
        Get
            Return m_ShowWarehouseItemBalance
        End Get
        Set(ByVal value As Boolean)
            m_ShowWarehouseItemBalance = value
        End Set
    End Property


    Private m_ItemID As Integer
    Public Property ItemID() As Integer
        Get
            Return m_ItemID
        End Get
        Set(ByVal value As Integer)
            ' Setting the same ID again does not reload, so the balance only refreshes when the ID
            ' changes.
            If m_ItemID = value Then Exit Property
            m_ItemID = value
#If NETCF Then
            LoadData() 
#Else
            Threading.ThreadPool.QueueUserWorkItem(AddressOf LoadData)
#End If
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' With no connection string, the label stays hidden.
    ''' </summary>
    Private Sub LoadData()

        'Runs in a seperate thread
        If Common.Services.ConnectionString = "" Then Exit Sub

        'Show Qty On Hand
        If lblBalance.InvokeRequired Then
            ' From a worker thread this re-posts LoadData to the label's UI thread, so the balance
            ' query itself runs there.
            Dim d As New BaseControl.CommonDelegate(AddressOf LoadData)
            lblBalance.BeginInvoke(d)
        Else
            lblBalance.Text = "On Hand Qty: " & LineItem.GetItemBalance(ItemID)
            lblBalance.Visible = True
        End If

    End Sub


#End Region


End Class

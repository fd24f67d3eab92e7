' Displays an item's on-hand quantity in a label whenever ItemID changes, if ShowItemBalance is
' set and a connection string exists. Setting ItemID calls LoadData, which queries the balance,
' stores the text in a shared field, and calls ShowBalance, which hands the label update to the UI
' thread.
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
            ' Assigning the same ID again returns early, so no repeat balance query runs.
            If m_ItemID = value Then Exit Property
            m_ItemID = value
#If NETCF Then
            LoadData() 
#Else
            ' BeginInvoke needs a created handle, so before that the data loads synchronously on
            ' the caller's thread.
            If lblBalance.IsHandleCreated Then
                Threading.ThreadPool.QueueUserWorkItem(AddressOf LoadData)
            Else
                LoadData()
            End If
#End If
        End Set
    End Property

#End Region

#Region "Methods"

    Private Sub LoadData()

        'Runs in a seperate thread
        If Common.Services.ConnectionString = "" Then Exit Sub
        ' When either check fails, the label keeps its previous text and visibility.
        If Not ShowItemBalance Then Exit Sub

        'Show Qty On Hand
        m_BalanceText = "On Hand Qty: " & LineItem.GetItemBalance(ItemID)
        ShowBalance()

    End Sub

    ''' <summary>
    ''' Written by LoadData, possibly on a pool thread, and read by ShowBalance on the UI thread.
    ''' </summary>
    Private m_BalanceText As String

    Private Sub ShowBalance()
        If lblBalance.InvokeRequired Then
            ' From a worker thread this re-posts only the label update to the label's UI thread.
            Dim d As New BaseControl.CommonDelegate(AddressOf ShowBalance)
            lblBalance.BeginInvoke(d)
        Else
            lblBalance.Text = m_BalanceText
            lblBalance.Visible = True
        End If
    End Sub


#End Region


End Class

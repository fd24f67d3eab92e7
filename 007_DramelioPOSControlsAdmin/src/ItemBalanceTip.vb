' Tooltip that shows an item's stock balance, loaded whenever ItemID is set. The balance becomes
' the text and chooses the icon, and the title is taken from Prefix at load time. The Popup
' handler remembers the window the tip opened on, which Visiblie uses to hide it.
Imports Dramelio.POS.UI

Public Class ItemBalanceTip
    Inherits POSToolTip

    Private m_ItemID As Integer
    Private m_text As String
    Private m_Visible As Boolean
    Private m_Prefix As String = "Stock Value "

    Public Property ItemID() As Integer
        Get
            Return m_ItemID
        End Get
        Set(ByVal value As Integer)
            m_ItemID = value
            LoadData()
        End Set
    End Property

    Private Sub LoadData()
        ' When the connection string is empty, the text, icon and title keep their previous
        ' values.
        If Dramelio.Common.Services.ConnectionString = "" Then Exit Sub
        Dim value As Decimal = Catalog.LineItem.GetItemBalance(ItemID)
        ' A balance of zero or below, such as 0 or -2, gets the warning icon. Anything above zero
        ' gets the info icon.
        If value <= 0 Then
            Me.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Warning
        Else
            Me.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        End If

        m_text = value
        ' Prefix is read only here, so a changed Prefix appears only after the next ItemID
        ' assignment.
        Me.ToolTipTitle = Prefix

    End Sub


    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal value As String)
            m_text = value
        End Set
    End Property

    Public Property Visiblie() As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal value As Boolean)
            m_Visible = value
            ' Hiding needs the window captured by the Popup handler. Before any popup has
            ' happened, false is only stored.
            If value = False AndAlso m_PopupWindow IsNot Nothing Then
                Me.Hide(m_PopupWindow)
            End If
        End Set
    End Property
    Dim m_PopupWindow As IWin32Window
    Private Sub ItemBalanceTip_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles Me.Popup
        m_PopupWindow = e.AssociatedWindow

    End Sub

    Public Property Prefix() As String
        Get
            Return m_Prefix
        End Get
        Set(ByVal value As String)
            m_Prefix = value
        End Set
    End Property

    Public Sub New()
        MyBase.UseAnimation = True
        MyBase.UseFading = True
    End Sub
End Class

' Bundles a caption, an array of list view items, an open flag, a numeric id, a color and an
' optional parent list view item into one object with plain get/set properties. The constructor
' fills every field except the id, which stays 0 until NodeId is assigned.
Imports Microsoft.VisualBasic
Public Class ItemProperties

    Private sCaption As String
    Private bNodeOpen As Boolean
    Private iNodeId As Integer
    Private oBrush As Drawing.Color
    ''' <summary>
    ''' Holds the caller's array reference, not a copy, so later changes to its elements show
    ''' through ListItem.
    ''' </summary>
    Private oListViewItem() As Windows.Forms.ListViewItem
    Private mParentItem As Windows.Forms.ListViewItem

    Public Property Caption() As String
        Get
            Return sCaption
        End Get
        Set(ByVal value As String)
            sCaption = value
        End Set
    End Property

    Public Property ListItem() As Windows.Forms.ListViewItem()
        Get
            Return oListViewItem
        End Get
        Set(ByVal value As Windows.Forms.ListViewItem())
            oListViewItem = value
        End Set
    End Property

    Public Property NodeOpen() As Boolean
        Get
            Return bNodeOpen
        End Get
        Set(ByVal value As Boolean)
            bNodeOpen = value
        End Set
    End Property

    Public Property NodeId() As Integer
        Get
            Return iNodeId
        End Get
        Set(ByVal value As Integer)
            iNodeId = value
        End Set
    End Property

    Public Property BrushColor() As Drawing.Color
        Get
            Return oBrush
        End Get
        Set(ByVal value As Drawing.Color)
            oBrush = value
        End Set
    End Property

    Public Property ParentItem() As Windows.Forms.ListViewItem
        Get
            Return mParentItem
        End Get
        Set(ByVal value As Windows.Forms.ListViewItem)
            mParentItem = value
        End Set
    End Property

    ''' <summary>
    ''' Stores each argument as given without checks, so a Nothing caption or array is kept as is.
    ''' </summary>
    Public Sub New(ByVal sNewCaption As String, ByVal oListViewItem() As Windows.Forms.ListViewItem, ByVal bNewNodeOpen As Boolean, ByVal oColor As Drawing.Color, Optional ByVal sParentItem As Windows.Forms.ListViewItem = Nothing)
        Caption = sNewCaption
        NodeOpen = bNewNodeOpen
        ListItem = oListViewItem
        BrushColor = oColor
        ' Assigning the field directly matches going through ParentItem, whose setter only
        ' assigns. When the last argument is omitted, the parent is Nothing.
        mParentItem = sParentItem
    End Sub

End Class

' Builds one numeric price box per price list of the seven assign types, fills the boxes with the
' current item's prices when ItemID is set, and writes them back to the lists in Save. Each box
' carries its PriceList in Tag, and every loop here uses that Tag to tell price boxes from the
' table's other controls. Setting ItemID rebuilds and reloads the boxes, but only once ParentBK or
' ParentChlsBK is assigned. Leaving the base-price box passes its value to SetDefPrice.
Imports System.ComponentModel
Imports Dramelio.Catalog
Imports Dramelio.Common
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Pricing


Public Class ItemPriceEditBlock
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        LoadPriceLists()
    End Sub
    Private Sub LoadPriceLists()
        ' With no connection string no price boxes are built, and LoadItemPrices returns early for
        ' the same reason.
        If Services.ConnectionString = "" Then Exit Sub
        ' Made anew for each item (the editors are reused), so a list added since is offered too.
        For Each old In tblPriceBLock.Controls.OfType(Of LabelTextBox)().Where(Function(b) b.Tag IsNot Nothing).ToList()
            tblPriceBLock.Controls.Remove(old)
        Next
        Dim pls As PriceListCollection
        Dim pltp(6) As PriceListAssignType
        pltp(0) = Pricing.PriceListAssignType.Vendor
        pltp(1) = Pricing.PriceListAssignType.TypeC
        pltp(2) = Pricing.PriceListAssignType.TypeB
        pltp(3) = Pricing.PriceListAssignType.TypeD
        pltp(4) = Pricing.PriceListAssignType.TypeE
        pltp(5) = Pricing.PriceListAssignType.TypeA
        ' The kind of list the price manager's Add New makes.
        pltp(6) = Pricing.PriceListAssignType.Everyone
        ' Lists of all seven types are fetched together, and boxes are added in the order the
        ' collection returns them.
        pls = PriceListCollection.GetPriceListByType(pltp)
        Dim I As Integer
        For Each pl As PriceList In pls
            Dim priceBox As New LabelTextBox
            priceBox.Tag = pl
            priceBox.Title = pl.Name
            priceBox.Text = 0
            priceBox.Numeric = True
            priceBox.Margin = New Padding(1)
            priceBox.Dock = DockStyle.Fill
            If TitleWidth <> 0 Then priceBox.TitleWidth = TitleWidth
            tblPriceBLock.Controls.Add(priceBox)

            ' Each box gets a fixed 25-pixel row. The 100 percent row added after the loop takes
            ' the leftover height, so the boxes stay packed at the top.
            tblPriceBLock.RowStyles.Add(New RowStyle(SizeType.Absolute, 25))
            I += 1
        Next
        ' Grows the row count by one per box plus the filler row. With three lists, RowCount rises
        ' by four.
        tblPriceBLock.RowCount += I + 1
        tblPriceBLock.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
    End Sub
    ''' <summary>
    ''' Does nothing while hidden. For each box it looks up the item's entry on that list by ItemID.
    ''' A non-zero price creates the entry if it is missing and sets its PriceFactor. A zero price
    ''' removes any entry. The list is saved in every case.
    ''' </summary>
    Public Sub Save(ByVal ItemID)

        If Me.Visible = False Then Exit Sub
        Dim c As Control
        For Each c In tblPriceBLock.Controls
            If Not c.Tag Is Nothing Then
                Dim pl As PriceList = c.Tag
                ' Empty text counts as 0, so clearing a box removes the item from that list.
                Dim prc As Decimal = If(c.Text = "", 0D, CDec(c.Text))
                Dim li As PriceListItem = Nothing
                For Each pi As PriceListItem In pl.Items
                    If pi.ItemID = ItemID Then
                        li = pi
                        Exit For
                    End If
                Next
                If li Is Nothing And prc <> 0 Then
                    li = New PriceListItem
                    li.ItemID = ItemID
                    li.PriceListID = pl.PriceListID
                    pl.Items.Add(li)
                End If
                If prc = 0 Then
                    If Not li Is Nothing Then
                        pl.Items.Remove(li)
                    End If
                Else
                    li.PriceFactor = prc
                End If
                pl.Save()
            End If
        Next

    End Sub
    Private m_ItemID As Integer
    Public Property ItemID() As Integer
        Get
            Return m_ItemID
        End Get
        Set(ByVal value As Integer)
            m_ItemID = value
            ' Assign ParentBK or ParentChlsBK before this, or LoadItemPrices returns without
            ' loading.
            LoadItemPrices()
        End Set
    End Property
    Public Sub SetDefPrice(ByVal Price As Decimal)
        ' Errors are shown in a message box instead of being raised to the caller.
        Try
            For Each c As Control In tblPriceBLock.Controls
                If Not c.Tag Is Nothing Then
                    ' Only empty boxes take the default, as in ItemPriceList: a box holding the item's
                    ' list price, or 0 for an item not on the list, keeps it.
                    If c.Text = "" Then c.Text = Price
                End If
            Next

        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Friend ParentBK As ItemEditBlock
    Friend ParentChlsBK As ChildItemEditor
    Friend ReadOnly Property CrLineLineItem() As LineItem
        Get
            ' The child editor takes precedence when both parents are set. LoadItemPrices checks
            ' that at least one is set before reading this.
            If Not ParentChlsBK Is Nothing Then
                Return ParentChlsBK.CurrentLineLineItem
            Else
                Return ParentBK.CurrentLineLineItem
            End If

        End Get
    End Property
    Private m_TitleWidth As Integer
    <DefaultValue(0)> _
    Public Property TitleWidth() As Integer
        Get
            Return m_TitleWidth
        End Get
        Set(ByVal value As Integer)
            ' Zero is ignored, so the default leaves each box's own title width in place. A set
            ' value goes to every LabelTextBox in the table, tagged or not.
            If value = 0 Then Exit Property
            m_TitleWidth = value
            For Each c As Control In tblPriceBLock.Controls
                If TypeOf c Is LabelTextBox Then
                    DirectCast(c, LabelTextBox).TitleWidth = value
                End If
            Next
        End Set
    End Property

    Private Sub txtBasePrice_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBasePrice.Leave
        ' A zero base price leaves the boxes untouched.
        If txtBasePrice.Value = 0 Then Exit Sub
        SetDefPrice(txtBasePrice.Value)
    End Sub
    Private Sub LoadItemPrices()
        If Services.ConnectionString = "" Then Exit Sub
        If ParentBK Is Nothing AndAlso ParentChlsBK Is Nothing Then Exit Sub
        LoadPriceLists()
        CrItemBS.DataSource = CrLineLineItem
        For Each c As Control In tblPriceBLock.Controls
            If Not c.Tag Is Nothing Then
                Dim pl As PriceList = c.Tag
                ' Starts at 0, so a list without the item shows 0. If several entries match, the
                ' last one wins.
                c.Text = "0"
                For Each pi As PriceListItem In pl.Items
                    If pi.ItemID = ItemID Then
                        c.Text = pi.PriceFactor.ToString
                    End If
                Next
            End If
        Next

        ' Reassigning the property pushes the stored width onto the newly built boxes. A zero
        ' width skips this.
        TitleWidth = TitleWidth
    End Sub

    Private Sub ItemPriceEditBlock_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
    End Sub
End Class

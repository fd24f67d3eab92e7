' Shows one grid row per price list of six assign types, holding the current item's price in that
' list. Users enter prices through a numeric keypad dialog, and Save writes them back to the
' lists. The constructor loads the lists into the binding source. RowPrePaint labels each row and,
' the first time a row is painted, fills its price from the list's entry for ItemID. SetDefPrice
' fills prices still empty, and Save adds, updates or removes each list's entry.
Imports Dramelio.Common
Imports Dramelio.POS.UI.Forms

Partial Public Class ItemPriceList
    Inherits Control

    Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Columns 0 to 2 hold fixed text and are locked, so only later columns, the price among
        ' them, accept edits.
        Me.gvPL.ReadOnly = False
        Me.gvPL.Columns(0).ReadOnly = True
        Me.gvPL.Columns(1).ReadOnly = True
        Me.gvPL.Columns(2).ReadOnly = True
        Me.gvPL.BorderStyle = BorderStyle.FixedSingle
        ' With no connection string the lists are never loaded and the grid stays empty.
        If Services.ConnectionString = "" Then Exit Sub

        Dim at() As Dramelio.Pricing.PriceListAssignType = {Pricing.PriceListAssignType.Default, Pricing.PriceListAssignType.ForAllCustomers, _
                                                            Pricing.PriceListAssignType.ForItemGroup, Pricing.PriceListAssignType.ForMembers, _
                                                            Pricing.PriceListAssignType.Regular, Pricing.PriceListAssignType.ForTransaction}
        Me.PriceListsBindingSource.DataSource = Pricing.PriceListCollection.GetPriceListByType(at)
        Me.PriceListsBindingSource.ResetBindings(False)
        Me.gvPL.AlternatingRowsDefaultCellStyle = Nothing
    End Sub

    Private DStRegular As New DataGridViewCellStyle
    Private DStPrice As New DataGridViewCellStyle
    Private DStPriceTitle As New DataGridViewCellStyle

    Private m_ItemID As Integer

    Private Sub gvPL_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvPL.CellClick
        ' The keypad opens with the cell's current value, writes back only on OK, and is disposed
        ' either way.
        If e.ColumnIndex = Me.gvPL.ColumnCount - 1 Then  'Price Factor
            Dim ndlg As New frmNumEntry
            ndlg.Text = "Enter Price"
            ndlg.KeyPad1.Text = gvPL.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If ndlg.ShowDialog = MsgBoxResult.Ok Then
                gvPL.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ndlg.ResultValue
            End If
            ndlg.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The ItemID parameter, not the property, picks the entries, and a hidden control saves
    ''' nothing.
    ''' </summary>
    Public Sub Save(ByVal ItemID)
        If Me.Visible Then
            Dim row As DataGridViewRow
            For Each row In gvPL.Rows
                Dim pl As Dramelio.Pricing.PriceList = row.DataBoundItem
                ' A cell never filled (row not yet painted) leaves the list's stored entry as it is.
                If row.Cells(3).Value Is Nothing Then Continue For
                ' A price of 0 removes this list's entry for the item.
                Dim PF As Decimal = CDec(row.Cells(3).Value)
                Dim pli As Pricing.PriceListItem = Nothing
                For Each item As Pricing.PriceListItem In pl.Items
                    If item.ItemID = ItemID Then
                        pli = item
                        Exit For
                    End If
                Next

                ' For example, a list with no entry and a price of 12.5 gets a new entry here,
                ' which is then given that price further down.
                If pli Is Nothing And PF > 0 Then
                    pli = New Pricing.PriceListItem
                    pli.ItemID = ItemID
                    pli.PriceListID = pl.PriceListID
                    pl.Items.Add(pli)
                End If

                If PF = 0 Then
                    If Not pli Is Nothing Then pl.Items.Remove(pli)
                ElseIf Not pli Is Nothing Then
                    pli.PriceFactor = PF
                End If
                ' Every list with a filled price cell is saved on each call, whether or not its price changed.
                pl.Save()
            Next row

        End If
    End Sub

    Private Sub gvPriceLists_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles gvPL.RowPrePaint
        gvPL.Rows(e.RowIndex).Cells(0).Value = "Price List Name   : "
        gvPL.Rows(e.RowIndex).Cells(2).Value = "Price : "
        ' A price cell that already has a value is never reloaded, so typed prices and defaults
        ' survive repaints.
        If gvPL.Rows(e.RowIndex).Cells(3).Value Is Nothing = False Then Exit Sub

        ' While ItemID is 0 price cells stay empty; if a list has several entries for the item,
        ' the last one shown wins.
        If ItemID > 0 Then
            Dim pl As Pricing.PriceList = gvPL.Rows(e.RowIndex).DataBoundItem
            For Each pitem As Pricing.PriceListItem In pl.Items
                If pitem.ItemID = ItemID Then
                    gvPL.Rows(e.RowIndex).Cells(3).ValueType = GetType(System.Decimal)
                    gvPL.Rows(e.RowIndex).Cells(3).Value = pitem.PriceFactor
                End If
            Next
        End If
    End Sub

    Public Property ItemID() As Integer
        Get
            Return Me.m_ItemID
        End Get
        Set(ByVal Value As Integer)
            Me.m_ItemID = Value
        End Set
    End Property

    ''' <summary>
    ''' Only empty price cells get the default, so stored or typed prices are kept, and any error is
    ''' shown in a message box.
    ''' </summary>
    Public Sub SetDefPrice(Price As Decimal)
        Try
            For Each row As DataGridViewRow In gvPL.Rows
                Dim v = row.Cells(3).Value
                If v Is Nothing Then
                    row.Cells(3).Value = Price
                End If
            Next
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub
End Class

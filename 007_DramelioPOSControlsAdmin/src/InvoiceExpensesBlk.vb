' Shows the expense lines of a case as a two-column table of title and currency value, and reports
' clicks on a line's value label to the host through CaseExpenseClicked. SetExpense rebuilds the
' table when it gets a different collection. Refresh rewrites the values and icons of the labels
' already built from the CaseExpense kept in each value label's Tag. The Show flags are read only
' while SetExpense builds the rows, so they must be set before the collection is assigned.
Imports Dramelio.Order.Expenses
Imports Dramelio.POS.UI
Imports Dramelio.Catalog
Imports Dramelio.Controls
Public Class InvoiceExpensesBlk
    Inherits System.Windows.Forms.UserControl
    Private m_BillExp As Dramelio.Order.Expenses.CaseExpenseCollection
    <System.ComponentModel.DefaultValue(True)> Public Property ShowSubTotal As Boolean
    <System.ComponentModel.DefaultValue(True)> Public Property ShowSalesTax As Boolean
    <System.ComponentModel.DefaultValue(False)> Public Property ShowNetTotal As Boolean

    Private ItemDefaultHeight As Integer = 28
    Private ActWidth As Integer = 100

    Public Function GetActualHeight() As Integer
        Try
            ' Each row holds two labels, so half the control count is the row count; for example 6
            ' controls give 3 rows, 3 * 28 = 84. VB "/" divides as Double, and the result is
            ' rounded back to Integer. If an exception is caught, the function returns 0.
            Return tblExpenses.Controls.Count / 2 * ItemDefaultHeight
        Catch ex As Exception

        End Try
    End Function


    Public Sub SetExpense(ByVal Value As CaseExpenseCollection)
        ' Passing the same collection again does not rebuild the rows. It only updates their
        ' values and icons through the Refresh overload below.
        If m_BillExp Is Value Then
            Me.Refresh()
            Return
        End If
        m_BillExp = Value
        ' For Nothing, the stored collection is cleared and the existing rows are left as they
        ' are.
        If Value Is Nothing Then
            Exit Sub
        End If
        ' The controls are copied to an array before Clear, so they can be disposed without
        ' iterating a collection that is changing.
        Dim oldControls(tblExpenses.Controls.Count - 1) As Control
        tblExpenses.Controls.CopyTo(oldControls, 0)
        tblExpenses.Controls.Clear()
        For Each old As Control In oldControls
            ' Title labels (no Tag) own the font created for them.
            Dim oldFont As Font = If(old.Tag Is Nothing, old.Font, Nothing)
            old.Dispose()
            If oldFont IsNot Nothing Then oldFont.Dispose()
        Next
        tblExpenses.RowStyles.Clear()
        ActWidth = 0
        Dim cnt As Integer = 0
        Dim i As Integer = 0
        For Each val As CaseExpense In Value
            ' Only SubTotal, SalesTax and NetTotal lines can be hidden, each by its flag. Every
            ' other item type is always shown.
            Select Case val.ItemType
                Case CaseExpenseItemType.SubTotal
                    If Not ShowSubTotal Then
                        Continue For
                    End If
                Case CaseExpenseItemType.SalesTax
                    If Not ShowSalesTax Then
                        Continue For
                    End If
                Case CaseExpenseItemType.NetTotal
                    If Not ShowNetTotal Then
                        Continue For
                    End If
                Case Else
            End Select
            ' Only shown lines are counted, so the striping alternates over visible rows.
            cnt += 1
            Dim lblTitle As gLabel = New gLabel
            Dim lblValue As gLabel = New gLabel
            lblTitle.AutoSize = False
            lblValue.ImageAlign = ContentAlignment.MiddleRight
            lblValue.TextAlign = ContentAlignment.MiddleLeft
            lblTitle.TextAlign = ContentAlignment.MiddleLeft
            ' The Tag marks the value label. Refresh and lbl_Click use it to find the expense, and
            ' title labels stay untagged.
            lblValue.Tag = val
            lblTitle.Padding = New System.Windows.Forms.Padding(0)
            lblTitle.Margin = lblTitle.Padding
            lblTitle.Font = New Font(lblTitle.Font, FontStyle.Regular)
            lblValue.Margin = lblTitle.Padding
            lblValue.Padding = lblTitle.Padding
            ' cnt is 1 on the first shown line, so the second, fourth and later even lines get the
            ' WhiteSmoke background.
            If cnt Mod 2 = 0 Then
                lblTitle.BackColor = Color.WhiteSmoke
                lblValue.BackColor = lblTitle.BackColor
            End If
            lblValue.TextImageRelation = TextImageRelation.TextBeforeImage
            lblTitle.Text = " " & val.Title
            lblValue.Text = String.Format("{0:C}", val.Value)
            lblTitle.Dock = DockStyle.Fill
            lblValue.Dock = DockStyle.Fill

            ' Icon rule: SubTotal gets none, OpenTotal gets the edit symbol, types for which
            ' IsCharge is true get the delete symbol, and the rest get the add symbol. Refresh
            ' repeats this rule.
            If val.ItemType = CaseExpenseItemType.SubTotal Then
                lblValue.Image = Nothing
            ElseIf val.ItemType = CaseExpenseItemType.OpenTotal Then
                lblValue.Image = My.Resources.Symbol_Edit_16
            ElseIf Expenses.IsCharge(val.ItemType) Then
                lblValue.Image = My.Resources.Symbol_Delete_16
            Else
                lblValue.Image = My.Resources.Symbol_Add_16
            End If
            AddHandler lblTitle.Click, AddressOf lbl_Click
            AddHandler lblValue.Click, AddressOf lbl_Click
            ' Every row takes the fixed height of the lblTemp label.
            tblExpenses.RowStyles.Add(New RowStyle(SizeType.Absolute, lblTemp.Height))
            tblExpenses.Controls.Add(lblTitle, 0, i)
            tblExpenses.Controls.Add(lblValue, 1, i)
            i += 1
            If ActWidth < lblValue.Width Then ActWidth = lblValue.Width

        Next
        ActWidth += 5
        ' RowCount is one more than the number of filled rows.
        tblExpenses.RowCount = i + 1
        tblExpenses.ColumnStyles(1).SizeType = SizeType.Percent
        tblExpenses.ColumnStyles(1).Width = 50
        Me.tblExpenses.Invalidate()
    End Sub
    Public Overloads Sub Refresh()
        ActWidth = 0
        MyBase.Refresh()
        ' The loop casts every child to gLabel, which holds because SetExpense adds only gLabels.
        For Each c As gLabel In tblExpenses.Controls
            If Not c.Tag Is Nothing Then
                Dim ItemVal As CaseExpense = c.Tag
                c.Text = String.Format("{0:C}", ItemVal.Value)
                If ItemVal.ItemType = CaseExpenseItemType.SubTotal Then
                    c.Image = Nothing
                ElseIf ItemVal.ItemType = CaseExpenseItemType.OpenTotal Then
                    c.Image = My.Resources.Symbol_Edit_16
                ElseIf Expenses.IsCharge(ItemVal.ItemType) Then
                    c.Image = My.Resources.Symbol_Delete_16
                Else
                    c.Image = My.Resources.Symbol_Add_16
                End If
                If ActWidth < c.Width Then ActWidth = c.Width
            End If
        Next
        ' This width is read according to column 1's current SizeType, which SetExpense sets to
        ' Percent.
        tblExpenses.ColumnStyles(1).Width = ActWidth
    End Sub
    Public Event CaseExpenseClicked(ByVal Expense As CaseExpense)
    Private Sub lbl_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Clicks on title labels carry no Tag, so they raise nothing.
        If sender.tag Is Nothing Then Return
        Dim Expense As CaseExpense = sender.tag
        RaiseEvent CaseExpenseClicked(Expense)
    End Sub


    Public Property Expenses() As CaseExpenseCollection
        Get
            Return m_BillExp
        End Get
        Friend Set(ByVal Value As CaseExpenseCollection)
            ' Unlike SetExpense, the setter ignores Nothing and keeps the current collection and
            ' rows.
            If Value Is Nothing Then
                Exit Property
            End If
            SetExpense(Value)
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
        ' DefaultValue only affects designer serialization, so ShowSubTotal and ShowSalesTax are set
        ' here and ShowNetTotal starts False.
        ShowSubTotal = True
        ShowSalesTax = True
    End Sub

End Class

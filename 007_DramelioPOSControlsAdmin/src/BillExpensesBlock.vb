' Shows a bill's expenses as a single-column stack of clickable labels, one per cash discount,
' item adjustment, discount or finance charge, and raises ExpenseClicked with the expense behind a
' clicked label. SetExpense rebuilds the labels from a BillExpenses collection, and Refresh
' rewrites their text and icons in place. Each label's Tag holds its BillExpense, which both
' Refresh and lbl_Click read back.
Imports Dramelio.Controls
Imports Dramelio.Inventory
Imports Dramelio.POS.UI
Imports Dramelio.Data

Public Class BillExpensesBlock
    ''' <summary>
    ''' Backing store for Expenses; SetExpense assigns it before building labels.
    ''' </summary>
    Private m_BillExp As BillExpenses

    Public Delegate Sub ExpenseClickedEventHandler(ByVal Expense As BillExpense)
    ''' <summary>
    ''' Raised from lbl_Click with the BillExpense stored in the clicked label's Tag.
    ''' </summary>
    Public Event ExpenseClicked As ExpenseClickedEventHandler

    ''' <summary>
    ''' Get/Set the current expenses list.
    ''' </summary>
    ''' <value>A BillExpenses items collection.</value>
    Public Property Expenses() As BillExpenses
        Get
            Return m_BillExp
        End Get
        Friend Set(ByVal Value As BillExpenses)
            ' A Nothing value is ignored here, so the current list and labels stay as they are.
            If Value Is Nothing Then
                Exit Property
            End If

            SetExpense(Value)
        End Set
    End Property

    Public Sub SetExpense(ByVal Value As BillExpenses)
        m_BillExp = Value
        ' Calling SetExpense directly with Nothing clears the field but leaves the existing labels
        ' on screen.
        If Value Is Nothing Then Return

        ' The controls are copied to an array first so they can be disposed after Clear without
        ' iterating the live collection.
        Dim oldControls(tblExpenses.Controls.Count - 1) As Control
        tblExpenses.Controls.CopyTo(oldControls, 0)
        tblExpenses.Controls.Clear()
        For Each oldCtrl As Control In oldControls
            If TypeOf oldCtrl.Tag Is BillExpense Then
                RemoveHandler oldCtrl.Click, AddressOf lbl_Click
                Dim oldLbl As Label = TryCast(oldCtrl, Label)
                ' The image is detached before disposal so the label never holds a disposed image.
                If oldLbl IsNot Nothing AndAlso oldLbl.Image IsNot Nothing Then
                    Dim oldImg As Drawing.Image = oldLbl.Image
                    oldLbl.Image = Nothing
                    oldImg.Dispose()
                End If
                oldCtrl.Dispose()
            End If
        Next
        tblExpenses.RowStyles.Clear()
        Dim ctrlCount As Integer = 0
        For Each Expense As BillExpense In Value
            Select Case Expense.ItemType
                ' Other item types get no label and no row.
                Case BillExpenseItemType.CASH_DISCOUNT, BillExpenseItemType.ITEM_ADJUSTMENT, BillExpenseItemType.DISCOUNT, BillExpenseItemType.FINANCE_CHARGE
                    Dim lbl As New POSLabel
                    With lbl
                        .AutoSize = False
                        .ImageAlign = Drawing.ContentAlignment.MiddleRight
                        .TextAlign = Drawing.ContentAlignment.MiddleLeft
                        .Tag = Expense
                        .Padding = New Padding(0)
                        .Margin = .Padding
                        .TextImageRelation = TextImageRelation.TextBeforeImage
                        ' The value uses the current culture's currency format, e.g. " Shipping:
                        ' $5.00".
                        .Text = " " & Expense.Title & ": " & String.Format("{0:C}", Expense.Value)
                        .Dock = DockStyle.Fill
                        Select Case Expense.ItemType
                            Case BillExpenseItemType.ITEM_ADJUSTMENT
                                .Image = Nothing
                            Case BillExpenseItemType.DISCOUNT
                                .Image = My.Resources.Symbol_Edit_16
                            Case Else
                                ' Expenses already returns Value here because m_BillExp was set at
                                ' the top.
                                If Expenses.IsCharge(Expense.ItemType) Then
                                    .Image = My.Resources.Symbol_Delete_16
                                Else
                                    .Image = My.Resources.Symbol_Add_16
                                End If
                        End Select
                        AddHandler .Click, AddressOf lbl_Click
                        ' Each row gets the fixed height of lblTemp so labels line up evenly.
                        tblExpenses.RowStyles.Add(New RowStyle(SizeType.Absolute, lblTemp.Height))
                        tblExpenses.Controls.Add(lbl, 0, ctrlCount)
                        .Refresh()
                    End With
                    ctrlCount += 1
            End Select
        Next

        ' One row more than there are labels, e.g. 3 labels give RowCount 4, the last row having
        ' no RowStyle.
        tblExpenses.RowCount = ctrlCount + 1
        tblExpenses.Invalidate()
    End Sub

    ''' <summary>
    ''' Hides the base Refresh and also updates each label's text and icon from its expense.
    ''' </summary>
    Public Overloads Sub Refresh()
        MyBase.Refresh()
        Dim expense As BillExpense
        ' Every control in the table must be a Label tagged with a BillExpense, or the loop or
        ' cast fails.
        For Each LBL As Label In tblExpenses.Controls
            expense = DirectCast(LBL.Tag, BillExpense)
            With LBL
                .Text = " " & expense.Title & ": " & String.Format("{0:C}", expense.Value)
                Select Case expense.ItemType
                    Case BillExpenseItemType.ITEM_ADJUSTMENT
                        .Image = Nothing
                    Case BillExpenseItemType.DISCOUNT
                        .Image = My.Resources.Arrow_Down
                    Case Else
                        If Expenses.IsCharge(expense.ItemType) Then
                            .Image = My.Resources.Mins_24
                        Else
                            .Image = My.Resources.Add
                        End If
                End Select
            End With
        Next
    End Sub

    Private Sub lbl_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Late-bound Tag access on sender. The cast fails if the Tag is not a BillExpense.
        Dim Expense As BillExpense = DirectCast(sender.tag, BillExpense)
        RaiseEvent ExpenseClicked(Expense)
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        tblExpenses.ColumnCount = 1
        ' Zero padding and margin keep the labels flush with the table edges.
        tblExpenses.Padding = New Padding(0)
        tblExpenses.Margin = tblExpenses.Padding

    End Sub
End Class

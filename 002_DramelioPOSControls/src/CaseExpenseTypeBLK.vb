' An admin editor for one case expense type, built on BaseAdminControl. Each constructor fills the
' four combo boxes from enums, then assigns ExpType, whose setter binds the object to CEXPTypeBS
' and builds the parent-account label. The base control's cancel, delete, save-and-close and
' save-and-new events map to Delete, Save and disposing the host form. Tables are added through a
' TableLayout picker and removed from the grid.
Imports Dramelio.Order
Imports Dramelio.Catalog
Imports Dramelio.Financial
Imports Dramelio.Financial.Accounts
Imports Dramelio.Order.Expenses
Imports Dramelio.Inventory
Imports Dramelio.Data
Imports Dramelio.POS.UI

Public Class CaseExpenseTypeBLK
    Inherits BaseAdminControl
    ''' <summary>
    ''' Backing field for ExpType; the setter never puts Nothing here.
    ''' </summary>
    Private m_ExpType As Dramelio.Order.Expenses.CaseExpenseType
    Public Property ExpType() As Dramelio.Order.Expenses.CaseExpenseType
        Get
            Return m_ExpType
        End Get
        Set(ByVal value As Dramelio.Order.Expenses.CaseExpenseType)
            ' Assigning Nothing is ignored, so the previous object and its bindings stay in place.
            If value Is Nothing Then
                Exit Property
            End If
            m_ExpType = value
            CEXPTypeBS.DataSource = value
            ' Example: for ID 5 with parent name "Sales", the label reads "Parent Account :Sales"
            ' and then "Account ID: 5" on the next line. With an empty name, the text starts with
            ' a line break before the ID line.
            Me.lblParentAccount.Text = Accountant.GetParentAccountName(value.CaseExpenseTypeID)
            If Me.lblParentAccount.Text <> "" Then
                Me.lblParentAccount.Text = "Parent Account :" & Me.lblParentAccount.Text
            End If
            Me.lblParentAccount.Text &= vbNewLine & "Account ID: " & value.CaseExpenseTypeID

        End Set
    End Property
    Private Sub CaseExpenseTypeBLK_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CacnelChanges
        ' Closes without saving; nothing is written back from here.
        Me.ParentForm.Dispose()
    End Sub
    Private Sub CaseExpenseTypeBLK_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
        Try
            ' Errors are shown to the user, and Cancel is left as passed in.
            Me.ExpType.Delete()
        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Private Sub CaseExpenseTypeBLK_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            ' If Save throws, the form stays open and Cancel = True tells the base control the
            ' save failed.
            SaveME()
            Me.ParentForm.Dispose()
        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
            Cancel = True
        End Try
    End Sub
    Private Sub SaveME()
        ExpType.Save()
    End Sub
    Private Sub CaseExpenseTypeBLK_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        Try
            SaveME()
            Me.ParentForm.Dispose()
            ' The follow-up control uses the parameterless constructor, so it starts as a new
            ' service charge.
            Dim c As New CaseExpenseTypeBLK
            c.ShowControlInForm("New Expense Type", False)
        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        PreLoad()
        ' A new charge starts as a service charge: the type box takes no type 0, and the binding
        ' refused the blank charge.
        Me.ExpType = New Dramelio.Order.Expenses.CaseExpenseType With {.ItemType = CaseExpenseItemType.ServiceCharge}
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub New(ByVal Type As Dramelio.Catalog.CaseExpenseItemType)
        InitializeComponent()
        PreLoad()
        Me.ExpType = New Dramelio.Order.Expenses.CaseExpenseType
        ' ItemType is set after the setter has already bound the object, so the binding is not
        ' rebuilt by this line.
        Me.ExpType.ItemType = Type
    End Sub
    Private Sub PreLoad()
        ' Each combo is filled from its enum before any constructor assigns ExpType.
        CommonPOSTools.GetEnumValues(GetType(CaseExpenseItemType), Me.cboType)
        CommonPOSTools.GetEnumValues(GetType(CalculationType), Me.cboCalcType)
        CommonPOSTools.GetEnumValues(GetType(CalculationFromType), Me.cboCalcFrom)
        CommonPOSTools.GetEnumValues(GetType(ApplyTableType), Me.cboApplyTo)
    End Sub
    Public Sub New(ByVal ExpenseID As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        PreLoad()
        ' Loads the existing expense type whose ID is given.
        Me.ExpType = New Dramelio.Order.Expenses.CaseExpenseType(ExpenseID)
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub cboCalcFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCalcFrom.SelectedIndexChanged

    End Sub
    Private Sub AddTable(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnAddTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTable.Click
        Dim l As New TableLayout
        l.Mode = LayoutMode.SelectTable
        l.ShowInForm()
        ' The picker's SelectedTableID is treated as a choice only when it is above zero; zero or
        ' less adds nothing.
        If l.SelectedTableID > 0 Then
            ExpType.Tables.Add(l.SelectedTableID)
            ' Refreshes the tables grid so the added ID appears.
            TablesBindingSource.ResetBindings(False)
        End If
    End Sub

    Private Sub btnRemoveTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTable.Click
        For Each dgr As DataGridViewRow In GVTABLES.SelectedRows
            ' The grid row index is used as the position in Tables, and Exit For limits each click
            ' to the first selected row.
            ExpType.Tables.RemoveAt(dgr.Index)
            Exit For
        Next
        Me.CEXPTypeBS.ResetBindings(False)
    End Sub

    Private Sub cboApplyTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboApplyTo.SelectedIndexChanged
        ' SelectedItem is parsed as an enum member name; ApplyToSpecficGroups hides the tables
        ' grid and any other value shows it.
        Dim applyTo As ApplyTableType = System.Enum.Parse(GetType(ApplyTableType), cboApplyTo.SelectedItem)
        If applyTo = ApplyTableType.ApplyToSpecficGroups Then
            Me.GVTABLES.Visible = False
        Else
            Me.GVTABLES.Visible = True
        End If
    End Sub
End Class

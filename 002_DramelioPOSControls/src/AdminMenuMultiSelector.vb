' A Windows Forms control that lets the user check several categories in a checked list and
' reports their IDs. On load it fills the list with the categories plus a leading "[All]" entry,
' and the ItemCheck handler keeps that entry in step with the others. The layout properties store
' no flags of their own: they resize a table row or column and read that size back. When the bound
' current line item changes, the control raises LineItemSelectionChanged.
Imports Dramelio.Catalog
Imports Dramelio.Common.Services

Public Class AdminMenuMultiSelector

    Public Event LineItemSelectionChanged(ByVal sender As Object, ByVal e As LineItem)
    Public Event CategorySelectionChanged(ByVal sender As Object, ByVal e As Category)

    Private m_HideLineItem As Boolean = True
    Private m_ShowUOM As Boolean = False

    Private Sub AdminMenuSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ConnectionString = "" Then Exit Sub

        Dim cats As New CategoriesCollection
        cats.LoadLight("", "Name")

        Dim allCategory As New Category
        allCategory.Name = "[All]"
        ' The made-up "[All]" entry must stay at index 0, because SelectedCategoryIDs and the
        ' ItemCheck handler find it by that position.
        cats.Insert(0, allCategory)

        For Each cat As Category In cats
            cboCategory.Items.Add(cat)
        Next
        BindLineItems()

    End Sub

    Private Sub BindLineItems()
        If HideLineItem Then
        Else
        End If
    End Sub

    <System.ComponentModel.DefaultValue(True)> _
    Public Property HideLineItem() As Boolean
        Get
            ' The row height itself is the state: 0 reads as hidden, and any other height, such as
            ' the setter's 24, reads as shown.
            Return IIf(TableLayoutPanel1.RowStyles(1).Height = 0, True, False)
        End Get
        Set(ByVal Value As Boolean)
            TableLayoutPanel1.RowStyles(1).Height = IIf(Value = True, 0, 24)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
Public Property ShowUOM() As Boolean
        Get
            Return IIf(TableLayoutPanel1.ColumnStyles(2).Width = 0, False, True)
        End Get
        Set(ByVal Value As Boolean)
            lblUOM.Visible = Value
            ' Column width 40 shows the unit column, and the getter treats width 0 as not shown.
            TableLayoutPanel1.ColumnStyles(2).Width = IIf(Value = True, 40, 0)
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
   Public ReadOnly Property SelectedCategoryIDs() As Integer()
        Get
            Dim categoryIDs As New ArrayList
            For Each c As Category In cboCategory.CheckedItems
                ' The "[All]" entry is skipped by reference, so checking only it returns an empty
                ' array.
                If c IsNot cboCategory.Items(0) Then categoryIDs.Add(c.CategoryID)
            Next
            ' If "[All]" and categories 3 and 7 are checked, the result is {3, 7}.
            Return categoryIDs.ToArray(GetType(Integer))
        End Get
    End Property

    Private Sub ItemsBindingSource_CurrentItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemsBindingSource.CurrentItemChanged
        Dim li As LineItem = ItemsBindingSource.Current
        If li Is Nothing Then Exit Sub
        If ShowUOM Then
            lblUOM.Text = li.UOM.UnitMeaserTypeName
        End If
        RaiseEvent LineItemSelectionChanged(sender, li)
    End Sub

    Dim busy As Boolean

    Private Sub cboCategory_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles cboCategory.ItemCheck
        ' SetItemChecked below raises ItemCheck again, so the busy flag makes those nested calls
        ' return at once.
        If busy Then Exit Sub
        Try
            busy = True
            cboCategory.Enabled = False
            ' If all then select all

            If e.Index = 0 And e.NewValue = CheckState.Checked Then
                For n As Integer = 1 To cboCategory.Items.Count - 1
                    cboCategory.SetItemChecked(n, True)
                Next
            ElseIf e.Index <> 0 AndAlso e.NewValue = CheckState.Unchecked Then
                cboCategory.SetItemChecked(0, False)
            End If
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            ' Finally re-enables the list and clears busy even after an error has been shown.
            cboCategory.Enabled = True
            busy = False
        End Try

    End Sub

    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged

    End Sub

End Class

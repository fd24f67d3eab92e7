' Edits one catalog category inside an admin edit control. The Category setter binds the object to
' the binding source, selects the matching status and type entries in the combos, and points the
' preview at it. Both constructors fill the combos through LoadCbos before the first Category is
' assigned, so the setter has items to search. The save handlers read the combo text back through
' case-insensitive Enum.Parse and persist the category. Failures in delete or save-and-close set
' Cancel and show the exception.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI
Imports Dramelio.Data

Public Class CategoryBlock
    Inherits Dramelio.POS.Controls.BaseAdminEditControl


    Private m_Category As Catalog.Category
    Public Property Category() As Catalog.Category
        Get
            Return m_Category
        End Get
        Set(ByVal value As Catalog.Category)
            ' A Nothing value leaves the current category and every control unchanged.
            If (value Is Nothing) Then Exit Property
            Me.m_Category = value

            Me.CategoryBS.DataSource = value
            Dim i As Integer = 0
            ' Status items are the enum values themselves. If none equals value.Status, the
            ' previous selection stays.
            For i = 0 To cboCatStatus.Items.Count - 1
                If (cboCatStatus.Items.Item(i) = value.Status) Then
                    cboCatStatus.SelectedIndex = i
                    Exit For
                End If
            Next
            Dim u As Integer
            For u = 0 To cboType.Items.Count - 1
                ' Type items are compared with the type's name as text, not with the enum value.
                If (cboType.Items.Item(u) = value.Type.ToString) Then
                    cboType.SelectedIndex = u
                    Exit For
                End If
            Next


            Me.ObjectPreview1.OriginalRdbutton = New ItemButton

            Me.ObjectPreview1.PreviewTitle = value.Name
            Me.ObjectPreview1.CurrentObject = value
            ' Keeps the base control's item ID equal to the category's ID.
            Me.ObjectItemID = value.CategoryID
        End Set


    End Property

    Private Sub CategoryBlock_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
        Try
            ' The filter is built from the ID, so ID 7 gives " ID = 7".
            Me.Category.Delete(" ID = " & Me.Category.CategoryID)
        Catch ex As Exception
            Cancel = True
            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub activateme(ByVal sender As Object, ByVal e As System.EventArgs)
        txtCategoryName.Focus()
    End Sub

    Private Sub me_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveNew

        ' Parse ignores case and throws if the combo text names no member of the enum.
        Me.Category.Type = [Enum].Parse(GetType(Catalog.CategoryType), Me.cboType.Text, True)
        Me.Category.Status = [Enum].Parse(GetType(Common.ObjectStatus), Me.cboCatStatus.Text, True)
        Me.Category.Save()

        ' Assigning a fresh category through the setter clears the bound fields for the next
        ' entry.
        Me.Category = New Catalog.Category

    End Sub

    Private Sub CancelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CacnelChanges
        ' Cancelling closes the editor by disposing its hosting form.
        Me.ParentForm.Dispose()

    End Sub
    Private Sub LoadCbos()
        Dim citems As New Catalog.ItemsCollection
        citems.Load()

        ' A kind named several times (the menu, the bought items) is offered once.
        cboType.Items.AddRange(CommonPOSTools.GetEnumValues(GetType(Catalog.CategoryType)).Distinct().ToArray())

        ' Each status appears as its member name, which is the text Parse reads back on save.
        For i As Integer = 0 To [Enum].GetValues(GetType(Common.ObjectStatus)).Length - 1
            Me.cboCatStatus.Items.Add([Enum].GetValues(GetType(Common.ObjectStatus))(i))
        Next


        Me.ShowDelete = True
        Me.ForeColor = Drawing.Color.White
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadCbos()

        ' This goes through the property rather than the field, so the setter's binding runs, and
        ' the combos are already filled.
        Category = New Catalog.Category

    End Sub
    Public Sub New(ByVal CategoryID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadCbos()

        Category = New Catalog.Category(CategoryID)

    End Sub

    Private Sub CategoryBlock_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try


            Me.Category.Type = [Enum].Parse(GetType(Catalog.CategoryType), Me.cboType.Text, True)
            Me.Category.Name = Me.txtCategoryName.Text
            Me.Category.Status = [Enum].Parse(GetType(Common.ObjectStatus), Me.cboCatStatus.Text, True)
            Me.Category.Code = Me.txtCategoryCode.Text

            ' A conversion failure here, like any error from Save, ends in the Catch below.
            Me.Category.SortOrder = Convert.ToInt32(Me.TextBox1.Value)

            Me.Category.Save()


            If Me.ParentForm.IsMdiChild Then
            Else
            End If


            Return

        Catch ex As Exception
            ' Cancel tells the base control that the save did not complete.
            Cancel = True
            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub

    Private Sub CategoryBlock_ObjectItemIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ObjectItemIDChanged
        ' A new item ID reloads the category by that ID through the setter.
        Me.Category = New Catalog.Category(Me.ObjectItemID)
    End Sub
End Class

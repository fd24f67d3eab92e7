''' <summary>
''' The recipe selector of a modifier option: it adds to and removes from the recipe lines of the
''' sub-item that its ItemOptionEditBlock edits.
''' </summary>
Public Class InventorySubItemReciepesSelector
    Inherits InventoryRecieptSelector

    Public Shadows Property ParentEditor() As ItemOptionEditBlock

    Protected Overrides ReadOnly Property Reciepts() As Object
        Get
            Return ParentEditor.CurrentSubItem.Reciepts
        End Get
    End Property
End Class

''' <summary>
''' A menu category button: its category, colours, name and image, and the clicks it raises for
''' the category and for the items it lists.
''' </summary>
Public Interface ICategoryButton
    Event CategoryClicked(ByVal sender As Control, ByVal CatID As Int32)
    Event CategoryClicking(ByVal sender As Control, ByVal CatID As Int32)
    Event LineItem_Clicked(ByVal sender As Object, ByVal ItemID As Int32)
    Property CategoryBackColor() As Int32
    Property CategoryForeColor() As Int32
    Property CategoryName() As String
    Property CategoryID() As Int32
    Property CategoryImage() As Image
End Interface

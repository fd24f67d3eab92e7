Public Enum LayoutMode
    Normal = 0
    Admin = 1
    Selection = 2
    Customizing = 3
    ''' <summary>
    ''' Implicitly 4, so an uninitialized LayoutMode is Normal, not NotSet.
    ''' </summary>
    NotSet
    ExtraPanelMode
    Assign
    View
    Manage
    Items
    Item
    Grid
    tbl
    Tools
    ChooseOnly
    MenusOnly
    KeyboardSelector
    Customer
    CustomerPicker
    Catgories
    Custom
    Action
    Save
    NotAssigned
    Transaction
    None
    RowFirst
    ''' <summary>
    ''' Names the table and menu screens use for the values above: a table layout in Normal mode
    ''' opens checks, in Selection mode reports the picked table, in Admin mode edits tables; the
    ''' order header's extra mode is the menu selector's tools panel.
    ''' </summary>
    UseTable = Normal
    SelectTables = Selection
    SelectTable = Selection
    [Select] = Selection
    Move = Selection
    ManageTables = Admin
    EditMode = Admin
    ExtraMode = Tools
End Enum

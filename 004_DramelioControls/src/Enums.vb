''' <summary>
''' Values are explicit, so reordering members keeps their numbers. An unset field of this type
''' holds 0, which is NullRenderer, not DefaultRenderer.
''' </summary>
Public Enum ButtonRenderType
    DefaultRenderer = -1
    NullRenderer = 0
    Faded = 1
    FadedRounded = 2
End Enum

Public Enum ControlShapeType
    Square = 0
    Crycle = 1
    Diagnoal = 2
End Enum

Public Enum FadedColorStyle
    None = 0
    StyleBlack = 1
    StyleBlue = 2
    StyleWhite = 3
    Style1 = 4
    Style2 = 5
    Style3 = 6
    StyleTitleLabel = 7
    SlateGrayTitle = 8
    SlateGrayButton = 9
    LoginForm = 10
    Green = 11
    Red = 12
    SimpleBlack = 13
End Enum

Public Enum WeltevelControlType
    None = 0
    TextBOX = 1
    ComobBox = 2
    CheckBox = 3
    DateTimePicker = 4
    Numeric = 5
    Time = 6
    MultiColumnCombo = 7
End Enum

Public Enum ScrollPanelControlType
    RadioButtons = 0
    Buttons = 1
    Labels = 2
End Enum

''' <summary>
''' Normal is 0, so an unset field of this type means Normal. The same holds for
''' TextBoxRenderType.
''' </summary>
Public Enum SelectionBoxRenderType
    Normal = 0
    Faded = 1
    FadedRounded = 2
End Enum

Public Enum Sorting
    None = 0
    Ascending = 1
    Descending = 2
End Enum

Public Enum StringFormatType
    None = 0
    Phone = 1
    Email = 2
    Custom = 3
    Money = 4
    DoubleNumber = 5
End Enum

Public Enum TextBoxRenderType
    Normal = 0
    Faded = 1
    FadedRounded = 2
End Enum

''' <summary>
''' Supplies the fallback theme. DefaultStyle and SelectedColor are created as the object is built,
''' and then the constructor fills their background, lighter end background and text colors from
''' basePOSPreferences, stored as ARGB integers through ToArgb. CriticalButton, RegularButton,
''' OkButton, NavigationButton, AdminStyle, Name and DefaultFont are left as Nothing, so callers
''' must set them or check for Nothing before use.
''' </summary>
Public Class DefaultTheme
    Implements ITheme

    Public Sub New()
        Me.DefaultStyle.Background = basePOSPreferences.DefaultBackColor.ToArgb
        Me.DefaultStyle.BackgroundEnd = basePOSPreferences.DefaultLighterBackColor.ToArgb
        Me.DefaultStyle.ForeColor = basePOSPreferences.DefaultForeColor.ToArgb

        Me.SelectedColor.Background = basePOSPreferences.DefaultSelBackColor.ToArgb
        Me.SelectedColor.BackgroundEnd = basePOSPreferences.DefaultSelLighterBackColor.ToArgb
        Me.SelectedColor.ForeColor = basePOSPreferences.DefaultSelForeColor.ToArgb
    End Sub

    Public Property CriticalButton As ThemeColorStyle Implements ITheme.CriticalButton
    Public Property DefaultStyle As New ThemeColorStyle Implements ITheme.DefaultStyle
    Public Property Name As String Implements ITheme.Name
    Public Property NavigationButton As ThemeColorStyle Implements ITheme.NavigationButton
    Public Property OkButton As ThemeColorStyle Implements ITheme.OkButton
    Public Property RegularButton As ThemeColorStyle Implements ITheme.RegularButton
    Public Property AdminStyle As ThemeColorStyle Implements ITheme.AdminStyle
    Public Property SelectedColor As New ThemeColorStyle Implements ITheme.SelectedColor
    Public Property DefaultFont As System.Drawing.Font Implements ITheme.DefaultFont
End Class

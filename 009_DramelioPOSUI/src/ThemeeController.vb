' Holds theme data keyed by lowercased object key and property name, and exposes one shared
' current theme. CurrentTheme creates that instance on first use and loads the theme name saved in
' settings. GetThemes lists the theme files beside the executable, and lookups go through
' GetThemeObject and GetValue over the List dictionary. ThemeObject groups a named set of
' ThemeObjectProperty name/value strings.
Imports Dramelio.Common
Imports System.IO
Imports System.Windows.Forms
Imports Dramelio.Data
Public Class ThemeController

    Private innerList As New Dictionary(Of String, ThemeObject)
    Public ReadOnly Property List() As Dictionary(Of String, ThemeObject)
        Get
            Return innerList
        End Get
    End Property
    'Path in wich Themes exists
    Private Const ThemesPath As String = "Themes"
    ''getActive theme
    Private Shared m_CurrentTheme As ThemeController
    Private themeTb As New DataTable("Theme")
    Private objectsTB As New DataTable("ThemeObjects")
    ''' <summary>
    ''' Clears both tables' columns before adding, so repeating the call rebuilds the schema instead
    ''' of failing on duplicate column names; every column holds strings.
    ''' </summary>
    Private Sub InitiTables()
        themeTb.Columns.Clear()
        objectsTB.Columns.Clear()
        Dim imgPath As New DataColumn("ImagePath", GetType(String))
        Dim IncludePath As New DataColumn("IncludePath", GetType(String))
        themeTb.Columns.AddRange( _
         New DataColumn() {imgPath, IncludePath})

        Dim objectKey As New DataColumn("ObjectKey", GetType(String))
        Dim objectproperty As New DataColumn("ObjectProperty", GetType(String))
        Dim objectPropertyValue As New DataColumn("ObjectPropertyValue", GetType(String))

        objectsTB.Columns.AddRange( _
         New DataColumn() {objectKey, objectproperty, objectPropertyValue})

    End Sub
    Public Sub New()
    End Sub
    Public Sub New(ByVal ThemeName As String)
        Load(ThemeName)
    End Sub

    ''' <summary>
    ''' get ok theme from files saved in system
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetThemes() As Array
        Dim directoryInfo As DirectoryInfo = _
        New DirectoryInfo(Application.StartupPath & "\" & ThemesPath)

        ' Only *.gaThem files directly inside the Themes folder are taken, and only their names
        ' are kept, without the path.
        Dim fileInfoArray() As System.IO.FileInfo = _
        directoryInfo.GetFiles("*.gaThem", System.IO.SearchOption.TopDirectoryOnly)
        ' VB sizes arrays by upper bound, so with 3 theme files this holds 4 slots (0 to 3) and
        ' the last one stays Nothing.
        Dim tmparray(fileInfoArray.Length) As String
        For x As Integer = 0 To fileInfoArray.Length - 1
            tmparray.SetValue(fileInfoArray(x).Name, x)
        Next
        Return tmparray
    End Function

    ''' <summary>
    ''' Load Theme By its name
    ''' </summary>
    ''' <param name="ThemeName">the file name of theme</param>
    ''' <remarks></remarks>
    Public Sub Load(ByVal ThemeName As String)
        Dim themeFilePath As String = Application.StartupPath & "\" & ThemesPath & "\" & ThemeName
        If Not IO.File.Exists(themeFilePath) Then
        Else
            Try
                Dim fl As New IO.FileStream(themeFilePath, IO.FileMode.Open)

                fl.Close()

            Catch ex As Exception

            End Try

        End If
    End Sub

    Public Function GetThemeObject(ByVal ObjectKey As String) As ThemeObject
        ' Keys are matched lowercased and trimmed, so " Button " and "button" find the same entry;
        ' a Nothing key throws here.
        ObjectKey = ObjectKey.ToLower.Trim
        Dim result As ThemeObject
        If Not Me.List.ContainsKey(ObjectKey) Then
            ' ThemeObject is a structure, so a missing key returns a default instance with Name
            ' Nothing, not Nothing itself.
            Return result
        Else
            result = Me.List(ObjectKey)
            Return result
        End If
    End Function

    Public Function GetValue(ByVal ObjectKey As String, ByVal PropertyName As String)
        ' A Nothing property name is treated as empty, then lowercased and trimmed to match the
        ' stored property keys.
        PropertyName = If(PropertyName, String.Empty).ToLower.Trim
        Dim foundObject As Object = GetThemeObject(ObjectKey)
        If foundObject Is Nothing Then Return Nothing
        Dim tmpThemeObject As ThemeObject = GetThemeObject(ObjectKey)

        If Not tmpThemeObject.Properites.ContainsKey(PropertyName) Then Return Nothing
        Dim tmpThemeProperty As ThemeObjectProperty = tmpThemeObject.Properites(PropertyName)
        ' Returns the stored string, or Nothing when the object has no such property.
        Return tmpThemeProperty.PropertyValue
    End Function

    Public Shared ReadOnly Property CurrentTheme() As ThemeController
        Get
            ' Created once and cached in a shared field; later reads return the same instance
            ' without reading the setting again.
            If m_CurrentTheme Is Nothing Then
                m_CurrentTheme = New ThemeController
                Dim themeName As Object
                If Dramelio.Common.Services.IsWindows Then
                    ' On Windows the saved name comes from the per-user VB settings store under
                    ' the product name, section Themes; the empty default means no theme is
                    ' loaded.
                    themeName = GetSetting(Application.ProductName, ThemesPath, "SelectedThemeName", "")
                    If themeName <> "" Then
                        m_CurrentTheme.Load(themeName)
                    End If
                Else
                    ' On other platforms the name is read as a text preference for the current
                    ' company, again with an empty default.
                    themeName = ((Dramelio.Data.Common.PrefItem.getValue("SelectedThemeName", GADataType.Text, Services.CurrentCompanyID, "")).Value).ToString()
                    If themeName <> "" Then
                        m_CurrentTheme.Load(themeName)
                    End If
                End If
            End If
            Return m_CurrentTheme
        End Get
    End Property
    Public Shared Sub ApplyTheme(ByVal Control As IThemeObject)
        Try

        Catch ex As Exception

        End Try
        ''ApplyTheme
    End Sub
End Class
Public Structure ThemeObject
    Public Name As String
    Private m_prop As Dictionary(Of String, ThemeObjectProperty)
    ''Object Key,Property Name(Propertyname,PropertyValue as String)

    Public Property Properites() As Dictionary(Of String, ThemeObjectProperty)
        Get
            ' Because ThemeObject is a structure, the dictionary created here is kept only in the
            ' instance the getter runs on; a copy taken earlier still holds Nothing.
            If m_prop Is Nothing Then
                m_prop = New Dictionary(Of String, ThemeObjectProperty)
            End If
            Return m_prop
        End Get
        Set(ByVal value As Dictionary(Of String, ThemeObjectProperty))
            m_prop = value
        End Set
    End Property

End Structure
Public Structure ThemeObjectProperty
    Private m_propertyName As String
    Private m_propertyValue As String

    Public Property PropertyName() As String
        Get
            Return m_propertyName
        End Get
        Set(ByVal value As String)
            m_propertyName = value
        End Set
    End Property

    Public Property PropertyValue() As String
        Get
            Return m_propertyValue
        End Get
        Set(ByVal value As String)
            m_propertyValue = value
        End Set
    End Property
End Structure

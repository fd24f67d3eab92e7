Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel


Public Class PageItems
    Inherits System.Collections.CollectionBase

    ''' <summary>
    ''' Button must be a ToolStripButton or Nothing. Any other ToolStripItem makes the CType throw
    ''' before anything is added. Duplicate pages or buttons are not rejected.
    ''' </summary>
    Public Sub Add(ByVal P As WeltevelPage, ByVal Button As ToolStripItem)
        Dim FP As New FormalPage
        FP.Page = P
        FP.NavButton = CType(Button, ToolStripButton)
        List.Add(FP)
    End Sub

    Public Sub Remove(ByVal P As WeltevelPage)
        ' Returning right after the removal is required, because changing the list inside a For
        ' Each invalidates the enumerator and the next step of the loop would throw. Only the
        ' first entry whose page is the same reference is removed.
        For Each tp As FormalPage In Me
            If tp.Page Is P Then
                List.Remove(tp)
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches by reference, like the page overload. Only the first entry with this button is
    ''' removed, and the early Return keeps the loop from stepping on after the list has changed.
    ''' </summary>
    Public Sub Remove(ByVal NavButton As ToolStripButton)
        For Each tp As FormalPage In Me
            If tp.NavButton Is NavButton Then
                List.Remove(tp)
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Index is checked by the inner list, so an out-of-range index throws instead of returning
    ''' Nothing.
    ''' </summary>
    Default Public ReadOnly Property Items(ByVal Index As Integer) As WeltevelPage
        Get
            Dim tp As FormalPage = CType(List.Item(Index), FormalPage)
            Return tp.Page
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing when no entry holds this exact button reference. Callers must check for that
    ''' case.
    ''' </summary>
    Default Public ReadOnly Property Items(ByVal NavButton As ToolStripButton) As WeltevelPage
        Get
            For Each tp As FormalPage In List
                If tp.NavButton Is NavButton Then
                    Return tp.Page
                End If
            Next
            Return Nothing
        End Get
    End Property


    ''' <summary>
    ''' Builds a new ArrayList on every call. Adding to or removing from the result does not change
    ''' this collection, and repeated calls in a loop each copy the whole list.
    ''' </summary>
    Public ReadOnly Property Pages() As ArrayList
        Get
            Dim ls As New ArrayList
            For Each tp As FormalPage In List
                ls.Add(tp.Page)
            Next
            Return ls
        End Get
    End Property

 
End Class
Friend Module GlobalFunctions
    Public FBrowse As New frmBrowsing
End Module
Friend Module GeneralFunctions
    ''' <summary>
    ''' Maps one typed character to a Keys value. Input that is longer than one character after
    ''' trimming, empty, Nothing or unparsable gives Keys.None and never throws.
    ''' </summary>
    Public Function GetKyesEnumValue(ByVal value As String) As Keys
        Try
            value = value.Trim

            If value.Length > 1 Then Return Keys.None
            ' Lowercasing has no effect on the punctuation cases below. Letters still reach
            ' Enum.Parse through value.ToUpper, so "a" and "A" both give Keys.A.
            Dim mValue = value.ToLower.Trim
            Select Case mValue
                Case ";"
                    Return Keys.OemSemicolon
                Case ","
                    Return Keys.Oemcomma
                Case "/"
                    Return Keys.OemQuestion
                Case "\"
                    Return Keys.OemBackslash
                Case "."
                    Return Keys.OemPeriod
                Case "]"
                    Return Keys.OemCloseBrackets
                Case "["
                    Return Keys.OemOpenBrackets
                ' Maps to Oemplus, the physical key that carries '=' on US layouts, since Keys has
                ' no separate member for '='.
                Case "="
                    Return Keys.Oemplus
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    Return CType([Enum].Parse(GetType(Keys), "D" & mValue, True), Keys)
                Case Else
                    ' An empty string after Trim reaches this line and makes Enum.Parse throw
                    ' ArgumentException. The Catch below turns that into Keys.None.
                    Return CType([Enum].Parse(GetType(Keys), value.ToUpper, True), Keys)
            End Select

         
        Catch ex As Exception

        End Try
        ' Keys is an enum, so Nothing here is 0, which is Keys.None. Every failure path ends here.
        Return Nothing

    End Function

    ''' <summary>
    ''' Module-level state shared by every caller. It only reflects mouse events whose handlers were
    ''' wired to GlobalMouseDown and GlobalMouseUp.
    ''' </summary>
    Private m_IsMouseDown As Boolean
    Public ReadOnly Property IsMouseDown() As Boolean
        Get
            Return m_IsMouseDown
        End Get

    End Property
    Public Sub GlobalMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        m_IsMouseDown = True
        Console.WriteLine("down")
    End Sub
    Public Sub GlobalMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        m_IsMouseDown = False
        Console.WriteLine("UP")
    End Sub
    ''' <summary>
    ''' Keeps digits, other Unicode numeric characters and '.', and drops everything else, including
    ''' '-' and ','. For example, "$1,234.50" becomes "1234.50" and gives 1234.5, and "-5" gives 5.
    ''' RawData must not be Nothing, because ToCharArray runs outside any Try.
    ''' </summary>
    Public Function GetNumOnly(ByVal RawData As String) As Double
        Dim tmp As String
        Dim ca As Char() = RawData.ToCharArray
        For i = 0 To ca.Length - 1
            If Char.IsDigit(ca(i)) Then
                tmp &= ca(i)
            ElseIf Char.IsNumber(ca(i)) Then
                tmp &= ca(i)
            ElseIf Char.IsPunctuation(ca(i)) Then
                Select Case ca(i)
                    Case "."c
                        tmp &= ca(i)
                End Select
            End If
        Next
        ' Val reads '.' as the decimal point whatever the culture, and it stops at the first
        ' character it cannot use. "1.2.3" gives 1.2. If nothing was kept, tmp is still Nothing
        ' and Val returns 0.
        Return Val(tmp)
    End Function
    Public Function GetNumString(ByVal RawData As String) As String
        Return GetNumString(RawData, "NeN")
    End Function
    ''' <summary>
    ''' Format "NeN" returns the raw digit string unchanged. Any other value is passed to
    ''' Double.ToString, which uses the current culture. For example, "Rs 1,250.5" with "0.00" gives
    ''' "1250.50" where '.' is the decimal separator. Text with no digits gives "" when unformatted
    ''' and a formatted 0 otherwise.
    ''' </summary>
    Public Function GetNumString(ByVal RawData As String, ByVal Format As String) As String
        Dim tmp As String = ""
        Dim ca As Char() = RawData.ToCharArray
        For i = 0 To ca.Length - 1
            If Char.IsDigit(ca(i)) Then
                tmp &= ca(i)
            ElseIf Char.IsPunctuation(ca(i)) Then
                Select Case ca(i)
                    Case "."c
                        tmp &= ca(i)
                        ' A trailing '.' gets a "0" after it, so "12." returns "12.0" rather than
                        ' ending in a bare separator.
                        If i = ca.Length - 1 Then
                            tmp &= "0"
                        End If
                End Select
            End If
        Next
        ' The comparison is case-sensitive, so only the exact "NeN" skips formatting.
        If Not Format = "NeN" Then
            Dim db As Double = Val(tmp)
            tmp = db.ToString(Format)
        End If
        Return tmp
    End Function

    Private HooksStarted As Boolean = False

End Module
Namespace My.Resources
'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module Resources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            ' Creates the manager once and caches it for all later lookups.
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                ' The base name must match the embedded resource name in this assembly. Otherwise
                ' GetObject throws MissingManifestResourceException.
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Dramelio.Controls.Resources", GetType(Resources).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            ' Nothing means lookups use the current thread's CurrentUICulture.
            resourceCulture = value
        End Set
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Add() As System.Drawing.Bitmap
        Get
            ' GetObject returns Nothing for an unknown name, so this property and the ones after
            ' it return Nothing rather than throw when an image is missing.
            Dim obj As Object = ResourceManager.GetObject("Add", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrow_add_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrow_add_32", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrow_add_48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrow_add_48", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrow_fav_24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrow_fav_24", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrow_solid_down_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrow_solid_down_32", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrow_solid_left_16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrow_solid_left_16", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrow_solid_left_24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrow_solid_left_24", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrow_solid_left_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrow_solid_left_32", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrows_arrow_solid_right_16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrows_arrow_solid_right_16", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrows_arrow_solid_right_24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrows_arrow_solid_right_24", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrows_arrow_solid_right_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrows_arrow_solid_right_32", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property arrows_arrow_solid_up_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("arrows_arrow_solid_up_32", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property BackSpace_24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("BackSpace_24", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property BackSpace_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("BackSpace_32", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property BackSpace_48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("BackSpace_48", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property CheckBox() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("CheckBox", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property CheckedImg() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("CheckedImg", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Clean_Up_Delete_24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Clean_Up_Delete_24", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Clean_Up_Delete_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Clean_Up_Delete_32", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Clean_Up_Delete_48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Clean_Up_Delete_48", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Close() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Close", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Close_16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Close_16", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Collapse() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Collapse", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Collapse_Left_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Collapse_Left_32", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Collapse_Left_48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Collapse_Left_48", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Collapse_Right_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Collapse_Right_32", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Collapse_Right_48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Collapse_Right_48", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Computer_Speaker_Black() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Computer_Speaker_Black", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Configuration() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Configuration", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property excel_icon_16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("excel_icon_16", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Expand() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Expand", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property FastPanel() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("FastPanel", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property WeltevelListView() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("WeltevelListView", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property WeltevelTabPages() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("WeltevelTabPages", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property MDIArrowDown() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("MDIArrowDown", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property MDIArrowLeft() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("MDIArrowLeft", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property MDIArrowRight() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("MDIArrowRight", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Mins_24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Mins_24", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property RadAjaxLoadingImage() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("RadAjaxLoadingImage", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property RadioCheck() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("RadioCheck", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property ScrolloerArrow() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ScrolloerArrow", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property ScrolloerArrowVertical() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ScrolloerArrowVertical", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
End Module
End Namespace
Namespace My
<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    ''' <summary>
    ''' Synchronized wraps the instance so that access to settings values is thread-safe. Every
    ''' caller shares this one instance through Default.
    ''' </summary>
    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' The value is user-scoped, so a change persists per user only after Save is called. The
    ''' default "0, 0" converts to a Point at the origin.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
    Public Property ColEditorLocation() As Global.System.Drawing.Point
        Get
            Return CType(Me("ColEditorLocation"), Global.System.Drawing.Point)
        End Get
        Set(ByVal value As Global.System.Drawing.Point)
            Me("ColEditorLocation") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property IsColEditorMaximised() As Boolean
        Get
            Return CType(Me("IsColEditorMaximised"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("IsColEditorMaximised") = value
        End Set
    End Property

    ''' <summary>
    ''' The default "0, 0" converts to a zero Size until a value has been saved.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
    Public Property ColEditorSize() As Global.System.Drawing.Size
        Get
            Return CType(Me("ColEditorSize"), Global.System.Drawing.Size)
        End Get
        Set(ByVal value As Global.System.Drawing.Size)
            Me("ColEditorSize") = value
        End Set
    End Property
End Class
End Namespace

Namespace My
<Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
Friend Module MySettingsProperty

    <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
    Friend ReadOnly Property Settings() As Global.Dramelio.Controls.My.MySettings
        Get
            Return Global.Dramelio.Controls.My.MySettings.Default
        End Get
    End Property
End Module
End Namespace
Public Module ISynchronizeInvokeExtensions


    ''' <summary>
    ''' Executes the given Action on the thread that created this Control's underlying window handle.
    ''' It is an error to invoke a method from the wrong thread, particularly when updating the user 
    ''' interface, where failing to invoke onto the main UI thread can have occasionally negative effects.
    ''' This can be avoided by coding to check InvokeRequired before doing a regular call, and if true
    ''' calling AsyncInvoke/Invoke, but this can be tedious.
    ''' </summary>
    ''' <typeparam name="T">This generic is automatically inferred at compiletime</typeparam>
    ''' <param name="this">The object on which to invoke</param>
    ''' <param name="action">Action to run on main UI thread</param>
    <System.Runtime.CompilerServices.Extension()> Public Sub InvokeEx(Of T As ISynchronizeInvoke)(ByVal this As T, ByVal action As Action(Of T))
        ' For a Control whose handle has not been created, InvokeRequired is False, so the action
        ' runs on the calling thread.
        If this.InvokeRequired Then
            ' Invoke blocks until the action has run on the owning thread. The target is passed as
            ' the action's only argument, and exceptions thrown by the action reach the caller.
            this.Invoke(action, New Object() {this})
        Else
            action(this)
        End If
    End Sub

    ''' <summary>
    ''' Executes the given Action made async on the thread that created this Control's underlying window handle.
    ''' It is an error to invoke a method from the wrong thread, particularly when updating the user 
    ''' interface, where failing to invoke onto the main UI thread can have occasionally negative effects.
    ''' This can be avoided by coding to check InvokeRequired before doing a regular call, and if true
    ''' calling AsyncInvoke, but this can be tedious.
    ''' </summary>
    ''' <typeparam name="T">This generic is automatically inferred at compiletime</typeparam>
    ''' <param name="this">The object on which to invoke</param>
    ''' <param name="action">Action to run on main UI thread</param>
    Public Sub BeginInvokeEx(Of T As ISynchronizeInvoke)(ByVal this As T, ByVal action As Action(Of T))
        ' When no marshalling is needed, the action runs synchronously right here. Callers must
        ' not assume it is always deferred.
        If this.InvokeRequired Then
            ' Returns without waiting. Any exception from the action is raised on the owning
            ' thread, not on the caller's thread.
            this.BeginInvoke(action, New Object() {this})
        Else
            action(this)
        End If
    End Sub

    ''' <summary>
    ''' Executes the given Func on the thread that created this Control's underlying window handle.
    ''' It is an error to invoke a method from the wrong thread, particularly when updating the user 
    ''' interface, where failing to invoke onto the main UI thread can have occasionally negative effects.
    ''' This can be avoided by coding to check InvokeRequired before doing a regular call, and if true
    ''' calling AsyncInvoke/Invoke, but this can be tedious.
    ''' </summary>
    ''' <typeparam name="T">This generic is automatically inferred at compiletime</typeparam>
    ''' <param name="this">The object on which to invoke</param>
    ''' <param name="action">Func to run on main UI thread</param>
    ''' <returns>The value returned by the Func</returns>
    Public Function InvokeFn(Of T As ISynchronizeInvoke)(ByVal this As T, ByVal action As Func(Of T)) As Object
        If this.InvokeRequired Then
            ' The Func takes no parameters, so the argument array is empty. The result comes back
            ' boxed as Object.
            Return this.Invoke(action, New Object() {})
        Else
            Return action()
        End If
    End Function

End Module

Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The images this part's files use, read from My/Resources.resx.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Dramelio.POS.UI.Forms.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Arrow_Right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Close_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Close_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OK_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OK_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ok_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ok_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Redo_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Redo_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Information() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Information", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Warning_2_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Warning_2_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

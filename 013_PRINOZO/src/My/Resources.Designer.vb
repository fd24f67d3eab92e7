Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The images the program's files use, read from My/Resources.resx.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PRINOZO.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property DefaultBackGround() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DefaultBackGround", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LogoWhite() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LogoWhite", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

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
                    resourceMan = New Global.System.Resources.ResourceManager("Dramelio.POS.Controls.Admin.UI.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Clock_Alarm_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Clock_Alarm_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Close_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Close_Day_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close_Day_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OK_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OK_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Zoom_In() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zoom_In", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Zoom_Out() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zoom_Out", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

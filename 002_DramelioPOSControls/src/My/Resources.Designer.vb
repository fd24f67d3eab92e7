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
                    resourceMan = New Global.System.Resources.ResourceManager("Dramelio.POS.Controls.My.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddAndClose() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddAndClose", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Add_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CAsh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CAsh", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CC() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CC", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Close_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Item_Normal() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Item_Normal", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LoadingCrycles() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LoadingCrycles", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_1_Down_Green_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_1_Down_Green_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_1_Up_Green_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_1_Up_Green_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Redo_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Redo_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save_As_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save_As_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SendAndClose() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SendAndClose", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SendHold_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SendHold_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Status_Flag_Black_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Status_Flag_Black_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Status_Flag_Blue_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Status_Flag_Blue_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Status_Flag_Green_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Status_Flag_Green_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Status_Flag_Red_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Status_Flag_Red_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Status_Flag_Yellow_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Status_Flag_Yellow_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Information_2_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Information_2_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Information_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Information_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Security_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Security_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Stop_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Stop_2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property View_log_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("View_log_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property payment_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("payment_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace

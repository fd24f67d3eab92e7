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

        Friend ReadOnly Property AddressBook() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddressBook", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Down", resourceCulture), System.Drawing.Bitmap)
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

        Friend ReadOnly Property Arrow_Up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Up", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CCTxnLog() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CCTxnLog", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CloseAll_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CloseAll_32", resourceCulture), System.Drawing.Bitmap)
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

        Friend ReadOnly Property DailySummary() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DailySummary", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EmployeesCommission() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EmployeesCommission", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EmployeesRoles() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EmployeesRoles", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GiftCard() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GiftCard", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InvenoryTransfer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("InvenoryTransfer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InventoryAdjust() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("InventoryAdjust", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InventorySummary() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("InventorySummary", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KeyBordPlan24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KeyBordPlan24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KeyBordPlan32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KeyBordPlan32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KeyBordPlan48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KeyBordPlan48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MDIArrowDown() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MDIArrowDown", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MDIArrowRight() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MDIArrowRight", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Mins_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Mins_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Media_Fast_Forward() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Media_Fast_Forward", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Media_Rewind() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Media_Rewind", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Media_Step_Backward() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Media_Step_Backward", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Navigation_Media_Step_Forward() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Navigation_Media_Step_Forward", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Portfolio_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Portfolio_24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PriceManager_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PriceManager_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Printer_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Printer_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Reminder() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Reminder", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Reports_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Reports_32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ScrolloerArrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ScrolloerArrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ScrolloerArrowVertical() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ScrolloerArrowVertical", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Stations() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Stations", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TablesManager() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TablesManager", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Transfer_Out() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Transfer_Out", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UnitMeasure() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("UnitMeasure", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace

' A user control that hosts itself in one of several windows, each created on first use, cached in
' a private field and re-created once disposed: a keyboard dialog, a control-keyboard window, a
' master window or an MDI master child. Before a window is shown, the control's button options,
' title, modality and logoff setting are copied onto it. FormShowing is then raised so handlers
' can adjust the window. The window's SaveClose, SaveNew, DeleteItem, CacnelChanges and Activated
' events are relayed out as this control's own events. Shared helpers style menus, find a
' control's position within its form and bind data grids, moving to the UI thread with Invoke when
' needed.
Imports System.ComponentModel
Imports Dramelio.POS.UI

Partial Public Class BaseControl
    Implements IThemeObject
    ''' <summary>
    ''' Each lazy window getter copies this onto its window every time it is read, except the
    ''' control-keyboard window, which receives it only through prepareMyForm.
    ''' </summary>
    Public Property SuspendLoggOff As Boolean
    ''' <summary>
    ''' Copied onto the master, master-child and keyboard windows on every access, but onto the
    ''' control-keyboard window only when that window is created.
    ''' </summary>
    Public Property ExcludeFromList As Boolean
    Public Event FormClosed(ByVal sender As Object, ByVal e As BaseControlFormClosedArgs)
    ''' <summary>
    ''' An MDI child parent is only hidden, so its cached window can be shown again. Any other
    ''' parent gets the result and is disposed, which makes the lazy getters build a fresh window
    ''' next time. ParentForm must be set, and an MDI child parent must be a frmBase or the cast
    ''' throws. FormClosed is raised last, so handlers see the window already hidden or disposed.
    ''' </summary>
    Protected Sub CloseMyForm(ByVal result As DialogResult)
        'Return work items to default, and return control to caller
        If Me.ParentForm.IsMdiChild Then
            DirectCast(Me.ParentForm, frmBase).Hide()
        Else
            Me.ParentForm.DialogResult = result
            Me.ParentForm.Dispose()
        End If
        'Let form know we are closing
        RaiseEvent FormClosed(Me, New BaseControlFormClosedArgs(result))
    End Sub

    Protected ReadOnly Property DefaultBackColor As System.Drawing.Color
        Get
            Return basePOSPreferences.DefaultBackColor
        End Get
    End Property
    Private m_KeyBoardUseLabels As Boolean
    <DefaultValue(False)>
    Public Property KeyBoardUseLabels As Boolean
        Get
            Return m_KeyBoardUseLabels
        End Get
        Set(ByVal value As Boolean)
            m_KeyBoardUseLabels = value
            ' Reaches the keyboard window only if it already exists; otherwise ShowControlInForm
            ' applies the value when it builds and shows the window.
            If Not m_MyKeyboardForm Is Nothing Then m_MyKeyboardForm.KB.UseLabels = value
        End Set
    End Property

    Protected ReadOnly Property DefaultForeColor As System.Drawing.Color
        Get
            Return basePOSPreferences.DefaultForeColor
        End Get
    End Property
    Protected ReadOnly Property DefaultMargin As Padding
        Get
            ' Zero padding on all four sides.
            Return New Padding(0)
        End Get
    End Property
    Private m_IsModal As Boolean
    <DefaultValue(False)>
    Public Property IsModal As Boolean
        Get
            Return m_IsModal
        End Get
        Set(ByVal value As Boolean)
            ' Copied onto each hosting window when it is created and again before each show, so a
            ' change takes effect at the next show.
            m_IsModal = value
        End Set
    End Property
    ''' <summary>
    ''' Value_Changed sets this to True; nothing in this class sets it back to False.
    ''' </summary>
    Private m_dirty As Boolean = False
    <System.ComponentModel.Browsable(False)> _
    Public Property dirty() As Boolean
        Get
            Return m_dirty
        End Get
        Set(ByVal Value As Boolean)
            m_dirty = Value
        End Set
    End Property

    ''' <summary>
    ''' Recurses into every ToolStripMenuItem in the drop-down, so one call styles a whole menu
    ''' tree. Items of other types are left alone, apart from separators.
    ''' </summary>
    Shared Sub SetProperites(ByRef TSP As ToolStripMenuItem)
        TSP.BackColor = basePOSPreferences.DefaultBackColor
        TSP.ForeColor = System.Drawing.Color.White
        TSP.Padding = New System.Windows.Forms.Padding(0)
        ' Only items without an image get the arrow, so images the caller assigned are kept.
        If TSP.Image Is Nothing Then TSP.Image = My.Resources.Resources.Arrow_Right
        TSP.Height = 32
        ' Pixels of the background color in the image are drawn as transparent, so the image
        ' blends into the item.
        TSP.ImageTransparentColor = basePOSPreferences.DefaultBackColor
        If TSP.DropDownItems.Count > 0 Then
            For I As Integer = 0 To (TSP.DropDownItems.Count - 1)
                If TypeOf TSP.DropDownItems(I) Is ToolStripMenuItem Then
                    SetProperites(DirectCast(TSP.DropDownItems(I), ToolStripMenuItem))

                ElseIf TypeOf TSP.DropDownItems(I) Is ToolStripSeparator Then
                    ' Back and fore colors both take the background color, and the height is
                    ' forced to 1 while the width is kept, so each separator becomes a thin line
                    ' in the menu's own color.
                    DirectCast(TSP.DropDownItems(I), ToolStripSeparator).BackColor = basePOSPreferences.DefaultBackColor
                    DirectCast(TSP.DropDownItems(I), ToolStripSeparator).ForeColor = basePOSPreferences.DefaultBackColor
                    DirectCast(TSP.DropDownItems(I), ToolStripSeparator).Padding = New System.Windows.Forms.Padding(0)
                    DirectCast(TSP.DropDownItems(I), ToolStripSeparator).Size = New System.Drawing.Size(DirectCast(TSP.DropDownItems(I), ToolStripSeparator).Size.Width, 1)
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Only top-level ToolStripMenuItems are passed to the recursive overload. Invalidate repaints
    ''' the menu with the new colors.
    ''' </summary>
    Shared Sub SetProperites(ByRef Menu As ContextMenuStrip)
        Menu.BackColor = basePOSPreferences.DefaultBackColor
        For I As Integer = 0 To (Menu.Items.Count - 1)
            If TypeOf Menu.Items(I) Is ToolStripMenuItem Then
                SetProperites(DirectCast(Menu.Items(I), ToolStripMenuItem))
            End If
        Next
        Menu.Invalidate()
    End Sub
    Private m_ShowSaveClose As Boolean = True
    Public Property ShowSaveClose As Boolean
        Get
            Return m_ShowSaveClose
        End Get
        Set(ByVal value As Boolean)
            m_ShowSaveClose = value
            ' GetType Is matches only an exact frmShow and not a subclass. When the control has no
            ' such parent yet, the value is stored and copied onto the window when it is shown.
            If Not ParentForm Is Nothing AndAlso ParentForm.GetType Is GetType(frmShow) Then
                DirectCast(ParentForm, frmShow).btnOk.Visible = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Whether the window ShowDialog opens has a close button of its own; controls that carry
    ''' their own Cancel or Close turn it off.
    ''' </summary>
    Public Overridable Property ShowCloseButton As Boolean
    ''' <summary>
    ''' Defaults to True, like ShowSaveClose; ShowDelete starts False.
    ''' </summary>
    Private m_ShowSaveNew As Boolean = True
    Public Property ShowSaveNew As Boolean
        Get
            Return m_ShowSaveNew
        End Get
        Set(ByVal value As Boolean)
            m_ShowSaveNew = value
            If Not ParentForm Is Nothing AndAlso ParentForm.GetType Is GetType(frmShow) Then
                DirectCast(ParentForm, frmShow).btnSaveNew.Visible = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Adds Left and Top at each level up the parent chain and stops at a Form, a missing parent or
    ''' a disposed parent. For example, a control at (10,5) in a panel at (100,40) on a form gives
    ''' (110,45); the form's own position is not added.
    ''' </summary>
    Shared Function GetControlFormLocation(ByVal Ctl As Control, ByVal parentPnt As Point) As Point
        Dim Ret As Point = New Point(Ctl.Left + parentPnt.X, Ctl.Top + parentPnt.Y)
        If Not Ctl.Parent Is Nothing AndAlso Not Ctl.Parent.IsDisposed AndAlso Not TypeOf Ctl.Parent Is Form Then
            Ret = GetControlFormLocation(Ctl.Parent, Ret)
        End If
        Return Ret
    End Function
    Shared Function GetControlFormLocation(ByVal ctl As Control) As Point
        Return GetControlFormLocation(ctl, New Point(0, 0))
    End Function
    Private m_ShowDelete As Boolean
    Public Property ShowDelete As Boolean
        Get
            Return m_ShowDelete
        End Get
        Set(ByVal value As Boolean)
            m_ShowDelete = value
            If Not ParentForm Is Nothing AndAlso ParentForm.GetType Is GetType(frmShow) Then
                DirectCast(ParentForm, frmShow).btnDelete.Visible = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Resets the shared preferences timer before relaying, and SetEventHandlers wires this to
    ''' MouseEnter.
    ''' </summary>
    Protected Sub RaiseControlMouseMove(ByVal sender As Object, ByVal e As System.EventArgs)
        basePOSPreferences.ResetTimer()
        RaiseEvent ControlMouseMove(sender, e)
    End Sub

    Protected Sub Value_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The EventHandler signature lets this be attached to any control's change event to mark
        ' unsaved edits.
        Me.dirty = True
    End Sub
    Private m_ThemeObjectKey As String
    ''' <summary>
    ''' Stored first so that the new key is in place when ApplyTheme is handed this control.
    ''' </summary>
    Public Overloads Property ThemeObjectKey As String Implements IThemeObject.ThemeObjectKey
        Get
            Return m_ThemeObjectKey
        End Get
        Set(ByVal value As String)
            m_ThemeObjectKey = value
            ' Don't forget to apply the theme following this change.
            ThemeController.ApplyTheme(Me)
        End Set
    End Property
    ''' <summary>
    ''' A CheckBox or RadioButton passed in gets no handlers. Otherwise cont and its direct children
    ''' of every type are wired, and the method recurses into the grandchildren. Calling it again on
    ''' the same tree attaches the handlers a second time, so each event is then raised twice.
    ''' </summary>
    Private Sub SetEventHandlers(ByVal cont As Control)
        If TypeOf cont Is CheckBox Then

        ElseIf TypeOf cont Is RadioButton Then

        Else
            AddHandler cont.GotFocus, AddressOf RaiseControlGotFocus
            AddHandler cont.LostFocus, AddressOf RaiseControlLostFocus
            AddHandler cont.MouseEnter, AddressOf RaiseControlMouseMove
            For Each Ctl As Control In cont.Controls
                AddHandler Ctl.GotFocus, AddressOf RaiseControlGotFocus
                AddHandler Ctl.LostFocus, AddressOf RaiseControlLostFocus
                AddHandler Ctl.MouseEnter, AddressOf RaiseControlMouseMove
                For Each Ctlx As Control In Ctl.Controls
                    SetEventHandlers(Ctlx)
                Next
            Next
        End If
    End Sub
    Protected Sub RaiseControlGotFocus(ByVal ct As Control, ByVal e As System.EventArgs)
        RaiseEvent ControlGotFocus(ct, e)
    End Sub
    Protected Sub RaiseControlLostFocus(ByVal ct As Control, ByVal e As System.EventArgs)
        RaiseEvent ControlLostFocus(ct, e)
    End Sub
    ''' <summary>
    ''' Attached to the hosting windows' SaveClose events. The ByRef flag lets this control's
    ''' handlers set Cancel and hand it back to the window that raised the event.
    ''' </summary>
    Protected Sub RaiseSaveClose(ByVal ct As Control, ByRef Cancel As Boolean)
        RaiseEvent SaveClose(ct, Cancel)
    End Sub

    ''' <summary>
    ''' Lets outside code raise the same SaveClose as the window's button; cncl returns whatever the
    ''' handlers left in it.
    ''' </summary>
    Public Sub PreformSaveClose(ByRef cncl As Boolean)
        RaiseEvent SaveClose(Me, cncl)
    End Sub
    Public Sub PreformSaveNew(ByRef cncl As Boolean)
        RaiseEvent SaveNew(Me, cncl)
    End Sub
    Public Sub PreformDeleteItem(ByRef cncl As Boolean)
        RaiseEvent DeleteItem(Me, cncl)
    End Sub

    ''' <summary>
    ''' Passes Nothing as the EventArgs, so handlers must not rely on e being set.
    ''' </summary>
    Public Sub PreformCancelChanges()
        RaiseEvent CacnelChanges(Me, Nothing)
    End Sub
    Protected Sub RaiseSaveNew(ByVal ct As Control, ByRef Cancel As Boolean)
        RaiseEvent SaveNew(ct, Cancel)
    End Sub
    Protected Sub RaiseCancelChanges(ByVal ct As Control, ByVal e As System.EventArgs)
        RaiseEvent CacnelChanges(ct, e)
    End Sub
    Protected Sub RaiseDeleteItem(ByVal ct As Control, ByRef Cancel As Boolean)
        RaiseEvent DeleteItem(ct, Cancel)
    End Sub
    'Control Events
    Public Event ControlGotFocus(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ControlLostFocus(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ControlMouseMove(ByVal sender As Object, ByVal e As EventArgs)
    Public Event FormActivated(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' With a ByRef argument every handler shares one variable, so the last handler to write Cancel
    ''' decides the value the caller gets.
    ''' </summary>
    Public Event SaveClose(ByVal sender As Object, ByRef Cancel As Boolean)
    Public Event SaveNew(ByVal sender As Object, ByRef Cancel As Boolean)
    Public Event CacnelChanges(ByVal sender As Object, ByVal e As EventArgs)
    Public Event DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean)

    ''' <summary>
    ''' Callers pass read-only window properties, so a handler that assigns a different object to
    ''' MyForm does not change which window is shown; only changes made to the passed window itself
    ''' take effect.
    ''' </summary>
    Public Event FormShowing(ByRef MyForm As Object)
    Public Delegate Sub CommonDelegate()
    Public Delegate Function CommonFunctionDelegate() As Object
    ''' <summary>
    ''' Has the same signature as the matching SetDataSource overload, so Invoke can run that
    ''' overload again on the grid's thread.
    ''' </summary>
    Private Delegate Sub SetDsSrc(ByVal Dg As POSDataGrid, ByVal DataSrc As Object, ByVal BindSrc As BindingSource)
    Private Delegate Sub SetRptRptDsSrc(ByVal Dg As POSRptDataGrid, ByVal rpt As Dramelio.Reports.Report, ByVal parm As ArrayList)
    Private Delegate Sub SetRptDsSrc(ByVal Dg As POSDataGrid, ByVal rpt As Dramelio.Reports.Report, ByVal parm As ArrayList)
    ''' <summary>
    ''' Returns False for input controls so SetBackColor leaves their colors alone; every check also
    ''' resets the preferences timer.
    ''' </summary>
    Private Function CheckControlType(ByVal Ct As Control) As Boolean
        basePOSPreferences.ResetTimer()
        If TypeOf Ct Is TextBox Then Return False
        If TypeOf Ct Is CheckBox Then Return False
        If TypeOf Ct Is RadioButton Then Return False
        If TypeOf Ct Is ComboBox Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Does nothing when IgnoreBackGround is set. Only controls directly inside cont get this
    ''' control's back color; deeper descendants keep their own.
    ''' </summary>
    Private Sub SetBackColor(ByVal cont As Control)
        If IgnoreBackGround Then Exit Sub
        basePOSPreferences.ResetTimer()
        For Each Ctl As Control In cont.Controls
            If CheckControlType(Ctl) Then Ctl.BackColor = Me.BackColor
            For Each Ctlx As Control In cont.Controls
                If CheckControlType(Ctlx) Then Ctlx.BackColor = Me.BackColor
            Next
        Next
    End Sub
    <DefaultValue(GetType(Boolean), "False")>
    Public Property DisposeForm As Boolean
        Get
            Return m_DisposeForm
        End Get
        Set(ByVal value As Boolean)
            m_DisposeForm = value
        End Set
    End Property
    Private m_IgnoreBackGround As Boolean = False
    Public Property IgnoreBackGround As Boolean
        Get
            Return m_IgnoreBackGround
        End Get
        Set(ByVal value As Boolean)
            m_IgnoreBackGround = value
        End Set
    End Property

    ''' <summary>
    ''' Builds an frmMasterChild with this control docked to fill it. Unlike the other windows, only
    ''' Activated is relayed, so SaveClose, SaveNew, DeleteItem and CacnelChanges from this window
    ''' do not reach this control's events.
    ''' </summary>
    Private ReadOnly Property MyMasterChildForm As frmMasterChild
        Get
            If m_MyMasterChildForm Is Nothing OrElse m_MyMasterChildForm.IsDisposed Then
                m_MyMasterChildForm = New frmMasterChild
                m_MyMasterChildForm.ExcludeFromList = ExcludeFromList
                AddHandler m_MyMasterChildForm.Activated, AddressOf RaiseFormActivate
                Me.Dock = DockStyle.Fill
                m_MyMasterChildForm.Controls.Add(Me)
            End If
            m_MyMasterChildForm.ExcludeFromList = ExcludeFromList
            m_MyMasterChildForm.SuspendLoggOff = SuspendLoggOff
            Return m_MyMasterChildForm
        End Get
    End Property
    ''' <summary>
    ''' Builds an frmMaster that stays out of the taskbar and scales by font. It relays all five
    ''' window events and receives the close strip.
    ''' </summary>
    Private ReadOnly Property MyMasterForm As frmMaster
        Get
            If m_MyMasterForm Is Nothing OrElse m_MyMasterForm.IsDisposed Then
                m_MyMasterForm = New frmMaster
                m_MyMasterForm.ShowInTaskbar = False
                m_MyMasterForm.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
                m_MyMasterForm.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
                m_MyMasterForm.IsModal = Me.IsModal

                AddHandler m_MyMasterForm.SaveClose, AddressOf RaiseSaveClose
                AddHandler m_MyMasterForm.SaveNew, AddressOf RaiseSaveNew
                AddHandler m_MyMasterForm.DeleteItem, AddressOf RaiseDeleteItem
                AddHandler m_MyMasterForm.CacnelChanges, AddressOf RaiseCancelChanges
                AddHandler m_MyMasterForm.Activated, AddressOf RaiseFormActivate
                m_MyMasterForm.Controls.Add(Me)
                ' The window's own close (ShowCloseButton): a standalone window refuses the title-bar
                ' close, and a Cancel answer ends ShowDialog with the window behind in use again.
                Dim pnlClose = CloseStrip()
                ' Visibility is read only when the window is built, so changing ShowCloseButton
                ' later does not affect a window that already exists.
                pnlClose.Visible = ShowCloseButton
                m_MyMasterForm.Controls.Add(pnlClose)
            End If
            m_MyMasterForm.ExcludeFromList = ExcludeFromList
            m_MyMasterForm.SuspendLoggOff = SuspendLoggOff
            Return m_MyMasterForm
        End Get
    End Property

    ''' <summary>
    ''' A strip at the top of a window holding its X, which answers Cancel and so closes the window.
    ''' </summary>
    Public Shared Function CloseStrip() As Panel
        Dim pnlClose As New Panel With {.Dock = DockStyle.Top, .Height = 43}
        pnlClose.Controls.Add(New POSButton With {.Text = "X", .Dock = DockStyle.Right, .Width = 50, .DialogResult = DialogResult.Cancel})
        Return pnlClose
    End Function
    Private m_MyMasterForm As frmMaster
    Private m_MyMasterChildForm As frmMasterChild
    ''' <summary>
    ''' Builds an frmShow centered on its parent, relays its events and places this control in its
    ''' FillControls.
    ''' </summary>
    Private ReadOnly Property MyKeyBoardForm As frmShow
        Get
            If m_MyKeyboardForm Is Nothing OrElse m_MyKeyboardForm.IsDisposed Then
                m_MyKeyboardForm = New frmShow
                m_MyKeyboardForm.StartPosition = FormStartPosition.CenterParent
                m_MyKeyboardForm.ShowInTaskbar = False
                m_MyKeyboardForm.IsModal = Me.IsModal
                AddHandler m_MyKeyboardForm.SaveClose, AddressOf RaiseSaveClose
                AddHandler m_MyKeyboardForm.SaveNew, AddressOf RaiseSaveNew
                AddHandler m_MyKeyboardForm.DeleteItem, AddressOf RaiseDeleteItem
                AddHandler m_MyKeyboardForm.CacnelChanges, AddressOf RaiseCancelChanges
                AddHandler m_MyKeyboardForm.Activated, AddressOf RaiseFormActivate
                m_MyKeyboardForm.FillControls.Add(Me)
            End If
            m_MyKeyboardForm.ExcludeFromList = ExcludeFromList
            m_MyKeyboardForm.SuspendLoggOff = SuspendLoggOff
            Return m_MyKeyboardForm
        End Get
    End Property
    Private m_MyKeyboardForm As frmShow
    ''' <summary>
    ''' Same pattern as MyKeyBoardForm, with a SizeChanged handler added. SuspendLoggOff is not
    ''' copied here; prepareMyForm copies it.
    ''' </summary>
    Private ReadOnly Property MyCtlKeyBoardForm As frmControlKeyBoard
        Get
            If m_MyCtlKeyBoardForm Is Nothing OrElse m_MyCtlKeyBoardForm.IsDisposed Then
                m_MyCtlKeyBoardForm = New frmControlKeyBoard
                m_MyCtlKeyBoardForm.StartPosition = FormStartPosition.CenterParent
                m_MyCtlKeyBoardForm.ShowInTaskbar = False
                m_MyCtlKeyBoardForm.IsModal = Me.IsModal
                AddHandler m_MyCtlKeyBoardForm.SaveClose, AddressOf RaiseSaveClose
                AddHandler m_MyCtlKeyBoardForm.SaveNew, AddressOf RaiseSaveNew
                AddHandler m_MyCtlKeyBoardForm.DeleteItem, AddressOf RaiseDeleteItem
                AddHandler m_MyCtlKeyBoardForm.CacnelChanges, AddressOf RaiseCancelChanges
                AddHandler m_MyCtlKeyBoardForm.Activated, AddressOf RaiseFormActivate
                AddHandler m_MyCtlKeyBoardForm.SizeChanged, AddressOf f_Szch
                m_MyCtlKeyBoardForm.FillControls.Add(Me)
                m_MyCtlKeyBoardForm.ExcludeFromList = ExcludeFromList
            End If
            Return m_MyCtlKeyBoardForm
        End Get
    End Property

    Private Sub f_Szch(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Relays with the hosting window as sender, not this control.
    ''' </summary>
    Private Sub RaiseFormActivate(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent FormActivated(sender, e)
    End Sub
    Private m_MyCtlKeyBoardForm As frmControlKeyBoard
    Private m_InProgress As Boolean
    Private m_DisposeForm As Boolean
    <DefaultValue(GetType(Boolean), "False")>
    Public Property InProgress As Boolean
        Get
            Return m_InProgress
        End Get
        Set(ByVal value As Boolean)
            m_InProgress = value
        End Set
    End Property
    ''' <summary>
    ''' When called off the grid's thread, this runs itself again through Invoke, which waits for
    ''' the UI thread to finish. On the UI thread it binds through BindSrc when one is given, so the
    ''' grid stays tied to that source, and otherwise binds directly. IsLoadingMode stays True
    ''' during the bind and is cleared in Finally even if binding fails. Errors are shown in a
    ''' message box and are not rethrown.
    ''' </summary>
    Public Shared Sub SetDataSource(ByVal Dg As POSDataGrid, ByVal DataSrc As Object, ByVal BindSrc As BindingSource)

        If Dg.InvokeRequired Then
            Dim d As New SetDsSrc(AddressOf SetDataSource)
            Dim objList() As Object = New Object() {Dg, DataSrc, BindSrc}
            Dg.Invoke(d, objList)
        Else
            Try
                Dg.IsLoadingMode = True
                If Not BindSrc Is Nothing Then
                    BindSrc.DataSource = DataSrc
                Else
                    Dg.DataSource = DataSrc
                End If
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            Finally
                Dg.IsLoadingMode = False
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Same flow as the POSDataGrid overload, using SetDsSrcRpt for the Invoke.
    ''' </summary>
    Public Shared Sub SetDataSource(ByVal Dg As POSRptDataGrid, ByVal DataSrc As Object, ByVal BindSrc As BindingSource)

        If Dg.InvokeRequired Then
            Dim d As New SetDsSrcRpt(AddressOf SetDataSource)
            Dim objList() As Object = New Object() {Dg, DataSrc, BindSrc}
            Dg.Invoke(d, objList)
        Else
            Try
                Dg.IsLoadingMode = True
                If Not BindSrc Is Nothing Then
                    BindSrc.DataSource = DataSrc
                Else
                    Dg.DataSource = DataSrc
                End If
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            Finally
                Dg.IsLoadingMode = False
            End Try
        End If

    End Sub
    Private Delegate Sub SetDsSrcRpt(ByVal Dg As POSRptDataGrid, ByVal DataSrc As Object, ByVal BindSrc As BindingSource)
    ''' <summary>
    ''' After moving to the UI thread, rpt.Search runs there while the grid is locked. IsLoadingMode
    ''' is cleared in Finally whether or not the search succeeds, but this overload does not set it
    ''' first.
    ''' </summary>
    Public Shared Sub SetDataSource(ByVal Dg As POSDataGrid, ByVal rpt As Dramelio.Reports.Report, ByVal parm As ArrayList)
        If Dg.InvokeRequired Then
            Dim d As New SetRptDsSrc(AddressOf SetDataSource)
            Dim objList() As Object = New Object() {Dg, rpt, parm}
            Dg.Invoke(d, objList)
        Else
            SyncLock Dg
                Try
                    Dim SearchData As DataTable = rpt.Search(parm)
                    Dg.DataSource = SearchData
                Catch ex As Exception
                    GAMsgBox.ShowMsgbox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical)
                Finally
                    Dg.IsLoadingMode = False
                End Try
            End SyncLock

        End If
    End Sub
    ''' <summary>
    ''' Hands the work to CommonPOSTools and turns any exception into a message box.
    ''' </summary>
    Public Shared Sub SetDataSource(ByVal Dg As POSRptDataGrid, ByVal rpt As Dramelio.Reports.ItemsReport, ByVal parm() As System.Data.SqlClient.SqlParameter)

        Try
            CommonPOSTools.SetDataSource(Dg, rpt, parm)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical)
        Finally

        End Try

    End Sub

    Public Shared Sub SetDataSource(ByVal Dg As POSDataGrid, ByVal rpt As Dramelio.Reports.ItemsReport, ByVal parm() As System.Data.SqlClient.SqlParameter)

        Try
            CommonPOSTools.SetDataSource(Dg, rpt, parm)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' An empty title keeps the window's current text; the window is modal by default.
    ''' </summary>
    Public Function ShowControlInForm() As DialogResult
        Return ShowControlInForm("", True)
    End Function
    Public Function ShowControlInForm(ByVal Title As String) As DialogResult
        Return ShowControlInForm(Title, True)
    End Function
    ''' <summary>
    ''' Each MyKeyBoardForm read goes through the lazy getter, so the first read builds the window.
    ''' Options are copied before FormShowing, so handlers can override them. A non-modal show
    ''' returns None at once, and results then arrive only through the relayed events.
    ''' </summary>
    Public Function ShowControlInForm(ByVal Title As String, ByVal Modal As Boolean) As DialogResult
        Me.Dock = DockStyle.Fill
        If Not Title = "" Then MyKeyBoardForm.Text = Title
        MyKeyBoardForm.ShowDelete = ShowDelete
        MyKeyBoardForm.ShowSaveNew = ShowSaveNew
        MyKeyBoardForm.ShowSaveClose = Me.ShowSaveClose
        MyKeyBoardForm.KB.UseLabels = KeyBoardUseLabels
        MyKeyBoardForm.DisposeForem = Me.DisposeForm
        MyKeyBoardForm.IsModal = IsModal
        RaiseEvent FormShowing(MyKeyBoardForm)

        Me.Focus()
        If Modal Then
            Return MyKeyBoardForm.ShowDialog
        Else
            MyKeyBoardForm.Show()
            Return DialogResult.None
        End If

    End Function
    Public Function ShowKeyBoardForm() As DialogResult
        Return ShowKeyBoardForm("", True)
    End Function
    ''' <summary>
    ''' The form is passed as the owner through Show; MdiParent is not set. prepareMyForm is not
    ''' called, so the title and SuspendLoggOff are not copied, and the call returns None without
    ''' waiting.
    ''' </summary>
    Public Function ShowKeyBoardForm(ByVal MDIParent As Form) As DialogResult
        Me.Dock = DockStyle.Fill
        MyCtlKeyBoardForm.ShowDelete = ShowDelete
        MyCtlKeyBoardForm.ShowSaveNew = ShowSaveNew
        MyCtlKeyBoardForm.ShowSaveClose = Me.ShowSaveClose
        MyCtlKeyBoardForm.DisposeForem = Me.DisposeForm
        MyCtlKeyBoardForm.IsModal = IsModal
        RaiseEvent FormShowing(MyCtlKeyBoardForm)
        Me.Focus()
        MyCtlKeyBoardForm.Show(MDIParent)
        Return DialogResult.None
    End Function
    ''' <summary>
    ''' Also sets the base Text, which ShowDialog copies as the master window's title, and serves as
    ''' the fallback title in the prepare methods.
    ''' </summary>
    <DefaultValue(GetType(String), "")>
    <Browsable(True)>
    Public Property TitleText As String
        Get
            Return m_text
        End Get
        Set(ByVal value As String)
            m_text = value
            MyBase.Text = value
        End Set
    End Property
    Dim m_text As String = ""
    ''' <summary>
    ''' Uses an empty title so TitleText applies, and shows the window without raising FormShowing.
    ''' </summary>
    Public Sub ShowInMDI()
        prepareMyForm("")
        MyCtlKeyBoardForm.Show()
    End Sub
    ''' <summary>
    ''' With ShowFooter the control-keyboard window becomes a child of POSForms.m_GlobalMDIParent.
    ''' Without it the master-child window is shown with no button options copied.
    ''' </summary>
    Public Sub ShowInMDIMaster(Optional ByVal ShowFooter As Boolean = False)
        If ShowFooter Then
            prepareMyForm("")
            MyCtlKeyBoardForm.MdiParent = POSForms.m_GlobalMDIParent
            MyCtlKeyBoardForm.Show()
        Else
            MyMasterChildForm.Show()

        End If
    End Sub
    ''' <summary>
    ''' An explicit title wins; otherwise a non-empty TitleText is used; otherwise the window keeps
    ''' its text. For example, Title "" and TitleText "Items" gives "Items", while Title "Edit"
    ''' gives "Edit".
    ''' </summary>
    Private Sub prepareMyMasterForm(ByVal Title)
        Me.Dock = DockStyle.Fill
        If Title <> "" Then MyMasterForm.Text = Title
        If Not TitleText = "" And Title = "" Then MyMasterForm.Text = TitleText
        MyMasterForm.IsModal = IsModal
        MyMasterForm.SuspendLoggOff = SuspendLoggOff
    End Sub
    Private Sub prepareMyForm(ByVal Title)
        Me.Dock = DockStyle.Fill
        If Title <> "" Then MyCtlKeyBoardForm.Text = Title
        If Not TitleText = "" And Title = "" Then MyCtlKeyBoardForm.Text = TitleText
        MyCtlKeyBoardForm.ShowDelete = ShowDelete
        MyCtlKeyBoardForm.ShowSaveNew = ShowSaveNew
        MyCtlKeyBoardForm.ShowSaveClose = Me.ShowSaveClose
        MyCtlKeyBoardForm.DisposeForem = Me.DisposeForm
        MyCtlKeyBoardForm.IsModal = Me.IsModal
        MyCtlKeyBoardForm.SuspendLoggOff = SuspendLoggOff
    End Sub
    Public Function ShowKeyBoardForm(ByVal Title As String, ByVal Modal As Boolean) As DialogResult
        prepareMyForm(Title)
        RaiseEvent FormShowing(MyCtlKeyBoardForm)
        Me.Focus()
        If Modal Then
            Return MyCtlKeyBoardForm.ShowDialog
        Else
            MyCtlKeyBoardForm.Show()
            Return DialogResult.None
        End If
    End Function
    ''' <summary>
    ''' Shows the control modally in the master window.
    ''' </summary>
    Public Function ShowDialog() As DialogResult
        Return ShowDialog(True)
    End Function
    Public Function ShowDialog(ByVal Modal As Boolean) As DialogResult
        basePOSPreferences.ResetTimer()
        Try
            Me.Dock = DockStyle.Fill
            ' A control has one parent, so this moves the control back into the master window if
            ' another host had taken it since the last show.
            MyMasterForm.Controls.Add(Me)
            MyMasterForm.IsModal = IsModal
            MyMasterForm.Text = Me.Text
            RaiseEvent FormShowing(MyMasterForm)
            ' A set MaximumSize becomes the window's size, in the normal window state.
            If Not Me.MaximumSize.IsEmpty Then
                MyMasterForm.Size = Me.MaximumSize
                MyMasterForm.WindowState = FormWindowState.Normal
            End If
            If Modal Then
                Return MyMasterForm.ShowDialog
            Else
                MyMasterForm.Show()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical)
        End Try
        ' Reached after a non-modal show or an exception, which the message box has already
        ' reported.
        Return DialogResult.None
    End Function

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Runs after InitializeComponent so the preference font replaces the designer's font.
        Me.Font = basePOSPreferences.DefaultFont
        ' Add any initialization after the InitializeComponent() call.


    End Sub


    ''' <summary>
    ''' Carries the DialogResult with which the hosting window closed to FormClosed handlers.
    ''' </summary>
    Public Class BaseControlFormClosedArgs
        Inherits EventArgs

        Public Property DialogResult As DialogResult

        Public Sub New(ByVal result As DialogResult)
            DialogResult = result
        End Sub

    End Class

    ''' <summary>
    ''' Raises FormClosed without hiding or disposing anything, for callers that close the window
    ''' themselves.
    ''' </summary>
    Public Sub RaiseCloseEvent(ByVal dialogResult As DialogResult)
        RaiseEvent FormClosed(Me, New BaseControlFormClosedArgs(dialogResult))
    End Sub

End Class

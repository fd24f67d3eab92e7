' Extends TreeListView into a details-view grid with in-place cell editing, Ctrl+click column
' search, column sorting, confirmed deletion, binding rows to a DataTable, printing, export and a
' user-resizable frame. Activating a row lays each column's editor control from mColumnsControls
' over that row. ME_Click is the shared routine that hides those editors and the find box, and
' most mouse, focus, selection and repaint handlers call it. ReadDataTable creates rows whose Tag
' is a DataItem pointing at the source DataRow; SaveTable later writes cell text back into those
' rows or appends new ones to the same table, so it depends on ReadDataTable having run first. The
' Searching flag is shared between the find box and selection handling, so a selection made by a
' search does not close the find box.
Imports System.IO
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Resources
Imports System.Data
Imports System.Data.OleDb
<System.Drawing.ToolboxBitmap(GetType(WeltevelListView), "WeltevelListView")> _
<CLSCompliant(True)> Public Class WeltevelListView
    Inherits TreeListView

#Region "Declaration Section"

    ''' <summary>
    ''' Gates DrawBackCaption: while False, the caption label stays hidden even when Caption has
    ''' text.
    ''' </summary>
    Private mDrawCaption As Boolean = False
    Private mCaption As String = ""
    Private mColumns As New WeltevelHeaderColumns(Me)

    ''' <summary>
    ''' Re-entry guard for ME_ColumnWidthChanged. It is set while that handler widens column 0, so
    ''' the width change the handler causes itself is ignored instead of recursing.
    ''' </summary>
    Private CChanged As Boolean
    ''' <summary>
    ''' Editor control of the first editable column, chosen by Me_ItemActivate. ME_KeyDown focuses
    ''' it again after Enter and any key other than Space, Escape or Delete.
    ''' </summary>
    Private ToBeFocused As Control
    ''' <summary>
    ''' When False, Enter in ME_KeyDown neither opens the editors nor raises the double-click event.
    ''' Activation through the ItemActivate event still reaches Me_ItemActivate, which does not
    ''' check this flag.
    ''' </summary>
    Private mEnableItemHit As Boolean = True
    Private mAllowDelete As Boolean = False
    ''' <summary>
    ''' Confirmation text for deletion when RightToLeftLayout is off; an empty string skips the
    ''' confirmation box entirely.
    ''' </summary>
    Private mEnDeleteQuestion As String = "Are you sure you want to delete this item ?"
    ''' <summary>
    ''' Confirmation text used instead of mEnDeleteQuestion when RightToLeftLayout is set; an empty
    ''' string likewise skips the box.
    ''' </summary>
    Private mArDeleteQuestion As String = "åá ÊÑíÏ ãÓÍ åÐÇ ÇáÈíÇä¿  "
    ''' <summary>
    ''' Value kept in ListViewItem.Tag for rows that come from a DataTable. Drow is the source row,
    ''' or Nothing for a row not yet saved, and NewItem marks a row whose cells load empty into the
    ''' editors. Being a structure, it is copied on each read of Tag, so any change must be assigned
    ''' back to Tag.
    ''' </summary>
    Public Structure DataItem
        Dim Drow As DataRow
        Dim Tag As Object
        Dim NewItem As Boolean
    End Structure
    ''' <summary>
    ''' Set by ReadDataTable. While True, Me_ItemActivate reads NewItem from each row's tag, which
    ''' requires every item's Tag to be a DataItem.
    ''' </summary>
    Private IsDataTableExist As Boolean = False
    ''' <summary>
    ''' Table last passed to ReadDataTable; SaveTable appends new rows to it and returns it.
    ''' </summary>
    Private ExistDataTable As DataTable

    Friend WithEvents mPrintAdapter As ListViewPrintAdapter
    ''' <summary>
    ''' Affects only the existing items: ReadDataTable clears and rebuilds the columns in both
    ''' modes.
    ''' </summary>
    Enum DataReadingMode
        Add
        ClearThenAdd
    End Enum
    Dim mEditMode As Boolean = False
    Private mShowTotals As Boolean = False
    Private mShowTotalID As Integer = 0
    Dim Lvhov As WeltevelListView
    Dim Fx As frmWeltevelLVHov
    Public mwidth As Integer
    Private CrLeft As Integer = 0
    Private CrTop As Integer = 0
#End Region
    ''' <summary>
    ''' Sets up a details view with grid lines and full-row selection, adds the helper child
    ''' controls, and binds the print adapter to this control.
    ''' </summary>
    Sub New()
        MyBase.New()
        InitializeComponent()
        View = View.Details
        GridLines = True
        FullRowSelect = True
        HideSelection = False
        Font = New Font("Tahoma", 9)
        OwnerDraw = False
        ' Double buffering with Opaque off lets the control paint its own background without
        ' flicker.
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.Opaque, False)

        btnHowver.Width = 13
        btnHowver.Height = 10
        btnHowver.Left = Me.Width - 20
        btnHowver.Top = 3
        btnHowver.Visible = False
        Me.Controls.AddRange(New Control() {btnHowver})
        Me.Controls.AddRange(New Control() {GpMove, PNLDRCorn, PNLTLCorn, PnlTop, PnlLeft, PnlRight, PnlBottom})
        Me.Controls.Add(cboFind)
        ' The adapter prints whatever control its DataGrid points at; Print may temporarily point
        ' it at a mirrored copy.
        If mPrintAdapter Is Nothing Then mPrintAdapter = New ListViewPrintAdapter
        mPrintAdapter.DataGrid = Me
        mEditCellFont = Font
        ' Hides the edge and corner panels added above. Setting Resiezable to True later shows
        ' them, and ME_Resize lays them out.
        Resiezable = False
        lblTotal.Top = btnHowver.Top + btnHowver.Height + 5
        lblTotal.Left = Me.Width - lblTotal.Width - 3
        SmallImageList = Nothing
        LargeImageList = Nothing
        Me.Controls.Add(lblTotal)
        ' Tip hosts lblTipTotal and btnSelectAll here. The Printable, AllowDeleteItem and AddNew
        ' setters add or remove their buttons from it later.
        Tip.BoxHeight = 18
        Tip.BoxWidth = 20
        Tip.Controls.AddRange(New Control() {lblTipTotal, btnSelectAll})
        Tip.ActiveControl = lblTipTotal
        lblTipTotal.Top = 0
        lblTipTotal.BringToFront()

        Me.Controls.Add(Tip)
        SetStyle(ControlStyles.ContainerControl, True)
        Tip.BoxHeight = 18
        Tip.BoxWidth = 20
        ' Starts Tip flush with the right edge; the ClientSizeChanged and Invalidated handlers
        ' reposition it whenever the size or content changes.
        Tip.Left = Me.Width - Tip.BoxWidth
        Tip.TipOrentation = Orientation.Vertical
        Tip.BoxVisible = False

    End Sub
    ''' <summary>
    ''' Reads and writes Tip.Visible directly. The Invalidated handler also hides Tip again whenever
    ''' this is False.
    ''' </summary>
    <Browsable(True)> Public Property ShowTip() As Boolean
        Get
            Return Tip.Visible
        End Get
        Set(ByVal value As Boolean)
            Tip.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' Counts checked items by scanning every item on each read, so the cost grows with
    ''' Items.Count.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Property CheckedItemCount() As Integer
        Get
            Dim i As Integer = 0
            For Each Lx As ListViewItem In Items
                If Lx.Checked Then i += 1
            Next Lx
            Return i
        End Get
    End Property
    ''' <summary>
    ''' Matches trimmed, case-insensitive header text and returns the first match. For example, "
    ''' price " finds a header "Price", and no match returns Nothing.
    ''' </summary>
    Public Function ColumnFromText(ByVal text As String) As ColumnHeader
        For Each c As ColumnHeader In Me.Columns
            If c.Text.Trim.ToLower = text.Trim.ToLower Then Return c
        Next c
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns Nothing when no header matches. Otherwise the item must have a subitem at that
    ''' column's index, or the indexer raises an error.
    ''' </summary>
    Public Function SubItemFromColText(ByVal Lx As ListViewItem, ByVal text As String) As String
        Dim indx As Integer = -1
        If Not ColumnFromText(text) Is Nothing Then
            indx = ColumnFromText(text).Index
        End If
        If indx = -1 Then
            Return Nothing
        End If
        Return Lx.SubItems(indx).Text
    End Function
    ''' <summary>
    ''' Hides the control while every column autosizes to its content, so intermediate widths are
    ''' never painted. Column 0 then gets 10 extra pixels.
    ''' </summary>
    Public Sub AutoSize()
        Me.Visible = False
        For Each c As ColumnHeader In Me.Columns
            c.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            If c.Index = 0 Then
                c.Width += 10
            End If
        Next c
        Me.Visible = True
    End Sub
    ''' <summary>
    ''' Setting a non-empty caption redraws it at once. An empty caption leaves the previous label
    ''' text on screen until DrawBackCaption runs again.
    ''' </summary>
    Public Property Caption() As String
        Get
            Return mCaption
        End Get
        Set(ByVal value As String)
            mCaption = value
            If mCaption <> "" Then
                DrawBackCaption()
            End If
        End Set
    End Property
    Public Property DrawCaption() As Boolean
        Get
            Return mDrawCaption
        End Get
        Set(ByVal value As Boolean)
            mDrawCaption = value
        End Set
    End Property
    Dim lblCaption As New Label
    Dim lblCaptionFont As New Font("Tahoma", 16)
    ''' <summary>
    ''' Places an auto-sized label in the bottom-right corner. It runs again after each resize,
    ''' FitToContents and total-label text change, so the label follows the control's size.
    ''' </summary>
    Public Sub DrawBackCaption()
        If Not mDrawCaption Then
            lblCaption.Visible = False
            Exit Sub
        Else
            lblCaption.AutoSize = True
            lblCaption.Text = mCaption
            lblCaption.AutoSize = True
            ' Adds the label only once, so repeated calls just move and restyle it.
            If Not Controls.Contains(lblCaption) Then Me.Controls.Add(lblCaption)
            lblCaption.Left = Width - lblCaption.Width
            lblCaption.Top = Height - lblCaption.Height
            lblCaption.Visible = True
            lblCaption.BackColor = Color.Transparent
            lblCaption.Font = lblCaptionFont

            ' Alpha is 70 out of 255, which leaves the caption mostly see-through over the rows.
            lblCaption.ForeColor = Color.FromArgb(100 - 30, 200, 220, 119)
        End If
    End Sub

    ''' <summary>
    ''' Keeps Tip at the top-right corner. The offset xr starts at 10, becomes 25 for a
    ''' right-to-left layout and grows by 6 when there are items. For example, Width 300 with items
    ''' and left-to-right layout gives Tip.Left = 300 - 20 - 16 = 264.
    ''' </summary>
    Private Sub WeltevelListView_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        Dim xr As Single = 10
        Tip.BoxWidth = 20
        If Me.RightToLeftLayout = True Then
            xr = 25
        End If
        ' From here on, any error in a step is ignored and the next line runs.
        On Error Resume Next
        If Items.Count > 0 Then
            xr += 6
        End If
        Tip.Left = CSng(Me.Width - Tip.BoxWidth)
        Tip.Left -= xr
        Tip.Top = 0
        Tip.BringToFront()
    End Sub

    ''' <summary>
    ''' Same Tip placement as the ClientSizeChanged handler, run on every invalidation. It also
    ''' re-anchors lblTotal and shows the item count in lblTipTotal.
    ''' </summary>
    Private Sub WeltevelListView_INv(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        Dim xr As Single = 10
        Tip.BoxWidth = 20
        If Me.RightToLeftLayout = True Then
            xr = 25
        End If
        On Error Resume Next
        If Items.Count > 0 Then
            xr += 6
        End If
        Tip.Left = CSng(Me.Width - Tip.BoxWidth)
        Tip.Left -= xr
        Tip.Top = 0
        Tip.BringToFront()
        lblTotal.Left = Me.Width - lblTotal.Width - 5
        ' The integer count is converted to text implicitly.
        lblTipTotal.Text = Items.Count
    End Sub

    ''' <summary>
    ''' Second Invalidated handler. It lays out lblTotal, and btnHowver in details view, the same
    ''' way ME_Resize does, then calls ME_Click, so a repaint also hides any open column editors.
    ''' </summary>
    Private Sub WeltevelListView_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        lblTotal.Text = Items.Count
        If lblTotal.Visible = True Then
            If View = View.Details Then
                If Items.Count > 0 Then
                    lblTotal.Text = Items.Count

                    ' Treats each row as 30 pixels plus 30 for the header. For example, 10 items
                    ' estimate 330 pixels; in a 300-pixel-high control the label moves to 15
                    ' pixels from the right edge instead of 3.
                    If Items.Count * 30 + 30 > Height Then
                        lblTotal.Left = Me.Width - lblTotal.Width - 15
                    Else
                        lblTotal.Left = Me.Width - lblTotal.Width - 3
                    End If
                Else
                    lblTotal.Left = Me.Width - lblTotal.Width - 3
                End If
                btnHowver.Top = 1
                lblTotal.Top = btnHowver.Height + 1
            Else
                lblTotal.Left = Me.Width - lblTotal.Width - 2
                btnHowver.Top = 0
                If btnHowver.Visible = True Then
                    lblTotal.Top = btnHowver.Top + btnHowver.Height
                Else
                    lblTotal.Top = 1

                End If

            End If
        End If

        Tip.Left = Me.Width - Tip.Width - 6
        ' Keeps Tip hidden when ShowTip is False, even after other code has made it visible.
        If Not ShowTip Then Tip.Visible = False
        ME_Click(Me, e)
    End Sub
    ''' <summary>
    ''' Clears text boxes, combo boxes and NumericTextBoxWeltevel fields and unchecks check boxes on
    ''' the owning form. Only the form's direct children are visited, so controls inside panels or
    ''' group boxes keep their values. Without a form it does nothing.
    ''' </summary>
    Public Sub ResetFields()
        Dim Cnt As ContainerControl = Me.FindForm()
        If Cnt Is Nothing Then Exit Sub
        For Each C As Control In Cnt.Controls
            If TypeOf (C) Is TextBox Or TypeOf (C) Is ComboBox Or TypeOf (C) Is NumericTextBoxWeltevel Then
                C.Text = ""
            ElseIf TypeOf (C) Is CheckBox Then
                CType(C, CheckBox).Checked = False
            End If
        Next C
    End Sub
    ''' <summary>
    ''' After a user resizes a column, all rows are redrawn. If column 0 was resized and there are
    ''' rows, it gets 2 more pixels.
    ''' </summary>
    Private Sub ME_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles Me.ColumnWidthChanged
        If CChanged Then Return
        If Items.Count > 0 Then
            RedrawItems(0, Items.Count - 1, True)
        End If
        If Items.Count > 0 Then
            If Columns(e.ColumnIndex).Index = 0 Then
                ' Changing Width raises ColumnWidthChanged again; the flag makes that nested call
                ' return at once.
                CChanged = True
                Columns(e.ColumnIndex).Width += 2

                CChanged = False
            End If
        End If
        Tip.Refresh()
    End Sub

    ''' <summary>
    ''' Repositions btnHowver, lblTotal and, when Resiezable, the edge panels for the new size, then
    ''' redraws the caption.
    ''' </summary>
    Private Sub ME_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        btnHowver.Left = Me.Width - 20
        lblTotal.Text = Items.Count
        If lblTotal.Visible = True Then
            If View = View.Details Then
                If Items.Count > 0 Then
                    lblTotal.Text = Items.Count
                    If Items.Count * 30 + 30 > Height Then
                        lblTotal.Left = Me.Width - lblTotal.Width - 15
                    Else
                        lblTotal.Left = Me.Width - lblTotal.Width - 3
                    End If
                Else
                    lblTotal.Left = Me.Width - lblTotal.Width - 3
                End If
                btnHowver.Top = 1
                lblTotal.Top = btnHowver.Height + 1
            Else
                lblTotal.Left = Me.Width - lblTotal.Width - 2
                btnHowver.Top = 0
                If btnHowver.Visible = True Then
                    lblTotal.Top = btnHowver.Top + btnHowver.Height
                Else
                    lblTotal.Top = 1
                End If
            End If
        End If
        ' The edge panels are laid out only in resizable mode; otherwise they stay hidden and keep
        ' their old bounds.
        If Resiezable Then
            PnlTop.Top = 1
            PnlTop.Width = Me.Width
            PnlTop.Height = 2
            PnlTop.Left = 2
            PnlLeft.Left = 0
            PnlLeft.Width = 1
            PnlLeft.Height = Me.Height
            PnlLeft.Top = 2
            PnlRight.Top = 0
            PnlRight.Height = Me.Height - 2
            PnlRight.Width = 2
            PnlRight.Left = Me.Width - PnlRight.Width - 1
            PnlBottom.Width = Me.Width - 2
            PnlBottom.Height = 2
            ' With a single-line border the bottom strip moves up one more pixel so it sits inside
            ' the border.
            If Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle Then
                PnlBottom.Top = Me.Height - PnlBottom.Height - 1
            Else
                PnlBottom.Top = Me.Height - PnlBottom.Height
            End If
            PnlBottom.Left = 0
            PNLDRCorn.Top = PnlBottom.Top
            PNLDRCorn.Left = PnlRight.Left
            PNLTLCorn.Left = 0
            PNLTLCorn.Top = 0
            PNLTLCorn.Width = 2
            PNLTLCorn.Height = 2
            GpMove.Top = 0
            GpMove.Width = 30

            GpMove.Height = 4
            ' Centres the 30-pixel move grip; for a 400-pixel-wide control, Left = 200 - 15 = 185.
            GpMove.Left = Me.Width / 2 - GpMove.Width / 2
        End If
        DrawBackCaption()
    End Sub
    ''' <summary>
    ''' Shared "close editing" routine: it hides every column's editor control and, unless a search
    ''' is in progress, the find box. Searching is reset each time, so only the first call after a
    ''' search keeps the find box open.
    ''' </summary>
    Protected Overridable Sub ME_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        For i As Integer = 0 To mColumnsControls.Count - 1
            If mColumnsControls(i).Control Is Nothing Then
            Else
                mColumnsControls(i).Control.Visible = False
            End If
        Next
        If Not Searching Then
            cboFind.Visible = False
        End If
        Searching = False
    End Sub

    ''' <summary>
    ''' FindStringIn sets Searching before changing the selection. That selection change only clears
    ''' the flag; any other selection change closes the editors.
    ''' </summary>
    Private Sub ME_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles Me.ItemSelectionChanged
        If Searching Then
            Searching = False
        Else
            ME_Click(New Object, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Space calls ShowHideNode and Escape closes the editors. Enter opens the editors for each
    ''' selected item and raises the double-click event, and Delete removes the selection after
    ''' confirmation. Nothing happens while the find box is open, so its keystrokes are not taken as
    ''' list commands.
    ''' </summary>
    Private Sub ME_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If cboFind.Visible Then Exit Sub
        If e.KeyCode = Keys.Space Then
            ShowHideNode()
        ElseIf e.KeyCode = Keys.Escape Then
            ME_Click(New Object, New EventArgs)
        Else
            Dim CancelDeleting As Boolean = False
            ' Enter acts once per selected item. Delete handles all selected items in the first
            ' pass and then leaves.
            For Each Lx As ListViewItem In SelectedItems
                If e.KeyCode = Keys.Enter Then
                    If mEnableItemHit Then
                        Me_ItemActivate(Me, New EventArgs)
                        RaiseEventItemDoubleClick(Me, Lx)
                    End If
                ElseIf e.KeyCode = Keys.Delete Then
                    ' Without AllowDeleteItem, Delete does nothing, and the focus step below is
                    ' skipped as well.
                    If Not AllowDeleteItem Then Exit Sub
                    If CancelDeleting Then Continue For

                    If Not RightToLeftLayout Then
                        If mEnDeleteQuestion <> "" Then
                            ' Any answer other than Yes cancels the whole deletion.
                            If MsgBox(mEnDeleteQuestion, MsgBoxStyle.YesNo + MsgBoxStyle.Information) <> MsgBoxResult.Yes Then Exit Sub
                        End If
                    Else
                        If mArDeleteQuestion <> "" Then
                            If MsgBox(mArDeleteQuestion, MsgBoxStyle.YesNo + MsgBoxStyle.Information) <> MsgBoxResult.Yes Then Exit Sub
                        End If
                    End If
                    ' Copies the selection first, because removing items changes SelectedItems
                    ' while it would be enumerated.
                    Dim TmpList As New ArrayList
                    For Each lx2 As ListViewItem In SelectedItems
                        TmpList.Add(lx2)
                    Next lx2
                    For Each lx2 As ListViewItem In TmpList
                        ' CancelDeleting is never reset inside this loop. Once it is True after a
                        ' RaiseEventItemDeleting call, that item and every later one are kept and
                        ' no ItemDeleted event is raised for them.
                        RaiseEventItemDeleting(Me, lx2, CancelDeleting)
                        If Not CancelDeleting Then Items.Remove(lx2)
                        ' A bound row is also deleted from its DataTable. Per ADO.NET, a row added
                        ' since the last AcceptChanges is removed outright, while others are
                        ' marked Deleted.
                        If Not CancelDeleting AndAlso TypeOf lx2.Tag Is DataItem Then
                            Dim mDx As WeltevelListView.DataItem = CType(lx2.Tag, DataItem)
                            If Not mDx.Drow Is Nothing Then
                                mDx.Drow.Delete()
                            End If
                        End If
                        If Not CancelDeleting Then RaiseEventItemDeleted(Me, lx2)
                    Next lx2
                    Exit Sub
                End If
            Next Lx
            ' After Enter, moves focus to the first editor if it is showing, so typing goes
            ' straight into the cell.
            If Not ToBeFocused Is Nothing Then
                If ToBeFocused.Visible Then ToBeFocused.Focus() Else Me.Focus()
            Else
                Me.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lays the editor controls over each selected row: each column's control gets the column's
    ''' left and width, the row's top, the list font and the current cell value, then is shown.
    ''' Columns marked None get no editor. Any error is shown in a message box instead of
    ''' propagating.
    ''' </summary>
    Protected Overrides Sub Me_ItemActivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ItemActivate
        Try
            Dim Counter As Integer = 0
            Dim firstControlSetted As Boolean = False
            '-------------------------
            'Edite mode assignement
            '-------------------------
            Dim mDx As WeltevelListView.DataItem
            Dim TabIndx As Integer = 0
            For Each c As ColumnHeader In Columns
                ' Stops at the first column that has no entry in mColumnsControls, so columns
                ' beyond the configured ones get no editor.
                If mColumnsControls.Count < c.Index + 1 Then Exit Sub
                If mColumnsControls(c).ControlType = WeltevelControlType.None Then Continue For
                If Not firstControlSetted Then
                    ToBeFocused = mColumnsControls(c).Control
                    firstControlSetted = True
                End If

                'Get General column information
                mColumnsControls(c).Control.Width = c.Width
                ' Column 0 is narrowed by 4 pixels and moved right by the same amount, so the
                ' row's leading area stays visible.
                mColumnsControls(c).Control.Left = GetColLeft(c)
                If c.Index = 0 Then
                    mColumnsControls(c).Control.Left += 4
                    mColumnsControls(c).Control.Width -= 4
                End If
                ' With several rows selected, the same control is moved to each row in turn, so it
                ' ends up on the last selected row with that row's value.
                For Each Lx As ListViewItem In SelectedItems

                    Lx.EnsureVisible()
                    If Not firstControlSetted Then
                        ToBeFocused = mColumnsControls(c).Control
                        firstControlSetted = True
                    End If
                    ' Uses the row's current bounds. Scrolling later leaves the control where it
                    ' was, which is why the MouseWheel handler closes the editors.
                    mColumnsControls(c).Control.Top = Lx.Bounds.Top
                    mColumnsControls(c).Control.Font = Font
                    mColumnsControls(c).Control.TabIndex = TabIndx
                    TabIndx += 1
                    Select Case mColumnsControls(c).ControlType
                        Case WeltevelControlType.TextBOX, WeltevelControlType.Numeric
                            ' For a bound row flagged NewItem the box starts empty instead of
                            ' showing the placeholder text.
                            If IsDataTableExist Then
                                mDx = CType(Lx.Tag, DataItem)
                                If mDx.NewItem = False Then
                                    CType(mColumnsControls(c).Control, TextBox).Text = Lx.SubItems(c.Index).Text
                                Else
                                    CType(mColumnsControls(c).Control, TextBox).Text = ""
                                End If
                            Else
                                CType(mColumnsControls(c).Control, TextBox).Text = Lx.SubItems(c.Index).Text
                            End If
                        Case WeltevelControlType.CheckBox
                            If IsDataTableExist Then
                                mDx = CType(Lx.Tag, DataItem)
                                If mDx.NewItem = False Then CType(mColumnsControls(c).Control, CheckBox).Checked = IIf(Lx.SubItems(c.Index).Text <> "", True, False)
                            Else
                                ' Any non-blank cell text counts as checked; for bound rows that
                                ' are not new, the text is not trimmed first.
                                CType(mColumnsControls(c).Control, CheckBox).Checked = IIf(Lx.SubItems(c.Index).Text.Trim <> "", True, False)
                            End If
                        ' Selects the first combo entry whose value equals the cell text exactly.
                        ' When there is no match, the previous selection is kept.
                        Case WeltevelControlType.Combo
                            mColumnsControls(c).ComboCTL.Text = ""
                            If IsDataTableExist Then
                                mDx = CType(Lx.Tag, DataItem)
                                If mDx.NewItem = False Then

                                    For I As Integer = 0 To CType(mColumnsControls(c).Control, System.Windows.Forms.ComboBox).Items.Count - 1
                                        If CType(mColumnsControls(c).Control, System.Windows.Forms.ComboBox).Items(I) = Lx.SubItems(c.Index).Text Then
                                            CType(mColumnsControls(c).Control, System.Windows.Forms.ComboBox).SelectedIndex = I
                                            Exit For
                                        End If
                                    Next
                                End If
                            Else
                                CType(mColumnsControls(c).Control, System.Windows.Forms.ComboBox).FlatStyle = FlatStyle.Flat
                                For I As Integer = 0 To CType(mColumnsControls(c).Control, System.Windows.Forms.ComboBox).Items.Count - 1
                                    If CType(mColumnsControls(c).Control, System.Windows.Forms.ComboBox).Items(I) = Lx.SubItems(c.Index).Text Then
                                        CType(mColumnsControls(c).Control, System.Windows.Forms.ComboBox).SelectedIndex = I
                                        Exit For
                                    End If
                                Next
                            End If


                        ' Matches the cell text against Col1 of each MultiComboListItem entry.
                        Case WeltevelControlType.MultiCombo
                            If IsDataTableExist Then
                                mDx = CType(Lx.Tag, DataItem)
                                If mDx.NewItem = False Then
                                    For I As Integer = 0 To mColumnsControls(c).MultiCombo.Items.Count - 1
                                        If CType(mColumnsControls(c).MultiCombo.Items(I), MultiComboListItem).Col1 = Lx.SubItems(c.Index).Text Then
                                            mColumnsControls(c).MultiCombo.SelectedIndex = I
                                            Exit For
                                        End If
                                    Next
                                End If
                            Else
                                CType(mColumnsControls(c).Control, System.Windows.Forms.ComboBox).FlatStyle = FlatStyle.Flat
                                For I As Integer = 0 To CType(mColumnsControls(c).Control, System.Windows.Forms.ComboBox).Items.Count - 1

                                    If CType(mColumnsControls(c).MultiCombo.Items(I), MultiComboListItem).Col1 = Lx.SubItems(c.Index).Text Then

                                        mColumnsControls(c).MultiCombo.SelectedIndex = I
                                        Exit For
                                    End If
                                Next
                            End If

                        ' Falls back to today's date when the cell text cannot be converted to a
                        ' date.
                        Case WeltevelControlType.Date, WeltevelControlType.Time
                            If IsDataTableExist Then
                                mDx = CType(Lx.Tag, DataItem)
                                If mDx.NewItem = False Then
                                    Dim xd As String = Today.ToShortDateString
                                    Try
                                        xd = CStr(CDate(Lx.SubItems(c.Index).Text))
                                    Catch ex As Exception
                                    End Try
                                    ' Handles time-only values: CStr of a time-only Date has no
                                    ' date part. For example, "10:30" becomes "10:30:00 AM", has
                                    ' no slash, and becomes "1/1/2000 10:30:00 AM". This relies on
                                    ' the date part being written with slashes.
                                    xd = xd.Replace("0001", "2000")
                                    If InStr(1, xd, "/") = 0 Then xd = "1/1/2000 " & xd
                                    CType(mColumnsControls(c).Control, DateTimePicker).Value = xd
                                End If
                            Else
                                Dim xd As String = Today.ToShortDateString
                                Try
                                    xd = CStr(CDate(Lx.SubItems(c.Index).Text))
                                Catch ex As Exception
                                End Try
                                xd = xd.Replace("0001", "2000")
                                If InStr(1, xd, "/") = 0 Then xd = "1/1/2000 " & xd
                                CType(mColumnsControls(c).Control, DateTimePicker).Value = xd
                            End If
                    End Select
                    ' Radio buttons are keyed on a Tag whose text is "NewItem" instead of on
                    ' DataItem.
                    If TypeOf mColumnsControls(c).Control Is RadioButton Then
                        If Lx.Tag.ToString <> "NewItem" Then
                            CType(mColumnsControls(c).Control, RadioButton).Checked = IIf(Lx.SubItems(c.Index).Text <> "", True, False)
                        End If
                    End If
                    mColumnsControls(c).Control.Visible = True
                    mColumnsControls(c).Control.BringToFront()
                Next Lx
            Next c
            '------------------------------------
            Dim M As Integer = 0
            ' Gives every editor the height of the first column's editor, so the overlaid row has
            ' an even height.
            For Each c As ColumnHeader In Columns
                If Not ColumnsControls(c).Control Is Nothing Then
                    M = ColumnsControls(c).Control.Height
                    Exit For
                End If
            Next
            For Each c As ColumnHeader In Columns
                If Not ColumnsControls(c).Control Is Nothing Then
                    ColumnsControls(c).Control.Height = M
                End If
            Next
            For Each c As ColumnHeader In Columns
                If Not ColumnsControls(c).Control Is Nothing Then
                    ColumnsControls(c).Control.Focus()
                    Exit For
                End If
            Next

            ' Focus ends on ToBeFocused, the first editable column's control, after the focus pass
            ' above.
            If Not ToBeFocused Is Nothing Then ToBeFocused.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Ctrl+click on a header opens the find box over that column. A plain click toggles the sort
    ''' order of that column using a WeltevelSorter.
    ''' </summary>
    Private Sub Me_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles Me.ColumnClick
        If My.Computer.Keyboard.CtrlKeyDown Then 'Search...
            If Not Searchable Then Exit Sub
            ' The find box is offered only when there are rows to search.
            If Items.Count = 0 Then Exit Sub
            cboFind.Left = GetColLeft(Columns(e.Column))
            cboFind.Width = Columns(e.Column).Width
            ME_Click(sender, New EventArgs)
            cboFind.Visible = True
            Dim exist As Boolean = False
            Dim i As Integer
            cboFind.Items.Clear()
            On Error Resume Next
            ' Fills the find box with the column's distinct non-blank values in row order. For
            ' example, cells "A", "", "B", "A" give the entries A and B.
            For Each lx As ListViewItem In Items
                If lx.SubItems(e.Column).Text.Trim <> "" Then
                    exist = False
                    For i = 0 To cboFind.Items.Count - 1
                        If cboFind.Items(i) = lx.SubItems(e.Column).Text Then
                            exist = True
                            Exit For
                        End If
                    Next
                    If exist = False Then cboFind.Items.Add(lx.SubItems(e.Column).Text)
                End If
            Next lx
            ' The column index stored in Tag is what cboFind_TextChanged searches in.
            cboFind.Tag = e.Column
            cboFind.Text = ""
            cboFind.Focus()
            cboFind.DroppedDown = False
            Exit Sub
        Else
            cboFind.Visible = False
            Dim ColIndex As Integer = e.Column
            ' Each plain click flips the column's stored Sorting between Ascending and Descending.
            ' The header Tag, read with Val, supplies the WeltevelSorter.Type.
            If Not Sortable Then Exit Sub
            ' Determine whether the column is the same as the last column clicked.
            If ColumnsControls(ColIndex).Sorting = Dramelio.Controls.Sorting.Ascending Then
                ListViewItemSorter = New WeltevelSorter(ColIndex, CType(Val(Columns(ColIndex).Tag), WeltevelSorter.Type), True)
                ColumnsControls(ColIndex).Sorting = Dramelio.Controls.Sorting.Descending
            Else
                ListViewItemSorter = New WeltevelSorter(ColIndex, CType(Val(Columns(ColIndex).Tag), WeltevelSorter.Type), False)
                ColumnsControls(ColIndex).Sorting = Dramelio.Controls.Sorting.Ascending
            End If
        End If
    End Sub
    ''' <summary>
    ''' Exposes this control typed as a plain ListView.
    ''' </summary>
    Protected Friend ReadOnly Property Listview() As Windows.Forms.ListView
        Get
            Return Me
        End Get
    End Property

    Public Property EnableItemHit() As Boolean
        Get
            Return mEnableItemHit
        End Get
        Set(ByVal value As Boolean)
            mEnableItemHit = value
        End Set
    End Property

    ''' <summary>
    ''' Also adds or removes the delete button in Tip. Removing it does not affect the Delete key,
    ''' which checks this property separately.
    ''' </summary>
    Public Shadows Property AllowDeleteItem() As Boolean
        Get
            Return mAllowDelete
        End Get
        Set(ByVal value As Boolean)
            mAllowDelete = value
            If value Then
                If Not Tip.Controls.Contains(btnDelete) Then Tip.Controls.Add(btnDelete)
            Else
                If Tip.Controls.Contains(btnDelete) Then Tip.Controls.Remove(btnDelete)
            End If
            Tip.TipOrentation = Orientation.Vertical
        End Set
    End Property
    Public Property DeleteQuestionEn() As String
        Get
            Return mEnDeleteQuestion
        End Get
        Set(ByVal value As String)
            mEnDeleteQuestion = value
        End Set
    End Property
    ''' <summary>
    ''' Raises the item double-click event for each selected row without opening the editors.
    ''' </summary>
    Public Sub HitItem()
        For Each Lx As ListViewItem In SelectedItems
            RaiseEventItemDoubleClick(Me, Lx)

        Next Lx
    End Sub
    ''' <summary>
    ''' Raises ItemDeleting for each selected row and, unless that sets CancelDeleting, asks for
    ''' confirmation for that row. Answering anything but Yes stops the whole method, leaving later
    ''' rows in place. A bound row's DataRow is deleted together with the list item.
    ''' </summary>
    Public Sub DeleteSelectedItems()
        For Each Lx As ListViewItem In SelectedItems
            If Not AllowDeleteItem Then Exit For
            Dim CancelDeleting As Boolean
            RaiseEventItemDeleting(Me, Lx, CancelDeleting)
            If Not CancelDeleting Then
                If Not RightToLeftLayout Then
                    If mEnDeleteQuestion <> "" Then
                        If MsgBox(mEnDeleteQuestion, MsgBoxStyle.YesNo + MsgBoxStyle.Information) <> MsgBoxResult.Yes Then Exit Sub
                    End If
                Else
                    If mArDeleteQuestion <> "" Then
                        If MsgBox(mArDeleteQuestion, MsgBoxStyle.YesNo + MsgBoxStyle.Information) <> MsgBoxResult.Yes Then Exit Sub
                    End If
                End If
                If TypeOf (Lx.Tag) Is DataItem Then
                    Dim mDx As WeltevelListView.DataItem = CType(Lx.Tag, DataItem)
                    If Not mDx.Drow Is Nothing Then
                        mDx.Drow.Delete()
                    End If
                End If

                Lx.Remove()
                RaiseEventItemDeleted(Me, Lx)
            End If
        Next Lx
    End Sub
    Public Property DeleteQuestionAr() As String
        Get
            Return mArDeleteQuestion
        End Get
        Set(ByVal value As String)
            mArDeleteQuestion = value
        End Set
    End Property
    ''' <summary>
    ''' Sums the widths of the columns before Col in index order. For widths 100, 80 and 60, the
    ''' column at index 2 starts at 180; column 0 starts at 0.
    ''' </summary>
    Public Function GetColLeft(ByVal Col As ColumnHeader) As Integer
        Dim R As Integer = 0
        For Each C As ColumnHeader In Columns
            If C.Index = Col.Index Then
                Exit For
            Else
                R += C.Width
            End If
        Next C
        Return R
    End Function
    ''' <summary>
    ''' Also adds or removes the add-new button in Tip.
    ''' </summary>
    Public Overrides Property AddNew() As Boolean
        Get
            Return MyBase.AddNew
        End Get
        Set(ByVal value As Boolean)
            MyBase.AddNew = value
            If value Then
                If Not Tip.Controls.Contains(btnAddNew) Then Tip.Controls.Add(btnAddNew)
            Else
                If Tip.Controls.Contains(btnAddNew) Then Tip.Controls.Remove(btnAddNew)
            End If
            Tip.TipOrentation = Orientation.Vertical
        End Set
    End Property
    ''' <summary>
    ''' Rebuilds the columns from the table and adds one row per DataRow, tagged with a DataItem
    ''' pointing at that row. It then enables AddNew and calls AddNewDataItem. The control is hidden
    ''' while this runs.
    ''' </summary>
    Public Sub ReadDataTable(ByVal Dt As DataTable, ByVal RMode As DataReadingMode)
        Visible = False
        ExistDataTable = Dt
        Me.Columns.Clear()
        If RMode = DataReadingMode.ClearThenAdd Then
            Items.Clear()
        End If
        ' A table without columns returns here, after the columns were cleared and while the
        ' control is still hidden.
        If Dt.Columns.Count = 0 Then Exit Sub
        Dim vh As ColumnHeader
        For Each c As DataColumn In Dt.Columns
            ' Read-only, unique and auto-increment columns, and any column captioned "ID" in any
            ' letter case, get no list column.
            If c.ReadOnly Then Continue For
            If c.Unique Then Continue For
            If c.AutoIncrement Then Continue For
            If c.Caption.ToUpper = "ID" Then Continue For
            vh = New ColumnHeader
            vh.Text = c.Caption
            ' Divides by the table's full column count, skipped ones included. For example, width
            ' 600 with 6 table columns gives 100 each, even if only 4 are shown.
            vh.Width = Me.Width / Dt.Columns.Count
            ' Boolean columns get a check box editor; every other type, listed or not, gets a text
            ' box editor.
            Select Case c.DataType
                Case Type.GetType("System.String"), Type.GetType("System.Decimal"), Type.GetType("System.Int32")
                    Me.Columns.Add(vh)
                    mColumnsControls.Add(vh, Dramelio.Controls.WeltevelControlType.TextBOX)
                Case Type.GetType("System.Boolean")
                    Me.Columns.Add(vh)
                    mColumnsControls.Add(vh, Dramelio.Controls.WeltevelControlType.CheckBox)
                Case Else
                    Me.Columns.Add(vh)
                    mColumnsControls.Add(vh, Dramelio.Controls.WeltevelControlType.TextBOX)
            End Select
        Next c
        Dim i As Integer = 0
        Dim Lx As ListViewItem
        Dim t As Integer = 0
        Dim mDx As WeltevelListView.DataItem
        BeginUpdate()
        For Each Dr As DataRow In Dt.Rows
            Lx = New ListViewItem
            i += 1
            For Each Dc As DataColumn In Dt.Columns

                ' Uses the same skip rule as the header loop, so each cell lines up with its
                ' header.
                If Dc.ReadOnly OrElse Dc.Unique OrElse Dc.AutoIncrement OrElse Dc.Caption.ToUpper = "ID" Then
                    Continue For
                End If
                t += 1
                ' The first shown value becomes the item text; the rest become subitems in order.
                If t = 1 Then
                    Lx.Text = Dr(Dc).ToString
                Else
                    Lx.SubItems.Add(Dr(Dc).ToString)
                End If
            Next Dc
            t = 0
            ' Assigning Nothing resets every field of the structure, so Tag and NewItem start
            ' cleared for each row.
            mDx = Nothing
            mDx.Drow = Dr
            mDx.NewItem = False
            Lx.Tag = mDx
            Items.Add(Lx)
            i = 0
        Next Dr
        EndUpdate()
        ' From here on Me_ItemActivate reads NewItem from each row's tag.
        IsDataTableExist = True
        MyBase.AddNew = True
        AddNewDataItem()
        Visible = True
    End Sub
    ''' <summary>
    ''' Copies the visible cells into a new untyped table named after the control. In a
    ''' right-to-left layout the column order is reversed.
    ''' </summary>
    Public Function GetDataTable() As DataTable
        Dim Dt As New DataTable
        Dt.TableName = Me.Name
        Dim i As Integer = 0
        Dim FirstCol As Integer = 0
        Dim LastCol As Integer = Columns.Count - 1
        Dim ColStep As Integer = 1
        If RightToLeftLayout Then
            FirstCol = Columns.Count - 1
            ColStep = -1
            LastCol = 0
        End If
        For i = FirstCol To LastCol Step ColStep
            Dim dc As New DataColumn
            ' Appending the index keeps names unique when headers repeat; for example, two "Qty"
            ' headers at indexes 1 and 3 become "Qty1" and "Qty3".
            dc.ColumnName = Columns(i).Text & Columns(i).Index
            Dt.Columns.Add(dc)
        Next i
        Dim Lx As ListViewItem
        Dim ix As Integer = 0
        Dim Dr As DataRow
        ix = 0
        For Each Lx In Items
            Dr = Dt.NewRow
            Dr(0) = Lx.Text
            ix = 0
            ' i walks the source columns while ix counts output positions. For example, with three
            ' columns in a right-to-left layout, subitems 2, 1 and 0 go to table columns 0, 1 and
            ' 2.
            For i = FirstCol To LastCol Step ColStep
                ' Items with fewer subitems than columns leave the remaining cells DBNull.
                If i < Lx.SubItems.Count Then
                    Dr(ix) = Lx.SubItems(i).Text
                End If
                ix += 1
            Next i
            Dt.Rows.Add(Dr)
        Next Lx
        Return Dt
    End Function

    ''' <summary>
    ''' Writes edited cell text back into the table read by ReadDataTable and returns that table.
    ''' Each header text is used as a column name, so it must match a DataColumn name, as captions
    ''' left at their default do.
    ''' </summary>
    Public Function SaveTable() As DataTable
        Dim mDx As WeltevelListView.DataItem
        If Not IsDataTableExist Then
            MsgBox("There is no datatable assigened", MsgBoxStyle.Critical)
        End If
        Dim ix As Integer = 0
        For Each Lx As ListViewItem In Items
            ' Rows whose Tag is not a DataItem, such as the "Add New Record" placeholder row, are
            ' skipped.
            If TypeOf Lx.Tag Is DataItem Then
                mDx = Lx.Tag
                If Not mDx.Drow Is Nothing Then
                    Dim Dr As DataRow = CType(Lx.Tag, DataItem).Drow
                    Dim mDx1 As WeltevelListView.DataItem
                    mDx1 = CType(Lx.Tag, DataItem)
                    Dim c1 As ColumnHeader
                    For Each c1 In Columns
                        ' Converts by the target column's type. String takes the text, Decimal and
                        ' Int32 take Val of it, and Boolean uses CellToBoolean; columns of other
                        ' types keep their old value.
                        If Dr.Table.Columns(c1.Text).DataType = Type.GetType("System.String") Then
                            Dr(c1.Text) = Lx.SubItems(c1.Index).Text
                        ElseIf Dr.Table.Columns(c1.Text).DataType = Type.GetType("System.Decimal") Then
                            ' Val reads the leading number and ignores the rest. For example,
                            ' "12.5kg" gives 12.5 and "abc" gives 0.
                            Dr(c1.Text) = Val(Lx.SubItems(c1.Index).Text)
                        ElseIf Dr.Table.Columns(c1.Text).DataType = Type.GetType("System.Int32") Then

                            Dr(c1.Text) = Val(Lx.SubItems(c1.Index).Text)
                        ElseIf Dr.Table.Columns(c1.Text).DataType = Type.GetType("System.Boolean") Then
                            Dr(c1.Text) = CellToBoolean(Lx.SubItems(c1.Index).Text)
                        End If
                    Next c1
                    ' Replaces the tag with a fresh DataItem holding only the row, so NewItem and
                    ' Tag read as cleared afterwards.
                    Dim mDxv As DataItem
                    mDxv.Drow = Dr
                    Lx.Tag = mDxv
                Else

                    mDx = Lx.Tag
                    If mDx.NewItem = False Then
                        ' A row without a DataRow is created in ExistDataTable and added to it.
                        ' Its new DataItem links the item to that row, so a second SaveTable
                        ' updates it instead of adding it again.
                        Dim Dr As DataRow = ExistDataTable.NewRow()
                        Dim c1 As ColumnHeader
                        For Each c1 In Columns
                            If Dr.Table.Columns(c1.Text).DataType = Type.GetType("System.String") Then
                                Dr(c1.Text) = Lx.SubItems(c1.Index).Text
                            ElseIf Dr.Table.Columns(c1.Text).DataType = Type.GetType("System.Decimal") Then
                                Dr(c1.Text) = Val(Lx.SubItems(c1.Index).Text)
                            ElseIf Dr.Table.Columns(c1.Text).DataType = Type.GetType("System.Int32") Then

                                Dr(c1.Text) = Val(Lx.SubItems(c1.Index).Text)
                            ElseIf Dr.Table.Columns(c1.Text).DataType = Type.GetType("System.Boolean") Then
                                Dr(c1.Text) = CellToBoolean(Lx.SubItems(c1.Index).Text)
                            End If
                        Next c1
                        Dim mDFx As DataItem
                        mDFx.Drow = Dr
                        ExistDataTable.Rows.Add(Dr)
                        Lx.Tag = mDFx
                    End If
                End If
            End If
        Next Lx
        Return ExistDataTable
    End Function
    ''' <summary>
    ''' Accepts "True"/"False" in any letter case, otherwise any non-zero leading number. For
    ''' example, "true" gives True, "0" gives False, "3" gives True, and "" gives False.
    ''' </summary>
    Private Function CellToBoolean(ByVal s As String) As Boolean
        Dim b As Boolean
        If Boolean.TryParse(s.Trim, b) Then Return b
        Return Val(s) <> 0
    End Function
    ''' <summary>
    ''' Appends a grey placeholder row. It returns early when any selected row is not the last row,
    ''' and runs with no selection or only the last row selected.
    ''' </summary>
    Public Overrides Sub AddNewRegularItem()
        For Each Lx As ListViewItem In SelectedItems
            If Lx.Index <> Items.Count - 1 Then Exit Sub
        Next Lx
        ' Grey fore colour marks a placeholder. Earlier placeholders get the list's colour back
        ' and lose the placeholder text, so they become ordinary rows.
        For Each Lx As ListViewItem In Items
            If Lx.ForeColor = Color.LightGray Then
                Lx.ForeColor = Lx.ListView.ForeColor
                Lx.Text = Lx.Text.Replace("Add New Record", "")
                Lx.Text = Lx.Text.Replace("ÃÖÇÝÉ ÈíÇä ÌÏíÏ...", "")
            End If
        Next Lx

        Dim Lx1 As New ListViewItem
        If Not RightToLeftLayout Then
            Lx1.Text = "Add New Record"
        Else
            Lx1.Text = "ÃÖÇÝÉ ÈíÇä ÌÏíÏ..."
        End If


        ' Adds one blank subitem per column after the first, so the placeholder has a cell for
        ' every column.
        For Each C As ColumnHeader In Me.Columns
            If C.Index <> 0 Then
                Lx1.SubItems.Add("")
            End If
        Next C
        ' This colour is what the loop above later uses to find the placeholder again.
        Lx1.ForeColor = Color.LightGray
        Items.Add(Lx1)
        Me.RaiseEventItemAdded(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Raises Printing and prepares the grid to print. In a right-to-left layout it builds a
    ''' mirrored copy and points the adapter at it. It can fit the columns to their contents with
    ''' the print font, then shows the printer dialog and prints on OK.
    ''' </summary>
    Public Sub Print()

        Dim pris As PrintEventArgs = New PrintEventArgs(Me)
        RaiseEventPrinting(Me, pris)
        ' The copy reverses column order together with each column's print settings, so the page
        ' reads in the same visual order as the screen.
        If RightToLeftLayout Then
            Dim mGrid As New WeltevelListView
            Dim i As Integer = 0
            For i = Columns.Count - 1 To 0 Step -1
                mGrid.Columns.Add(Columns(i).Clone)
                mGrid.ColumnsControls(mGrid.Columns.Count - 1).Format = ColumnsControls(i).Format
                mGrid.ColumnsControls(mGrid.Columns.Count - 1).AddWidthToPrinter = ColumnsControls(i).AddWidthToPrinter
                mGrid.ColumnsControls(mGrid.Columns.Count - 1).MaxolumnPrintWidth = ColumnsControls(i).MaxolumnPrintWidth
                mGrid.ColumnsControls(mGrid.Columns.Count - 1).MinColumnPrintWidth = ColumnsControls(i).MinColumnPrintWidth
                mGrid.ColumnsControls(mGrid.Columns.Count - 1).FixedWidth = ColumnsControls(i).FixedWidth
            Next i

            mGrid.SmallImageList = SmallImageList
            mGrid.LargeImageList = LargeImageList
            For Each Lx As ListViewItem In Me.Items
                Dim Lx1 As New ListViewItem
                For i = 0 To Me.Columns.Count - 2
                    Lx1.SubItems.Add("")
                Next i
                ' Mirrors the cells: source column i goes to position Count - 1 - i. With three
                ' columns, cells 2, 1 and 0 land in 0, 1 and 2.
                For i = Columns.Count - 1 To 0 Step -1
                    Lx1.SubItems(Columns.Count - 1 - i).Text = Lx.SubItems(i).Text
                Next i
                Lx1.ImageIndex = Lx.ImageIndex
                mGrid.Items.Add(Lx1)
            Next Lx
            mGrid.Font = PrintAdapter.PrintFont
            mGrid.RightToLeftLayout = True

            mGrid.ShowTotals = ShowTotals
            mGrid.ShowTotalsID = ShowTotalsID
            mGrid.MyColor = MyColor
            ' The PrintAdapter setter also points the adapter's DataGrid at the copy.
            mGrid.PrintAdapter = PrintAdapter
            mPrintAdapter.DataGrid = mGrid
        End If


        ' Sizes each column with the print font, adds AddWidthToPrinter, then clamps between
        ' MinColumnPrintWidth and MaxolumnPrintWidth. For example, content width 40 plus 10 with a
        ' minimum of 60 gives 60. The grid's font is restored afterwards.
        If PrintAdapter.FitToContentsBeforePrinting = True Then
            Visible = False
            Dim Fx As Font = mPrintAdapter.DataGrid.Font
            mPrintAdapter.DataGrid.Font = mPrintAdapter.PrintFont

            For Each c As Windows.Forms.ColumnHeader In mPrintAdapter.DataGrid.Columns
                c.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                c.Width += mPrintAdapter.DataGrid.ColumnsControls(c).AddWidthToPrinter
                If c.Width < mPrintAdapter.DataGrid.ColumnsControls(c).MinColumnPrintWidth Then
                    c.Width = mPrintAdapter.DataGrid.ColumnsControls(c).MinColumnPrintWidth
                End If
                If c.Width > mPrintAdapter.DataGrid.ColumnsControls(c).MaxolumnPrintWidth Then
                    c.Width = mPrintAdapter.DataGrid.ColumnsControls(c).MaxolumnPrintWidth
                End If

            Next c
            mPrintAdapter.DataGrid.Font = Fx
        End If
        Visible = True
        With Printer
            ' The page setup dialog and the printer dialog share the adapter's PrintDocument, so
            ' page settings chosen earlier carry over.
            PrinterSetup.Document = mPrintAdapter.PrintDocument
            .Document = PrinterSetup.Document
            If .ShowDialog = DialogResult.OK Then
                mPrintAdapter.Print()
            End If
        End With
    End Sub
    Public Property PrintBackGround() As Boolean
        Get
            Return mPrintAdapter.PrintBackGround
        End Get
        Set(ByVal value As Boolean)
            mPrintAdapter.PrintBackGround = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning an adapter binds it to this control.
    ''' </summary>
    <Browsable(True)> Public Shadows Property PrintAdapter() As ListViewPrintAdapter
        Get
            Return mPrintAdapter
        End Get
        Set(ByVal value As ListViewPrintAdapter)
            mPrintAdapter = value
            mPrintAdapter.DataGrid = Me
        End Set
    End Property
    Public ReadOnly Property PageSetup() As System.Windows.Forms.PageSetupDialog
        Get
            Return PrinterSetup
        End Get
    End Property
    ''' <summary>
    ''' Shows the page setup dialog for the adapter's document.
    ''' </summary>
    Public Sub PrintSetupPage()
        With PrinterSetup
            .Document = Me.PrintAdapter.PrintDocument
            .ShowDialog()
        End With
    End Sub


    ''' <summary>
    ''' Alternating row colours in details view. Each row that is not white takes MyColor unless the
    ''' row above already has it, in which case it turns white. For example, rows 0, 1 and 2 get
    ''' MyColor, white and MyColor. A transparent MyColor or a right-to-left layout leaves default
    ''' drawing.
    ''' </summary>
    Private Sub WeltevelListView_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs)
        If MyColor = Color.Transparent Then
            e.DrawDefault = True
            Exit Sub
        End If
        If View <> View.Details Then
            e.DrawDefault = True
        Else
            If Me.RightToLeftLayout = True Then
                e.DrawDefault = True
            Else
                If e.Item.BackColor <> Color.White Then
                    If e.ItemIndex <= 0 Then
                        e.Item.BackColor = MyColor
                    Else
                        Dim index As Integer = 0
                        If Items.Item(e.ItemIndex - 1).BackColor <> MyColor Then
                            e.Item.BackColor = MyColor
                        Else
                            e.Item.BackColor = Color.White
                        End If
                    End If
                End If
                lblTotal.Text = Items.Count
                e.DrawDefault = True

            End If
        End If
    End Sub
    ''' <summary>
    ''' Paints the cell background, then leaves the rest to default drawing.
    ''' </summary>
    Private Sub WeltevelListView_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs)
        If View <> View.Details Then
            e.DrawDefault = True
        Else
            Dim someRectangle As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, CSng(e.Bounds.Height))
            e.DrawBackground()
            e.DrawDefault = True
            Return
        End If
    End Sub
    <Browsable(False)> Public Property EditMode() As Boolean
        Get
            Return mEditMode
        End Get
        Set(ByVal value As Boolean)
            mEditMode = value
        End Set
    End Property
    ''' <summary>
    ''' Sizes the control to its rows and columns; it runs only in resizable mode.
    ''' </summary>
    Public Sub FitToContents()
        If Not Resiezable Then Exit Sub
        Dim h As Integer
        Dim MtH As Integer = 70 'Tahoma By Default
        Dim wX As Integer = Me.Width / 2
        Dim w As Integer
        If Items.Count > 0 Then
            ' Reserves two extra row heights. For example, rows 17 pixels high with 10 items give
            ' 17 × 12 = 204. Without items the height falls to the 70-pixel minimum.
            h = Items(0).Bounds.Height * Items.Count
            h += Items(0).Bounds.Height * 2
        End If
        If Not Me.Parent Is Nothing Then
            ' Caps the height 30 pixels short of the parent's height or, with no parent, of the
            ' screen's working area.
            If h >= Me.Parent.Height Then h = Me.Parent.Height - 30
        Else
            If h >= My.Computer.Screen.WorkingArea.Height Then h = My.Computer.Screen.WorkingArea.Height - 30
        End If
        If h < MtH Then h = MtH
        ' Large-icon view halves the height.
        If View = View.LargeIcon Then h /= 2

        Me.Height = h
        w = 0
        ' The width is the sum of the autosized columns plus 4 each, plus 5. For example, columns
        ' of 80 and 120 give 84 + 124 + 5 = 213.
        For Each c As ColumnHeader In Me.Columns
            c.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            c.Width += 4
            w += c.Width

        Next c

        w += 5

        Me.Size = New Size(w, h)
        If Not Me.Parent Is Nothing Then
            If w > Me.Parent.Width Then w = Me.Parent.Width - 30
        Else
            If w > My.Computer.Screen.WorkingArea.Width Then w = My.Computer.Screen.WorkingArea.Width - 30
        End If
        ' Never narrower than half the width the control had on entry. For example, starting at
        ' 500, the 213 above becomes 250, and then lblTotal's width is added.
        If w < wX Then w = wX
        w += lblTotal.Width
        Me.Width = w
        DrawBackCaption()
    End Sub
    Public Property ShowTotal() As Boolean
        Get
            Return lblTotal.Visible
        End Get
        Set(ByVal value As Boolean)
            lblTotal.Visible = value
        End Set
    End Property
    Public Property ShowTotals() As Boolean
        Get
            Return mShowTotals
        End Get
        Set(ByVal value As Boolean)
            mShowTotals = value
        End Set
    End Property
    ''' <summary>
    ''' Passed to the mirrored copy when printing; it is not otherwise used here.
    ''' </summary>
    Public Property ShowTotalsID() As Integer
        Get
            Return mShowTotalID
        End Get
        Set(ByVal value As Integer)
            mShowTotalID = value
        End Set
    End Property

    '''*********************
    'Window Tip code
    ''' *********************
    Public Property HowveredOpacity() As Double
        Get
            ' Exit Property returns the default 0 while the hover button is hidden or no hover
            ' form exists.
            If btnHowver.Visible = False Then Exit Property
            If Fx Is Nothing Then Exit Property
            Return Fx.Opacity
        End Get
        Set(ByVal value As Double)
            If btnHowver.Visible = False Then Exit Property
            ' Accepts either a fraction or a percentage: values above 100 clamp to 100, and values
            ' above 1 are divided by 100. For example, 75 gives 0.75, 150 gives 1.0 and 0.4 stays
            ' 0.4.
            If value > 100 Then value = 100
            If value < 0 Then value = 0
            If value > 1 Then value = value / 100
            Fx.Opacity = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and sets the hover form's height. Reads return 0 while the hover button is hidden or
    ''' no form exists.
    ''' </summary>
    Public Property HowveredHeight() As Integer
        Get
            If btnHowver.Visible = False Then Exit Property
            If Fx Is Nothing Then Exit Property
            Return Fx.Height
        End Get
        Set(ByVal value As Integer)
            If btnHowver.Visible = False Then Exit Property
            Fx.Height = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and sets the hover form's width. Reads return 0 while the hover button is hidden or no
    ''' form exists.
    ''' </summary>
    Public Property HowveredWidth() As Integer
        Get
            If btnHowver.Visible = False Then Exit Property
            If Fx Is Nothing Then Exit Property
            Return Fx.Width
        End Get
        Set(ByVal value As Integer)
            If btnHowver.Visible = False Then Exit Property
            Fx.Width = value
        End Set
    End Property

    Private Sub btnHowver_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Hovering over btnHowver fills Fx.WeltevelListView1 with clones of the current rows and calls
    ''' Fx.PosMe, showing a larger copy of the list. Nothing happens when the list is empty.
    ''' </summary>
    Private Sub btnHowver_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHowver.MouseHover

        If Items.Count = 0 Then Exit Sub
        If Fx Is Nothing Then Fx = New frmWeltevelLVHov

        ' Column setup runs only once per Fx instance. Columns are cloned only when the counts
        ' differ, so a change that keeps the column count keeps the old headers.
        If Fx.Assigned = False Then
            Fx.WeltevelListView1.View = View
            Fx.WeltevelListView1.BorderStyle = BorderStyle
            Fx.WeltevelListView1.HeaderStyle = Windows.Forms.ColumnHeaderStyle.None
            If Columns.Count <> Fx.WeltevelListView1.Columns.Count Then
                For Each c As ColumnHeader In Columns
                    Fx.WeltevelListView1.Columns.Add(c.Clone)
                Next c
            End If
            Fx.Assigned = True
        End If
        ' Rows are reloaded on every hover, so the copy reflects the current contents.
        Fx.WeltevelListView1.Items.Clear()

        For Each Lx As ListViewItem In Items
            Fx.WeltevelListView1.Items.Add(Lx.Clone)
        Next Lx
        Fx.WeltevelListView1.ForeColor = Color.Black
        Fx.PosMe()
        ' The copy's font is 1.3 times the list's; for example, 9 points becomes 11.7.
        Fx.WeltevelListView1.Font = New Font(Font.FontFamily, CSng(Font.Size * 1.3), FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Turning this on replaces Fx with a new frmWeltevelLVHov, so column setup runs again on the
    ''' next hover.
    ''' </summary>
    Public Property EnableHovwerView() As Boolean
        Get
            Return btnHowver.Visible
        End Get
        Set(ByVal value As Boolean)
            btnHowver.Visible = value
            If value Then
                Fx = New frmWeltevelLVHov
            End If
        End Set
    End Property

#Region "Resiezable Control"

    Private mResiezable As Boolean = False
    ''' <summary>
    ''' True removes the border and shows the edge, corner and move panels that ME_Resize lays out;
    ''' False hides all of them.
    ''' </summary>
    Public Property Resiezable() As Boolean
        Get
            Return mResiezable
        End Get
        Set(ByVal value As Boolean)
            mResiezable = value
            If Not mResiezable Then
                GpMove.Visible = False
                PNLTLCorn.Visible = False
                PNLDRCorn.Visible = False

                PnlTop.Visible = False
                PnlLeft.Visible = False
                PnlBottom.Visible = False
                PnlRight.Visible = False
            Else
                BorderStyle = Windows.Forms.BorderStyle.None
                GpMove.Visible = True
                PNLTLCorn.Visible = True
                PNLDRCorn.Visible = True

                PnlTop.Visible = True
                PnlLeft.Visible = True
                PnlBottom.Visible = True
                PnlRight.Visible = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' e.X is relative to the left strip, so releasing the mouse left of it is negative. For
    ''' example, e.X = -30 widens the control by 30 and moves Left by -30, keeping the right edge
    ''' fixed. Nothing happens if the left edge would go past 0.
    ''' </summary>
    Private Sub PnlLeft_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PnlLeft.MouseUp
        If Left + e.X < 0 Then Exit Sub
        If e.X > 0 Then
            Width -= e.X
        Else

            Width -= e.X
        End If
        Left = e.X + Left
        BringToFront()
    End Sub

    ''' <summary>
    ''' Top strip: the top edge moves by the full drag, but a downward drag shrinks the height by
    ''' only 80% of it. For example, e.Y = 50 moves Top by 50 and reduces Height by 40.
    ''' </summary>
    Private Sub PnlTopMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PnlTop.MouseUp
        If Top + e.Y < 0 Then Exit Sub
        If e.Y > 0 Then
            Height -= e.Y * 80 / 100
        Else
            Height -= e.Y

        End If
        BringToFront()
        Top = e.Y + Top
    End Sub

    ''' <summary>
    ''' Right strip: the width changes by the horizontal drag distance in either direction.
    ''' </summary>
    Private Sub PnlRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PnlRight.MouseUp
        If Left + e.X < 0 Then Exit Sub
        If e.X > 0 Then
            Width += e.X
        Else

            Width += e.X
        End If
        BringToFront()
    End Sub

    ''' <summary>
    ''' Bottom strip: a downward drag adds 80% of the distance to the height, and an upward drag
    ''' subtracts the full distance.
    ''' </summary>
    Private Sub PnlBottom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PnlBottom.MouseUp
        If Top + e.Y < 0 Then Exit Sub
        If e.Y > 0 Then
            Height += e.Y * 80 / 100
        Else
            Height += e.Y

        End If


        BringToFront()
    End Sub

    ''' <summary>
    ''' Press point on the move grip, used to work out the drag distance when the button is
    ''' released.
    ''' </summary>
    Private mMoveStart As Point
    Private Sub GpMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GpMove.MouseDown
        mMoveStart = e.Location
    End Sub

    ''' <summary>
    ''' Moves the control by the offset between press and release. For example, pressing at (10, 2)
    ''' and releasing at (60, -18) moves it 50 right and 20 up.
    ''' </summary>
    Private Sub GpMove_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GpMove.MouseUp
        Top += e.Y - mMoveStart.Y
        Left += e.X - mMoveStart.X
        BringToFront()
    End Sub

    ''' <summary>
    ''' Bottom-right corner: grows or shrinks in both directions; downward height changes use 80% of
    ''' the drag.
    ''' </summary>
    Private Sub PNLDRCorn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PNLDRCorn.MouseUp
        If e.Y > 0 Then
            Height += e.Y * 80 / 100

        Else
            Height += e.Y

        End If
        If e.X > 0 Then
            Width += e.X
        Else

            Width += e.X
        End If

        BringToFront()
    End Sub

    ''' <summary>
    ''' Top-left corner: moves the corner by the drag, then shrinks by the same drag. Downward
    ''' height changes use 80% of the distance.
    ''' </summary>
    Private Sub PNLTLCorn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PNLTLCorn.MouseUp
        Top += e.Y
        Left += e.X

        If e.Y > 0 Then
            Height -= e.Y * 80 / 100
        Else
            Height -= e.Y

        End If
        If e.X > 0 Then
            Width -= e.X
        Else

            Width -= e.X
        End If

        BringToFront()
    End Sub
#End Region

#Region "Searchable data"
    ''' <summary>
    ''' A click on the find box closes it and searches for its current text, as Escape does.
    ''' </summary>
    Private Sub cboFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFind.Click
        cboFind_KeyDown(sender, New KeyEventArgs(Keys.Escape))
    End Sub

    Private Sub cboFind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFind.GotFocus
        cboFind.DropDownHeight = 20
        cboFind.DroppedDown = False

    End Sub

    ''' <summary>
    ''' Enter and Escape both close the find box, return focus to the list and search for the
    ''' current text.
    ''' </summary>
    Private Sub cboFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboFind.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            cboFind.Visible = False
            Me.Focus()
            cboFind_TextChanged(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' True while a search changes the selection, so selection and click handling leave the find
    ''' box open.
    ''' </summary>
    Dim Searching As Boolean = False
    Private Sub cboFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFind.TextChanged
        If cboFind.Text.Trim = "" Then Exit Sub
        If Items.Count = 0 Then Exit Sub
        Searching = True
        ' The column index comes from the find box's Tag, set when Ctrl+click opened it.
        FindStringIn(Val(sender.tag.ToString), cboFind.Text.Trim)
        Searching = False
    End Sub
    ''' <summary>
    ''' Clears the selection, then selects the first row whose cell in ColumnIndex starts with S,
    ''' ignoring case, and scrolls that row to the top. For example, S = "ams" matches "Amsterdam".
    ''' A blank S only clears the selection.
    ''' </summary>
    Public Sub FindStringIn(ByVal ColumnIndex As Integer, ByVal S As String)
        For Each Lx As ListViewItem In SelectedItems
            Lx.Selected = False
        Next Lx

        If S.Trim.Length = 0 Then Exit Sub
        For Each Lx As ListViewItem In Items
            Try

                If Lx.SubItems(ColumnIndex).Text.Length >= S.Trim.Length Then
                    If Lx.SubItems(ColumnIndex).Text.Trim.ToLower.Substring(0, S.Length) = S.Trim.Substring(0, S.Length).ToLower Then
                        ' Each of the next steps can raise ItemSelectionChanged, which resets the
                        ' flag, so it is set again before each one.
                        Searching = True
                        Lx.Selected = True
                        Searching = True
                        Lx.EnsureVisible()
                        Searching = True
                        TopItem = Lx
                        Exit For
                    End If
                End If
            Catch ex As Exception
                ' A row without that column raises an error, which is written to the console; the
                ' search then moves on to the next row.
                Console.WriteLine(ex.Message)
            End Try
        Next Lx
    End Sub
#End Region
    ''' <summary>
    ''' The caption is laid out again whenever the total text changes.
    ''' </summary>
    Private Sub lblTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTotal.TextChanged
        DrawBackCaption()
    End Sub

    ''' <summary>
    ''' Copies ExistPath to DestPath when they differ; FileInfo.CopyTo without an overwrite argument
    ''' raises an error if DestPath exists. It then writes the grid's data as XML to DestPath with
    ''' its extension replaced by ".xls".
    ''' </summary>
    Public Sub SaveToExcelSheet(ByVal ExistPath As String, ByVal DestPath As String, ByVal WorkSheetName As String)
        Dim SourceFile As New FileInfo(ExistPath)
        If ExistPath <> DestPath Then SourceFile.CopyTo(DestPath)
        Dim Dt As New DataTable
        Dt = GetDataTable()
        Try

            ' Looks for a dot within the last five characters. For example, "C:\out\report.xls"
            ' (17 characters) starts at 13, finds the dot at 14 and keeps "C:\out\report". InStr
            ' needs a start of at least 1, so paths shorter than five characters raise an error.
            Dim XI As Integer = InStr(DestPath.Length - 4, DestPath, ".")
            If XI <> 0 Then
                DestPath = DestPath.Substring(0, XI - 1)
            End If
            ' The second argument asks WriteXml to include the table's schema.
            Dt.WriteXml(DestPath & ".xls", True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Writes headers and rows as delimited text to Path with its extension changed to ".txt"; for
    ''' example, "data.csv" becomes "data.txt".
    ''' </summary>
    Public Sub SaveToDelimatedFile(ByVal Path As String, ByVal RowSep As String, ByVal ColSep As String)
        ' Trim strips spaces and tabs, so a tab or space separator is replaced by the default too.
        If RowSep.Trim = "" Then RowSep = vbCrLf
        If ColSep.Trim = "" Then ColSep = ","
        Dim Text As String = ""
        For Each C As ColumnHeader In Columns
            If C.Index <> Columns.Count - 1 Then
                Text &= C.Text & ColSep
            Else
                Text &= C.Text
            End If
        Next C
        Text &= RowSep
        For Each Lx As ListViewItem In Items
            For Each Ls As ListViewItem.ListViewSubItem In Lx.SubItems
                Text &= Ls.Text & ColSep
            Next Ls
            ' Removes the separator added after the last cell of each row.
            Text = Text.Substring(0, Text.Length - ColSep.Length)
            Text &= RowSep
        Next Lx

        Dim Xi As Integer = InStr(Path.Length - 4, Path, ".")
        If Xi <> 0 Then Path = Path.Substring(0, Xi - 1)
        Path &= ".txt"
        ' An existing file at the target path is overwritten.
        Dim stx As New StreamWriter(Path)
        stx.Write(Text)
        stx.Close()

    End Sub
    ''' <summary>
    ''' Writes the grid's data to Path with its extension changed to ".xml"; WriteHierarchy is
    ''' passed to WriteXml as its second argument. Errors are shown in a message box.
    ''' </summary>
    Public Sub SaveToXML(ByVal Path As String, ByVal WriteHierarchy As Boolean)
        Dim Dt As DataTable = GetDataTable()
        Try
            Dim Xi As Integer = InStr(Path.Length - 4, Path, ".")
            If Xi <> 0 Then Path = Path.Substring(0, Xi - 1)
            Path &= ".xml"
            Dt.WriteXml(Path, WriteHierarchy)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmExport modally with this list assigned as its MyList.
    ''' </summary>
    Public Sub ExportData()
        Dim Fx As New frmExport
        Fx.MyList = Me
        Fx.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reads one worksheet through OLE DB and loads it with ReadDataTable. With HDR=No the first
    ''' sheet row is read as data, not as headers. Errors are shown in a message box.
    ''' </summary>
    Public Sub ReadFromExcelSheet(ByVal Path As String, ByVal WorkSheetName As String, Optional ByVal ClearBeforeReading As Boolean = True)

        Try
            Dim conString As String = ""
            conString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path & ";Extended Properties=""Excel 8.0;HDR=No;IMEX=2"""
            Dim ds As New DataSet
            Dim aCoon As New OleDbConnection(conString)
            ' Removing "]" keeps the name inside the bracketed table reference of the query.
            Dim SafeSheetName As String = WorkSheetName.Replace("]", "")
            Dim adapter As New OleDbDataAdapter("select * from [" & SafeSheetName & "$]", aCoon)
            Dim Dt As New DataTable
            adapter.Fill(ds, "[" & WorkSheetName & "$]")
            Dt = ds.Tables(0)

            ' ClearBeforeReading chooses between clearing the existing rows and adding to them.
            ReadDataTable(Dt, IIf(ClearBeforeReading, DataReadingMode.ClearThenAdd, DataReadingMode.Add))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Each Tip button runs its action, then calls Tip.BackToOrginal.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Print()
        Tip.BackToOrginal()
    End Sub
    ''' <summary>
    ''' Also adds or removes the print button in Tip.
    ''' </summary>
    Public Property Printable() As Boolean
        Get
            Return btnPrint.Visible
        End Get
        Set(ByVal value As Boolean)
            btnPrint.Visible = value
            If value Then
                If Not Tip.Controls.Contains(btnPrint) Then Tip.Controls.Add(btnPrint)
            Else
                If Tip.Controls.Contains(btnPrint) Then Tip.Controls.Remove(btnPrint)
            End If
            Tip.TipOrentation = Orientation.Vertical
        End Set
    End Property
    ''' <summary>
    ''' Selects every row only when MultiSelect is on; BeginUpdate and EndUpdate make the change
    ''' repaint once.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        If MultiSelect Then
            Me.BeginUpdate()
            For Each Lx As ListViewItem In Items
                Lx.Selected = True
            Next Lx
            Me.EndUpdate()

        End If
        Tip.BackToOrginal()
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        AddNewRegularItem()
        Tip.BackToOrginal()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteSelectedItems()
        Tip.BackToOrginal()
    End Sub

    ''' <summary>
    ''' Losing focus closes the editors, except while the find box is open or when focus moved into
    ''' one of the column editors.
    ''' </summary>
    Private Sub WeltevelListView_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
        Dim found As Boolean = False
        If cboFind.Visible = True Then Exit Sub
        For Each cx As ColumnControl In ColumnsControls
            If Not cx.Control Is Nothing Then
                If cx.Control.Focused Then
                    found = True
                    Exit For
                End If
            End If
        Next


        If Not found Then ME_Click(Me, e)
    End Sub
    ''' <summary>
    ''' Scrolling moves the rows under the editors, which stay at their old position, so the editors
    ''' are closed and focus returns to the list.
    ''' </summary>
    Private Sub WeltevelListView_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseWheel
        Me.ME_Click(Me, New EventArgs)
        Me.Focus()
    End Sub


End Class

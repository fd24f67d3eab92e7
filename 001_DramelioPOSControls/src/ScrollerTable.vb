' Arranges a set of child item controls in a grid (tblCats) inside Panel1 and lets the user scroll
' through them with the arrow button, the mouse wheel or a drag. When docked, the grid fills the
' viewport. When undocked, it is sized from the Actual* properties and can be larger than the
' viewport. Setters such as ColumnCount, RowsCount and IsVertical mark the layout dirty and call
' BuildInterface. BuildInterface rebuilds the row and column styles, places any unpositioned child
' in row-major order, and stores each child's colors in TempColor1/TempColor2. An optional
' alphabet bar of letter buttons highlights the items whose text starts with the clicked letter
' and paints the rest black. It also shows a large letter label on the parent form, and a timer
' later restores the colors. The SuspendLayout/ResumeLayout overloads toggle a suspended flag that
' makes BuildInterface skip its work, and an optional progress bar steps once per added child.
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

<System.ComponentModel.DefaultEvent("SettingChanged"), System.Runtime.InteropServices.Guid("B38FE92B-EC82-4402-A791-45D4769D6422")> _
Public Class ScrollerTable
    Inherits Dramelio.Controls.GAUserControl


#Region "PrivateFields"

    ''' <summary>
    ''' When True the grid fills the panel and rows are sized by percentage; when False the grid is
    ''' sized from the Actual* properties and moved by the scrolling code.
    ''' </summary>
    Private m_IsDocked As Boolean = True
    ''' <summary>
    ''' Preferred column and row counts; both setters raise anything below 1 to 1, so later
    ''' divisions by them never divide by zero.
    ''' </summary>
    Private m_ColCount As Integer = 4
    Private m_RowsCount As Integer = 2
    ''' <summary>
    ''' Pixel width of each column in the horizontal undocked layout, and the minimum pixel height
    ''' of a row in the vertical layout.
    ''' </summary>
    Private m_ColumnWidth As Integer = 110
    Private m_RowHeight As Integer = 40
    Private m_ShowButtons As Boolean = True
    Private m_ShowFunctions As Boolean = True
    ''' <summary>
    ''' Set by the layout setters and by ControlAdded; BuildInterface does nothing while it is False
    ''' and clears it after rebuilding a non-empty grid.
    ''' </summary>
    Private isDirty As Boolean
    ''' <summary>
    ''' Chooses between stepping tblCats toward its target in small increments and jumping there at
    ''' once.
    ''' </summary>
    Private m_IsMoving As Boolean = True

#End Region

#Region "Constructors"

    Sub New()
        MyBase.New()


        InitializeComponent()

    End Sub

#End Region

#Region "Properties and Events"

    ''' <summary>
    ''' The child collection of tblCats, which is the item list that every layout, count and
    ''' alphabet routine reads.
    ''' </summary>
    Public ReadOnly Property iControls() As System.Windows.Forms.Control.ControlCollection
        Get
            Return Me.tblCats.Controls
        End Get
    End Property
    Public Property IsDocked() As Boolean
        Get
            Return Me.m_IsDocked
        End Get
        Set(ByVal Value As Boolean)
            ' Only the flag and the Dock style change here; the layout is not marked dirty, so the
            ' row and column styles stay as last built until another call rebuilds them.
            Me.m_IsDocked = Value
            If Value Then
                Me.tblCats.Dock = DockStyle.Fill
            Else
                Me.tblCats.Dock = DockStyle.None
            End If
        End Set
    End Property

    Public Property ColumnCount() As Integer
        Get
            Return Me.m_ColCount
        End Get
        Set(ByVal Value As Integer)
            If Value < 1 Then Value = 1
            ' Returns early only when both the stored count and the table's own count already
            ' equal the new value; otherwise the table is updated and rebuilt.
            If (Me.m_ColCount = Value AndAlso Me.tblCats.ColumnCount = Value) Then Return
            Me.m_ColCount = Value
            Me.tblCats.ColumnCount = Value
            Me.isDirty = True
            ' The rebuild uses the current number of children, so the new column count is applied
            ' right away.
            Me.BuildInterface(Me.iControls.Count)
        End Set
    End Property

    Public Property RowsCount() As Integer
        Get
            Return Me.m_RowsCount
        End Get
        Set(ByVal Value As Integer)
            If Value < 1 Then Value = 1
            ' Same early return as ColumnCount, checked against tblCats.RowCount.
            If (Me.m_RowsCount = Value AndAlso Me.tblCats.RowCount = Value) Then Return
            Me.m_RowsCount = Value
            Me.tblCats.RowCount = Value
            Me.isDirty = True
            Me.BuildInterface(Me.iControls.Count)
        End Set
    End Property
    <System.ComponentModel.DefaultValue(110), System.ComponentModel.Browsable(True)> Public Property ColumnWidth() As Integer
        Get
            Return Me.m_ColumnWidth
        End Get
        Set(ByVal Value As Integer)
            ' Only marks the layout dirty; the new width takes effect on the next BuildInterface
            ' or ResizeMe.
            Me.m_ColumnWidth = Value
            Me.isDirty = True
        End Set
    End Property

    Public Property RowHeight() As Integer
        Get
            Return Me.m_RowHeight
        End Get
        Set(ByVal Value As Integer)
            ' Like ColumnWidth, the new height applies only on the next rebuild.
            Me.m_RowHeight = Value
            Me.isDirty = True
        End Set
    End Property

    ''' <summary>
    ''' Vertical mode returns the pixel height that spreads the viewport over the actual rows, but
    ''' never less than RowHeight; e.g. ExactHeight 400 with 5 rows gives 80, while 20 rows gives
    ''' 20, so RowHeight 40 is used. Horizontal mode returns a percent share instead: RowsCount 3
    ''' gives CInt(33.33) = 33.
    ''' </summary>
    Private ReadOnly Property [ActualRowHeight]() As Integer
        Get
            If Me.IsVertical() Then
                Dim ActualH As Integer = CInt(Me.ExactHeight / Me.ActualRowCount)
                If Me.RowHeight < ActualH Then
                    Return ActualH
                End If
                Return Me.RowHeight
            Else
                Return CInt(100 / Me.RowsCount)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Vertical gives the rows needed for the items, rounded up, but never fewer than
    ''' RowsCount. Horizontal always uses RowsCount.
    ''' </summary>
    Private ReadOnly Property [ActualRowCount]() As Integer
        Get
            Dim R As Integer = Me.RowHeight
            If Me.IsVertical Then
                Dim cnt As Integer = Me.iControls.Count
                ' Ceiling division: 10 items over 4 columns is 2.5, which rounds up to 3 rows;
                ' with RowsCount 2 the result is 3, and with RowsCount 5 it is 5.
                R = CInt(Math.Ceiling(CDec(cnt / Me.ColumnCount)))
                If Me.RowsCount < R Then
                    Return R
                Else
                    Return Me.RowsCount
                End If
            Else
                Return Me.RowsCount
            End If
        End Get
    End Property

    ''' <summary>
    ''' Docked and vertical layouts use ColumnCount as is. A horizontal undocked grid widens to fit
    ''' the items: 10 items over 2 rows gives 5 columns, or ColumnCount if that is larger.
    ''' </summary>
    Private ReadOnly Property [ActualColumnCount]() As Integer
        Get
            If Me.IsDocked Then Return Me.ColumnCount
            Dim cntr As Integer = Me.iControls.Count
            If Not Me.IsVertical Then
                Dim R As Integer = CInt(Math.Ceiling(CDec(cntr / Me.ActualRowCount)))
                If Me.ColumnCount < R Then
                    Return R
                Else
                    Return Me.ColumnCount
                End If
            End If
            Return Me.ColumnCount
        End Get
    End Property

    ''' <summary>
    ''' The horizontal layout returns the absolute pixel width; the vertical layout returns a
    ''' percent share, e.g. 3 columns give CInt(33.33) = 33.
    ''' </summary>
    Private ReadOnly Property [ActualColumnWidth]() As Integer
        Get
            If Not Me.IsVertical Then
                Return Me.ColumnWidth
            Else
                Return CInt(100 / Me.ColumnCount)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Opens or collapses the strip of tbAll that holds tblButtons: the second row in the vertical
    ''' layout (24 px) or the second column (30 px), with 0 hiding it.
    ''' </summary>
    Private Sub ChangeButtonsVisiblity(ByVal Value As Boolean)
        If Value Then
            If IsVertical() Then
                ' A vertical tbAll normally has two rows after IsVertical runs; with only one row,
                ' the second column is sized instead.
                If tbAll.RowStyles.Count > 1 Then
                    Me.tbAll.RowStyles.Item(1).Height = 24
                Else
                    Me.tbAll.ColumnStyles.Item(1).Width = 30
                End If

            Else
                Me.tbAll.ColumnStyles.Item(1).Width = 30
            End If
        Else
            If IsVertical() Then
                If tbAll.RowStyles.Count > 1 Then
                    Me.tbAll.RowStyles.Item(1).Height = 0
                Else
                    Me.tbAll.ColumnStyles.Item(1).Width = 0
                End If
            Else
                Me.tbAll.ColumnStyles.Item(1).Width = 0
            End If
        End If


    End Sub

    ''' <summary>
    ''' Alphabet cleanup and creation run before the suspended and dirty checks, so they happen on
    ''' every call even when the grid is left unchanged.
    ''' </summary>
    Private Sub BuildInterface(ByVal CatsCount As Integer)
        Me.ClearAlphaSelection()
        Me.BuildAlphabetButtons()

        ' While suspended the dirty flag stays set, so a later call, for example from Refresh,
        ' still rebuilds.
        If Me.suspended Then Exit Sub
        If Not Me.isDirty Then
            Exit Sub
        End If

        ' With no items the grid is reduced to zero rows and columns and moved back to the origin;
        ' isDirty is not cleared on this path.
        If CatsCount = 0 Then
            Me.tblCats.ColumnStyles.Clear()
            Me.tblCats.RowStyles.Clear()
            Me.tblCats.ColumnCount = 0
            Me.tblCats.RowCount = 0
            Me.tblCats.Left = 0
            Me.tblCats.Top = 0
            Me.tblCats.Invalidate()
        Else

            Try
                ' These are the overloads defined below, so suspended is True while styles are
                ' rebuilt, and the Finally sets it back to False, which also hides the progress
                ' bar.
                Me.SuspendLayout()
                tblCats.SuspendLayout()
                Me.tblCats.RowStyles.Clear()

                Dim intRowsCount As Integer = 0
                Dim Perc As Integer = 10

                ' In docked mode the rows come from the item count: 10 items over 4 columns gives
                ' 3 rows of CInt(100/3) = 33 percent each.
                If Me.m_IsDocked Then
                    ' If the division throws, intRowsCount stays 0 and Perc stays 10, and no rows
                    ' are added.
                    Try
                        intRowsCount = CInt(Math.Ceiling(CDec(CatsCount / Me.ColumnCount)))
                        Perc = CInt(100 / intRowsCount)
                    Catch ex As Exception

                    End Try

                    Me.tblCats.RowCount = intRowsCount
                    Dim cnt As Integer = 0
                    For cnt = 0 To intRowsCount - 1
                        Me.tblCats.RowStyles.Add(New RowStyle(SizeType.Percent, Perc))
                    Next

                    Me.tblCats.Dock = DockStyle.Fill
                    ' Column styles are replaced only when their count differs; each gets an equal
                    ' percent share, e.g. 4 columns give 25 percent.
                    If Me.ColumnCount <> Me.tblCats.ColumnStyles.Count Then
                        Me.tblCats.ColumnStyles.Clear()
                        Dim colcntr As Integer
                        For colcntr = 0 To Me.ColumnCount - 1
                            Me.tblCats.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, (100 / Me.ColumnCount)))
                        Next
                        Me.tblCats.ColumnCount = Me.ColumnCount
                    End If
                Else
                    ' In undocked mode the column styles are always replaced. Rows are absolute
                    ' pixels in vertical mode and percent in horizontal mode, and columns the
                    ' reverse, matching what ActualRowHeight and ActualColumnWidth return.
                    Me.tblCats.ColumnStyles.Clear()
                    Try
                        intRowsCount = Me.ActualRowCount()
                        Perc = CInt(100 / Me.ActualRowCount())
                    Catch ex As Exception

                    End Try

                    If Not Me.tblCats.Dock = DockStyle.None Then
                        Me.tblCats.Dock = DockStyle.None
                    End If

                    ' The rebuilt grid starts scrolled back to its first row or column.
                    Me.tblCats.Left = 0
                    Me.tblCats.Top = 0

                    Me.tblCats.RowCount = Me.ActualRowCount()
                    Me.tblCats.ColumnCount = Me.ActualColumnCount()

                    Dim cnt As Integer = 0
                    For cnt = 0 To Me.ActualRowCount() - 1
                        Me.tblCats.RowStyles.Add(New RowStyle(CInt(IIf(Me.IsVertical, SizeType.Absolute, SizeType.Percent)), Me.ActualRowHeight()))
                    Next

                    Dim colcntr As Integer

                    For colcntr = 0 To Me.ActualColumnCount - 1
                        Me.tblCats.ColumnStyles.Add(New ColumnStyle(CInt(IIf(Me.IsVertical, SizeType.Percent, SizeType.Absolute)), Me.ActualColumnWidth()))
                    Next
                    ' ResizeMe sets the grid's pixel size from the new counts, which lets it
                    ' exceed the viewport for scrolling.
                    Me.ResizeMe()

                End If
                ' Places each child and records its colors. The counters advance for every child,
                ' including those already positioned, so free slots follow collection order: with
                ' AColCount 3 the cells go (0,0), (1,0), (2,0), (0,1).
                Try
                    Dim rwCntr As Integer = 0
                    Dim columnCntr As Integer = 0
                    Dim AColCount As Integer = Me.ActualColumnCount()

                    Dim col As Control
                    For Each col In Me.tblCats.Controls
                        ' Every child must implement IPOSControl; a child that does not throws
                        ' here, the Catch below shows the error, and the remaining children are
                        ' skipped.
                        Dim iCntr As Dramelio.POS.UI.IPOSControl = CType(col, Dramelio.POS.UI.IPOSControl)
                        If TypeOf col Is Dramelio.Controls.IFadeSelectorControl Then
                            ' Stores the current fade colors so that AlphaButtnClicked and
                            ' ClearAlphaSelection can put them back after painting items black.
                            iCntr.TempColor1 = CType(col, Dramelio.Controls.IFadeSelectorControl).FadeApperance.BackColorDark
                            iCntr.TempColor2 = CType(col, Dramelio.Controls.IFadeSelectorControl).FadeApperance.BackColor
                        ElseIf TypeOf col Is Dramelio.Controls.IFadeControl Then
                            iCntr.TempColor1 = CType(col, Dramelio.Controls.IFadeControl).FadeApperance.BackColorDark
                            iCntr.TempColor2 = CType(col, Dramelio.Controls.IFadeControl).FadeApperance.BackColor
                        Else
                            ' A plain control records only its BackColor, in TempColor1.
                            iCntr.TempColor1 = col.BackColor
                        End If
                        Dim CellPos As System.Windows.Forms.TableLayoutPanelCellPosition = Me.tblCats.GetCellPosition(col)
                        ' TableLayoutPanel reports -1 for a child with no explicit cell, and only
                        ' such children are given the next slot.
                        If CellPos.Column = -1 Or CellPos.Row = -1 Then
                            Me.tblCats.SetCellPosition(col, New TableLayoutPanelCellPosition(columnCntr, rwCntr))
                        End If

                        columnCntr += 1
                        If columnCntr >= AColCount Then
                            rwCntr += 1
                            columnCntr = 0

                        End If
                    Next

                Catch ex As Exception
                    GAMsgBox.ShowMsgbox(ex)
                End Try

                ' Runs again now that TempColor1/TempColor2 hold fresh values.
                Me.ClearAlphaSelection()

                ' Records how many items this build laid out.
                Me.lastCount = Me.iControls.Count
            Catch ex As Exception

            Finally
                Me.tblCats.ResumeLayout()
                Me.ResumeLayout()
            End Try
            Me.tblCats.Invalidate()

            ' Cleared only after a non-empty build, so an empty grid is rebuilt again on the next
            ' call.
            Me.isDirty = False
        End If
    End Sub

    Public ReadOnly Property [IsSuspended]()

        Get
            Return Me.suspended
        End Get

    End Property

    ''' <summary>
    ''' Keeps the large letter label above the parent form's other controls whenever it becomes
    ''' visible.
    ''' </summary>
    Private Sub AlphabeltLabel_VisibliChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.lblCrAlpha.Visible Then
            Me.lblCrAlpha.BringToFront()
            Me.lblCrAlpha.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Shows the clicked letter in the big label, highlights the items whose text starts with it,
    ''' and starts the countdown that later undoes the highlight; nothing happens while the alphabet
    ''' bar is hidden.
    ''' </summary>
    Private Sub AlphaButtnClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Me.ShowAlphabetBar Then Exit Sub

        ' The sender must be a POSButton, which holds for the buttons made in
        ' BuildAlphabetButtons.
        Dim AlphaBtn As Control = CType(sender, POSButton)

        Me.BuildAlphabetLabel()
        Me.EnlargeAlpTable()
        If Not Me.lblCrAlpha Is Nothing Then
            Try
                Me.lblCrAlpha.SuspendLayout()
                Me.lblCrAlpha.Visible = False
                Dim tblLoc As Point = Me.tblAlph.PointToClient(Me.tblAlph.Location)
                ' Both this line and the clamp below need a parent form; without one the exception
                ' falls into the empty Catch and the label stays hidden.
                Dim OP As Point = Me.PointToClient(Me.ParentForm.Location)
                Dim cont As System.Windows.Forms.IContainerControl = CType(sender, System.Windows.Forms.Control).GetContainerControl()

                Me.lblCrAlpha.Text = AlphaBtn.Text.Trim
                Dim MyLoc As Point = Me.PointToClient(AlphaBtn.Location)
                MyLoc.X = MyLoc.X * -1
                Dim Newleft As Integer = MyLoc.X
                Dim NewTop As Integer = MyLoc.Y
                ' Vertical mode puts the label just above the alphabet table. Horizontal mode
                ' measures up from the form's bottom: a form height of 600, a bar of 30 and a
                ' label of 33 give a top of 537.
                If Me.IsVertical Then
                    NewTop = tblAlph.Location.Y - Me.lblCrAlpha.Height
                Else
                    If Not Me.ParentForm Is Nothing Then
                        NewTop = Me.ParentForm.Height - Me.tblAlph.Height - Me.lblCrAlpha.Height
                    Else
                        NewTop = Me.tblAlph.Location.Y - Me.lblCrAlpha.Height
                    End If
                End If

                Me.lblCrAlpha.Top = NewTop


                If Me.IsVertical Then
                    MyLoc = Me.tblAlph.PointToClient(CType(sender.location, System.Drawing.Point))


                    Newleft = MyLoc.X
                    Newleft = Newleft + Me.tblAlph.Width
                    Newleft = Newleft + sender.Width

                    ' This final value alone decides the vertical left: the alphabet table's
                    ' negated client X plus the button's X.
                    Newleft = (tblLoc.X * -1) + AlphaBtn.Location.X

                Else
                    ' In horizontal mode the left comes from the form's negated client X plus the
                    ' button's X, shifted 100 px to the left.
                    Newleft = (OP.X * -1) + AlphaBtn.Location.X
                    Newleft = Newleft - 100

                End If

                ' Keeps the label inside the form's width: with a form width of 800, a label width
                ' of 37 and a left of 790, the left becomes 763.
                If Newleft + Me.lblCrAlpha.Width > Me.ParentForm.Width Then
                    Newleft = Me.ParentForm.Width - Me.lblCrAlpha.Width
                End If

                Me.lblCrAlpha.Left = Newleft


                If Not Me.lblCrAlpha.Visible Then Me.lblCrAlpha.Visible = True
                Me.lblCrAlpha.BringToFront()
            Catch ex As Exception

            Finally
                Me.lblCrAlpha.ResumeLayout()
            End Try
        End If
        Try
            Me.tblCats.SuspendLayout()
            ' An item is marked when its upper-cased text starts with the button's letter. Marked
            ' items get their stored colors back and unmarked items are painted black. Each color
            ' is assigned only when it differs from the current value.
            For Each col As System.Windows.Forms.Control In Me.iControls
                Dim iCtrlFader As Dramelio.Controls.IFadeControl = Nothing
                Dim iCtrlSelect As Dramelio.Controls.IFadeSelectorControl = Nothing
                If TypeOf col Is Dramelio.Controls.IFadeSelectorControl Then
                    iCtrlSelect = CType(col, Dramelio.Controls.IFadeSelectorControl)
                Else
                    If TypeOf col Is Dramelio.Controls.IFadeControl Then
                        iCtrlFader = CType(col, Dramelio.Controls.IFadeControl)
                    End If
                End If
                ' As in BuildInterface, every child must implement IPOSControl; a failure for one
                ' child is swallowed and the loop moves to the next.
                Dim iCntr As Dramelio.POS.UI.IPOSControl = CType(col, Dramelio.POS.UI.IPOSControl)
                Try
                    col.SuspendLayout()
                    If col.Text.ToUpper.StartsWith(sender.text) Then
                        iCntr.IsMarked = True
                        If Not iCtrlSelect Is Nothing Then
                            If Not iCtrlSelect.FadeApperance.BackColorDark = iCntr.TempColor1 Then iCtrlSelect.FadeApperance.BackColorDark = iCntr.TempColor1
                            If Not iCtrlSelect.FadeApperance.BackColor = iCntr.TempColor2 Then iCtrlSelect.FadeApperance.BackColor = iCntr.TempColor2
                        ElseIf Not iCtrlFader Is Nothing Then
                            If Not iCtrlFader.FadeApperance.BackColorDark = iCntr.TempColor1 Then iCtrlFader.FadeApperance.BackColorDark = iCntr.TempColor1
                            If Not iCtrlFader.FadeApperance.BackColor = iCntr.TempColor2 Then iCtrlFader.FadeApperance.BackColor = iCntr.TempColor2
                        Else
                            If Not col.BackColor = iCntr.TempColor1 Then col.BackColor = iCntr.TempColor1
                        End If

                    Else
                        iCntr.IsMarked = False
                        Dim iClr As Color = Color.Black
                        If Not iCtrlSelect Is Nothing Then
                            If Not iCtrlSelect.FadeApperance.BackColor = Color.Black Then iCtrlSelect.FadeApperance.BackColor = Color.Black
                            If Not iCtrlSelect.FadeApperance.BackColorDark = Color.Black Then iCtrlSelect.FadeApperance.BackColorDark = Color.Black

                        ElseIf Not iCtrlFader Is Nothing Then

                            If Not iCtrlFader.FadeApperance.BackColor = Color.Black Then iCtrlFader.FadeApperance.BackColor = Color.Black
                            If Not iCtrlFader.FadeApperance.BackColorDark = Color.Black Then iCtrlFader.FadeApperance.BackColorDark = Color.Black
                        Else
                            If Not col.BackColor = Color.Black Then col.BackColor = Color.Black
                        End If
                    End If
                Catch ex As Exception
                Finally
                    col.ResumeLayout()

                End Try
            Next
        Catch ex As Exception
        Finally
            Me.tblCats.ResumeLayout()
        End Try
        ' Restarts the tick count and enables the timer, which also makes the label visible;
        ' tnr_Tick later undoes the highlight.
        Me.crSecnond = 0
        Me.lblCrAlpha.Refresh()
        ChangeTimerEnable(True)

    End Sub

    ''' <summary>
    ''' Shows or hides the whole item grid without changing its layout.
    ''' </summary>
    Public Property ControlsVisible() As Boolean
        Get
            Return Me.tblCats.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.tblCats.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Applies only while the alphabet bar is shown. It hides the letter label, and for each
    ''' unmarked child it sets a bold font and restores the stored colors. IsMarked is not reset, so
    ''' marked items keep their current look.
    ''' </summary>
    Private Sub ClearAlphaSelection()
        If Not Me.ShowAlphabetBar Then Exit Sub

        If Not Me.lblCrAlpha Is Nothing Then Me.lblCrAlpha.Visible = False


        For Each col As System.Windows.Forms.Control In Me.iControls
            Dim iCtrlFader As Dramelio.Controls.IFadeControl = Nothing
            Dim iCntr As Dramelio.POS.UI.IPOSControl = CType(col, Dramelio.POS.UI.IPOSControl)
            Dim objControl As Dramelio.POS.UI.IPOSControl = CType(col, Dramelio.POS.UI.IPOSControl)
            Dim iCtrlSelect As Dramelio.Controls.IFadeSelectorControl = Nothing
            If TypeOf col Is Dramelio.Controls.IFadeSelectorControl Then
                iCtrlSelect = CType(col, Dramelio.Controls.IFadeSelectorControl)
            Else
                If TypeOf col Is Dramelio.Controls.IFadeControl Then
                    iCtrlFader = CType(col, Dramelio.Controls.IFadeControl)
                End If
            End If

            If Not iCntr.IsMarked Then
                ' A new bold Font is built from the child's current font on every call.
                col.Font = New Font(CType(objControl, Control).Font, FontStyle.Bold)
                If Not iCtrlSelect Is Nothing Then
                    iCtrlSelect.FadeApperance.BackColorDark = iCntr.TempColor1
                    iCtrlSelect.FadeApperance.BackColor = iCntr.TempColor2
                Else
                    If Not iCtrlFader Is Nothing Then
                        iCtrlFader.FadeApperance.BackColorDark = iCntr.TempColor1
                        iCtrlFader.FadeApperance.BackColor = iCntr.TempColor2
                    Else
                        col.BackColor = iCntr.TempColor1
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Item count recorded at the end of the last non-empty BuildInterface.
    ''' </summary>
    Private lastCount As Integer
    Private m_cntr As Integer

    <System.ComponentModel.DefaultValue(True)> Public Property ShowButtons() As Boolean
        Get
            Return Me.m_ShowButtons
        End Get
        Set(ByVal Value As Boolean)
            ' Besides storing the flag, this resizes tbAll's button strip for the current
            ' orientation.
            Me.m_ShowButtons = Value
            Me.ChangeButtonsVisiblity(Value)

        End Set
    End Property
    ''' <summary>
    ''' Maps straight onto the arrow button's visibility; in horizontal mode ResizeMe overwrites it
    ''' from whether the grid is wider than the viewport.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> Public Property ShowArrowButton() As Boolean
        Get
            Return Me.btnMoveRight.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.btnMoveRight.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Hides the add and minus buttons and collapses rows 1 and 2 of tblButtons. The count checks
    ''' skip rows that do not exist, as in the single-row vertical layout.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> Public Property ShowFunctions() As Boolean
        Get
            Return Me.m_ShowFunctions
        End Get
        Set(ByVal Value As Boolean)
            Me.m_ShowFunctions = Value
            Me.btnAdd.Visible = Value
            Me.btnMins.Visible = Value
            If Value Then
                If Me.tblButtons.RowStyles.Count >= 2 Then
                    Me.tblButtons.RowStyles.Item(1).Height = 20
                End If
                If Me.tblButtons.RowStyles.Count >= 3 Then
                    Me.tblButtons.RowStyles.Item(2).Height = 20
                End If
            Else
                If Me.tblButtons.RowStyles.Count >= 2 Then
                    Me.tblButtons.RowStyles.Item(1).Height = 0
                End If
                If Me.tblButtons.RowStyles.Count >= 3 Then
                    Me.tblButtons.RowStyles.Item(2).Height = 0
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> Public Property IsMoving() As Boolean

        Get
            Return Me.m_IsMoving
        End Get
        Set(ByVal Value As Boolean)
            Me.m_IsMoving = Value
        End Set
    End Property

    ''' <summary>
    ''' Repaints this control and every item at once; the horizontal animation calls it after each
    ''' step so the movement shows before the loop ends.
    ''' </summary>
    Private Sub RefreshControls()
        Me.Refresh()
        For Each col As Control In Me.tblCats.Controls
            col.Refresh()
        Next

    End Sub

    ''' <summary>
    ''' Moves tblCats.Left toward Value in quarter-column steps, e.g. CInt(110/4) = 28 px. The arrow
    ''' button is disabled for the duration and re-enabled in the Finally.
    ''' </summary>
    Private Sub ScrollHorizontal(ByVal Value As Integer)

        Try


            btnMoveRight.Enabled = False

            ' A target equal to the summed start margins is treated as scrolling back to the
            ' start, so the grid snaps to 0.
            If Value = Me.FirstItemLeft Then
                Me.tblCats.Left = 0
                Exit Sub
            End If

            Dim Scrollei As Integer = CInt(Me.ActualColumnWidth / 4)

            Dim Dec As Decimal

            Dim ToL As Boolean = False
            If Me.tblCats.Left = Value Then Exit Sub
            If Me.tblCats.Left > Value Then ToL = True

            If ToL Then
                If Me.IsMoving Then
                    Dec = CDec(Scrollei)
                    Dim selRes As Integer = CInt(Me.tblCats.Left / Value * 10)

                    ' The loop can overshoot: from 0 toward -110 in 28 px steps it reaches -112,
                    ' and the assignment after the branches settles it at exactly -110.
                    While Me.tblCats.Left > Value
                        Me.tblCats.Left = CInt(Me.tblCats.Left - Dec)
                        Me.RefreshControls()
                    End While
                Else
                    Me.tblCats.Left = Value
                End If
            Else
                If Me.IsMoving Then
                    Dec = CDec(Scrollei)
                    While Me.tblCats.Left < Value
                        Me.tblCats.Left = CInt(Me.tblCats.Left + Dec)
                        Me.RefreshControls()
                    End While
                Else
                    Me.tblCats.Left = Value
                End If
            End If
            Me.tblCats.Left = Value

        Catch ex As Exception
        Finally
            btnMoveRight.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Same stepping as the horizontal scroll, in quarter-row steps, but Application.DoEvents runs
    ''' between steps, so pending window messages are handled mid-animation.
    ''' </summary>
    Private Sub ScrollVertical(ByVal Value As Integer)

        Try
            btnMoveRight.Enabled = False

            If Value = Me.FirstItemTop Then
                Me.tblCats.Top = 0
                Exit Sub
            End If
            Dim ToL As Boolean = False

            Dim Scrollei As Integer = CInt(Me.ActualRowHeight / 4)

            If Me.tblCats.Top = Value Then Exit Sub
            If Me.tblCats.Top > Value Then ToL = True

            If ToL Then
                If Me.IsMoving Then

                    While Me.tblCats.Top > Value
                        Me.tblcats.top -= Scrollei
                        Application.DoEvents()
                    End While
                Else
                    Me.tblcats.top = Value
                End If
            Else
                If Me.IsMoving Then
                    While Me.tblCats.Top < Value
                        Me.tblcats.top += Scrollei
                        Application.DoEvents()
                    End While
                Else
                    Me.tblcats.top = Value
                End If

            End If

            ' Snaps to the exact target after any overshoot from the stepping loops.
            Me.tblcats.top = Value
        Catch ex As Exception

        Finally
            Me.btnMoveRight.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' A docked grid fills the viewport and never moves; afterwards every item is invalidated so it
    ''' repaints at its new place.
    ''' </summary>
    Private Sub ScrollTbl(ByVal Value As Integer)
        If Me.IsDocked Then Exit Sub

        If Me.IsVertical Then
            ScrollVertical(Value)
        Else
            ScrollHorizontal(Value)
        End If

        For Each col As Control In Me.tblCats.Controls
            col.Invalidate()
        Next

    End Sub

    ''' <summary>
    ''' Raised after the add or minus button changes the row or column count; it is the control's
    ''' default event.
    ''' </summary>
    Public Event SettingChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' Viewport width minus the visible remainder of the grid: width 550, Left -110 and ExactWidth
    ''' 330 give 330 - 440 = -110, and a negative value means content still lies to the right.
    ''' </summary>
    Private ReadOnly Property LastColumnIndex() As Integer
        Get
            Dim FirstI As Integer = Me.tblCats.Left
            If FirstI < 0 Then FirstI = FirstI * -1
            Dim RemainingV As Integer = Me.tblCats.Width - FirstI
            RemainingV = Me.ExactWidth - RemainingV


            Return RemainingV
        End Get
    End Property
    ''' <summary>
    ''' The vertical counterpart of LastColumnIndex, computed from Top, Height and ExactHeight.
    ''' </summary>
    Private ReadOnly Property LastRowIndex() As Integer
        Get
            Dim FirstI As Integer = Me.tblCats.Top
            If FirstI < 0 Then FirstI = FirstI * -1
            Dim RemainingV As Integer = Me.tblCats.Height - FirstI
            RemainingV = Me.ExactHeight - RemainingV


            Return RemainingV
        End Get
    End Property
    ''' <summary>
    ''' Usable viewport width: Panel1's width minus the margins of both Panel1 and tblCats and
    ''' tblCats' right padding. It is compared with tblCats.Width to decide whether scrolling is
    ''' possible.
    ''' </summary>
    Private ReadOnly Property ExactWidth() As Integer
        Get
            Return Me.Panel1.Width - Me.Panel1.Margin.Left - Me.Panel1.Margin.Right - Me.tblCats.Margin.Left - Me.tblCats.Margin.Right - Me.tblCats.Padding.Right
        End Get
    End Property

    Private ReadOnly Property ExactHeight() As Integer
        Get
            Return Me.Panel1.Height - Me.Panel1.Margin.Top - Me.Panel1.Margin.Bottom - Me.tblCats.Margin.Top - Me.tblCats.Margin.Bottom - Me.tblCats.Padding.Bottom
        End Get
    End Property

    ''' <summary>
    ''' The sum of the left margins and paddings; ScrollHorizontal treats this value as the start
    ''' and snaps to 0.
    ''' </summary>
    Private ReadOnly Property FirstItemLeft() As Integer
        Get
            Return Me.tblCats.Margin.Left + Me.tblCats.Padding.Left + Me.Panel1.Margin.Left + Me.Panel1.Padding.Left
        End Get
    End Property

    Private ReadOnly Property FirstItemTop() As Integer
        Get
            Return Me.tblCats.Margin.Top + Me.tblCats.Padding.Top + Me.Panel1.Margin.Top + Me.Panel1.Padding.Top
        End Get
    End Property

    ''' <summary>
    ''' The most negative Left that DoMove accepts: ExactWidth 330, column 110 and grid 550 give a
    ''' remainder of 330 - 220 = 110 and a limit of -(550 - 110 - 110) = -330.
    ''' </summary>
    Private ReadOnly Property LastColumnLeft() As Integer
        Get

            Dim RemainingV As Integer = Me.ExactWidth - (Me.ActualColumnWidth * 2)
            Return (Me.tblCats.Width - Me.ActualColumnWidth - RemainingV) * -1
        End Get
    End Property

    ''' <summary>
    ''' The vertical limit, computed like LastColumnLeft from the heights.
    ''' </summary>
    Private ReadOnly Property LastColumnTop() As Integer
        Get
            Dim RemainingValue As Integer = Me.ExactHeight - (Me.ActualRowHeight * 2)
            Return (Me.tblCats.Height - Me.ActualRowHeight - RemainingValue) * -1
        End Get
    End Property

    ''' <summary>
    ''' Advances one column (or row) per call and wraps to the start once past the limit: with a
    ''' limit of -330 and columns of 110, Left goes -110, -220, -330, then 0. It does nothing when
    ''' the grid exactly matches the viewport.
    ''' </summary>
    Private Sub DoMove()
        If Me.IsVertical Then
            If Me.ExactHeight = Me.tblCats.Height Then Exit Sub
            Dim NewTop As Integer = Me.tblCats.Top - Me.ActualRowHeight
            If NewTop < Me.LastColumnTop Then
                NewTop = 0
            End If
            Me.ScrollTbl(NewTop)
        Else
            If Me.ExactWidth = Me.tblCats.Width Then Exit Sub
            Dim NewLeft As Integer = Me.tblCats.Left - Me.ActualColumnWidth
            If NewLeft < Me.LastColumnLeft Then
                NewLeft = 0
            End If
            Me.ScrollTbl(NewLeft)
        End If
    End Sub

#End Region

#Region "LayoutControl"
    Private m_Suspended As Boolean
    ''' <summary>
    ''' While True, BuildInterface skips its work; setting it back to False also hides the progress
    ''' bar.
    ''' </summary>
    Private Property suspended() As Boolean
        Get
            Return Me.m_Suspended
        End Get
        Set(ByVal Value As Boolean)
            Me.m_Suspended = Value
            If Value = False Then
                If Not Me.Prog Is Nothing Then Me.Prog.Visible = False
            End If
        End Set
    End Property

    Private m_TotalItems As Integer = 0
    Private Prog As POSProgressBar

    ''' <summary>
    ''' Overloads hides the base method with the same signature, so only calls made through this
    ''' type set the flag; calls through a base-type reference leave it unchanged.
    ''' </summary>
    Public Overloads Sub SuspendLayout()
        MyBase.SuspendLayout()
        Me.suspended = True
    End Sub

    ''' <summary>
    ''' Becomes the progress bar's Maximum; set it before adding items so the bar hides itself once
    ''' that many have been added.
    ''' </summary>
    <System.ComponentModel.DefaultValue(0)> Public Property ProgressTotalItems() As Integer
        Get
            Return Me.m_TotalItems
        End Get
        Set(ByVal Value As Integer)
            Me.m_TotalItems = Value
            If Not Me.Prog Is Nothing Then Me.Prog.Maximum = Value
        End Set
    End Property

    Private m_UseProgressBar As Boolean
    <System.ComponentModel.DefaultValue(False)> Public Property UseProgressBar() As Boolean
        Get
            Return Me.m_UseProgressBar
        End Get
        Set(ByVal Value As Boolean)
            ' Each True assignment calls PrepareProgressBar, which creates and adds another bar;
            ' False only clears the flag and leaves any existing bar in place.
            Me.m_UseProgressBar = Value
            If Value Then
                Me.PrepareProgressBar()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Adds the bar to this control, starting at 0 with the maximum from ProgressTotalItems, then
    ''' ResizeMe pins it across the bottom.
    ''' </summary>
    Private Sub PrepareProgressBar()
        Me.Prog = New POSProgressBar
        Me.Controls.Add(Me.Prog)
        Me.Prog.Maximum = Me.ProgressTotalItems
        Me.Prog.ForeColor = Me.ForeColor
        Me.Prog.Value = 0
        Me.Prog.OverlayStyle = POSProgressBar.OverlayStyleEnum.ValueAndPercent
        Me.ResizeMe()
        Me.Prog.Refresh()
    End Sub

    Public Overloads Sub ResumeLayout()

        MyBase.ResumeLayout()
        Me.suspended = False
    End Sub


    ''' <summary>
    ''' Rebuilds the grid if it is dirty and reassigns ShowAlphabetBar so the alphabet bar's layout
    ''' is re-applied.
    ''' </summary>
    Public Overloads Sub Refresh()
        MyBase.Refresh()

        Me.BuildInterface(Me.iControls.Count)
        Me.ShowAlphabetBar = Me.ShowAlphabetBar
    End Sub




    ''' <summary>
    ''' Same flag handling as the parameterless overload.
    ''' </summary>
    Public Overloads Sub ResumeLayout(ByVal value As Boolean)
        MyBase.ResumeLayout(value)
        Me.suspended = False
    End Sub

#End Region

#Region "Alpabel Buildings"

    ''' <summary>
    ''' Creates the large letter label only once, and only when a parent form exists. The label
    ''' lives on the parent form rather than on this control, so it can appear outside the control's
    ''' bounds.
    ''' </summary>
    Private Sub BuildAlphabetLabel()
        Try

            If Me.ParentForm Is Nothing Then Exit Sub

            If Not Me.lblCrAlpha Is Nothing OrElse Me.ParentForm Is Nothing Then Exit Sub
            Me.lblCrAlpha = New Dramelio.Controls.gLabel

            Me.lblCrAlpha.AutoSize = False
            Me.lblCrAlpha.Size = New System.Drawing.Size(37, 33)
            Me.lblCrAlpha.Font = New Font("Arial", 26, FontStyle.Bold)
            Me.lblCrAlpha.ForeColor = Color.White
            Me.lblCrAlpha.TextAlign = Drawing.ContentAlignment.MiddleCenter
            Me.lblCrAlpha.BackColor = Color.Black
            If Me.ParentForm.Controls.Contains(Me.lblCrAlpha) Then Me.ParentForm.Controls.Remove(Me.lblCrAlpha)
            Me.ParentForm.Controls.Add(Me.lblCrAlpha)
            ' The VisibleChanged handler raises the label to the front each time it is shown.
            AddHandler lblCrAlpha.VisibleChanged, AddressOf AlphabeltLabel_VisibliChanged
            lblCrAlpha.BringToFront()

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the letter buttons only once per m_AlphaBuilt. Each of the 26 columns gets the same
    ''' percent weight, 100/25 = 4.
    ''' </summary>
    Private Sub BuildAlphabetButtons()
        Try
            If Not m_ShowAlphabetBar Then Return
            If Me.m_AlphaBuilt Then Exit Sub
            Me.tblAlph.ColumnStyles.Clear()
            Me.tblAlph.RowStyles.Clear()
            Me.tblAlph.Controls.Clear()

            Dim TotalColumns As Integer = 26
            Dim Perc As Single = CSng((100 / (TotalColumns - 1)))
            Dim colcntr As Integer
            For colcntr = 0 To TotalColumns - 1
                Me.tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, Perc))
            Next

            Me.tblAlph.ColumnCount = TotalColumns
            Me.tblAlph.RowCount = 1
            Dim rw As Integer
            For rw = 0 To Me.tblAlph.RowCount - 1
                Me.tblAlph.RowStyles.Add(New RowStyle(SizeType.Percent, CSng(100 / Me.tblAlph.RowCount())))
            Next

            Dim cntr As Integer = 0
            Dim rwcntr As Integer = 0
            ' Keys values 65 through 90 are named A through Z, so each pass makes one letter
            ' button whose click goes to AlphaButtnClicked.
            For charcode As Integer = 65 To 90
                Dim newBut As New Dramelio.POS.UI.POSButton
                Dim AlphaK As Keys = CType(charcode, System.Windows.Forms.Keys)
                newBut.Text = AlphaK.ToString.Trim
                newBut.Margin = New System.Windows.Forms.Padding(0)
                newBut.Padding = New System.Windows.Forms.Padding(0)
                newBut.FadeApperance.BorderWidth = 0
                newBut.FadeApperance.IsFaded = True
                newBut.FadeApperance.TextAlign = Drawing.ContentAlignment.MiddleCenter
                newBut.Dock = DockStyle.Fill
                newBut.Visible = True
                newBut.Font = New System.Drawing.Font("Arial", 9)
                newBut.ForeColor = System.Drawing.Color.White
                newBut.FadeApperance.MouseHoverColors.BackColorDark = Color.DarkBlue
                newBut.FadeApperance.BackColorDark = Color.DarkGray
                newBut.BackColor = Color.Black
                AddHandler newBut.Click, AddressOf AlphaButtnClicked

                If cntr > TotalColumns Then
                    rwcntr = 1
                    cntr = 0
                End If
                Me.tblAlph.Controls.Add(newBut, cntr, rwcntr)
                cntr += 1
                newBut.Invalidate()
            Next

            ' The letter label is created here as well, so it exists before the first click
            ' whenever a parent form is present.
            Me.BuildAlphabetLabel()
            Me.tblAlph.Margin = New System.Windows.Forms.Padding(0)
            Me.tblAlph.Invalidate()

            ' Set only after a complete build; an exception leaves it False, so the next call
            ' tries again.
            Me.m_AlphaBuilt = True
            Me.tblAlph.Visible = True
        Catch ex As Exception

        End Try



    End Sub

    ''' <summary>
    ''' m_AlphaBuilt guards the letter buttons, while AlphaBitIntBuilt guards the tblEverything
    ''' layout that places the bar beside or below the grid.
    ''' </summary>
    Private m_AlphaBuilt As Boolean
    Private m_ShowAlphabetBar As Boolean
    Private AlphaBitIntBuilt As Boolean
    ''' <summary>
    ''' Thickness in pixels of the alphabet bar's column or row in tblEverything.
    ''' </summary>
    Private m_AlphabetBarSize As Integer = 30
    Private m_IsVertical As Boolean
    Public Property ShowAlphabetBar() As Boolean
        Get
            Return Me.m_ShowAlphabetBar
        End Get
        Set(ByVal Value As Boolean)
            ' Only a change of value clears AlphaBitIntBuilt. Reassigning the same value, as
            ' Refresh and IsVertical do, leaves the tblEverything styles as they are.
            If Not Me.m_ShowAlphabetBar = Value Then Me.AlphaBitIntBuilt = False
            Me.m_ShowAlphabetBar = Value
            Me.tblAlph.Visible = Value
            If Value Then Me.BuildAlphabetButtons()
            Me.BuildAlphaBitConrols(Value)

        End Set
    End Property

    ''' <summary>
    ''' Vertical mode puts the bar in a second column of AlphabetBarSize pixels, or 0 px when
    ''' hidden. Horizontal mode adds a second row only when the bar is shown.
    ''' </summary>
    Private Sub BuildAlphaBitConrols(ByVal value As Boolean)
        If Me.AlphaBitIntBuilt Then Exit Sub


        If Me.IsVertical Then
            Me.tblEverything.ColumnStyles.Clear()
            Me.tblEverything.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            If value Then
                Me.tblEverything.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, Me.AlphabetBarSize))
                Me.tblEverything.ColumnCount = 2
            Else
                Me.tblEverything.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 0))
                Me.tblEverything.ColumnCount = 2
            End If
            Me.tblEverything.RowCount = 1

            Me.tblEverything.SetCellPosition(tbAll, New TableLayoutPanelCellPosition(0, 0))
            Me.tblEverything.SetCellPosition(Me.tblAlph, New TableLayoutPanelCellPosition(1, 0))


        Else

            Me.tblEverything.RowStyles.Clear()
            Me.tblEverything.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
            If value Then
                Me.tblEverything.RowStyles.Add(New RowStyle(SizeType.Absolute, Me.AlphabetBarSize))
                Me.tblEverything.RowCount = 2
            Else
                Me.tblEverything.RowCount = 1
            End If
            Me.tblEverything.ColumnCount = 1
            Me.tblEverything.SetCellPosition(tbAll, New TableLayoutPanelCellPosition(0, 0))

            If value Then
                Me.tblEverything.SetCellPosition(Me.tblAlph, New TableLayoutPanelCellPosition(0, 1))


            Else


            End If


        End If

        Me.AlphaBitIntBuilt = True
    End Sub

    ''' <summary>
    ''' Gives callers direct access to the alphabet bar's table.
    ''' </summary>
    Public ReadOnly Property AlphaTable() As TableLayoutPanel
        Get
            Return Me.tblAlph
        End Get
    End Property

    ''' <summary>
    ''' Read only when BuildAlphaBitConrols runs, so a new size appears after the bar's layout is
    ''' rebuilt.
    ''' </summary>
    Public Property AlphabetBarSize() As Integer
        Get
            Return Me.m_AlphabetBarSize
        End Get
        Set(ByVal Value As Integer)
            Me.m_AlphabetBarSize = Value
        End Set
    End Property

    ''' <summary>
    ''' Switching orientation rebuilds the grid, then restructures tbAll and tblButtons. Vertical
    ''' mode puts the buttons in a strip below the grid with three columns: arrow, add and minus.
    ''' Horizontal mode puts them in a column to the right with three rows. The grid is then rebuilt
    ''' again under the new structure.
    ''' </summary>
    Public Property IsVertical() As Boolean
        Get
            Return Me.m_IsVertical
        End Get
        Set(ByVal Value As Boolean)
            If Me.m_IsVertical = Value Then Exit Property
            Me.m_IsVertical = Value
            Me.isDirty = True
            Me.BuildInterface(Me.iControls.Count)

            If Value Then
                Me.tbAll.RowStyles.Clear()
                Me.tbAll.RowStyles.Add(New RowStyle(SizeType.Percent, 100))

                Me.tbAll.RowStyles.Add(New RowStyle(SizeType.Absolute, 50))
                Me.tbAll.ColumnStyles.Clear()
                Me.tbAll.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))

                Me.tbAll.SetCellPosition(Me.tblCats, New TableLayoutPanelCellPosition(0, 0))
                Me.tbAll.SetCellPosition(Me.tblButtons, New TableLayoutPanelCellPosition(0, 1))
                Me.tbAll.ColumnCount = 1
                Me.tbAll.RowCount = 2


                Me.tblButtons.RowStyles.Clear()
                Me.tblButtons.ColumnStyles.Clear()

                Me.tblButtons.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                Me.tblButtons.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 22))
                Me.tblButtons.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 22))
                Me.tblButtons.RowStyles.Add(New RowStyle(SizeType.Percent, 100))


                Me.tblButtons.ColumnCount = 3
                Me.tblButtons.RowCount = 1

                Me.tblButtons.SetCellPosition(Me.btnMoveRight, New TableLayoutPanelCellPosition(0, 0))
                Me.tblButtons.SetCellPosition(Me.btnAdd, New TableLayoutPanelCellPosition(1, 0))
                Me.tblButtons.SetCellPosition(Me.btnMins, New TableLayoutPanelCellPosition(2, 0))

                Me.btnMoveRight.Image = My.Resources.ScrolloerArrowVertical
                ' The button row is created at 50 px and ends at 30 px here.
                If Not Me.tbAll.RowStyles.Item(1).Height = 30 Then Me.tbAll.RowStyles.Item(1).Height = 30
            Else
                Me.tbAll.RowStyles.Clear()
                Me.tbAll.ColumnStyles.Clear()

                Me.tbAll.RowStyles.Add(New RowStyle(SizeType.Percent, 100))


                Me.tbAll.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                Me.tbAll.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 27))

                Me.tbAll.SetCellPosition(Me.tblCats, New TableLayoutPanelCellPosition(0, 0))
                Me.tbAll.SetCellPosition(Me.tblButtons, New TableLayoutPanelCellPosition(1, 0))

                Me.tbAll.ColumnCount = 2
                Me.tbAll.RowCount = 1

                If Not Me.tbAll.ColumnStyles.Item(1).Width = 30 Then Me.tbAll.ColumnStyles.Item(1).Width = 30

                Me.tblButtons.RowStyles.Clear()
                Me.tblButtons.ColumnStyles.Clear()

                Me.tblButtons.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
                Me.tblButtons.RowStyles.Add(New RowStyle(SizeType.Absolute, 20))
                Me.tblButtons.RowStyles.Add(New RowStyle(SizeType.Absolute, 20))


                Me.tblButtons.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                Me.tblButtons.SetCellPosition(Me.btnMoveRight, New TableLayoutPanelCellPosition(0, 0))
                Me.tblButtons.SetCellPosition(Me.btnAdd, New TableLayoutPanelCellPosition(0, 1))
                Me.tblButtons.SetCellPosition(Me.btnMins, New TableLayoutPanelCellPosition(0, 2))

                Me.tblButtons.ColumnCount = 1
                Me.tblButtons.RowCount = 3

                Me.btnMoveRight.Image = My.Resources.ScrolloerArrow

            End If


            Me.BuildInterface(Me.iControls.Count)
            ' Reassigning ShowButtons re-applies the strip size for the new orientation, including
            ' 0 when the buttons are hidden.
            Me.ShowButtons = Me.ShowButtons
            Me.ShowAlphabetBar = Me.ShowAlphabetBar

        End Set

    End Property
#End Region

#Region "Buttons Events"
    ''' <summary>
    ''' Horizontal mode removes a row and stops at 1; vertical mode removes a column, which the
    ''' ColumnCount setter keeps at 1 or more. SettingChanged is raised even when nothing changed.
    ''' </summary>
    Private Sub btnMins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMins.Click
        If Not Me.IsVertical Then
            If Me.RowsCount <= 1 Then Exit Sub
            Me.RowsCount = Me.RowsCount - 1
        Else
            Me.ColumnCount = Me.ColumnCount - 1
        End If
        RaiseEvent SettingChanged(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Adds a row in horizontal mode or a column in vertical mode, then raises SettingChanged.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not Me.IsVertical Then
            Me.RowsCount = Me.RowsCount + 1
        Else
            Me.ColumnCount = Me.ColumnCount + 1
        End If
        RaiseEvent SettingChanged(Me, New EventArgs)
    End Sub

    Private Sub ScrollerTable_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        ' Moves the letter label to the new parent form when one exists.
        If Me.lblCrAlpha Is Nothing OrElse Me.ParentForm Is Nothing Then Exit Sub
        Me.lblCrAlpha.Parent = Me.ParentForm
    End Sub

    Private Sub ScrollerTable_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Me.Invalidate()
        ' Returns the grid to its start each time visibility changes. In vertical mode, with add
        ' and minus hidden, the arrow is spread across all three button columns.
        Me.ScrollTbl(Me.FirstItemLeft)
        If Not Me.btnMoveRight.Visible Then Return
        If Me.btnAdd.Visible OrElse Me.btnMins.Visible Then Exit Sub
        If Me.IsVertical Then Me.tblButtons.SetColumnSpan(Me.btnMoveRight, 3) Else Me.tblButtons.SetColumnSpan(Me.btnMoveRight, 1)

    End Sub

    Private Sub tblCats_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles tblCats.ControlRemoved
        ' Once the last item is removed, the progress bar is reset and hidden.
        If Me.tblCats.Controls.Count = 0 AndAlso Not Me.Prog Is Nothing Then
            Me.Prog.Value = 0
            Me.Prog.Visible = False
        End If

    End Sub
#End Region

#Region "Move Buttons / Mouse"

    Private Sub tblCatsControls_MouseWheal(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tblCats.MouseWheel
        ' Each wheel notch advances one step in the same direction; DoMove does not read the wheel
        ' delta.
        Me.DoMove()
    End Sub

    ''' <summary>
    ''' The handlers are removed before being added, so a control added again does not receive
    ''' duplicate mouse handlers. The layout is only marked dirty here and takes effect on the next
    ''' BuildInterface.
    ''' </summary>
    Private Sub tblCats_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles tblCats.ControlAdded
        RemoveHandler e.Control.MouseDown, AddressOf tblCats_MouseClick
        RemoveHandler e.Control.MouseUp, AddressOf tblCats_MouseUp
        RemoveHandler e.Control.MouseMove, AddressOf tblCats_MouseMove

        AddHandler e.Control.MouseDown, AddressOf tblCats_MouseClick
        AddHandler e.Control.MouseUp, AddressOf tblCats_MouseUp
        AddHandler e.Control.MouseMove, AddressOf tblCats_MouseMove
        e.Control.AllowDrop = True
        isDirty = True
        PreformProgressStep()
        isPressed = False
    End Sub

    Public ReadOnly Property ListTable() As Dramelio.Controls.TableLayoutContainer
        Get
            ' Requires tblCats to be a TableLayoutContainer; otherwise the cast throws.
            Return CType(Me.tblCats, Dramelio.Controls.TableLayoutContainer)
        End Get
    End Property

    ''' <summary>
    ''' Advances the bar by one step per added item and hides it when Value reaches Maximum.
    ''' </summary>
    Private Sub PreformProgressStep()
        If Not Me.Prog Is Nothing Then
            Me.Prog.PerformStep()
            If Me.Prog.Value = Me.Prog.Maximum Then
                Me.Prog.Visible = False
            Else
                Me.Prog.Visible = True
            End If
            Me.Prog.Refresh()
        End If

    End Sub

    Public ReadOnly Property ControlsTable() As TableLayoutPanel
        Get
            Return Me.tblCats
        End Get
    End Property

    ''' <summary>
    ''' Drag state: whether a button is held, and the press coordinate along the scroll axis.
    ''' </summary>
    Private isPressed As Boolean
    Private OrgValue As Integer

    ''' <summary>
    ''' Handles presses on this control and, through ControlAdded, on every item, storing Y in
    ''' vertical mode or X in horizontal mode.
    ''' </summary>
    Private Sub tblCats_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.isPressed = True
        If Me.IsVertical Then
            Me.OrgValue = e.Y
        Else
            Me.OrgValue = e.X
        End If
    End Sub

    Private Sub tblCats_MouseUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Me.isPressed = False
    End Sub

    ''' <summary>
    ''' Moves the grid by the distance from the press point, but only when the new offset stays
    ''' between -(grid size - viewport) and -1. For example, a grid of 550 in a viewport of 330
    ''' allows Left from -220 to -1. OrgValue is not updated while moving, and every item repaints
    ''' afterwards.
    ''' </summary>
    Private Sub tblCats_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Not Me.isPressed Then Return

        If Me.IsVertical Then

            Dim scrollHeight As Integer = Me.tblCats.Height - Me.ExactHeight
            scrollHeight = scrollHeight * -1
            Dim ChangeV As Integer = (Me.OrgValue - e.Y)
            If Me.tblCats.Top - ChangeV >= scrollHeight AndAlso Me.tblCats.Top - ChangeV < 0 Then
                Me.tblCats.Top = Me.tblCats.Top - (Me.OrgValue - e.Y)
            End If
        Else

            Dim scrollWidth As Integer = Me.tblCats.Width - Me.ExactWidth
            scrollWidth = scrollWidth * -1
            Dim ChangeV As Integer = (Me.OrgValue - e.X)
            If Me.tblCats.Left - ChangeV >= scrollWidth AndAlso Me.tblCats.Left - ChangeV < 0 Then
                Me.tblCats.Left = Me.tblCats.Left - (Me.OrgValue - e.X)
            End If
        End If
        For Each ctrl As Control In Me.iControls
            ctrl.Invalidate()
        Next
    End Sub

    Private m_BtnPressed As Boolean
    ''' <summary>
    ''' Handles Click rather than MouseDown, advancing one step per click; m_BtnPressed is set only
    ''' for that call.
    ''' </summary>
    Private Sub btnMoveRight_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveRight.Click
        m_BtnPressed = True
        Try
            Me.DoMove()
        Catch ex As Exception

        Finally
            m_BtnPressed = False
        End Try

    End Sub

    ''' <summary>
    ''' Vertical mode makes the grid as tall as rows × row height and as wide as the viewport.
    ''' Horizontal mode makes it viewport-high and ActualColumnCount × ColumnWidth wide, e.g. 5 ×
    ''' 110 = 550. The arrow button then shows only if that width exceeds the viewport.
    ''' </summary>
    Private Sub ResizeMe()
        Me.tblCats.Height = CInt(IIf(Me.IsVertical, Me.ActualRowCount * Me.ActualRowHeight, Me.ExactHeight()))
        Dim Th As Integer = Me.ActualColumnCount() * Me.ColumnWidth
        If Me.IsVertical Then Th = Me.ExactWidth

        Me.tblCats.Width = Th
        If Me.IsVertical Then
        Else
            If Me.ExactWidth >= Me.tblCats.Width Then
                Me.btnMoveRight.Visible = False
            Else
                Me.btnMoveRight.Visible = True
            End If
        End If
        ' The progress bar is pinned along the bottom edge, 50 px high and full width, in front of
        ' the grid.
        If Not Me.Prog Is Nothing Then
            Me.Prog.Height = 50
            Me.Prog.Top = Me.Height - Me.Prog.Height
            Me.Prog.Left = 0
            Me.Prog.Width = Me.Width
            Me.Prog.BringToFront()
        End If
    End Sub

    Private Sub btnMoveRight_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveRight.MouseLeave
        m_BtnPressed = False
    End Sub

    Private Sub btnMoveRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMoveRight.MouseUp
        m_BtnPressed = False
    End Sub
#End Region

#Region "Timer/stuff"
    Private Sub ScrollerTable_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' A resize updates the grid's pixel size and the arrow's visibility without rebuilding the
        ' row and column styles.
        Me.ResizeMe()
    End Sub

    ''' <summary>
    ''' The timer and the letter label are switched together, so the label shows exactly while the
    ''' countdown runs.
    ''' </summary>
    Private Sub ChangeTimerEnable(ByVal value As Boolean)
        Me.tnr.Enabled = value
        If Not Me.lblCrAlpha Is Nothing Then
            Me.lblCrAlpha.Visible = value
        End If

    End Sub

    ''' <summary>
    ''' The countdown ends on the tick after crSecnond passes maxSeconds, which is the sixth tick
    ''' with the default of 5.
    ''' </summary>
    Private maxSeconds As Integer = 5
    Private crSecnond As Integer = 0

    ''' <summary>
    ''' When the count is exceeded, it resets, the timer stops, the label hides, and
    ''' ClearAlphaSelection restores the colors of unmarked items.
    ''' </summary>
    Private Sub tnr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tnr.Tick
        Me.crSecnond = Me.crSecnond + 1
        If Me.crSecnond > Me.maxSeconds Then
            Me.crSecnond = 0
            Me.DesLargeAlphTable()
            ChangeTimerEnable(False)
            Me.ClearAlphaSelection()

        End If
    End Sub
#End Region

#Region "Large Alphatbet Table"

    ''' <summary>
    ''' Created by BuildAlphabetLabel on the parent form, moved along in ParentChanged, and shown or
    ''' hidden together with the timer.
    ''' </summary>
    Private lblCrAlpha As Dramelio.Controls.gLabel
    Private enlarged As Boolean

    Private Sub EnlargeAlpTable()
    End Sub

    Dim AlphOrgHeaght As Integer = 30
    Private Sub DesLargeAlphTable()
    End Sub

    Private Sub tblAlph_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tblAlph.MouseEnter
        Me.EnlargeAlpTable()
    End Sub

    Private Sub tblAlph_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tblAlph.MouseLeave
        Me.DesLargeAlphTable()
    End Sub

#End Region

    Private Sub tblCats_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tblCats.Paint


    End Sub
End Class

''' <summary>
''' A composite control that hosts a ScrollTBlytHolder (innerTbl) in TableLayoutPanel1 and
''' re-exposes most of its panel's layout settings as its own properties, so those values live in
''' innerTbl or innerTbl.pnl rather than here. Optional previous/next buttons in tblFunctions scroll
''' innerTbl.pnl according to IsVertical, and their visibility is synced from the panel's
''' ShowNextButton/ShowPreviousButton whenever it scrolls, asks for validation or this control's
''' visibility changes. An optional A–Z bar in tblAlph marks items whose text starts with the
''' clicked letter, sets the panel's isSearching flag and shows a large letter label on the parent
''' form. Timer tnr later hides that label and ends the search.
''' </summary>
Public Class ScrollTBlyt
#Region "Properites"
#Region "Directions"
    ''' <summary>
    ''' Backing field for IsVertical; SetButtonImage reads it through the property to decide whether
    ''' button width or height picks the arrow image size.
    ''' </summary>
    Private m_Isvertical As Boolean
    <System.ComponentModel.DefaultValue(False)> _
    Public Property IsVertical() As Boolean
        Get
            Return m_Isvertical
        End Get
        Set(ByVal value As Boolean)
            ' Exceptions are swallowed, so this setter never throws. On failure the field keeps
            ' its previous value, while innerddTbl may already hold the new value.
            Dim oldValue As Boolean = m_Isvertical
            Try
                m_Isvertical = value
                innerddTbl.IsVertical = value
                SetButtonImage()
            Catch ex As Exception
                m_Isvertical = oldValue
            End Try
        End Set
    End Property
#End Region
#Region "Row and Column Count"
    <System.ComponentModel.DefaultValue(5)> _
    Public Property VisiblieColumnCount() As Integer
        Get
            Return innerTbl.ControlsPanel.VisiblieColumnCount
        End Get
        Set(ByVal value As Integer)
            innerTbl.ControlsPanel.VisiblieColumnCount = value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(5)> _
    Public Property VisibliRowCount() As Integer
        Get
            Return innerTbl.ControlsPanel.VisibliRowCount
        End Get
        Set(ByVal value As Integer)
            innerTbl.ControlsPanel.VisibliRowCount = value
        End Set
    End Property
#End Region
#Region "Scroll Buttons"
    ''' <summary>
    ''' Backing field only; the visible state itself is held by tblFunctions.Visible, which the
    ''' setter keeps equal to it.
    ''' </summary>
    Private m_ShowMoveButtons As Boolean
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ShowMoveButtons() As Boolean
        Get
            Return m_ShowMoveButtons
        End Get
        Set(ByVal value As Boolean)
            m_ShowMoveButtons = value
            Me.tblFunctions.Visible = value
            If value Then
                ' Calls the size handler directly so the arrow images match the current button
                ' size as soon as the bar is shown.
                tblFunctions_SizeChanged(tblFunctions, New System.EventArgs)
            End If
            RearangeTbls()
        End Set
    End Property

    ''' <summary>
    ''' Fixes the z-order of the three panels. In WinForms docking, controls further back in the
    ''' z-order are laid out first, on the outer edges. After these calls TableLayoutPanel1 is
    ''' frontmost and tblAlph is furthest back, so tblAlph takes its edge first, tblFunctions goes
    ''' inside it, and TableLayoutPanel1 gets the space that is left.
    ''' </summary>
    Private Sub RearangeTbls()
        Try
            ' Uses this class's shadowed SuspendLayout, which also suspends innerTbl; the Finally
            ' makes sure layout is resumed even if a BringToFront call throws.
            Me.SuspendLayout()
            Me.tblAlph.BringToFront()
            Me.tblFunctions.BringToFront()
            Me.TableLayoutPanel1.BringToFront()
        Catch ex As Exception
        Finally
            Me.ResumeLayout()
        End Try
        TableLayoutPanel1.Invalidate()
    End Sub
    Private Sub tblFunctions_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tblFunctions.SizeChanged
        SetButtonImage()
    End Sub
    ''' <summary>
    ''' Wired to MouseDown, not Click, so scrolling starts as soon as any mouse button is pressed.
    ''' The vertical orientation moves the panel down, the horizontal one moves it right.
    ''' </summary>
    Private Sub btnMoveBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveNext.MouseDown
        If IsVertical Then
            Me.innerddTbl.pnl.MoveBottom()
        Else
            Me.innerddTbl.pnl.MoveRight()
        End If
    End Sub
    Private Sub btnMoveRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMovePrevouis.MouseDown
        If IsVertical Then
            Me.innerddTbl.pnl.MoveTop()
        Else
            ' In horizontal mode, when the next button is hidden the panel is snapped straight
            ' back to Left = 0 instead of stepping with MoveLeft.
            If Not Me.btnMoveNext.Visible Then
                Me.innerddTbl.pnl.Left = 0
            Else
                Me.innerddTbl.pnl.MoveLeft()
            End If
        End If
    End Sub
#End Region
#Region "Padding and Margin"
    ''' <summary>
    ''' Like the properties below, this keeps no local state and reads and writes the inner panel
    ''' directly, so it needs innerTbl, which the constructor creates.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property IsDocked() As Boolean
        Get
            Return innerTbl.pnl.IsDocked
        End Get
        Set(ByVal value As Boolean)
            innerTbl.pnl.IsDocked = value
        End Set
    End Property
    <System.ComponentModel.DefaultValue("")> _
    Public Property ButtonPadding() As Padding
        Get
            Return innerTbl.pnl.ButtonPadding
        End Get
        Set(ByVal value As Padding)
            Me.innerTbl.pnl.ButtonPadding = value
        End Set
    End Property
    <System.ComponentModel.DefaultValue("")> _
    Public Property ButtonMargin() As Padding
        Get
            Return innerTbl.pnl.ButtonMargin
        End Get
        Set(ByVal value As Padding)
            Me.innerTbl.pnl.ButtonMargin = value
        End Set
    End Property
#End Region
#Region "Size"
    <System.ComponentModel.DefaultValue(5)> _
    Public Property ColumnCount() As Integer
        Get
            Return innerTbl.pnl.ColumnCount
        End Get
        Set(ByVal value As Integer)
            innerTbl.pnl.ColumnCount = value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(28)> _
    Public Property ScrollHeight() As Integer
        Get
            Return tblFunctions.Height
        End Get
        Set(ByVal value As Integer)
            ' Height is only settable in vertical mode; in horizontal mode the assignment is
            ' silently ignored. ScrollWidth below is the mirror case.
            If Not IsVertical Then Return
            tblFunctions.Height = value
        End Set
    End Property
    ''' <summary>
    ''' Returns quietly if the holder or its panel does not exist yet. innerddTbl is the same object
    ''' as innerTbl, so the guard covers the call that follows.
    ''' </summary>
    Public Sub ValidateColumns()
        If innerTbl Is Nothing OrElse innerTbl.pnl Is Nothing Then Return
        Me.innerddTbl.pnl.ValidColumnStyles(False)
        tblFunctions.Invalidate()
    End Sub

    <System.ComponentModel.DefaultValue(28)> _
    Public Property ScrollWidth() As Integer
        Get
            Return tblFunctions.Width
        End Get
        Set(ByVal value As Integer)
            If IsVertical Then Return
            tblFunctions.Width = value
        End Set
    End Property
    ''' <summary>
    ''' Shadows, not Overrides: callers holding this control through a base-class reference reach
    ''' the base method and do not suspend or resume innerTbl.
    ''' </summary>
    Public Shadows Sub SuspendLayout()
        MyBase.SuspendLayout()
        If innerTbl Is Nothing Then Return
        innerTbl.SuspendLayout()
    End Sub
    Public Shadows Sub ResumeLayout()
        MyBase.ResumeLayout()
        If innerTbl Is Nothing Then Return
        innerTbl.ResumeLayout()
    End Sub
    Public Shadows Sub ResumeLayout(ByVal performLayout As Boolean)
        MyBase.ResumeLayout(performLayout)
        If innerTbl Is Nothing Then Return
        innerTbl.ResumeLayout(performLayout)
    End Sub
#End Region
#End Region
#Region "Alphabet Bar"
    Private m_ShowAlphabetBar As Boolean
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ShowAlphabetBar() As Boolean
        Get
            Return m_ShowAlphabetBar
        End Get
        Set(ByVal value As Boolean)
            ' The button grid is built only when the bar is first shown; hiding it later just
            ' changes visibility and keeps the buttons.
            m_ShowAlphabetBar = value
            Me.tblAlph.Visible = value
            If value Then BuildAlphabetButtons()
            RearangeTbls()
        End Set
    End Property
    ''' <summary>
    ''' Once set, BuildAlphabetButtons returns immediately, so the letter grid is never rebuilt,
    ''' even if tblAlph.Dock changes afterwards.
    ''' </summary>
    Private m_AlphaBuilt As Boolean
    ''' <summary>
    ''' The big letter label is added to ParentForm.Controls, not to this control. It stays Nothing
    ''' until a parent form exists, so every use checks it first.
    ''' </summary>
    Private lblCrAlpha As gLabel
    ''' <summary>
    ''' Cache for GetParentControl; it is filled on the first call and then returned unchanged, even
    ''' if the control is later reparented.
    ''' </summary>
    Private prntMainControl As Control

#End Region

    ''' <summary>
    ''' Both overloads go to ControlsPanel, which is innerTbl.pnl, the same collection that
    ''' iControls exposes and that the letter search scans.
    ''' </summary>
    Public Sub AddControl(ByVal ctl As Control)
        ControlsPanel.AddControl(ctl)
    End Sub
    Public Sub AddControl(ByVal ctls() As Control)
        ControlsPanel.AddControl(ctls)
    End Sub
    <System.ComponentModel.DefaultValue(False)> _
    Public Property EnableSmoothScroll() As Boolean
        Get
            Return innerTbl.EnableSmoothScroll
        End Get
        Set(ByVal value As Boolean)
            Me.innerTbl.EnableSmoothScroll = value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Size), "")> _
    Public Property ButtonSize() As System.Drawing.Size
        Get
            Return innerTbl.ButtonSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            Me.innerTbl.ButtonSize = value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the property grid; it returns the live inner panel itself, not a copy.
    ''' </summary>
    <ComponentModel.Browsable(False)> _
    Public ReadOnly Property ControlsPanel() As scBaseTableLayout
        Get
            Return innerddTbl.pnl
        End Get
    End Property
    Public Sub MoveRight()
        innerTbl.MoveRight()
    End Sub
    Public Sub MoveLeft()
        innerTbl.MoveLeft()
    End Sub
    <System.ComponentModel.DefaultValue(False)> _
    Public Property MoveByPage() As Boolean
        Get
            Return innerTbl.MoveByPage
        End Get
        Set(ByVal value As Boolean)
            Me.innerTbl.MoveByPage = value
        End Set
    End Property
    Public Sub MoveFirst()
        innerTbl.MoveFirst()
    End Sub
    Public ReadOnly Property innerddTbl() As ScrollTBlytHolder
        Get
            Return Me.innerTbl
        End Get
    End Property
    Public ReadOnly Property iControls() As System.Windows.Forms.Control.ControlCollection
        Get
            Return Me.innerddTbl.pnl.Controls
        End Get
    End Property
    Public Sub ClearControls()
        innerddTbl.ClearControls()
    End Sub

    ''' <summary>
    ''' Creates the label only once, and only when a parent form is available. If there is none, it
    ''' returns and lblCrAlpha stays Nothing. Exceptions are re-thrown, but BuildAlphabetButtons
    ''' swallows them in its own Catch.
    ''' </summary>
    Private Sub BuildAlphabetLabel()
        Try
            If Me.ParentForm Is Nothing Then Return
            If lblCrAlpha Is Nothing AndAlso Not Me.ParentForm Is Nothing Then
                lblCrAlpha = New gLabel
                lblCrAlpha.AutoSize = False
                lblCrAlpha.Size = New Size(37, 33)
                lblCrAlpha.Font = New Font("Arial", 26, FontStyle.Bold)
                lblCrAlpha.ForeColor = Color.White
                lblCrAlpha.TextAlign = ContentAlignment.MiddleCenter
                lblCrAlpha.BackColor = Color.Black
                If Me.ParentForm.Controls.Contains(lblCrAlpha) Then Me.ParentForm.Controls.Remove(lblCrAlpha)
                Me.ParentForm.Controls.Add(lblCrAlpha)
                ' Each time the label becomes visible it is brought to the front again, so
                ' controls added to the form later cannot cover it.
                AddHandler lblCrAlpha.VisibleChanged, AddressOf AlphabeltLabel_VisibliChanged
                lblCrAlpha.BringToFront()
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Builds 26 letter buttons into tblAlph once. Orientation comes from tblAlph.Dock: Right gives
    ''' one column of 26 rows, and any other dock gives one row of columns. Any exception leaves
    ''' m_AlphaBuilt False, so the next call tries the whole build again.
    ''' </summary>
    Private Sub BuildAlphabetButtons()
        Try
            ' If column count is 26 the Dock must Be Right .
            If Not m_ShowAlphabetBar Then Return
            If m_AlphaBuilt Then Return
            tblAlph.ColumnStyles.Clear()
            tblAlph.RowStyles.Clear()
            tblAlph.Controls.Clear()
            Dim btncount As Integer = 26
            Dim percent As Single = 100 / (btncount - 1)
            ' This local variable hides the IsVertical property within this method, so the bar's
            ' layout depends only on its dock and not on the scroll orientation.
            Dim IsVertical As Boolean = IIf(tblAlph.Dock = Windows.Forms.DockStyle.Right, True, False)
            If IsVertical Then
                tblAlph.ColumnCount = 1
                tblAlph.RowCount = btncount
                tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                For r As Integer = 0 To (tblAlph.RowCount - 1)
                    ' In the vertical layout each row gets 100 / 26, about 3.85 percent of the
                    ' height.
                    tblAlph.RowStyles.Add(New RowStyle(SizeType.Percent, 100 / (tblAlph.RowCount)))
                Next
            Else
                For c As Integer = 0 To btncount - 1
                    tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, percent))
                Next
                tblAlph.ColumnCount = btncount
                tblAlph.RowCount = 1
                For h As Integer = 0 To (tblAlph.ColumnCount - 1)
                    tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100 / (tblAlph.ColumnCount)))
                Next
            End If
            Dim c2 As Integer = 0
            Dim r2 As Integer = 0

            ' Keys.A through Keys.Z are 26 consecutive enum values, and ToString on each gives the
            ' single capital letter used as the button text and as the search prefix.
            For carset As Integer = Keys.A To Keys.Z
                Dim crbtn As New gButton
                Dim strKey As Keys = carset
                crbtn.Text = strKey.ToString.Trim
                crbtn.Margin = New Padding(0)
                crbtn.Padding = New Padding(0)
                crbtn.Parameters.BorderWidth = 0
                crbtn.TextAlign = ContentAlignment.MiddleCenter
                crbtn.Dock = DockStyle.Fill
                crbtn.Visible = True
                crbtn.Font = New Font("Arial", 9, FontStyle.Bold)
                crbtn.ForeColor = Color.White
                crbtn.Parameters.MouseHoverColors.BackColors = New Color() {Color.Black, Color.DarkBlue}
                crbtn.Parameters.GradiantType = Drawing2D.LinearGradientMode.Horizontal
                crbtn.Parameters.Colors.BackColors = New Color() {Color.Black, Color.DarkGray, Color.Black}
                crbtn.Parameters.Colors.ForeColor = Color.White
                crbtn.BackColor = System.Drawing.Color.Black
                crbtn.RenderType = ButtonRenderType.Faded
                AddHandler crbtn.Click, AddressOf AlphaButtnClicked

                If IsVertical Then
                    If c2 > btncount Then
                        r2 = 1
                        c2 = 0
                    End If
                    tblAlph.Controls.Add(crbtn, r2, c2)
                    c2 += 1
                Else
                    If c2 > btncount Then
                        r2 = 1
                        c2 = 0
                    End If
                    tblAlph.Controls.Add(crbtn, c2, r2)
                    c2 += 1
                End If
                crbtn.Invalidate()
            Next
            ' Tries to create the floating label now; if the control has no parent form yet, the
            ' click handler tries again.
            BuildAlphabetLabel()
            tblAlph.Margin = New Padding(0)
            tblAlph.Invalidate()
            m_AlphaBuilt = True
            Me.tblAlph.Visible = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub AlphabeltLabel_VisibliChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If lblCrAlpha.Visible Then
            lblCrAlpha.BringToFront()
            lblCrAlpha.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Walks up from ctl and keeps the highest ancestor that is not a Form. For a button in tblAlph
    ''' inside this control on a Panel on a Form, the walk passes tblAlph, this control and the
    ''' Panel, skips the Form and returns the Panel. If this control sits directly on the form, it
    ''' returns this control.
    ''' </summary>
    Private Function GetParentControl(ByVal ctl As Control)
        If Not prntMainControl Is Nothing Then
            Return prntMainControl
        End If
        Dim s As Control = ctl
        Dim c As Control = ctl
        Do While Not s Is Nothing
            s = s.Parent
            If Not s Is Nothing AndAlso Not TypeOf s Is Form Then c = s
        Loop
        prntMainControl = c
        Return c
    End Function
    ''' <summary>
    ''' Ignores clicks while the bar is hidden. Otherwise it positions and shows the letter label,
    ''' then replaces the panel's selection with the indexes of the items whose text starts with the
    ''' letter, and restarts the hide countdown.
    ''' </summary>
    Private Sub AlphaButtnClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not ShowAlphabetBar Then Return
        Dim clickedCtl As Control = sender
        BuildAlphabetLabel()
        If Not lblCrAlpha Is Nothing Then
            Try
                lblCrAlpha.SuspendLayout()
                ' Hidden while it is moved, then shown again, which fires VisibleChanged and
                ' brings the label to the front.
                lblCrAlpha.Visible = False
                lblCrAlpha.Text = clickedCtl.Text.Trim
                ' PointToClient gives the ancestor's location minus the button's screen position.
                ' Adding the form offset and negating gives the button's position less those
                ' offsets. Example: button at screen (500,300), ancestor at (10,20), form at
                ' (100,50) gives (-490,-280), then (-390,-230), then (390,230). With a 20-wide
                ' button and the 37-wide label, X becomes 333.
                Dim adjustedpos As System.Drawing.Point = clickedCtl.PointToClient(GetParentControl(sender).Location)
                adjustedpos.X += Me.ParentForm.Left
                adjustedpos.Y += Me.ParentForm.Top
                adjustedpos.X *= -1
                adjustedpos.Y *= -1
                adjustedpos.X -= (clickedCtl.Width + lblCrAlpha.Width)
                Dim x As Integer = adjustedpos.X
                Dim y As Integer = adjustedpos.Y
                lblCrAlpha.Left = x
                lblCrAlpha.Top = y
                If Not lblCrAlpha.Visible Then lblCrAlpha.Visible = True
                lblCrAlpha.BringToFront()
            Catch
            Finally
                lblCrAlpha.ResumeLayout()
            End Try
        End If
        ' Set before the selection list is rebuilt; ClearAlphaSelection resets it when the timer
        ' runs out.
        Me.innerTbl.pnl.isSearching = True
        Try
            innerddTbl.SuspendLayout()
            ' A fresh list drops the previous letter's matches, so each click shows only its own
            ' letter.
            innerTbl.pnl.SelectedIndexs = New List(Of Integer)
            For Each ctl As Control In iControls
                Try
                    ' The item text is upper-cased, but the button text is already a capital
                    ' letter, so the match ignores case. Exceptions from a single item are
                    ' swallowed, so it is skipped and the loop goes on.
                    If ctl.Text.ToUpper.StartsWith(sender.text) Then
                        innerTbl.pnl.SelectedIndexs.Add(innerTbl.pnl.Controls.IndexOf(ctl))
                    Else
                        innerTbl.pnl.SelectedIndexs.Remove(innerTbl.pnl.Controls.IndexOf(ctl))
                    End If
                    ctl.Refresh()
                Catch ex As Exception
                Finally
                End Try
            Next
        Catch ex As Exception
        Finally
            innerddTbl.ResumeLayout()
        End Try
        ' Resetting the counter means every click restarts the countdown from zero instead of
        ' extending the old one.
        crSecnond = 0
        If Not lblCrAlpha Is Nothing Then lblCrAlpha.Refresh()
        ChangeTimerEnable(True)
    End Sub
    Dim crSecnond As Integer = 0
    Dim maxSeconds As Integer = 3
    ''' <summary>
    ''' Ties the label's visibility to the timer, so the label is shown exactly while a countdown is
    ''' running.
    ''' </summary>
    Private Sub ChangeTimerEnable(ByVal value As Boolean)
        tnr.Enabled = value
        If Not lblCrAlpha Is Nothing Then lblCrAlpha.Visible = value
    End Sub
    Private Sub tnr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tnr.Tick
        crSecnond += 1
        ' The counter must exceed maxSeconds, so with 3 the label is hidden and the search cleared
        ' on the fourth tick after the last click.
        If crSecnond > maxSeconds Then
            crSecnond = 0
            ChangeTimerEnable(False)
            ClearAlphaSelection()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the bar is hidden. Otherwise it hides the label, clears isSearching and
    ''' repaints the panel so items lose their search highlighting.
    ''' </summary>
    Private Sub ClearAlphaSelection()
        If Not ShowAlphabetBar Then Exit Sub
        If Not lblCrAlpha Is Nothing Then lblCrAlpha.Visible = False
        Me.innerTbl.pnl.isSearching = False
        Me.innerTbl.pnl.Refresh()
    End Sub
    ''' <summary>
    ''' Remembers which image size bucket is loaded, so SetButtonImage only replaces images when the
    ''' bucket changes. The constructor starts it at 32 to match the images it assigns.
    ''' </summary>
    Private m_ButtonImageSize As Integer = 32
    ''' <summary>
    ''' Picks arrow images from the move button's width in vertical mode or its height in horizontal
    ''' mode: 34 or more gives 32 px, 26 to 33 gives 24 px, and 25 or less gives 16 px. For example,
    ''' a height of 30 in horizontal mode loads the 24 px pair.
    ''' </summary>
    Private Sub SetButtonImage()
        If Me.IsVertical Then
            If btnMoveNext.Width >= 34 Then
                If m_ButtonImageSize <> 32 Then
                    btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_32
                    btnMovePrevouis.Image = My.Resources.arrow_solid_left_32
                    m_ButtonImageSize = 32
                End If
            ElseIf btnMoveNext.Width > 25 Then
                If m_ButtonImageSize <> 24 Then
                    btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_24
                    btnMovePrevouis.Image = My.Resources.arrow_solid_left_24
                    m_ButtonImageSize = 24
                End If
            Else
                If m_ButtonImageSize <> 16 Then
                    btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_16
                    btnMovePrevouis.Image = My.Resources.arrow_solid_left_16
                    m_ButtonImageSize = 16
                End If
            End If
        Else
            If btnMoveNext.Height >= 34 Then
                If m_ButtonImageSize <> 32 Then
                    btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_32
                    btnMovePrevouis.Image = My.Resources.arrow_solid_left_32
                    m_ButtonImageSize = 32
                End If
            ElseIf btnMoveNext.Height > 25 Then
                If m_ButtonImageSize <> 24 Then
                    btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_24
                    btnMovePrevouis.Image = My.Resources.arrow_solid_left_24
                    m_ButtonImageSize = 24
                End If
            Else
                If m_ButtonImageSize <> 16 Then
                    btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_16
                    btnMovePrevouis.Image = My.Resources.arrow_solid_left_16
                    m_ButtonImageSize = 16
                End If
            End If
        End If
    End Sub
    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.
        InitializeComponent()
        btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_32
        btnMovePrevouis.Image = My.Resources.arrow_solid_left_32
        m_ButtonImageSize = 32
        ' Undocked so the buttons can be placed by coordinates; the previous button starts at
        ' (1,1).
        btnMovePrevouis.Dock = DockStyle.None
        btnMoveNext.Dock = DockStyle.None
        btnMovePrevouis.Left = 1
        btnMovePrevouis.Top = 1
        NewInstance()
    End Sub
    ''' <summary>
    ''' Assigning the WithEvents innerTbl field wires the ScrollChanged and ValidateScrollButtons
    ''' handlers below. The holder fills cell (0,0) of TableLayoutPanel1, and its fixed size is
    ''' replaced by the Fill dock once laid out.
    ''' </summary>
    Private Sub NewInstance()
        innerTbl = New ScrollTBlytHolder(Me)
        Me.innerTbl.ButtonSize = New Size(0, 0)
        Me.innerTbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.innerTbl.Location = New System.Drawing.Point(0, 0)
        Me.innerTbl.Margin = New System.Windows.Forms.Padding(0)
        Me.innerTbl.Name = "innerTbl"
        Me.innerTbl.Size = New System.Drawing.Size(442, 290)
        Me.innerTbl.TabIndex = 0
        TableLayoutPanel1.Controls.Add(Me.innerTbl, 0, 0)
    End Sub

    ''' <summary>
    ''' Copies the panel's ShowNextButton and ShowPreviousButton flags onto the two buttons.
    ''' Assigning only on change avoids extra VisibleChanged and layout work, and failures are
    ''' swallowed so event handlers never throw.
    ''' </summary>
    Private Sub ValidateMovingBUttons()
        Try
            Dim ms As Boolean = innerddTbl.pnl.ShowNextButton
            Dim mp As Boolean = innerddTbl.pnl.ShowPreviousButton
            If btnMoveNext.Visible <> ms Then btnMoveNext.Visible = ms
            If btnMovePrevouis.Visible <> mp Then btnMovePrevouis.Visible = mp
        Catch ex As Exception
        End Try
    End Sub

    Private Sub innerTbl_ScrollChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles innerTbl.ScrollChanged
        ValidateMovingBUttons()
    End Sub

    Private Sub innerTbl_ValidateScrollButtons(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles innerTbl.ValidateScrollButtons
        ValidateMovingBUttons()
    End Sub

    Private Sub ScrollTBlyt_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated

    End Sub

    ''' <summary>
    ''' Re-syncs the move buttons when this control is shown or hidden, since the panel's flags may
    ''' have changed in the meantime.
    ''' </summary>
    Private Sub ScrollTBlyt_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ValidateMovingBUttons()
    End Sub

End Class

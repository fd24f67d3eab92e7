' Wraps a scrollable holder (innerTbl) with an optional pair of move buttons in tblFunctions and
' an optional A–Z letter bar in tblAlph, and forwards most of its properties to innerTbl or its
' pnl. Clicking a letter shows a large floating label on the parent form, fills pnl.SelectedIndexs
' with the indexes of controls whose text starts with that letter, sets pnl.isSearching, and
' starts tnr. When enough ticks pass, the timer handler hides the label and clears isSearching.
' The move buttons' visibility follows pnl.ShowNextButton and ShowPreviousButton whenever innerTbl
' raises ScrollChanged or ValidateScrollButtons.
Imports System.ComponentModel

Partial Public Class ScrollTableLayout

#Region "Variables controls"
    Private m_Isvertical As Boolean
    Private m_ShowMoveButtons As Boolean
    Private m_ShowAlphabetBar As Boolean
    Private m_AlphaBuilt As Boolean
    ''' <summary>
    ''' Icon size last applied to the move buttons (32, 24 or 16). It starts at 32 to match the
    ''' images the constructor sets, so SetButtonImage only reloads images when the width bucket
    ''' changes.
    ''' </summary>
    Private m_ButtonImageSize As Integer = 32
    ''' <summary>
    ''' Created lazily and added to the parent form's Controls rather than to this control, so it
    ''' can be placed anywhere on the form.
    ''' </summary>
    Private lblCrAlpha As gLabel

    ''' <summary>
    ''' Cached result of GetParentControl, filled on its first call and returned unchanged on every
    ''' later call.
    ''' </summary>
    Private prntMainControl As Control
    ''' <summary>
    ''' Counts tnr ticks since the last letter click. The selection is cleared once it exceeds
    ''' maxSeconds, so with the default of 3 that happens on the fourth tick.
    ''' </summary>
    Private crSecnond As Integer = 0
    Private maxSeconds As Integer = 3
#End Region

    <DefaultValue(False)> Public Property IsVertical() As Boolean
        Get
            Return m_Isvertical
        End Get
        Set(ByVal value As Boolean)
            ' The old value is kept so that if the inner holder or SetButtonImage throws, the
            ' property reverts and the exception is swallowed instead of reaching the designer or
            ' caller.
            Dim oldValue As Boolean = m_Isvertical
            Try
                innerddTbl.IsVertical = value
                m_Isvertical = value
                SetButtonImage()
            Catch ex As Exception
                m_Isvertical = oldValue
            End Try
        End Set
    End Property

    <DefaultValue(False)> Public Property ShowMoveButtons() As Boolean
        Get
            Return m_ShowMoveButtons
        End Get
        Set(ByVal value As Boolean)
            m_ShowMoveButtons = value
            tblFunctions.Visible = value
            ' The size handler exits while ShowMoveButtons is false, so the buttons are laid out
            ' explicitly here once the flag is set, using the panel's current size.
            If value Then
                tblFunctions_SizeChanged(tblFunctions, New EventArgs)
            End If
            RearangeTbls()
        End Set
    End Property

    ''' <summary>
    ''' The three BringToFront calls leave TableLayoutPanel1 front-most, then tblFunctions, then
    ''' tblAlph. WinForms docks controls starting from the back of the z-order, so this sequence
    ''' decides which panel claims its edge first.
    ''' </summary>
    Private Sub RearangeTbls()
        Try
            Me.SuspendLayout()
            tblAlph.BringToFront()
            tblFunctions.BringToFront()
            Me.TableLayoutPanel1.BringToFront()
        Catch ex As Exception

        Finally
            Me.ResumeLayout()
        End Try
    End Sub

    Private Sub tblFunctions_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tblFunctions.SizeChanged
        If Not Me.ShowMoveButtons Then Exit Sub
        If Not IsVertical Then
            ' Horizontal layout puts the buttons side by side, each about half the width. For
            ' example, with width 100 and margins of 3: (100-3-4)/2-4 = 42.5, which converts to
            ' the Integer 42 under VB's round-half-to-even rule.
            Dim b As Size = New Size((tblFunctions.Width - tblFunctions.Margin.Left - (tblFunctions.Margin.Right + 1)) / 2 - 4, tblFunctions.Height - tblFunctions.Margin.Top - tblFunctions.Margin.Bottom)

            btnMovePrevouis.Size = b
            btnMoveNext.Size = b
            ' Next sits 3 px to the right of Previous, and both are pinned 1 px from the top.
            btnMoveNext.Left = btnMovePrevouis.Width + 3
            btnMoveNext.Top = 1
            btnMovePrevouis.Top = btnMoveNext.Top

        Else

            ' Vertical layout stacks the buttons. Each takes about half the height, and Previous
            ' is placed 3 px below Next.
            Dim b As Size = New Size(tblFunctions.Width - tblFunctions.Margin.Left - tblFunctions.Margin.Right, (tblFunctions.Height - tblFunctions.Margin.Top - (tblFunctions.Margin.Bottom + 1)) / 2 - 4)

            btnMoveNext.Size = b
            btnMovePrevouis.Size = b
            btnMovePrevouis.Top = btnMoveNext.Height + 3
            btnMovePrevouis.Left = 1
            btnMoveNext.Left = btnMovePrevouis.Left

        End If
        ' Called after resizing because the icon size is chosen from the new button width.
        SetButtonImage()
    End Sub

    ''' <summary>
    ''' Bound to MouseDown rather than Click, so the panel moves on press. Next scrolls toward the
    ''' bottom when vertical and toward the right when horizontal.
    ''' </summary>
    Private Sub btnMoveBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.MouseDown
        If IsVertical Then
            innerddTbl.pnl.MoveBottom()
        Else
            innerddTbl.pnl.MoveRight()

        End If
    End Sub

    ''' <summary>
    ''' Previous mirrors Next: it scrolls toward the top when vertical and toward the left when
    ''' horizontal.
    ''' </summary>
    Private Sub btnMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevouis.MouseDown
        If IsVertical Then
            innerddTbl.pnl.MoveTop()
        Else
            innerddTbl.pnl.MoveLeft()
        End If
    End Sub

    <DefaultValue(False)> Public Property IsDocked() As Boolean
        Get
            Return innerTbl.pnl.IsDocked
        End Get
        Set(ByVal value As Boolean)
            innerTbl.pnl.IsDocked = value
        End Set
    End Property

    <DefaultValue("")> Public Property ButtonPadding() As Windows.Forms.Padding
        Get
            Return innerTbl.pnl.ButtonPadding
        End Get
        Set(ByVal value As Windows.Forms.Padding)
            innerTbl.pnl.ButtonPadding = value
        End Set
    End Property
    <DefaultValue("")> Public Property ButtonMargin() As Windows.Forms.Padding
        Get
            Return innerTbl.pnl.ButtonMargin
        End Get
        Set(ByVal value As Windows.Forms.Padding)
            innerTbl.pnl.ButtonMargin = value
        End Set
    End Property

    <DefaultValue(5)> Public Property ColumnCount() As Integer
        Get
            Return innerTbl.pnl.ColumnCount
        End Get
        Set(ByVal value As Integer)
            innerTbl.pnl.ColumnCount = value
        End Set
    End Property

    ''' <summary>
    ''' Height is only settable when vertical and width only when horizontal; other assignments are
    ''' ignored silently. The getters always return the current size.
    ''' </summary>
    <DefaultValue(28)> Public Property ScrollHeight() As Integer
        Get
            Return tblFunctions.Height
        End Get
        Set(ByVal value As Integer)
            If Not IsVertical Then Exit Property
            tblFunctions.Height = value
        End Set
    End Property
    <DefaultValue(28)> Public Property ScrollWidth() As Integer
        Get
            Return tblFunctions.Width
        End Get
        Set(ByVal value As Integer)
            If IsVertical Then Exit Property
            tblFunctions.Width = value
        End Set
    End Property


    ''' <summary>
    ''' Shadows hides the base methods rather than overriding them, so only calls made through a
    ''' ScrollTableLayout reference also suspend and resume innerTbl. Calls through a plain Control
    ''' reference reach the base only.
    ''' </summary>
    Public Shadows Sub SuspendLayout()
        MyBase.SuspendLayout()
        innerTbl.SuspendLayout()
    End Sub

    Public Shadows Sub ResumeLayout()
        MyBase.ResumeLayout()
        innerTbl.ResumeLayout()
    End Sub

    Public Shadows Sub ResumeLayout(ByVal performLayout As Boolean)
        MyBase.ResumeLayout(performLayout)
        innerTbl.ResumeLayout(performLayout)
    End Sub

    ''' <summary>
    ''' Turning the bar on builds the letter buttons (only the first time it succeeds); turning it
    ''' off only hides tblAlph.
    ''' </summary>
    <DefaultValue(False)> Public Property ShowAlphabetBar() As Boolean
        Get
            Return m_ShowAlphabetBar
        End Get
        Set(ByVal value As Boolean)
            m_ShowAlphabetBar = value
            Me.tblAlph.Visible = value
            If value Then
                BuildAlphabetButtons()
            End If
            RearangeTbls()
        End Set
    End Property


    Public Sub AddControl(ByVal ctl As Control)
        ControlsPanel.AddControl(ctl)
    End Sub

    Public Sub AddControl(ByVal ctls() As Control)
        ControlsPanel.AddControl(ctls)
    End Sub

    <DefaultValue(False)> Public Property EnableSmoothScroll() As Boolean
        Get
            Return innerTbl.EnableSmoothScroll
        End Get
        Set(ByVal value As Boolean)
            innerTbl.EnableSmoothScroll = value
        End Set
    End Property

    <DefaultValue(GetType(Size), "")> Public Property ButtonSize() As Size
        Get
            Return innerTbl.ButtonSize
        End Get
        Set(ByVal value As Size)
            innerTbl.ButtonSize = value
        End Set
    End Property
    ''' <summary>
    ''' ControlsPanel, iControls, AddControl and ClearControls all reach the same pnl, because
    ''' innerddTbl simply returns innerTbl.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Property ControlsPanel() As ScrollTableLayoutBase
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

    <DefaultValue(False)> Public Property MoveByPage() As Boolean
        Get
            Return innerTbl.MoveByPage
        End Get
        Set(ByVal value As Boolean)
            innerTbl.MoveByPage = value
        End Set
    End Property
    Public Sub MoveFirst()
        innerTbl.MoveFirst()
    End Sub

    Public ReadOnly Property innerddTbl() As ScrollTablelLaoutHolder
        Get
            Return innerTbl
        End Get
    End Property

    Public ReadOnly Property iControls() As Control.ControlCollection
        Get
            Return innerddTbl.pnl.Controls
        End Get
    End Property

    Public Sub ClearControls()
        innerddTbl.ClearControls()
    End Sub


#Region "Alphabetical buttons"

    ''' <summary>
    ''' Needs a ParentForm because the label lives in the form's Controls. Until the control is on a
    ''' form this does nothing, and the next letter click tries again.
    ''' </summary>
    Private Sub BuildAlphabetLabel()
        Try
            If Me.ParentForm Is Nothing Then Exit Sub


            If lblCrAlpha Is Nothing AndAlso Not Me.ParentForm Is Nothing Then
                lblCrAlpha = New gLabel
                lblCrAlpha.AutoSize = False
                ' Fixed size and 26 pt bold font, sized to show a single letter.
                lblCrAlpha.Size = New Size(37, 33)
                lblCrAlpha.Font = New Font("Arial", 26, FontStyle.Bold)
                lblCrAlpha.ForeColor = Color.White
                lblCrAlpha.TextAlign = ContentAlignment.MiddleCenter
                lblCrAlpha.BackColor = Color.Black

                If Me.ParentForm.Controls.Contains(lblCrAlpha) Then Me.ParentForm.Controls.Remove(lblCrAlpha)

                Me.ParentForm.Controls.Add(lblCrAlpha)

                ' Raises the label above other form controls every time it becomes visible.
                AddHandler lblCrAlpha.VisibleChanged, AddressOf AlphabeltLabel_VisibliChanged
                lblCrAlpha.BringToFront()
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Runs only while the bar is shown and only until one build succeeds. m_AlphaBuilt is set last
    ''' and exceptions are swallowed, so a failed build is retried the next time ShowAlphabetBar is
    ''' set to True.
    ''' </summary>
    Private Sub BuildAlphabetButtons()
        Try
            If Not m_ShowAlphabetBar Then Exit Sub
            If m_AlphaBuilt Then Exit Sub

            tblAlph.ColumnStyles.Clear()
            tblAlph.RowStyles.Clear()
            tblAlph.Controls.Clear()

            Dim total As Integer = 26
            ' 26 letters give 100 / 25 = 4 percent per column style.
            Dim c As Single = 100 / (total - 1)
            ' Orientation comes from the bar's docking: docked Right gives one column of 26 rows,
            ' and any other dock gives one row of 26 columns.
            Dim isVer As Boolean = IIf(tblAlph.Dock = DockStyle.Right, True, False)

            If isVer Then
                tblAlph.ColumnCount = 1
                tblAlph.RowCount = total
                tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                For i As Integer = 0 To tblAlph.RowCount - 1
                    ' Each row gets 100 / 26 ≈ 3.85 percent, so together the rows fill the bar's
                    ' height.
                    tblAlph.RowStyles.Add(New RowStyle(SizeType.Percent, 100 / (tblAlph.RowCount)))
                Next
            Else
                For i As Integer = 0 To total - 1
                    tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, c))
                Next
                tblAlph.ColumnCount = total
                tblAlph.RowCount = 1
                For i As Integer = 0 To tblAlph.ColumnCount - 1
                    tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100 / (tblAlph.ColumnCount)))
                Next
            End If


            Dim ctr As Integer = 0
            Dim count As Integer = 0
            ' Keys.A through Keys.Z are consecutive enum values, so the loop runs 26 times. Each
            ' Keys name is the letter itself, and that letter is the text later matched against
            ' control texts.
            For i As Integer = Keys.A To Keys.Z
                Dim btn As New gButton
                btn.Text = CType(i, System.Windows.Forms.Keys).ToString.Trim
                btn.Margin = New Padding(0)
                btn.Padding = New Padding(0)
                btn.Parameters.BorderWidth = 0

                btn.TextAlign = ContentAlignment.MiddleCenter
                btn.Dock = DockStyle.Fill

                btn.Visible = True
                btn.Font = New Font("Arial", 9, FontStyle.Bold)
                btn.ForeColor = Color.White
                btn.Parameters.MouseHoverColors.BackColors = New Color() {Color.Black, Color.DarkBlue}
                btn.Parameters.GradiantType = Drawing2D.LinearGradientMode.Horizontal
                btn.Parameters.Colors.BackColors = New Color() {Color.Black, Color.DarkGray, Color.Black}
                btn.Parameters.Colors.ForeColor = Color.White
                btn.BackColor = Color.Black

                btn.RenderType = ButtonRenderType.Faded


                AddHandler btn.Click, AddressOf AlphaButtnClicked
                ' Vertical placement keeps the column at count (0) and advances the row ctr once
                ' per letter. Horizontal placement uses ctr as the column in row 0.
                If isVer Then
                    If count > total Then count = 1 : ctr = 0
                    tblAlph.Controls.Add(btn, count, ctr)
                    ctr = ctr + 1
                Else
                    If ctr > total Then count = 1 : ctr = 0
                    tblAlph.Controls.Add(btn, ctr, count)
                    ctr = ctr + 1
                End If

                btn.Invalidate()

            Next
            ' Built after the buttons so the floating label exists before the first click whenever
            ' a parent form is already present.
            BuildAlphabetLabel()
            tblAlph.Margin = New Padding(0)
            tblAlph.Invalidate()
            m_AlphaBuilt = True
            tblAlph.Visible = True

        Catch ex As Exception

        Finally

        End Try
    End Sub

    Private Sub AlphabeltLabel_VisibliChanged(ByVal sender As Object, ByVal e As EventArgs)
        If lblCrAlpha.Visible Then
            lblCrAlpha.BringToFront()
            lblCrAlpha.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Walks up the Parent chain from ctl, remembering the last ancestor that is not a Form, so it
    ''' returns the outermost non-form container (or ctl itself if there is none). For a button
    ''' inside tblAlph, inside this control, inside a panel on a form, the result is the panel. The
    ''' result is cached, so later calls ignore their argument.
    ''' </summary>
    Private Function GetParentControl(ByVal ctl As Control)
        If Not prntMainControl Is Nothing Then Return prntMainControl
        Dim prnt As Control = ctl
        Dim dirPrnt As Control = ctl

        Do While Not prnt Is Nothing


            prnt = prnt.Parent


            If Not prnt Is Nothing AndAlso Not TypeOf prnt Is Form Then
                dirPrnt = prnt
            End If
        Loop
        prntMainControl = dirPrnt
        Return dirPrnt

    End Function

    Private Sub AlphaButtnClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Letter clicks do nothing while the bar is hidden.
        If Not Me.ShowAlphabetBar Then Exit Sub
        Dim btn As Control = DirectCast(sender, Control)


        BuildAlphabetLabel()
        If Not lblCrAlpha Is Nothing Then

            Try
                lblCrAlpha.SuspendLayout()
                lblCrAlpha.Visible = False
                lblCrAlpha.Text = btn.Text.Trim


                ' Traced arithmetic: the result is the button's screen position minus the form's
                ' Left/Top minus the container's Location, then shifted left by the button width
                ' plus the label width. For example, button screen X 900, form Left 100, container
                ' X 10, widths 20 and 37 give X = 733.
                Dim ptlbl As Point = btn.PointToClient(GetParentControl(sender).Location)
                ptlbl.X = ptlbl.X + Me.ParentForm.Left
                ptlbl.Y = ptlbl.Y + Me.ParentForm.Top

                ptlbl.X = ptlbl.X * -1
                ptlbl.Y = ptlbl.Y * -1
                ptlbl.X = ptlbl.X - (btn.Width + lblCrAlpha.Width)

                Dim x As Integer = ptlbl.X
                Dim y As Integer = ptlbl.Y
                lblCrAlpha.Left = x
                lblCrAlpha.Top = y
                If Not lblCrAlpha.Visible Then lblCrAlpha.Visible = True
                lblCrAlpha.BringToFront()
            Catch ex As Exception

            Finally
                lblCrAlpha.ResumeLayout()
            End Try


        End If


        ' isSearching stays true until the timer expires and ClearAlphaSelection resets it.
        innerTbl.pnl.isSearching = True
        Try

            innerddTbl.SuspendLayout()
            ' A fresh list on each click drops the previous letter's matches. Each control whose
            ' upper-cased Text starts with the button's letter has its pnl index added, and it is
            ' refreshed so it repaints.
            innerTbl.pnl.SelectedIndexs = New List(Of Integer)
            For Each nw As Control In iControls
                ' Exceptions from a single control are swallowed so the rest of the scan still
                ' runs.
                Try
                    If nw.Text.ToUpper.StartsWith(sender.text) Then
                        innerTbl.pnl.SelectedIndexs.Add(innerTbl.pnl.Controls.IndexOf(nw))
                    Else
                        innerTbl.pnl.SelectedIndexs.Remove(innerTbl.pnl.Controls.IndexOf(nw))
                    End If
                    nw.Refresh()
                Catch ex As Exception

                Finally

                End Try

            Next
        Catch ex As Exception

        Finally
            innerddTbl.ResumeLayout()
        End Try
        ' Resetting the tick count makes every click restart the full countdown.
        ' ChangeTimerEnable(True) then shows the label and starts tnr.
        crSecnond = 0
        If Not lblCrAlpha Is Nothing Then lblCrAlpha.Refresh()
        ChangeTimerEnable(True)


    End Sub

    ''' <summary>
    ''' Keeps the timer and the label's visibility in step: running means shown, stopped means
    ''' hidden.
    ''' </summary>
    Private Sub ChangeTimerEnable(ByVal value As Boolean)
        tnr.Enabled = value
        If Not lblCrAlpha Is Nothing Then lblCrAlpha.Visible = value
    End Sub

    Private Sub tnr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tnr.Tick
        crSecnond = crSecnond + 1
        ' With maxSeconds = 3, this fires on the fourth tick after a click. It stops the timer,
        ' hides the label and ends the search highlight.
        If crSecnond > maxSeconds Then

            crSecnond = 0
            ChangeTimerEnable(False)
            ClearAlphaSelection()
        End If

    End Sub

    ''' <summary>
    ''' Leaves SelectedIndexs as it is and only clears isSearching and repaints pnl. It exits
    ''' without doing anything if the bar has been hidden.
    ''' </summary>
    Private Sub ClearAlphaSelection()
        If Not Me.ShowAlphabetBar Then Exit Sub
        If Not lblCrAlpha Is Nothing Then lblCrAlpha.Visible = False
        innerTbl.pnl.isSearching = False
        innerTbl.pnl.Refresh()
    End Sub


#End Region


    ''' <summary>
    ''' Both orientations use the same thresholds on btnMoveNext.Width: 34 or more gives 32 px
    ''' icons, 26–33 gives 24 px, and 25 or less gives 16 px. For example, width 30 selects 24 px.
    ''' Images are only reassigned when the bucket differs from m_ButtonImageSize.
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
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_32
        btnMovePrevouis.Image = My.Resources.arrow_solid_left_32
        ' Undocking the buttons lets tblFunctions_SizeChanged set their Size, Left and Top by
        ' hand.
        btnMovePrevouis.Dock = DockStyle.None
        btnMoveNext.Dock = DockStyle.None
        btnMovePrevouis.Left = 1
        btnMovePrevouis.Top = 1

    End Sub

    ''' <summary>
    ''' Copies pnl.ShowNextButton and ShowPreviousButton onto the buttons, assigning Visible only
    ''' when it differs so no change events fire needlessly.
    ''' </summary>
    Private Sub ValidateMovingBUttons()
        Dim b As Boolean = innerddTbl.pnl.ShowNextButton
        Dim btn As Boolean = innerddTbl.pnl.ShowPreviousButton
        If btnMoveNext.Visible <> b Then btnMoveNext.Visible = b
        If btnMovePrevouis.Visible <> btn Then btnMovePrevouis.Visible = btn
    End Sub

    ''' <summary>
    ''' Both innerTbl events go through the same visibility sync, so the buttons follow scroll
    ''' position and explicit validation alike.
    ''' </summary>
    Private Sub innerTbl_ScrollChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles innerTbl.ScrollChanged
        ValidateMovingBUttons()
    End Sub

    Private Sub innerTbl_ValidateScrollButtons(ByVal sender As Object, ByVal e As System.EventArgs) Handles innerTbl.ValidateScrollButtons
        ValidateMovingBUttons()
    End Sub
End Class

''' <summary>
''' Serves as the base renderer that a custom control forwards its paint, mouse, size, text and
''' visibility events to, leaving the drawing steps to subclasses. The first handler call binds the
''' renderer to the sending control, which must also implement IGControl, and later calls reuse that
''' binding. Mouse handlers write the hover, down or up state into the control's render parameters
''' and repaint. Size and text changes rebuild the padded content rectangle and the text size.
''' Shared helpers paint a parent-backed transparent background and classify the image alignment.
''' </summary>
Public MustInherit Class BaseRender
    Implements IPaintRender
    ''' <summary>
    ''' Set before GenerateTextSize on every size change, but on a text change only when the control
    ''' is not auto-sized.
    ''' </summary>
    Protected IsGenerateTextSize As Boolean
    Protected CharachterCount As Integer
    Protected linesNo As Integer
    ''' <summary>
    ''' Shared by all renderers; while True, OnSizeChanged returns before binding or recomputing
    ''' anything.
    ''' </summary>
    Public Shared Property SuspendPainting As Boolean
    ''' <summary>
    ''' currentControl and crGCtl hold the same object, seen as a Control and as an IGControl; both
    ''' stay Nothing until ValidateBaseControl runs.
    ''' </summary>
    Protected currentControl As System.Windows.Forms.Control
    Protected crGCtl As IGControl
    Private m_m_Act As Rectangle
    Protected ActualRec As Rectangle
    Private m_ActualSize As SizeF
    Protected BufferX As Integer
    Protected BufferY As Integer
    ''' <summary>
    ''' Filled on the first read of ColorData; the flag below it records that the lookup has run.
    ''' </summary>
    Private m_ColorData As ColorData
    Private IsColordataInit As Boolean
    ''' <summary>
    ''' Last mouse state, copied into the render parameters on each mouse event so drawing code can
    ''' read it.
    ''' </summary>
    Private m_status As MouseStatusType

    Public MustOverride Overrides Function ToString() As String Implements IPaintRender.ToString
    Public MustOverride Sub DrawBackground(sender As Windows.Forms.Control, e As Windows.Forms.PaintEventArgs) Implements IPaintRender.DrawBackground
    Public MustOverride Sub DrawBorder(sender As Windows.Forms.Control, e As Windows.Forms.PaintEventArgs) Implements IPaintRender.DrawBorder
    Public MustOverride Sub DrawImage(sender As Windows.Forms.Control, e As Windows.Forms.PaintEventArgs) Implements IPaintRender.DrawImage
    Public MustOverride Sub DrawText(sender As Windows.Forms.Control, e As Windows.Forms.PaintEventArgs) Implements IPaintRender.DrawText
    Public MustOverride Sub DrawWaterMark(sender As Windows.Forms.Control, e As Windows.Forms.PaintEventArgs) Implements IPaintRender.DrawWaterMark
    Public MustOverride Sub OnPaint(sender As Windows.Forms.Control, e As Windows.Forms.PaintEventArgs) Implements IPaintRender.OnPaint
    Public MustOverride Sub OnPaintBackground(sender As Windows.Forms.Control, e As Windows.Forms.PaintEventArgs) Implements IPaintRender.OnPaintBackground
    ''' <summary>
    ''' Prefers the parent's BackColor when there is a parent and Painter.IsClrExist accepts that
    ''' color, otherwise falls back to the control's own BackColor; the renderer must already be
    ''' bound.
    ''' </summary>
    Protected Function GetParentColor() As Color
        If Not currentControl.Parent Is Nothing AndAlso Painter.IsClrExist(currentControl.Parent.BackColor) Then
            Return currentControl.Parent.BackColor
        Else
            Return currentControl.BackColor
        End If
    End Function

    ''' <summary>
    ''' Releasing the button returns to Hover, not Up, since the pointer is still over the control.
    ''' </summary>
    Public Sub OnMouseUp(sender As Windows.Forms.Control, e As Windows.Forms.MouseEventArgs) Implements IPaintRender.OnMouseUp
        ValidateBaseControl(sender)
        m_status = MouseStatusType.Hover
        parms.MStatus = m_status
        ' Refresh invalidates and paints at once, so the hover state is drawn.
        currentControl.Refresh()
    End Sub

    ''' <summary>
    ''' Invalidate only queues a repaint, so the Down state shows on the next paint message rather
    ''' than immediately.
    ''' </summary>
    Public Sub OnMouseDown(sender As Windows.Forms.Control, e As Windows.Forms.MouseEventArgs) Implements IPaintRender.OnMouseDown
        ValidateBaseControl(sender)
        m_status = MouseStatusType.Down
        parms.MStatus = m_status
        currentControl.Invalidate()
    End Sub

    ''' <summary>
    ''' Shortcut to the bound control's Parameters; reading it before ValidateBaseControl has set
    ''' crGCtl throws a null reference error.
    ''' </summary>
    Protected ReadOnly Property parms As DefaultRenderParameters
        Get
            Return crGCtl.Parameters
        End Get
    End Property

    Public Sub OnMouseEnter(sender As Windows.Forms.Control, e As System.EventArgs) Implements IPaintRender.OnMouseEnter
        ValidateBaseControl(sender)
        m_status = MouseStatusType.Hover
        parms.MStatus = m_status
        currentControl.Refresh()
    End Sub

    ''' <summary>
    ''' Leaving sets Up, the idle state, and repaints at once.
    ''' </summary>
    Public Sub OnMouseLeave(sender As Windows.Forms.Control, e As System.EventArgs) Implements IPaintRender.OnMouseLeave
        ValidateBaseControl(sender)
        m_status = MouseStatusType.Up
        parms.MStatus = m_status
        currentControl.Refresh()
    End Sub

    ''' <summary>
    ''' Example: a 100 by 40 control with Padding 5 on every side gives m_Act at (5, 5) sized 90 by
    ''' 30. Update paints only regions that are already invalid; it does not invalidate anything
    ''' itself.
    ''' </summary>
    Public Sub OnSizeChanged(sender As Windows.Forms.Control, e As System.EventArgs) Implements IPaintRender.OnSizeChanged
        If SuspendPainting = True Then Return
        ValidateBaseControl(sender)
        IsGenerateTextSize = True
        GenerateTextSize()
        m_Act = New Rectangle(currentControl.Padding.Left, currentControl.Padding.Top, currentControl.Size.Width - (currentControl.Padding.Right + currentControl.Padding.Left), currentControl.Size.Height - (currentControl.Padding.Top + currentControl.Padding.Bottom))
        currentControl.Update()
    End Sub
    ''' <summary>
    ''' Binds only while either field is still Nothing, so the first sender wins and later senders
    ''' are ignored, and the BackColorChanged handler is attached once. Assigning sender to crGCtl
    ''' casts it, so a control that does not implement IGControl fails here.
    ''' </summary>
    Protected Sub ValidateBaseControl(sender As Windows.Forms.Control)
        If currentControl Is Nothing Or crGCtl Is Nothing Then
            currentControl = sender
            crGCtl = sender
            AddHandler currentControl.BackColorChanged, AddressOf BK_change
        End If
    End Sub

    ''' <summary>
    ''' If the theme already has background colors, they are copied into a new Color array with the
    ''' same entries, so the new BackColor is not added; with none set, the control's new BackColor
    ''' becomes the single entry.
    ''' </summary>
    Private Sub BK_change(sender As Object, e As EventArgs)
        ValidateBaseControl(sender)
        If Not crGCtl.Parameters.Colors.BackColors Is Nothing Then
            Dim mNewArr As New ArrayList()
            For Each clr As Color In crGCtl.Parameters.Colors.BackColors

                mNewArr.Add(clr)
            Next
            crGCtl.Parameters.Colors.BackColors = mNewArr.ToArray(GetType(Color))
        Else
            crGCtl.Parameters.Colors.BackColors = {currentControl.BackColor}
        End If
    End Sub

    ''' <summary>
    ''' Unlike OnSizeChanged, this is not stopped by SuspendPainting. The reset event is raised
    ''' first, then m_Act is rebuilt from Padding before the text size is generated and the control
    ''' is repainted at once.
    ''' </summary>
    Public Sub OnTextChanged(sender As Windows.Forms.Control, e As System.EventArgs) Implements IPaintRender.OnTextChanged
        ValidateBaseControl(sender)
        parms.RaiseResetEvent()
        m_Act = New Rectangle(currentControl.Padding.Left, currentControl.Padding.Top, currentControl.Size.Width - (currentControl.Padding.Right + currentControl.Padding.Left), currentControl.Size.Height - (currentControl.Padding.Top + currentControl.Padding.Bottom))
        If Not crGCtl.AutoSize Then IsGenerateTextSize = True
        GenerateTextSize()
        currentControl.Refresh()
    End Sub
   
   
    ''' <summary>
    ''' With visual styles on, ButtonRenderer draws the parent's background into rectangle, clipped
    ''' to transparentRegion when one is given, with the Graphics state saved and restored around
    ''' it. Otherwise the parent's own background and paint routines run through crGCtl on a shifted
    ''' Graphics. With no parent the area is filled with the system control color.
    ''' </summary>
    Friend Sub PaintTransparentBackground(e As PaintEventArgs, rectangle As Rectangle, transparentRegion As Region)
        Dim g As Graphics = e.Graphics
        Dim parent As Control = currentControl.Parent

        If Not (parent Is Nothing) Then

            If Application.RenderWithVisualStyles Then

                Dim graphicsState As Drawing2D.GraphicsState = Nothing

                If Not (transparentRegion Is Nothing) Then
                    graphicsState = g.Save()
                End If

                Try

                    If Not (transparentRegion Is Nothing) Then
                        g.Clip = transparentRegion
                    End If

                    ButtonRenderer.DrawParentBackground(g, rectangle, currentControl)
                Finally

                    If Not (graphicsState Is Nothing) Then
                        g.Restore(graphicsState)
                    End If
                End Try
            Else
                ' Example: a control at Left 20, Top 10 with a rectangle of (0, 0, 50, 30) gives
                ' parentRectangle (20, 10, 50, 30), the same area in the parent's coordinates;
                ' rectangleOffset's negated location drives the clip shift.
                Dim rectangleOffset As New Rectangle(-currentControl.Left, -currentControl.Top, parent.Width, parent.Height)
                Dim parentRectangle As New Rectangle(rectangle.Left + currentControl.Left, rectangle.Top + currentControl.Top, rectangle.Width, rectangle.Height)
                ' g is e.Graphics itself, so this translation applies to the caller's Graphics
                ' and is undone before this method returns.
                g.TranslateTransform(-currentControl.Left, -currentControl.Top)
                Dim paintEventArgs As New PaintEventArgs(g, parentRectangle)

                Try

                    ' The clip is shifted by the control's Left and Top for the parent paint and
                    ' shifted back in the inner Finally, so it is restored even if the parent
                    ' paint throws.
                    If Not (transparentRegion Is Nothing) Then
                        paintEventArgs.Graphics.Clip = transparentRegion
                        paintEventArgs.Graphics.TranslateClip(-rectangleOffset.X, -rectangleOffset.Y)
                    End If

                    Try
                        crGCtl.InvPaintBack(parent, paintEventArgs)
                        crGCtl.InvPaint(parent, paintEventArgs)
                    Finally

                        If Not (transparentRegion Is Nothing) Then
                            paintEventArgs.Graphics.TranslateClip(rectangleOffset.X, rectangleOffset.Y)
                        End If
                    End Try
                Finally
                    g.TranslateTransform(currentControl.Left, currentControl.Top)

                    If Not (paintEventArgs Is Nothing) Then
                        paintEventArgs.Dispose()
                    End If
                End Try
            End If
        Else
            ' Without a parent there is nothing to show through, so the area gets the plain system
            ' control color.
            g.FillRectangle(SystemBrushes.Control, rectangle)
        End If
    End Sub

    Protected Sub SetCrColorTheme()

    End Sub

    ''' <summary>
    ''' Content rectangle inside the control's Padding, rebuilt on size and text changes.
    ''' </summary>
    Protected Property m_Act As Rectangle
        Get
            Return m_m_Act
        End Get
        Set(value As Rectangle)
            m_m_Act = value
        End Set
    End Property

    ''' <summary>
    ''' Looked up through ColorData.GetCommonCD on the first read and then cached; the flag, not a
    ''' Nothing check, guards the lookup, so even a Nothing result is kept. currentControl must be
    ''' bound before the first read.
    ''' </summary>
    Friend ReadOnly Property ColorData As ColorData
        Get
            If Not IsColordataInit Then
                m_ColorData = Dramelio.Controls.ColorData.GetCommonCD(currentControl)
                IsColordataInit = True
            End If
            Return m_ColorData
        End Get
    End Property
    Public ReadOnly Property ActualSize As SizeF
        Get
            Return m_ActualSize
        End Get
    End Property
    Public ReadOnly Property Mstatus As MouseStatusType Implements IPaintRender.Mstatus
        Get
            Return m_status
        End Get
    End Property
    ''' <summary>
    ''' Each parameterless anyX overload reads crGCtl.ImageAlign and defers to the overload that
    ''' takes an alignment. The bottom, top and middle checks each test one row of the 3 by 3
    ''' ContentAlignment grid, and the left, center and right checks each test one column.
    ''' </summary>
    Protected Function anyBottom() As Boolean
        Dim align As ContentAlignment = crGCtl.ImageAlign
        Return anyBottom(align)
    End Function
    Protected Function anyBottom(align As ContentAlignment) As Boolean
        If align = ContentAlignment.BottomRight Or align = ContentAlignment.BottomCenter Or align = ContentAlignment.BottomLeft Then
            Return True
        Else
            Return False
        End If
    End Function

    Protected Function anyLeft() As Boolean
        Dim align As ContentAlignment = crGCtl.ImageAlign
        Return anyLeft(align)
    End Function
    Protected Function anyLeft(align As ContentAlignment) As Boolean
        If align = ContentAlignment.BottomLeft Or align = ContentAlignment.MiddleLeft Or align = ContentAlignment.TopLeft Then
            Return True
        Else
            Return False
        End If
    End Function

    Protected Function anyTop() As Boolean
        Dim align As ContentAlignment = crGCtl.ImageAlign
        Return anyTop(align)
    End Function
    Protected Function anyTop(align As ContentAlignment) As Boolean
        If align = ContentAlignment.TopCenter Or align = ContentAlignment.TopLeft Or align = ContentAlignment.TopRight Then
            Return True
        Else
            Return False
        End If
    End Function
    Protected Function anyMiddle() As Boolean
        Dim align As ContentAlignment = crGCtl.ImageAlign
        Return anyMiddle(align)
    End Function
    Protected Function anyMiddle(align As ContentAlignment) As Boolean
        If align = ContentAlignment.MiddleRight Or align = ContentAlignment.MiddleCenter Or align = ContentAlignment.MiddleLeft Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Example: MiddleCenter makes anyMiddle and anyCenter True and the other four False.
    ''' </summary>
    Protected Function anyCenter() As Boolean
        Dim align As ContentAlignment = crGCtl.ImageAlign
        Return anyCenter(align)
    End Function
    Protected Function anyCenter(align As ContentAlignment) As Boolean
        If align = ContentAlignment.BottomCenter Or align = ContentAlignment.MiddleCenter Or align = ContentAlignment.TopCenter Then
            Return True
        Else
            Return False
        End If
    End Function
    Protected Function anyRight() As Boolean
        Dim align As ContentAlignment = crGCtl.ImageAlign
        Return anyRight(align)
    End Function
    Protected Function anyRight(align As ContentAlignment) As Boolean
        If align = ContentAlignment.BottomRight Or align = ContentAlignment.MiddleRight Or align = ContentAlignment.TopRight Then
            Return True
        Else
            Return False
        End If
    End Function



    ''' <summary>
    ''' Only becoming visible triggers an immediate repaint; hiding just binds the renderer.
    ''' </summary>
    Public Sub OnVisibleChanged(ByVal sender As Control, ByVal e As System.EventArgs) Implements IPaintRender.OnVisibleChanged
        ValidateBaseControl(sender)
        If currentControl.Visible Then currentControl.Refresh()
    End Sub
End Class

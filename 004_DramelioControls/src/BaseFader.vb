Imports System.ComponentModel

''' <summary>
''' Appearance object behind the faded ("GA") controls: the gradient colours of each mouse state,
''' border, shape and text style. Paint draws the background and border through Painter; the
''' subclasses add image, text and check glyph.
''' </summary>
<TypeConverter(GetType(BaseFadedControlConverter))> _
Public MustInherit Class BaseFader
    Implements IFadedBase

    ''' <summary>
    ''' The control this appearance paints. Text, Font, ForeColor and the alignments are read from
    ''' and written to it, and Refresh invalidates it.
    ''' </summary>
    Protected m_Owner As Control
    ''' <summary>
    ''' Passed unchanged to each FadePaintEventArgs that GetPaintEventArg builds.
    ''' </summary>
    Friend m_InnerRect As Rectangle
    Friend isBusyApplyingColorStyle As Boolean
    ''' <summary>
    ''' Both state themes are created on first read. GetPaintEventArg reads them only for the Down
    ''' and Hover states.
    ''' </summary>
    Private m_MouseDownColors As ControlStateTheme
    Private m_MouseHoverColors As ControlStateTheme
    Private m_TextStyle As ControlFontStyle
    ''' <summary>
    ''' Matches the DefaultValue of 1 on BorderWidth. A value of 0 or less turns the border off in
    ''' DrawBorder.
    ''' </summary>
    Private m_BorderWidth As Integer = 1
    Private m_BorderColor As Color
    Private m_BorderMouseOverColor As Color
    Private m_BackColor As Color
    Private m_FillColor As Color
    Private m_BackColorMedium As Color
    Private m_BackColorDark As Color
    Private m_GradiantType As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Vertical
    Private m_GradientCenterAlignment As ContentAlignment = ContentAlignment.TopCenter
    Private m_UsePathPainting As Boolean
    Private m_IsFaded As Boolean
    Private m_ColorStyle As FadedColorStyle
    Private m_IsHorisontal As Boolean
    Private m_ShapeType As ControlShapeType
    Private m_RoundSize As Integer = 10
    Private m_CornerSize As Integer = 5
    Private m_IsRounded As Boolean
    ''' <summary>
    ''' Copied into each FadePaintEventArgs by GetPaintEventArg.
    ''' </summary>
    Private m_PasswordChar As String = ""

    Public Event ColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements IFadedBase.ColorsChanged

    Public Sub New(ByVal owner As Control)
        m_Owner = owner
        ' The back colour is copied from the owner once, here, so later changes to the owner's
        ' BackColor do not reach it. The owner is dereferenced here, so it must not be Nothing.
        m_BackColor = owner.BackColor
    End Sub

#Region " Control "

    <Browsable(False)> _
    Public ReadOnly Property Control() As Object Implements IFadedBase.Control
        Get
            ' Typed Object to match IFadedBase; it returns the owner.
            Return m_Owner
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property Text() As String
        Get
            ' FadedApperance.Paint uses this to choose between drawing the text and drawing the
            ' watermark.
            Return m_Owner.Text
        End Get
    End Property

    <Browsable(False)> _
    Public Property Font() As Font
        Get
            Return m_Owner.Font
        End Get
        Set(ByVal value As Font)
            m_Owner.Font = value
        End Set
    End Property

    <Browsable(False)> _
    Public ReadOnly Property Image() As Image Implements IFadedBase.Image
        Get
            ' Only an IFadeControl owner supplies an image. For any other owner this is Nothing,
            ' and DrawImageHorizontal draws nothing.
            If TypeOf m_Owner Is IFadeControl Then Return DirectCast(m_Owner, IFadeControl).Image
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property ImageAlign() As ContentAlignment
        Get
            ' Without an IFadeControl owner, the image alignment is MiddleCenter, which centres
            ' the image both ways.
            If TypeOf m_Owner Is IFadeControl Then Return DirectCast(m_Owner, IFadeControl).ImageAlign
            Return ContentAlignment.MiddleCenter
        End Get
    End Property

    Public Property ForeColor() As Color Implements IFadedBase.ForeColor
        Get
            Return m_Owner.ForeColor
        End Get
        Set(ByVal value As Color)
            m_Owner.ForeColor = value
        End Set
    End Property

    Public Property TextAlign() As ContentAlignment Implements IFadedBase.TextAlign
        Get
            If TypeOf m_Owner Is IFadeControl Then Return DirectCast(m_Owner, IFadeControl).TextAlign
            ' When the owner is not an IFadeControl, reads fall back to MiddleCenter and writes
            ' are ignored.
            Return ContentAlignment.MiddleCenter
        End Get
        Set(ByVal value As ContentAlignment)
            If TypeOf m_Owner Is IFadeControl Then DirectCast(m_Owner, IFadeControl).TextAlign = value
        End Set
    End Property

    Public Property TextImageRelation() As TextImageRelation Implements IFadedBase.TextImageRelation
        Get
            If TypeOf m_Owner Is IFadeControl Then Return DirectCast(m_Owner, IFadeControl).TextImageRelation
            ' Same fallback rule, with Overlay as the default.
            Return TextImageRelation.Overlay
        End Get
        Set(ByVal value As TextImageRelation)
            If TypeOf m_Owner Is IFadeControl Then DirectCast(m_Owner, IFadeControl).TextImageRelation = value
        End Set
    End Property

    Friend Property PasswordChar() As String
        Get
            Return m_PasswordChar
        End Get
        Set(ByVal value As String)
            ' Only stored: no repaint is requested.
            m_PasswordChar = value
        End Set
    End Property

#End Region

#Region " Colours "

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("Fade Appeance Settings")> _
    Public ReadOnly Property MouseDownColors() As ControlStateTheme Implements IFadedBase.MouseDownColors
        Get
            ' Created with this fader as its owner. Colours left unset in it leave the base
            ' colours in force.
            If m_MouseDownColors Is Nothing Then m_MouseDownColors = New ControlStateTheme(Me)
            Return m_MouseDownColors
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("Fade Appeance Settings")> _
    Public ReadOnly Property MouseHoverColors() As ControlStateTheme Implements IFadedBase.MouseHoverColors
        Get
            If m_MouseHoverColors Is Nothing Then m_MouseHoverColors = New ControlStateTheme(Me)
            Return m_MouseHoverColors
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property TextStyle() As ControlFontStyle Implements IFadedBase.TextStyle
        Get
            If m_TextStyle Is Nothing Then m_TextStyle = New ControlFontStyle(Me, True)
            Return m_TextStyle
        End Get
    End Property

    <DefaultValue(1)> _
    Public Property BorderWidth() As Integer Implements IFadedBase.BorderWidth
        Get
            Return m_BorderWidth
        End Get
        Set(ByVal value As Integer)
            ' Shape and layout setters like this one only repaint. Only the colour setters and
            ' ColorStyle also raise ColorsChanged.
            m_BorderWidth = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' "" converts to Color.Empty, which is the field's initial value.
    ''' </summary>
    <DefaultValue(GetType(Color), "")> _
    Public Property BorderColor() As Color Implements IFadedBase.BorderColor
        Get
            Return m_BorderColor
        End Get
        Set(ByVal value As Color)
            m_BorderColor = value
            ' Colour setters repaint and raise ColorsChanged even when the value is unchanged.
            RefreshAndRaiseEvent()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property BorderMouseOverColor() As Color Implements IFadedBase.BorderMouseOverColor
        Get
            Return m_BorderMouseOverColor
        End Get
        Set(ByVal value As Color)
            m_BorderMouseOverColor = value
            RefreshAndRaiseEvent()
        End Set
    End Property

    ''' <summary>
    ''' No DefaultValue here, since the initial value comes from the owner and not from a constant.
    ''' </summary>
    Public Property BackColor() As Color Implements IFadedBase.BackColor
        Get
            Return m_BackColor
        End Get
        Set(ByVal value As Color)
            m_BackColor = value
            RefreshAndRaiseEvent()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property FillColor() As Color Implements IFadedBase.FillColor
        Get
            Return m_FillColor
        End Get
        Set(ByVal value As Color)
            m_FillColor = value
            RefreshAndRaiseEvent()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property BackColorMedium() As Color Implements IFadedBase.BackColorMedium
        Get
            Return m_BackColorMedium
        End Get
        Set(ByVal value As Color)
            m_BackColorMedium = value
            RefreshAndRaiseEvent()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property BackColorDark() As Color Implements IFadedBase.BackColorDark
        Get
            Return m_BackColorDark
        End Get
        Set(ByVal value As Color)
            m_BackColorDark = value
            RefreshAndRaiseEvent()
        End Set
    End Property

    ''' <summary>
    ''' "1" is LinearGradientMode.Vertical, which is the field's initial value.
    ''' </summary>
    <DefaultValue(GetType(Drawing2D.LinearGradientMode), "1")> _
    Public Property GradiantType() As Drawing2D.LinearGradientMode Implements IFadedBase.GradiantType
        Get
            Return m_GradiantType
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            m_GradiantType = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' "2" is ContentAlignment.TopCenter, which is the field's initial value.
    ''' </summary>
    <DefaultValue(GetType(ContentAlignment), "2")> _
    Public Property GradientCenterAlignment() As ContentAlignment Implements IFadedBase.GradientCenterAlignment
        Get
            Return m_GradientCenterAlignment
        End Get
        Set(ByVal value As ContentAlignment)
            m_GradientCenterAlignment = value
            Refresh()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property UsePathPainting() As Boolean Implements IFadedBase.UsePathPainting
        Get
            Return m_UsePathPainting
        End Get
        Set(ByVal value As Boolean)
            m_UsePathPainting = value
            Refresh()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property IsFaded() As Boolean Implements IFadedBase.IsFaded
        Get
            Return m_IsFaded
        End Get
        Set(ByVal value As Boolean)
            m_IsFaded = value
            Refresh()
        End Set
    End Property

    <DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property ColorStyle() As FadedColorStyle Implements IFadedBase.ColorStyle
        Get
            Return m_ColorStyle
        End Get
        Set(ByVal value As FadedColorStyle)
            m_ColorStyle = value
            ' ApplyStyle runs after the style is stored and before the repaint, so a subclass's
            ' preset colours are painted at once. The base ApplyStyle does nothing.
            ApplyStyle()
            RefreshAndRaiseEvent()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property IsHorisontal() As Boolean Implements IFadedBase.IsHorisontal
        Get
            Return m_IsHorisontal
        End Get
        Set(ByVal value As Boolean)
            m_IsHorisontal = value
            Refresh()
        End Set
    End Property

    <DefaultValue(GetType(ControlShapeType), "0")> _
    Public Property ShapeType() As ControlShapeType Implements IFadedBase.ShapeType
        Get
            Return m_ShapeType
        End Get
        Set(ByVal value As ControlShapeType)
            m_ShapeType = value
            Refresh()
        End Set
    End Property

    <DefaultValue(10)> _
    Public Property RoundSize() As Integer Implements IFadedBase.RoundSize
        Get
            Return m_RoundSize
        End Get
        Set(ByVal value As Integer)
            m_RoundSize = value
            Refresh()
        End Set
    End Property

    <DefaultValue(5)> _
    Public Property CornerSize() As Integer Implements IFadedBase.CornerSize
        Get
            Return m_CornerSize
        End Get
        Set(ByVal value As Integer)
            m_CornerSize = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Takes effect only while Painter.UseRoundedPaints is also set; see Paint.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property IsRounded() As Boolean Implements IFadedBase.IsRounded
        Get
            Return m_IsRounded
        End Get
        Set(ByVal value As Boolean)
            m_IsRounded = value
            Refresh()
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' The base class has no presets of its own; subclasses add the colours of their styles.
    ''' </summary>
    Protected Overridable Sub ApplyStyle()
    End Sub

    ''' <summary>
    ''' The interface call goes through the overridable ApplyStyle, so callers holding an IFadedBase
    ''' get the subclass presets.
    ''' </summary>
    Private Sub ApplyStyleI() Implements IFadedBase.ApplyStyle
        ApplyStyle()
    End Sub

    Public Sub Refresh() Implements IFadedBase.Refresh
        ' Invalidate only queues a repaint; the owner paints on its next paint message.
        If m_Owner IsNot Nothing Then m_Owner.Invalidate()
    End Sub

    Friend Sub RefreshAndRaiseEvent()
        Refresh()
        ' Repaints first, then notifies listeners such as BaseFadeLabel, which raises the event
        ' again with itself as sender.
        RaiseEvent ColorsChanged(Me, EventArgs.Empty)
    End Sub

    Public Function GetParentBackColor() As Color Implements IFadedBase.GetParentBackColor
        ' A control not yet placed in a parent falls back to its own BackColor.
        If m_Owner.Parent IsNot Nothing Then Return m_Owner.Parent.BackColor
        Return m_Owner.BackColor
    End Function

    ''' <summary>
    ''' Takes the fader settings of another appearance (colours, border, gradient, shape).
    ''' </summary>
    Friend Sub CopyColorsFrom(ByVal src As BaseFader)
        ' Each setter repaints, and the six colour setters each raise ColorsChanged. The Down and
        ' Hover themes, TextStyle, ColorStyle, IsHorisontal and PasswordChar are not copied, so
        ' ApplyStyle does not run again and the copy keeps its own state themes.
        BackColor = src.BackColor
        BackColorMedium = src.BackColorMedium
        BackColorDark = src.BackColorDark
        FillColor = src.FillColor
        BorderColor = src.BorderColor
        BorderMouseOverColor = src.BorderMouseOverColor
        BorderWidth = src.BorderWidth
        GradiantType = src.GradiantType
        GradientCenterAlignment = src.GradientCenterAlignment
        IsFaded = src.IsFaded
        IsRounded = src.IsRounded
        RoundSize = src.RoundSize
        CornerSize = src.CornerSize
        UsePathPainting = src.UsePathPainting
        ShapeType = src.ShapeType
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone
        ' A shallow copy: the clone keeps the same owner as the original and, once they exist, the
        ' same state theme and text style objects.
        Return MemberwiseClone()
    End Function

    ''' <summary>
    ''' Builds the paint arguments for the mouse state: a colour of the Down or Hover theme
    ''' replaces the base colour only where it is set.
    ''' </summary>
    Friend Overridable Function GetPaintEventArg(ByVal Pevent As PaintEventArgs, ByVal MStatus As MouseStatusType) As FadePaintEventArgs
        ' The base colours are the default, and a state theme overrides them one by one.
        Dim C1 As Color = BackColor, C2 As Color = BackColorMedium, C3 As Color = BackColorDark
        ' Empty unless the state theme sets a fore colour.
        Dim fore As Color = Color.Empty
        Dim grd As Drawing2D.LinearGradientMode = GradiantType
        Dim cAlign As ContentAlignment = GradientCenterAlignment
        Dim st As ControlStateTheme = Nothing
        ' Up, and any state other than Down or Hover, uses no theme, so the base colours are
        ' painted as they are.
        If MStatus = MouseStatusType.Down Then
            st = MouseDownColors
        ElseIf MStatus = MouseStatusType.Hover Then
            st = MouseHoverColors
        End If
        If st IsNot Nothing Then
            ' Example: BackColor White plus a hover theme with BackColor LightBlue and its medium
            ' and dark colours unset gives LightBlue, BackColorMedium and BackColorDark while
            ' hovering.
            If Painter.IsClrExist(st.BackColor) Then C1 = st.BackColor
            If Painter.IsClrExist(st.BackColorMedium) Then C2 = st.BackColorMedium
            If Painter.IsClrExist(st.BackColorDark) Then C3 = st.BackColorDark
            If Painter.IsClrExist(st.ForeColor) Then fore = st.ForeColor
            ' While pressed, the gradient direction and centre come from the Down theme without
            ' the set check used for colours. Hovering keeps the base gradient.
            If MStatus = MouseStatusType.Down Then
                grd = st.GradiantType
                cAlign = st.GradientCenterAlignment
            End If
        End If
        Dim cs As New ColorsStyle(C1, C2, C3, fore)
        cs.GradiantType = grd
        cs.GradientCenterAlignment = cAlign
        ' The rectangle is the owner's full client area from 0,0, whatever the clip rectangle is.
        Dim rec As New Rectangle(0, 0, m_Owner.Width, m_Owner.Height)
        Dim FPEA As New FadePaintEventArgs(Pevent.Graphics, rec, cs, MStatus, Me, m_InnerRect, 0, 0, Nothing)
        ' TryCast gives Nothing for an owner that is not an IFadeControl, and FadedApperance.Paint
        ' then skips the watermark.
        FPEA.Control = TryCast(m_Owner, IFadeControl)
        FPEA.PasswordChar = PasswordChar
        Return FPEA
    End Function

    ''' <summary>
    ''' Background and border. Rounded shapes go through Painter.PaintRoundedRectangle, others
    ''' through Painter.PaintGradients.
    ''' </summary>
    Public Overridable Sub Paint(ByVal pevent As FadePaintEventArgs, ByVal MStatus As MouseStatusType) Implements IFadedBase.Paint
        ' An empty actual rectangle falls back to the clip rectangle. If that is empty too, as for
        ' a control of size 0, nothing is painted.
        If pevent.m_ActRec.Width <= 0 OrElse pevent.m_ActRec.Height <= 0 Then pevent.m_ActRec = pevent.ClipRectangle
        If pevent.m_ActRec.Width <= 0 OrElse pevent.m_ActRec.Height <= 0 Then Return
        ' Rounded painting needs both IsRounded and the global Painter.UseRoundedPaints.
        ' DrawBorder is called only in the other branch.
        If IsRounded AndAlso Painter.UseRoundedPaints Then
            Painter.PaintRoundedRectangle(Me, pevent, pevent.CTable, MStatus)
        Else
            Painter.PaintGradients(pevent)
            DrawBorder(pevent)
        End If
    End Sub

    ''' <summary>
    ''' This class has no background step of its own.
    ''' </summary>
    Public Overridable Sub PaintBackGround(ByVal pevent As FadePaintEventArgs, ByVal MStatus As MouseStatusType) Implements IFadedBase.PaintBackGround
    End Sub

    Public Sub DrawBorder(ByVal e As FadePaintEventArgs) Implements IFadedBase.DrawBorder
        ' A width of 0 or less draws no border.
        If BorderWidth <= 0 Then Return
        Dim clr As Color = BorderColor
        ' The hover colour replaces the border colour only while hovering and only when it is set.
        ' If the resulting colour is not set, no border is drawn.
        If e.MouseStatus = MouseStatusType.Hover AndAlso Painter.IsClrExist(BorderMouseOverColor) Then clr = BorderMouseOverColor
        If Not Painter.IsClrExist(clr) Then Return
        ' All four sides share one colour and one width, drawn inside the owner's full bounds.
        ControlPaint.DrawBorder(e.Graphics, New Rectangle(0, 0, m_Owner.Width, m_Owner.Height), clr, BorderWidth, ButtonBorderStyle.Solid, clr, BorderWidth, ButtonBorderStyle.Solid, clr, BorderWidth, ButtonBorderStyle.Solid, clr, BorderWidth, ButtonBorderStyle.Solid)
    End Sub

    Friend Sub DrawText(ByVal pevent As FadePaintEventArgs, ByVal MStatus As MouseStatusType)
        ' Both default to True for an owner that is neither a ButtonBase nor a Label.
        Dim compat As Boolean = True, mnemonic As Boolean = True
        If TypeOf m_Owner Is ButtonBase Then
            compat = DirectCast(m_Owner, ButtonBase).UseCompatibleTextRendering
            mnemonic = DirectCast(m_Owner, ButtonBase).UseMnemonic
        ElseIf TypeOf m_Owner Is Label Then
            compat = DirectCast(m_Owner, Label).UseCompatibleTextRendering
            mnemonic = DirectCast(m_Owner, Label).UseMnemonic
        End If
        Painter.DrawText(m_Owner, pevent, pevent.ColorData, compat, mnemonic)
    End Sub

    ''' <summary>
    ''' Draws the control image where its ImageAlign puts it, moved 2 px while pressed.
    ''' </summary>
    Friend Sub DrawImageHorizontal(ByVal pevent As PaintEventArgs, ByVal Mstatus As MouseStatusType)
        Dim img As Image = Image
        If img Is Nothing Then Return
        ' Positions are measured in the clip rectangle's width and height. Example: a 64x52 clip,
        ' a 32x32 image and MiddleCenter give X = (64-32)\2 = 16 and Y = (52-32)\2 = 10, or 18 and
        ' 12 while pressed. TopLeft with padding 3 and border 1 gives X = Y = 4.
        Dim rect As Rectangle = pevent.ClipRectangle
        Dim pad As Padding = m_Owner.Padding
        Dim X As Integer, Y As Integer
        If anyLeft() Then
            X = pad.Left + BorderWidth
        ElseIf anyRight() Then
            X = rect.Width - img.Width - pad.Right - BorderWidth
        Else
            X = (rect.Width - img.Width) \ 2
        End If
        If anyTop() Then
            Y = pad.Top + BorderWidth
        ElseIf anyBottom() Then
            Y = rect.Height - img.Height - pad.Bottom - BorderWidth
        Else
            Y = (rect.Height - img.Height) \ 2
        End If
        ' In a single-line If, both statements after Then belong to it, so the image moves 2 px
        ' right and down only while pressed.
        If Mstatus = MouseStatusType.Down Then X += 2 : Y += 2
        If m_Owner.Enabled Then
            pevent.Graphics.DrawImage(img, X, Y, img.Width, img.Height)
        Else
            ' A disabled owner gets a greyed image, drawn against Color.Gray as the background.
            ControlPaint.DrawImageDisabled(pevent.Graphics, img, X, Y, Color.Gray)
        End If
    End Sub

    ''' <summary>
    ''' Top, middle and bottom are tested by Painter; left and right are tested below.
    ''' </summary>
    Protected Function anyTop() As Boolean
        Return Painter.AnyTopAlign(ImageAlign)
    End Function
    Protected Function anyMiddle() As Boolean
        Return Painter.AnyMiddleAlign(ImageAlign)
    End Function
    Protected Function anyBottom() As Boolean
        Return Painter.AnyBottomAlign(ImageAlign)
    End Function
    ''' <summary>
    ''' Each test checks the three alignments of its column. The centre column matches neither, so
    ''' DrawImageHorizontal centres the image horizontally.
    ''' </summary>
    Protected Function anyLeft() As Boolean
        Dim a As ContentAlignment = ImageAlign
        Return a = ContentAlignment.TopLeft Or a = ContentAlignment.MiddleLeft Or a = ContentAlignment.BottomLeft
    End Function
    Protected Function anyRight() As Boolean
        Dim a As ContentAlignment = ImageAlign
        Return a = ContentAlignment.TopRight Or a = ContentAlignment.MiddleRight Or a = ContentAlignment.BottomRight
    End Function

#End Region

End Class

''' <summary>
''' The appearance of a faded button or label: BaseFader plus the watermark text and the image
''' options. The shared defaults are set once by the program at start.
''' </summary>
<TypeConverter(GetType(BaseFadedControlConverter))> _
Public Class FadedApperance
    Inherits BaseFader
    Implements IFadedWaterMarkBase

    Public Shared Property DefaultWaterMarkForeColor As Color = Color.Gray
    Public Shared Property DefaultWaterMarkShadowForeColor As Color = Color.White
    ''' <summary>
    ''' When set, disabled text is drawn embossed (highlight under shadow colour).
    ''' </summary>
    Public Shared Property PaintTextShadaw As Boolean = True

    Private m_WaterMarkFontStyle As ControlFontStyle
    ''' <summary>
    ''' While this text is empty, no watermark is drawn.
    ''' </summary>
    Private m_WaterMarkText As String = ""
    Private m_ImageBackColor As Color
    Private m_IsImageShadow As Boolean
    Private m_IsImageFaded As Boolean

    Public Sub New(ByVal owner As Control)
        MyBase.New(owner)
    End Sub

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property WaterMarkFontStyle() As ControlFontStyle Implements IFadedWaterMarkBase.WaterMarkFontStyle
        Get
            ' Created on first read, with this appearance as its owner.
            If m_WaterMarkFontStyle Is Nothing Then m_WaterMarkFontStyle = New ControlFontStyle(Me)
            Return m_WaterMarkFontStyle
        End Get
    End Property

    <DefaultValue("")> _
    Public Property WaterMarkText() As String Implements IFadedWaterMarkBase.WaterMarkText
        Get
            Return m_WaterMarkText
        End Get
        Set(ByVal value As String)
            ' Repaints only: the watermark and image settings do not raise ColorsChanged.
            m_WaterMarkText = value
            Refresh()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property ImageBackColor() As Color Implements IFadedWaterMarkBase.ImageBackColor
        Get
            Return m_ImageBackColor
        End Get
        Set(ByVal value As Color)
            m_ImageBackColor = value
            Refresh()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property IsImageShadow() As Boolean Implements IFadedWaterMarkBase.IsImageShadow
        Get
            Return m_IsImageShadow
        End Get
        Set(ByVal value As Boolean)
            m_IsImageShadow = value
            Refresh()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property IsImageFaded() As Boolean Implements IFadedWaterMarkBase.IsImageFaded
        Get
            Return m_IsImageFaded
        End Get
        Set(ByVal value As Boolean)
            m_IsImageFaded = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Background and border, then image, text, and the watermark while the text is empty.
    ''' </summary>
    Public Overrides Sub Paint(ByVal pevent As FadePaintEventArgs, ByVal MStatus As MouseStatusType)
        ' The order sets the layering: background and border first, then the image, then the text
        ' or watermark over it.
        MyBase.Paint(pevent, MStatus)
        DrawImageHorizontal(pevent, MStatus)
        ' The watermark appears only while Text is empty, the watermark text is not, and the owner
        ' is an IFadeControl. It is drawn enabled or disabled to match the owner.
        If Text <> "" Then
            DrawText(pevent, MStatus)
        ElseIf WaterMarkText <> "" AndAlso pevent.Control IsNot Nothing Then
            Painter.DrawWaterMarkText(pevent.Control, pevent, pevent.ColorData, True, True, m_Owner.Enabled)
        End If
    End Sub
End Class

' Paints a flat faded appearance for check-box and radio-button owners, using a separate set of
' colors while the owner is checked. Paint runs in this order: the base fader, the check box and
' its mark, the owner's image, and then the text. An exception in any step skips the remaining
' steps and is not rethrown. GetPaintEventArg merges the normal and checked colors into a
' ColorsStyle and sizes the glyph area, and ApplyStyle resets the checked colors for the chosen
' preset.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' This class provides a button apperance for hoder controls
''' </summary>
<TypeConverter(GetType(BaseFadedControlConverter))> _
Public Class SelectionFlatApperance
    Inherits BaseFader
    Implements IFadedSelectBase
    Private SelectImage As Image

#Region "Events"

#End Region

    Public Property BaseControl() As IFadeSelectorControl
        Get
            Return m_BaseControl
        End Get
        Set(ByVal value As IFadeSelectorControl)
            m_BaseControl = value
        End Set
    End Property

    ''' <summary>
    ''' The owner is assigned to an IFadeSelectorControl field, so it must implement that interface
    ''' or the conversion fails at run time. Radio buttons get the radio glyph; every other owner
    ''' gets the check glyph.
    ''' </summary>
    Friend Sub New(ByVal owner As Control)
        MyBase.New(owner)
        m_BaseControl = owner
        If TypeOf owner Is RadioButton Then
            SelectImage = My.Resources.RadioCheck
        Else
            SelectImage = My.Resources.CheckedImg
        End If
    End Sub
    Private m_BaseControl As IFadeSelectorControl
    Friend m_CheckedColors As ControlStateTheme
    <Browsable(True)> _
    <Category("Appearance")> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    <Description("Fade Appeance Settings")> _
    Public ReadOnly Property CheckedColors() As ControlStateTheme Implements IFadedSelectBase.CheckedColors
        Get
            ' Created on first read with this object as its parent, so later back-color changes go
            ' through BaseFader.RefreshAndRaiseEvent and repaint this control.
            If m_CheckedColors Is Nothing Then
                m_CheckedColors = New ControlStateTheme(Me)
            End If
            Return m_CheckedColors
        End Get
    End Property
    Public Property Checked() As Boolean Implements IFadedSelectBase.Checked
        Get
            Return BaseControl.Checked
        End Get
        Set(ByVal value As Boolean)
            BaseControl.Checked = value
        End Set
    End Property

   
    Private Sub DrawImage(ByVal pevent As System.Windows.Forms.PaintEventArgs, ByVal Mstatus As MouseStatusType)

        Dim rect As Rectangle = pevent.ClipRectangle
        Dim textStartX As Integer = 1
        If (BaseControl.Image IsNot Nothing) Then

            ' Horizontal layouts are handled entirely by DrawImageHorizontal; the code below
            ' places the image for every other layout.
            If IsHorisontal Then
                DrawImageHorizontal(pevent, Mstatus)
                Return

            End If
            Dim X, Y As Integer
            If anyTop() = True Then
                Y = BaseControl.Padding.Top + BorderWidth
            ElseIf anyMiddle() = True Then
                ' The image is centered vertically, then moved up by the measured text height when
                ' it sits above the text, or down when it sits below, so image and text do not
                ' overlap.
                Y = Val((pevent.ClipRectangle.Height / 2)) - (BaseControl.Image.Height / 2)
                If TextImageRelation = Windows.Forms.TextImageRelation.ImageAboveText Then
                    Dim ipl As Integer = Y
                    Y -= pevent.Graphics.MeasureString(Text, Font, pevent.ClipRectangle.Size, Painter.StringFormatForAlignment(TextAlign)).Height
                ElseIf TextImageRelation = Windows.Forms.TextImageRelation.TextAboveImage Then

                    Dim ipl As Integer = Y
                    Y += pevent.Graphics.MeasureString(Text, Font, pevent.ClipRectangle.Size, Painter.StringFormatForAlignment(TextAlign)).Height
                End If
            ElseIf anyBottom() = True Then


                Y = BaseControl.Size.Height - (BaseControl.Image.Height + BaseControl.Padding.Bottom + BorderWidth)

            End If
            If anyLeft() = True Then
                X = BaseControl.Padding.Left + BorderWidth
            ElseIf anyRight() = False Then
                X = (BaseControl.Size.Width / 2) - (BaseControl.Image.Width / 2)
                If TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText Then

                    Dim ipl As Integer = X
                    X -= pevent.Graphics.MeasureString(Text, Font, pevent.ClipRectangle.Size, Painter.StringFormatForAlignment(TextAlign)).Width
                ElseIf TextImageRelation = Windows.Forms.TextImageRelation.TextBeforeImage Then
                    Dim ipl As Integer = X
                    X += pevent.Graphics.MeasureString(Text, Font, pevent.ClipRectangle.Size, Painter.StringFormatForAlignment(TextAlign)).Width
                End If
            ElseIf anyRight() = True Then
                X = BaseControl.Size.Width - (BaseControl.Image.Width + BaseControl.Padding.Right + BorderWidth)
            End If
            ' Clamps the position so the whole image stays inside the clip rectangle. With a
            ' 100-pixel clip and a 16-pixel image, X is limited to 0 through 84, and Y is limited
            ' the same way by height.
            If X < 0 Then
                X = 0
            End If
            If X > pevent.ClipRectangle.Width - BaseControl.Image.Width Then
                X = pevent.ClipRectangle.Width - BaseControl.Image.Width
            End If
            If Y < 0 Then
                Y = 0
            End If
            If Y > pevent.ClipRectangle.Height - BaseControl.Image.Height Then
                Y = pevent.ClipRectangle.Height - BaseControl.Image.Height
            End If

            Dim CAttrib As New Imaging.ImageAttributes
            Dim cmx As New Imaging.ColorMatrix
            Dim gImage As Image
            ' When checked, Image is always shown; when unchecked, UnCheckedImage is shown if one
            ' is set, otherwise Image. Either is drawn at the owner image's size, so an
            ' UnCheckedImage of another size is scaled.
            If Checked Then
                gImage = Image
            Else
                If UnCheckedImage Is Nothing Then
                    gImage = Image
                Else
                    gImage = UnCheckedImage
                End If
            End If
            pevent.Graphics.DrawImage(gImage, X, Y, BaseControl.Image.Width, BaseControl.Image.Height)
            CAttrib.Dispose()
          
            textStartX = X
        End If


    End Sub

  
    Friend ReadOnly Property CheckBoxCordinate() As Single
        Get
            ' Button appearance reserves no glyph width. Otherwise the glyph is 17 pixels,
            ' shrinking to the height minus 6 for controls under 20 pixels high: a 16-pixel
            ' control gives 10, and a 20-pixel control gives 17.
            If IsApperanceButton = True Then
                Return 0
            Else
                Dim _ImageWidth As Single = 17
                If BaseControl.Size.Height < 20 Then
                    _ImageWidth = BaseControl.Size.Height - 6
                End If
                Return _ImageWidth

            End If
        End Get
    End Property
  
    Friend Overrides Function GetPaintEventArg(ByVal Pevent As System.Windows.Forms.PaintEventArgs, ByVal MStatus As MouseStatusType) As FadePaintEventArgs
        Dim _GradiantType As Drawing2D.LinearGradientMode = GradiantType
        Dim _GradientCenterAlignment As ContentAlignment = GradientCenterAlignment
        Dim _ForeColor As Color = Color.Empty
        Dim C1 As Color = BackColor
        Dim C2 As Color = BackColorMedium
        Dim C3 As Color = BackColorDark
        ' While checked, each checked back color that is not Color.Empty replaces the normal one,
        ' and the gradient direction and center always come from CheckedColors. The fore color is
        ' passed only with path painting; otherwise it stays Empty.
        If Checked Then
            If CheckedColors.BackColorDark <> Nothing Then
                C3 = CheckedColors.BackColorDark
            End If
            If CheckedColors.BackColorMedium <> Nothing Then
                C2 = CheckedColors.BackColorMedium
            End If
            If CheckedColors.BackColor <> Nothing Then
                C1 = CheckedColors.BackColor
            End If
            If UsePathPainting Then
                If CheckedColors.ForeColor <> Nothing Then
                    _ForeColor = CheckedColors.ForeColor
                End If
            End If
            _GradiantType = CheckedColors.GradiantType
            _GradientCenterAlignment = CheckedColors.GradientCenterAlignment

        Else
            If _GradientCenterAlignment = ContentAlignment.TopLeft Then
                _GradientCenterAlignment = ContentAlignment.MiddleCenter
            End If
            If UsePathPainting Then
                _ForeColor = ForeColor
            End If
        End If
        Dim Xcord As Single = CheckBoxCordinate
        Dim Round As Single
        ' Rounded painting uses the corner size as the radius and sets the glyph offset to half
        ' the glyph width plus the corner size, so a glyph of 17 and a corner of 5 give 13.5.
        ' Otherwise the offset is the glyph width and the round value is one more, for example 17
        ' and 18.
        If IsRounded AndAlso Painter.UseRoundedPaints Then
            Round = CornerSize
            Xcord = (CheckBoxCordinate / 2) + CornerSize
        Else
            Round = CheckBoxCordinate + 1

        End If

        Dim cs As New ColorsStyle(C1, C2, C3, _ForeColor)
        cs.GradiantType = _GradiantType
        cs.GradientCenterAlignment = _GradientCenterAlignment
        ' The paint rectangle always spans the whole control from 0,0, regardless of the clip
        ' rectangle.
        Dim FPEA As New FadePaintEventArgs(Pevent.Graphics, New Rectangle(0, 0, BaseControl.Size.Width, BaseControl.Size.Height), cs, MStatus, Me, m_InnerRect, Xcord, Round, Nothing)
        FPEA.Control = BaseControl
        FPEA.PasswordChar = PasswordChar
        Return FPEA
    End Function
  
    Private ReadOnly Property IsApperanceButton() As Boolean
        Get
            If BaseControl.Appearance = Appearance.Button Then Return True
            Return False
        End Get
    End Property
    Private Sub DrawCheckBoxImage(ByVal pevent As FadePaintEventArgs, ByVal Mstatus As MouseStatusType)

        ' Nothing is drawn for button appearance. The box starts one pixel in, shifted right by
        ' the owner's image width when there is an image, is scaled square to the glyph width and
        ' is centered in the clip height.
        If IsApperanceButton = True Then Return
        Dim X = 1
        If Me.Image IsNot Nothing Then
            X += Me.Image.Width
        End If
        Dim size As Integer = CInt(Me.CheckBoxCordinate)
        Dim newImage As Bitmap = (New Bitmap(My.Resources.CheckBox, size, size))
        Dim Y As Single
        Y = (pevent.ClipRectangle.Height / 2) - (newImage.Height / 2)
        pevent.Graphics.DrawImage(newImage, New PointF(X, Y))
        newImage.Dispose()

        ' The radio dot is scaled two pixels smaller than the box, while the check mark uses a
        ' fixed 21 by 20 size. The mark is drawn only when checked, centered on the control
        ' height, and every bitmap is disposed after use.
        Dim SelectImg As Bitmap = Nothing
        If TypeOf BaseControl Is RadioButton Then
            SelectImg = New Bitmap(My.Resources.RadioCheck, size - 2, size - 2)

        Else
            SelectImg = New Bitmap(My.Resources.CheckedImg, 21, 20)
        End If
        If Me.Checked Then
            Y = (BaseControl.Size.Height / 2) - (SelectImg.Height / 2)
            pevent.Graphics.DrawImage(SelectImg, New PointF(X, Y))
        End If
        SelectImg.Dispose()

    End Sub

    Private m_UncheckedImage As Image
    <DefaultValue(GetType(Image), "")> _
    Public Property UnCheckedImage() As Image
        Get
            Return m_UncheckedImage
        End Get
        Set(ByVal value As Image)
            m_UncheckedImage = value
        End Set
    End Property
    Public Overloads Sub Paint(ByVal pevent As FadePaintEventArgs, ByVal MStatus As MouseStatusType)
        Try


            MyBase.Paint(pevent, MStatus)
            DrawCheckBoxImage(pevent, MStatus)
            DrawImage(pevent, MStatus)

            DrawText(pevent, MStatus)

        Catch ex As Exception

        End Try
    End Sub
    Public Sub PaintBackGround(ByVal pevent As FadePaintEventArgs, ByVal mStatus As MouseStatusType) Implements IFadedBase.PaintBackGround
    End Sub

   
    Protected Overrides Sub ApplyStyle()
        MyBase.ApplyStyle()
        Try
            isBusyApplyingColorStyle = True

            ' Clearing the checked dark color lets GetPaintEventArg fall back to the normal dark
            ' color. Each preset then sets only the checked back color, and Custom leaves it
            ' unchanged; each assignment repaints through the CheckedColors parent.
            Me.CheckedColors.BackColorDark = System.Drawing.Color.Empty
            Select Case ColorStyle
                Case FadedColorStyle.Custom
                Case FadedColorStyle.Blue
                    Me.CheckedColors.BackColor = Color.Blue
                Case FadedColorStyle.Orange
                    Me.CheckedColors.BackColor = Color.FromArgb(54, 78, 131)

                Case FadedColorStyle.Green
                    Me.CheckedColors.BackColor = Color.Honeydew

                Case FadedColorStyle.Wheat
                    Me.CheckedColors.BackColor = Color.MidnightBlue

            End Select

        Catch


        Finally
            ' The flag is reset in Finally so it is cleared even when applying a preset throws.
            isBusyApplyingColorStyle = False
        End Try
    End Sub

End Class

Imports System.Drawing.Drawing2D

Partial Public MustInherit Class BaseRender
    ''' <summary>
    ''' Sets the padded content rectangle and, when IsGenerateTextSize asks for it, measures the
    ''' text again (size, characters, lines).
    ''' </summary>
    Protected Sub GenerateTextSize()
        If currentControl Is Nothing Then Return
        Dim pd As Padding = currentControl.Padding
        ActualRec = New Rectangle(pd.Left, pd.Top, Math.Max(0, currentControl.Width - pd.Horizontal), Math.Max(0, currentControl.Height - pd.Vertical))
        If Not IsGenerateTextSize Then Return
        IsGenerateTextSize = False
        Dim txt As String = currentControl.Text
        CharachterCount = txt.Length
        linesNo = txt.Split(ControlChars.Lf).Length
        Using g As Graphics = currentControl.CreateGraphics()
            m_ActualSize = g.MeasureString(txt, currentControl.Font)
        End Using
    End Sub
End Class

''' <summary>
''' The renderer of RenderType None: it draws nothing, so the control keeps its own painting.
''' </summary>
Public Class NullRenderer
    Inherits BaseRender
    Public Overrides Function ToString() As String
        Return "None"
    End Function
    Public Overrides Sub DrawBackground(sender As Control, e As PaintEventArgs)
    End Sub
    Public Overrides Sub DrawBorder(sender As Control, e As PaintEventArgs)
    End Sub
    Public Overrides Sub DrawImage(sender As Control, e As PaintEventArgs)
    End Sub
    Public Overrides Sub DrawText(sender As Control, e As PaintEventArgs)
    End Sub
    Public Overrides Sub DrawWaterMark(sender As Control, e As PaintEventArgs)
    End Sub
    Public Overrides Sub OnPaint(sender As Control, e As PaintEventArgs)
    End Sub
    Public Overrides Sub OnPaintBackground(sender As Control, e As PaintEventArgs)
    End Sub
End Class

''' <summary>
''' Rounded fade renderer for buttons: the rounded gradient of the text box renderer.
''' </summary>
Public Class FDRoundBtnRenderer
    Inherits TextBoxRenders.TextBoxFadeRoundedRenderer
    Public Overrides Function ToString() As String
        Return "FadeRoundedButtonRenderer"
    End Function
End Class

Namespace TextBoxRenders
    ''' <summary>
    ''' Square fade renderer for text boxes: the gradient of FaderRenderer.
    ''' </summary>
    Public Class TextBoxFadeRenderer
        Inherits FaderRenderer
        Public Overrides Function ToString() As String
            Return "TextBoxFadeRenderer"
        End Function
    End Class
End Namespace

''' <summary>
''' Path of a rectangle with rounded corners of the given radius.
''' </summary>
Friend NotInheritable Class RoundedRectangle
    Public Shared Function Create(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal radius As Integer) As GraphicsPath
        Dim p As New GraphicsPath
        Dim d As Integer = radius * 2
        p.AddArc(x, y, d, d, 180, 90)
        p.AddArc(x + width - d, y, d, d, 270, 90)
        p.AddArc(x + width - d, y + height - d, d, d, 0, 90)
        p.AddArc(x, y + height - d, d, d, 90, 90)
        p.CloseFigure()
        Return p
    End Function
End Class

Namespace ContainerRenders
    Friend Module GraphicsMethods
        Friend Sub CheckGraphics(ByVal e As PaintEventArgs)
            If e Is Nothing OrElse e.Graphics Is Nothing Then Throw New ArgumentNullException("e")
        End Sub
    End Module
End Namespace

Namespace SelectorRenders
    ''' <summary>
    ''' Base of the check box and radio button renderers: BaseRender read through the control's
    ''' checked render parameters, plus the check glyph that the text is moved past (LastLft).
    ''' </summary>
    Public MustInherit Class selBaseRender
        Inherits BaseRender
        Protected LastLft As Integer

        Protected Shadows ReadOnly Property crGCtl As IGCheckControl
            Get
                Return DirectCast(MyBase.crGCtl, IGCheckControl)
            End Get
        End Property

        Protected Shadows ReadOnly Property parms As CheckedRenderParameters
            Get
                Return crGCtl.Parameters
            End Get
        End Property

        Protected ReadOnly Property IsChecked As Boolean
            Get
                Return parms.Checked
            End Get
        End Property

        Private ReadOnly Property IsButtonAppearance As Boolean
            Get
                If TypeOf currentControl Is RadioButton Then Return DirectCast(currentControl, RadioButton).Appearance = Appearance.Button
                If TypeOf currentControl Is CheckBox Then Return DirectCast(currentControl, CheckBox).Appearance = Appearance.Button
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Draws the box (and the mark when checked) after the image, centred on the height; the
        ''' text then starts past it. Nothing is drawn for button appearance.
        ''' </summary>
        Protected Sub DrawCheckBoxImage(ByVal e As PaintEventArgs, ByVal Mstatus As MouseStatusType)
            LastLft = 0
            If IsButtonAppearance Then Return
            Dim X As Integer = 1
            If crGCtl.Image IsNot Nothing Then X += crGCtl.Image.Width
            Dim size As Integer = 17
            If currentControl.Height < 20 Then size = currentControl.Height - 6
            If size <= 2 Then Return
            Dim Y As Single = (currentControl.Height - size) / 2
            e.Graphics.DrawImage(New Bitmap(My.Resources.CheckBox, size, size), New PointF(X, Y))
            If IsChecked Then
                Dim mark As Bitmap
                If TypeOf currentControl Is RadioButton Then
                    mark = New Bitmap(My.Resources.RadioCheck, size - 2, size - 2)
                Else
                    mark = New Bitmap(My.Resources.CheckedImg, size - 2, size - 2)
                End If
                e.Graphics.DrawImage(mark, New PointF(X + 1, Y + 1))
            End If
            LastLft = X + size
        End Sub
    End Class

    ''' <summary>
    ''' The renderer of SelectionBoxRenderType None: like NullRenderer it draws nothing, so the
    ''' control keeps its own painting.
    ''' </summary>
    Public Class selDefaultRenderer
        Inherits NullRenderer
    End Class
End Namespace

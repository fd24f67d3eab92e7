''' <summary>
''' Implements IFadeRender as a renderer that paints nothing. Each drawing method returns at once
''' without touching the graphics. GetPaintEventArg returns Nothing, and FadeSetting returns the
''' default value of FadedApperance. A control given this renderer gets no fade, text, image or
''' watermark drawing from it.
''' </summary>
Public Class NoFadePainter
    Implements IFadeRender

    Public Sub DrawCheckBoxImage(pevent As FadePaintEventArgs, Mstatus As MouseStatusType) Implements IFadeRender.DrawCheckBoxImage

    End Sub

    Public Sub DrawImage(pevent As PaintEventArgs, Mstatus As MouseStatusType) Implements IFadeRender.DrawImage

    End Sub

    Public Sub DrawImageHorizontal(pevent As PaintEventArgs, Mstatus As MouseStatusType) Implements IFadeRender.DrawImageHorizontal

    End Sub

    Public Sub DrawText(pevent As FadePaintEventArgs, MStatus As MouseStatusType) Implements IFadeRender.DrawText

    End Sub

    Public Sub DrawTextWithCursor(ByVal Ctl As System.Windows.Forms.Control, ByVal e As FadePaintEventArgs, _
                                  ByVal Mstatus As MouseStatusType, ByVal UseCompatibletextRendering As Boolean, _
                                  ByVal UseMnemonic As Boolean, ByVal CrLoc As Integer) Implements IFadeRender.DrawTextWithCursor

    End Sub

    ''' <summary>
    ''' With no Return statement the function yields Nothing, so callers using its result must test
    ''' for Nothing before reading members of the event args.
    ''' </summary>
    Public Function GetPaintEventArg(Pevent As System.Windows.Forms.PaintEventArgs, MStatus As MouseStatusType) As FadePaintEventArgs Implements IFadeRender.GetPaintEventArg

    End Function

    ' Apperance
    Public ReadOnly Property FadeSetting() As FadedApperance Implements IFadeRender.FadeSetting
        Get

        End Get
    End Property

    Public Sub DrawWaterMarkText(ByVal Ctl As IFadeControl, ByVal e As FadePaintEventArgs, _
               ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal UseCompatibleTextRendering As Boolean, _
               ByVal Enabled As Boolean) Implements IFadeRender.DrawWaterMarkText

    End Sub

End Class

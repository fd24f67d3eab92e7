''' <summary>
''' Implements IFadeRender with every member empty. DrawWaterMarkText, DrawText and the image,
''' cursor and checkbox methods draw nothing. GetPaintEventArg yields Nothing, and FadeSetting
''' yields the default value of FadedApperance. Selecting this painter leaves a control without any
''' watermark or other output from it.
''' </summary>
Public Class WaterMarkPainter
    Implements IFadeRender

    ' Apperance
    Public ReadOnly Property FadeSetting() As FadedApperance Implements IFadeRender.FadeSetting
        Get

        End Get
    End Property

#Region " Drawering "

#Region " Image "


#End Region
#Region " Crunch "


#End Region


#Region " Text "

#End Region

#End Region

    ''' <summary>
    ''' Returns without drawing, whatever the Enabled flag or colors passed in.
    ''' </summary>
    Public Sub DrawWaterMarkText(ByVal Ctl As IFadeControl, ByVal e As FadePaintEventArgs, _
               ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal UseCompatibleTextRendering As Boolean, _
               ByVal Enabled As Boolean) Implements IFadeRender.DrawWaterMarkText

    End Sub


    Public Sub DrawTextWithCursor(ByVal Ctl As System.Windows.Forms.Control, ByVal e As FadePaintEventArgs, _
                                  ByVal Mstatus As MouseStatusType, ByVal UseCompatibletextRendering As Boolean, _
                                  ByVal UseMnemonic As Boolean, ByVal CrLoc As Integer) Implements IFadeRender.DrawTextWithCursor

    End Sub

    Public Sub DrawImage(pevent As PaintEventArgs, Mstatus As MouseStatusType) Implements IFadeRender.DrawImage

    End Sub

    Public Sub DrawImageHorizontal(pevent As PaintEventArgs, Mstatus As MouseStatusType) Implements IFadeRender.DrawImageHorizontal

    End Sub

    Public Sub DrawCheckBoxImage(pevent As FadePaintEventArgs, Mstatus As MouseStatusType) Implements IFadeRender.DrawCheckBoxImage

    End Sub

    ''' <summary>
    ''' No Return statement, so the result is Nothing and callers must test for it before reading
    ''' the event args.
    ''' </summary>
    Public Function GetPaintEventArg(Pevent As System.Windows.Forms.PaintEventArgs, MStatus As MouseStatusType) As FadePaintEventArgs Implements IFadeRender.GetPaintEventArg

    End Function

    Public Sub DrawText(pevent As FadePaintEventArgs, MStatus As MouseStatusType) Implements IFadeRender.DrawText

    End Sub
End Class

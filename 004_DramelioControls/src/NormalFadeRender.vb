''' <summary>
''' Implements IFadeRender with every drawing member empty. The text, cursor, image, checkbox and
''' watermark methods draw nothing and leave their arguments unchanged. GetPaintEventArg yields
''' Nothing, and FadeSetting yields the default value of FadedApperance. The regions inside the
''' class hold no code, so its output matches NoFadePainter.
''' </summary>
Public Class NormalFadeRender

    Implements IFadeRender

    Private FEvent As FadePaintEventArgs


#Region " Camera Centering Region "


#End Region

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
    ''' Leaves e and colors untouched; no watermark text is drawn for the control.
    ''' </summary>
    Public Sub DrawWaterMarkText(ByVal Ctl As IFadeControl, ByVal e As FadePaintEventArgs, ByVal colors As ColorData, _
               ByVal UseMnemonic As Boolean, ByVal UseCompatibleTextRendering As Boolean, ByVal Enabled As Boolean) _
               Implements IFadeRender.DrawWaterMarkText

    End Sub


    Public Sub DrawTextWithCursor(ByVal Ctl As System.Windows.Forms.Control, ByVal e As FadePaintEventArgs, _
                              ByVal Mstatus As MouseStatusType, ByVal UseCompatibletextRendering As Boolean, _
                              ByVal UseMnemonic As Boolean, ByVal CrLoc As Integer) Implements IFadeRender.DrawTextWithCursor

    End Sub


    Public Sub DrawImage(pevent As PaintEventArgs, Mstatus As MouseStatusType) Implements IFadeRender.DrawImage

    End Sub

    Public Sub DrawImageHorizontal(pevent As PaintEventArgs, Mstatus As MouseStatusType) Implements IFadeRender.DrawImageHorizontal

    End Sub

    Public Sub DrawText(e As FadePaintEventArgs, MStatus As MouseStatusType) Implements IFadeRender.DrawText

    End Sub

    Public Sub DrawCheckBoxImage(pevent As FadePaintEventArgs, Mstatus As MouseStatusType) Implements IFadeRender.DrawCheckBoxImage

    End Sub

    ''' <summary>
    ''' No Return statement, so the result is Nothing. Any caller that builds its paint pass from
    ''' this value gets no FadePaintEventArgs to draw with.
    ''' </summary>
    Public Function GetPaintEventArg(Pevent As System.Windows.Forms.PaintEventArgs, MStatus As MouseStatusType) As FadePaintEventArgs Implements IFadeRender.GetPaintEventArg

    End Function

End Class

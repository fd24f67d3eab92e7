''' <summary>
''' Contract for a renderer that draws a faded control's parts for a given MouseStatusType: image
''' (in normal and horizontal form), text, text with a cursor position, checkbox image and watermark
''' text. GetPaintEventArg returns the FadePaintEventArgs that the text and checkbox methods take,
''' built from a standard PaintEventArgs and a mouse state. FadeSetting exposes the renderer's
''' FadedApperance.
''' </summary>
Public Interface IFadeRender

    Sub DrawImage(ByVal pevent As System.Windows.Forms.PaintEventArgs, ByVal Mstatus As MouseStatusType)
    Sub DrawImageHorizontal(ByVal pevent As System.Windows.Forms.PaintEventArgs, ByVal Mstatus As MouseStatusType)
    Sub DrawText(ByVal pevent As FadePaintEventArgs, ByVal MStatus As MouseStatusType)
    Sub DrawTextWithCursor(ByVal Ctl As Control, ByVal e As FadePaintEventArgs, ByVal Mstatus As MouseStatusType, ByVal UseCompatibletextRendering As Boolean, ByVal UseMnemonic As Boolean, ByVal CrLoc As Integer)
    Sub DrawCheckBoxImage(ByVal pevent As FadePaintEventArgs, ByVal Mstatus As MouseStatusType)
    Sub DrawWaterMarkText(ByVal Ctl As IFadeControl, ByVal e As FadePaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal UseCompatibleTextRendering As Boolean, ByVal Enabled As Boolean)
    Function GetPaintEventArg(ByVal Pevent As System.Windows.Forms.PaintEventArgs, ByVal MStatus As MouseStatusType) As FadePaintEventArgs
    ReadOnly Property FadeSetting() As FadedApperance

End Interface

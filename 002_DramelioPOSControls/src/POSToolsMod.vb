Module POSToolsMod
    Public Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Long, ByVal uParam As Long, ByVal lpvParam As Long, ByVal fuWinIni As Long) As Long

    ''' <summary>
    ''' Changes a system-wide setting through user32, not just this application's state.
    ''' </summary>
    Public Sub DisableCtrlAltDelete(ByVal bDisabled As Boolean)
        Dim c As Long = SystemParametersInfo(97, bDisabled, CStr(1), 0)
    End Sub
End Module

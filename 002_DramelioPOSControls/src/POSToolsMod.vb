''' <summary>
''' Declares the user32 SystemParametersInfo API and wraps one fixed-action call that takes a
''' Boolean flag.
''' </summary>
Module POSToolsMod
    Public Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As Integer, ByVal fuWinIni As Integer) As Integer

    Public Sub DisableCtrlAltDelete(ByVal bDisabled As Boolean)
        ' VB converts True to -1 and False to 0 for the Integer uParam.
        Dim c As Long = SystemParametersInfo(97, bDisabled, 0, 0)
    End Sub
End Module

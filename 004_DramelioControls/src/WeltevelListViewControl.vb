' Pairs a control with a column index, defaulting to Nothing and 0.
Imports Microsoft.VisualBasic
Public Class WeltevelListViewControl
    Public Ctl As Windows.Forms.Control = Nothing
    Public ColID As Integer = 0
End Class

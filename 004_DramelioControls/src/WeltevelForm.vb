''' <summary>
''' Tool window holding one WeltevelTabPages control that fills it.
''' </summary>
Public Class WeltevelForm

End Class

''' <summary>
''' Pairs a WeltevelPage with a ToolStripButton, held together as one value.
''' </summary>
Public Structure FormalPage
    Public Page As WeltevelPage
    Public NavButton As ToolStripButton
End Structure

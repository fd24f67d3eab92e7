' Holds the layout of one printed grid column: its width, character count, header text, a start
' and end position, and a horizontal alignment. Each constructor fills only some fields, and the
' rest keep their default of zero or Nothing. Because this is a value type, changing the width of
' a copy leaves the original unchanged.
Imports Dramelio.Templates

Public Structure GADataGridPrinterColumn
    Dim width As Single
    Dim chrCnt As Integer
    Dim Header As String
    Dim StartAt As Integer
    Dim endAt As Integer
    Dim align As HorizontalPrintAlignment
    ''' <summary>
    ''' Initializes a new instance of the GADataGridPrinterColumn structure.
    ''' </summary>
    ''' <param name="Wid">Specify Width for Column</param>
    ''' <param name="clnCount">Specify Length for column by Character</param>
    ''' <param name="Head">Column Text</param>
    ''' <param name="align">Text Alignment</param>
    Public Sub New(ByVal Wid As Single, ByVal clnCount As Integer, ByVal Head As String, ByVal align As HorizontalPrintAlignment)
        Me.width = Wid
        Me.Header = Head
        Me.align = align
        Me.chrCnt = clnCount
    End Sub
    Public Sub New(ByVal Wid As Single, ByVal Head As String, ByVal align As HorizontalPrintAlignment)
        Me.width = Wid
        Me.Header = Head
        Me.align = align
    End Sub
    ''' <summary>
    ''' Only this constructor sets StartAt and endAt, and it always aligns the column to the left.
    ''' </summary>
    Public Sub New(ByVal Wid As Single, ByVal Head As String, ByVal StartAt As Integer, ByVal endAt As Integer)
        Me.width = Wid
        Me.Header = Head
        Me.StartAt = StartAt
        Me.endAt = endAt
        Me.align = HorizontalPrintAlignment.Left
    End Sub

    Public Sub New(ByVal Wid As Single, ByVal Head As String)
        Me.width = Wid
        Me.Header = Head
        Me.align = HorizontalPrintAlignment.Left
    End Sub
    ''' <summary>
    ''' Adds to the current width, so 50.5 plus 10 gives 60.5.
    ''' </summary>
    Public Sub AddToWidth(ByVal Value As Integer)
        width += Value
    End Sub


    ''' <summary>
    ''' Replaces the width with a whole number, so no fractional width can be set here.
    ''' </summary>
    Public Sub SetWidth(ByVal Value As Integer)
        width = Value
    End Sub
End Structure

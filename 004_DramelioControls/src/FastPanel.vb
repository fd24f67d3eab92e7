' Shows a bordered label, Lbl, over a gray backing panel, pnl, on top of the TipHowver base, and
' forwards Text and Font to the label. Resize and invalidation keep BoxHeight, BoxWidth and pnl
' sized from the label and from the control's height.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
<System.Drawing.ToolboxBitmap(GetType(FastPanel), "FastPanel")> <CLSCompliant(True)> _
Partial Public Class FastPanel
    Inherits TipHowver
    Private HvwPanel As Panel

    ''' <summary>
    ''' Reads and writes the label's text rather than the control's own Text.
    ''' </summary>
    <Browsable(True)> Public Overloads Property Text() As String
        Get
            Return Lbl.Text
        End Get
        Set(ByVal value As String)
            Lbl.Text = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        BoxVisible = False
        Me.ActiveControl = Lbl
        Me.TipOrentation = Orientation.Horizontal

        '
        ' Add control to this control collection(TitlePanel)
        ' Set here property for this controls
        '
        Me.Controls.Add(Lbl)
        Me.Controls.Add(pnl)
        Lbl.Top = 0
        Lbl.Left = 0
        Lbl.BorderStyle = BorderStyle.FixedSingle
        ' The starting box width is the label's client width plus 8, and each later invalidation
        ' resets it to plus 5. A 60-pixel label therefore gives 68 and then 65.
        Me.BoxWidth = Lbl.ClientSize.Width + 8
        HowveredHeight = 400
        HowveredWidth = 100
    End Sub

    Public Overloads Property Font() As Font
        Get
            Return Lbl.Font
        End Get
        Set(ByVal val As Font)
            Lbl.Font = val
        End Set
    End Property

    Private Sub FastPanel_Invalidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        BoxWidth = Lbl.ClientSize.Width + 5
    End Sub

    Private Sub FastPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        BoxHeight = Me.Height
        ' pnl spans the full height at the left edge and is 3 pixels wider than the label.
        ' Bringing pnl forward and then Lbl leaves the label on top.
        pnl.Width = Lbl.Width + 3
        pnl.Top = 0
        pnl.Height = Me.Height
        pnl.Left = 0
        pnl.BackColor = Color.Gainsboro
        pnl.BringToFront()
        Lbl.BringToFront()
    End Sub

End Class

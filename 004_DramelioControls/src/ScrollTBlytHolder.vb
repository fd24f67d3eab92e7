' Wraps one inner scBaseTableLayout as a single container, passing the paging, orientation and
' button settings straight through to it. The constructor stores the owning ScrollTBlyt before
' creating the inner panel, because the panel is built around that owner. The holder re-raises the
' panel's scroll and button-validation events under its own name. Callers move the content with
' the Move methods and add or clear children through the holder instead of reaching into the
' panel.
Imports System.Windows.Forms

Public Class ScrollTBlytHolder

    Friend WithEvents pnl As scBaseTableLayout
    Dim m_Isvertical As Boolean = False

    <System.ComponentModel.DefaultValue(False)> _
    Public Property IsVertical() As Boolean
        Get
            Return m_Isvertical
        End Get
        Set(ByVal Value As Boolean)
            Try
                ' Returning early when the value is unchanged means the panel is only repositioned
                ' on a real orientation switch.
                If m_Isvertical = Value Then Exit Property
                m_Isvertical = Value
                pnl.m_IsVertical = Value
                ' After switching orientation, the content goes back to the origin so that an
                ' offset from the old axis does not carry over.
                pnl.Top = 0
                pnl.Left = 0
            Catch ex As Exception
                ' This handler only runs when Value differed from the stored flag, so setting it
                ' to Not Value restores the earlier orientation.
                m_Isvertical = Not Value
            End Try
        End Set
    End Property

    Public Sub ClearControls()
        pnl.ClearControls()
    End Sub

    Public Sub AddControl(ByVal ctl As Control)
        pnl.Controls.Add(ctl)
    End Sub

    <System.ComponentModel.DefaultValue(False)> _
    Public Property EnableSmoothScroll() As Boolean
        Get
            Return pnl.EnableSmoothScroll
        End Get
        Set(ByVal Value As Boolean)
            pnl.EnableSmoothScroll = Value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Size), "")> _
    Public Property ButtonSize() As Size
        Get
            Return pnl.ButtonSize
        End Get
        Set(ByVal Value As Size)
            pnl.ButtonSize = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ControlsPanel() As scBaseTableLayout
        Get
            Return pnl
        End Get
    End Property

    Public Sub MoveRight()
        pnl.MoveRight()
    End Sub

    Public Sub MoveLeft()
        pnl.MoveLeft()
    End Sub

    <System.ComponentModel.DefaultValue(False)> _
    Public Property MoveByPage() As Boolean
        Get
            Return pnl.MoveByPage
        End Get
        Set(ByVal Value As Boolean)
            pnl.MoveByPage = Value
        End Set
    End Property

    Public Sub MoveFirst()
        pnl.MoveFirst()
    End Sub

    Public Sub New(ByVal prt As ScrollTBlyt)
        MyBase.new()
        ' MainTbl must be set before NewInstance, which passes it to the inner panel's
        ' constructor.
        MainTbl = prt
        InitializeComponent()
        NewInstance()
        ' These lines replace the placeholder location and size set in NewInstance, so the panel
        ' starts at the origin and fills the holder's current size.
        pnl.Top = 0
        pnl.Left = 0
        pnl.Width = Width
        pnl.Height = Height
    End Sub

    Private Sub NewInstance()
        pnl = New scBaseTableLayout(MainTbl)
        pnl.AutoSize = False
        pnl.ButtonSize = New System.Drawing.Size(0, 0)
        pnl.Location = New System.Drawing.Point(3, 3)
        pnl.Name = "pnl"
        pnl.Size = New System.Drawing.Size(446, 377)
        pnl.TabIndex = 0
        ' Until this method runs, pnl is Nothing, and it runs only after InitializeComponent.
        Controls.Add(pnl)
    End Sub

    Friend WithEvents MainTbl As ScrollTBlyt


    Public Sub SuspendLayout()
        MyBase.SuspendLayout()
        ' The inner panel does not exist yet during InitializeComponent, so calls made before
        ' NewInstance affect only the holder.
        If pnl Is Nothing Then Exit Sub
        pnl.SuspendLayout()
    End Sub
    Public Event ValidateScrollButtons(ByVal sender As Object, ByVal e As EventArgs)
    Public Sub ResumeLayout()
        MyBase.ResumeLayout()
        If pnl Is Nothing Then Exit Sub
        pnl.ResumeLayout()
    End Sub
    Public Sub ResumeLayout(ByVal performLayout As Boolean)
        MyBase.ResumeLayout(performLayout)
        If pnl Is Nothing Then Exit Sub
        pnl.ResumeLayout(performLayout)
    End Sub

    Private Sub ScrollTablelLaoutHolder_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.SizeChanged
    End Sub
    Public Event ScrollChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The pos argument is dropped, so subscribers to the holder's event get only the sender and
    ''' the event args.
    ''' </summary>
    Private Sub pnl_ScrollChanged(ByVal sender As Object, ByVal e As System.EventArgs, ByVal pos As Double) Handles pnl.ScrollChanged
        RaiseEvent ScrollChanged(sender, e)
    End Sub

    Private Sub pnl_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnl.SizeChanged
    End Sub

    Private Sub pnl_ValidateScrollButtons(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnl.ValidateScrollButtons
        RaiseEvent ValidateScrollButtons(sender, e)
    End Sub
End Class

''' <summary>
''' Pop-up list form that PosMe sizes to its content and places at the mouse cursor, pulled back
''' inside the screen working area where it would overflow. Height is the first row's height times
''' the item count plus 30, so 10 rows of 17 px give 200, capped at the working-area height less 30;
''' with no items it stays 0. Width is the sum of the content-fitted columns, each widened by 4,
''' plus 10. DWidth and DHieght keep both so Activated and VisibleChanged can reapply them. Showing
''' the form starts MouseLocator1 on it, and hiding stops it; its MouseLeaveControl event or Escape
''' hides the form.
''' </summary>
Public Class frmWeltevelLVHov
    Public Assigned As Boolean = False
    Private DWidth As Integer = 0
    Private DHieght As Integer = 0


    Private Sub frmWeltevelLVHov_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = DWidth
        Me.Height = DHieght
    End Sub

    Private Sub frmWeltevelLVHov_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Hide()
    End Sub

    Private Sub frmWeltevelLVHov_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MouseLocator1.Control = Me
    End Sub

    Public Sub PosMe()
        Dim DHeight As Integer
        Me.Hide()
        If WeltevelListView1.Items.Count > 0 Then
            Dim Rec As Rectangle = WeltevelListView1.Items(0).Bounds
            DHeight = (Rec.Height * WeltevelListView1.Items.Count) + 30
        End If
        If DHeight >= My.Computer.Screen.WorkingArea.Height Then DHeight = My.Computer.Screen.WorkingArea.Height - 30
        Me.Height = DHeight
        DHieght = DHeight

        DWidth = 0

        For Each Cl As ColumnHeader In WeltevelListView1.Columns
            Cl.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            Cl.Width += 4
            DWidth += Cl.Width
        Next
        DWidth += 10
        Me.Size = New Size(DWidth, DHieght)
        If DWidth > My.Computer.Screen.WorkingArea.Width Then DWidth = My.Computer.Screen.WorkingArea.Width - 30
        Me.Width = DWidth
        Dim Myloc As Point = System.Windows.Forms.Cursor.Position
        If Me.Width + Myloc.X > My.Computer.Screen.WorkingArea.Width Then
            Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width
        Else
            Me.Left = Myloc.X
        End If
        If Me.Height + Myloc.Y > My.Computer.Screen.WorkingArea.Height Then
            Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height
        Else
            Me.Top = Myloc.Y
        End If
        WeltevelListView1.Invalidate()
        Me.Show()
    End Sub

    Private Sub frmWeltevelLVHov_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Me.Width = DWidth
        If (Me.Visible = True) Then
            MouseLocator1.Start()
            Me.Width = DWidth
            Me.Height = DHieght
            Dim Myloc As Point = System.Windows.Forms.Cursor.Position
            If Me.Width + Myloc.X > My.Computer.Screen.WorkingArea.Width Then
                Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width
            Else
                Me.Left = Myloc.X
            End If
            If Me.Height + Myloc.Y > My.Computer.Screen.WorkingArea.Height Then
                Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height
            Else
                Me.Top = Myloc.Y
            End If
        Else
            MouseLocator1.Stopx()
        End If
    End Sub

    Private Sub MouseLocator1_Action(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseLocator1.Action

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub MouseLocator1_MouseLeaveControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseLocator1.MouseLeaveControl
        Me.Hide()
    End Sub
End Class

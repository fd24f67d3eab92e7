''' <summary>
''' A popup form that copies a parent ListBox's items, as strings, into its own list lst and appears
''' at the cursor. ParentLst must be set before PosMe is called. PosMe hides the form, refills lst
''' and adds up the item heights; if the total reaches the working-area height it is capped at that
''' height minus 30. It then stores a size of the widest measured text plus 101 and the height plus
''' 100, which Activated applies, and places the window so it stays on screen. For example, 20 items
''' of height 13 give a height of 260, and Activated then sets it to 360. On Load the form gives
''' itself to ml, so leaving it hides it, and Escape also hides it.
''' </summary>
Public Class ListboxHov

    Public Assigned As Boolean = False
    Public ParentLst As ListBox
    Private DWidth As Integer = 0
    Private DHieght As Integer = 0

    Private Sub frmWeltevelLVHov_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Width = DWidth
        Me.Height = DHieght
    End Sub

    Private Sub frmWeltevelLVHov_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Hide()
        End If
    End Sub

    Private Sub frmWeltevelLVHov_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ml.Control = Me
    End Sub

    Public Sub PosMe()
        Me.Hide()
        Me.AutoSize = True

        Dim hei As Integer
        Dim wid As Integer = 0
        Dim t As Integer = 0
        lst.Items.Clear()
        For t = 0 To ParentLst.Items.Count - 1
            lst.Items.Add(ParentLst.Items.Item(t).ToString)
            hei = hei + lst.ItemHeight
            wid = Math.Max(wid, TextRenderer.MeasureText(ParentLst.Items.Item(t).ToString, lst.Font).Width)
        Next
        If hei >= My.Computer.Screen.WorkingArea.Height Then
            hei = My.Computer.Screen.WorkingArea.Height - 30
        End If
        Me.Height = hei
        DHieght = hei + 100
        DWidth = wid

        DWidth = DWidth + 101
        If DWidth > My.Computer.Screen.WorkingArea.Width Then
            DWidth = My.Computer.Screen.WorkingArea.Width - 30
        End If

        Dim c As Point = Cursor.Position
        If (Me.Width + c.X) > My.Computer.Screen.WorkingArea.Width Then
            Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width
        Else
            Me.Left = c.X
        End If
        If (Me.Height + c.Y) > My.Computer.Screen.WorkingArea.Height Then
            Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height
        Else
            Me.Top = c.Y
        End If

        Me.Show()
    End Sub

    Private Sub ml_MouseLeaveControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ml.MouseLeaveControl
        Me.Hide()

    End Sub
End Class

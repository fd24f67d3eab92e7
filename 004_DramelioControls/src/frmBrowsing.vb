''' <summary>
''' Shows the pages in GALL as a stack of picture cards, cycles them with the Right key and opens
''' the front one when Ctrl is released. LoadList builds one card per page and lays them out. Right
''' starts three timers that run as a chain: TmrMoveFront slides the front card off to the right,
''' TmrIncSize then grows the remaining cards, and TmrSendBack puts the slid card at the back. GALL
''' must be set before LoadList or a key press.
''' </summary>
Public Class frmBrowsing
    Public GALL As WeltevelTabPages
    ''' <summary>
    ''' Stops LoadList from starting again while it is rebuilding.
    ''' </summary>
    Private Wait As Boolean = False
    Public I As Integer
    Public Act As Control

    ''' <summary>
    ''' Bounds of the front card, saved when Right is pressed; TmrIncSize grows cards until the next
    ''' card passes them.
    ''' </summary>
    Public MW As Integer = 0
    Public ML As Integer = 0
    Public MT As Integer = 0
    Public MH As Integer = 0
    Public NW As Integer = 0
    Public NL As Integer = 0
    Public NT As Integer = 0
    Public NH As Integer = 0

    ''' <summary>
    ''' C is the card being cycled out; Cx is the card after it in child order, which becomes the
    ''' new front card.
    ''' </summary>
    Private C, Cx As Control
    Private NextCont As Boolean = True
    Private InMove As Boolean = False
    Private InIncSize As Boolean = False
    Private InSending As Boolean = False

    Public Sub LoadList()
        If Wait Then Exit Sub
        Wait = True
        Me.Controls.Clear()
        For Each a As WeltevelPage In GALL.Pages.Pages
            Dim ctr As Panel = New Panel
            ctr.BackgroundImage = a.NavBtn.Image
            ctr.BorderStyle = BorderStyle.Fixed3D

            ctr.BackgroundImageLayout = ImageLayout.Stretch
            ctr.ForeColor = Color.White
            ctr.BackColor = Color.LightBlue
            ctr.Visible = True
            ctr.Top = 0
            ctr.Left = 0
            ctr.Width = 150
            ctr.Height = 150
            ctr.Text = a.Text
            ' The Tag links the card to its page so KeyUp can click that page's NavBtn.
            ctr.Tag = a

            Dim L As Label = New Label
            L.Font = New Font("Tahoma", 9, FontStyle.Bold)
            L.Text = a.Text
            L.SendToBack()
            L.ForeColor = Color.Black
            ctr.Controls.Add(L)
            L.BringToFront()
            Me.Controls.Add(ctr)
            L.BackColor = Color.Transparent
            L.Dock = DockStyle.Fill
        Next
        '--------------------------------------------------------------
        Dim mSize As Double = 0
        Dim Org As Double = 0
        Dim CT As Double = 0
        Dim W As Double = 0
        ' Both offsets come to a quarter of the form. With an 800 by 600 form, the first card is
        ' 110 by 100 at left 200, top 150, and the second is 80 by 80 at 180, 130. The first card
        ' added is frontmost, so it is the largest, and each card behind it is smaller and shifted
        ' up and left.
        Org = (Me.Width / 2) - (Me.Width / 4)
        W = (Me.Height / 2) - (Me.Height / 4)
        mSize = 110
        CT = 100
        For Each a As Control In Me.Controls
            a.Width = mSize
            a.Height = CT
            a.Top = W
            a.Left = Org
            mSize = mSize - 30
            Org -= 20
            W -= 20
            CT -= 20
        Next
        Wait = False
    End Sub

    Private Sub WeltevelTabPages_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Releasing Ctrl opens the page of Act and stops all the animation.
        If e.KeyCode = Keys.ControlKey Then
            For Each a As WeltevelPage In GALL.Pages.Pages
                If Act Is Nothing Then Exit For
                If a Is Act.Tag Then
                    a.NavBtn.PerformClick()
                End If
            Next
            TmrMoveFront.Enabled = False
            TmrSendBack.Enabled = False
            tmrNext.Enabled = False
            TmrIncSize.Enabled = False

            GlobalFunctions.FBrowse.Hide()
        End If
        If e.KeyCode = Keys.Right Then
            ' Takes the first card in child order that has not been slid past the right edge.
            For Each C In Me.Controls
                If C.Left < Me.Width Then
                    Exit For
                End If
            Next
            MW = C.Width
            ML = C.Left
            MT = C.Top
            MH = C.Height

            NextCont = False
            TmrMoveFront.Enabled = True
            TmrIncSize.Enabled = True
            TmrSendBack.Enabled = True
        End If

    End Sub

    Private Sub TmrMoveFront_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrMoveFront.Tick
        C.Left += 20
        NextCont = True

        On Error Resume Next
        I = Me.Controls.GetChildIndex(C) + 1
        ' Cx is only replaced when a card exists after C.
        If Not I > Me.Controls.Count - 1 Then Cx = Me.Controls.Item(I)

        If C.Left > Me.Width Then
            TmrMoveFront.Enabled = False
        End If
    End Sub


    Private Sub TmrIncSize_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrIncSize.Tick
        If TmrMoveFront.Enabled = True Then Exit Sub
        If Cx Is Nothing Then
            TmrIncSize.Enabled = False
            Exit Sub
        End If
        Act = Cx
        ' The check runs before growing, so a card can end a little larger: 80 by 80 against a
        ' saved 110 by 100 grows to 88, 96 and 104, then stops.
        If MW >= Cx.Width And MH >= Cx.Height Then
            IncSize()
        Else
            TmrIncSize.Enabled = False
        End If
        Me.Refresh()
    End Sub
    Private Sub IncSize()
        For Each Co As Control In Me.Controls
            ' Cards already slid off the right edge are not grown.
            If Co.Left >= Me.Width Then Continue For
            Co.SuspendLayout()
            Co.Width += 8
            Co.Height += 8
            Co.Top += 7
            Co.Left += 8
            Co.ResumeLayout()
        Next
    End Sub

    Private Sub TmrSendBack_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrSendBack.Tick
        If TmrMoveFront.Enabled Then Exit Sub
        If TmrIncSize.Enabled Then Exit Sub

        Dim M As Double = 0
        For Each Co As Control In Me.Controls
            If Co.Top < M Then M = Co.Top
        Next
        For Each Co As Control In Me.Controls
            If Co.Top = M Then Exit For
        Next
        ' This local Cx is the backmost card. It is read before C.SendToBack, so C is placed 20
        ' pixels above, left of and smaller than that card rather than relative to itself.
        Dim Cx As Control = Me.Controls(Me.Controls.Count - 1)
        C.SendToBack()
        C.Left = Cx.Left - 20
        C.Top = Cx.Top - 20
        C.Width = Cx.Width - 20
        C.Height = Cx.Height - 20
        TmrSendBack.Enabled = False
    End Sub

    Private Sub frmBrowsing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class

' A DataGridView subclass that moves the selection one row at a time, either from code through
' MoveDown and MoveUp or from an optional two-button strip docked along the grid's bottom edge.
' The strip is built once, on a mouse entry into the grid, and only when ShowUpDownArrow is set,
' the grid is visible and on a form, and the rows overflow the display area. The buttons' click
' handlers call the same move methods. Their mouse enter and leave handlers set flags that the
' grid's MouseLeave handler checks.
Imports System.ComponentModel
Imports Dramelio.Controls
Imports Dramelio.POS.UI.Forms

Public Class LightDataGrid
    Inherits DataGridView
    ''' <summary>
    ''' Double buffering reduces flicker while rows repaint during navigation.
    ''' </summary>
    Sub New()
        DoubleBuffered = True
        BackgroundColor = Color.White
    End Sub
    ''' <summary>
    ''' to move down with selected row
    ''' </summary>
    Public Sub MoveDown()
        Try
            If Rows.Count = 0 Then Return
            ' With rows but no selection, MoveDown only selects the last row and leaves
            ' CurrentCell unchanged.
            If SelectedRows.Count = 0 Then
                Rows(Rows.Count - 1).Selected = True
                Return
            End If
            Dim frstSelectedIndx As Integer
            frstSelectedIndx = CurrentRow.Index
            ' The current row is already the last one, so there is nothing below it.
            If frstSelectedIndx = RowCount - 1 Then Return
            ' Moving the current cell to the first visible column of the next visible row makes that row current.
            Dim nextIndx As Integer = Rows.GetNextRow(frstSelectedIndx, DataGridViewElementStates.Visible)
            Dim firstCol As DataGridViewColumn = Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            ' GetNextRow returns -1 when no visible row follows, for example when the current row
            ' is 4 and rows 5 to 7 are hidden.
            If nextIndx = -1 OrElse firstCol Is Nothing Then Return
            CurrentCell = Rows(nextIndx).Cells(firstCol.Index)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' to move up with selected row
    ''' </summary>
    Public Sub MoveUp()
        Try
            If Rows.Count = 0 Then Return
            ' After this, the selected row is row 0, so the loop below finds index 0 and returns
            ' without moving.
            If SelectedRows.Count = 0 Then
                Rows(0).Selected = True
            End If
            Dim r As Integer
            ' Only the first selected row is handled, because the loop exits after one pass.
            For i As Integer = 0 To SelectedRows.Count
                r = SelectedRows(i).Index
                ' Row 0 has nothing above it, so the selection stays.
                If r = 0 Then Return
                r -= 1
                SelectedRows(i).Selected = False
                Rows(r).Selected = True
                ' A hidden target row still becomes selected, but CurrentCell moves only when the
                ' row is visible, to its first visible cell.
                If Rows(r).Visible Then
                    For c As Integer = 0 To Rows(r).Cells.Count - 1
                        If Rows(r).Cells(c).Visible Then
                            CurrentCell = Rows(r).Cells(c)
                            Exit For
                        End If
                    Next
                End If
                Exit For
            Next

        Catch ex As Exception

        End Try
    End Sub
#Region "Moving arrows"
    Private m_ShowUpDownArrow As Boolean
    <DefaultValue(False)> _
    Property ShowUpDownArrow() As Boolean
        Get
            Return m_ShowUpDownArrow
        End Get
        Set(ByVal value As Boolean)
            m_ShowUpDownArrow = value
        End Set
    End Property

    ''' <summary>
    ''' Holds both arrow buttons; it exists from construction but is filled only by Generate.
    ''' </summary>
    Dim pnl As New TableLayoutPanel
    Dim suspendHidingDown As Boolean = False
    Dim suspendHidingUp As Boolean = False
    Dim suspendHiding As Boolean = False
    ''' <summary>
    ''' Every mouse entry re-evaluates whether the arrows should appear.
    ''' </summary>
    Private Sub GaDataGrid_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        suspendHiding = True
        ShowUpdownArrows()
    End Sub
    Private Sub GaDataGrid_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' While the pointer is over either arrow button, the leave is ignored.
        If suspendHidingDown Or suspendHidingUp Then Return
        suspendHiding = False
    End Sub
    Private Sub ChangeButtnsVisb(ByVal newValue As Boolean)
        pnl.Visible = newValue
    End Sub
    Private Sub ShowUpdownArrows()
        If ShowUpDownArrow = False Then ChangeButtnsVisb(False) : Return
        If Me.Visible = False Then ChangeButtnsVisb(False) : Return
        'no need to show the buttons if tall
        If Me.FindForm Is Nothing Then Return
        ' The estimate uses the template height, not each row's actual height: 10 rows of 22
        ' pixels give 220, less than a 300-pixel display, so the strip is hidden.
        If (Rows.Count * RowTemplate.Height) < DisplayRectangle.Height Then ChangeButtnsVisb(False) : Return
        ChangeButtnsVisb(True)
        Try
            ' After the first build, Generate returns at once, so later calls only restore the
            ' images and visibility.
            Generate()
            pnl.BringToFront()
            btnUp.Image = My.Resources.Arrow_Up
            btnDo.Image = My.Resources.Arrow_Down
            pnl.Visible = True
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub Generate()
        If Me.IsDisposed = True Then Return
        If buttonsBuilt = True Then Return
        btnUp = New gButton
        btnDo = New gButton
        btnDo.RenderType = ButtonRenderType.UltraThin
        btnUp.RenderType = ButtonRenderType.UltraThin
        btnDo.Parameters.ColorStyle = FadedColorStyle.Office2010Style
        btnUp.Parameters.ColorStyle = btnDo.Parameters.ColorStyle
        btnDo.Width = 40
        btnUp.Width = btnDo.Width
        btnDo.Height = 30
        btnUp.Height = btnDo.Height
        btnDo.FlatStyle = FlatStyle.Flat
        btnUp.FlatStyle = btnDo.FlatStyle

        AddHandler btnUp.MouseEnter, AddressOf btnMoveUp_MouseEnter
        AddHandler btnUp.MouseLeave, AddressOf btnMoveUp_MouseLeave
        AddHandler btnDo.MouseEnter, AddressOf btnMoveDown_MouseEnter
        AddHandler btnDo.MouseLeave, AddressOf btnMoveDown_MouseLeave
        ' The strip is 80 by 30 pixels. Bottom docking then stretches its width to the grid's
        ' width.
        pnl.Size = New Size(btnDo.Width * 2, btnDo.Height)
        pnl.Dock = DockStyle.Bottom
        pnl.ColumnCount = 2
        pnl.RowCount = 1
        ' The down button goes in the left column and the up button in the right, each taking half
        ' the width.
        pnl.Controls.Add(btnDo, 0, 0)
        pnl.Controls.Add(btnUp, 1, 0)
        pnl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        pnl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        ' Making the grid the parent draws the strip over the grid's bottom area.
        pnl.Parent = Me
        btnDo.Dock = DockStyle.Fill
        btnUp.Dock = DockStyle.Fill

        btnUp.Image = My.Resources.Arrow_Up
        btnDo.Image = My.Resources.Arrow_Down
        buttonsBuilt = True


    End Sub
    Dim buttonsBuilt As Boolean = False
    Friend WithEvents btnDo As gButton
    Private Sub btnDo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDo.Click
        MoveDown()
    End Sub

    Private Sub btnMoveDown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDo.MouseEnter

        suspendHidingDown = True
    End Sub

    Private Sub btnMoveDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDo.MouseLeave

        suspendHidingDown = False
    End Sub

    Friend WithEvents btnUp As gButton
    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        MoveUp()
    End Sub
    Private Sub btnMoveUp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.MouseEnter

        suspendHidingUp = True
    End Sub

    Private Sub btnMoveUp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.MouseLeave

        suspendHidingUp = False
    End Sub

#End Region
End Class

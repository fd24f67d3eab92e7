' Lays out a pair of arrow buttons in a table and, on each click, moves the current row of
' POSDataGrid and steps the inherited CurrentValue by one. The constructor creates and styles both
' buttons, then calls RedrawTable. Every change of IsVertical or IsImageVertical also calls
' RedrawTable, which rebuilds the rows, columns, cell placement, margins and arrow images from the
' two flags. IsVertical chooses side-by-side or stacked cells, while IsImageVertical separately
' chooses up/down or right/left arrows, so a stacked pair can still show horizontal arrows.
' btnMoveUp raises CurrentValue and btnMoveDown lowers it.
Public Partial Class POSHScroll
    Inherits POSBaseScroll

    ''' <summary>
    ''' Backing fields for the two layout flags; both start False, matching their DefaultValue
    ''' attributes, so a new control is horizontal with right and left arrows.
    ''' </summary>
    Private m_IsVertical As Boolean
    Private m_IsImageVertical As Boolean


    Public Sub New()
        MyBase.New
        Try
            ' Layout stays suspended until the Finally block, so styling and placing the buttons
            ' leads to a single layout pass, and ResumeLayout runs even if a step throws.
            SuspendLayout()

            Me.btnMoveUp = New Dramelio.POS.UI.POSButton
            Me.btnMoveDown = New Dramelio.POS.UI.POSButton

            ' Starts with the horizontal table: two 50% columns in a single full-height row,
            ' btnMoveUp on the right in column 1 and btnMoveDown on the left in column 0.
            MyBase.ColumnCount = 2
            MyBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            MyBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            MyBase.RowCount = 1
            MyBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))

            Me.Controls.Add(btnMoveUp, 1, 0)
            Me.Controls.Add(btnMoveDown, 0, 0)

            Me.btnMoveUp.AutoSize = True
            Me.btnMoveUp.BackColor = System.Drawing.Color.AliceBlue
            Me.btnMoveUp.Dock = System.Windows.Forms.DockStyle.Fill
            Me.btnMoveUp.FadeApperance.BackColor = System.Drawing.Color.AliceBlue
            Me.btnMoveUp.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
            Me.btnMoveUp.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.AliceBlue
            Me.btnMoveUp.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.AliceBlue
            Me.btnMoveUp.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.btnMoveUp.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
            Me.btnMoveUp.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
            Me.btnMoveUp.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnMoveUp.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
            Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.btnMoveUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnMoveUp.ForeColor = System.Drawing.SystemColors.ControlText
            Me.btnMoveUp.Location = New System.Drawing.Point(413, 0)
            Me.btnMoveUp.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
            Me.btnMoveUp.Name = "btnMoveUp"
            Me.btnMoveUp.TabIndex = 6
            ' The right arrow here and the left arrow on btnMoveDown match what RedrawTable
            ' applies while IsImageVertical is False.
            Me.btnMoveUp.Image = My.Resources.Arrow_Right

            Me.btnMoveDown.Image = My.Resources.Arrow_Left

            Me.btnMoveDown.AutoSize = True
            Me.btnMoveDown.BackColor = System.Drawing.Color.AliceBlue
            Me.btnMoveDown.Dock = System.Windows.Forms.DockStyle.Fill
            Me.btnMoveDown.FadeApperance.BackColor = System.Drawing.Color.AliceBlue
            Me.btnMoveDown.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
            Me.btnMoveDown.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.AliceBlue
            Me.btnMoveDown.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.btnMoveDown.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
            Me.btnMoveDown.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
            Me.btnMoveDown.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnMoveDown.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
            Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.btnMoveDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnMoveDown.ForeColor = System.Drawing.SystemColors.ControlText
            Me.btnMoveDown.Location = New System.Drawing.Point(361, 0)
            ' A left margin of 3, against 1 on btnMoveUp, leaves a wider gap at the control's left
            ' edge; RedrawTable restores these same values in horizontal mode.
            Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(3, 0, 1, 0)
            Me.btnMoveDown.Name = "btnMoveDown"
            Me.btnMoveDown.TabIndex = 5

            ' Both flags are still False here, so the redraw rebuilds the horizontal layout from
            ' the flags, and a new control ends up the same as one later switched back to False.
            RedrawTable()

        Catch ex As System.Exception
        Finally
            ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Setting the value redraws at once, even when it is unchanged; True stacks the buttons in one
    ''' column, False puts them side by side.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> Public Property IsVertical As Boolean
        Get
            Return m_IsVertical
        End Get
        Set(value As Boolean)
            m_IsVertical = value
            RedrawTable()
        End Set
    End Property
    ''' <summary>
    ''' Only decides the arrow images; the cell arrangement follows IsVertical alone.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> Public Property IsImageVertical As Boolean
        Get
            Return m_IsImageVertical
        End Get
        Set(value As Boolean)
            m_IsImageVertical = value
            RedrawTable()
        End Set
    End Property

#Region " Private Methods "

    ''' <summary>
    ''' Rebuilds the whole table from IsVertical and IsImageVertical each time, so the result
    ''' depends only on the current flags, not on the order in which they were set.
    ''' </summary>
    Private Sub RedrawTable()
        Try
            SuspendLayout()

            ' Styles are cleared first because the code below only adds them; without this each
            ' redraw would append more, e.g. two horizontal redraws would leave four column styles
            ' for two columns.
            MyBase.ColumnStyles.Clear()
            MyBase.RowStyles.Clear()

            If IsVertical Then

                ' Vertical: one 100% column and two 50% rows, btnMoveUp on top in row 0 and
                ' btnMoveDown below in row 1, each with a 1-pixel margin on every side.
                MyBase.ColumnCount = 1
                MyBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
                MyBase.RowCount = 2
                MyBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
                MyBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))

                ' Adding a button that is already in the table moves it to the given cell instead
                ' of adding a second copy.
                Me.Controls.Add(btnMoveUp, 0, 0)
                Me.Controls.Add(btnMoveDown, 0, 1)

                Me.btnMoveUp.Margin = New System.Windows.Forms.Padding(1)
                Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(1)

            Else

                ' Horizontal: the constructor's arrangement again, with btnMoveDown in the left
                ' column and the original margins.
                MyBase.ColumnCount = 2
                MyBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
                MyBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
                MyBase.RowCount = 1
                MyBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))

                Me.Controls.Add(btnMoveUp, 1, 0)
                Me.Controls.Add(btnMoveDown, 0, 0)

                Me.btnMoveUp.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
                Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(3, 0, 1, 0)

            End If

            ' Up/down arrows for True, right/left arrows for False, whatever the cell layout.
            If IsImageVertical Then
                If Me.btnMoveUp.Image IsNot My.Resources.Arrow_Up Then
                    Me.btnMoveUp.Image = My.Resources.Arrow_Up
                End If
                If Me.btnMoveDown.Image IsNot My.Resources.Arrow_Down Then
                    Me.btnMoveDown.Image = My.Resources.Arrow_Down
                End If
            Else
                If Me.btnMoveUp.Image IsNot My.Resources.Arrow_Right Then
                    Me.btnMoveUp.Image = My.Resources.Arrow_Right
                End If
                If Me.btnMoveDown.Image IsNot My.Resources.Arrow_Left Then
                    Me.btnMoveDown.Image = My.Resources.Arrow_Left
                End If
            End If


        Catch ex As System.Exception
        Finally
            ResumeLayout()
        End Try
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        ' The grid row moves first, then this control's value steps down by one, so Scrolling
        ' reports a move down as the row's.
        Dramelio.POS.UI.POSDataGrid.CurrentMoveDown()

        ' Down lowers and up raises CurrentValue, so from 5 one down click gives 4 and a following
        ' up click returns to 5.
        Me.CurrentValue -= 1
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        ' Called on the POSDataGrid type itself, since this control holds no grid reference, and
        ' run before CurrentValue changes, the same order as the down button.
        Dramelio.POS.UI.POSDataGrid.CurrentMoveUp()

        Me.CurrentValue += 1
    End Sub

#End Region

End Class

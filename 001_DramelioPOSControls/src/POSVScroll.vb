Public Partial Class POSVScroll
    Inherits POSBaseScroll

    ''' <summary>
    ''' Move-down goes in row 0 with the down arrow, and move-up in row 1 with the up arrow. This
    ''' control has no orientation switch.
    ''' </summary>
    Public Sub New()
        ' MyBase.New runs before the Try, so an exception from the base constructor is not caught
        ' here and happens before layout is suspended.
        MyBase.New
        Try
            ' Layout stays suspended while the table and buttons are built. The Finally always
            ' resumes it.
            SuspendLayout()

            ' Both buttons are created before any table step, because the Controls.Add calls and
            ' every property setting below dereference these two fields.
            Me.btnMoveUp = New Dramelio.POS.UI.POSButton
            Me.btnMoveDown = New Dramelio.POS.UI.POSButton

            ' The styles that follow give one column at 100 percent and two rows of equal percent,
            ' and both buttons are then placed in column 0.
            MyBase.ColumnCount = 2
            ' Percent rows are shared in proportion, so two equal values of 12.25285 split the
            ' height 50/50, just as 50 each would.
            MyBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.25285!))
            MyBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.25285!))
            MyBase.RowCount = 1
            MyBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))

            ' The arguments are column then row, so move-up lands in column 0, row 1 (bottom) and
            ' move-down in column 0, row 0 (top), putting the down arrow above the up arrow.
            Me.Controls.Add(btnMoveUp, 0, 1)
            Me.Controls.Add(btnMoveDown, 0, 0)

            Me.btnMoveUp.AutoSize = True
            Me.btnMoveUp.BackColor = System.Drawing.Color.AliceBlue
            Me.btnMoveUp.Dock = System.Windows.Forms.DockStyle.Fill
            ' The fade appearance repeats the plain AliceBlue back color and ControlText fore
            ' color, so the button face looks the same in that state; only the mouse-down fore
            ' color differs, set to white (255, 255, 255).
            Me.btnMoveUp.FadeApperance.BackColor = System.Drawing.Color.AliceBlue
            Me.btnMoveUp.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
            Me.btnMoveUp.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.AliceBlue
            Me.btnMoveUp.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.btnMoveUp.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
            Me.btnMoveUp.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
            Me.btnMoveUp.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnMoveUp.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
            Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.btnMoveUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnMoveUp.ForeColor = System.Drawing.SystemColors.ControlText
            Me.btnMoveUp.Image = My.Resources.Arrow_Up
            ' Dock Fill makes the table cell decide each button's real bounds, so this Location
            ' and Size only count until layout runs.
            Me.btnMoveUp.Location = New System.Drawing.Point(413, 0)
            ' The margin leaves 1 pixel free on each side of the cell. Move-down uses 3 on the
            ' left and 1 on the right, so in the same column its filled width is 2 pixels less
            ' than move-up's.
            Me.btnMoveUp.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
            ' A zero minimum size lets the buttons shrink with their cell on small screens.
            Me.btnMoveUp.MinimumSize = New System.Drawing.Size(0, 0)
            Me.btnMoveUp.Name = "btnMoveUp"
            Me.btnMoveUp.Padding = New System.Windows.Forms.Padding(0)
            Me.btnMoveUp.Size = New System.Drawing.Size(58, 49)
            ' Move-down has tab index 5 and move-up has 6, so keyboard focus reaches the top
            ' button first.
            Me.btnMoveUp.TabIndex = 6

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
            ' The arrow images must stay paired with the handlers. Swapping Arrow_Down and
            ' Arrow_Up here alone would make the picture disagree with what the click does.
            Me.btnMoveDown.Image = My.Resources.Arrow_Down
            Me.btnMoveDown.Location = New System.Drawing.Point(361, 0)
            Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(3, 0, 1, 0)
            Me.btnMoveDown.MinimumSize = New System.Drawing.Size(0, 0)
            Me.btnMoveDown.Name = "btnMoveDown"
            Me.btnMoveDown.Padding = New System.Windows.Forms.Padding(0)
            Me.btnMoveDown.Size = New System.Drawing.Size(50, 49)
            Me.btnMoveDown.TabIndex = 5
        Catch ex As System.Exception
        Finally
            ' ResumeLayout with no argument runs the pending layout at once, so the cells size the
            ' docked buttons as soon as construction ends.
            ResumeLayout()
        End Try
    End Sub

#Region " Private Methods "

    ''' <summary>
    ''' The grid call goes through the POSDataGrid type, not an instance. This control keeps no grid
    ''' reference and acts on whatever that shared member targets.
    ''' </summary>
    Private Sub btnMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        ' Same order as in POSHScroll: move the grid row, then step CurrentValue by one to match.
        Dramelio.POS.UI.POSDataGrid.CurrentMoveDown()
        ' A down press lowers CurrentValue. For example, three presses starting from 10 set it to
        ' 9, then 8, then 7.
        Me.CurrentValue -= 1
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        Dramelio.POS.UI.POSDataGrid.CurrentMoveUp()
        ' This handler steps CurrentValue by +1, the mirror of the down handler's -1, so the two
        ' buttons change it by equal amounts in opposite directions.
        Me.CurrentValue += 1
    End Sub

#End Region

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReservationBook
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReservationBook))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnPrint = New Dramelio.POS.UI.POSButton
        Me.lblName = New Dramelio.Controls.gLabel
        Me.btnClose = New Dramelio.POS.UI.POSButton
        Me.btnNewReservation = New Dramelio.POS.UI.POSButton
        Me.flow = New Dramelio.Controls.ScrollTableLayout
        Me.txtDate = New Dramelio.POS.UI.DateScroller
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnPrint, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblName, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnNewReservation, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.flow, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDate, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(579, 432)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.LightGray
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrint.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.btnPrint.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnPrint.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnPrint.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.btnPrint.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnPrint.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Regular
        Me.btnPrint.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.FadeApperance.IsFaded = True
        Me.btnPrint.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnPrint.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.btnPrint.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnPrint.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPrint.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnPrint.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.AliceBlue
        Me.btnPrint.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrint.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(103, 0)
        Me.btnPrint.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Padding = New System.Windows.Forms.Padding(0)
        Me.btnPrint.Size = New System.Drawing.Size(69, 51)
        Me.btnPrint.TabIndex = 10
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.SlateGray
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblName.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.White
        Me.lblName.Location = New System.Drawing.Point(175, 0)
        Me.lblName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblName.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Padding = New System.Windows.Forms.Padding(0)
        Me.lblName.Size = New System.Drawing.Size(335, 51)
        Me.lblName.TabIndex = 9
        Me.lblName.Text = "      Reservation Book"
        Me.lblName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.LightGray
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.btnClose.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnClose.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnClose.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.btnClose.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnClose.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Regular
        Me.btnClose.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnClose.FadeApperance.IsFaded = True
        Me.btnClose.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnClose.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.btnClose.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnClose.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnClose.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnClose.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.AliceBlue
        Me.btnClose.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClose.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnClose.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(513, 0)
        Me.btnClose.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Padding = New System.Windows.Forms.Padding(0)
        Me.btnClose.Size = New System.Drawing.Size(63, 51)
        Me.btnClose.TabIndex = 2
        '
        'btnNewReservation
        '
        Me.btnNewReservation.BackColor = System.Drawing.Color.LightGray
        Me.btnNewReservation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNewReservation.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.btnNewReservation.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnNewReservation.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnNewReservation.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.btnNewReservation.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnNewReservation.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Regular
        Me.btnNewReservation.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnNewReservation.FadeApperance.IsFaded = True
        Me.btnNewReservation.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNewReservation.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.btnNewReservation.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnNewReservation.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewReservation.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnNewReservation.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.AliceBlue
        Me.btnNewReservation.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNewReservation.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewReservation.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnNewReservation.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewReservation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewReservation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewReservation.ForeColor = System.Drawing.Color.Black
        Me.btnNewReservation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNewReservation.Location = New System.Drawing.Point(3, 0)
        Me.btnNewReservation.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnNewReservation.Name = "btnNewReservation"
        Me.btnNewReservation.Padding = New System.Windows.Forms.Padding(0)
        Me.btnNewReservation.Size = New System.Drawing.Size(94, 51)
        Me.btnNewReservation.TabIndex = 1
        Me.btnNewReservation.Text = "New "
        '
        'flow
        '
        Me.flow.ColumnCount = 4
        Me.TableLayoutPanel1.SetColumnSpan(Me.flow, 5)
        Me.flow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flow.IsDocked = False
        Me.flow.Location = New System.Drawing.Point(4, 109)
        Me.flow.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.flow.Name = "flow"
        Me.flow.ShowAlphabetBar = False
        Me.flow.ShowMoveButtons = True
        Me.flow.Size = New System.Drawing.Size(571, 294)
        Me.flow.TabIndex = 3
        '
        'txtDate
        '
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtDate, 5)
        Me.txtDate.CustomFormat = "ddd dd MMM yyyy"
        Me.txtDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDate.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Long
        Me.txtDate.Location = New System.Drawing.Point(8, 57)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(8, 6, 8, 6)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(563, 43)
        Me.txtDate.TabIndex = 4
        Me.txtDate.Value = New Date(2009, 2, 17, 4, 36, 53, 745)
        '
        'ReservationBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ReservationBook"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.Size = New System.Drawing.Size(587, 440)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnNewReservation As Dramelio.POS.UI.POSButton
    Friend WithEvents btnClose As Dramelio.POS.UI.POSButton
    Friend WithEvents flow As Dramelio.Controls.ScrollTableLayout
    Friend WithEvents txtDate As Dramelio.POS.UI.DateScroller
    Friend WithEvents lblName As Dramelio.Controls.gLabel
    Friend WithEvents btnPrint As Dramelio.POS.UI.POSButton

End Class

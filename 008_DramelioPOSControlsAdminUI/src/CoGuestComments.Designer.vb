<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CoGuestComments
    Inherits System.Windows.Forms.UserControl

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
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.SelectorBLK1 = New Dramelio.POS.Controls.SelectorBLK
        Me.chkPrintGuestComment = New System.Windows.Forms.CheckBox
        Me.txtCommentTitle = New Dramelio.POS.UI.POSTextBox
        Dim Label26 As System.Windows.Forms.Label
        Label26 = New System.Windows.Forms.Label
        Me.TableLayoutPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 315.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.SelectorBLK1, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.chkPrintGuestComment, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Label26, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.txtCommentTitle, 1, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(150, 150)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'SelectorBLK1
        '
        Me.SelectorBLK1.AdminMode = False
        Me.SelectorBLK1.AutoScroll = True
        Me.SelectorBLK1.ButtonHeight = 40
        Me.SelectorBLK1.Caption = Nothing
        Me.TableLayoutPanel7.SetColumnSpan(Me.SelectorBLK1, 2)
        Me.SelectorBLK1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectorBLK1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SelectorBLK1.ItemID = -1
        Me.SelectorBLK1.Location = New System.Drawing.Point(2, 46)
        Me.SelectorBLK1.Margin = New System.Windows.Forms.Padding(2)
        Me.SelectorBLK1.Name = "SelectorBLK1"
        Me.SelectorBLK1.SelType = Dramelio.POS.UI.SelectionType.eTable
        Me.SelectorBLK1.ShowAllButton = False
        Me.SelectorBLK1.Size = New System.Drawing.Size(146, 102)
        Me.SelectorBLK1.TabIndex = 0
        Me.SelectorBLK1.Type = Dramelio.POS.UI.SelectionListType.GuestComments
        '
        'chkPrintGuestComment
        '
        Me.chkPrintGuestComment.AutoSize = True
        Me.TableLayoutPanel7.SetColumnSpan(Me.chkPrintGuestComment, 2)
        Me.chkPrintGuestComment.Location = New System.Drawing.Point(2, 2)
        Me.chkPrintGuestComment.Margin = New System.Windows.Forms.Padding(2)
        Me.chkPrintGuestComment.Name = "chkPrintGuestComment"
        Me.chkPrintGuestComment.Size = New System.Drawing.Size(146, 17)
        Me.chkPrintGuestComment.TabIndex = 1
        Me.chkPrintGuestComment.Text = "Print Guest Comment On The Check"
        Me.chkPrintGuestComment.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Label26.Location = New System.Drawing.Point(2, 24)
        Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(1, 20)
        Label26.TabIndex = 2
        Label26.Text = "Guest Comment Title:"
        Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCommentTitle
        '
        Me.txtCommentTitle.CustomFormat = Nothing
        Me.txtCommentTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCommentTitle.FocussedColor = System.Drawing.Color.Transparent
        Me.txtCommentTitle.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtCommentTitle.IsMarked = False
        Me.txtCommentTitle.KeyboardFormTitle = Nothing
        Me.txtCommentTitle.Location = New System.Drawing.Point(-163, 26)
        Me.txtCommentTitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCommentTitle.Name = "txtCommentTitle"
        Me.txtCommentTitle.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtCommentTitle.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtCommentTitle.OpenKeybaordOnFocus = False
        Me.txtCommentTitle.Size = New System.Drawing.Size(311, 20)
        Me.txtCommentTitle.TabIndex = 3
        Me.txtCommentTitle.Text = "0"
        Me.txtCommentTitle.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtCommentTitle.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCommentTitle.UseFocusColors = True
        Me.txtCommentTitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'CoGuestComments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel7)
        Me.Name = "CoGuestComments"
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SelectorBLK1 As Dramelio.POS.Controls.SelectorBLK
    Friend WithEvents chkPrintGuestComment As System.Windows.Forms.CheckBox
    Friend WithEvents txtCommentTitle As Dramelio.POS.UI.POSTextBox

End Class

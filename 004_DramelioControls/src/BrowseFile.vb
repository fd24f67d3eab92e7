' A file-path picker control: a text box holds the path, the browse button fills it from an
' open-file dialog and the clear button empties it, each raising FileChange with the last picked
' path and the new one.
Public Partial Class BrowseFile
    Public Event FileChange(ByVal OldFilePath As String, ByVal NewFilePath As String)
    ''' <summary>
    ''' Stays Nothing until the first pick or clear, and setting FilePath does not update it, so the
    ''' event's old path can differ from the shown text.
    ''' </summary>
    Private Org_File As String
    Private New_File As String

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim opfDlg As New OpenFileDialog

        If opfDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            New_File = opfDlg.FileName
            ' Raised before the text box changes, so handlers reading FilePath still see the
            ' previous text; a cancelled dialog raises nothing.
            RaiseEvent FileChange(Org_File, New_File)
            Me.txtPath.Text = New_File
            Org_File = New_File
        End If
    End Sub

    Public Property FilePath() As String
        Get
            Return Me.txtPath.Text
        End Get
        Set(ByVal value As String)
            Me.txtPath.Text = value
        End Set
    End Property


    Public Property FlatStyle() As System.Windows.Forms.FlatStyle
        Get
            ' Getters read only the browse button, while setters keep both buttons alike.
            Return Me.btnBrowse.FlatStyle
        End Get
        Set(ByVal value As System.Windows.Forms.FlatStyle)
            Me.btnBrowse.FlatStyle = value
            Me.btnClear.FlatStyle = value
        End Set
    End Property

    Public ReadOnly Property FlatApperance() As System.Windows.Forms.FlatButtonAppearance
        Get
            Return Me.btnBrowse.FlatAppearance
        End Get
    End Property

    Public Property ButtonForeColor() As System.Drawing.Color
        Get
            Return Me.btnBrowse.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me.btnBrowse.ForeColor = value
            Me.btnClear.ForeColor = value
        End Set
    End Property

    Public Property ButtonBackColor() As System.Drawing.Color
        Get
            Return Me.btnBrowse.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me.btnBrowse.BackColor = value
            Me.btnClear.BackColor = value
        End Set
    End Property

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Me.txtPath.Text = ""
        ' Raised even when the path was already empty.
        RaiseEvent FileChange(Org_File, "")
        Org_File = ""
    End Sub
End Class

''' <summary>
''' A user control that shows one address book entry through a binding source and lets callers hide
''' single fields. Each Show property toggles field visibility, which raises VisibleChanged on those
''' fields. One shared handler then collapses or restores the field's table row. Heights are
''' remembered per row index in m_rowHeights, so showing a field again brings back the height it had
''' before it was first hidden.
''' </summary>
Public Class ContactInfoBlock
#Region " Private Members "

    Private m_info As Dramelio.Common.AddressBook
    ''' <summary>
    ''' Keys are TableLayoutPanel row indexes. A row gets an entry only once it has been hidden, so
    ''' showing a never-hidden row leaves its height alone.
    ''' </summary>
    Private m_rowHeights As New System.Collections.Generic.Dictionary(Of Integer, Single)

#End Region

#Region " Public Properties "

    Public Property Item() As Dramelio.Common.AddressBook
        Get
            Return m_info
        End Get
        Set(ByVal value As Dramelio.Common.AddressBook)
            m_info = value
            If value IsNot Nothing Then
                ContactInfoItemBindingSource1.DataSource = value
            Else
                ' Binding to the type instead of an instance leaves the bound fields with a known
                ' schema but no record to display.
                ContactInfoItemBindingSource1.DataSource = GetType(Dramelio.Common.AddressBook)
            End If
        End Set
    End Property

    Private m_showFax As Boolean = True

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowFax() As Boolean
        Get
            ' The stored value is returned, since Visible reads False while this control or a
            ' parent is not shown.
            Return m_showFax
        End Get
        Set(ByVal value As Boolean)
            m_showFax = value
            txtFax.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowPhone() As Boolean
        Get
            Return txtPhone.Visible
        End Get
        Set(ByVal value As Boolean)
            txtPhone.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowEmail() As Boolean
        Get
            Return txtEmail.Visible
        End Get
        Set(ByVal value As Boolean)
            txtEmail.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowAddress() As Boolean
        Get
            Return txtAddress.Visible
        End Get
        Set(ByVal value As Boolean)
            txtAddress.Visible = value
            ' Address spans four fields, and each one sits in its own row that must collapse.
            txtCity.Visible = value
            txtState.Visible = value
            txtZip.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowNotes() As Boolean
        Get
            Return txtNotes.Visible
        End Get
        Set(ByVal value As Boolean)
            txtNotes.Visible = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Every field row is Absolute-sized, so a height of 0 collapses a hidden field's row and a
    ''' shown field's row is restored to its designed height.
    ''' </summary>
    Private Sub txtName_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.VisibleChanged, _
        txtAddress.VisibleChanged, txtZip.VisibleChanged, txtCity.VisibleChanged, txtState.VisibleChanged, txtNotes.VisibleChanged, _
        txtEmail.VisibleChanged, txtPhone.VisibleChanged, txtFax.VisibleChanged

        Dim index As Integer = TableLayoutPanel1.GetRow(sender)

        ' A control with no assigned row yields -1 and is ignored.
        If index > -1 Then
            If CType(sender, Control).Visible Then
                If m_rowHeights.ContainsKey(index) Then
                    TableLayoutPanel1.RowStyles(index).Height = m_rowHeights(index)
                End If
            Else
                ' The height is saved only while it is positive, so a repeat hide does not
                ' overwrite it with 0. For example, row 3 at 20 hidden saves 20, a second hide
                ' keeps 20, and showing it restores 20.
                If TableLayoutPanel1.RowStyles(index).Height > 0 Then
                    m_rowHeights(index) = TableLayoutPanel1.RowStyles(index).Height
                End If
                TableLayoutPanel1.RowStyles(index).Height = 0
            End If
        End If
    End Sub

#End Region


End Class

' A user control that shows one AddressBook through a binding source in text fields laid out in
' TableLayoutPanel1. The Show properties switch field visibility, and the shared VisibleChanged
' handler then collapses or restores each field's table row. m_rowHeights links the two halves: a
' row's height is saved when it is hidden and read back when it is shown, so a row is only
' restored after it has been collapsed once.
Imports Dramelio.Common
Public Class ContactInfoLabelBlock
    Inherits System.Windows.Forms.UserControl

    Private m_info As AddressBook
    ''' <summary>
    ''' Keyed by table row index. An entry stays after its row is restored, and is overwritten the
    ''' next time that row is hidden while it still has a nonzero height.
    ''' </summary>
    Private m_rowHeights As New System.Collections.Generic.Dictionary(Of Integer, Single)

    Public Property Item() As AddressBook
        Get
            Return m_info
        End Get
        Set(ByVal Value As AddressBook)
            m_info = Value
            ' Nothing clears the binding source, keeping its item type so the bindings stay valid.
            If Not Value Is Nothing Then
                Me.ContactInfoItemBindingSource1.DataSource = Value
            Else
                Me.ContactInfoItemBindingSource1.DataSource = GetType(AddressBook)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Backing field, so ShowFax can report the requested state rather than the current Visible
    ''' value.
    ''' </summary>
    Private m_showFax As Boolean = True

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowFax() As Boolean
        Get
            ' The stored value is returned, since Visible reads False while this control or any
            ' parent is hidden.
            Return m_showFax
        End Get
        Set(ByVal Value As Boolean)
            m_showFax = Value
            Me.txtFax.Visible = Value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowPhone() As Boolean
        Get
            Return Me.txtPhone.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.txtPhone.Visible = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowEmail() As Boolean
        Get
            Return Me.txtEmail.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.txtEmail.Visible = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowAddress() As Boolean
        Get
            Return Me.txtAddress.Visible
        End Get
        Set(ByVal Value As Boolean)
            ' One flag drives all four address fields, but the getter reads only txtAddress.
            Me.txtAddress.Visible = Value
            Me.txtCity.Visible = Value
            Me.txtState.Visible = Value
            Me.txtZip.Visible = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowNotes() As Boolean
        Get
            Return Me.txtNotes.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.txtNotes.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Collapses a hidden field's row to height 0 so the rows below move up, and restores a shown
    ''' row to its designed height. This also runs when the block's own visibility changes.
    ''' </summary>
    Private Sub txtName_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.VisibleChanged, txtCity.VisibleChanged, txtName.VisibleChanged, txtEmail.VisibleChanged, txtNotes.VisibleChanged, txtPhone.VisibleChanged, txtState.VisibleChanged, txtZip.VisibleChanged, txtFax.VisibleChanged

        ' GetRow gives -1 for a control that is not placed in the table, which the next test
        ' skips.
        Dim iRow As Integer = Me.TableLayoutPanel1.GetRow(sender)
        If iRow > -1 Then
            If CType(sender, Control).Visible Then
                ' A row that was never hidden has no saved entry, so its height is left as it is.
                If m_rowHeights.ContainsKey(iRow) Then
                    Me.TableLayoutPanel1.RowStyles(iRow).Height = m_rowHeights(iRow)
                End If
            Else
                ' Keeps a second hide from saving 0. For example, if row 3 is hidden at 20 and
                ' then hidden again at height 0, the saved 20 is kept.
                If Me.TableLayoutPanel1.RowStyles(iRow).Height > 0 Then
                    m_rowHeights(iRow) = Me.TableLayoutPanel1.RowStyles(iRow).Height
                End If
                Me.TableLayoutPanel1.RowStyles(iRow).Height = 0
            End If
        End If
    End Sub
End Class

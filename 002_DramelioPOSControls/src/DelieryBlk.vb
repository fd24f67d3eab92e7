Imports Dramelio.POS.UI.Forms

''' <summary>
''' The new delivery client's contact details, typed into a blank address book entry that
''' ContactInfoItemBindingSource holds.
''' </summary>
Public Class DelieryBlk
    Inherits BaseControl

    Public ContactInfoItemBindingSource As New BindingSource
    Friend ContactInfo As New ContactInfoBlock

    Public Sub New()
        Dim info As New Dramelio.Common.AddressBook
        ContactInfo.Item = info
        ContactInfoItemBindingSource.DataSource = info
        ContactInfo.ShowFax = False
        ContactInfo.Dock = DockStyle.Fill
        Controls.Add(ContactInfo)
        Size = New Size(420, 300)
        ShowSaveClose = True
    End Sub
End Class

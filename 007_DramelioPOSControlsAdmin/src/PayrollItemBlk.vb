' Edits one PayrollItem in a POS base control. The constructors fill the type and factor combo
' boxes from enums, and the PayrollItem setter binds the item and updates the agency button
' caption. The base control's save, delete and cancel events write the combo choices back to the
' item and dispose the parent form. An agency picked in the selector dialog is kept in the
' button's Tag and on the item.
Imports Dramelio.Financial.Payrolls
Imports Dramelio.POS.UI

Public Class PayrollItemBlk : Inherits Dramelio.POS.UI.Forms.POSBaseControl

#Region "Declarations"

    Private m_PayrollItem As PayrollItem

#End Region

#Region "Initilize"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        PreLoad()
    End Sub
    Public Sub New(ByVal Item As PayrollItem)
        MyBase.new()
        InitializeComponent()
        PreLoad()
        ' The item is assigned after PreLoad, so the combo boxes already hold the enum names when
        ' the binding source gets it.
        PayrollItem = Item
    End Sub
    Private Sub PreLoad()
        CommonPOSTools.GetEnumValues(GetType(PayrollItemType), cboType)
        CommonPOSTools.GetEnumValues(GetType(Dramelio.Inventory.CalculationType), cboFactorType)
        ShowSaveNew = False
        ShowDelete = True
    End Sub

#End Region

#Region "Auxilary Methods"

    Private Sub SaveMe()
        ' Enum.Parse throws if the combo text is not a member name, and the save handlers catch
        ' that.
        PayrollItem.FactorType = [Enum].Parse(GetType(Dramelio.Inventory.CalculationType), Me.cboFactorType.Text)
        PayrollItem.ItemType = [Enum].Parse(GetType(PayrollItemType), Me.cboType.Text)
        ' Tag stays Nothing until an agency is picked, so the item's existing AgencyID is kept.
        If Me.btnSelectAgency.Tag IsNot Nothing Then PayrollItem.AgencyID = Me.btnSelectAgency.Tag
    End Sub
    Private Sub btnSelectAgency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAgency.Click
        Dim sl As New SelectorBLK
        sl.AdminMode = True
        sl.Type = SelectionListType.PayrollAgency
        If sl.ShowDialog() = DialogResult.OK Then
            btnSelectAgency.Tag = sl.ItemID
            PayrollItem.AgencyID = sl.ItemID
            RefreshAgencyName()
        End If
    End Sub
    Private Sub RefreshAgencyName()
        ' An AgencyID of 0 means no agency has been chosen.
        If PayrollItem.AgencyID = 0 Then
            btnSelectAgency.Text = "Select Payroll Agency"
        Else
            btnSelectAgency.Text = "Agency: " & PayrollItem.Agency.AgencyName
        End If
    End Sub

#End Region

#Region "Properties"

    Public Property PayrollItem() As PayrollItem
        Get
            Return m_PayrollItem
        End Get
        Set(ByVal value As PayrollItem)
            m_PayrollItem = value
            ' Nothing is stored, but the binding and caption keep their previous state.
            If value Is Nothing Then Return
            PayrollItemBindingSource.DataSource = value
            RefreshAgencyName()
        End Set
    End Property

#End Region

#Region "Events"

    Private Sub PayrollItemBlk_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CacnelChanges
        Me.ParentForm.Dispose()
    End Sub
    Private Sub PayrollItemBlk_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.DeleteItem
        PayrollItem.MarkAsDeleted()
    End Sub
    Private Sub PayrollItemBlk_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveClose
        Try
            SaveMe()
            Me.ParentForm.Dispose()
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
            ' Setting Cancel keeps the control open after a failed save.
            Cancel = True
        End Try
    End Sub
    Private Sub PayrollItemBlk_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveNew
        Try
            SaveMe()
            Me.ParentForm.Dispose()
        Catch ex As Exception
            ' Unlike SaveClose, a failure here only shows the message and leaves Cancel unchanged.
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

#End Region

End Class

' Edits one payroll and its addition and deduction items inside a host form opened with
' ShowControlInForm. Both constructors fill the frequency and status combos first and then assign
' CrPayroll, whose setter points the binding sources at that payroll. The add buttons and grid
' clicks open a PayrollItemBlk dialog over one item and then refresh the item binding. The save
' handlers persist through Payroll.Save and dispose the host form.
Imports Dramelio.Financial.Payrolls
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI
Imports Dramelio.Data

Public Class PayrollBlk


#Region " Form Code "


  Private m_Payroll As Payroll
  Public Property CrPayroll() As Payroll
    Get
      Return m_Payroll
    End Get
    Set(ByVal value As Payroll)
      m_Payroll = value
      ' Assigning Nothing only clears the field and leaves both binding sources on the previous
      ' payroll.
      If value Is Nothing Then
      Else
        PayrollBindingSource.DataSource = value
        ' The designer's member is dropped under Mono while the source above holds only a type.
        ItemsBindingSource.DataMember = "Items"
      End If
    End Set
  End Property

  Private Sub SaveMe()
    CrPayroll.Save()
  End Sub

  Private Sub btnAddAddition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAddition.Click
    Dim oPayrollItem As New PayrollItem
    oPayrollItem.ItemType = PayrollItemType.ptAddition
    Dim oItemBlk As New PayrollItemBlk(oPayrollItem)

    ' The new item joins the payroll only on OK, so a cancelled item is discarded, though the list
    ' is refreshed either way.
    If oItemBlk.ShowControlInForm("New Addition Payroll Item ", True) = DialogResult.OK Then
      CrPayroll.Items.Add(oPayrollItem)
    End If
    PayRollItemsBindingSource.ResetBindings(False)
  End Sub

  Private Sub btnAddDeduction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDeduction.Click
    Dim oPayrollItem As New PayrollItem
    oPayrollItem.ItemType = PayrollItemType.ptDeduction
    Dim oItemBlk As New PayrollItemBlk(oPayrollItem)

    If oItemBlk.ShowControlInForm("New Deduction Payroll Item ", True) = DialogResult.OK Then
      CrPayroll.Items.Add(oPayrollItem)
    End If
    PayRollItemsBindingSource.ResetBindings(False)
  End Sub
  Private Sub PayrollBlk_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CacnelChanges
    ParentForm.Dispose()
  End Sub

  ''' <summary>
  ''' A failed delete only shows the error and leaves Cancel unchanged.
  ''' </summary>
  Private Sub PayrollBlk_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
    Try
      CrPayroll.Delete()
    Catch ex As Exception
      GAMsgBox.ShowMsgbox(ex)
    End Try
  End Sub

  Private Sub PayrollBlk_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
    Try
      SaveMe()
      ParentForm.Dispose()
    Catch ex As Exception
      GAMsgBox.ShowMsgbox(ex)
      ' After a failed save the form stays open.
      Cancel = True
    End Try
  End Sub

  ''' <summary>
  ''' If the save throws, the message is shown and this form stays open; otherwise it closes and a
  ''' new form with a blank payroll opens.
  ''' </summary>
  Private Sub PayrollBlk_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
    Try
      SaveMe()
      ParentForm.Dispose()
      Dim oBlk As PayrollBlk
      oBlk = New PayrollBlk
      oBlk.ShowControlInForm("New Payroll ", True)
    Catch ex As Exception
      GAMsgBox.ShowMsgbox(ex)
    End Try
  End Sub
#End Region


#Region " Prepare Form "
  ''' <summary>
  ''' Runs before any payroll is bound, so the combos already hold their enum values.
  ''' </summary>
  Private Sub PreLoad()
    CommonPOSTools.GetEnumValues(GetType(PayRollFrequencyType), cboFrequently)
    CommonPOSTools.GetEnumValues(GetType(Dramelio.Common.ObjectStatus), cboStatus)
    GaDataGrid1.AlternatingRowsDefaultCellStyle = Nothing
  End Sub
#End Region
  Public Sub New()
    InitializeComponent()
    PreLoad()
    CrPayroll = New Payroll

  End Sub

  Public Sub New(ByVal PRollID As Integer)
    InitializeComponent()
    PreLoad()
    CrPayroll = New Payroll(PRollID)

  End Sub

  Private Sub GaDataGrid1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GaDataGrid1.CellClick
    ' Header cells report row index -1, which has no bound item.
    If e.RowIndex < 0 Then Exit Sub
    Dim oItem As PayrollItem = CType(GaDataGrid1.Rows(e.RowIndex).DataBoundItem, PayrollItem)
    Dim oItemBlk As New PayrollItemBlk(oItem)

    ' The grid is refreshed only when the dialog returns OK.
    If oItemBlk.ShowControlInForm("", True) = DialogResult.OK Then
      PayRollItemsBindingSource.ResetBindings(False)
    End If
  End Sub
End Class

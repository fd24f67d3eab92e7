' Edits one employee commission record: it fills lookup combos from expense types, payment options
' and enum names, shows an assigned commission in the controls, and writes the chosen values back
' on save. A commission is based either on a payment option or on an expense type. The radio
' buttons toggle cboPaymentType, and cboCalcFrom is kept visible exactly when cboPaymentType is
' not, which SaveMe uses to pick the ID to keep. PreLoad must run before EmpComission is set,
' because the setter selects items in combos that PreLoad fills.
Imports System.ComponentModel
Imports Dramelio.Common
Imports Dramelio.POS.UI
Imports Dramelio.Model

Public Class EmployeeComissionBLK

    ''' <summary>
    ''' Both constructors call this right after InitializeComponent, so the data sources and enum
    ''' lists exist before any commission is shown.
    ''' </summary>
    Private Sub PreLoad()

        Dim MyExpenseTypeCollection As New Dramelio.Order.Expenses.CaseExpenseTypeCollection
        MyExpenseTypeCollection.Load()

        Dim oPaymentOptionCollection As New Dramelio.Payments.PaymentOptionCollection
        oPaymentOptionCollection.Load()

        PaymentOptionBindingSource.DataSource = oPaymentOptionCollection
        CaseExpenseTypeBindingSource.DataSource = MyExpenseTypeCollection

        CommonPOSTools.GetEnumValues(GetType(Model.Employees.Commissions.ComissionFactorType), cboFactorType)
        CommonPOSTools.GetEnumValues(GetType(Model.Employees.Commissions.ComissionType), cboOrderType)
        CommonPOSTools.GetEnumValues(GetType(Common.ObjectStatus), cboStatus)
        Me.ForeColor = Color.White

    End Sub


    Public Property EmpComission() As Dramelio.Model.Employees.Commissions.IEmployeeComission
        Get
            Return m_EmpCommission
        End Get
        Set(ByVal value As Dramelio.Model.Employees.Commissions.IEmployeeComission)
            m_EmpCommission = value

            ' When Nothing is assigned, the field is stored but the controls keep their current
            ' contents.
            If value Is Nothing Then

            Else
                EmployeeComissionBindingSource.DataSource = value

                ' A positive PaymentOptionID marks a payment-based commission. For example, 3
                ' selects option 3 and checks rdPayment, while 0 selects ExpenseTypeID in
                ' cboCalcFrom and checks rdExpense.
                If value.PaymentOptionID > 0 Then
                    Me.cboPaymentType.SelectedValue = value.PaymentOptionID
                    Me.cboPaymentType.Visible = True
                    rdPayment.Checked = True
                Else
                    cboCalcFrom.SelectedValue = value.ExpenseTypeID
                    cboPaymentType.Visible = False
                    Me.rdExpense.Checked = True
                End If

                ' The enum combos hold enum names, so the matching item is found by text.
                ' FindString matches by prefix and returns -1 when nothing matches, which clears
                ' the selection.
                Me.cboOrderType.SelectedIndex = cboOrderType.FindString(value.Type.ToString)
                Me.cboStatus.SelectedIndex = cboStatus.FindString(value.Status.ToString)
                cboFactorType.SelectedIndex = cboFactorType.FindString(value.FactorType.ToString)

                txtFactor.Numeric = False
                txtFactor.Text = CStr(value.Factor)

            End If

        End Set

    End Property

    Private m_EmpCommission As Model.Employees.Commissions.IEmployeeComission


    ''' <summary>
    ''' Closes the host form without saving anything.
    ''' </summary>
    Private Sub EmployeeComissionBLK_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CacnelChanges
        Me.ParentForm.Dispose()
    End Sub

    Private Sub EmployeeComissionBLK_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
        Try
            EmpComission.Delete()
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            ' Setting Cancel tells the raising code that the delete did not go through.
            Cancel = True
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        PreLoad()

        EmpComission = New Model.Employees.Commissions.EmployeeComission

    End Sub

    ''' <summary>
    ''' Used for an existing commission, so save-new is hidden and delete is shown. The
    ''' parameterless constructor starts from a new commission instead.
    ''' </summary>
    Public Sub New(ByVal nEmpComission As Dramelio.Model.Employees.Commissions.IEmployeeComission)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        PreLoad()
        EmpComission = nEmpComission
        Me.ShowSaveNew = False
        Me.ShowDelete = True

    End Sub

    Private Sub EmployeeComissionBindingSource_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingManagerDataErrorEventArgs) Handles EmployeeComissionBindingSource.DataError
        UI.Forms.GAMsgBox.ShowMsgbox(e.Exception.Message, MsgBoxStyle.Critical)
    End Sub

    Private Sub SaveMe()
        ' Only the visible source is kept and the other ID is zeroed, so a saved commission never
        ' carries both. SelectedValue may hold the item object or its ID, hence the type checks.
        If cboCalcFrom.Visible Then
            EmpComission.PaymentOptionID = 0
            If cboCalcFrom.SelectedValue.GetType Is GetType(Order.Expenses.CaseExpenseType) Then
                EmpComission.ExpenseTypeID = DirectCast(cboCalcFrom.SelectedValue, Dramelio.Order.Expenses.CaseExpenseType).CaseExpenseTypeID
            Else
                EmpComission.ExpenseTypeID = CInt(cboCalcFrom.SelectedValue)
            End If
        Else
            EmpComission.ExpenseTypeID = 0
            If cboPaymentType.SelectedValue.GetType Is GetType(Payments.PaymentOption) Then
                EmpComission.PaymentOptionID = DirectCast(cboPaymentType.SelectedValue, Dramelio.Payments.PaymentOption).PaymentOptionID
            Else
                EmpComission.PaymentOptionID = CInt(cboPaymentType.SelectedValue)
            End If

        End If

        EmpComission.Factor = txtFactor.Value
        ' Enum.Parse throws on empty or unknown combo text. The SaveClose and SaveNew handlers
        ' catch the exception and cancel.
        EmpComission.FactorType = CInt([Enum].Parse(GetType(Model.Employees.Commissions.ComissionFactorType), cboFactorType.Text))
        EmpComission.Type = CInt([Enum].Parse(GetType(Model.Employees.Commissions.ComissionType), cboOrderType.Text))
        EmpComission.Status = CInt([Enum].Parse(GetType(Common.ObjectStatus), cboStatus.Text))

        EmpComission.Save()
    End Sub


    Private Sub EmployeeComissionBLK_FormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormActivated

    End Sub

    Private Sub EmployeeComissionBLK_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose

        Try
            SaveMe()
            ' The form is disposed only after a successful save. On failure, Cancel keeps it open
            ' with the entered values.
            Me.ParentForm.Dispose()
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            Cancel = True
        End Try
    End Sub

    Private Sub EmployeeComissionBLK_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew

        Try
            SaveMe()
            ' Assigning a fresh commission rebinds the controls, so the next entry does not
            ' overwrite the one just saved.
            EmpComission = New Model.Employees.Commissions.EmployeeComission
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            Cancel = True
        End Try
    End Sub

    Private Sub rdExpense_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdExpense.CheckedChanged
        Me.cboPaymentType.Visible = False
    End Sub

    Private Sub rdPayment_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdPayment.CheckedChanged
        Me.cboPaymentType.Visible = True
    End Sub

    ''' <summary>
    ''' Makes the two lookup combos mutually exclusive whenever either radio button changes the
    ''' payment combo.
    ''' </summary>
    Private Sub cboPaymentType_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPaymentType.VisibleChanged
        cboCalcFrom.Visible = Not cboPaymentType.Visible
    End Sub

    Private Sub txtFactor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFactor.TextChanged
        ' The guard is needed because TextChanged can fire while the field is still Nothing, for
        ' example during InitializeComponent.
        If m_EmpCommission IsNot Nothing Then m_EmpCommission.Factor = txtFactor.Value
    End Sub


End Class

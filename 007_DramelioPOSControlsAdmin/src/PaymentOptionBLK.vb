' Edits one payment option in a form-hosted control. Each constructor first fills the type and
' apply-to combo boxes from enums, then assigns PMTOption. The setter binds the option to
' PMTOptionBS and builds the parent-account label. The save events call Save on the bound option
' and dispose the hosting form. The cancel event disposes the form without saving.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI

Public Class PaymentOptionBLK
    Inherits POSBaseControl
    Private m_PayOption As Dramelio.Payments.PaymentOption
    Public Property PMTOption() As Dramelio.Payments.PaymentOption
        Get
            Return m_PayOption
        End Get
        Set(ByVal value As Dramelio.Payments.PaymentOption)
            m_PayOption = value
            ' Assigning Nothing binds nothing, so the binding source and label keep their previous
            ' contents.
            If Not value Is Nothing Then
                PMTOptionBS.DataSource = value
                lblParentAccount.Text = Dramelio.Financial.Accounts.Accountant.GetParentAccountName(value.PaymentOptionID)
                ' The prefix is added only when a parent name exists. With no parent name and ID
                ' 5, the label becomes a blank line followed by "Account ID: 5".
                If lblParentAccount.Text <> "" Then
                    lblParentAccount.Text = "Parent Account: " & lblParentAccount.Text
                End If
                With lblParentAccount
                    .Text = .Text & vbNewLine & "Account ID: " & value.PaymentOptionID
                End With

            End If
        End Set
    End Property


    Private Sub PreLoad()
        CommonPOSTools.GetEnumValues(GetType(Dramelio.Payments.PaymentOptionType), cboType)

        CommonPOSTools.GetEnumValues(GetType(Dramelio.Common.ObjectStatus), cboApplyTo)
    End Sub

    Private Sub PaymentOptionBLK_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CacnelChanges
        Me.ParentForm.Dispose()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The combo boxes are filled before the option is assigned and bound.
        PreLoad()
        PMTOption = New Dramelio.Payments.PaymentOption
    End Sub
    Public Sub New(ByVal PMTOptionID As Integer)
        InitializeComponent()
        PreLoad()
        PMTOption = New Dramelio.Payments.PaymentOption(PMTOptionID)
    End Sub
    Public Sub New(ByVal PMTType As Dramelio.Payments.PaymentOptionType)
        InitializeComponent()
        PreLoad()
        PMTOption = New Dramelio.Payments.PaymentOption
        ' The type is set on the object that is already bound.
        PMTOption.PaymentType = PMTType
    End Sub
    Private Sub PaymentOptionBLK_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            PMTOption.Save()
            Me.ParentForm.Dispose()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            ' Setting Cancel keeps the form open after a failed save, so the edits are not lost.
            Cancel = True
        End Try

    End Sub
    Private Sub SaveMe()
        PMTOption.Save()
    End Sub
    Private Sub PaymentOptionBLK_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        Try
            PMTOption.Save()
            Me.ParentForm.Dispose()
            ' A fresh blank editor opens only after the save succeeds and the old form is
            ' disposed.
            Dim PMTOPts As New PaymentOptionBLK
            PMTOPts.ShowControlInForm("New PMT Option", True)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class

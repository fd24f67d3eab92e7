' Provides an admin edit control for one Vendor and declares a statement-type enum. The status
' combo is filled with every ObjectStatus value before any vendor is assigned. Assigning
' CurrentVendor binds the vendor, selects its status and passes its ID to the base control. The
' save handlers read the status back from the combo text and save the vendor. On failure they show
' the error and cancel.
Imports Dramelio.Inventory
Imports Dramelio.POS.Reseources
Imports Dramelio.Common
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI

''' <summary>
''' WorkingAcc has the same value as SystemAccount (2), so the two cannot be told apart at run time.
''' </summary>
Public Enum StatmentType
    ''' <summary>
    ''' 0 default statment
    ''' </summary>
    ''' <remarks></remarks>
    DefaultStatment
    ''' <summary>
    ''' 1 transaction created by user
    ''' </summary>
    ''' <remarks></remarks>
    GeneralAccount
    ''' <summary>
    ''' 2 transaction created buy system
    ''' </summary>
    ''' <remarks></remarks>
    SystemAccount
    ''' <summary>
    ''' 3 statement of a customer's account
    ''' </summary>
    CustomerAcc
    ''' <summary>
    ''' the system (working) account's transactions
    ''' </summary>
    WorkingAcc = SystemAccount
End Enum

Public Class VendorEditBlk
    Inherits Dramelio.POS.Controls.BaseAdminEditControl

    Private m_Vendor As Vendor
    Public Property CurrentVendor() As Vendor
        Get
            Return m_Vendor
        End Get
        Set(ByVal value As Vendor)
            ' Nothing is ignored, so the previously bound vendor stays in place.
            If value Is Nothing Then Return
            m_Vendor = value
            VendorBindingSource.DataSource = value

            ' If no item matches the status, the combo keeps its previous selection.
            For i As Integer = 0 To cboStatus.Items.Count - 1
                If cboStatus.Items(i) = value.Status Then
                    cboStatus.SelectedIndex = i

                    Exit For
                End If
            Next

            MyBase.ObjectItemID = value.VendorID
        End Set
    End Property
    Public Sub New()

        MyBase.New()

        InitializeComponent()
        ' The combo must be filled here, before CurrentVendor is set below, or no status could be
        ' selected.
        LoadInterface()

        m_Vendor = New Vendor
        CurrentVendor = m_Vendor

    End Sub

    Public Sub New(ByVal VendorID As Integer)

        MyBase.New()

        InitializeComponent()
        LoadInterface()

        m_Vendor = New Vendor(VendorID)
        CurrentVendor = m_Vendor
    End Sub

    Private Sub LoadInterface()
        For i As Integer = 0 To System.Enum.GetValues(GetType(ObjectStatus)).Length - 1
            cboStatus.Items.Add(System.Enum.GetValues(GetType(ObjectStatus))(i))
        Next

        MyBase.IsModal = True

        Me.ForeColor = System.Drawing.Color.White
    End Sub

    Private Sub VendorEditBlk_ObjectItemIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ObjectItemIDChanged
        CurrentVendor = New Vendor(ObjectItemID)
    End Sub

    Private Sub me_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveClose
        Try
            Saving()

            If MyBase.IsListEditControl = False Then
                MyBase.ParentForm.Dispose()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            ' Setting Cancel tells the base control that the save did not complete.
            Cancel = True
        End Try

    End Sub


    Private Sub Saving()
        ' Enum.Parse throws if the combo text is not a member name, for example when it is empty.
        ' The calling handler catches this and cancels.
        CurrentVendor.Status = CType([Enum].Parse(GetType(ObjectStatus), cboStatus.Text), ObjectStatus)
        CurrentVendor.Save()
    End Sub
    ''' <summary>
    ''' The saved vendor's form stays open with a blank vendor.
    ''' </summary>
    Private Sub me_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveNew
        Try
            Saving()

            ' A fresh vendor replaces the saved one so the next entry starts blank.
            CurrentVendor = New Vendor
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            Cancel = True
        End Try
    End Sub

    Private Sub me_CancelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CacnelChanges
        MyBase.ParentForm.Dispose()
    End Sub
End Class

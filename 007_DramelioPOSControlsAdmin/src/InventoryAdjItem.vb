' Edits one inventory adjustment, bound to an InventoryTransferItem, where the user enters the new
' stock level and a reason. Both constructors create or load the item, widen the number box to the
' full Integer range and fill the reason list. On SaveClose the entered level becomes a signed
' quantity and is saved. Any error is shown and the close is cancelled.
Imports Dramelio.Inventory
Imports Dramelio.Common
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI
Imports Dramelio.Data.Tools
Imports System.Data

Public Class InventoryAdjItem
    Inherits BaseAdminControl


    Dim m_InvAdjEnt As InventoryTransferItem
    ''' <summary>
    ''' Only a non-null value is pushed to the binding source. Assigning Nothing clears the field
    ''' but leaves the controls bound to the previous item.
    ''' </summary>
    Public Property InvAdjEntry() As InventoryTransferItem
        Get
            Return m_InvAdjEnt
        End Get
        Set(ByVal value As InventoryTransferItem)
            m_InvAdjEnt = value
            If value IsNot Nothing Then
                InventoryAdjEntryBindingSource.DataSource = value
            End If
        End Set
    End Property
    Private Sub InventoryAdjItem_FormActivated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormActivated
    End Sub


    Private Sub InventoryAdjItem_SaveClose(ByVal sender As System.Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            If Me.txtAdjreson.Text = "" Then
                Throw New Exception("You must enter the reason for adjust ment")
            End If
            ' Qty is the entered level minus the current balance. For example, a balance of 10 and
            ' an entry of 7 give (10 - 7) * -1 = -3.
            Me.InvAdjEntry.Qty = (Me.InvAdjEntry.CurrentBalance - Me.NumericUpDown1.Value) * -1
            Me.InvAdjEntry.Description = Me.txtAdjreson.Text
            Me.InvAdjEntry.Save()
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
            ' Setting Cancel keeps the control open so the user can correct the input.
            Cancel = True
        End Try
    End Sub

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        InvAdjEntry = New Dramelio.Inventory.InventoryTransferItem
        NumericUpDown1.Maximum = Integer.MaxValue
        NumericUpDown1.Minimum = Integer.MinValue
        LoadReasons()
    End Sub
    ''' <summary>
    ''' Index 0 is a placeholder prompt. The other entries are distinct descriptions from
    ''' vendorbillitems rows with no billid.
    ''' </summary>
    Private Sub LoadReasons()
        Me.IsModal = True
        Me.cboReasons.Items.Clear()
        Me.cboReasons.Items.Add("<Select Common Reason>")
        Me.cboReasons.SelectedIndex = 0
        Dim SQL As String = "SELECT DISTINCT description FROM vendorbillitems WHERE description IS NOT NULL AND billid IS null"
        Using reader As IDataReader = Data.Tools.DbTools.ExecuteReader(SQL, Nothing, Services.ConnectionString)
            Do While reader.Read
                Me.cboReasons.Items.Add(reader.GetString(0))
            Loop
        End Using
    End Sub

    Private Sub cboReasons_selectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReasons.SelectedIndexChanged
        ' Index 0 is the prompt, so only a real reason is copied into the reason box.
        If Me.cboReasons.SelectedIndex > 0 Then
            Me.txtAdjreson.Text = Me.cboReasons.SelectedItem.ToString

        End If
    End Sub
    Public Sub New(ByVal InventoryAdjEntryID As Integer)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        InvAdjEntry = New Dramelio.Inventory.InventoryTransferItem(InventoryAdjEntryID)
        NumericUpDown1.Maximum = Integer.MaxValue
        NumericUpDown1.Minimum = Integer.MinValue
        LoadReasons()
    End Sub
End Class

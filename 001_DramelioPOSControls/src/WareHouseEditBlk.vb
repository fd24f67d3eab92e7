Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Public Class WareHouseEditBlk

    Private m_WareHouseID As Integer
    Private _mWarehouse As Inventory.Warehouse


    Private Sub preLoad()
        'Load Status
        For I As Integer = 0 To [Enum].GetValues(GetType(Common.ObjectStatus)).Length - 1
            ' NotActive, Terminated and Suspended are left out, so a warehouse cannot be set to
            ' those statuses from this panel.
            If [Enum].GetValues(GetType(Common.ObjectStatus))(I) <> Common.ObjectStatus.NotActive And _
               [Enum].GetValues(GetType(Common.ObjectStatus))(I) <> Common.ObjectStatus.Terminated And _
               [Enum].GetValues(GetType(Common.ObjectStatus))(I) <> Common.ObjectStatus.Suspended Then
                cboStatus.Items.Add([Enum].GetValues(GetType(Common.ObjectStatus))(I))
            End If
        Next

        IsModal = True
        Me.ForeColor = Color.White
    End Sub


    ''' <summary>
    ''' Creates New instance of WareHouse Edit contol
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Status items must exist before the warehouse is bound, because a DropDownList combo only
        ' accepts text that matches one of its items.
        preLoad()
        Warehouse = New Inventory.Warehouse
    End Sub

    ''' <summary>
    ''' Sets or returns the Current Warehouse
    ''' </summary>
    ''' <value>Inventory.Warehouse</value>
    ''' <returns>Inventory.Warehouse</returns>
    Public Property Warehouse() As Inventory.Warehouse
        Get
            Return _mWarehouse
        End Get
        Set(ByVal Value As Inventory.Warehouse)
            ' A Nothing value is ignored, so the panel keeps the warehouse it already had.
            If Not Value Is Nothing Then
                _mWarehouse = Value
                WareHouseBindingSource.DataSource = Value
                ' If the base raises ObjectItemIDChanged, its handler reloads the warehouse by
                ' this ID.
                Me.ObjectItemID = _mWarehouse.WareHouseID
            End If
        End Set
    End Property


    ''' <summary>
    '''  Creates new instance of WareHouse Edit control
    ''' </summary>
    ''' <param name="WareHouseID"></param>
    Public Sub New(ByVal WareHouseID As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        preLoad()
        Me.Warehouse = New Inventory.Warehouse(WareHouseID)
        Me.IsModal = True
    End Sub

    Private Sub WareHouseEditBlk_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CacnelChanges
        Me.ParentForm.Dispose()
    End Sub

    Private Sub WareHouseEditBlk_ObjectItemIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ObjectItemIDChanged
        Me.Warehouse = New Inventory.Warehouse(Me.ObjectItemID)
    End Sub

    Private Sub WareHouseEditBlk_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            SaveMe()
            If Not IsListEditControl Then
                Me.ParentForm.Dispose()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            ' A failed save keeps the editor open with its input.
            Cancel = True
        End Try

    End Sub

    Private Sub SaveMe()
        Warehouse.Save()
    End Sub

    Private Sub WareHouseEditBlk_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        Try
            SaveMe()
            Dim WareHouseEditBlk_Control As New WareHouseEditBlk
            If Not IsListEditControl Then
                ' The hosting form closes before the blank entry dialog opens.
                Me.ParentForm.Dispose()
                WareHouseEditBlk_Control.ShowDialog(True)
            Else
                ' In list mode the panel is reused with a blank warehouse.
                Me.Warehouse = New Inventory.Warehouse
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            Cancel = True
        End Try
    End Sub
End Class

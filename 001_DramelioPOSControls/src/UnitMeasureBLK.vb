' Provides an admin edit control for one unit of measure. The constructors create a blank or
' ID-loaded UnitMeasure and fill the type list from the cache. Handlers for the base control's
' events save, save and start a new unit, delete, or reload the unit when ObjectItemID changes.
' Every assignment to Unit keeps the binding source and the base item ID in step.
Imports Dramelio.Inventory
Imports Dramelio.Data
Imports Dramelio.POS.UI.Forms

Public Class UnitMeasureBLK
    Inherits BaseAdminEditControl
    Private m_Unit As UnitMeasure

    Public Property Unit() As UnitMeasure
        Get
            Return m_Unit
        End Get
        Set(ByVal value As UnitMeasure)
            m_Unit = value

            ' Assigning Nothing clears m_Unit but leaves the previous binding and item ID in
            ' place.
            If Not value Is Nothing Then
                Me.UnitMeasureBindingSource.DataSource = value
                MyBase.m_ObjectItemID = value.MeasureID
            End If
        End Set
    End Property

    Private Sub UnitMeasureBLK_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
        Try
            Unit.Delete()
            ' The parent form is disposed only after Delete returns; if it throws, the message is
            ' shown and the form stays.
            Me.ParentForm.Dispose()
        Catch ex As Exception
            'handle open exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub UnitMeasureBLK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Public Sub New(ByVal UnitMeasureID As Integer)
        InitializeComponent()
        Unit = New UnitMeasure(UnitMeasureID)
        Preload()
    End Sub
    Private Sub Preload()
        ShowDelete = True
        IsModal = True
        Me.UnitMeaserTypeBindingSource.DataSource = Common.Caching.CacheStorage.GetItem(Of UnitMeaserTypeCollection)(Common.Caching.CacheItemStatusType.MeasureUnitType)
        ' A From left empty is no type (0): Mono writes the box back on leaving it even when
        ' nothing was picked, and an empty value refused there kept every Save from running.
        Me.GaComboBox1.DataBindings("SelectedValue").DataSourceNullValue = 0
    End Sub
    Public Sub New()
        InitializeComponent()
        Unit = New UnitMeasure()
        Preload()
    End Sub

    Private Sub UnitMeasureBLK_ObjectItemIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ObjectItemIDChanged
        ' The setter writes this ID back into m_ObjectItemID.
        Unit = New UnitMeasure(Me.ObjectItemID)
    End Sub

    Private Sub UnitMeasureBLK_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        ' This reuses SaveClose, so a failed save sets Cancel and the saved unit is kept rather
        ' than replaced.
        UnitMeasureBLK_SaveClose(sender, Cancel)
        If Not Cancel Then Unit = New UnitMeasure()
    End Sub

    Private Sub UnitMeasureBLK_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            Unit.Save()
        Catch ex As Exception
            'handle open exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            ' Failure is reported through the ByRef Cancel, which SaveNew checks.
            Cancel = True
        End Try
    End Sub
End Class

' A toggle button that stands for one item by ID and reports selection changes. Status holds the
' state: its setter copies the value onto Checked through SetBySuppliedStatue, and each click
' flips Status and then raises SelectionChanged with the item's ID and its new status.
Imports Dramelio.Controls
Imports System.ComponentModel
<DefaultEvent("SelectionChanged")> _
Public Class SubItemButton
    Enum ButtonStatus
        NotSelected
        Selected
        ''' <summary>
        ''' Given the value 3, so 2 is unused; NotSelected is 0 and Selected is 1.
        ''' </summary>
        NotSpesified = 3
    End Enum
    Private m_Status As ButtonStatus = ButtonStatus.NotSelected
    Private m_ItemID As Integer = 0
    Public Property Status() As ButtonStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As ButtonStatus)
            m_Status = value
            SetBySuppliedStatue()
        End Set
    End Property
    Public Property ItemID() As Integer
        Get
            Return m_ItemID
        End Get
        Set(ByVal value As Integer)
            m_ItemID = value
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
        Me.Checked = False
        Status = ButtonStatus.NotSelected
        Me.MinimumSize = New Size(70, 40)
        Me.Invalidate()
    End Sub

    Public Event SelectionChanged(ByVal sender As Object, ByVal ItemID As Integer, ByVal NewStatus As ButtonStatus)
    Public Sub New(ByVal ItemID As Integer, ByVal ItemName As String)
        InitializeComponent()
        m_ItemID = ItemID
        Me.Checked = False
        Me.Text = ItemName
        Status = ButtonStatus.NotSelected
        Me.MinimumSize = New Size(100, 40)
        Me.Margin = New Padding(1)
    End Sub
    ''' <summary>
    ''' Only Selected checks the button; NotSelected and NotSpesified both leave it unchecked.
    ''' </summary>
    Private Sub SetBySuppliedStatue()
        ''NotSelected,  Selected, NotSpesified
        If Status = ButtonStatus.Selected Then
            Me.Checked = True

        Else
            Me.Checked = False
        End If
    End Sub
    Private Sub SubItemButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Selected and NotSpesified both go to the Else branch, so a click on a NotSpesified
        ' button makes it NotSelected, not Selected.
        If Status = ButtonStatus.NotSelected Then
            Status = ButtonStatus.Selected
        Else
            Status = ButtonStatus.NotSelected

        End If
        RaiseEvent SelectionChanged(Me, ItemID, Status)
    End Sub
End Class

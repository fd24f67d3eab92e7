Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Order.OrderItems

''' <summary>
''' Splits a check: the lines of Job1 and Job2 side by side, moved one line at a time between
''' them. Save writes both checks (Job2 first, so a new check gets its number); Cancel keeps them
''' as stored. MergeCases moves every line of one check into another.
''' </summary>
Public Class JobsHandler
    Inherits BaseControl

    Private lstJob1 As New ListBox
    Private lstJob2 As New ListBox
    Private WithEvents btnToJob2 As New POSButton
    Private WithEvents btnToJob1 As New POSButton
    Private WithEvents btnSave As New POSButton
    Private WithEvents btnCancel As New POSButton
    Private m_Job1 As Dramelio.POS.Tables.POSOrder
    Private m_Job2 As Dramelio.POS.Tables.POSOrder

    Public Property Job1() As Dramelio.POS.Tables.POSOrder
        Get
            Return m_Job1
        End Get
        Set(ByVal value As Dramelio.POS.Tables.POSOrder)
            m_Job1 = value
            ShowItems()
        End Set
    End Property

    ''' <summary>
    ''' A check not saved yet takes the table, price list and client of Job1.
    ''' </summary>
    Public Property Job2() As Dramelio.POS.Tables.POSOrder
        Get
            Return m_Job2
        End Get
        Set(ByVal value As Dramelio.POS.Tables.POSOrder)
            m_Job2 = value
            If m_Job2 IsNot Nothing AndAlso m_Job2.ID = 0 AndAlso m_Job1 IsNot Nothing Then
                m_Job2.TableID = m_Job1.TableID
                m_Job2.PriceListID = m_Job1.PriceListID
                m_Job2.ClientID = m_Job1.ClientID
                m_Job2.GuestCount = 1
                m_Job2.OpenDate = Now
            End If
            ShowItems()
        End Set
    End Property

    Public Sub New()
        Dim tbl As New TableLayoutPanel
        tbl.Dock = DockStyle.Fill
        tbl.ColumnCount = 3
        tbl.RowCount = 2
        tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 90))
        tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        tbl.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, 60))
        Dim pnlMove As New FlowLayoutPanel
        pnlMove.FlowDirection = FlowDirection.TopDown
        pnlMove.Dock = DockStyle.Fill
        Dim pnlSave As New FlowLayoutPanel
        pnlSave.FlowDirection = FlowDirection.RightToLeft
        pnlSave.Dock = DockStyle.Fill
        For Each b As POSButton In New POSButton() {btnToJob2, btnToJob1, btnSave, btnCancel}
            b.Size = New Size(84, 50)
        Next
        btnToJob2.Text = ">>"
        btnToJob1.Text = "<<"
        btnSave.Text = "Save"
        btnCancel.Text = "Cancel"
        pnlMove.Controls.AddRange(New Control() {btnToJob2, btnToJob1})
        pnlSave.Controls.AddRange(New Control() {btnCancel, btnSave})
        lstJob1.Dock = DockStyle.Fill
        lstJob2.Dock = DockStyle.Fill
        lstJob1.DisplayMember = "DisplayName"
        lstJob2.DisplayMember = "DisplayName"
        tbl.Controls.Add(lstJob1, 0, 0)
        tbl.Controls.Add(pnlMove, 1, 0)
        tbl.Controls.Add(lstJob2, 2, 0)
        tbl.Controls.Add(pnlSave, 0, 1)
        tbl.SetColumnSpan(pnlSave, 3)
        Controls.Add(tbl)
        Size = New Size(640, 420)
        Text = "Split"
    End Sub

    Public Function ShowInForm() As DialogResult
        Return ShowDialog()
    End Function

    Private Sub ShowItems()
        lstJob1.DataSource = Nothing
        lstJob2.DataSource = Nothing
        If m_Job1 IsNot Nothing Then lstJob1.DataSource = m_Job1.Items
        If m_Job2 IsNot Nothing Then lstJob2.DataSource = m_Job2.Items
        lstJob1.DisplayMember = "DisplayName"
        lstJob2.DisplayMember = "DisplayName"
    End Sub

    ''' <summary>
    ''' The line goes to the other check as a copy of its own (a new row there), and leaves this one.
    ''' </summary>
    Private Shared Sub MoveItem(ByVal ci As CaseItem, ByVal fromJob As Dramelio.Order.JobCase, ByVal toJob As Dramelio.Order.JobCase)
        toJob.Items.Add(ci.Clone(toJob), False)
        fromJob.Items.Remove(ci)
    End Sub

    Private Sub btnMove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToJob2.Click, btnToJob1.Click
        Try
            Dim lst As ListBox = IIf(sender Is btnToJob2, lstJob1, lstJob2)
            Dim ci As CaseItem = lst.SelectedItem
            If ci Is Nothing Then Exit Sub
            If sender Is btnToJob2 Then
                MoveItem(ci, m_Job1, m_Job2)
            Else
                MoveItem(ci, m_Job2, m_Job1)
            End If
            ShowItems()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Try
            If m_Job2.ID > 0 OrElse m_Job2.Items.Count > 0 Then m_Job2.Save()
            m_Job1.Save()
            CloseMyForm(DialogResult.OK)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        CloseMyForm(DialogResult.Cancel)
    End Sub

    ''' <summary>
    ''' Every line of Second goes to First, First is saved, and the emptied Second is deleted (which
    ''' a check with payments refuses).
    ''' </summary>
    Public Shared Sub MergeCases(ByVal First As Dramelio.POS.Tables.POSOrder, ByVal Second As Dramelio.POS.Tables.POSOrder)
        If First.ID = Second.ID Then Throw New Exception("Cannot merge a check with itself")
        For Each ci As CaseItem In New List(Of CaseItem)(Second.Items)
            MoveItem(ci, Second, First)
        Next
        First.Save()
        Second.Save()
        Second.Delete()
    End Sub
End Class

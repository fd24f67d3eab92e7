' Shows the on-hand balance of one catalog item, with a text prefix. Setting ItemID queues
' LoadData on the thread pool. LoadData then posts itself to the UI thread with BeginInvoke, sets
' Prefix plus the balance as the text, and makes the label visible. HandleCreated runs the same
' load, so an ItemID set before the handle exists is still loaded.
Imports System.Threading
Imports Dramelio.Catalog
Imports Dramelio.POS
Imports Dramelio.Common

Public Class ItemBalanceLabel
    Inherits Dramelio.POS.UI.POSLabel
    Private m_ItemID As Integer
    ''' <summary>
    ''' This runs on a pool thread and reposts itself, so the balance query itself runs on the UI
    ''' thread. Before the handle exists it cannot repost: it runs again when the handle is made.
    ''' </summary>
    Private Sub LoadData()

        ' With an empty connection string no lookup is made, and the label keeps its current text.
        If Services.ConnectionString = "" Then Exit Sub
        If Not Me.IsHandleCreated Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New POS.UI.Forms.BaseControl.CommonDelegate(AddressOf LoadData)
            Me.BeginInvoke(d)
        Else
            ' Prefix is read only here, so changing it shows up only at the next load.
            Me.Text = Prefix & Dramelio.Catalog.LineItem.GetItemBalance(ItemID)
            Me.Visible = True
        End If
    End Sub

    Private Sub ItemBalanceLabel_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        LoadData()
    End Sub

    Public Property ItemID As Integer
        Get
            Return m_ItemID
        End Get
        Set(ByVal value As Integer)
            m_ItemID = value
            ' Each assignment queues a load, even when the value is unchanged.
            ThreadPool.QueueUserWorkItem(AddressOf LoadData)
        End Set
    End Property
    Private m_Prefix As String = "On Hand Qty: "

    Public Property Prefix As String
        Get
            Return m_Prefix
        End Get
        Set(ByVal value As String)
            m_Prefix = value
        End Set
    End Property

    Public Sub New()

        Me.BackColor = System.Drawing.Color.White
        Me.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        IsMarked = False
        Me.Location = New System.Drawing.Point(3, 0)
        Me.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Name = "lblBalance"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Size = New System.Drawing.Size(150, 100)
        Me.TabIndex = 25
        ' The placeholder text stays until the first load finishes.
        Me.Text = "Label2"
        Me.UseCompatibleTextRendering = True


    End Sub
End Class

''' <summary>
''' A flat, Button-style POS button that stands for one catalog item: it carries the item's ID,
''' name, status and colors, and reports a click by raising Item_Clicked with the item ID. Every
''' constructor runs PreInitNormalMode for the shared look. The full constructors then fill in the
''' item data through NewInstanceByVal, whose property setters keep Tag equal to the ID, Text equal
''' to the name and, for a nonzero value, ForeColor equal to the stored foreground color. Edit opens
''' the item editor through POSTools and, when Tag is set, copies the edited name and active status
''' back onto the button.
''' </summary>
Public Class ItemButton
    Inherits Dramelio.Controls.RDButton
    ''''' Item Button represents an item tied to a menu/category.
    ''''' the item ID, name and its color is set and then 
    ''''''''''''''''''''''''EVENTS''''''''''''''''''''''''''''''''''
    Public Event Item_Clicked(ByVal sender As Object, ByVal LineItemID As Integer)

    Private m_ItemStatus As Common.ObjectStatus

    Private m_ItemEditor As ItemEditBlock

    Private m_ItemName As String

    Private m_BackColor As Integer

    ''' <summary>
    ''' Packed ARGB integer in the form Color.FromArgb takes; zero is treated as no color, so
    ''' ForeColor is left alone.
    ''' </summary>
    Private m_ForeColor As Integer

    Private m_ItemID As Integer

    Private m_ItemImage As String

    Private m_ItemImageHeight As Integer

    Private m_ItemImageWidth As Integer

    ''''''''''''''''''''''''CONSTRUCTORS-SUBS''''''''''''''''''
    '''''''' Creates a new button wirh item name, color, etc

    Public Sub New(ByVal ItemName As String, ByVal ItemID As Integer, ByVal Back As Integer, ByVal Fore As Integer, ByVal prtCategoryID As Integer)
        MyBase.New()
        NewInstanceByVal(ItemName, ItemID, Back, Fore, prtCategoryID, Common.ObjectStatus.Active)
    End Sub

    Public Sub New(ByVal ItemName As String, ByVal ItemID As Integer, ByVal Back As Integer, ByVal Fore As Integer, ByVal prtCategoryID As Integer, ByVal Status As Common.ObjectStatus)
    MyBase.New()
        NewInstanceByVal(ItemName, ItemID, Back, Fore, prtCategoryID, Status)
    End Sub

    ''' <summary>
    ''' Leaves ItemID at 0 and Tag at Nothing, so Edit still shows the editor but copies nothing
    ''' back until ItemID is assigned.
    ''' </summary>
    Public Sub New()
        PreInitNormalMode()
    End Sub

    ''''''''' Creates a new by passing only id
    Public Sub New(ByVal ItemID As Integer)
        PreInitNormalMode()
        Me.ItemID = ItemID
    End Sub


    ' pre initializer= setup the btn
    Private Sub NewInstanceByVal(ByVal ItemName As String, ByVal ItemID As Integer, ByVal Back As Integer, ByVal Fore As Integer, ByVal prtCategoryID As Integer, ByVal Status As Common.ObjectStatus)
        ' Applies the default look before the item data, so the setters below work on a fully
        ' styled button.
        PreInitNormalMode()
        ' Goes through the property so Tag gets the id and Edit copies the edited name and
        ' status back.
        Me.ItemID = ItemID
        ItemStatus = Status

        ' Any exception from the color setters is swallowed here, so ItemName is still set after a
        ' color value that cannot be used.
        Try
            ItemBackColor = Back
            ItemForeColor = Fore
        Catch ex As Exception
        End Try


        Me.ItemName = ItemName

    End Sub


    Private Sub PreInitNormalMode()
        ' SuspendLayout batches the property changes below; ResumeLayout(False) lifts the
        ' suspension without forcing an immediate layout pass.
        Me.SuspendLayout()
        MyBase.BackColor = System.Drawing.Color.Black
        Me.FlatStyle = FlatStyle.Flat
        '' default flat style for an item button
        Me.Appearance = Windows.Forms.Appearance.Button
        Me.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkBlue
        Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImageAlign = ContentAlignment.TopCenter
        ' Zero on the left and top and 3 pixels on the right and bottom leave a 3-pixel gap
        ' between neighbouring buttons in a flowing layout.
        Me.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Font = New System.Drawing.Font("verdana", 8, System.Drawing.FontStyle.Bold)
        ' Caps the button at 200 by 70 pixels, however long the item name is.
        Me.MaximumSize = New System.Drawing.Size(200, 70)

        Me.ResumeLayout(False)
    End Sub

    Public Property ItemImageHeight() As Integer
        Get
            Return m_ItemImageHeight
        End Get
        Set(ByVal value As Integer)
            m_ItemImageHeight = value
        End Set
    End Property

    Public Property ItemImageWidth() As Integer
        Get
            Return m_ItemImageWidth
        End Get
        Set(ByVal value As Integer)
            m_ItemImageWidth = value
        End Set
    End Property

    Public Property ItemImage() As String
        Get
            Return m_ItemImage
        End Get
        Set(ByVal value As String)
            m_ItemImage = value
        End Set
    End Property

    Public Sub Edit()
        Edit(-1, -1)
    End Sub

    Public Sub Edit(ByVal StationIndex As Integer, ByVal CategoryID As Integer)

        Dim NewCategory As New Dramelio.Catalog.Category(CategoryID)
        Dim Editor As ItemEditBlock
        Dim ShowFounder As Boolean
        ' Only an assembly-type category turns ShowFounder on; every other category type leaves it
        ' False.
        If NewCategory.Type = Dramelio.Catalog.CategoryType.ItemInventoryAssemblyCategory Then
            ShowFounder = True
        End If
        Editor = POSTools.ShowItemEditor(ItemID, CategoryID, 0, Me, ShowFounder)
        Editor.ShowKeyBoardForm()
        ' Tag is set only through ItemID, so a button built without an ID takes nothing back from
        ' the editor.
        If Me.Tag Is Nothing Then

        Else
            Me.ItemName = Editor.CurrentLineLineItem.Name
            Me.ItemStatus = Editor.CurrentLineLineItem.Active
        End If

    End Sub

    ''''''''''''''''''''''''PROPERTIES-SUBS''''''''''''''''''''''''''''''''''
    Public Property ItemStatus() As Common.ObjectStatus
        Get
            Return m_ItemStatus
        End Get
        Set(ByVal value As Common.ObjectStatus)
            m_ItemStatus = value
        End Set
    End Property


    ''' <summary>
    ''' Built on first read from whatever ItemID holds at that moment; a later change to ItemID does
    ''' not rebuild it.
    ''' </summary>
    Private Property ItemEditor() As ItemEditBlock
        Get
            If m_ItemEditor Is Nothing Then
                m_ItemEditor = New ItemEditBlock(Me.ItemID)
            End If
            Return m_ItemEditor
        End Get
        Set(ByVal value As ItemEditBlock)
            m_ItemEditor = value
        End Set
    End Property

    Public Property ItemName() As String
        Get
            Return m_ItemName
        End Get
        Set(ByVal value As String)
            m_ItemName = value
            ' Keeps the label shown on the button in step with ItemName.
            MyBase.Text = value
        End Set
    End Property

    Public Property ItemBackColor() As Integer
        Get
            Return m_BackColor
        End Get
        Set(ByVal value As Integer)
            m_BackColor = value


        End Set
    End Property


    Public Property ItemForeColor() As Integer
        Get
            Return m_ForeColor
        End Get
        Set(ByVal value As Integer)
            m_ForeColor = value
            Try
                ' A value of zero leaves ForeColor as it was. Any other value is read as packed
                ' ARGB, so -1 gives opaque white because its top byte is the alpha.
                If Not Val(ItemForeColor) = 0 Then
                    Me.ForeColor = System.Drawing.Color.FromArgb(ItemForeColor)
                End If
            Catch ex As Exception
        End Try
        End Set
    End Property

    Public Property CategoryID As Integer

    Public Property ItemID() As Integer
        Get
            Return m_ItemID
        End Get
        Set(ByVal value As Integer)
            m_ItemID = value
            ' Tag mirrors the ID, and Edit checks Tag to decide whether to copy editor results
            ' back.
            Me.Tag = ItemID
        End Set
    End Property


    Public Sub Button_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        ' Handlers run synchronously inside RaiseEvent, so Checked is cleared only after they
        ' return and the button does not stay checked after a click.
        RaiseEvent Item_Clicked(Me, ItemID)
        Me.Checked = False
    End Sub
End Class

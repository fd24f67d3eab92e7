''' <summary>
''' The add, insert and remove members act on the owner's child controls. Count reports
''' owner.Controls.Count, so every child control of the owner is counted, whether or not it is a
''' tab page.
''' </summary>
<Reflection.DefaultMember("Item")> _
Public Class GaTabPageCollection : Inherits System.Collections.Generic.List(Of GaTabPage)
    Implements System.Collections.IList
#Region "declaration"
    Dim lastAccessedIndex As Object = -1
    Dim lastAccessedTabPage As GaTabPage = Nothing
    Dim owner As GATabControl
#End Region

#Region "constructors"

    ''' <summary>Initializes a new TabPageCollection instance.</summary>
    ''' <param name="owner">The control that holds the collection.</param>
    Public Sub New(ByVal owner As GATabControl)
        ' The owner must not be Nothing, because every member reads owner.Controls.
        Me.owner = owner

    End Sub

#End Region

    ''' <summary>Adds the given tab page.</summary>
    ''' <param name="obj">The tab page to add.</param>
    Private Overloads Function Add(ByVal obj As Object) As Integer Implements System.Collections.IList.Add
        ' CType throws InvalidCastException for any object that is not a GaTabPage.
        Dim value As GaTabPage = CType(obj, GaTabPage)
        Add(value)
        Return owner.Controls.IndexOf(value)
    End Function

    ''' <summary>Removes the given tab page.</summary>
    ''' <param name="obj">The tab page to remove.</param>
    Private Overloads Sub Remove(ByVal obj As Object) Implements System.Collections.IList.Remove
        Dim value As GaTabPage = CType(obj, GaTabPage)
        Remove(value)
    End Sub

    ''' <summary>Gets a value indicating whether the collection contains the given tab page.</summary>
    ''' <param name="page">The desired tab page.</param>
    ''' <value>true in case of success, false otherwise.</value>
    Public Function Contains(ByVal page As GaTabPage) As Boolean
        ' A null page is rejected before the lookup. The exception names the parameter
        ' "value".
        If page Is Nothing Then
            Throw New ArgumentNullException("value")
        End If
        Return (owner.Controls.IndexOf(page) <> -1)
    End Function

    ''' <summary>Gets the number of elements contained in the Collection.</summary>
    ''' <value>number of elements contained in the Collection.</value>
    <System.ComponentModel.Browsable(False)> _
    Public Shadows ReadOnly Property Count() As Integer
        Get
            Return owner.Controls.Count
        End Get
    End Property

    ''' <summary>Removes all elements from the Collection.</summary>
    Private Sub Clear() Implements System.Collections.IList.Clear
        ' Clears every child control of the owner, not only tab pages.
        owner.Controls.Clear()
    End Sub

    ''' <summary>Removes the element at the specified Index.</summary>
    ''' <param name="index">element index.</param>
    Private Sub IListRemoveAt(ByVal Index As Integer) Implements System.Collections.IList.RemoveAt
        Dim tp As GaTabPage = CType(owner.Controls(Index), GaTabPage)
        Remove(tp)
    End Sub

    ''' <summary>Inserts a tab page at the specified index.</summary>
    ''' <param name="index">zero-based index.</param>
    ''' <param name="obj">The tab page to insert.</param>
    Private Overloads Sub Insert(ByVal index As Integer, ByVal obj As Object) Implements System.Collections.IList.Insert
        Dim tp As GaTabPage = CType(obj, GaTabPage)
        Insert(index, tp)
    End Sub

    ''' <summary>Adds a new Gatabpage to the tabControl</summary>
    ''' <param name="Tab">The tab page to add.</param>
    Public Overloads Sub Add(ByVal Tab As GaTabPage)
        ' Windows Forms appends the page at the end of owner.Controls.
        owner.controls.add(Tab)
    End Sub

    ''' <summary>Adds a new Gatabpage to the tabControl</summary>
    ''' <param name="index">zero-based index.</param>
    ''' <param name="Tab">The tab page to insert.</param>
    Public Overloads Sub Insert(ByVal index As Integer, ByVal Tab As GaTabPage)
        ' The page must be in owner.Controls before SetChildIndex can move it, because
        ' SetChildIndex throws for a control that is not a child.
        owner.Controls.add(Tab)
        owner.controls.setchildindex(tab,index)
    End Sub

    ''' <summary>Remove a  Gatabpage from the tabControl</summary>
    ''' <param name="tab">The tab page to remove.</param>
    Public Overloads Sub Remove(ByVal Tab As GaTabPage)
        owner.controls.remove(Tab)
    End Sub

    ''' <summary>Remove a  Gatabpage from the tabControl</summary>
    ''' <param name="Index">The tab page Index .</param>
    Public Overloads Sub RemoveAt(ByVal Index As Integer)
        ' Index counts all of the owner's child controls, in their z-order.
        Me.owner.Controls.RemoveAt(Index)
    End Sub

End Class

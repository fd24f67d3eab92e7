' Wraps an Options control in a form and exposes its mode, case item, item ID, caption, comment
' and line item as form properties. Each getter reads from Options. The writable properties pass
' their values on to it, so the form holds no state of its own.
Imports Dramelio.POS
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Order.OrderItems
Imports System.Windows.Forms
Public Class frmEntry



    Public Property Mode() As CaseItemOptions.CaseItemOptionLayoutMode
        Get
            Return Options.Mode
        End Get
        Set(ByVal value As CaseItemOptions.CaseItemOptionLayoutMode)
            Options.Mode = value
        End Set
    End Property
    Public Property CaseItem() As CaseItem
        Get
            Return Options.CaseItem
        End Get
        Set(ByVal value As CaseItem)
            ' Assignment goes through Options.SetValue rather than a plain property set, while
            ' reading returns Options.CaseItem.
            Options.SetValue(value)
        End Set
    End Property
    Public ReadOnly Property ItemID() As Integer
        Get
            Return Options.ItemID
        End Get
    End Property
    Public Property Caption() As String
        Get
            Return Options.Text
        End Get
        Set(ByVal value As String)
            Options.Text = value
        End Set
    End Property


    Public Property Comment() As String
        Get
            Return Options.Comment
        End Get
        Set(ByVal value As String)
            Options.Comment = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only here, so the line item can only come from Options.
    ''' </summary>
    Public ReadOnly Property LineItem() As LineItem
        Get
            Return Options.LineItem
        End Get
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Options_Load(sender As Object, e As System.EventArgs) Handles Options.Load

    End Sub
End Class

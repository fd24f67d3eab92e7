''' <summary>
''' Extends the ListView column header with a slot for any Control, which the Control property
''' stores and returns unchanged, plus a read-only ControlType. The two private handlers bind late
''' on sender, so they work with any control that has a BackColor member: entering sets it to White
''' and leaving sets it to WhiteSmoke.
''' </summary>
Public Class WeltevelColumnHeader
    Inherits System.Windows.Forms.ColumnHeader

    Private mControl As Control
    Private mControlType As WeltevelControlType

    Public Event ControlUpdated(ByVal semder As Object, ByVal e As EventArgs)
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' mControlType is never assigned in this class, so this returns the default of
    ''' WeltevelControlType.
    ''' </summary>
    Public ReadOnly Property ControlType() As WeltevelControlType
        Get
            Return Me.mControlType
        End Get
    End Property

    Public Property Control() As Control
        Get
            Return Me.mControl
        End Get
        Set(ByVal value As Control)
            Me.mControl = value
        End Set
    End Property


    Private Sub CheckBox_Enter(ByVal sender As Object, ByVal e As EventArgs)
        sender.backcolor = System.Drawing.Color.White
    End Sub

    Private Sub CheckBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        sender.backcolor = System.Drawing.Color.WhiteSmoke
    End Sub
End Class

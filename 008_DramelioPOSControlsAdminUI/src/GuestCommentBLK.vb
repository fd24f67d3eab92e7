' Edits and saves one guest comment through a control bound to GuestCommentBindingSource, whose
' data source holds the comment being edited. The constructors fill the type and status combo
' boxes with enum names and bind either a new comment or one loaded by ID. Both save handlers call
' SaveME, which copies the combo selections onto the bound comment and saves it. Changing
' ObjectItemID reloads the comment for that ID.
Imports Dramelio
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

Public Class GuestCommentBLK


    Private Sub SaveME()
        With CType(GuestCommentBindingSource.DataSource, Order.GuestComment.GuestComment)
            ' Enum.Parse needs the combo text to match an enum member name exactly, so an empty or
            ' unknown selection throws an ArgumentException before Save runs.
            .Type = CType([Enum].Parse(GetType(Order.GuestComment.GuestCommentType), cboType.Text), Order.GuestComment.GuestCommentType)
            .Status = CType([Enum].Parse(GetType(ObjectStatus), cboStatus.Text), ObjectStatus)
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Any new ObjectItemID replaces the bound comment with one built from that ID.
    ''' </summary>
    Private Sub GuestCommentBLK_ObjectItemIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ObjectItemIDChanged
        Me.GuestComment = New Order.GuestComment.GuestComment(Me.ObjectItemID)
    End Sub

    Private Sub GuestCommentBLK_SaveClose(ByVal sender As System.Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            SaveME()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            ' Setting Cancel on failure keeps the control open so the user can correct the input.
            Cancel = True
        End Try
    End Sub

    Public Property GuestComment() As Order.GuestComment.GuestComment
        Get
            Return CType(GuestCommentBindingSource.DataSource, Order.GuestComment.GuestComment)
        End Get
        Set(ByVal value As Order.GuestComment.GuestComment)
            ' A Nothing value is ignored, so the previously bound comment stays in place.
            If value Is Nothing Then Return
            GuestCommentBindingSource.DataSource = value
            Me.ObjectItemID = value.GuestCommentID
        End Set
    End Property

    Private Sub GuestCommentBLK_SaveNew(ByVal sender As System.Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        Try
            SaveME()
            ' A list-edit control resets its own ID for the next entry. Otherwise a fresh instance
            ' of this control is shown for the next comment.
            If Me.IsListEditControl Then
                Me.ObjectItemID = 0
            Else
                Dim frm As New GuestCommentBLK
                frm.ShowControlInForm("", True)
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        CommonPOSTools.GetEnumValues(GetType(Order.GuestComment.GuestCommentType), cboType)
        CommonPOSTools.GetEnumValues(GetType(ObjectStatus), cboStatus)
        GuestCommentBindingSource.DataSource = New Order.GuestComment.GuestComment
        Me.IsModal = True
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal GuestCommentID As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        CommonPOSTools.GetEnumValues(GetType(Order.GuestComment.GuestCommentType), cboType)
        CommonPOSTools.GetEnumValues(GetType(ObjectStatus), cboStatus)
        GuestCommentBindingSource.DataSource = New Order.GuestComment.GuestComment(GuestCommentID)
        Me.IsModal = True
        ' Add any initialization after the InitializeComponent() call.

    End Sub


End Class

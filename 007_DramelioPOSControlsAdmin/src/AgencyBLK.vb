Imports Dramelio.Financial
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS
Imports Dramelio.Data
Imports Dramelio.Globals

Public Class AgencyBLK
    Inherits POSBaseControl

    Dim m_agency As Agency
    Dim type As AgencyType
    Public Property Agency() As Agency
        Get
            Return m_agency
        End Get
        Set(ByVal value As Agency)
            m_agency = value
            ' A Nothing value is stored, but the binding source keeps the previous agency on
            ' screen.
            If value Is Nothing Then
                Exit Property
            End If
            Me.AgencyBindingSource.DataSource = value
        End Set
    End Property

    Private Sub PreLoad()

    End Sub

    Private Sub AgencyBLK_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CacnelChanges
        Me.ParentForm.Dispose()

    End Sub

    Private Sub AgencyBLK_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.DeleteItem
        Try
            Me.Agency.Delete()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        PreLoad()

        ' Add any initialization after the InitializeComponent() call.
        Me.Agency = New Agency()

    End Sub
    Public Sub New(ByVal nType As AgencyType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        PreLoad()
        ' Add any initialization after the InitializeComponent() call.
        Me.Agency = New Agency()
        Me.type = nType
        Me.Agency.Type = nType
    End Sub
    Public Sub New(ByVal AgencyID As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        PreLoad()
        ' Add any initialization after the InitializeComponent() call.
        Me.Agency = New Agency(AgencyID)
        ' Keep the loaded type so that SaveMe writes it back unchanged.
        Me.type = Me.Agency.Type
    End Sub
    Private Sub SaveMe()
        ' Every save overwrites Agency.Type with the stored type. After the parameterless
        ' constructor, that is AgencyType's default value.
        Me.Agency.Type = Me.type
        Me.Agency.Save()
    End Sub

    Private Sub AgencyBLK_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveClose
        Try
            SaveMe()
            ' The form closes only after Save returns. If Save throws, it stays open with the
            ' edits.
            Me.ParentForm.Dispose()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            Cancel = True
        End Try
    End Sub
    Private Sub AgencyBLK_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveNew
        Try
            SaveMe()
            ' The next agency starts with the same type as the one just saved.
            Me.ParentForm.Dispose()
            Dim ag As New AgencyBLK(Me.type)
            ag.ShowControlInForm("New Agency ", True)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub


End Class

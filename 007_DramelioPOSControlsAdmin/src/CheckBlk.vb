''' <summary>
''' Stores a check and passes each non-null check on to CheckHandler1.
''' </summary>
Public Class CheckBlk

    Public Property CrCheck() As Dramelio.Financial.Checks.Check
        Get
            Return m_Check
        End Get
        Set(ByVal value As Dramelio.Financial.Checks.Check)
            m_Check = value
            ' Setting Nothing clears the stored field but leaves CheckHandler1 with the last check
            ' it was given.
            If value Is Nothing Then
            Else
                Me.CheckHandler1.CrCheck = value
            End If

        End Set
    End Property


    Dim m_Check As Dramelio.Financial.Checks.Check


    Private Sub CheckBlk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class

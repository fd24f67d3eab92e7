''' <summary>
''' Passes AccountId reads and writes straight through to spEntry.AccountID, keeping no copy.
''' </summary>
Public Class frmSpecialEntry

    Public Property AccountId As Integer
        Get
            Return spEntry.AccountID
        End Get
        Set(value As Integer)
            spEntry.AccountID = value
        End Set
    End Property

End Class

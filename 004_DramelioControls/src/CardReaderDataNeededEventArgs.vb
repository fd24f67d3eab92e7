''' <summary>
''' Carries the expiration date, card number and security code between CardReader and its NeedData
''' handlers.
''' </summary>
Public Class CardReaderDataNeededEventArgs

    Inherits EventArgs
    Public Property ExpirationDate As Date
    Public Property CardNumber As String
    Public Property SecurityCode As String
End Class

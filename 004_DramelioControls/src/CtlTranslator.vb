''' <summary>
''' Holds an English and an Arabic caption and writes one of them to the text member of the object
''' given to the constructor, resolved by late binding at run time.
''' </summary>
Public Class CtlTranslator
    Private Parent As Object
    Public Sub New(ByVal Parent As Object)
        Me.Parent = Parent
    End Sub
    Private mEngText As String = ""
    Public Property EngText As String
        Get
            Return mEngText
        End Get
        Set(ByVal value As String)
            mEngText = value
        End Set
    End Property
    Private mArText As String = ""
    Public Property ArText As String
        Get
            Return mArText
        End Get
        Set(ByVal value As String)
            mArText = value
        End Set
    End Property
    ''' <summary>
    ''' Arabic is the default; pass False for the English text.
    ''' </summary>
    Sub Translate(Optional ByVal Arabic As Boolean = True)

        If Arabic Then
            Parent.text = mArText
        Else
            Parent.text = mEngText
        End If
    End Sub
End Class

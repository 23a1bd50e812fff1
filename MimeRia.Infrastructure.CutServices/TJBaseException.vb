''' <summary>
''' Base of the coded exceptions.
''' </summary>
<Serializable()> Public MustInherit Class TJBaseException
    Inherits ApplicationException

    ''' <summary>
    ''' Protected, so only derived exception types can construct this base class.
    ''' </summary>
    Protected Sub New()
    End Sub

    Protected Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Protected Sub New(ByVal message As String, ByVal innerException As Exception)
        ' The cause stays reachable through InnerException, keeping the original failure's details
        ' and stack trace.
        MyBase.New(message, innerException)
    End Sub
End Class

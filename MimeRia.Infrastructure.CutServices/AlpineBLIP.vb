''' <summary>
''' Adds nothing to BLIPBase but a private constructor, so GetInstance is the only way to get one
''' and returns a new object on every call.
''' </summary>
Public Class AlpineBLIP
    Inherits BLIPBase

    Private Sub New()
        MyBase.New()
    End Sub

    Public Overloads Shared Function GetInstance() As AlpineBLIP
        Return New AlpineBLIP
    End Function

End Class

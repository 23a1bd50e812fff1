''' <summary>
''' Holds a new index and an old index as a pair, and because the constructor is private, instances
''' come only from GetInstance.
''' </summary>
Public Class CrossRef
    Public newIx As Integer
    Public oldIx As Integer

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As CrossRef
        Return New CrossRef
    End Function

End Class

''' <summary>
''' Carries an ID and overrides Message with a fixed sentence that embeds that ID in place of the
''' base message.
''' </summary>
Public Class InvalidXpertIDException
    Inherits ApplicationException

    Private _id As String

    Public Sub New(ByVal xpertId As String)
        _id = xpertId
    End Sub

    Public Overrides ReadOnly Property Message() As String
        Get
            Return "XpertID: " & _id & " does not exist in OptiFab database"
        End Get
    End Property

End Class

''' <summary>
''' Formatter that WeinigAF supplies for Weinig files. WriteFiles writes nothing and returns the
''' Boolean True converted to text, and Execute hands that text back on every call.
''' </summary>
Public Class WeinigFormatter
    Inherits SawFileFormatterBase

    Private Sub New()
    End Sub

#Region " SHARED METHODS "

    Public Shared Function GetInstance() As WeinigFormatter
        ' Factory Method for creating a new instance
        Return New WeinigFormatter()
    End Function

#End Region

#Region " IMPLEMENTATION "
    Public Overrides Function WriteFiles(ByVal recipeResultsCollection As Collection, ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator) As String
        Return True
    End Function

#End Region


End Class

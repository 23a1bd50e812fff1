' Writes files from recipe results and an XPath iterator and returns a String. Both parameters
' default to ByVal.
Imports System.Xml.XPath
Public Interface ISawFileFormatter

    Function WriteFiles(recipeResultsCollection As Collection, _
                        WOnodeIter As XPathNodeIterator) As String

End Interface

' Executes with an IBLIP and a formatter passed ByRef plus recipe results and an XPath iterator,
' returning a String. ISawFileAF supplies this strategy and both collaborators.
Imports System.Xml.XPath
Public Interface ISawFileStrategy

    Function Execute(ByRef thisBLIP As IBLIP, _
                    ByRef thisFormatter As ISawFileFormatter, _
                    ByVal recipeResultsCollection As Collection, _
                    ByVal WOnodeIter As XPathNodeIterator) As String

End Interface

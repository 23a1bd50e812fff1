''' <summary>
''' Base class for saw-file formatters. Subclasses implement WriteFiles, which
''' SawFileStrategyBase.Execute calls after labeling to produce its result string.
''' </summary>
Public MustInherit Class SawFileFormatterBase
    Implements ISawFileFormatter

#Region " ABSTRACT METHODS "

    Public MustOverride Function WriteFiles(ByVal recipeResultsCollection As Collection, _
        ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator) As String _
        Implements ISawFileFormatter.WriteFiles

#End Region

#Region " VIRTUAL METHODS "

#End Region

End Class

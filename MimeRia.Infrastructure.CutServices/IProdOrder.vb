''' <summary>
''' Resource that creates a production order from a recipe results collection and an XPath iterator,
''' persists it, and exposes its fully qualified file name. Create and persist each return a
''' Boolean.
''' </summary>
Public Interface IProdOrder
    Inherits IResource

    ReadOnly Property FullyQualifiedFileName() As String


    Function CreateProdOrder(ByVal recipeResultsCollection As Collection,
                            ByVal WOnodeIter As Xml.XPath.XPathNodeIterator) As Boolean

    Function PersistProdOrder() As Boolean

End Interface

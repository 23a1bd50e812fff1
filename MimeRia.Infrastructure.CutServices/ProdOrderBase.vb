''' <summary>
''' Base production-order step. CreateProdOrder asks SawFileAF for the factory matching
''' pProdOrderType, which a subclass sets in its constructor, and runs that factory's strategy with
''' GetBLIP(), the formatter, the recipe results and the work-order node. It stores the returned
''' name for FullyQualifiedFileName and returns True. PersistProdOrder returns False.
''' </summary>
Public MustInherit Class ProdOrderBase
    Implements IProdOrder

    Protected pProdOrderType As ProdOrderType

    Protected pFullyQualifiedFileName As String

    Public Overridable Function CreateProdOrder(ByVal recipeResultsCollection As Collection, ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator) As Boolean Implements IProdOrder.CreateProdOrder
        With SawFileAF.GetSawFileAF(pProdOrderType)
            pFullyQualifiedFileName = .GetSawFileStrategy.Execute( _
                    .GetBLIP(), _
                    .GetSawFileFormatter, _
                    recipeResultsCollection, WOnodeIter)
        End With
        Return True
    End Function

    Public Overridable ReadOnly Property FullyQualifiedFileName() As String Implements IProdOrder.FullyQualifiedFileName
        Get
            Return pFullyQualifiedFileName
        End Get
    End Property

    Public Function PersistProdOrder() As Boolean Implements IProdOrder.PersistProdOrder
        Return False
    End Function

End Class

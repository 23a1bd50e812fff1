Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' Base for the result decorators. VerifyCanDecorate is the shared gate for Nothing, empty and
''' wrong-type collections.
''' </summary>
Public MustInherit Class RecipeResultsDecoratorBase
#Region "Protected Members"
Protected pWOIter As XPathNodeIterator
Protected pWONode As XmlNode
Protected pMLNodeCopiedFrom As XmlNode
Protected pMLNodeList As XmlNodeList
Protected pWONodelist As XmlNodeList
#End Region


#Region "private constructor"
    Protected Sub New()
    End Sub
#End Region

    ''' <summary>
    ''' Only the first element is checked, and only by type Name. Callers that walk every element
    ''' must still check each type.
    ''' </summary>
    Protected Overridable Function VerifyCanDecorate(ByRef recipeResultsCollection As Collection) As Boolean

        'blank or empty RR collection cannot be decorated with additional IXs.
        If (recipeResultsCollection Is Nothing) OrElse (recipeResultsCollection.Count <= 0) Then Return False

        'Test to see that the collection contains recipe results RR collection (product collection).
        If recipeResultsCollection(1).GetType.Name.Equals(GetType(RecipeResults).Name) = False Then Return False

        Return True
    End Function

    Protected Function GetLastMLNodeIndex(ByVal WoIter As XPathNodeIterator) As Integer
        pWONodelist = WorkOrderFacade.GetInstance.GetXmlNodeListWorkOrder
        ' CurrentPosition is 1-based and 0 before the first MoveNext, so the iterator must already
        ' be on a work-order node.
        pWONode = pWONodelist.Item((WoIter.CurrentPosition - 1))
        pMLNodeList = WorkOrderFacade.GetInstance.GetXmlNodeListMaterialListDetail(pWONode)
        Return pMLNodeList.Count
    End Function

End Class

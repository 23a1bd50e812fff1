' Base for work order decorators. Subclasses implement Decorate over recipe results and prepulled
' pieces, using these helpers to find work order XML and append label elements. pWOF is never
' assigned here, so a subclass must set it before any helper runs.
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports System.Xml
Imports MagicMath.OSWFLib

Public MustInherit Class WorkOrderDecoratorBase

    Protected pWOF As WorkOrderFacade

    Public MustOverride Function Decorate(ByRef recipeResultsCollection As Collection, ByRef prepullCollection As PrepulledPieceCollection, ByVal WOIter As XPath.XPathNodeIterator) As Collection

    Protected Function GetMLNodeList(ByRef WOIter As XPath.XPathNodeIterator) As XmlNodeList

        ' Looks up work orders by the iterator's name and uses only the first match.
        Return pWOF.GetXmlNodeListMaterialListDetail(pWOF.GetXmlNodeListWorkOrderByName(pWOF.GetWOName(WOIter)).Item(0))

    End Function

    Protected Function GetJobID(ByRef WOIter As XPath.XPathNodeIterator, ByVal prodIx As Integer) As String

        Return pWOF.GetMLJobID(pWOF.GetMaterialListDetailIteratorAtIndex(WOIter, prodIx))

    End Function

    Protected Function AddJustifiedLabel(ByVal node As System.Xml.XmlNode, ByVal text As String, ByVal length As Double, ByVal justification As String) As Boolean

        ' InsertBefore with a Nothing reference appends, so the elements are added at the end of
        ' node in the order text, length, justification. The length is written with CStr in the
        ' current culture, and the result is always True.
        Dim textNode As XmlNode = node.InsertBefore(pWOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "textForLabel", Nothing), Nothing)
        textNode.InnerText = text
        Dim lengthNode As XmlNode = node.InsertBefore(pWOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "lengthToMark", Nothing), Nothing)
        lengthNode.InnerText = CStr(length)
        Dim justNode As XmlNode = node.InsertBefore(pWOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "justification", Nothing), Nothing)
        justNode.InnerText = justification
        Return True


    End Function

End Class

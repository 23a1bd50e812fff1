' For each recipe result that was optimized and left a positive drop with no waste, the
' material-list entry of the recipe's last product is cloned, rewritten as a single drop piece,
' and appended after that work order's existing entries. The work order is found by matching the
' iterator's current position against the facade's list of cuttable work orders. In each clone the
' label, length, quantity and operations are replaced, and two elements are inserted before the
' comment or the cutting operations. Errors while building a clone are caught and skipped, so the
' remaining results are still processed.
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports System.Xml

''' <summary>
''' Adds each usable recipe drop to the work order's material list as a one-piece elrotix item.
''' </summary>
Public Class AddRecipeResultDropsToWODMDecorator

    ''' <summary>
    ''' Combined with the result's position in the collection, so the third result is labelled "drop
    ''' board#3".
    ''' </summary>
    Private Const DROPDESC As String = "drop board#"
    Private _WOF As WorkOrderFacade

    Private Sub New()
        _WOF = WorkOrderFacade.GetInstance
    End Sub

    Public Shared Function GetInstance() As AddRecipeResultDropsToWODMDecorator
        Return New AddRecipeResultDropsToWODMDecorator
    End Function

    Public Function DecorateWODM_DecorateRecipeResults(ByVal recipeResultsCollection As Collection, ByVal WOnodeIter As XPath.XPathNodeIterator) As Boolean
        Dim nodeList As XmlNodeList = _WOF.GetXmlNodeListIsCuttableWorkOrder
        ' CurrentPosition is 1-based, so subtracting 1 gives the XmlNodeList index; this assumes
        ' the iterator walks the same node set in the same order.
        Dim WONode As XmlNode = nodeList.Item(WOnodeIter.CurrentPosition - 1)
        Dim mlNodeList As XmlNodeList
        Dim mlNode As XmlNode
        For i As Integer = 1 To recipeResultsCollection.Count
            Dim recipeResult As RecipeResults = CType(recipeResultsCollection.Item(i), RecipeResults)
            ' Only optimized results whose leftover is a drop, with nothing counted as waste,
            ' become new pieces.
            If recipeResult.Optimized AndAlso _
               recipeResult.DropLen > 0 AndAlso recipeResult.WasteLen = 0 Then
                mlNodeList = _WOF.GetXmlNodeListMaterialListDetail(WONode)
                Dim prodIx() As Integer = recipeResult.GetProdIx
                ' The last used entry of the product index array holds a 1-based material-list
                ' position; for ProdCnt 3 and indexes {4, 7, 2} it picks position 2, which is item
                ' 1.
                mlNode = mlNodeList.Item(prodIx(recipeResult.ProdCnt - 1) - 1)
                Try
                    ' Clone copies the node with all its children, so the edits below leave the
                    ' original entry untouched until the copy is appended.
                    Dim clone As XmlNode = mlNode.Clone
                    Dim labelNode As XmlNode
                    Dim realNode As XmlNode

                    ' the pieceLabel
                    labelNode = _WOF.GetXmlNodeListPlotLabel(clone).Item(0)
                    labelNode.InnerText = DROPDESC & i

                    ' the to-length, decimalLength and lengthDesc
                    Dim toLenNode As XmlNode = _WOF.GetXmlNodeListDecimalLength(_WOF.GetXmlNodeListLengthDetail(clone).Item(0)).Item(0)
                    toLenNode.InnerText = UnitConversion.GetInstance.Convert(recipeResult.DropLen, RecipeBase.RECIPE_UOM, UOM.millimeter.Description.ToString)
                    Dim lenDescNode As XmlNode = _WOF.GetXmlNodeListLengthDescription(_WOF.GetXmlNodeListLengthDetail(clone).Item(0)).Item(0)
                    lenDescNode.InnerText = toLenNode.InnerText + UOM.millimeter.Description.ToString

                    ' the productQuantity
                    realNode = _WOF.GetXmlNodeListProductQuantity(clone).Item(0)
                    realNode.InnerText = "1"

                    ' the textForLabel
                    Dim textNode As XmlNode = _WOF.GetXmlNodeListTextForLabel(_WOF.GetXmlNodeListUserMemberLabel(_WOF.GetXmlNodeListMarkingOperations(clone).Item(0)).Item(0)).Item(0)
                    textNode.InnerText = labelNode.InnerText

                    ' LO.PL04.21, mark only "user member label"
                    Dim _user As XmlNode = _WOF.GetXmlNodeListUserMemberLabel(_WOF.GetXmlNodeListMarkingOperations(clone).Item(0)).Item(0)

                    ' the lead-edge of machine-dependent operations
                    Dim _leftCut, _rightCut, _mark, _cut As XmlNode
                    ' Both end cuts are read before RemoveAll, which detaches every child and
                    ' attribute; re-appending them leaves the cutting operations with just these
                    ' two cuts.
                    _leftCut = _WOF.GetXmlNodeListLeftEndCut(_WOF.GetXmlNodeListCuttingOperations(clone).Item(0)).Item(0)
                    _rightCut = _WOF.GetXmlNodeListRightEndCut(_WOF.GetXmlNodeListCuttingOperations(clone).Item(0)).Item(0)
                    _mark = _WOF.GetXmlNodeListMarkingOperations(clone).Item(0)
                    _mark.RemoveAll()
                    _cut = _WOF.GetXmlNodeListCuttingOperations(clone).Item(0)
                    _cut.RemoveAll()

                    _mark.AppendChild(_user)
                    _cut.AppendChild(_leftCut)
                    _cut.AppendChild(_rightCut)

                    ' the comment node
                    Dim nextNode As XmlNode
                    ' isElroTix and pieceFunction go before the comment, or before
                    ' cuttingOperations when there is no comment. The resulting order is
                    ' isElroTix, pieceFunction, then that node.
                    nextNode = _WOF.GetXmlNodeListComment(clone).Item(0)
                    If nextNode Is Nothing Then
                        nextNode = _WOF.GetXmlNodeListCuttingOperations(clone).Item(0)
                    End If

                    ' the new leftOverPiece node
                    Dim leftOverPieceNode As XmlNode
                    leftOverPieceNode = _WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "isElroTix", Nothing)
                    leftOverPieceNode.InnerText = Boolean.TrueString.ToLower
                    clone.InsertBefore(leftOverPieceNode, nextNode)

                    ' the new pieceFunction node
                    nextNode = _WOF.GetXmlNodeListComment(clone).Item(0)
                    If nextNode Is Nothing Then
                        nextNode = _WOF.GetXmlNodeListCuttingOperations(clone).Item(0)
                    End If
                    Dim pieceFunctionNode As XmlNode
                    pieceFunctionNode = _WOF.XMLDataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "pieceFunction", Nothing)
                    pieceFunctionNode.InnerText = PieceFunctionTypes.Elrotix.Description
                    clone.InsertBefore(pieceFunctionNode, nextNode)

                    ' Appended under the parent of the first entry, so the drop joins the end of
                    ' this work order's material list.
                    mlNodeList.Item(0).ParentNode.AppendChild(clone)


                    ' re-label the drops
                    recipeResult.DropProdIx = mlNodeList.Count
                Catch ex As Exception

                End Try
            End If
        Next

        Return True
    End Function
End Class

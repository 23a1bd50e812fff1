' Runs a full production-order build for the current work order and saves the outcome. It loads
' the inventory, recipe and prepull collections for the current material list's product into the
' base class fields. It then runs a fixed chain of decorators over those collections and the work
' order XML, and derives cart material lists from them. Prepull, recipe and cart rows are saved
' and committed through the "work_order" database manager. Batched material-list quantities follow
' in a second commit, and production orders are created last. The private helpers read the shared
' pWorkOrderFacade, pWOIter and collection fields filled at the start of the override, so they
' only work after that setup.
Imports MimeRia.Infrastructure.JalriTo

Public Class ProdOrderBuilderReal
    Inherits ProdOrderBuilderBase

#Region " Constructors "
    Private Sub New()
    End Sub
#End Region

#Region " Shared Factory "
    ''' <summary>
    ''' Each call returns a new builder, so fields filled during one build are never shared with
    ''' another.
    ''' </summary>
    Public Shared Function GetInstance() As ProdOrderBuilderReal
        Return New ProdOrderBuilderReal
    End Function
#End Region

#Region " Overrides "
    ''' <summary>
    '''    Wraps <seeCref="RecipeResultsAdapter">recipe results</seeCref>
    '''    in a collection
    ''' </summary>
    Protected Overrides Sub ProcessRecipeResourceCollection()
        Dim carts As RecipeResultsMaterialLists
        Dim invProdAndWOProdCol As ProductInventoryAndRecipeResults
        Dim product As String
        Dim productDescription As String

        ' The product ID comes from the material-list iterator's current position, so pMLIter must
        ' already point at the material list being processed.
        product = pWorkOrderFacade.GetMLProductID(pMLIter)

        invProdAndWOProdCol = GetInvProductAndWOProduct(product)
        ' The three collections are copied into base fields because every later step, including
        ' the save helpers, reads them from there rather than from the returned bundle.
        pRecipeResultsCollection = invProdAndWOProdCol.RecipeResultsCollection
        pInvProductCollection = invProdAndWOProdCol.InvProductCollection
        pPrepullCollection = invProdAndWOProdCol.PrepullCollection

        ' These decorators all receive the same recipe results collection instance in this order,
        ' so any change an earlier one makes is visible to the later ones; the prepull update then
        ' runs against the work order.
        RecipeResultsAddBPToWorkOrderDataModel.GetInstance.Decorate(pRecipeResultsCollection, pWOIter)
        'calculates drop lengths
        RecipeResutsAddDropLenDecorator.GetInstance.Decorate(pRecipeResultsCollection, pWOIter)
        'ccr 14301 - Elrotix work order completion does not print outfeed cart on BOL or end label
        AddCartSequenceToWorkOrder.GetInstance.Decorate(pRecipeResultsCollection, pPrepullCollection, pWOIter)
        'prepull work order completions
        PrepullingAdapter.GetInstance.UpdateWorkOrder(pPrepullCollection, pWOIter)

        productDescription = pWorkOrderFacade.GetMLProductDescription(pMLIter)
        ' The cart lists must be calculated before the saves, because SaveCarttoDb takes
        ' carts.Carts as its input.
        carts = RecipeResultsMaterialLists.GetInstance
        carts.CalcMaterialLists(pRecipeResultsCollection, pPrepullCollection, productDescription)
        ' Complete work order machine instructions
        Dim lWorkOrderNode As Xml.XmlNode = pWorkOrderFacade.GetXmlNodeListWorkOrderByName(pWorkOrderFacade.GetWOName(pWOIter)).Item(0)
        ' The node is the first work order whose name matches the current work order's name, and
        ' its markings are completed in the XML before any database save.
        CompleteWorkOrderMachineInstructions.GetInstance.CompleteMarkings(lWorkOrderNode)


        ' SaveCarttoDb registers no database manager itself and relies on SaveRecipeToDb, which
        ' always registers "work_order", having run just before it.
        SavePrepullToDb()
        'Save recipe and carts information to database
        SaveRecipeToDb()
        SaveCarttoDb(carts.Carts)

        ' One commit covers the prepull, recipe and cart saves above; UpdateBatchedML issues its
        ' own commit afterward.
        MimeRia.Infrastructure.JalriTo.DBPortal.GetInstance().Commit("work_order")

        'Update the BatchedML's units and quantity buckets
        UpdateBatchedML()

        ' Production orders are created only after both commits have run.
        CreateProdOrders()

    End Sub
    'called by ProcessRecipeResourceCollection to tranfer changes in prepull to the database
    Private Sub SavePrepullToDb()
        ' There is nothing to save when there is no prepull collection or it holds no prepulled
        ' pieces.
        If IsNothing(pPrepullCollection) Then Exit Sub
        If pPrepullCollection.PrepulledPieceCount > 0 Then
            Dim lPrepullMLDetailIDs As Hashtable
            Dim lEnum As IEnumerator
            Dim lToDB As MimeRia.Infrastructure.JalriTo.PrepullToDB
            Dim pPrepull As PrepulledPieceCollection.PrepulledPiece
            Dim mlId As Integer
            Dim productItemId As Integer
            DBPortal.GetInstance.AddDbMgr("work_order", BlockingPanelOptionUtil.GetConnectionString)
            lEnum = pPrepullCollection.GetPrepullEnum
            lPrepullMLDetailIDs = New Hashtable
            ' Builds a map from material-list detail ID to product item ID, both as strings; when
            ' several pieces resolve to the same detail ID, only the first piece's product is
            ' kept. For example, pieces with ProdIx 3, 3 and 5 yield two entries, and any piece
            ' whose index matches no detail lands under the key "-1".
            While lEnum.MoveNext
                pPrepull = CType(lEnum.Current, PrepulledPieceCollection.PrepulledPiece)
                mlId = GetMaterialListDetailID(pPrepull.ProdIx)
                productItemId = pPrepull.Product.ProductItemID
                If Not lPrepullMLDetailIDs.Contains(mlId.ToString) Then
                    lPrepullMLDetailIDs.Add(mlId.ToString, productItemId.ToString)
                End If
            End While
            lToDB = New MimeRia.Infrastructure.JalriTo.PrepullToDB
            lToDB.PrepullValues = lPrepullMLDetailIDs
            lToDB.Save()
        End If
    End Sub
    'called by ProcessRecipeResourceCollection to tranfer changes in recipe to the database
    Private Sub SaveRecipeToDb()

        ' The "work_order" manager is registered here unconditionally, so the cart save that
        ' follows has it even when there were no prepulled pieces.
        DBPortal.GetInstance.AddDbMgr("work_order", BlockingPanelOptionUtil.GetConnectionString)
        Dim RecipeToDB As New MimeRia.Infrastructure.JalriTo.RecipeToDB
        RecipeToDB.Uid = "work_order"
        ' Infeed sequence numbers start at 1 and advance only for items that are RecipeResults, so
        ' skipped items leave no gap: items [recipe, other, recipe] get sequences 1 and 2.
        Dim infeedSequence As Integer = 1

            If Not pRecipeResultsCollection Is Nothing Then
                If pRecipeResultsCollection.Count > 0 Then
                    Dim sessID As Integer
                    Dim thisObj As MimeRia.Infrastructure.JalriTo.RecipeValue
                    Dim myRecipeResults As RecipeResults
                    ' The collection is walked with one-based indexes, from 1 to Count.
                    For sessID = 1 To pRecipeResultsCollection.Count
                        If TypeOf pRecipeResultsCollection.Item(sessID) Is CutServices.RecipeResults Then
                            thisObj = New MimeRia.Infrastructure.JalriTo.RecipeValue
                            myRecipeResults = CType(pRecipeResultsCollection.Item(sessID), CutServices.RecipeResults)
                            thisObj.IsOptimized = myRecipeResults.Optimized
                            thisObj.HasElrotix = myRecipeResults.Elrotix
                            thisObj.IsDecorated = myRecipeResults.IsDecorated
                            thisObj.CanAddCutPiece = myRecipeResults.CanAddCutPiece
                            thisObj.ComboLength = CType(myRecipeResults.ComboLen, Decimal)
                            thisObj.WasteLength = CType(myRecipeResults.WasteLen, Decimal)
                            thisObj.TotalKerf = CType(myRecipeResults.TotalKerf, Decimal)
                            thisObj.InitialOffCut = CType(myRecipeResults.InitialOffcut, Decimal)
                            thisObj.MaterialListDetailIds = GetMaterialListDetailIDs(myRecipeResults)
                            thisObj.Score = CType(myRecipeResults.Score, Decimal)
                            thisObj.BlockingPanelNum = myRecipeResults.BlockingPanelNumber
                            thisObj.StackCount = myRecipeResults.StackCnt
                            thisObj.StackID = myRecipeResults.StackID

                            ' InvIx is used directly as the key into the inventory collection to
                            ' find the stock product this recipe cuts from.
                            Dim myInvIx As Integer = myRecipeResults.InvIx
                            Dim invProd As Product = CType(pInvProductCollection(myInvIx), Product)
                            thisObj.ProductItemID = invProd.ProductItemID
                            thisObj.InfeedSequence = infeedSequence
                            RecipeToDB.AddRecipe(thisObj)
                            infeedSequence += 1
                        End If
                    Next
                End If
            End If

        ' Save runs even when the recipe collection is Nothing or empty, in which case no recipes
        ' have been added.
        RecipeToDB.Save()

    End Sub
    'called by ProcessRecipeResourceCollection
    Private Function GetMaterialListDetailIDs(ByVal rrs As RecipeResults) As ArrayList
        ' Returns detail IDs in the same order as the recipe's ProdIx array, leaving out indexes
        ' that match no detail and pieces whose function is Prepull.
        GetMaterialListDetailIDs = New ArrayList
        Dim pieceIt As Xml.XPath.XPathNodeIterator
        Dim MLD_IX As Integer
        Dim nit As Xml.XPath.XPathNodeIterator
        Dim strPath As String
        Dim prodIx() As Integer = rrs.GetProdIx()

        pieceIt = pWorkOrderFacade.GetMaterialListDetailIterator(pWOIter)
        For Each MLD_IX In prodIx

            ' The relative path picks the n-th materialListDetail sibling of the iterator's
            ' current node; XPath positions start at 1, so ProdIx values are treated as one-based.
            strPath = "../materialListDetail[" & CType(MLD_IX, String) & "]"
            nit = pieceIt.Current.Select(strPath)

            If nit.Count > 0 Then
                nit.MoveNext()
                If Not pWorkOrderFacade.GetMLPieceFunction(nit).Equals(PieceFunctionTypes.Prepull.Description) Then
                    'CCR 14325 - not returning the right ml detail id 
                    GetMaterialListDetailIDs.Add(pWorkOrderFacade.GetMLDetailID(nit))
                End If
            End If

        Next

    End Function
    'called by SavePrepullToDb to get the MaterialListDetail id
    Private Function GetMaterialListDetailID(ByVal index As Integer) As Integer
        Dim pieceIt As Xml.XPath.XPathNodeIterator
        Dim nit As Xml.XPath.XPathNodeIterator
        Dim strPath As String

        pieceIt = pWorkOrderFacade.GetMaterialListDetailIterator(pWOIter)

        ' Resolves one piece index to its detail ID with the same path, returning -1 when no
        ' detail sits at that position; unlike the list version, it does not skip prepull pieces.
        strPath = "../materialListDetail[" & CType(index, String) & "]"
        nit = pieceIt.Current.Select(strPath)

        If nit.Count > 0 Then
            nit.MoveNext()
            GetMaterialListDetailID = CType(pWorkOrderFacade.GetMLDetailID(nit), Integer)
        Else
            GetMaterialListDetailID = -1
        End If
    End Function
    'called by ProcessRecipeResourceCollection to tranfer changes in cart to the database
    Private Sub SaveCarttoDb(ByVal carts As ArrayList)
        Dim CartToDB As New MimeRia.Infrastructure.JalriTo.CartToDB
        CartToDB.Uid = "work_order"

        Dim cart As RecipeResultsMaterialLists.Cart
        ' Each cart row gets the same work order ID, read from the workOrderID child of the
        ' current work order node; a non-numeric value makes the conversion throw, and a carts
        ' list of Nothing makes For Each throw.
        For Each cart In carts
            Dim cartValue As New MimeRia.Infrastructure.JalriTo.CartValue
            Dim wfIt As Xml.XPath.XPathNodeIterator
            wfIt = pWOIter.Current.Select("./workOrderID")
            wfIt.MoveNext()
            cartValue.WorkOrderID = CType(wfIt.Current.Value, Integer)
            cartValue.LastCompletionSequence = cart.CompletionSequence
            cartValue.OutFeedCartName = cart.OutfeedCartID
            CartToDB.AddCart(cartValue)
        Next
        CartToDB.Save()
    End Sub
    'called by ProcessRecipeResourceCollection to update the batched material list details in the database
    Private Sub UpdateBatchedML()
        Dim wOMDList As Xml.XmlNodeList
        Dim wONode As Xml.XmlNode

        Dim wOList As Xml.XmlNodeList = pWorkOrderFacade.GetXmlNodeListWorkOrder
        ' CurrentPosition is the iterator's one-based position while XmlNodeList.Item is
        ' zero-based, so the third work order (position 3) is read as Item(2).
        wONode = wOList.Item(pWOIter.CurrentPosition - 1)
        wOMDList = pWorkOrderFacade.GetXmlNodeListMaterialListDetail(wONode)

        MimeRia.Infrastructure.JalriTo.DBPortal.GetInstance.AddDbMgr("work_order", BlockingPanelOptionUtil.GetConnectionString)
        Dim workOrderToDB As New MimeRia.Infrastructure.JalriTo.WorkOrderToDB
        workOrderToDB.Uid = "work_order"
        Dim mdNode As Xml.XmlNode

        ' Only details whose pieceFunction text equals the Job or Prepull description are written;
        ' each detail node is expected to have a pieceFunction child element.
        For Each mdNode In wOMDList
            If mdNode("pieceFunction").InnerText.Equals(PieceFunctionTypes.Job.Description) OrElse mdNode("pieceFunction").InnerText.Equals(PieceFunctionTypes.Prepull.Description) Then

                workOrderToDB.UpdateBatchedML(mdNode, mdNode("pieceFunction").InnerText)

            End If
        Next

        ' This commit is separate from the one in ProcessRecipeResourceCollection and covers only
        ' the batched updates.
        MimeRia.Infrastructure.JalriTo.DBPortal.GetInstance.Commit("work_order")
    End Sub


#End Region

End Class

' Builds recipe results for every recipe in pRecipeResourceCollection and records how each work
' order fared. For each recipe it takes the inventory and work-order product bundle and computes
' recipe results. A work order that is not cuttable gets its results without prepulls. A cuttable
' one gets prepull results first, then recipe results, with its optimization flags set on the
' bundle and new bundles cached per product. The results are then decorated with outfeed sequence
' and stacking data, board-sorted when no material list from the current one onward asks for
' outfeed optimization, and iterated into the work order. The loop can stop early on rejects or on
' a configuration flag, and otherwise may record the work order name in pOptimizerRejects.
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface.Constants

Public Class ProdOrderBuilderVirtual
    Inherits ProdOrderBuilderBase

#Region " Constructors "
    Private Sub New()
    End Sub
#End Region

#Region " Shared Factory "
    Public Shared Function GetInstance() As ProdOrderBuilderVirtual
        ' Each call returns a new builder instance.
        Return New ProdOrderBuilderVirtual
    End Function
#End Region

    ''' <summary>
    '''    Wraps <seeCref="RecipeResultsAdapter">recipe results</seeCref>
    '''    in a collection
    ''' </summary>
    Protected Overrides Sub ProcessRecipeResourceCollection()
        Dim invProdAndWOProdCol As ProductInventoryAndRecipeResults
        Dim product As String
        Dim hasMoreOutfeeds As Boolean
        Dim outfeedSetting As String
        ' The product ID is read once, before the loop, from the material list current at entry
        ' and serves only as the cache key.
        product = pWorkOrderFacade.GetMLProductID(pMLIter)

        For Each myRecipe As IRecipe In pRecipeResourceCollection
            invProdAndWOProdCol = GetInvProductAndWOProduct()

            ' For a work order that is not cuttable, recipe results are built with Nothing in
            ' place of a prepull collection.
            If Not pWorkOrderFacade.WOIsCuttable(pWOIter) Then

                ' each rejected prod changes the path to the wo products on each subsequent
                ' call to getInvProductAndWOProduct which causes an index out of bounds error
                ' at the instantiation of rrs on objects accessing the change product(s)
                pRecipeResultsCollection = myRecipe.GetRecipeResultsCollection(invProdAndWOProdCol.InvProductCollection, invProdAndWOProdCol.WOProductCollection, Nothing)
                invProdAndWOProdCol.RecipeResultsCollection = pRecipeResultsCollection

            Else

                Dim lookupKey As OptimizerOutputManager.OptimizerOutputKey
                ' When no bundle came back, a cache keyed by product and CUTTINGSCENARIO is
                ' consulted. On a miss, a fresh bundle is built from this builder's own inventory
                ' and work-order product collections, filled and added to the cache, so later
                ' lookups for the same product and scenario find it.
                If invProdAndWOProdCol Is Nothing Then
                    lookupKey = OptimizerOutputManager.OptimizerOutputKey.GetInstance(product, CUTTINGSCENARIO)
                    If Not OptimizerOutputManager.GetInstance.Contains(lookupKey) Then
                        invProdAndWOProdCol = ProductInventoryAndRecipeResults.GetInstance
                        invProdAndWOProdCol.InvProductCollection = pInvProductCollection
                        invProdAndWOProdCol.WOProductCollection = pWOProductCollection
                        pPrepullCollection = PrepullingAdapter.GetInstance.Adapt(invProdAndWOProdCol.InvProductCollection, _
                                        invProdAndWOProdCol.WOProductCollection, pWOIter)
                        invProdAndWOProdCol.PrepullCollection = pPrepullCollection
                        pRecipeResultsCollection = myRecipe.GetRecipeResultsCollection(invProdAndWOProdCol.InvProductCollection, _
                                        invProdAndWOProdCol.WOProductCollection, invProdAndWOProdCol.PrepullCollection)
                        invProdAndWOProdCol.RecipeResultsCollection = pRecipeResultsCollection
                        invProdAndWOProdCol.IsDirty = False
                        OptimizerOutputManager.GetInstance.Add(lookupKey, invProdAndWOProdCol)
                    End If
                Else
                    ' An existing bundle has its prepull and recipe results recomputed in place;
                    ' it is not added to the cache.
                    pPrepullCollection = PrepullingAdapter.GetInstance.Adapt(invProdAndWOProdCol.InvProductCollection, _
                              invProdAndWOProdCol.WOProductCollection, pWOIter)
                    invProdAndWOProdCol.PrepullCollection = pPrepullCollection
                    pRecipeResultsCollection = myRecipe.GetRecipeResultsCollection(invProdAndWOProdCol.InvProductCollection, _
                                    invProdAndWOProdCol.WOProductCollection, invProdAndWOProdCol.PrepullCollection)
                    invProdAndWOProdCol.RecipeResultsCollection = pRecipeResultsCollection
                    invProdAndWOProdCol.IsDirty = False
                End If

                PreservePostOptimizationRecipeResults.GetInstance.SetOptimizedPattern(pRecipeResultsCollection)

                'Each optimizer piece has its own drop length
                invProdAndWOProdCol.OptimizerBacklash = CType(ConfigValueFacade.GetInstance.GetConfigValue(Configs.DropLengthBacklash.Name).Value, Double)

                invProdAndWOProdCol.Optimized = True
                invProdAndWOProdCol.NeedsOptimization = False
            End If ' cuttable/not cuttable

            AddOutfeedSequenceToWorkOrder.GetInstance.Decorate(pRecipeResultsCollection, pWorkOrderFacade.GetWOName(pWOIter))
            'adds cart info to WO
            RecipeResultsStackingDecorator.GetInstance.Decorate(pRecipeResultsCollection, pInvProductCollection, pWOIter)

            ' Reads the outfeed setting of the current material list and advances pMLIter until
            ' one is neither Nothing nor None. Settings None, None lead to a board sort; None,
            ' then any other setting, do not. The shared pMLIter is left at the matching list, or
            ' past the last one.
            hasMoreOutfeeds = False
            Do
                outfeedSetting = pWorkOrderFacade.GetMLOutfeedOptimization(pMLIter)
                If Not (outfeedSetting Is Nothing OrElse outfeedSetting.Equals(OutfeedOptimization.None.Description)) Then
                    hasMoreOutfeeds = True
                    Exit Do
                End If
            Loop While pMLIter.MoveNext
            If Not hasMoreOutfeeds Then
                'places the boards inside of a panel in reverse order
                RecipeResultsBoardSortDecorator.GetInstance.Decorate( _
                pRecipeResultsCollection, pWOIter)
            End If

            'creates rrs iterator
            RecipeResultsCollectionIterator.GetInstance.Iterate(pRecipeResultsCollection, pWOIter)


            ' When CheckForRejects is True, the remaining recipes are skipped and no reject is
            ' recorded for this one here.
            If CheckForRejects Then
                'if check for rejects is true we want to break out of processing the ml
                Exit For
            End If

            'if we continue processing we add erroneous panels to the db on cuts 
            Dim myCommitInsufficientNonCuts As Boolean

            ' A missing or unconvertible configuration value is swallowed, leaving the flag False.
            Try

                myCommitInsufficientNonCuts = CType( _
                                      ConfigValueFacade.GetInstance.GetConfigValue(Configs.CommitInsufficientNonCuts.Name).Value, Boolean)


            Catch ex As Exception
            End Try

            ' With the flag on, a work order that is not cuttable ends the whole method, not just
            ' this recipe; And evaluates both operands.
            If myCommitInsufficientNonCuts And Not pWorkOrderFacade.WOIsCuttable(pWOIter) Then
                Return
            End If

            ' OrElse short-circuits, so pPrepullCollection is only read when there are no recipe
            ' results. The work order is recorded and its bundle marked not optimized when recipe
            ' results exist or, if none exist, when no piece was prepulled.
            If Not pRecipeResultsCollection Is Nothing OrElse _
                pPrepullCollection.PrepulledPieceCount <= 0 Then
                pOptimizerRejects.Add(pWorkOrderFacade.GetWOName(pWOIter))
                invProdAndWOProdCol.Optimized = False
            End If


        Next
    End Sub


End Class

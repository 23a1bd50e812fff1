' Decorates every recipe result of a work order in one pass and then numbers the drops. Iterate
' finds the highest product index in use and uses it to seed the blocking panel counter _bpIx. It
' then runs each undecorated result through the blocking panel, waste length, add-drop and cut
' order decorators in that order. Afterwards fixupDropIxs gives each marked drop piece of an
' optimized board the next free index above a freshly found highest index.
Option Explicit On

Imports System.Xml.XPath

Public Class RecipeResultsCollectionIterator
    Inherits RecipeResultsDecoratorBase

#Region "member vars"
    Private Const dropIxMarker As Integer = -459
    Private _dropIx As Integer
    Private _optPcs As Integer
    Private _bpIx As Integer
#End Region

#Region "Properties"
    Public Shared Function GetInstance() As RecipeResultsCollectionIterator
        Return New RecipeResultsCollectionIterator
    End Function
#End Region

#Region "Constructor"
    Private Sub New()
    End Sub
#End Region

#Region "Iterator"
    Public Sub Iterate(ByRef recipeResultsCollection As Collection, ByVal WOIter As XPathNodeIterator)
        If VerifyCanDecorate(recipeResultsCollection) = True Then

            ' Panel numbering starts at the larger of the highest product index and the
            ' material-list count, and it keeps growing across results.
            _bpIx = Me.findHighestProdIx(recipeResultsCollection, WOIter)

            Dim rr As RecipeResults
            ' Each element is cast to RecipeResults, but VerifyCanDecorate checks only the first
            ' element's type.
            For Each rr In recipeResultsCollection
                RecipeResultDecorateStrategy(rr, WOIter)
            Next
        End If
        ' Runs even when decoration was skipped. Pieces numbered by an earlier call no longer
        ' carry -458, so they keep their index.
        fixupDropIxs(recipeResultsCollection, WOIter)
    End Sub

    Public Sub Iterate(ByRef recipeResultsCollection As Collection, ByVal productName As String)
        Iterate(recipeResultsCollection, WorkOrderFacade.GetInstance.GetWOIteratorByProductDesc(productName))
    End Sub

#End Region

#Region "private methods"

    Private Sub RecipeResultDecorateStrategy(ByRef recipeResult As RecipeResults, ByVal WOIter As XPathNodeIterator)
        ' With IsDecorated set, a second Iterate over the same results leaves them as they are.
        If recipeResult.IsDecorated = False Then

            RecipeResultsBlockingPanelDecorator.GetInstance.Decorate(recipeResult, WOIter, _bpIx)

            ' Advances the shared counter by this board's panel count, so the next result's panels
            ' come after these. For example, starting at 5 with 2 panels, the next board starts at
            ' 7.
            _bpIx += recipeResult.BlockingPanelNumber

            ' Wasted length.  Calculate and push results into the recipeResults instance (CalculationResults.WasteLen Property)
            RecipeResultsWasteLenDecorator.GetInstance.Decorate(recipeResult)

            RecipeResultsAddDropToRecipeResultsCollection.GetInstance.Decorate(recipeResult, WOIter, dropIxMarker)

            RecipeResultsCutOrderDecorator.GetInstance.Decorate(recipeResult)

            recipeResult.IsDecorated = True
        End If
    End Sub

    Private Sub fixupDropIxs(ByRef recipeResultsCollection As Collection, ByVal WOIter As XPathNodeIterator)

        ' Recomputed after decoration, so indexes the decorators assigned are counted: a highest
        ' index of 6 makes the first drop 7.
        _dropIx = Me.findHighestProdIx(recipeResultsCollection, WOIter) + 1

        Dim o As Object
        Dim rr As RecipeResults
        Dim i As Integer
        Dim pIX As Integer()
        Dim n As Integer

        If recipeResultsCollection IsNot Nothing AndAlso recipeResultsCollection.Count > 0 Then
            For Each o In recipeResultsCollection
                If o.GetType Is GetType(RecipeResults) Then
                    rr = CType(o, RecipeResults)
                    If rr.Optimized Then
                        pIX = rr.GetProdIx
                        ' Give each drop of this cut board the next free prodIx
                        i = 0
                        ' i tracks the position in GetProdIx to address the matching CutPieces
                        ' entry, so both arrays must be in the same order.
                        For Each n In pIX
                            If n.Equals(-458) Then
                                rr.CutPieces(i).ProdIx = _dropIx
                                _dropIx += 1
                            End If
                            i += 1
                        Next
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Starts at -1, so results without cut pieces change nothing. Elements of other types are
    ''' ignored.
    ''' </summary>
    Private Function findHighestProdIx(ByRef recipeResultsCollection As Collection, ByVal WOIter As XPathNodeIterator) As Integer

        Dim retVal As Integer = -1

        ' First move - find the highest pIx value for all the cut pieces
        Dim o As Object
        Dim rr As RecipeResults
        Dim i As Integer

        If recipeResultsCollection IsNot Nothing AndAlso recipeResultsCollection.Count > 0 Then
            For Each o In recipeResultsCollection
                If o.GetType Is GetType(RecipeResults) Then
                    rr = CType(o, RecipeResults)
                    For i = 0 To rr.CutPieces.Length - 1
                        If rr.CutPieces(i).ProdIx > retVal Then
                            retVal = rr.CutPieces(i).ProdIx
                        End If
                    Next
                End If
            Next
        End If

        Dim numMLOnWO As Integer = WorkOrderFacade.GetInstance.GetMaterialListDetailNodeCount(WOIter)

        ' The material-list count acts as a floor. With piece indexes up to 3 and 5 material lists
        ' the result is 5, and an empty collection yields the count alone.
        If retVal < numMLOnWO Then
            retVal = numMLOnWO
        End If

        Return retVal

    End Function
#End Region

End Class

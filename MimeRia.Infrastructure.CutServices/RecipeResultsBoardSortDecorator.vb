' Sorts a collection of recipe results by board, but only when the work order's material lists
' allow it. The two-argument Decorate checks the base rules and each material list's outfeed
' optimization, then the one-argument Decorate gives the collection to a new
' RecipeResultsBoardSortComparer and sorts it in place. The comparer holds the same collection so
' it can count results per stack ID during the sort.
Imports System.Xml.XPath
Imports MimeRia.Infrastructure.bribeLioSharedServices

Public Class RecipeResultsBoardSortDecorator
    Inherits RecipeResultsDecoratorBase

#Region "Member Variables"
    Private _WOF As WorkOrderFacade
#End Region

#Region "Constructor"
    Private Sub New()
        _WOF = WorkOrderFacade.GetInstance
    End Sub
#End Region

#Region "Get Instance"
    Public Shared Function GetInstance() As RecipeResultsBoardSortDecorator
        Return New RecipeResultsBoardSortDecorator
    End Function
#End Region

#Region "Decorator"
    Public Function Decorate(ByRef recipeResultsCollection As Collection, ByRef WOIter As XPathNodeIterator) As Collection
        If VerifyCanDecorate(recipeResultsCollection, WOIter) Then
            Decorate(recipeResultsCollection)
        End If
        Return recipeResultsCollection
    End Function

    Public Overloads Function VerifyCanDecorate(ByRef recipeResultsCollection As Collection, ByRef WoIter As XPathNodeIterator) As Boolean
        If MyBase.VerifyCanDecorate(recipeResultsCollection) Then
            Dim mlIter As XPathNodeIterator = _WOF.GetMaterialListDetailIterator(WoIter)
            ' The body runs before the first MoveNext, so the list at the iterator's current
            ' position is checked too. One list whose optimization is set and not None blocks the
            ' sort.
            Do
                'Material lists with an outfeed optimization other than None are not sorted by board
                Dim outfeedOpt As String = _WOF.GetMLOutfeedOptimization(mlIter)
                If outfeedOpt IsNot Nothing Then
                    If Not outfeedOpt.Length.Equals(0) AndAlso Not outfeedOpt.Equals(OutfeedOptimization.None.Description()) Then
                        Return False
                    End If
                End If
            Loop While mlIter.MoveNext
            Return True
        End If
        Return False
    End Function

    Public Sub Decorate(ByRef recipeResultsCollection As Collection)
        Dim comparer As RecipeResultsBoardSortComparer = RecipeResultsBoardSortComparer.GetInstance
        If VerifyCanDecorate(recipeResultsCollection) Then
            ' Set before sorting because the comparer's stack-count tie-break scans this
            ' collection; left unset, every stack counts as 1.
            comparer.RecipeResultCollection = recipeResultsCollection
            SortCollection.Sort(recipeResultsCollection, CType(comparer, IComparer))
        End If
    End Sub
#End Region

End Class

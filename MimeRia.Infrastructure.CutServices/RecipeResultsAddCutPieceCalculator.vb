Option Explicit On 

Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.[Interface]
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

''' <summary>
''' Decides, board by board, whether an extra cut piece of a given length still fits. The nearest
''' lower and higher sort-order neighbours found by the last sort-order pass are left in the public
''' fields.
''' </summary>
Public Class RecipeResultsAddCutPieceCalculator

    Private Sub New()

    End Sub
    ''' <summary>
    ''' Each call returns a new instance, so the neighbour fields are never shared between callers.
    ''' </summary>
    Public Shared Function GetInstance() As RecipeResultsAddCutPieceCalculator
        Return New RecipeResultsAddCutPieceCalculator
    End Function

#Region " Tool Functions "

    ''' <summary>
    ''' This method is used to set the CanAddCutPiece property of each of the RecipeResults in 
    ''' the recipeResultsCollection. The length to be added and the prodIx should be provided. 
    ''' </summary>
    '''<remarks>if the length to be added is negative, then the primary use of this would be to
    ''' determine illegal openings (areas which would be cut but are prepull or reject).</remarks>
    Public Sub SetCollectionCanAddCutPiece( _
        ByRef recipeResultsCollection As Collection, _
        ByVal prepullCollection As Object, _
        ByVal prodIx As Integer, _
        ByVal length As Double, _
        ByRef RecipeResultsMaterialLists As RecipeResultsMaterialLists)

        ' Sort order is enforced by default.
        SetCollectionCanAddCutPiece(recipeResultsCollection, prepullCollection, prodIx, length, RecipeResultsMaterialLists, True)
    End Sub

    ''' <summary>
    ''' This method is used to set the CanAddCutPiece property of each of the RecipeResults in 
    ''' the recipeResultsCollection. The length to be added and the prodIx should be provided. 
    ''' </summary>
    '''<remarks>if the length to be added is negative, then the primary use of this would be to
    ''' determine illegal openings (areas which would be cut but are prepull or reject).
    ''' 
    ''' if enforceSortOrder is set to true, then certain RecipeResults may be set to CanAddCutPiece ==false by this function.
    ''' if set to false, then no consideration for sortOrder is made.</remarks>
    Public Sub SetCollectionCanAddCutPiece( _
        ByRef recipeResultsCollection As Collection, _
        ByVal prepullCollection As Object, _
        ByVal prodIx As Integer, _
        ByVal length As Double, _
        ByRef RecipeResultsMaterialLists As RecipeResultsMaterialLists, _
        ByVal enforceSortOrder As Boolean)

        Dim rr As RecipeResults
        ' A null or empty collection leaves every board's CanAddCutPiece as it was.
        If Not recipeResultsCollection Is Nothing AndAlso recipeResultsCollection.Count > 0 Then
            For Each rr In recipeResultsCollection
                If rr.Optimized Then
                    ' Boards that are not optimized can never take an extra piece.
                    rr.CanAddCutPiece = canAdd(rr, recipeResultsCollection, prodIx, length)
                Else
                    rr.CanAddCutPiece = False
                End If
            Next
            ' This runs only after every board has its length result, because the sort-order pass
            ' only ever sets CanAddCutPiece to False and never sets it to True.
            If enforceSortOrder Then
                passCpSortOrder(recipeResultsCollection, prepullCollection, prodIx, RecipeResultsMaterialLists)
            End If
        End If
    End Sub

    Public Function canAdd( _
        ByRef recipeResults As RecipeResults, _
        ByRef recipeResultsCollection As Collection, _
        ByVal prodIx As Integer, _
        ByVal length As Double) As Boolean

        Dim availLength As Double
        availLength = calcAvailLength(recipeResults, length, prodIx)
        ' A piece equal to the available length is rejected too; the board needs strictly more
        ' room than the piece.
        If length >= availLength Then Return False
        If Not passGuaranteedMinimumLength(recipeResults, length, availLength) Then Return False

        Return True
    End Function

    Private Function passGuaranteedMinimumLength(ByRef recipeResults As RecipeResults, _
                                                ByVal length As Double, _
                                                ByVal availLength As Double) As Boolean

        Dim newLen As Double = 0
        ' If the setting cannot be read or converted, the minimum stays 0, and every non-negative
        ' length passes the first check.
        Try
            Dim guaranteedMinimum As String = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.GuaranteedMinimumLengthInches.Name).Value
            newLen = UnitConversion.GetInstance.Convert(CType(guaranteedMinimum, Double), UOM.inch.Description.ToString, RecipeBase.RECIPE_UOM.ToString)
        Catch ex As Exception
            'do nothing
        End Try

        ' The check passes if the added piece, the remainder after it, or any piece already on the
        ' board reaches the minimum. Example: minimum 20, available 50, length 10: the remainder
        ' of 40 passes.
        If length >= newLen Then Return True
        If availLength - length >= newLen Then Return True

        For Each cp As RecipeResults.CutPiece In recipeResults.PersistedCutPieces
            If cp.Length >= newLen Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' calculates width available on board according to the input width to be added and production
    ''' </summary>
    Private Function calcAvailLength(ByRef recipeResults As RecipeResults, _
                                     ByVal length As Double, _
                                     ByVal prodIx As Integer) As Double

        'first sum up all persisted cut piece lengths
        Dim availLen As Double = recipeResults.ProdLen
        For Each p As RecipeResults.CutPiece In recipeResults.PersistedCutPieces
            availLen = availLen - p.Length
        Next

        'find out if the input production is one of the productions in this board. 
        'if so, then calculate as if we are going to add the panel width. otherwise,
        'assume that the width provided is width to be deducted
        Dim isContainProdIX As Integer = 0
        ' Example: ProdLen 100 and persisted pieces totalling 60. If the board holds prodIx, 30 is
        ' added back, making 70 available, and a length of 30 passes. Otherwise 40 is available.
        For Each ix As Integer In recipeResults.GetProdIx
            If ix.Equals(prodIx) Then
                isContainProdIX = 1
                Exit For
            End If
        Next
        If isContainProdIX > 0 Then
            availLen = availLen + length
        End If

        Dim kerfInFtDec As Double = 0
        ' The fallbacks are a kerf of 0 and a variance of 1 in recipe units. If the kerf read
        ' fails, the variance is never read and also keeps 1.
        Dim variance As Double = 1
        Try
            Dim kerfThickness As String = SawFileConfigs.GetInstance.GetCurrentSawKerf.Value
            kerfInFtDec = UnitConversion.GetInstance.Convert(CType(kerfThickness, Double), UOM.millimeter.Description.ToString, RecipeBase.RECIPE_UOM.ToString)

            Dim sVariance As String = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.MathVariance.Name).Value
            variance = UnitConversion.GetInstance.Convert(CType(sVariance, Integer), UOM.millimeter.Description.ToString, RecipeBase.RECIPE_UOM.ToString)
        Catch ex As Exception
            'do nothing
        End Try

        'take away the kerf thickness * number of cuts then add the variance
        If recipeResults.PersistedCutPieces.Length > 0 Then
            ' N pieces need N-1 cuts between them. Example: 3 pieces with a 4 mm kerf lose 8 mm.
            ' The variance is added only when the board already has persisted pieces.
            Dim nbrCuts As Integer = recipeResults.PersistedCutPieces.Length - 1
            If nbrCuts < 0 Then
                nbrCuts = 0
            End If
            availLen = availLen - (kerfInFtDec * nbrCuts)
            availLen = availLen + variance
        End If

        ' The initial offcut is always taken off, even on a board with no persisted pieces.
        availLen = availLen - recipeResults.InitialOffcut

        Return availLen
    End Function

    ''' <summary>
    ''' used to see if cut piece to be added will satisfy sortord requirement
    ''' </summary>
    Private Sub passCpSortOrder( _
        ByRef recipeResultsCollection As Collection, _
        ByRef ppc As Object, _
        ByVal prodIx As Integer, _
        ByRef RecipeResultsMaterialLists As RecipeResultsMaterialLists)

        ' Without material lists no sort order can be checked, so the length results stand.
        If RecipeResultsMaterialLists Is Nothing Then Exit Sub
        If RecipeResultsMaterialLists.MaterialLists Is Nothing Then Exit Sub

        Dim prodIsPrepull As Boolean = False

        'consider materialLists of recipeResultsCollections with regards to the specified prodIx.
        'determine the list (searchListIx) and index(searchComponentIx) of the searched cut piece
        Dim searchListIx As Integer = 0
        Dim searchComponentIx As Integer = 0

        Dim rr As RecipeResults
        ' If no board holds prodIx, searchListIx ends at the collection count. That is where
        ' buildMaterialLists places the first prepulled piece's list.
        For Each rr In recipeResultsCollection
            searchComponentIx = 0
            Dim cp As RecipeResults.CutPiece
            For Each cp In rr.CutPieces
                If prodIx.Equals(cp.ProdIx) Then
                    prodIsPrepull = True
                    Exit For
                End If
                searchComponentIx = searchComponentIx + 1
            Next
            If prodIsPrepull Then Exit For
            searchListIx = searchListIx + 1
        Next

        'check prepull cut piece materialList if any using the searchListIx
        Dim prepullCollectionMaterialLists As IEnumerator = CType(ppc, PrepulledPieceCollection).GetPrepullEnum
        If Not prodIsPrepull AndAlso Not prepullCollectionMaterialLists Is Nothing Then
            While prepullCollectionMaterialLists.MoveNext
                ' Each prepulled piece has a one-entry list, so its component index is 0.
                searchComponentIx = 0
                Dim ppcp As PrepulledPieceCollection.PrepulledPiece = CType(prepullCollectionMaterialLists.Current, PrepulledPieceCollection.PrepulledPiece)
                If prodIx.Equals(ppcp.ProdIx) Then prodIsPrepull = True
                If prodIsPrepull Then Exit While
                searchListIx = searchListIx + 1
            End While

        End If

        'determine the materialList of the cut piece to be added, exit if none
        Dim materialListSearchedCp As RecipeResultsMaterialLists.MaterialList = RecipeResultsMaterialLists.GetMaterialList(searchListIx, searchComponentIx)
        ' Without a material list, outfeed cart or sort order for the searched piece, no board is
        ' blocked.
        If materialListSearchedCp Is Nothing Then Exit Sub
        If materialListSearchedCp.OutfeedCartID Is Nothing Then Exit Sub
        If materialListSearchedCp.OutfeedCartID.Length.Equals(0) Then Exit Sub
        If materialListSearchedCp.SortOrder Is Nothing Then Exit Sub
        If materialListSearchedCp.SortOrder.Length.Equals(0) Then Exit Sub


        ' The fields are reset on every call. MinValue and MaxValue mean no neighbour was found,
        ' and then the comparisons below never block any board on that side.
        ClosestLowSortOrderNeighbor = Integer.MinValue
        ClosestLowSortOrderBoardIx = Integer.MinValue
        ClosestLowSortOrderCutPieceIx = Integer.MinValue

        ClosestHighSortOrderNeighbor = Integer.MaxValue
        ClosestHighSortOrderBoardIx = Integer.MaxValue
        ClosestHighSortOrderCutPieceIx = Integer.MaxValue

        'find the next lowest and highest sortOrders
        Dim boardIx As Integer = 0
        For Each rr In recipeResultsCollection
            If rr.Optimized Then
                Dim componentIx As Integer = 0
                Dim cp As RecipeResults.CutPiece
                For Each cp In rr.CutPieces
                    Dim openingMaterialList As RecipeResultsMaterialLists.MaterialList = RecipeResultsMaterialLists.GetMaterialList(boardIx, componentIx)
                    ' Only pieces for the same job and outfeed cart compete. A piece with the same
                    ' sort order as the searched one falls into neither branch.
                    If sameJobCart(openingMaterialList, materialListSearchedCp) Then
                        ' An unparsable sort order becomes -1, so it ranks below any valid sort
                        ' order of the searched piece.
                        Dim openingSortOrder As Integer = retrieveSortOrder(openingMaterialList.SortOrder)
                        If retrieveSortOrder(materialListSearchedCp.SortOrder) > openingSortOrder Then
                            If openingSortOrder >= ClosestLowSortOrderNeighbor Then
                                ClosestLowSortOrderNeighbor = openingSortOrder
                                ClosestLowSortOrderBoardIx = boardIx
                                ClosestLowSortOrderCutPieceIx = componentIx
                            End If
                        ElseIf retrieveSortOrder(materialListSearchedCp.SortOrder) < openingSortOrder Then
                            If openingSortOrder < ClosestHighSortOrderNeighbor Then
                                ClosestHighSortOrderNeighbor = openingSortOrder
                                ClosestHighSortOrderBoardIx = boardIx
                                ClosestHighSortOrderCutPieceIx = componentIx
                            End If
                        End If
                    End If
                    componentIx = componentIx + 1
                Next
            End If
            boardIx = boardIx + 1
        Next

        'set CanAddCutPiece to false if appropriate
        boardIx = 0
        ' Boards before the lower neighbour's board and after the higher neighbour's board are
        ' closed, which keeps the new piece between them. Example: lower neighbour on board 2 and
        ' higher on board 5: boards 0–1 and 6 onward are blocked, and boards 2–5 keep their length
        ' result.
        For Each rr In recipeResultsCollection
            If boardIx < ClosestLowSortOrderBoardIx Then
                rr.CanAddCutPiece = False
            ElseIf boardIx.Equals(ClosestLowSortOrderBoardIx) Then
            ElseIf boardIx > ClosestHighSortOrderBoardIx Then
                rr.CanAddCutPiece = False
            End If

            boardIx = boardIx + 1
        Next
    End Sub

    Private Function retrieveSortOrder(ByVal valueToParse As String) As Integer
        Try
            Return Integer.Parse(valueToParse)
        Catch ex As Exception
            Return -1 'for parse failure, return something below zero.
        End Try
    End Function

    ''' <summary>
    ''' This is true only when both lists exist, JobID and OutfeedCartID are non-null on both, and
    ''' both values match.
    ''' </summary>
    Private Function sameJobCart( _
                ByRef materialListA As RecipeResultsMaterialLists.MaterialList, _
                ByRef materialListB As RecipeResultsMaterialLists.MaterialList) As Boolean

        If materialListA Is Nothing OrElse materialListB Is Nothing Then Return False
        If materialListA.JobID Is Nothing OrElse materialListB.JobID Is Nothing Then Return False
        If materialListA.OutfeedCartID Is Nothing OrElse materialListB.OutfeedCartID Is Nothing Then Return False
        If Not materialListA.JobID.Equals(materialListB.JobID) Then Return False
        If Not materialListA.OutfeedCartID.Equals(materialListB.OutfeedCartID) Then Return False

        Return True
    End Function

#End Region

#Region " public fields "

    ''' <summary>
    ''' These are written by passCpSortOrder and can be read after SetCollectionCanAddCutPiece
    ''' returns.
    ''' </summary>
    Public ClosestLowSortOrderNeighbor As Integer
    Public ClosestLowSortOrderBoardIx As Integer
    Public ClosestLowSortOrderCutPieceIx As Integer

    Public ClosestHighSortOrderNeighbor As Integer = Integer.MaxValue
    Public ClosestHighSortOrderBoardIx As Integer = Integer.MaxValue
    Public ClosestHighSortOrderCutPieceIx As Integer = Integer.MaxValue

#End Region

#Region " private fields "
    Private configFacade As ConfigValueFacade
#End Region


End Class

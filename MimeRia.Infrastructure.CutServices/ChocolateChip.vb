Imports MimeRia.Infrastructure.Library
#Region "      Class ChocolateChip"
''' <summary>
''' Description of ChocolateChip.
''' </summary>
''' <history>
'''    1-26-11 sort order is string, group length issues
''' </history>
Public Class ChocolateChip
	Inherits CuttableRecipeBase
	Public UNKNOWN_SORTORDER As String = "-1"
	Private _progressTextTopMsg As String
	Private _progressTextBottomMsg As String

	''' <summary>
	''' The constructor is private, so instances come only from GetInstance.
	''' </summary>
	Private Sub New()
		MyBase.New()

		pRecipeType = MimeRia.Infrastructure.CutServices.RecipeType.RecipeTypeChocolateChip
	End Sub

	''' <summary>
	''' Get an instance of the ChocolateChip class.
	''' </summary>
	''' <returns>an instance of the ChocolateChip class</returns>
	Public Shared Function GetInstance() As ChocolateChip

		Return New ChocolateChip()

	End Function	'GetInstance

	''' <summary>
	''' Defines the values I use for testing.
	''' </summary>
	Protected Overrides Sub nunitInit()

		MyBase.nunitInit()

		' Tests cap the search at 5 non-improving trials per piece.
		If NUnitTest.Equals(True) Then
			MaxTheoCombos = 5
		End If

	End Sub

	Protected Overrides Sub GetRecipeResultsCollectionWithLogging()

		GetRecipeResultsCollectionSubr(pInvProductCollection, pWOProductCollection)

	End Sub

	''' <summary>
	''' Get the  RecipeResults for the inv & wo product collection.
	''' </summary>
	''' <param name="invCollection">invCollection</param>
	''' <param name="woCollection"> woCollection</param>
    Private Sub GetRecipeResultsCollectionSubr(ByVal invCollection As Collection, ByVal woCollection As Collection)

		Dim cartSortWorkArray As ArrayList
        Dim invPool As ArrayList = Nothing
		Dim invPoolAdjLengths As ArrayList = Nothing
		Dim invPoolQty1 As ArrayList

        invPoolQty1 = SortInvPrefOrder(invCollection)
		If Log Then DisplayInvArray(invPoolQty1)
		CreateInvPool(invPool, invPoolAdjLengths, invPoolQty1)

		Dim WOpool As ArrayList = CreateNSortWOarray(woCollection)

		If Log Then DisplayWOarray(WOpool)

		' Without stock nothing is optimized, and every WO item falls through to the not-optimized
		' list.
		If invPool.Count > 0 Then
			Dim WOqty1Array As ArrayList = createQty1WOarray(invPoolAdjLengths, WOpool)
			If Log Then
				LogMsg("qty1 WO array")
				DisplayWOarray(WOqty1Array)
			End If
			cartSortWorkArray = createCartSortWorkArray(WOqty1Array)
			setCartSortWorkArrayValues(WOqty1Array, cartSortWorkArray)
			If Log Then displayCartSortWorkArray(cartSortWorkArray)
			simulatedAnnealing(invCollection, invPool, WOpool, WOqty1Array, cartSortWorkArray)
			' simulatedAnnealing hands back the best order through WOqty1Array, but
			' pRecipeResultsCollection still holds the last trial's results. This pass rebuilds
			' the results from the best order before any stock is taken.
			pressFitInv(invCollection, invPool, WOpool, WOqty1Array)
			' Stock is taken only when at least one stock piece got a pattern.
			If Not pRecipeResultsCollection Is Nothing AndAlso pRecipeResultsCollection.Count > 0 Then
				decrementInvQty(invCollection)
			End If
		End If  ' invPool.Count > 0 

		AddNotOptimizedToResultsCollection()
		runTests()

	End Sub	'GetRecipeResultsCollectionSubr

	''' <summary>
	''' This is the main optimization routine as it uses a permutation technique.
	''' </summary>
	''' <param name="invCollection">invCollection</param>
	''' <param name="invPool">=invPool (qty=1 for individual items) </param>
	''' <param name="WOarray">WOarray</param>
	''' <param name="WOqty1Array">WOqty1pool (repeats each wo item qty number of times)</param>
	''' <param name="cartSortWorkArray">cartSortWorkArray</param>
	''' <history>
	''' 05-26-11 make sure recipeResultsCollection is set to Nothing before calling pressFit
	'''            no more stuff collection change due to sortOrder changes
	''' </history>
	Private Function simulatedAnnealing(ByRef invCollection As Collection, ByRef invPool As ArrayList _
			, ByRef WOarray As ArrayList, ByRef WOqty1Array As ArrayList, ByRef cartSortWorkArray As ArrayList) As Boolean

		Dim len As Integer
		Dim cartSortWorkTemp As ArrayList
		Dim totalIterNoImprove As Integer
		Dim iterNoImprove As Integer
		Dim iter As Integer
		Dim totalMaxIter As Integer

  		' The baseline piece count comes from the outfeed-sorted order, and bestWOarray starts as
  		' this order.
  		len = pressFitInv(invCollection, invPool, WOarray, WOqty1Array)

		Dim trialWOqty1Array As New ArrayList(WOqty1Array)		'is this clobbered?
		cartSortWorkTemp = New ArrayList(cartSortWorkArray)

		Dim bestWOarray As New ArrayList(WOqty1Array)

		iterNoImprove = 0
		totalIterNoImprove = 0
		iter = 0
		' The search stops after this many consecutive trials without a layout using fewer pieces.
		' For example, 40 pieces with MaxTheoCombos 5 allow 200. An empty WOqty1Array gives 0,
		' which skips the loop, so createTrialWOqty1Array never indexes an empty list.
		totalMaxIter = WOqty1Array.Count * MaxTheoCombos
		While totalIterNoImprove < totalMaxIter AndAlso Not pExtProgressTerminatingOptimization
			Dim lenNew As Integer

			createTrialWOqty1Array(WOqty1Array, cartSortWorkArray)

			lenNew = pressFitInv(invCollection, invPool, WOarray, WOqty1Array)
			If lenNew < len Then
				totalIterNoImprove = 0
			Else
				totalIterNoImprove += 1
			End If

            Dim invPcsOffset As Integer = 1
			' 3-10-09 chocolate chip would not assume newInvPcs = actual invPcs, even though chocolateChip would never add more inv pcs
			' 4-2-10 ChocolateChip always improves over Optimizer
			If lenNew < len + invPcsOffset Then

				If lenNew < len Then
					len = lenNew
					iterNoImprove = 0
					bestWOarray = New ArrayList(WOqty1Array)

					If Log Then
						Dim sb As New System.Text.StringBuilder
						sb.Append("new bestInvPcs ")
						sb.Append(len)
						sb.Append(ControlChars.CrLf)
						sb.Append(Results())
						LogMsg(sb.ToString)
					End If

					pressFitInv(invCollection, invPool, WOarray, WOqty1Array)	'must reprocess since chgs not saved
					Dim tempArrList As New ArrayList()
					tempArrList.Add(pRecipeResultsCollection)
					tempArrList.Add(pInvProductCollection)
					updateRecipeResultsDisplay(tempArrList)
				End If

				' The accepted order becomes the fallback for the next undo.
				trialWOqty1Array = New ArrayList(WOqty1Array)
                cartSortWorkTemp = New ArrayList(cartSortWorkArray)			   'v1.9905 changed from original 1.9xx				   '2-7-08
                iterNoImprove += 1
			Else  '2-28-07 undo swap and undo create new cartSortWorkArray moves based on newly swapped woArray	  1.9905 2-7-08

				' Undo the move. The list copies are shallow, so the trial already changed the
				' shared CartSortWork objects. Restoring the list alone is not enough, and the
				' bounds are recomputed from the restored order.
				WOqty1Array = New ArrayList(trialWOqty1Array)		 '2-7-08
				cartSortWorkArray = New ArrayList(cartSortWorkTemp)
				setCartSortWorkArrayValues(WOqty1Array, cartSortWorkArray)
			End If

			iter += 1
			' 4-26-09
			If iter Mod 100 = 0 Then updateProgressRatio((totalIterNoImprove / totalMaxIter).ToString)
			If iter Mod 1000 = 0 Then
				' The display is refreshed from the current order, which may differ from the best
				' one.
				pressFitInv(invCollection, invPool, WOarray, WOqty1Array)
				Dim tempArrList As New ArrayList()
				tempArrList.Add(pRecipeResultsCollection)
				tempArrList.Add(pInvProductCollection)
				updateRecipeResultsDisplay(tempArrList)
			End If
		End While

		' WOqty1Array is ByRef, so the caller gets the best order found, not the last trial.
		WOqty1Array = New ArrayList(bestWOarray)

		Return True

	End Function	'simulatedAnnealing

	''' <summary>
	''' Create the WOpool array (a cloned array).  Sorted array (sort is different than pre-sort.
	''' </summary>
	''' <param name="woCollection">woCollection</param>
	''' <returns>cloned collection array</returns>
	''' <history>
	''' 5-16-17 Subclass needed to use the Outfeed sort.
	''' </history>
    Private Function CreateNSortWOarray(ByRef woCollection As Collection) As ArrayList

		Dim WOpool As ArrayList

		' This is a new list holding the same ProductMetadata objects. The SortOrder changes
		' made later therefore also show in woCollection.
		WOpool = New ArrayList(woCollection)		'shallow clone

		fixupSorts(WOpool)

		WOpool.Sort(WOOutfeedComparer.GetInstance)

		Return WOpool

	End Function 'CreateNSortWOarray

	''' <summary>
	''' If sortOrder is not numeric, then set it to a fixed value so sort works right.
	''' </summary>
	''' <param name="WOarray">WOarray</param>
	''' <history>
	''' 5-12-17 SortOrder changed to string.
	''' </history>
	Private Sub fixupSorts(ByRef WOarray As ArrayList)
		For Each woProduct As ProductMetadata In WOarray
			Try
				Integer.Parse(woProduct.SortOrder)
			Catch ex As System.FormatException
				' Every later CInt(SortOrder) relies on this. All non-numeric sort orders within a
				' cart fall into one sort group.
				woProduct.SortOrder = UNKNOWN_SORTORDER
			End Try
		Next
	End Sub 'fixupSorts

	''' <summary>
	''' From the WOpool, create and sort a qty 1 each WOarray and then using this sorted 
	''' qty 1 each WO array..
	''' </summary>
	''' <param name="InvPoolAdjLengths">InvPoolAdjLengths</param>
	''' <param name="WOpool">WOpool</param>
	''' <returns>qty 1 each Work Order array</returns>
	Private Function createQty1WOarray(ByVal InvPoolAdjLengths As ArrayList, ByRef WOpool As ArrayList) As ArrayList

		Dim WOqty1Array As New ArrayList

        Dim longestInvLength As Double = GetLongestInvLength(InvPoolAdjLengths)

		' must create new array so orignal sortOrder is preserved
		For Each woProduct As ProductMetadata In WOpool
			' Pieces longer than the longest usable stock are left out here and reported later as
			' not optimized.
			If GetWOproductLength(woProduct) <= longestInvLength Then
				For i As Integer = 1 To woProduct.Product.ProductQty
					WOqty1Array.Add(woProduct)
				Next                ' i
			End If
		Next                    ' wo

		' The list repeats references to the shared objects, so ProductQty keeps the ordered
		' count. This keeps the qty > 0 test in setCartSortWorkArrayValues true for every entry.
		Return WOqty1Array

	End Function	'createQty1WOarray
	''' <summary>
	''' Create the special sort/cart array
	''' </summary>
	''' <param name="WOqty1Array">WOqty1Array</param>
	''' <history>
	''' 5-19-17 The WOqty1Array is already sorted using the OutfeedSort - just use
	'''             the unique combo of cart and sort for the cartSortwork array.
	''' </history>
    Private Function createCartSortWorkArray(ByRef WOqty1Array As ArrayList) As ArrayList

        ' Builds one entry per distinct cart and sort pair, in order of first appearance.
        ' SortOrder is numeric here after fixupSorts.
        Dim cartSortWorkArray As New ArrayList        ' 2-27-07

        ' create cartSortWork array
        ' foreach wo item
        For Each WOproductMetadata As ProductMetadata In WOqty1Array
            Dim cartSortFound As Boolean

            ' search theSortedArray for matching cart & sort
            cartSortFound = False
            ' foreach wo item
            For Each cartSortWorkItem As CartSortWork In cartSortWorkArray
                If cartSortWorkItem.Key.Equals(WOproductMetadata.Cart) _
                        AndAlso cartSortWorkItem.Sort.Equals(CInt(WOproductMetadata.SortOrder)) Then
                    cartSortFound = True
                    Exit For
                End If
            Next                'cartSortWorkItem
            If Not cartSortFound Then
                Dim newCartSortWork As CartSortWork = CartSortWork.GetInstance
                newCartSortWork.Key = WOproductMetadata.Cart
                newCartSortWork.Sort = CInt(WOproductMetadata.SortOrder)
                cartSortWorkArray.Add(newCartSortWork)
            End If
        Next                                    ' WOproductMetadata

        Return cartSortWorkArray

    End Function	'createCartSortWorkArray

    Private Sub setCartSortWorkArrayValues(ByRef WOqty1Array As ArrayList, ByRef cartSortWorkArray As ArrayList)

        Dim woIx As Integer
        Dim cartSortWorkTemp As CartSortWork
        Dim prevCartSortWorkDiffValue As CartSortWork   'low
        Dim nextCartSortWorkDiffValue As CartSortWork   'high

        ' array should only have lows for key & sort before calling this routine
        For Each cartSortWorkTemp In cartSortWorkArray
            ' -1 marks a group as not yet seen, so the first matching index sets both bounds.
            cartSortWorkTemp.CurrentLowBoundsIx = -1
            cartSortWorkTemp.CurrentHighBoundsIx = -1
            cartSortWorkTemp.MoveLowBoundsIx = -1
            cartSortWorkTemp.MoveHighBoundsIx = -1
            cartSortWorkTemp.Qty = 0
        Next
        ' set current low & high bounds and qty
        woIx = 0
        ' foreach wo item
        For Each WOproductMetadata As ProductMetadata In WOqty1Array
            ' if inv qty >0
            If WOproductMetadata.Product.ProductQty > 0 Then
                ' search theSortedArray for matching cart and sort
                For Each cartSortWorkTemp In cartSortWorkArray
                    If cartSortWorkTemp.Key.Equals(WOproductMetadata.Cart) _
                                AndAlso cartSortWorkTemp.Sort.Equals(CInt(WOproductMetadata.SortOrder)) Then
                        If cartSortWorkTemp.CurrentLowBoundsIx.Equals(-1) Then
                            cartSortWorkTemp.CurrentLowBoundsIx = woIx
                            cartSortWorkTemp.CurrentHighBoundsIx = woIx
                        Else
                            If woIx > cartSortWorkTemp.CurrentHighBoundsIx Then
                                cartSortWorkTemp.CurrentHighBoundsIx = woIx
                            End If
                        End If
                        cartSortWorkTemp.Qty += 1
                        Exit For
                    End If
                Next
            End If  ' if inv qty > 0
            woIx += 1
        Next        ' wo

        ' set move low & high bounds
        Dim cartSortWorkArrayCount As Integer = 0

        ' Move bounds let a group move only between the nearest lower and higher sort groups of
        ' the same cart, so the cart's sort order is kept. For cart A with sort 1 at 0-2, sort 2
        ' at 5-7 and sort 3 at 9, sort 2 gets a move window of 3 to 8.
        For Each cartSortWorkTemp In cartSortWorkArray
            prevCartSortWorkDiffValue = Nothing
            nextCartSortWorkDiffValue = Nothing
            ' foreach cartSorkWork
            Dim cartSortWorkTemp2ArrayCount As Integer = 0
            For Each cartSortWorkTemp2 As CartSortWork In cartSortWorkArray
                ' check if same cart
                If Not cartSortWorkTemp2 Is cartSortWorkTemp _
                            AndAlso cartSortWorkTemp2.Key.Equals(cartSortWorkTemp.Key) Then
                    ' if sort < current
                    If cartSortWorkTemp2.Sort < cartSortWorkTemp.Sort Then
                        If prevCartSortWorkDiffValue Is Nothing Then
                            prevCartSortWorkDiffValue = cartSortWorkTemp2
                        End If
                        If cartSortWorkTemp2.Sort > prevCartSortWorkDiffValue.Sort Then
                            prevCartSortWorkDiffValue = cartSortWorkTemp2
                        End If
                    Else                 ' if sort > current
                        If nextCartSortWorkDiffValue Is Nothing Then
                            nextCartSortWorkDiffValue = cartSortWorkTemp2
                        End If
                        If cartSortWorkTemp2.Sort < nextCartSortWorkDiffValue.Sort Then
                            nextCartSortWorkDiffValue = cartSortWorkTemp2
                        End If
                    End If              ' if cartSortWorkTemp.sort < cartSortWorkTemp2.sort
                End If                        ' if cartSortWorkTemp2 <> cartsortWorkTemp

                cartSortWorkTemp2ArrayCount += 1
            Next                                        ' cartSortWorkTemp2


            ' With no lower or higher sort in the cart, the window runs to the start or end of the
            ' array.
            If prevCartSortWorkDiffValue Is Nothing Then
                cartSortWorkTemp.MoveLowBoundsIx = 0
            Else
                cartSortWorkTemp.MoveLowBoundsIx = prevCartSortWorkDiffValue.CurrentHighBoundsIx + 1
            End If
            If nextCartSortWorkDiffValue Is Nothing Then
                cartSortWorkTemp.MoveHighBoundsIx = WOqty1Array.Count - 1
            Else
                cartSortWorkTemp.MoveHighBoundsIx = nextCartSortWorkDiffValue.CurrentLowBoundsIx - 1
            End If
            cartSortWorkArrayCount += 1
        Next                                    ' cartSortWorkTemp

        For Each cartSortWorkTemp In cartSortWorkArray
            ' The window must contain the group's own span. If sort groups of one cart are
            ' interleaved this fails, the problem is reported, and the remaining checks are
            ' skipped.
            If cartSortWorkTemp.MoveLowBoundsIx > cartSortWorkTemp.CurrentLowBoundsIx _
              OrElse cartSortWorkTemp.MoveHighBoundsIx < cartSortWorkTemp.CurrentHighBoundsIx Then
                Dim sb As New System.Text.StringBuilder
                sb.Append("Bad CartSortWork in ChocolateChip.")
                sb.Append(ControlChars.CrLf)
                sb.Append(displayCartSortWorkArray(cartSortWorkArray))
                If Log Then LogMsg(sb.ToString)
                MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN.ExceptionService.Notify(sb.ToString)
                Return
            End If
        Next            ' cartSortWork

    End Sub	'setCartSortWorkArrayValues

	''' <summary>
	''' Dump entire cartSortWorkArray to event detail
	''' </summary>
	''' <param name="cartSortWorkArray">cartSortWorkArray</param>
	''' <returns>String</returns>
	Private Function displayCartSortWorkArray(ByRef cartSortWorkArray As ArrayList) As String

		Dim sb As New System.Text.StringBuilder

		sb.Append("cartSortWork (key,sort qty moveLow|curLow||currHigh|moveHigh):")
		sb.Append(ControlChars.CrLf)
		Dim cartSortWorkArrayCount As Integer = 0

		For Each cartSortWorkItem As CartSortWork In cartSortWorkArray
			sb.Append(cartSortWorkItem.Key)
			sb.Append(",")
			sb.Append(cartSortWorkItem.Sort)
			sb.Append(" ")
			sb.Append(cartSortWorkItem.Qty)
			sb.Append("q ")
			sb.Append(cartSortWorkItem.MoveLowBoundsIx)
			sb.Append("|")
			sb.Append(cartSortWorkItem.CurrentLowBoundsIx)
			sb.Append("||")
			sb.Append(cartSortWorkItem.CurrentHighBoundsIx)
			sb.Append("|")
			sb.Append(cartSortWorkItem.MoveHighBoundsIx)
			sb.Append(" ")
			sb.Append(ControlChars.CrLf)
		Next

		sb.Append("end cartSortWork")
		LogMsg(sb.ToString)

		Return sb.ToString

	End Function	'displayCartSortWorkArray

	''' <summary>
	''' Is there any inv still available?
	''' </summary>
	''' <param name="invPool">invPool</param>
	''' <returns>boolean</returns>
	Private Function invAvail(ByRef invPool As ArrayList) As Boolean

		For Each invProduct As Product In invPool
			If invProduct.ProductQty > 0 Then
				Return True
			End If
		Next            ' invProduct
		Return False

	End Function	'invAvail

	''' <summary>
	''' Get the original invProduct qty before this run and return the collection
	''' of qty
	''' </summary>
	''' <param name="invPool">invPool</param>
	''' <returns>Arraylist</returns>
	Private Function originalProductQty(ByRef invPool As ArrayList) As ArrayList

		Dim theProductQty As New ArrayList

		For Each invProduct As Product In invPool
			theProductQty.Add(invProduct.ProductQty)
		Next            ' invproduct

		Return theProductQty

	End Function	'originalProductQty

	''' <summary>
	''' Reset the invPool to the original qty
	''' </summary>
	''' <param name="invPool">invpool</param>
	''' <param name="qtys">original value as provided in the Array</param>
	Private Sub resetToOriginalProductQty(ByRef invPool As ArrayList, ByRef qtys As ArrayList)

		For ix As Integer = 0 To invPool.Count - 1
            CType(invPool(ix), Product).ProductQty = CInt(qtys(ix))
		Next

	End Sub	'resetToOriginalProductQty

	''' <summary>
	''' Per-stock state carried across fitCutPiece calls. Waste is the usable length still left on
	''' the current stock piece.
	''' </summary>
	Private Class fitCutPieceData
		Public ProductToCut As Product
		Public InvCollection As Collection
		Public InvLen As Double
		Public AdjInvLen As Double
		Public WoIx As Integer
		Public WOqty1Array As ArrayList
		Public CutPatternPieceCount As Integer
		Public Waste As Double
		Public GuaranteedMinimumLengthMet As Boolean
		Public RecipeResults As RecipeResults
	End Class

	''' <summary>
	''' Does this WO item fit?
	''' </summary>
	''' <param name="fitCutPieceData">fitCutPieceData</param>
	''' <returns>boolean</returns>
	Private Function fitCutPiece(ByRef fitCutPieceData As fitCutPieceData) As Boolean

		Dim WOpieceWidthPlusKerf As Double

		Dim WOwidth As Double = GetWOlength(fitCutPieceData.WOqty1Array, fitCutPieceData.WoIx)

		WOpieceWidthPlusKerf = WOwidth
		' Kerf is charged only from the second piece on, so n pieces cost n-1 kerfs.
		If fitCutPieceData.CutPatternPieceCount > 0 Then
			WOpieceWidthPlusKerf += pKerf
		End If

		If Log AndAlso LogDetail Then LogMsg("trying wo (" & fitCutPieceData.WoIx & ") " & WOwidth & ", kerf " & pKerf)      '5-12-06 click to include in tests

		If WOpieceWidthPlusKerf <= fitCutPieceData.Waste Then

            ' Until a piece of at least GuaranteedMinimumLength is on this stock, a shorter piece
            ' is refused if the length left after it would drop below GuaranteedMinimumLength.
            ' With a minimum of 12, 20 left and a first piece of 10, only 10 would remain, so the
            ' piece is refused.
            If Not fitCutPieceData.GuaranteedMinimumLengthMet _
                    AndAlso (WOwidth < GuaranteedMinimumLength) _
                    AndAlso ((fitCutPieceData.Waste - WOpieceWidthPlusKerf) < GuaranteedMinimumLength) _
                    Then
				Return False
			Else
				fitCutPieceData.Waste -= WOpieceWidthPlusKerf
				fitCutPieceData.CutPatternPieceCount += 1
				pInterimStats.TotalWOpcs += 1

				If WOwidth >= GuaranteedMinimumLength Then
					fitCutPieceData.GuaranteedMinimumLengthMet = True
				End If

				' The first piece opens a new result and counts one stock piece as used.
				If fitCutPieceData.CutPatternPieceCount.Equals(1) Then
					fitCutPieceData.RecipeResults = RecipeResults.GetInstance
					fitCutPieceData.RecipeResults.Optimized = True
					fitCutPieceData.RecipeResults.ComboLen = 0
					fitCutPieceData.RecipeResults.InvIx = getInvIxFromInvCollection(fitCutPieceData.InvCollection, fitCutPieceData.ProductToCut)
					fitCutPieceData.RecipeResults.ProdLen = fitCutPieceData.InvLen
					fitCutPieceData.RecipeResults.InitialOffcut = pInitialOffcut

					' TotalWaste starts with the full stock length, and each piece subtracts its
					' width plus kerf. The initial offcut and the end drop therefore both count as
					' waste. Stock 100, offcut 2, pieces 30 and 40, kerf 0.125: 100 - 30 - 40.125
					' = 29.875.
					pInterimStats.TotalInvLen += fitCutPieceData.InvLen
					pInterimStats.InvPcs += 1
					pInterimStats.TotalWaste += fitCutPieceData.InvLen
				End If

				' 5-20-11 cutPattern test 38 wo 10 should have been 10 qty=1 each 
				'My concatenatedWOlist, wo ix= 60  letter= F  length: 11.07 
				'My concatenatedWOlist, wo ix= 70  letter= A  length: 10.02 

                fitCutPieceData.RecipeResults.AddCutPiece( _
                        getWOProductCollectionIx(fitCutPieceData.WOqty1Array, fitCutPieceData.WoIx), _
                        WOwidth _
                        )
                fitCutPieceData.RecipeResults.ComboLen += WOwidth
				pInterimStats.TotalWaste -= WOpieceWidthPlusKerf

				If Log AndAlso LogDetail Then LogMsg("...fit ok, cutPatternPieceCount " & fitCutPieceData.CutPatternPieceCount & ", waste now " & fitCutPieceData.Waste)      '5-12-06 click to include in tests
				Return True
			End If '5-20-11 this is the routine that knows which wo item ix is being used

		Else
			Return False
		End If   ' WOpieceWidth <= WOkerfWaste

	End Function	'fitCutPiece

	''' <summary>
	''' Press the WO items into the WOqty1 array into the available inventory.
	''' </summary>
	''' <param name="invCollection">invCollection in inch or fraction string format</param>
	''' <param name="invPool">invPool</param>
	''' <param name="WOarray">WOarray</param>
	''' <param name="WOqty1Array">WOqty1pool (repeats each wo item qty number of times)</param>
	''' <returns>invPcs=packLen</returns>
	Private Function pressFitInv(ByRef invCollection As Collection, ByRef invPool As ArrayList, ByRef WOarray As ArrayList, ByRef WOqty1Array As ArrayList) As Integer

		If Log AndAlso LogDetail Then DisplayWOarray(WOqty1Array)      '5-12-06 click to include in tests

		' Results are rebuilt from scratch on each call, since the annealing loop calls this once
		' per trial.
		pRecipeResultsCollection = Nothing			'must reset for consecutive trials

		Dim fitCutPieceData As New fitCutPieceData()
        Dim invIx As Integer
		' The snapshot is kept by position, so resetToOriginalProductQty relies on invPool keeping
		' the same order and count.
		Dim originalCollection As ArrayList = originalProductQty(invPool)
		fitCutPieceData.WOqty1Array = WOqty1Array
		pInterimStats.TotalWaste = 0
		pInterimStats.TotalInvLen = 0
		pInterimStats.InvPcs = 0
		invIx = 0
		Dim woIx As Integer = 0
		' The loop ends when every piece has been tried or all stock is used. Pieces not reached
		' are reported later as not optimized.
		While woIx < WOqty1Array.Count AndAlso invAvail(invPool)      ' only want rest of WOitems

			fitCutPieceData.RecipeResults = Nothing
			fitCutPieceData.ProductToCut = Nothing

			While invIx < invPool.Count     ' loop through the inventory until find one with qty >0

				If CType(invPool(invIx), Product).ProductQty > 0 Then
                    fitCutPieceData.ProductToCut = CType(invPool(invIx), Product)
                    Exit While
                End If				' inv qty >0
                invIx += 1
			End While                        ' invproduct

            If Not fitCutPieceData.ProductToCut Is Nothing Then
                ' Set the Inventory attributes
                fitCutPieceData.InvCollection = invCollection
                fitCutPieceData.InvLen = GetProductLength(fitCutPieceData.ProductToCut)
                ' Pieces must fit within the length left after the initial offcut, e.g. 144 with a
                ' 0.5 offcut leaves 143.5.
                fitCutPieceData.AdjInvLen = fitCutPieceData.InvLen - pInitialOffcut
				fitCutPieceData.WoIx = woIx
                fitCutPieceData.Waste = fitCutPieceData.AdjInvLen
                fitCutPieceData.CutPatternPieceCount = 0
                fitCutPieceData.GuaranteedMinimumLengthMet = False
                If Log AndAlso LogDetail Then
                    LogMsg("new inv " & fitCutPieceData.InvLen & " adj len " & fitCutPieceData.AdjInvLen)      ' click to include in tests
                End If
                ' Pieces are placed strictly in array order, and the first one that does not fit
                ' closes this stock piece. Later, shorter pieces are not tried here, which is why
                ' reordering the array changes the piece count.
                Do While woIx < WOqty1Array.Count AndAlso fitCutPiece(fitCutPieceData)
					woIx += 1
					fitCutPieceData.WoIx = woIx
				Loop  ' wo

			End If				' if productToCut isnothing

			If Not fitCutPieceData.RecipeResults Is Nothing _
					AndAlso Not fitCutPieceData.RecipeResults.GetProdIx Is Nothing _
					AndAlso fitCutPieceData.RecipeResults.GetProdIx.Length > 0 Then

				AddToResultsCalcKerfDrop(fitCutPieceData.RecipeResults)
				' invIx still points at the stock just used. It is reset to 0 so the next stock
				' piece is again the first available in preference order.
				CType(invPool(invIx), Product).ProductQty -= 1
				invIx = 0
            Else
                invIx += 1
				' No available stock takes the current piece, so it is skipped and left for the
				' not-optimized list.
				If invIx >= invPool.Count Then
					woIx += 1
					invIx = 0

					If Log AndAlso LogDetail Then LogMsg("inv never fit wo length, moving onto next wo item")      '5-12-06 click to include in tests
				End If				' if invIx...	'8-25-06 v1.846 bug Handles no fit. 
			End If				' lenth of cutPatternPieceCount

		End While                ' wo

        ' Quantities are taken from invPool only to steer this pass. They are put back so every
        ' trial starts from the same stock; stock is removed for real only by decrementInvQty.
        resetToOriginalProductQty(invPool, originalCollection)
        ' This is a fraction, not a percent: 29.875 of 100 gives 0.29875.
        pInterimStats.WastePercent = pInterimStats.TotalWaste / pInterimStats.TotalInvLen

		If Log AndAlso LogDetail Then LogMsg(pInterimStats.ToString)      ' click to include in tests

		Return pInterimStats.InvPcs

	End Function	'pressFitInv

	''' <returns>the ix of the inv collection for the cut piece</returns>
	'''<history> 8-23-17 new routine.</history>.
	Private Function getInvIxFromInvCollection(ByRef invCollection As Collection, productToCut As Product) As Integer
		' The index is 1-based and matched by reference. -1 means the stock object is not in
		' invCollection.
		Dim invCollectionIx As Integer = 1
		For Each invProduct As Product In invCollection
			If invProduct Is productToCut Then
                Return invCollectionIx
            End If
			invCollectionIx += 1
		Next
		Return -1		' some error happened
	End Function		'getInvIxFromInvCollection

	''' <summary>
	''' Given a woIx, return the index into the WOproductCollection object. This is used for 
	''' assignment of the product index for the ultimate recipeResults collection.
	''' </summary>
	''' <param name="WOqty1Array">WOqty1Array</param>
	''' <param name="woIx">woIx</param>
	''' <returns>index into the WOproductCollection object</returns>
	''' <history>
	''' 5-20-11 cutPattern test 38 wo 10 should have been 10 qty=1 each 
	'''     My concatenatedWOlist, wo ix= 60  letter= F  length: 11.07 
	'''     My concatenatedWOlist, wo ix= 70  letter= A  length: 10.02 
	''' This indicates that the prodListIx assignment is wrong 
	''' </history>
	Private Function getWOProductCollectionIx(ByRef WOqty1Array As ArrayList, woIx As Integer) As Integer
		' The index is 1-based and matched by reference, which works because the qty 1 array
		' repeats the same ProductMetadata objects. -1 means no match.
		Dim woProductCollectionIx As Integer = 1
		For Each woProduct As ProductMetadata In pWOProductCollection
			If woProduct Is CType(WOqty1Array(woIx), ProductMetadata) Then
				Return woProductCollectionIx
			End If
			woProductCollectionIx += 1
		Next 'Product

		Return -1		' some error happned
	End Function		'getWOProductCollectionIx

	''' <summary>
	''' Arbitrarily select a 'cart' then select 2 items from the bounds 
	''' </summary>
	''' <param name="WOqty1Array">WOqty1Array</param>
	''' <param name="cartSortWorkArray">cartSortWorkArray</param>
	''' <returns>boolean</returns>
	Private Function createTrialWOqty1Array(ByRef WOqty1Array As ArrayList, ByRef cartSortWorkArray As ArrayList) As Boolean

		If Log AndAlso LogDetail Then      '5-12-06 click to include in tests
			DisplayWOarray(WOqty1Array)
			displayCartSortWorkArray(cartSortWorkArray)
		End If

		Dim cartSortWorkCand As CartSortWork

		Dim ix1 As Integer = CInt(pMathFunctions.Randomize(0, WOqty1Array.Count - 1))
		Dim woProduct1 As ProductMetadata = CType(WOqty1Array(ix1), ProductMetadata)

		' scan cartSortWork until matching cart, sort
		cartSortWorkCand = Nothing
		For Each cartSortWorkCand In cartSortWorkArray
			If cartSortWorkCand.Key.Equals(woProduct1.Cart) _
					AndAlso cartSortWorkCand.Sort.Equals(CInt(woProduct1.SortOrder)) Then
				' Moves are tried only when the window is wider than the group itself; a window of
				' 3 to 8 is 5 wide against a qty of 3. Otherwise the trial is dropped and the
				' array is left unchanged, which the caller counts as no improvement.
				If cartSortWorkCand.MoveHighBoundsIx - cartSortWorkCand.MoveLowBoundsIx > cartSortWorkCand.Qty Then
					Exit For
				Else
					Return False
				End If
			End If
		Next            ' cartSortWorkCand

		Dim ix2 As Integer = CInt(pMathFunctions.Randomize(cartSortWorkCand.MoveLowBoundsIx, cartSortWorkCand.MoveHighBoundsIx))
		Dim woProduct2 As ProductMetadata = CType(WOqty1Array(ix2), ProductMetadata)

		' AndAlso binds tighter than OrElse. The move is rejected when the index is the same, or
		' when the target is in the same cart and sort group.
		If ix2.Equals(ix1) _
				OrElse woProduct1.Cart.Equals(woProduct2.Cart) _
						AndAlso woProduct1.SortOrder.Equals(woProduct2.SortOrder) Then
			Return False
		End If

		If Log AndAlso LogDetail Then      ' 2-23-07 Note this may be the same item
			LogMsg("moving WOix " & ix1 & " to " & ix2 & ":")
			LogMsg("moving " & CType(WOqty1Array(ix1), ProductMetadata).Display)
			LogMsg("to " & CType(WOqty1Array(ix2), ProductMetadata).Display)
		End If

		Dim woProduct3 As ProductMetadata = CType(WOqty1Array(ix1), ProductMetadata)
		' After RemoveAt, entries above ix1 shift down one, so inserting at ix2 puts the item at
		' ix2 in the final array. When ix2 was the last index, the item is appended instead.
		WOqty1Array.RemoveAt(ix1)

        If ix2 > WOqty1Array.Count - 1 Then
            WOqty1Array.Add(woProduct3)
        Else
            WOqty1Array.Insert(ix2, woProduct3)
        End If

        ' Bounds depend on positions, so they are recomputed after every move.
        setCartSortWorkArrayValues(WOqty1Array, cartSortWorkArray)

        If Log AndAlso LogDetail Then						'5-12-06 click to include in tests
            DisplayWOarray(WOqty1Array)
            displayCartSortWorkArray(cartSortWorkArray)
        End If

        Return True

    End Function	'createTrialWOqty1Array

	''' <summary>
	''' After recipeResultsCollection, decrement the inv qty according to recipes created.
	''' </summary>
	''' <param name="invCollection">invCollection</param>
	''' <returns>boolean</returns>
	Private Function decrementInvQty(invCollection As Collection) As Boolean

		For Each recipeResult As RecipeResults In pRecipeResultsCollection
			' Skips the -1 returned when the stock piece was not found. One unit is taken per
			' RecipeResults, which is one per stock piece used.
			If recipeResult.InvIx >= 1 AndAlso recipeResult.InvIx <= invCollection.Count Then
				Dim invProduct As Product = CType(invCollection.Item(recipeResult.InvIx), Product)
                invProduct.ProductQty -= 1
            End If
        Next

	End Function	'decrementInvQty

	''' <summary>
	''' For all the wo items in the wo collection that were not optimized, create an optimized=false
	''' recipeResult item and add it to the recipeResults collection
	''' </summary>
	''' <returns>boolean</returns>
	Private Function AddNotOptimizedToResultsCollection() As Boolean

		For WOix As Integer = 1 To pWOProductCollection.Count         ' for wo collection items, not those in the wo qty 1 array
			' Each copy placed in a result is counted, so a partly placed item gets one entry per
			' copy that was not placed.
			Dim WOproductMetadata As ProductMetadata = CType(pWOProductCollection.Item(WOix), ProductMetadata)
			Dim placedQty As Integer = countRecipeResultsForProdIx(WOix)
			If placedQty < WOproductMetadata.Product.ProductQty Then

				' ProductQty here is the ordered count.
				For i As Integer = placedQty + 1 To WOproductMetadata.Product.ProductQty      '3-20-07 bug fix
					AddToRecipeResultsCollectionNotOptimized(WOproductMetadata, WOix)      ' for non group items
				Next        ' i
			End If
		Next                                    ' WOix

		Return True

	End Function	'AddNotOptimizedToResultsCollection

	''' <summary>
	''' Count how many cut pieces in the recipe results use this WO item.
	''' </summary>
	''' <param name="WOix">WOix</param>
	''' <returns>number of placed copies</returns>
	Private Function countRecipeResultsForProdIx(ByVal WOix As Integer) As Integer

		Dim placedCount As Integer = 0
		If Not pRecipeResultsCollection Is Nothing Then
			For Each recipeResult As RecipeResults In pRecipeResultsCollection
				For Each prodIx As Integer In recipeResult.GetProdIx
					If prodIx.Equals(WOix) Then placedCount += 1
				Next                ' prodIx
			Next                        ' recipeResult
		End If
		Return placedCount

	End Function	'countRecipeResultsForProdIx

	''' <summary>
	''' Issue startup msg to Log and to event form
	''' </summary>
	Protected Overrides Sub startupMsg()

		MyBase.startupMsg()
		Dim sb As New System.Text.StringBuilder
		sb.Append("ChocolateChip optimizer")
		sb.Append(ControlChars.CrLf)
		sb.Append("Starting values: MaxTheoCombos: ")
		sb.Append(MaxTheoCombos)
		sb.Append(", GuaranteedMinimumLength: ")
		sb.Append(GuaranteedMinimumLength)
		sb.Append(ControlChars.CrLf)
		LogMsg(sb.ToString)

	End Sub	'startupMsg

End Class	'ChocolateChip
#End Region

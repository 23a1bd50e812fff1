Imports MimeRia.Infrastructure.Library

Public Class Flan
	Inherits CuttableRecipeBase

	Public WOComparer As IComparer = WOOutfeedComparer.GetInstance
	Public DropLengthBacklash As Double = 0	'backlash on drop length so that greatest waste is selected
	Private _theoComboTries, _maxTheoComboTries As Long

	Private Sub New()
		MyBase.new()

		pRecipeType = MimeRia.Infrastructure.CutServices.RecipeType.RecipeTypePeachCobbler

	End Sub 'New

	''' <summary>
	''' Returns a new instance on every call. The constructor is private, so this is the only way to
	''' create one.
	''' </summary>
	Public Shared Function GetInstance() As Flan
		Return New Flan
	End Function

	Protected Overrides Sub init()
		MyBase.init()

		Try
			Dim temp As String = ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.MathVariance.Name).Value
			' Read as a whole number of millimetres and converted to the recipe unit. Any failure
			' keeps the value set by the base init.
			MathVariance = bribeLioSharedServices.UOM.UnitConversion.GetInstance.Convert(CType(temp, Integer), bribeLioSharedServices.UOM.UOM.millimeter.Description.ToString, RECIPE_UOM.ToString)
		Catch e As Exception
			'message already logged from base.init() if not found
		End Try

		Try
			Dim temp As String = ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.DropLengthBacklash.Name).Value
			' On any failure DropLengthBacklash keeps its previous value.
			DropLengthBacklash = bribeLioSharedServices.UOM.UnitConversion.GetInstance.Convert(CType(temp, Double), bribeLioSharedServices.UOM.UOM.millimeter.Description.ToString, RECIPE_UOM.ToString)
		Catch e As Exception
			'log error; error message already logged, but need default value
		End Try


	End Sub

	Protected Overrides Sub nunitInit()
		MyBase.nunitInit()

		' Test values: no minimum length, no kerf, a 1000 backlash and at most 100 tries per
		' inventory length.
		If NUnitTest.Equals(True) Then
			GuaranteedMinimumLength = 0
			DropLengthBacklash = 1000
			MaxTheoCombos = 100
			pKerf = 0
		End If
	End Sub

	Protected Overrides Sub GetRecipeResultsCollectionWithLogging()
		GetRecipeResultsCollectionInvIterStrategy(pInvProductCollection, pWOProductCollection)
	End Sub

	Private Sub GetRecipeResultsCollectionInvIterStrategy(ByVal invCollection As Collection, ByVal woCollection As Collection)
		Dim invPool As ArrayList = Nothing
		Dim invPoolAdjLengths As ArrayList = Nothing
		Dim invArray As ArrayList
		Dim WOArray As ArrayList = Nothing

		invArray = SortInvPrefOrder(invCollection)
		If Log Then DisplayInvArray(invArray)
		' The ArrayList holds the same ProductMetadata objects as woCollection, so the quantity
		' tagging, the decrements and the SortOrder renumbering below are also visible through
		' woCollection.
		WOArray = New ArrayList(woCollection)
		If Log Then
			LogMsg("Starting woCollection")
			DisplayWOarray(WOArray)
		End If
		executePrepullStrategy(WOArray)	'subtract prepull qty from woarray and create new pool for combos to use
		' Sorted after prepull removal and renumbering. From here on WOArray order is fixed,
		' because results refer to positions in it.
		WOArray.Sort(WOComparer)
		If Log Then DisplayWOarray(WOArray)

		' Also stops when the external progress flag asks the optimization to end; unplaced pieces
		' are then reported as not optimized after the loop.
		Do While WOpiecesAvailable(WOArray) _
				AndAlso pExtProgressTerminatingOptimization.Equals(False)

			updateProgressDisplay(WOArray)
			If CreateInvPool(invPool, invPoolAdjLengths, invArray) = True Then
				Dim theoCombo As TheoCombo
				Dim recipeInvProduct As Product
				Dim longestTheoInvLength As Double = GetLongestInvLength(invPoolAdjLengths)
				' Must run before CreateWOpool so oversized and avoided pieces carry negative
				' quantities and stay out of the pool.
				TagIneligibleWOpieces(WOArray, longestTheoInvLength)
				Dim outfeedSortArray As ArrayList = New ArrayList
				Dim usableWOpool As ArrayList
				Dim recipeResult As RecipeResults
				FillOutfeedOptimizationSortArrayFromResultsCollection(outfeedSortArray, WOArray)	'highest prev used sort order
				usableWOpool = CreateWOpool(outfeedSortArray, WOArray, longestTheoInvLength)
				If LogDetail Then DisplayWOpool(usableWOpool)

				theoCombo = GetBestTheoComboFromAllInventory(invPoolAdjLengths, usableWOpool)
				If LogDetail Then
					Dim msg As Text.StringBuilder = New Text.StringBuilder
					msg.Append("best WO piece: ")
					msg.Append(DisplayTheoCombo(theoCombo))
					LogMsg(msg.ToString)
				End If

				' InvPoolAdjLengthsIx is a position in invPoolAdjLengths that is used here to
				' index invPool, so CreateInvPool must keep the two lists parallel, one entry each
				' and in the same order.
				recipeInvProduct = CType(invPool(theoCombo.InvPoolAdjLengthsIx), Product)		'itr thru inv cnt
				' Recipe results record cut pieces by their 0-based position in WOArray. WOArray
				' must not be re-sorted or have entries removed until ResetProductIndeces has run.
				AddToRecipeResultsCollectionWhileRemovingFromWOarray(recipeInvProduct, invPool, theoCombo.InvPoolAdjLengthsIx, WOArray, theoCombo)

				' Each pass uses one piece of the chosen inventory product.
				recipeInvProduct.ProductQty -= 1

				If LogDetail Then DisplayResults(WOArray)
				' Restores the quantities negated by TagIneligibleWOpieces. It must run on every
				' pass, or those pieces stay invisible to WOpiecesAvailable, to the next pool and
				' to the not-optimized results.
				UntagSkippedWOpieces(WOArray)

				recipeResult = CType(pRecipeResultsCollection.Item(pRecipeResultsCollection.Count), RecipeResults)
				' A best combo with no pieces means nothing was taken from WOArray. Without this
				' exit the loop would retry the same state forever.
				If recipeResult.prodCnt = 0 Then
					If Log Then LogMsg("***error: could not optimize any WO product given constraints (inv length, package:sort)")
					pRecipeResultsCollection.Remove(pRecipeResultsCollection.Count)		'remove empty recipe result
					recipeInvProduct.ProductQty += 1
					Exit Do
				End If
			Else
				' No inventory pool could be built, so the remaining pieces are reported as not
				' optimized after the loop.
				Exit Do
			End If
		Loop

		'set all remaining wo pieces to qty = product.qty so that all remaining wo pieces are added to recipe results
		AddRemainingWOpiecesToResultsCollectionAsNotOptimized(WOArray)
		' Runs last because everything before it, including
		' AddRemainingWOpiecesToResultsCollectionAsNotOptimized, reads result indices as WOArray
		' positions. Afterwards they are 1-based positions in woCollection.
		ResetProductIndeces(WOArray, woCollection)
		SetNotOptimizedFlag()
		runTests()

	End Sub

	Private Sub updateProgressDisplay(ByRef WOArray As ArrayList)
		Dim pieceCount As Integer = 0
		Dim cutCount As Integer = 0
		Dim mprod As ProductMetadata
		Dim rr As RecipeResults

		'update progress display
		For Each mprod In WOArray
			pieceCount += mprod.Product.ProductQty
		Next
		If Not pRecipeResultsCollection Is Nothing Then
			For Each rr In pRecipeResultsCollection
				cutCount += rr.prodCnt
			Next
		End If
		' Progress is the share of pieces already cut out of the cut and remaining pieces.
		' Example: 3 pieces cut and one left give "0.75". The total is not zero here, because
		' the loop only runs while pieces remain.
		updateProgressRatio((1 - (pieceCount / (pieceCount + cutCount))).ToString)

		'update percent complete
		Dim tmpList As New ArrayList
		tmpList.Add(pRecipeResultsCollection)
		tmpList.Add(pInvProductCollection)
		tmpList.Add(pPrepullCollection)
		updateRecipeResultsDisplay(CObj(tmpList))
	End Sub

	Private Function CreatePrepullArray(ByRef WOarray As ArrayList) As ArrayList
		Dim preArr As ArrayList
		' The copy holds the same Product objects, so adjustQty also changes the quantities seen
		' through WOarray.
		preArr = New ArrayList(WOarray)
		Array.ForEach(preArr.ToArray, AddressOf adjustQty)
		Return preArr
	End Function

	''' <summary>
	''' Swaps the prepull marker: quantity 0 becomes 1 and any other quantity becomes 0.
	''' </summary>
	Private Sub adjustQty(ByVal value As Object)
		Dim mp As ProductMetadata = CType(value, ProductMetadata)
		If mp.Product.ProductQty.Equals(0) Then
			mp.Product.ProductQty = 1
		Else
			mp.Product.ProductQty = 0
		End If
	End Sub

	Private Function getProductMetadataFromWOarray(ByRef WOarray As ArrayList, ByVal ix As Integer) As ProductMetadata
		Return CType(WOarray.Item(ix), ProductMetadata)
	End Function

	Private Function DisplayResults(ByRef WOarray As ArrayList) As Boolean
		Dim sbuff As Text.StringBuilder = New Text.StringBuilder
		Dim rrIx As Integer
		Dim prodIx As Integer
		Dim rr As RecipeResults
		Dim prods() As Integer
		Dim mprod As ProductMetadata

		sbuff.Append(vbCrLf)
		sbuff.Append("Displaying recipe match results:")
		sbuff.Append(vbCrLf)

		rrIx = 1
		For Each rr In pRecipeResultsCollection
			sbuff.Append("   #")
			sbuff.Append(rrIx)

			sbuff.Append(" inv length: ")
			sbuff.Append(rr.prodLen)
			sbuff.Append(", combo length: ")
			sbuff.Append(rr.comboLen)
			sbuff.Append(", waste: ")
			sbuff.Append(rr.wasteLen)
			sbuff.Append(", drop: ")
			sbuff.Append(rr.dropLen)

			sbuff.Append(", product lengths are: ")
			For prodIx = 0 To rr.prodCnt - 1
				prods = rr.GetProdIx
				mprod = getProductMetadataFromWOarray(WOarray, prods(prodIx))
				sbuff.Append(DisplayWOoutfeedOptimizationSort(mprod))
				sbuff.Append(", ")
			Next

			sbuff.Append(vbCrLf)
			rrIx += 1
		Next
		sbuff.Append("End of recipe match results display.")
		LogMsg(sbuff.ToString)
		Return True
	End Function

	''' <summary>
	''' Maps each woCollection item (1-based) to its position in sortedArray (0-based) by reference.
	''' Items not in sortedArray, such as removed prepull pieces, get no entry.
	''' </summary>
	Private Function BuildXRef(ByRef sortedArray As ArrayList, ByRef collection As Collection) As Collection
		Dim crossReferenceCollection As Collection = New Collection
		Dim collectionIx, arrayIx As Integer
		Dim crossRef As CrossRef

		For collectionIx = 1 To collection.Count
			For arrayIx = 0 To sortedArray.Count - 1
				If sortedArray.Item(arrayIx) Is collection.Item(collectionIx) Then
					crossRef = CrossRef.GetInstance
					crossRef.oldIx = collectionIx
					crossRef.newIx = arrayIx
					crossReferenceCollection.Add(crossRef)
					Exit For
				End If
			Next
		Next
		Return crossReferenceCollection
	End Function

	''' <summary>
	''' Returns False and changes nothing when there are no results.
	''' </summary>
	Private Function ResetProductIndeces(ByRef WOarray As ArrayList, ByRef woCollection As Collection) As Boolean
		Dim rrIx As Integer
		Dim prodIx As Integer
		Dim crossRefIx As Integer
		Dim rr As RecipeResults
		Dim prods() As Integer
		Dim prodIndex As Integer
		Dim crossRef As CrossRef
		Dim crossReferenceCollection As Collection

		If pRecipeResultsCollection Is Nothing Then Return False
		If pRecipeResultsCollection.Count = 0 Then Return False

		crossReferenceCollection = BuildXRef(WOarray, woCollection)

		'reset indexes
		For rrIx = 1 To pRecipeResultsCollection.Count
			rr = CType(pRecipeResultsCollection.Item(rrIx), RecipeResults)
			For prodIx = 0 To rr.prodCnt - 1
				prods = rr.GetProdIx
				prodIndex = prods(prodIx)
				For crossRefIx = 1 To crossReferenceCollection.Count
					crossRef = CType(crossReferenceCollection.Item(crossRefIx), CrossRef)
					' An index with no cross reference is left unchanged.
					If crossRef.newIx = prodIndex Then
						rr.SetProdIx(prodIx, crossRef.oldIx)
						Exit For
					End If
				Next
			Next
		Next
		Return True
	End Function

	''' <summary>
	''' Rebuilt from all results on each pass, giving the highest sort order placed so far for each
	''' outfeed-sorted cart. Example: cart A pieces placed with sort 1 and 2 give A:2. SortOrder of
	''' those pieces must convert with CInt.
	''' </summary>
	Private Function FillOutfeedOptimizationSortArrayFromResultsCollection(ByRef OutfeedOptimizationSortArray As ArrayList, ByRef WOarray As ArrayList) As Boolean
		Dim rrIx As Integer
		Dim prodIx As Integer
		Dim rr As RecipeResults
		Dim prods() As Integer
		Dim mprod As ProductMetadata
		Dim ix As Integer
		Dim flag As Boolean
		Dim cartSortRec As CartSort

		If pRecipeResultsCollection Is Nothing Then Return False

		'get prev used sort cnts for each WOcart
		For rrIx = 1 To pRecipeResultsCollection.Count
			rr = CType(pRecipeResultsCollection.Item(rrIx), RecipeResults)
			For prodIx = 0 To rr.prodCnt - 1
				prods = rr.GetProdIx
				mprod = getProductMetadataFromWOarray(WOarray, prods(prodIx))
				If mprod.ComplexPieceSorting = True Then
					flag = False
					For ix = 0 To OutfeedOptimizationSortArray.Count - 1
						cartSortRec = CType(OutfeedOptimizationSortArray.Item(ix), CartSort)
						If cartSortRec.Key.Equals(mprod.Cart) Then
							flag = True
							If cartSortRec.Sort >= CInt(mprod.SortOrder) Then
								Exit For
							Else
								cartSortRec.Sort = CInt(mprod.SortOrder)
								Exit For
							End If
						End If
					Next

					If flag = False Then
						cartSortRec = CartSort.GetInstance
						cartSortRec.Key = mprod.Cart
						cartSortRec.Sort = CInt(mprod.SortOrder)
						OutfeedOptimizationSortArray.Add(cartSortRec)
					End If
				End If
			Next
		Next
		Return True
	End Function

	Private Function DisplayWOoutfeedOptimizationSort(ByRef WOmprod As ProductMetadata) As String
		Dim sbuff As Text.StringBuilder = New Text.StringBuilder
		sbuff.Append(GetWOproductLength(WOmprod))
		If WOmprod.ComplexPieceSorting Then
			sbuff.Append(" (")
			sbuff.Append(WOmprod.Display)
			sbuff.Append(")")
		Else
			sbuff.Append(" (no outfeed)")
		End If
		Return sbuff.ToString
	End Function

	''' <summary>
	''' Tagging negates the quantity, so every qty &gt; 0 test skips the piece until
	''' UntagSkippedWOpieces restores it. The returned count is of entries, not pieces.
	''' </summary>
	Private Function TagIneligibleWOpieces(ByRef WOarray As ArrayList, ByVal maxInvLength As Double) As Integer
		Dim sbuff As Text.StringBuilder = New Text.StringBuilder
		Dim piecesToSkip As Integer = 0
		Dim ix As Integer
		Dim mprod As ProductMetadata

		For ix = 0 To WOarray.Count - 1
			mprod = getProductMetadataFromWOarray(WOarray, ix)
			If mprod.Product.productQty > 0 Then
				If GetWOproductLength(mprod) - MathVariance > maxInvLength Then
					mprod.Product.productQty = -mprod.Product.ProductQty
					piecesToSkip += 1

					If LogDetail = True Then
						sbuff.Append("WO piece too long, removing from consideration by tagging with -qty ")
						sbuff.Append(ix)
						sbuff.Append(" ")
						sbuff.Append(DisplayWOoutfeedOptimizationSort(mprod))
						sbuff.Append(vbCrLf)
					End If
				ElseIf FallsWithinAvoidanceZone(GetWOproductLength(mprod), maxInvLength) Then
					mprod.Product.productQty = -mprod.Product.ProductQty
					piecesToSkip += 1

					If LogDetail = True Then
						sbuff.Append("WO piece falls within avoidance zone, removing from consideration by tagging with -qty ")
						sbuff.Append(ix)
						sbuff.Append(" ")
						sbuff.Append(DisplayWOoutfeedOptimizationSort(mprod))
						sbuff.Append(vbCrLf)
					End If
				End If
			End If
		Next

		If LogDetail = True _
				AndAlso sbuff.Length > 0 Then
			LogMsg(sbuff.ToString)
		End If

		Return piecesToSkip
	End Function

	Private Function FallsWithinAvoidanceZone(ByVal WOlen As Double, ByVal invLen As Double) As Boolean
		'if mathvariance assumption on inv is resolved favorably, but cannot be resolved favorably
		'for WOlen, then waste is wasted, and subsequent wo's will likely not be optimized
		'if resolving WOlen assumption unfavorably (+ mathvariance * -1) still allows
		'wo to be cut within guaranteed minimum length, then do not concern yourself with waste
		If invLen - WOlen + MathVariance < GuaranteedMinimumLength _
				AndAlso WOlen + MathVariance < GuaranteedMinimumLength Then
			' Example: with GuaranteedMinimumLength 600, MathVariance 5 and inventory 1000, a 500
			' piece is avoided because drop 505 and piece 505 are both under 600. A 700 piece is
			' not avoided, since the piece reaches 705.
			Return True
		Else
			Return False
		End If
	End Function

	Private Function UntagSkippedWOpieces(ByRef WOarray As ArrayList) As Boolean
		Dim sbuff As Text.StringBuilder = New Text.StringBuilder
		Dim ix As Integer
		Dim mprod As ProductMetadata

		For ix = 0 To WOarray.Count - 1
			mprod = getProductMetadataFromWOarray(WOarray, ix)
			If mprod.Product.ProductQty < 0 Then
				mprod.Product.productQty = -mprod.Product.ProductQty
				If LogDetail = True Then
					sbuff.Append("untagging ")
					sbuff.Append(ix)
					sbuff.Append(" ")
					sbuff.Append(DisplayWOoutfeedOptimizationSort(mprod))
				End If
			End If
		Next
		If LogDetail = True _
				AndAlso sbuff.Length > 0 Then
			LogMsg(sbuff.ToString)
		End If
		Return True
	End Function

	''' <summary>
	''' Builds the entries that may go into a combo this pass. They must be untagged and short
	''' enough for the longest inventory length, and outfeed-sorted carts must be next in their sort
	''' sequence. Pieces without outfeed sorting skip the sequence checks.
	''' </summary>
	Private Function CreateWOpool(ByRef OutfeedOptimizationSortArray As ArrayList, _
			ByRef WOarray As ArrayList, ByRef adjInvLength As Double) As ArrayList
		Dim sbuff As Text.StringBuilder = New Text.StringBuilder
		Dim WOpool As ArrayList = New ArrayList
		Dim ix As Integer
		Dim mprod As ProductMetadata
		Dim cartSortOKflag As Boolean
		Dim ix1 As Integer
		Dim cartSortRec As CartSort

		For ix = 0 To WOarray.Count - 1
			mprod = getProductMetadataFromWOarray(WOarray, ix)
			If LogDetail Then
				LogMsg("considering WO piece " & ix & " " & DisplayWOoutfeedOptimizationSort(mprod) & " qty " & mprod.Product.ProductQty)
			End If

			If mprod.Product.productQty > 0 Then
				' MathVariance gives slack here: with a variance of 5, a 2405 piece still fits a
				' 2400 length.
				If GetWOproductLength(mprod) - MathVariance <= adjInvLength Then
					If mprod.ComplexPieceSorting = False Then
						'no outfeed requirement; bundle or piece optimization is same
						WOpool.Add(mprod)
						If LogDetail Then LogMsg("adding WO piece " & DisplayWOoutfeedOptimizationSort(mprod))
					Else
						'test sort
						cartSortOKflag = False

						For ix1 = 0 To OutfeedOptimizationSortArray.Count - 1
							cartSortRec = CType(OutfeedOptimizationSortArray.Item(ix1), CartSort)
							If cartSortRec.Key.Equals(mprod.Cart) Then
								cartSortOKflag = True

								' Carts already used in results continue from their highest placed
								' sort order.
								CheckAndAddToWOpool(mprod, adjInvLength, cartSortRec.Sort, 0, WOpool)
								Exit For
							End If
						Next

						If cartSortOKflag = False Then
							' A cart with nothing placed yet starts from sort 0, shifted by the
							' count of tagged entries of this cart with a lower sort order.
							CheckAndAddToWOpool(mprod, adjInvLength, 0, CountTaggedLowerInCart(WOarray, mprod), WOpool)
						End If
					End If
				End If
			End If
		Next
		If LogDetail = True AndAlso sbuff.Length > 0 Then
			LogMsg(sbuff.ToString)
		End If
		Return WOpool
	End Function

	Private Function CountTaggedLowerInCart(ByRef WOarray As ArrayList, ByRef mprod As ProductMetadata) As Integer
		Dim cnt As Integer = 0
		Dim mpcompare As ProductMetadata

		For Each mpcompare In WOarray
			If mpcompare.Product.ProductQty < 0 _
					AndAlso mpcompare.Cart.Equals(mprod.Cart) _
					AndAlso mpcompare.SortOrder.Length > 0 _
					AndAlso mprod.SortOrder.Length > 0 _
					AndAlso CInt(mpcompare.SortOrder) < CInt(mprod.SortOrder) Then
				cnt += 1
			End If
		Next

		Return cnt
	End Function

	''' <summary>
	''' Counts entries, not quantity: an entry with qty 3 adds 1.
	''' </summary>
	Private Function GetWOcountForBundle(ByVal Bundle As String, ByRef WOpool As ArrayList) As Integer
		'number of WO pieces in pool for Bundle
		Dim cnt As Integer = 0
		Dim WOmprod As ProductMetadata

		For Each WOmprod In WOpool
			If WOmprod.Product.productQty > 0 _
					AndAlso WOmprod.Cart.Equals(Bundle) = True Then
				cnt += 1
			End If
		Next

		Return cnt
	End Function

	''' <summary>
	''' Adds one piece length per entry, whatever its quantity.
	''' </summary>
	Private Function GetWOpoolLengthForBundle(ByVal Bundle As String, ByRef WOpool As ArrayList) As Double
		'total length of WO pieces in pool for Bundle
		Dim len As Double = 0
		Dim WOmprod As ProductMetadata

		For Each WOmprod In WOpool
			If WOmprod.Product.productQty > 0 _
					AndAlso WOmprod.Cart.Equals(Bundle) = True Then
				len += GetWOproductLength(WOmprod)
			End If
		Next

		Return len
	End Function

	Private Function CheckAndAddToWOpool(ByRef WOmprod As ProductMetadata, ByVal adjInvLength As Double, _
			ByVal Sort As Integer, ByVal piecesToSkip As Integer, ByRef WOpool As ArrayList) As Boolean
		'check if wommprod can be added based on its WOcart
		'check if wommprod can be added based on its WOcart and sort constraints
		'bundle constraint is wo piece length cannot be greater than inv piece length
		'return true and add WOmprod to WOpool if cart sort constraint = prev cart sort or previous cart sort++;

		If WOmprod.ComplexPieceSorting = False Then
			'no outfeed optimization (complex piece sorting); bundle or piece cuttable length is same
			If LogDetail Then LogMsg("adding WO bundle piece; outfeed optimization = " & WOmprod.OutfeedOptimization & " is possible: " & WOmprod.ComplexPieceSorting)
			WOpool.Add(WOmprod)
			Return True
		End If

		If WOmprod.OutfeedOptimization.Equals(OutfeedOptimization.PyramidByUnitsize.Description) Then
			'pyramid
			Return CheckAndAddToWOpool_Pyramid_Strategy(WOmprod, adjInvLength, Sort, piecesToSkip, WOpool)
		Else
			'bundle 
			Return CheckAndAddToWOpool_Bundle_Strategy(WOmprod, adjInvLength, Sort, piecesToSkip, WOpool)
		End If
	End Function

	''' <summary>
	''' Pyramid carts: a piece joins the pool only in strict sort sequence, and only while the
	''' pooled run of its cart plus this piece still fits the longest inventory length within
	''' MathVariance.
	''' </summary>
	Private Function CheckAndAddToWOpool_Pyramid_Strategy(ByRef WOmprod As ProductMetadata, _
			ByVal adjInvLength As Double, ByVal Sort As Integer, ByVal piecesToSkip As Integer, _
			ByRef WOpool As ArrayList) As Boolean
		Dim bundleCnt As Integer

		bundleCnt = GetWOcountForBundle(WOmprod.Cart, WOpool)

		If LogDetail Then LogMsg("CheckAndAddToWOpool_Pyramid_Strategy(): " _
				& CInt(WOmprod.SortOrder) & "=" & bundleCnt & "+" & Sort & "+" & piecesToSkip & "+1?")
		' Accepts only the next number in sequence: the highest sort order already placed for this
		' cart (Sort), plus the entries of the cart already pooled, plus piecesToSkip, plus 1.
		' Example: with Sort 2 and nothing pooled yet the piece needs SortOrder 3, and the next
		' accepted piece needs 4.
		If CInt(WOmprod.SortOrder) = bundleCnt + Sort + piecesToSkip + 1 Then
			'correct sort order
			If GetWOproductLength(WOmprod) + GetWOpoolLengthForBundle(WOmprod.Cart, WOpool) - MathVariance <= adjInvLength Then
				If LogDetail Then LogMsg("adding WO bundle piece " & DisplayWOoutfeedOptimizationSort(WOmprod))
				WOpool.Add(WOmprod)
				Return True
			Else
				If LogDetail Then LogMsg("CheckAndAddToWOpool_Pyramid_Strategy() failed: over length")
			End If
		End If

		If LogDetail Then LogMsg("CheckAndAddToWOpool_Pyramid_Strategy() failed")
		Return False
	End Function

	''' <summary>
	''' As in the pyramid check, the pooled run of the cart plus this piece must fit the longest
	''' inventory length within MathVariance.
	''' </summary>
	Private Function CheckAndAddToWOpool_Bundle_Strategy(ByRef WOmprod As ProductMetadata, _
			ByVal adjInvLength As Double, ByVal Sort As Integer, ByVal piecesToSkip As Integer, _
			ByRef WOpool As ArrayList) As Boolean
		Dim minSortOrderInBundle As Integer

		'can make as many cuts as is necessary to make bundle, so check for entire bundle length
		'ideally, need to get lowest non-optimized pieces from bundle and make sure those pieces can be
		'cut within the current inv length, but since the outfeedoptimizations have already been passed
		'from the results collection, it may be an indicator that previous bundle processing has optimized
		'a low sequence piece. So all pieces (that have not been optimized) must be checked to see if
		'the entire bundle can be cut on the current inv piece; otherwise, a previously optimized
		'high sequence piece may be closer to the outfeed, but cut off from a processed set of lower sequnce numbers
		'set minSortOrderInBundle to the lowest sort order in pool for bundle WOmprod.Cart that has not been optimized

		minSortOrderInBundle = getLowestSortOrderFromWOpool(WOmprod, WOpool)
		If LogDetail Then LogMsg("CheckAndAddToWOpool_Bundle_Strategy(): " & WOmprod.SortOrder & "<=" & minSortOrderInBundle & "?")
		' Bundle carts: a piece joins only if its sort order is not above the lowest one already
		' pooled for its cart. Sort and piecesToSkip play no part in this check.
		If CInt(WOmprod.SortOrder) <= minSortOrderInBundle Then
			'correct sort order
			If GetWOproductLength(WOmprod) + GetWOpoolLengthForBundle(WOmprod.Cart, WOpool) - MathVariance <= adjInvLength Then
				If LogDetail Then LogMsg("adding WO bundle piece " & DisplayWOoutfeedOptimizationSort(WOmprod))
				WOpool.Add(WOmprod)
				Return True
			Else
				If LogDetail Then LogMsg("CheckAndAddToWOpool_Bundle_Strategy() failed: over length")
			End If
		End If

		If LogDetail Then LogMsg("CheckAndAddToWOpool_Bundle_Strategy() failed")
		Return False

	End Function

	Private Function getLowestSortOrderFromWOpool(ByRef WOmprod As ProductMetadata, ByRef WOpool As ArrayList) As Integer
		' Int32.MaxValue is returned when the pool holds no positive-quantity piece of the cart,
		' so the first bundle piece always passes the sort test. Entries whose SortOrder fails
		' CInt are logged and ignored.
		Dim minSortOrderInBundle As Integer = system.Int32.MaxValue
		Dim mpcompare As ProductMetadata
		Dim comparesort As Integer

		For Each mpcompare In WOpool
			If mpcompare.Cart.Equals(WOmprod.Cart) _
					AndAlso mpcompare.Product.ProductQty > 0 Then
				Try
					comparesort = CInt(mpcompare.SortOrder)
					If comparesort < minSortOrderInBundle Then
						minSortOrderInBundle = comparesort
					End If
				Catch e As Exception
					'should never happen
					LogMsg("***Error: unexpected empty sortOrder in getLowestSortOrderFromWOpool()")
				End Try
			End If
		Next

		Return minSortOrderInBundle
	End Function

	Private Sub DisplayWOpool(ByRef WOpool As ArrayList)
		Dim sbuff As Text.StringBuilder = New Text.StringBuilder
		Dim mprod As ProductMetadata
		Dim ix As Integer

		sbuff.Append("Displaying WOpool of eligible pieces that can be optimized:")
		sbuff.Append(vbCrLf)
		For Each mprod In WOpool
			sbuff.Append("WO piece ")
			sbuff.Append(ix)
			sbuff.Append(" ")
			sbuff.Append(DisplayWOoutfeedOptimizationSort(mprod))
			sbuff.Append(vbCrLf)
			ix += 1
		Next
		sbuff.Append("End of WOpool display")
		LogMsg(sbuff.ToString)
	End Sub

	Private Function GetTheoComboTotalLengthNoKerf(ByRef theoCombo As TheoCombo) As Double
		Dim len As Double
		Dim ix As Integer

		For ix = 0 To theoCombo.WOs.Count - 1
			len += GetWOlength(theoCombo.WOs, ix)	'product: itr through WOlength array
		Next
		Return len
	End Function

	Private Function GetTheoComboTotalLength(ByRef theoCombo As TheoCombo) As Double
		Dim totalLength As Double = GetTheoComboTotalLengthNoKerf(theoCombo)
		' Example: pieces 1000, 800 and 500 with kerf 4 total 2308, with two kerfs between three
		' pieces.
		If theoCombo.WOs.Count > 0 Then totalLength += (theoCombo.WOs.Count - 1) * pKerf
		Return totalLength
	End Function

	Private Function GetScratchArrayTotalLength(ByRef scratchArray As ArrayList) As Double
		Dim len As Double
		Dim ix As Integer

		For ix = 0 To scratchArray.Count - 1
			len += GetWOlength(scratchArray, ix)	'product: itr through WOlength array
		Next
		If scratchArray.Count > 0 Then
			len += (scratchArray.Count - 1) * pKerf
		End If
		Return len
	End Function

	Private Function GetComboLength(ByVal startLength As Double, _
			ByVal WOLength As Double, ByRef scratchArray As ArrayList) As Double
		' A start length of 0 means an empty combo, so the first piece takes no kerf. Example:
		' 1000 then 800 with kerf 4 gives 1804.
		If startLength.Equals(0) Then
			Return WOLength
		Else
			Return startLength + WOLength + pKerf
		End If
	End Function

	Private Function GetMaxPossibleLength(ByVal comboLength As Double, ByVal startIx As Integer, _
			ByRef WOLengthArray As ArrayList) As Double
		Dim maxPossibleLength As Double = comboLength
		Dim WOLengthArrayIx As Integer

		For WOLengthArrayIx = startIx To WOLengthArray.Count - 1
			maxPossibleLength += GetWOlength(WOLengthArray, WOLengthArrayIx) + pKerf
		Next

		Return maxPossibleLength
	End Function

	Private Function GetBestTheoComboFromAllInventory(ByRef InvPoolAdjLengths As ArrayList, _
			ByRef WOpool As ArrayList) As TheoCombo
		' One best combo is shared across all inventory lengths. DropLength starts at
		' Double.MaxValue so the first valid combo passes the backlash test.
		Dim bestTheoCombo As TheoCombo = TheoCombo.GetInstance
		bestTheoCombo.DropLength = system.Double.MaxValue
		Dim loopCheck As Double = system.Double.MaxValue
		Dim InvPoolAdjLengthsIx As Integer = 0
		Dim adjInvLength As Double

		For Each adjInvLength In InvPoolAdjLengths 'itr thru InvPool
			' Only a repeat of the immediately previous length is skipped. The index still
			' advances so it stays aligned with invPool.
			If adjInvLength.Equals(loopCheck) = False Then
				If LogDetail Then LogMsg("GetBestTheoComboFromAllInventory.adjInvLength " & adjInvLength)
				GetBestTheoCombo(bestTheoCombo, adjInvLength, InvPoolAdjLengthsIx, WOpool)
				loopCheck = adjInvLength
			End If
			InvPoolAdjLengthsIx += 1
		Next

		Return bestTheoCombo
	End Function

	Private Function GetBestTheoCombo(ByRef bestTheoCombo As TheoCombo, _
			ByRef adjInvLength As Double, ByVal InvPoolAdjLengthsIx As Integer, ByRef WOpool As ArrayList) As TheoCombo
		Dim WOLengthArray As ArrayList
		Dim ix As Integer
		Dim scratchArray As ArrayList = New ArrayList
		Dim cnt As Integer
		Dim sbuff As Text.StringBuilder

		WOLengthArray = New ArrayList(WOpool)
		WOLengthArray.Sort(WOLengthComparer.GetInstance)

		For ix = 0 To WOLengthArray.Count - 1
			' Expands each pool entry into one reference per unit of quantity. Example: a 1200
			' piece with qty 3 appears three times, and entries with qty 0 or below add nothing.
			For cnt = 1 To CType(WOLengthArray(ix), ProductMetadata).Product.ProductQty
				scratchArray.Add(WOLengthArray(ix))	'create array of unique !(lengths and cart) + product.qty for each wo piece
			Next
		Next

		If LogDetail Then
			sbuff = New Text.StringBuilder
			sbuff.Append("TheoCombos unique workorder length array:")
			For ix = 0 To scratchArray.Count - 1
				sbuff.Append(GetWOlength(scratchArray, ix))
				sbuff.Append(", ")
			Next
			sbuff.Append(vbCrLf)
			sbuff.Append("End of TheoCombos unique workorder length array.")
			LogMsg(sbuff.ToString)
		End If

		' Reset for each distinct inventory length, so MaxTheoCombos limits each length on its
		' own. _maxTheoComboTries keeps counting across calls and is only logged.
		_theoComboTries = 0	'throttle theo combo tries
		SearchForBestTheoCombo(0, 0, adjInvLength, InvPoolAdjLengthsIx, scratchArray, bestTheoCombo, New ArrayList)

		'display tries
		If LogDetail = True Then
			sbuff = New Text.StringBuilder
			sbuff.Append("_theoComboTries: ")
			sbuff.Append(_theoComboTries)
			sbuff.Append(", _maxTheoComboTries: ")
			sbuff.Append(_maxTheoComboTries)
			LogMsg(sbuff.ToString)
		End If

		Return bestTheoCombo
	End Function

	Private Function SearchForBestTheoCombo(ByVal startIx As Integer, ByVal startLength As Double, _
			ByRef adjInvLength As Double, ByVal InvPoolAdjLengthsIx As Integer, ByRef WOlengthArray As ArrayList, _
			ByRef bestTheoCombo As TheoCombo, ByRef scratchArray As ArrayList) As Boolean
		Dim WOlengthArrayIx As Integer
		Dim ix As Integer
		Dim sbuff As Text.StringBuilder
		Dim sbuff2 As Text.StringBuilder
		Dim ix2 As Integer
		Dim comboLength As Double
		Dim maxPossibleLength As Double
		Dim dropLength As Double

		_theoComboTries += 1 : _maxTheoComboTries += 1
		' Each call counts as one try. Passing MaxTheoCombos returns False, which every caller
		' passes up, so the search for this inventory length ends with the best combo found so
		' far.
		If _theoComboTries > MaxTheoCombos Then Return False

		If LogDetail Then
			sbuff = New Text.StringBuilder
			' Writes a progress line every MaxTheoCombos/10 tries, which is every 10 tries with
			' 100. The division is floating point, so the step is fractional when MaxTheoCombos is
			' not a multiple of 10.
			If _theoComboTries Mod (MaxTheoCombos / 10) = 0 Then
				sbuff.Append("_theoComboTries ")
				sbuff.Append(_theoComboTries)
				sbuff.Append(", _maxTheoComboTries: ")
				sbuff.Append(_maxTheoComboTries)
				sbuff.Append(": ")
				For ix = 0 To scratchArray.Count - 1
					sbuff.Append(GetWOlength(scratchArray, ix) & ", ")
				Next
				sbuff.Append(vbCrLf)
			End If
			LogMsg(sbuff.ToString)
		End If

		For WOlengthArrayIx = startIx To WOlengthArray.Count - 1
			If LogDetail = True Then
				sbuff2 = New Text.StringBuilder
				sbuff2.Append("evaluating theoCombo ")
				For ix2 = 0 To scratchArray.Count - 1
					sbuff2.Append(DisplayWOoutfeedOptimizationSort(CType(scratchArray.Item(ix2), ProductMetadata)))
					sbuff2.Append(", ")
				Next
				sbuff2.Append(" +? ")
				sbuff2.Append(WOlengthArrayIx)
				sbuff2.Append(":")
				sbuff2.Append(DisplayWOoutfeedOptimizationSort(CType(WOlengthArray.Item(WOlengthArrayIx), ProductMetadata)))
				LogMsg(sbuff2.ToString)
			End If

			' This test applies only at depth 0. A refusal ends the top-level loop through Exit
			' For, so every later entry is treated as refused too.
			If ProperFirstLength(WOlengthArray, WOlengthArrayIx, startIx, adjInvLength) = True Then
				' Among equal copies at one depth only the first is tried, which keeps quantity
				' copies from producing the same combo many times. Deeper levels still reach the
				' later copies because startIx moves past the first.
				If UniqueWOlengths(WOlengthArray, WOlengthArrayIx, startIx) = True Then
					If CartSortOK(WOlengthArray, WOlengthArrayIx, scratchArray) = True Then
						comboLength = GetComboLength(startLength, GetWOlength(WOlengthArray, WOlengthArrayIx), scratchArray)
						' MathVariance lets a combo exceed the adjusted length by up to that
						' amount, so the drop computed below can be as low as -MathVariance.
						If comboLength - MathVariance <= adjInvLength Then
							' An upper bound made of the current combo plus every entry from
							' startIx on, each with a kerf. It counts the entry just added a
							' second time, so it never falls below a reachable total.
							maxPossibleLength = GetMaxPossibleLength(comboLength, startIx, WOlengthArray)

							'check if wo pieces can exceed best combo length; this improves performance 100% in some cases
							If CheckMaxPossibleLength(maxPossibleLength, bestTheoCombo) = False Then
								' Exit For ends this depth's loop, which treats later entries as
								' unable to reach a larger bound either.
								Exit For
							End If

							scratchArray.Add(WOlengthArray.Item(WOlengthArrayIx))

							' Strictly longer only, so among equal-length combos the first one
							' found stays best.
							If comboLength > GetTheoComboTotalLength(bestTheoCombo) Then
								dropLength = adjInvLength - GetScratchArrayTotalLength(scratchArray)
								If GuaranteedMinimumLengths(scratchArray, dropLength) = True Then
									If CheckOrderedBacklash(bestTheoCombo, dropLength) Then
										NewBestTheoCombo(adjInvLength, InvPoolAdjLengthsIx, bestTheoCombo, scratchArray, dropLength)
									End If
									' Reached only after the minimum-length test passed. A combo
									' that fills the adjusted length within MathVariance cannot be
									' beaten on waste, so returning False unwinds the whole search
									' for this inventory length.
									If dropLength <= 0 Then
										Return False
									End If
								Else
									If LogDetail = True Then
										LogMsg("guaranteed length constraint failed")
									End If
								End If
							End If
							' Recursing from the next position uses each array entry at most once
							' per combo. Multiples of one work-order piece come from the copies
							' made in GetBestTheoCombo.
							If SearchForBestTheoCombo(WOlengthArrayIx + 1, comboLength, _
									adjInvLength, InvPoolAdjLengthsIx, WOlengthArray, bestTheoCombo, scratchArray) _
									= False Then
								' Removes the piece pushed above so the scratch list matches this
								' depth again.
								scratchArray.RemoveAt(scratchArray.Count - 1)
								Return False
							Else
								scratchArray.RemoveAt(scratchArray.Count - 1)
							End If
						Else
							If LogDetail = True Then LogMsg("combo length > inv length")
						End If
					Else
						If LogDetail = True Then LogMsg("not CartSortOK")
					End If
				Else
					If LogDetail = True Then LogMsg("dup length at same combo position")
				End If
			Else
				If LogDetail = True Then LogMsg("bad 1st length")
				Exit For
			End If
		Next

		Return True
	End Function

	Private Function CheckMaxPossibleLength(ByVal maxPossibleLength As Double, ByVal bestTheoCombo As TheoCombo) As Boolean
		'if regardless of max possible number of cuts that can be made, there is
		'never a chance to beat the best length
		If maxPossibleLength < GetTheoComboTotalLength(bestTheoCombo) Then
			If LogDetail = True Then LogMsg("max possible length will never reach bestTheoCombo length")
			Return False
		Else
			Return True
		End If
	End Function

	Private Function CheckOrderedBacklash(ByRef bestTheoCombo As TheoCombo, ByVal dropLen As Double) As Boolean
		' A combo with a longer cut total is taken while its drop is under the best drop plus
		' DropLengthBacklash. Example: with best drop 300 and backlash 50, drop 340 is taken and
		' drop 360 is not. With a non-negative backlash this only changes the outcome between
		' different inventory lengths, since on one length a longer combo always has a smaller
		' drop.
		If dropLen - DropLengthBacklash < bestTheoCombo.DropLength Then
			Return True
		Else
			Return False
		End If
	End Function

	Private Function NewBestTheoCombo(ByRef adjInvLength As Double, ByVal InvPoolAdjLengthsIx As Integer, _
			ByRef bestTheoCombo As TheoCombo, ByRef scratchArray As ArrayList, ByVal dropLen As Double) As Boolean
		Dim sbuff As Text.StringBuilder

		' A separate copy, so backtracking on scratchArray does not change the stored best.
		bestTheoCombo.WOs = New ArrayList(scratchArray)
		bestTheoCombo.InvLength = adjInvLength
		bestTheoCombo.InvPoolAdjLengthsIx = InvPoolAdjLengthsIx
		bestTheoCombo.DropLength = dropLen

		If LogDetail = True Then
			sbuff = New Text.StringBuilder
			sbuff.Append("NewBestTheoCombo: ")
			sbuff.Append(DisplayTheoCombo(bestTheoCombo))
			LogMsg(sbuff.ToString)
		End If

		Return True
	End Function

	Private Function GuaranteedMinimumLengths(ByRef scratchArray As ArrayList, ByVal dropLen As Double) As Boolean
		Dim ix As Integer

		'GuaranteeMinimumLength returns lengths that are up to a user specified length. This could be
		'done by providing multiple cash lookups that return a method based on the cut piece length
		'that is then applied to match the drop length to the unique cash result lookup (which is then
		'just a 1 time sequential search of n number of cash lookups, but if there will only ever be 1 cash
		'lookup or a set cash lookup, then the drop length can just be cross referenced against the current best
		'fitting cash result to see if there is sufficient drop length to meet minimum product length
		'requirements vs passing the GuranteedMinimumLength length to a cash lookup function (ugh)

		If dropLen >= GuaranteedMinimumLength Then
			If LogDetail = True Then LogMsg("drop length guarantees minimum length requirement")
			Return True
		Else
			For ix = 0 To scratchArray.Count - 1
				If GetWOproductLength(scratchArray.Item(ix)) >= GuaranteedMinimumLength Then
					If LogDetail = True Then LogMsg("cut length guarantees minimum length requirement")
					Return True
				End If
			Next
		End If
		Return False
	End Function

	Private Function ProperFirstLength(ByRef WOarray As ArrayList, _
			ByVal WOix As Integer, ByVal startIx As Integer, ByVal adjInvLength As Double) As Boolean
		'if length not from previous iteration of WOarray and half inv length is >= WO piece length
		'check for first WO piece in WOarray with WOqty > 0 and if WOqty > 0 and length > halfInvLength
		'return false - improper first length

		'if 1st length then reject 2nd length > half length; 1st length less than half length indicates 2nd
		'length combo results in less waste; if 1st length is > half length, then length 2 and above cannot
		'produce less waste than prevoius length set as first length of combo because firstlength-nthlength < firstlength-secondlength
		If startIx.Equals(0) Then
			Return ProperFirstLengthSubr(WOarray, WOix, adjInvLength)
		Else
			Return True
		End If
	End Function

	Private Function ProperFirstLengthSubr(ByRef WOarray As ArrayList, _
			ByVal WOix As Integer, ByVal adjInvLength As Double) As Boolean
		Dim mprod As ProductMetadata
		Dim ix As Integer

		' Example: with inventory 2400 and half 1200, a 1000 first piece is refused while a
		' positive-quantity piece over 1200 exists. A piece of exactly 1200 is neither refused nor
		' causes a refusal.
		If GetWOlength(WOarray, WOix) < adjInvLength / 2 Then
			For ix = 0 To WOarray.Count - 1
				mprod = getProductMetadataFromWOarray(WOarray, ix)
				If mprod.Product.productQty > 0 _
						AndAlso GetWOlength(WOarray, ix) > adjInvLength / 2 Then
					Return False
				End If
			Next
		End If

		Return True

	End Function

	Private Function UniqueWOlengths(ByRef WOarray As ArrayList, _
			ByVal WOix As Integer, ByVal startIx As Integer) As Boolean
		'if 1st of multiple values for same WOix on a theocombo (performance tweak)
		'return true if 1st wo piece in combo array
		If WOix = startIx Then
			Return True
		End If

		'if unique WOix length than previous array item as a maintenance tweak, return true
		Return UniqueWOlengthsSubr(WOarray, WOix)
	End Function

	Private Function UniqueWOlengthsSubr(ByRef WOarray As ArrayList, ByVal WOix As Integer) As Boolean
		Dim currentWO As ProductMetadata
		Dim previousWO As ProductMetadata

		currentWO = getProductMetadataFromWOarray(WOarray, WOix)
		previousWO = getProductMetadataFromWOarray(WOarray, WOix - 1)
		' Copies count as equal when both length and cart match.
		If GetWOproductLength(currentWO).Equals(GetWOproductLength(previousWO)) = False Then
			Return True
		ElseIf currentWO.Cart.Equals(previousWO.Cart) = False Then
			Return True
		Else
			Return False
		End If
	End Function

	Private Function CartSortOK(ByRef WOlengthArray As ArrayList, ByVal WOix As Integer, ByRef scratchArray As ArrayList) As Boolean
		'if WOarray(WOix).ComplexPieceSorting = True then
		'highest sequence piece in WOarray.Cart must be the last piece cut in combo

		'if WOarray(WOix).ComplexPieceSorting = False then
		'only 1 product per Cart in theoCombo allowed

		Dim mprod As ProductMetadata = getProductMetadataFromWOarray(WOlengthArray, WOix)

		If mprod.ComplexPieceSorting = True Then
			'complex outfeed optimized; either pyramid or bundle
			If mprod.OutfeedOptimization.Equals(OutfeedOptimization.PyramidByUnitsize.Description) Then
				'pyramid
				Return CartSort_Pyramid_OK(WOlengthArray, WOix, scratchArray)
			Else
				'bundle
				Return CartSort_Bundle_OK(WOlengthArray, WOix, scratchArray)
			End If
		Else
			'no outfeed optimization; piece optimization == bundle optimization; multiple 
			'pieces of sames bundle can be cut on same inventory
			Return True
		End If
	End Function

	Private Function CartSort_Pyramid_OK(ByRef WOlengthArray As ArrayList, ByVal WOix As Integer, ByRef scratchArray As ArrayList) As Boolean
		Dim mpcompare As ProductMetadata
		Dim mprod As ProductMetadata = getProductMetadataFromWOarray(WOlengthArray, WOix)
		Dim bundleInScratchArray As Boolean = False

		' The piece is accepted when a same-cart piece in the combo has the sort order just below
		' it; any other same-cart piece in the combo means refusal. Two copies of one entry share
		' a sort order, so one pyramid entry appears at most once in a combo.
		For Each mpcompare In scratchArray
			'if cart is same as one already added to theocombo
			If mpcompare.Cart.Equals(mprod.Cart) Then
				If mpcompare.SortOrder.Length > 0 _
						AndAlso mprod.SortOrder.Length > 0 _
						AndAlso CInt(mpcompare.SortOrder) + 1 = CInt(mprod.SortOrder) Then
					'same cart and incremental sort order in scratch array
					'current piece is okay to cut on this inventory
					Return True
				Else
					'same cart but non-incremental sort order in scratch array 
					'next piece in this bundle is not ready for current inv piece
					bundleInScratchArray = True
				End If
			End If
		Next

		If bundleInScratchArray = True Then
			'there is already a piece from current bundle in the scratch array
			'wo piece sort order not in order; continue searching for next piece eligible for this inventory piece
			If LogDetail Then LogMsg("rejecting piece: CartSort_Pyramid_OK: bundle found in scratchArray")
			Return False
		End If

		'no piece from current bundle in scratch array
		'check whether current wo piece sort order is the next highest ranked piece in the bundle
		'if so, return true to this as a valid piece for cutting on this inventory
		For Each mpcompare In WOlengthArray
			' With none of its cart in the combo, the piece may start only if no same-cart entry
			' in the candidate list has a lower sort order. Pieces with an empty SortOrder are not
			' compared.
			If mpcompare.Cart.Equals(mprod.Cart) _
					AndAlso mpcompare.SortOrder.Length > 0 _
					AndAlso mprod.SortOrder.Length > 0 _
					AndAlso CInt(mpcompare.SortOrder) < CInt(mprod.SortOrder) Then
				'scratch array does not contain piece from current bundle
				'there is a higher ranked sort order that needs to be cut
				If LogDetail Then LogMsg("rejecting piece: CartSort_Pyramid_OK: not highest ordinal piece in WOlengthArray")
				Return False
			End If
		Next
		Return True
	End Function

	Private Function CartSort_Bundle_OK(ByRef WOlengthArray As ArrayList, ByVal WOix As Integer, ByRef scratchArray As ArrayList) As Boolean
		'can make as many cuts as is necessary to make bundle, so check for entire bundle length
		'ideally, need to get lowest non-optimized pieces from bundle and make sure those pieces can be
		'cut within the current inv length, but since the outfeedoptimizations have already been passed
		'from the results collection, it may be an indicator that previous bundle processing has optimized
		'a low sequence piece. So all pieces (that have not been optimized) must be checked to see if
		'the entire bundle can be cut on the current inv piece; otherwise, a previously optimized
		'high sequence piece may be closer to the outfeed, but cut off from a processed set of lower sequnce numbers
		'set minSortOrderInBundle to the lowest sort order in pool for bundle WOmprod.Cart that has not been optimized
		Dim mprod As ProductMetadata = getProductMetadataFromWOarray(WOlengthArray, WOix)
		Dim minSortOrderInBundle As Integer
	
		' The list passed here is the full expanded candidate list, not the combo. A bundle piece
		' passes only if no positive-quantity piece of its cart in the whole list has a lower sort
		' order, whatever the combo already holds.
		minSortOrderInBundle = getLowestSortOrderFromWOpool(mprod, WOlengthArray)
		Try
			Return CInt(mprod.SortOrder) <= minSortOrderInBundle
		Catch e As Exception
			LogMsg("***Error: unexpected empty sortOrder in CartSort_Bundle_OK()")
			' An empty or non-numeric SortOrder lets the piece through after logging.
			Return True
		End Try
	End Function

	Private Function DisplayTheoCombo(ByRef theoCombo As TheoCombo) As String
		Dim sbuff As Text.StringBuilder = New Text.StringBuilder
		Dim ix As Integer

		sbuff.Append("theoCombo: len " & GetTheoComboTotalLengthNoKerf(theoCombo) & ": ")
		For ix = 0 To theoCombo.WOs.Count - 1
			sbuff.Append(DisplayWOoutfeedOptimizationSort(CType(theoCombo.WOs.Item(ix), ProductMetadata)) & ", ")
		Next
		If theoCombo.WOs.Count > 0 Then
			sbuff.Append(" (total kerf=")
			sbuff.Append((theoCombo.WOs.Count - 1) * pKerf)
			sbuff.Append(") ")
		End If
		sbuff.Append(" inv len ")
		sbuff.Append(theoCombo.InvLength)
		sbuff.Append(" drop len ")
		sbuff.Append(theoCombo.DropLength)
		sbuff.Append(vbCrLf)

		Return sbuff.ToString
	End Function

	Private Function AddToRecipeResultsCollectionWhileRemovingFromWOarray(ByRef InvProduct As Product, ByRef InvPool As ArrayList, _
			ByVal InvPoolIx As Integer, ByRef WOarray As ArrayList, ByRef theoCombo As TheoCombo) As Boolean
		Dim rr As RecipeResults = RecipeResults.GetInstance
		Dim invProduct2 As Product
		Dim invIx As Integer = 1
		Dim ix2 As Integer
		Dim prodIx As Integer
		Dim mprod As ProductMetadata

		With rr
			.Optimized = True
			.comboLen = GetTheoComboTotalLengthNoKerf(theoCombo)	'want length without kerf here
			For Each invProduct2 In pInvProductCollection
				' InvIx is the 1-based position of the chosen inventory object in
				' pInvProductCollection, matched by reference.
				If invProduct2 Is InvPool.Item(InvPoolIx) Then
					.InvIx = invIx
					Exit For
				End If
				invIx += 1
			Next
			.prodLen = GetProductLength(InvProduct)
			.InitialOffcut = pInitialOffcut
			For ix2 = 0 To theoCombo.WOs.Count - 1
				For prodIx = 0 To WOarray.Count - 1
					' Matching is by reference, so every copy of one work-order entry maps to the
					' same WOarray index, and each copy takes one off its quantity.
					If theoCombo.WOs.Item(ix2) Is WOarray.Item(prodIx) Then
						.AddCutPiece(prodIx, GetWOlength(theoCombo.WOs, ix2))
						mprod = getProductMetadataFromWOarray(WOarray, prodIx)
						mprod.Product.ProductQty -= 1
						Exit For
					End If
				Next
			Next
		End With

		Try
			AddToResultsCalcKerfDrop(rr)
		Catch e As Exception
			Dim sbuff As New Text.StringBuilder
			sbuff.Append(".NET's Collection.Add() failed on adding RecipeResults in Flan.AddToRecipeResultsCollectionWhileRemovingFromWOarray(); ")
			sbuff.Append("RecipeResults is ")
			If Not rr Is Nothing Then
				sbuff.Append(rr.ToString)
			Else
				sbuff.Append("Nothing")
			End If
			sbuff.Append(System.Environment.NewLine)
			sbuff.Append("RecipeResultsCollection is ")
			If Not pRecipeResultsCollection Is Nothing Then
				sbuff.Append(RecipeResultsCollectionDisplay.GetInstance.ToString(pRecipeResultsCollection))
			Else
				sbuff.Append("Nothing")
			End If
			sbuff.Append(System.Environment.NewLine)
		End Try

		Return True
	End Function

	Private Function RemoveTheoComboWOsFromWOpool(ByRef WOpool As ArrayList, ByRef bestTheoCombo As TheoCombo) As Boolean
		Dim ix As Integer
		Dim ix2 As Integer
		Dim mprod As ProductMetadata

		For ix = 0 To WOpool.Count - 1
			For ix2 = 0 To bestTheoCombo.WOs.Count - 1
				If WOpool.Item(ix) Is bestTheoCombo.WOs.Item(ix2) Then
					mprod = getProductMetadataFromWOarray(WOpool, ix)
					mprod.Product.productQty -= 1
				End If
			Next
		Next
		Return True
	End Function

	''' <summary>
	''' Tagged pieces have a negative quantity and count as unavailable, so this must be checked
	''' after UntagSkippedWOpieces.
	''' </summary>
	Private Function WOpiecesAvailable(ByRef WOarray As ArrayList) As Boolean
		'if no product in WOarray has qty > 0 then return false
		'as long as some product qty > 0 then return true
		Dim mpWO As ProductMetadata

		For Each mpWO In WOArray
			If mpWO.Product.productQty > 0 Then
				Return True
			End If
		Next

		Return False
	End Function

	Private Sub executePrepullStrategy(ByRef WOarray As ArrayList)
		'prepull strategy is to work in conjunction with prallocation strategy. Prepull selects
		'all pieces to be cut from inventory which match pre-allocated pieces. Pieces selected
		'in the prepull stage are subtracted from the wo length array prior to creating
		'theo combos. So, for a wo piece/qty = 10/2, wo piece/qty = 15/1, and wo piece/qty = 20/1
		'if 2 inv pieces are of length = 10, then when searching for the optimum cut from inv
		'that is 10 in length, the wo pieces that are cut are the combination of the 20 length piece
		'and the 15 length piece. The prepull qty is set to 1 for both the 15 length and 20 length piece
		'so that the 15 and 20 length piece are matched to inventory as having been cut from inv for the
		'pre-allocated wo order.
		Dim ix As Integer
		Dim prevWOID As String = String.Empty
		Dim prependBundleSortOrder As Integer
		Dim bundle As String

		'remove prepull pieces from array
		'prepulls are identified by having product qty = 0
		'all other multi-qty wo pieces will have a positive non-zero qty
		WOarray.Sort(WOQtyComparer.GetInstance)	'sort all 0 qty pieces at end of array
		' After the sort the zero-quantity prepull entries sit at the end. The scan goes back to
		' the last nonzero entry and steps past it, so ix is the first prepull index. Example:
		' quantities 2,1,0,0 give ix 2; no zeros give ix = Count; all zeros leave ix at -1 when
		' the loop runs out.
		For ix = WOarray.Count - 1 To 0 Step -1
			If CType(WOarray.Item(ix), ProductMetadata).Product.ProductQty <> 0 Then
				ix += 1
				Exit For
			End If
		Next

		' ix equals Count only when there are no prepull entries, and then sort orders are left
		' untouched.
		If ix < WOarray.Count Then
			'found prepull pieces
			'remove prepull pieces from woarray
			If ix < 0 Then
				WOarray.Clear()
			Else
				WOarray.RemoveRange(ix, WOarray.Count - ix)
			End If

			'sort bundles in ID, cart, sort order and fix prepend so that each piece is STILL
			'next in sort order (adjust start point for each bundle)
			WOarray.Sort(WOSortComparer.GetInstance)
			' Renumbers each JobID and Cart group from 1 so that removed prepull pieces leave no
			' gaps, because the pyramid checks need consecutive numbers. Example: a cart with
			' 1,2,3,4 where 2 was prepulled becomes 1,2,3. Entries with an empty SortOrder keep it
			' and take no number.
			For ix = 0 To WOarray.Count - 1
				bundle = CType(WOarray.Item(ix), ProductMetadata).JobID & CType(WOarray.Item(ix), ProductMetadata).Cart
				If bundle.Equals(prevWOID) = False Then
					prevWOID = bundle
					prependBundleSortOrder = 1
				End If
				With CType(WOarray.Item(ix), ProductMetadata)
					If .SortOrder.Length > 0 _
							Then
						.SortOrder = CStr(prependBundleSortOrder)
						prependBundleSortOrder += 1
					End If
				End With
			Next

			If Log Then
				LogMsg("woCollection after prepulls removed:")
				DisplayWOarray(WOarray)
			End If
		End If
	End Sub

	Private Sub SetNotOptimizedFlag()
		Dim rr As RecipeResults

		If Not pRecipeResultsCollection Is Nothing Then
			For Each rr In pRecipeResultsCollection
				' An optimized result with no cut pieces is turned into a not-optimized one.
				If rr.Optimized.Equals(True) Then
					If rr.ProdCnt.Equals(0) Then
						rr.Optimized = False
					End If
				End If
			Next
		End If
	End Sub

	Protected Overrides Sub startupMsg()
		MyBase.startupMsg()

		Dim sbuff As New Text.StringBuilder
		sbuff.Append("Flan optimizer")
		sbuff.Append(vbCrLf)
		sbuff.Append("Starting values: MaxTheoCombos: ")
		sbuff.Append(MaxTheoCombos)
		sbuff.Append(", MathVariance: ")
		sbuff.Append(MathVariance)
		sbuff.Append(", DropLengthBacklash: ")
		sbuff.Append(DropLengthBacklash)
		sbuff.Append(", GuaranteedMinimumLength: ")
		sbuff.Append(GuaranteedMinimumLength)

		sbuff.Append(vbCrLf)
		LogMsg(sbuff.ToString)
	End Sub
End Class

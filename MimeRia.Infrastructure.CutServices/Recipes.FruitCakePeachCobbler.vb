' FruitCake fills each work order from the first matching inventory item that is long enough, and
' falls back to a zero-inventory "cross cut" result when nothing fits. PeachCobbler rewrites the
' work order metadata in adaptWO, hands the work to Flan or ChocolateChip based on
' simplePieceSorting, and then undoes its changes in restore, so those three calls must run in
' that order. Both recipes change objects in the caller's collections in place. The two comparers
' order Product items by raw DecimalLength, ascending. The rest are small holders for totals,
' selections and combinations, plus a pass that persists optimized patterns.
Option Strict On
Option Explicit On

Imports System.Collections
Imports System.Text
Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface

#Region "Fruit Cake"
Public Class FruitCake
  Inherits RecipeBase

  Private Sub New()
    ' The recipe type is set in the private constructor, so every instance made through
    ' GetInstance carries it.
    MyBase.pRecipeType = CutServices.RecipeType.RecipeTypeFruitCake
  End Sub

  Public Shared Function GetInstance() As FruitCake
    Return New FruitCake
  End Function

  Public Overrides Function Results() As String
    Return MyBase.OptimizedResults
  End Function

  Public Overrides Function GetRecipeResultsCollection(ByVal invCollection As Collection, ByVal woCollection As Collection, ByVal prepullCollection As PrepulledPieceCollection) As Collection

    ' Results are added through AddToResults and returned from pRecipeResultsCollection, so this
    ' base call runs first on the same inputs.
    MyBase.GetRecipeResultsCollection(invCollection, woCollection, prepullCollection)

    ' For each where, foreach inventory, first inventory larger, assign it
    Dim WoEnum As IEnumerator = woCollection.GetEnumerator
    ' Ix is the 1-based position of the current work order in woCollection and is passed to
    ' AddCutPiece to tie each result back to it.
    Dim Ix As Integer = 0
    While WoEnum.MoveNext
      Dim woInches As Integer
      Dim woPMD As ProductMetadata = CType(WoEnum.Current, ProductMetadata)
      Ix = Ix + 1   ' Ix should match in collection of WO results to the wo in wo collection

      ' CInt rounds to the nearest whole unit of RECIPE_UOM rather than truncating, so 95.6
      ' becomes 96 and is compared as 96.
      woInches = CInt(UnitConversion.GetInstance.Convert(woPMD.Product.DecimalLength, woPMD.Product.LengthUOM, MyBase.RECIPE_UOM))
      Dim rr As RecipeResults = Nothing

      Dim invEnum As IEnumerator = invCollection.GetEnumerator
      ' invIx is 1-based; 0 is kept for the cross-cut fallback below, which uses no inventory.
      Dim invIx As Integer = 0
      Dim inch As Integer
      While invEnum.MoveNext
        Dim invPM As Product = CType(invEnum.Current, Product)
        invIx = invIx + 1

        ' An item matches when its ProductID text appears anywhere inside the work order's
        ' ProductDescription.
        If woPMD.Product.ProductDescription.IndexOf(invPM.ProductID) >= 0 Then
          ' if this is really workorder for the inventory item (Otherwise we're still examining wo's for a prior inventory item)
          If invPM.ProductQty > 0 Then
            ' if still some left
            inch = CInt(UnitConversion.GetInstance.Convert(invPM.DecimalLength, invPM.LengthUOM, MyBase.RECIPE_UOM))
            ' This is first fit in collection order, not best fit. With inventory of 120 then 96
            ' and a 90 work order, the 120 piece is used.
            If inch >= woInches Then

              rr = RecipeResults.GetInstance
              rr.Optimized = True
              rr.ComboLen = woInches
              rr.ProdLen = woInches
              rr.InitialOffcut = pInitialOffcut
              rr.TotalKerf = 0
              rr.CalcDrop(pKerf)
              rr.InvIx = invIx
              rr.AddCutPiece(Ix, woInches)
              ' A smaller drop gives a higher score, because the score is the negative of the
              ' DropLen that CalcDrop produced.
              rr.Score = -rr.DropLen
              AddToResults(rr)  ' add the rr's to the collection tracking them

              ' One piece is used up on the shared Product object, so later work orders, and the
              ' caller, see the reduced quantity.
              invPM.ProductQty = invPM.ProductQty - 1
              ' This leaves only the inventory loop; the outer loop moves on to the next work
              ' order.
              Exit While
            End If  ' if largest inventory is bigger than the wo being examined
          End If  ' if still some left
        End If  ' if this is really workorder for the inventory item (Otherwise we're still examing wo's for a prior inventory item)
      End While  ' while inventoryused

      ' rr is still Nothing only when no inventory item matched, had stock and was long enough.
      ' The fallback then records InvIx 0 and scores -woInches, so a 90 work order scores -90.
      If rr Is Nothing Then
        '   we got through the inventory without finding any that would cut this wo,
        '   so there must be none of that inventory left.  Let it be -Cross cut-

        rr = RecipeResults.GetInstance
        rr.Optimized = True
        rr.ComboLen = woInches
        rr.ProdLen = woInches
        rr.InitialOffcut = 0
        rr.DropLen = 0
        rr.TotalKerf = 0
        rr.InvIx = 0
        rr.AddCutPiece(Ix, woInches)
        rr.Score = -woInches
        AddToResults(rr)  ' add the rr's to the collection tracking them
      End If
    End While

    Return MyBase.pRecipeResultsCollection

  End Function
End Class

#End Region

''' <summary>
''' The totals are public fields that the caller fills in. ToString only formats them.
''' </summary>
Public Class InterimStats

  Public InvPcs As Integer
  Public TotalInvLen As Double
  Public TotalWOpcs As Integer
  Public TotalWaste As Double
  Public WastePercent As Double

  Private _unitConversion As UnitConversion

  Private Sub New()
    _unitConversion = UnitConversion.GetInstance
  End Sub

  Public Shared Function GetInstance() As InterimStats
    Return New InterimStats
  End Function

  Public Overrides Function ToString() As String
    Dim TI As Double = _
    _unitConversion.Convert(TotalInvLen, RecipeBase.RECIPE_UOM.ToString, UOM.feet.Description.ToString)
    ' Both lengths are floored to whole feet, so 37.8 feet prints as 37.
    TI = Math.Floor(TI)
    ' VB.Net truncates decimals using Math.Floor - it is less functionally bloated than other .Net, or
    ' C#, cmds.

    Dim TW As Double = _
    _unitConversion.Convert(TotalWaste, RecipeBase.RECIPE_UOM.ToString, UOM.feet.Description.ToString)
    TW = Math.Floor(TW)

    Dim Results As New Text.StringBuilder
    Results.Append("Totals are: Inventory Count ")
    Results.Append(InvPcs.ToString)
    Results.Append(", Total Inventory Length ")
    Results.Append(TI)
    Results.Append("', WO Count ")
    Results.Append(TotalWOpcs)
    Results.Append(", Total Waste ")
    Results.Append(TW)
    Results.Append("', Waste ")
    ' The percent format multiplies by 100 and pads to two digits, so 0.125 prints as "12.5%" and
    ' 0.05 as "05.0%".
    Results.Append(Format(WastePercent, "00.0%"))
    Return Results.ToString
  End Function
End Class

''' <summary>
''' This orders Product items by DecimalLength, ascending, without looking at LengthUOM. An argument
''' that is not a Product fails in the CType cast.
''' </summary>
Public Class InvlengthComparer
  Implements IComparer

  Private Sub New()
  End Sub

  Public Shared Function GetInstance() As InvlengthComparer
    Return New InvlengthComparer
  End Function

  Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
    ' Sort in invLength order
    Dim a As Product = CType(x, Product)
    Dim b As Product = CType(y, product)
    Return a.DecimalLength.CompareTo(b.DecimalLength)
  End Function
End Class

Public Class PeachCobbler
  Inherits RecipeBase


  ''' <summary>
  ''' id counts down from 0 for uniqueID. A new instance comes from each GetInstance call, so the
  ''' sequence restarts at -1 for each PeachCobbler.
  ''' </summary>
  Private id As Integer

  Private Sub New()
    MyBase.pRecipeType = CutServices.RecipeType.RecipeTypePeachCobbler
  End Sub

  Public Shared Function GetInstance() As PeachCobbler
    Return New PeachCobbler
  End Function

  Public Overrides Function GetRecipeResultsCollection(ByVal invCollection As Collection, ByVal woCollection As Collection, ByVal prepullCollection As PrepulledPieceCollection) As Collection

    ' adaptWO changes the work order metadata in place. restore after optimize puts back the
    ' fields it saved before the collection goes back to the caller.
    adaptWO(woCollection)

    Dim retVal As Collection = CType(optimize(invCollection, woCollection, prepullCollection), Collection)

    restore(woCollection)

    Return retVal

  End Function

  Public Overrides Function Results() As String
    Return MyBase.OptimizedResults
  End Function

  Protected Function optimize(ByVal invCollection As Collection, ByVal woCollection As Collection, ByVal prepullCollection As PrepulledPieceCollection) As Object
    Me.pUseSortOrderTest = True

    Dim recipe As IRecipe
    ' Flan handles the simple sorting case, and ChocolateChip handles the rest.
    If simplePieceSorting(woCollection) Then
      recipe = Flan.GetInstance
    Else
      recipe = ChocolateChip.GetInstance
    End If

    Return recipe.GetRecipeResultsCollection(invCollection, woCollection, prepullCollection)

  End Function

  Protected Function simplePieceSorting(ByRef woCollection As Collection) As Boolean

    ' When SmartPyramidOrdering is on, any work order with ComplexPieceSorting makes this False;
    ' otherwise the next check returns True.
    If CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.SmartPyramidOrdering.Name).Value) Then
      For Each productMetadata As ProductMetadata In woCollection
        If productMetadata.ComplexPieceSorting Then
          Return False
        End If
      Next
    End If

    If CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.SmartPyramidOrdering.Name).Value) Then
      Return True
    End If

    ' With the setting off, any deferred pyramid piece makes the whole set simple.
    For Each productMetadata As ProductMetadata In woCollection
      If productMetadata.DeferredPyramid Then
        Return True
      End If
    Next
    For Each productMetadata As ProductMetadata In woCollection
      ' A complex piece forces ChocolateChip only when neither it nor its held original copy is a
      ' PyramidByUnitsize piece.
      If productMetadata.ComplexPieceSorting AndAlso Not Me.isPyramid(productMetadata) Then
        If Not Me.isPyramid(productMetadata.HoldProductMetadata) Then
          Return False
        End If
      End If
    Next
    Return True
  End Function

  ''' <summary>
  ''' This returns True only for an exact PyramidByUnitsize match. Nothing and empty values give
  ''' False, so a missing HoldProductMetadata is handled.
  ''' </summary>
  Protected Function isPyramid(ByRef productMetadata As ProductMetadata) As Boolean
    If productMetadata Is Nothing Then
      Return False
    End If
    If String.IsNullOrEmpty(productMetadata.OutfeedOptimization) Then
      Return False
    End If
    Return productMetadata.OutfeedOptimization.Equals(OutfeedOptimization.PyramidByUnitsize.Description)
  End Function

  Protected Sub adaptWO(ByVal woCollection As Collection)
    ' The passes run in order because each one reads flags set by the one before: DeferredPyramid,
    ' then ComplexPieceSorting, then the default outfeed, then the saved copies.
    For Each productMetadata As ProductMetadata In woCollection
      productMetadata.DeferredPyramid = _
        productMetadata.OutfeedOptimization.Equals(OutfeedOptimization.DeferredPyramid.Description)
    Next

    For Each productMetadata As ProductMetadata In woCollection
      With productMetadata
        ' ComplexPieceSorting ends up True only for non-deferred pieces that have both a SortOrder
        ' and a Cart.
        If .DeferredPyramid Then
          .ComplexPieceSorting = False
        ElseIf String.IsNullOrEmpty(.SortOrder) Then
          .ComplexPieceSorting = False
        ElseIf String.IsNullOrEmpty(.Cart) Then
          .ComplexPieceSorting = False
        Else
          .ComplexPieceSorting = True
        End If
      End With
    Next

    For Each productMetadata As ProductMetadata In woCollection
      With productMetadata
        ' Complex pieces with no outfeed setting default to PyramidByUnitsize, which the cutoff
        ' pass below can then act on.
        If .ComplexPieceSorting AndAlso String.IsNullOrEmpty(.OutfeedOptimization) Then
          .OutfeedOptimization = OutfeedOptimization.PyramidByUnitsize.Description
        End If
      End With
    Next

    For Each productMetadata As ProductMetadata In woCollection
      If productMetadata.DeferredPyramid Then
        ' A clone is taken before the piece is cleared to outfeed None, so restore can copy the
        ' original values back.
        productMetadata.HoldProductMetadata = productMetadata.Clone
        adaptProductMetadataForNone(productMetadata)
      End If
    Next

    ' If the setting cannot be read or parsed, this is 0, and only pieces of length 0 or less
    ' count as below the cutoff.
    Dim partialPyramidCutoffMM As Double = getPartialPyramidCutoffMM()

    '   Any piece less-or-equal "partialPyramidCutoffMM" ("Bone Pile") should not pyramid.
    For Each productMetadata As ProductMetadata In woCollection
      ' The test is "at or below", so a piece exactly at the cutoff is also taken out of the
      ' pyramid. Deferred pieces already have outfeed None here and are skipped.
      If productMetadata.OutfeedOptimization.Equals(OutfeedOptimization.PyramidByUnitsize.Description) AndAlso productMetadata.Product.DecimalLength <= partialPyramidCutoffMM Then
        productMetadata.HoldProductMetadata = productMetadata.Clone
        adaptProductMetadataForUniqueJobCart(productMetadata)
      End If
    Next

  End Sub

  Protected Sub adaptProductMetadataForNone(ByRef productMetadata As ProductMetadata)
    productMetadata.Cart = String.Empty
    productMetadata.SortOrder = String.Empty
    productMetadata.OutfeedOptimization = OutfeedOptimization.None.Description
  End Sub

  Protected Sub adaptProductMetadataForUniqueJobCart(ByRef productMetadata As ProductMetadata)
    ' uniqueID is called twice, so JobID and Cart get different negative values, for example -1
    ' and -2 for the first piece.
    productMetadata.JobID = CStr(uniqueID)
    productMetadata.Cart = CStr(uniqueID)
    productMetadata.OutfeedOptimization = OutfeedOptimization.None.Description
  End Sub

  Protected Function getPartialPyramidCutoffMM() As Double

    Dim partialPyramidCutoffMM As Double

    Try
      Dim cofigVal As String = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PartialPyramidCutoff.Name).Value
      ' The setting is parsed as feet, inches and sixteenths, treated as inches, and converted to
      ' RECIPE_UOM. Any exception in these steps returns 0.
      Dim partialPyramidCutoffIN As Double = CType(StringDimenConvert.GetInstance.ParseFootInchSixteenthsToInches(cofigVal, RECIPE_UOM.ToString), Double)
      partialPyramidCutoffMM = UnitConversion.GetInstance.Convert(partialPyramidCutoffIN, UOM.inch.Description.ToString, RECIPE_UOM.ToString)
    Catch
      Return 0
    End Try
    Return partialPyramidCutoffMM

  End Function

  ' Using a unique id will signal Recipe PyramidByUnitsize to not pyramid these product
  Protected Function uniqueID() As Integer
    ' Each call hands out the next lower negative number, so values never repeat within one
    ' instance.
    id -= 1
    Return id
  End Function

  Protected Sub restore(ByVal woCollection As Collection)
    For Each productMetadata As ProductMetadata In woCollection
      If productMetadata.HoldProductMetadata IsNot Nothing Then
        ' Each piece that had a copy saved in adaptWO gets its held values copied back over the
        ' changed ones.
        productMetadata.HoldProductMetadata.CopyTo(productMetadata)
      End If
    Next

    ' Deferred pieces get the DeferredPyramid outfeed set again whatever CopyTo restored.
    For Each productMetadata As ProductMetadata In woCollection
      If productMetadata.DeferredPyramid Then
        productMetadata.OutfeedOptimization = OutfeedOptimization.DeferredPyramid.Description
      End If
    Next

  End Sub

End Class


Public Class PreservePostOptimizationRecipeResults
  Private Sub New()
  End Sub

  Public Shared Function GetInstance() As PreservePostOptimizationRecipeResults
    Return New PreservePostOptimizationRecipeResults
  End Function

  ''' <summary>
  ''' This returns at once for Nothing or an empty collection.
  ''' </summary>
  Public Sub SetOptimizedPattern(ByRef rrCollection As Collection)

    If rrCollection Is Nothing Then
      Return
    End If
    If rrCollection.Count() <= 0 Then
      Return
    End If
    'Capture the variance while we have the cut pieces
    RecipeResultsCollectionVarianceParm.GetInstance.SetVariance(rrCollection)

    Dim rrEnumerator As IEnumerator
    rrEnumerator = rrCollection.GetEnumerator
    While rrEnumerator.MoveNext
      Dim recipeResults As RecipeResults
      ' Only items whose exact runtime type is RecipeResults are handled; GetType Is does not
      ' match derived types.
      If rrEnumerator.Current.GetType Is GetType(RecipeResults) Then
        recipeResults = DirectCast(rrEnumerator.Current, RecipeResults)
        ' Results without cut pieces are left unchanged.
        If recipeResults.CutPieces.Length > 0 Then
          recipeResults.PersistPattern()
          recipeResults.SetPropertiesFromCutPieces(recipeResults.CutPieces.Length)
        End If
      End If

    End While
  End Sub
End Class

Public Class InvDescLengthComparer
  Implements IComparer

  Private Sub New()
  End Sub

  Public Shared Function GetInstance() As InvDescLengthComparer
    Return New InvDescLengthComparer
  End Function

#Region " IComparer Members"
  ''' <summary>
  ''' This checks types first, so Nothing or any non-Product raises ArgumentException. It then
  ''' orders by DecimalLength, ascending.
  ''' </summary>
  Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
    ' Sort in invLength order
    If Not TypeOf x Is Product Then
      Throw New ArgumentException("Compare parameter must be of type 'Product'")
    End If
    If Not TypeOf y Is Product Then
      Throw New ArgumentException("Compare parameter must be of type 'Product'")
    End If
    Dim inv1 As Product = CType(x, Product)
    Dim inv2 As Product = CType(y, Product)
    Return inv1.DecimalLength.CompareTo(inv2.DecimalLength)
  End Function
#End Region
End Class

''' <summary>
''' Ix is an index into whichever source IxSource names, and DeltaLength is held next to Length.
''' </summary>
Public Class SelectableInv
  Public Length As Double
  Public DeltaLength As Double
  Public IxSource As SelectionSource
  Public Ix As Integer

  Public Enum SelectionSource As Integer
    RecipeResults = 0
    Inv = 1
  End Enum

  Private Sub New()
  End Sub

  Public Shared Function GetInstance() As SelectableInv
    Return New SelectableInv
  End Function

  Public Overrides Function ToString() As String
    Dim str As New StringBuilder
    str.Append("SelectedInv. Length: ")
    str.Append(Length)
    str.Append(" DeltaLength: ")
    str.Append(DeltaLength)
    str.Append(" IxSource: ")
    ' Only the Inv value prints as "Inv"; any other IxSource value prints as "RecipeResults".
    If IxSource = SelectableInv.SelectionSource.Inv Then
      str.Append("Inv")
    Else
      str.Append("RecipeResults")
    End If
    str.Append(" Ix: ")
    str.Append(Ix)
    Return str.ToString
  End Function

End Class

Public Class TheoCombo
  ''' <summary>
  ''' Each TheoCombo gets its own WOs list when it is created, so instances never share one.
  ''' </summary>
  Public WOs As New ArrayList
  Public InvLength As Double
  Public DropLength As Double
  Public InvPoolAdjLengthsIx As Integer

  Private Sub New()
  End Sub

  Public Shared Function GetInstance() As TheoCombo
    Return New TheoCombo
  End Function
End Class

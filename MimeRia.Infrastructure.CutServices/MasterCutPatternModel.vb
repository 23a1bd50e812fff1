' Turns the inventory and recipe results handed to Build into a MasterCutPiecePattern of levels
' (boards) made of piece rectangles, and applies edits such as inserting or removing boards and
' pieces back onto the recipe results collection. GetCutPiecePattern rebuilds the whole pattern on
' every call: optimized recipes first, then prepulled pieces, then unoptimized recipes, and
' finally runs of recipes sharing a non-zero StackID are folded into one stacked level. Most edits
' restore every recipe's persisted pattern, change it, persist again, run the decorating iterator,
' drop the cached material lists and return a freshly built pattern. Level indexes from the view
' are turned into recipe positions by findIndexWithStacking, and the VB Collection is 1-based,
' which is why many lookups add one. Build must run before any other member, because nearly all of
' them read pInventoryAndRecipeResults.
Option Strict Off
Imports System.Text
Imports MimeRia.Infrastructure.UI.CutServices
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

Public Class MasterCutPatternModel
    Implements RenvoRaPieceModel

#Region "Member Vars"
#Region "Injected Data Objects"
    ''' <summary>
    ''' Holds the state every member works on: the recipe results collection, the inventory product
    ''' collection and the prepull collection. It is set only by Build.
    ''' </summary>
    Protected pInventoryAndRecipeResults As ProductInventoryAndRecipeResults
    Protected pStatsCollection As RecipeResultsStatsCollection
    Protected pProductName As String
    Protected pProductId As String
    Protected pRecipeBeforeChange As RecipeResults
#End Region

    ''' <summary>
    ''' Lazily built by SetUpCartInfo and read for tooltips. Edits set it back to Nothing so the
    ''' next read recomputes it from the changed recipes.
    ''' </summary>
    Protected pRecipeResultsMaterialLists As RecipeResultsMaterialLists
    ''' <summary>
    ''' Re-entrancy guard: stays True only while SetUpCartInfo is computing the material lists.
    ''' </summary>
    Protected pCartDataBeingBuilt As Boolean

#End Region


#Region " Construction "

    ' Constructors
    Protected Sub New()
        ' The constructor is protected, so callers outside the class and its subclasses get
        ' instances through GetInstance.
        MyBase.New()
    End Sub

    Public Shared Function GetInstance() As MasterCutPatternModel
        ' The new instance holds no data until Build is called on it.
        Return New MasterCutPatternModel
    End Function

#End Region

#Region " Properties "

    Public Property ProductName() As String
        Get
            Return pProductName
        End Get
        Set(ByVal Value As String)
            pProductName = Value
        End Set
    End Property

    Public Property ProductID() As String
        Get
            Return pProductId
        End Get
        Set(ByVal Value As String)
            pProductId = Value
        End Set
    End Property

#End Region

    Public Function Build(ByVal prs As ProductInventoryAndRecipeResults) As MasterCutPatternModel
        ' Stores the reference, not a copy, so edits made here change the caller's recipe and
        ' inventory collections. Returning Me allows GetInstance.Build(prs).
        pInventoryAndRecipeResults = prs
        Return Me
    End Function

    Public Sub GetCutPatternDetails() Implements RenvoRaPieceModel.GetCutPatternDetails
        ' Shows the current recipe results, including any unsaved edits, in a form titled "Master
        ' Cut Pattern".
        RecipeResultsCollectionDisplay.GetInstance.DisplayInForm("Master Cut Pattern", getRecipeResultsCollection)
    End Sub

    Public Function GetCutPiecePattern() As MasterCutPiecePattern Implements RenvoRaPieceModel.GetCutPiecePattern
        Dim masterCutPattern As MasterCutPiecePattern = MasterCutPiecePattern.GetInstance
        ' Order matters. Each builder numbers new levels by the current LevelCount, so optimized
        ' boards take the first levels, prepulls follow, and unoptimized recipes come last.
        ' removeStackedBoards then walks the recipes with a running level index, so it depends on
        ' that ordering.
        masterCutPattern = buildCutPattern_fromOptimizedRecipeResults()
        masterCutPattern = addInPrepull(masterCutPattern)
        masterCutPattern = addInUnoptimizedRecipeResults(masterCutPattern)
        masterCutPattern = removeStackedBoards(masterCutPattern)
        Return masterCutPattern
    End Function

    Public Function GetProduct(ByVal piece As PieceRectangleModel) As Product Implements RenvoRaPieceModel.GetProduct
        ' The piece's Level is a level index. It is turned into a 0-based recipe position, and the
        ' recipe's InvIx then picks the 1-based inventory item.
        Dim recipe As RecipeResults = findRecipeResultForPiece(findIndexWithStacking(piece.Level))

        Return CType(pInventoryAndRecipeResults.InvProductCollection.Item(recipe.InvIx), Product)
    End Function

    Public Function GetProductCount() As ArrayList Implements RenvoRaPieceModel.GetProductCount
        ' Returns a list of {Product, count} pairs, one for each distinct DecimalLength and
        ' Location combination, found among the boards and the prepulled pieces.
        Dim recipeResultsCollection As Collection = getRecipeResultsCollection
        If recipeResultsCollection Is Nothing Then
            Return Nothing
        Else
            ' prepare data from PrepulledPieceCollection
            Dim itemNumber As Integer
            Dim prepulledPieceCollection As PrepulledPieceCollection = getPrepulledPieceCollection()
            Dim prepullEnum As System.Collections.IEnumerator = Nothing

            ' prepare data from RecipeResultsCollection
            Dim productTemp As ArrayList = New ArrayList
            ' get the product ix from recipe results collection
            itemNumber = 0
            ' Collects one inventory index per recipe. InvIx can be -1 when addProduct was given
            ' Nothing, and such entries are skipped below.
            For index As Integer = 1 To recipeResultsCollection.Count
                productTemp.Add(CType(recipeResultsCollection.Item(index), RecipeResults).InvIx)
            Next
            ' Add Prepull items from PrepulledPieceCollection
            Dim invProductCollection As Collection = getProductCollection()
            If Not prepulledPieceCollection Is Nothing AndAlso prepulledPieceCollection.PrepulledPieceCount > 0 Then
                prepullEnum = prepulledPieceCollection.GetPrepullEnum
                While prepullEnum.MoveNext
                    ' Restarts at 1 for each prepulled piece so it tracks the 1-based Collection
                    ' position of invProduct.
                    Dim index As Integer = 1
                    Dim prepullPiece As PrepulledPieceCollection.PrepulledPiece = CType(prepullEnum.Current, PrepulledPieceCollection.PrepulledPiece)

                    For Each invProduct As Product In invProductCollection
                        ' A prepulled piece adds every inventory index whose Location and length
                        ' match. For example, if items 2 and 5 both match, it adds 2 and 5, and
                        ' both count toward that product.
                        If prepullPiece.Product.Location.Equals(invProduct.Location) AndAlso prepullPiece.Product.DecimalLength = invProduct.DecimalLength Then
                            productTemp.Add(index)
                        End If
                        index = index + 1
                    Next
                End While
            End If

            ' get only unique items 
            Dim uniqueItem As ArrayList = New ArrayList
            ' Duplicates are judged by length and Location only, so two products with different
            ' IDs but the same length and location merge into one entry.
            For Each IProductIx As Integer In productTemp
                If IProductIx > 0 Then
                    Dim candidateProduct As Product = CType(invProductCollection.Item(IProductIx), Product)
                    If productIsUnique(candidateProduct, uniqueItem) = True Then
                        uniqueItem.Add(candidateProduct)
                    End If
                End If
            Next

            ' Add Prepull items from PrepulledPieceCollection
            If Not prepulledPieceCollection Is Nothing AndAlso prepulledPieceCollection.PrepulledPieceCount > 0 Then
                ' Second pass: adds prepulled products that matched no inventory entry, so they
                ' still appear in the result. Their count below can be 0 because productTemp holds
                ' no index for them.
                prepullEnum = prepulledPieceCollection.GetPrepullEnum
                While prepullEnum.MoveNext

                    Dim prepullPiece As PrepulledPieceCollection.PrepulledPiece = CType(prepullEnum.Current, PrepulledPieceCollection.PrepulledPiece)

                    If productIsUnique(prepullPiece.Product, uniqueItem) Then
                        uniqueItem.Add(prepullPiece.Product)
                    End If
                End While
            End If

            ' Calculate count of all unique product from master cut pattern
            Dim productDetails As ArrayList = New ArrayList()
            For Each uniqueProduct As Product In uniqueItem
                Dim iProductCount As Integer = 0
                Dim decimalUniqueProduct As Double
                ' Counts every collected index whose product has the same length and Location. For
                ' example, three boards using item 4 (12.0 at location A) plus one matching
                ' prepull give a count of 4.
                For Each ProductIx As Integer In productTemp
                    ' getting product length
                    If ProductIx <> -1 Then
                        decimalUniqueProduct = uniqueProduct.DecimalLength
                        If decimalUniqueProduct.Equals(CType(invProductCollection.Item(ProductIx), Product).DecimalLength) AndAlso uniqueProduct.Location.Equals(CType(invProductCollection.Item(ProductIx), Product).Location) Then
                            iProductCount = iProductCount + 1
                        End If
                    End If
                Next
                ' Each entry is a two-element Object array: the product, then its integer count.
                productDetails.Add(New Object() {uniqueProduct, iProductCount})
            Next
            Return productDetails
        End If

    End Function
#Region "Cut Pattern Manipulation"
    Public Function GetScenario() As Object() Implements RenvoRaPieceModel.GetScenario
        ' Two elements: index 0 is the whole results object, index 1 is the product ID.
        Dim obj(1) As Object

        obj(0) = pInventoryAndRecipeResults

        obj(1) = ProductID

        Return obj
    End Function

    Public Function GetStats() As RecipeResultsStatsCollection Implements RenvoRaPieceModel.GetStats
        Dim recipeResults As Collection = getRecipeResultsCollection()
        Dim productInventory As Collection = getProductCollection()
        ' A fresh stats object is built on each call. Prepull data is added before CalcStats so
        ' the calculation can include it.
        Dim statsCollection As RecipeResultsStatsCollection = RecipeResultsStatsCollection.GetInstance
        statsCollection.AddPrepullData(getPrepulledPieceCollection())
        statsCollection.CalcStats(recipeResults, productInventory)

        Return statsCollection
    End Function

    Public Function InsertInventory(ByVal boardIndex As Integer, ByVal piece As PieceRectangleModel) As MasterCutPiecePattern Implements RenvoRaPieceModel.InsertInventory

        ' A request at or after the first unoptimized level is pulled back to that level, so new
        ' boards always land among the optimized ones.
        boardIndex = getInsertionPoint(getRecipeResultsCollection(), boardIndex)

        Dim recipeResultsCollection As Collection = getRecipeResultsCollection()
        Dim recipeResult As RecipeResults = RecipeResults.GetInstance()

        recipeResult.ProdLen = piece.Product.DecimalLength
        ' addProduct also takes one unit off the product's quantity. RemoveIventory gives that
        ' unit back.
        recipeResult.InvIx = addProduct(piece.Product)
        ' Persisting while no cut pieces exist leaves PersistedCutPieces empty, so
        ' GetPieceTypeStrategy treats this board as Inventory.
        recipeResult.PersistPattern()
        recipeResult.InitialOffcut = getInitialOffcut_fromConfig()
        ' The variance is configured in millimetres and converted to the recipe unit. CInt rounds
        ' the configured value to a whole number first.
        recipeResult.Variance = UnitConversion.GetInstance.Convert(CInt(ConfigValueFacade.GetInstance.GetConfigValue(Configs.MathVariance.Name).Value), UOM.millimeter.Description.ToString, RecipeBase.RECIPE_UOM.ToString)
        recipeResult.Optimized = False
        ' The StackID is one above the largest in use, so the new board never merges into an
        ' existing stack.
        recipeResult.StackID = Me.getNextStackID

        ' Translates the level index into a recipe position. For example, optimized StackIDs
        ' [1,1,2] give starts [0,2,3], so level 1 becomes position 2.
        boardIndex = findIndexWithStacking(boardIndex)
        If recipeResultsCollection Is Nothing Then
            pInventoryAndRecipeResults.RecipeResultsCollection = New Collection
            pInventoryAndRecipeResults.RecipeResultsCollection.Add(recipeResult)
        Else
            ' Collection.Add takes Before as its third argument and After as its fourth. A
            ' position past the end appends after the last item, 0 inserts before item 1, and
            ' otherwise placing After item boardIndex puts the new recipe at 0-based position
            ' boardIndex.
            If boardIndex > recipeResultsCollection.Count Then
                recipeResultsCollection.Add(recipeResult, , , recipeResultsCollection.Count)
            Else
                If boardIndex = 0 Then
                    recipeResultsCollection.Add(recipeResult, , 1)
                Else
                    recipeResultsCollection.Add(recipeResult, , , boardIndex)
                End If
            End If
        End If
        ' Brings every recipe back to its persisted layout before decorating. The material list
        ' cache is cleared because the boards have changed.
        Me.restorePersistedPattern()
        Me.decorateRecipeResults()

        pRecipeResultsMaterialLists = Nothing
        Return GetCutPiecePattern()
    End Function

    Public Function InsertPiece(ByVal boardIndex As Integer, ByVal pieceIDOfPieceBefore As Integer, ByVal piece As PieceRectangleModel) As MasterCutPiecePattern Implements RenvoRaPieceModel.InsertPiece
        ' -1 means the piece was dropped off any board. A non-prepull piece becomes its own
        ' unoptimized recipe, while a prepull piece dropped there changes nothing.
        If boardIndex = -1 Then
            If piece.PieceType <> PieceRectangleModel.CutPieceType.Prepull Then
                addToRecipeResultsCollectionNotOptimized(piece)
            End If
        Else
            boardIndex = findIndexWithStacking(boardIndex)
            ' Converts the 0-based recipe position to the Collection's 1-based index.
            boardIndex = boardIndex + 1
            Dim recipe As RecipeResults = CType(getRecipeResultsCollection()(boardIndex), RecipeResults)
            ' Every recipe is restored before the insert and persisted after it, so the change is
            ' made to, and kept in, the persisted layout.
            Me.restorePersistedPattern()
            ' -1 means no piece follows, so the new piece goes after the last cut piece.
            If pieceIDOfPieceBefore = -1 Then
                recipe.InsertPiece(piece.PieceID, piece.Length, recipe.CutPieces.Length)
            Else
                addPieceBeforeProdIx(piece, pieceIDOfPieceBefore, recipe)
            End If
            Me.persistPattern()
        End If
        Me.decorateRecipeResults()
        Return GetCutPiecePattern()
    End Function

    Public Function RemoveIventory(ByVal boardIndex As Integer) As MasterCutPiecePattern Implements RenvoRaPieceModel.RemoveIventory
        Dim productCollection As Collection
        Dim inventoryProduct As Product
        ' Same level-to-recipe translation as in InsertInventory. The +1 below converts that
        ' position to a 1-based Collection index.
        boardIndex = findIndexWithStacking(boardIndex)
        ' Reads and removes the recipe at the stacking-adjusted index.
        Dim recipe As RecipeResults = CType(getRecipeResultsCollection()(boardIndex + 1), RecipeResults)
        productCollection = getProductCollection()
        ' The product is looked up before the recipe is removed, because its InvIx is needed.
        inventoryProduct = CType(productCollection(recipe.InvIx), Product)
        getRecipeResultsCollection().Remove(boardIndex + 1)
        ' Returns the unit that addProduct took when the board was inserted.
        inventoryProduct.ProductQty += 1
        pRecipeResultsMaterialLists = Nothing
        Me.restorePersistedPattern()
        Me.persistPattern()
        Me.decorateRecipeResults()
        Return GetCutPiecePattern()
    End Function

    Public Sub RemovePiece(ByVal piece As PieceRectangleModel) Implements RenvoRaPieceModel.RemovePiece
        Dim recipeIndex As Integer
        Dim recipeResultsCollection As Collection
        Dim recipe As RecipeResults
        Dim cutPiece As RecipeResults.CutPiece
        Dim removeBoard As Boolean
        ' Prepulled pieces live outside the recipe collection, so they are removed from the
        ' prepull collection by their ProdIx.
        If piece.PieceType = PieceRectangleModel.CutPieceType.Prepull Then
            getPrepulledPieceCollection().RemovePrepulledPiece(getPrePullPiece(piece).ProdIx)
        Else
            recipeResultsCollection = getRecipeResultsCollection()
            ' Tracks the 1-based position of the current recipe for Collection.Remove.
            recipeIndex = 1
            For Each recipe In recipeResultsCollection
                For Each cutPiece In recipe.CutPieces
                    ' Only the first recipe holding this piece ID is changed. The method returns
                    ' right away, so enumeration does not continue over the changed collection.
                    If cutPiece.ProdIx = piece.PieceID Then
                        ' Read before RemovePiece changes the recipe. An unoptimized recipe exists
                        ' only to hold one dropped piece, so the whole recipe goes once that piece
                        ' leaves.
                        removeBoard = Not recipe.Optimized
                        Me.restorePersistedPattern()
                        recipe.RemovePiece(piece.PieceID)
                        If removeBoard Then
                            recipeResultsCollection.Remove(recipeIndex)
                        End If
                        Me.persistPattern()
                        pRecipeResultsMaterialLists = Nothing
                        Return
                    End If
                Next
                recipeIndex = recipeIndex + 1
            Next
        End If
        pRecipeResultsMaterialLists = Nothing
    End Sub

    Public Function ToolTipInfo(ByVal piece As PieceRectangleModel) As String Implements RenvoRaPieceModel.ToolTipInfo
        ' Material lists are rebuilt on every tooltip request, so they match the current recipes.
        SetUpCartInfo()
        If Not piece Is Nothing Then
            If piece.PieceType = PieceRectangleModel.CutPieceType.Waste Then
                Return String.Empty
            End If
            ' The inventory marker ID belongs to an empty board, so only its length is shown.
            If piece.PieceID = RecipeResultsManipulationRenderer.INVENTORY_PRODIX Then
                Return getBoardInfo(piece)
            End If
            If piece.PieceType = PieceRectangleModel.CutPieceType.Unoptimized Then
                Return GetunotimisedBoardInfo(piece)
            End If
            Dim boardLength As Double
            Dim boardIndex As Integer
            Dim sb As StringBuilder
            Dim pieceIndex As Integer
            Dim recipe As RecipeResults = getRecipeResult_ByPieceID(piece.PieceID)
            ' Stacked boards share one level on screen, so the tooltip has one section per board
            ' in the stack, separated by dashes.
            Dim stackCount As Integer = getStackCount(recipe)
            sb = New StringBuilder
            boardIndex = findIndexWithStacking(piece.Level)
            pieceIndex = 0
            Dim prodIXs() As Integer
            ' Finds where the piece sits within its board, for the material list lookup. It stays
            ' 0 when there is no recipe, as for prepulled pieces, or when the ID is not found.
            If Not recipe Is Nothing Then
                For index As Integer = 0 To recipe.GetLengths.Length - 1
                    prodIXs = recipe.GetProdIx()
                    If piece.PieceID = prodIXs(index) Then
                        pieceIndex = index
                        Exit For
                    End If
                Next
            End If
            boardLength = getboardLength(piece)
            For stackIndex As Integer = 1 To stackCount
                sb.Append(piece.GetPieceInfo(boardLength))
                sb.Append(Environment.NewLine)
                If piece.PieceType = PieceRectangleModel.CutPieceType.CutPiece Then
                    sb.Append(getMateralListInfoForCutPiece(pieceIndex, boardIndex))
                ElseIf piece.PieceType = PieceRectangleModel.CutPieceType.Prepull Then
                    sb.Append(getMaterailListInfoForPrePull(piece))
                End If
                If stackIndex <> stackCount Then
                    sb.Append(Environment.NewLine)
                    sb.Append("------------------------")
                    sb.Append(Environment.NewLine)
                End If
                ' Moves to the next recipe position so each stacked section reads its own board's
                ' material list.
                boardIndex = boardIndex + 1
            Next
            Return sb.ToString
        End If
        Return String.Empty
    End Function

    Public Function ValidMove(ByVal piece As PieceRectangleModel, ByVal enforceSortOrder As Boolean) As MasterCutPiecePattern Implements RenvoRaPieceModel.ValidMove
        Dim recipeIndex As Integer
        Dim cutPattern As MasterCutPiecePattern = GetCutPiecePattern()
        Dim calculator As RecipeResultsAddCutPieceCalculator = RecipeResultsAddCutPieceCalculator.GetInstance
        Dim level As MultiPieceModel
        Dim recipe As RecipeResults
        Dim validLevel As MultiPieceModel
        Dim lastCutPieceIndex As Integer
        Dim pieceModel As PieceRectangleModel
        ' The calculator marks each recipe with CanAddCutPiece for this piece and records the
        ' closest lower and higher sort order positions used further down.
        calculator.SetCollectionCanAddCutPiece(getRecipeResultsCollection(), getPrepulledPieceCollection(), piece.PieceID, piece.Length, pRecipeResultsMaterialLists, enforceSortOrder)
        recipeIndex = 0
        For levelIndex As Integer = 0 To cutPattern.LevelCount - 1
            level = CType(cutPattern.Level(levelIndex), MultiPieceModel)
            ' Adding each level's Stack leaves recipeIndex at the 1-based index of that level's
            ' last recipe. For example, Stacks 2 and 1 give 2 and then 3.
            recipeIndex += level.Stack
            ' Unoptimized and prepull levels follow all optimized ones, so the first one found
            ' ends the scan.
            If pieceInLevelIs_UnoptimizedOrPrepull(level) Then
                Exit For
            End If
            recipe = CType(getRecipeResultsCollection()(recipeIndex), RecipeResults)
            level.CanAddPiece = recipe.CanAddCutPiece
            ' A stacked level never accepts a dropped piece, whatever its recipe allows.
            If level.Stack > 1 Then
                level.CanAddPiece = False
            End If
        Next

        For levelIndex As Integer = 0 To cutPattern.LevelCount - 1
            validLevel = CType(cutPattern.Level(levelIndex), MultiPieceModel)
            If pieceInLevelIs_UnoptimizedOrPrepull(validLevel) Then
                Exit For
            End If
            ' Valid drop positions are each cut piece's position plus the slot after the last cut
            ' piece. For example, [BlockingPanel, CutPiece, CutPiece, Waste] gives 1, 2 and 3. A
            ' level with no cut piece gets only 1.
            If piecesInLevelIs_valid(validLevel) Then
                lastCutPieceIndex = 0
                For pieceIndex As Integer = 0 To validLevel.PieceCount - 1
                    pieceModel = CType(validLevel.Piece(pieceIndex), PieceRectangleModel)
                    If pieceModel.PieceType = PieceRectangleModel.CutPieceType.CutPiece Then
                        validLevel.AddValidIndex(pieceIndex)
                        lastCutPieceIndex = pieceIndex
                    End If
                Next
                validLevel.AddValidIndex(lastCutPieceIndex + 1)
            End If
        Next

        ' Narrows the drop positions on the boards holding the closest lower and higher sort order
        ' pieces, so a drop cannot break the sort order.
        If BoardNeedsValidIndiesRemoved(calculator.ClosestLowSortOrderBoardIx) Then
            RemoveLowSortIndiesFromBoard(calculator.ClosestLowSortOrderBoardIx, calculator.ClosestLowSortOrderCutPieceIx, cutPattern)
        End If
        If BoardNeedsValidIndiesRemoved(calculator.ClosestHighSortOrderBoardIx) Then
            removeHighSortIndiesFromBoard(calculator.ClosestHighSortOrderBoardIx, calculator.ClosestHighSortOrderCutPieceIx, cutPattern)
        End If
        Return cutPattern
    End Function

    Private Function addProduct(ByVal thisProduct As Product) As Integer
        Dim i As Integer
        Dim value As Integer = 0
        Dim alreadyInCollection As Boolean = False
        Dim tmpProduct As Product

        ' The collection is changed in place. Both the quantity decrement and any append are
        ' visible through pInventoryAndRecipeResults.
        Dim InvProductCollection As Collection = pInventoryAndRecipeResults.InvProductCollection

        If thisProduct Is Nothing Then
            Return -1
        End If

        For i = 1 To InvProductCollection.Count
            tmpProduct = CType(InvProductCollection(i), Product)
            ' Matching needs all four fields equal. And is used rather than AndAlso, so all four
            ' comparisons are evaluated. The returned index is 1-based.
            If tmpProduct.ProductID.Equals(thisProduct.ProductID) _
                And tmpProduct.ProductItemID.Equals(thisProduct.ProductItemID) _
                And tmpProduct.DecimalLength.Equals(thisProduct.DecimalLength) _
                And tmpProduct.Location.Equals(thisProduct.Location) Then
                'the product is already in the collection
                alreadyInCollection = True
                tmpProduct.ProductQty -= 1
                Return i
            End If
        Next

        If Not alreadyInCollection Then
            'add it to the collection
            thisProduct.ProductQty -= 1
            InvProductCollection.Add(thisProduct)
            Return InvProductCollection.Count
        End If
    End Function

    Private Function productIsUnique(ByVal checkProduct As Product, ByVal prod As ArrayList) As Boolean
        Dim enumerator As IEnumerator

        ' Returns False when the list already holds a product with the same DecimalLength and
        ' Location. ProductID is not compared.
        If prod.Count = 0 Then
            Return True
        End If

        enumerator = prod.GetEnumerator
        While enumerator.MoveNext
            Dim uniqueProduct As Product = CType(enumerator.Current, Product)
            If uniqueProduct.DecimalLength.Equals(checkProduct.DecimalLength) AndAlso uniqueProduct.Location.Equals(checkProduct.Location) Then
                Return False
            End If
        End While

        Return True
    End Function

    Protected Overridable Function getInitialOffcut_fromConfig() As Double
        ' Overridable so a subclass can supply the initial offcut from somewhere other than the
        ' configuration.
        Return ConfigValueFacade.GetInstance.GetConfigValue(Configs.InitialOffcut.Name).Value
    End Function


    Protected Function GetPieceRectangelData(ByVal pieceType As PieceRectangleModel.CutPieceType) As PieceRectangleModel
        Dim pieceFactory As PieceRectangleFactory
        Dim pieceRectangle As PieceRectangleModel

        pieceFactory = PieceRectangleFactory.GetInstance
        pieceRectangle = pieceFactory.BuildPieceRectangle(pieceType)
        Return pieceRectangle
    End Function

    Protected Function pieceIsPrepull(ByVal recipe As RecipeResults) As Boolean
        ' Prepull pieces have no recipe. addInPrepull passes Nothing, and GetPieceTypeStrategy
        ' tests for that first.
        Return recipe Is Nothing
    End Function

    Protected Function pieceIsOptimized(ByVal recipe As RecipeResults) As Boolean
        Return recipe.Optimized
    End Function

    Protected Function pieceIsInventory(ByVal recipe As RecipeResults) As Boolean
        ' A board with no persisted cut pieces is an inventory board, such as one just added by
        ' InsertInventory.
        Return recipe.PersistedCutPieces.Length < 1
    End Function

    Protected Function dropIsFirstPieceOnBoard(ByVal recipe As RecipeResults) As Boolean
        Dim workOrderIndex As Integer = getDropPiece_workOrderIndex(recipe)
        ' Requires at least one cut piece. Boards without Elrotix give a drop index of -1, so this
        ' is False for them unless a ProdIx is -1.
        Dim prodIx As Integer = recipe.CutPieces(0).ProdIx

        Return Me.pieceIsADrop(prodIx, workOrderIndex)
    End Function

    Protected Function pieceIsABockingPanel(ByVal currentPieceIndex As Integer, ByVal numberOfBlockingPanels As Integer, ByVal firstPieceIsDrop As Boolean) As Boolean
        ' If the first piece is a drop, then check one less...
        If firstPieceIsDrop Then
            ' Blocking panels are the leading pieces. A leading drop shifts them by one; for
            ' example, with 2 panels and a drop first, positions 1 and 2 are panels and position 0
            ' is not.
            If currentPieceIndex = 0 Then
                Return False
            Else
                Return currentPieceIndex - 1 < numberOfBlockingPanels
            End If
        Else
            Return currentPieceIndex < numberOfBlockingPanels
        End If
    End Function

    Protected Function pieceIsADrop(ByVal PieceWorkOrderIndex As Integer, ByVal DropWorkOrderIndex As Integer) As Boolean
        Return PieceWorkOrderIndex = DropWorkOrderIndex
    End Function

#End Region


    Protected Function findRecipeResultForPiece(ByVal pieceLevel As Integer) As RecipeResults
        Dim recipe As RecipeResults

        Dim rrCollecton As Collection = getRecipeResultsCollection()
        ' pieceLevel is a 0-based recipe position, so one is added for the Collection.
        recipe = CType(rrCollecton.Item(pieceLevel + 1), RecipeResults)

        Return recipe
    End Function

    Protected Function getProductCollection() As Collection
        Return pInventoryAndRecipeResults.InvProductCollection
    End Function
#Region "Valid Move Methods "
    Protected Function BoardNeedsValidIndiesRemoved(ByVal boardIx As Integer) As Boolean
        ' No narrowing happens for an empty collection, for the MinValue/MaxValue markers that
        ' mean no neighbouring board, or for a board that cannot accept the piece. boardIx is a
        ' 0-based recipe position.
        If getRecipeResultsCollection.Count > 0 Then
            If boardIx = Integer.MinValue OrElse _
                boardIx = Integer.MaxValue OrElse _
                CType(getRecipeResultsCollection()(boardIx + 1), RecipeResults).CanAddCutPiece = False Then
                Return False
            End If
            Return True
        End If
        Return False
    End Function

    Protected Sub RemoveLowSortIndiesFromBoard(ByVal lowBoardIx As Integer, ByVal lowPieceIx As Integer, ByVal cutPattern As MasterCutPiecePattern)
        Dim boardThatNeedsRemovingIndex As Integer
        Dim board As MultiPieceModel
        Dim piece As PieceRectangleModel
        ' boardIx counts recipes, so when boards are stacked it has to be mapped to the level that
        ' contains that recipe.
        If cutPattern.HasStacking Then
            board = getLevelWithStacking(lowBoardIx, cutPattern)
        Else
            board = cutPattern.Level(lowBoardIx)
        End If

        boardThatNeedsRemovingIndex = -1
        ' Removes valid positions 0 through lowPieceIx inclusive. For example, lowPieceIx 2
        ' removes 0, 1 and 2, so the piece can only go after the lower sort order piece.
        For index As Integer = 0 To board.PieceCount - 1
            piece = board.Piece(index)
            board.RemoveValidIndex(index)
            If index >= lowPieceIx Then
                Exit For
            End If
        Next
    End Sub

    Protected Sub removeHighSortIndiesFromBoard(ByVal highBoardIx As Integer, ByVal highPieceIx As Integer, ByVal cutPattern As MasterCutPiecePattern)
        Dim boardThatNeedsRemovingIndex As Integer
        Dim board As MultiPieceModel
        Dim piece As PieceRectangleModel
        If cutPattern.HasStacking Then
            board = getLevelWithStacking(highBoardIx, cutPattern)
        Else
            board = cutPattern.Level(highBoardIx)
        End If

        boardThatNeedsRemovingIndex = -1
        ' Removes every position above highPieceIx up to PieceCount - 1. For example, highPieceIx
        ' 1 on a 4-piece board removes 2 and 3.
        For index As Integer = 0 To board.PieceCount - 1
            piece = board.Piece(index)
            If index > highPieceIx Then
                board.RemoveValidIndex(index)
            End If
        Next
    End Sub

    Protected Function getLevelWithStacking(ByVal boardIx As Integer, ByVal cutPattern As MasterCutPiecePattern) As MultiPieceModel
        ' Starting at -1 and adding each Stack gives the last 0-based recipe position covered by
        ' each level. With Stacks [2,1] the totals are 1 and 2, so boardIx 2 maps to the second
        ' level. A boardIx past the end yields the last level looked at.
        Dim tmpCount As Integer = -1
        Dim board As MultiPieceModel
        For index As Integer = 0 To cutPattern.LevelCount - 1
            board = cutPattern.Level(index)
            tmpCount += board.Stack
            If tmpCount >= boardIx Then
                Exit For
            End If
        Next

        Return board
    End Function

    Protected Function pieceInLevelIs_UnoptimizedOrPrepull(ByVal level As MultiPieceModel) As Boolean
        Dim piece As PieceRectangleModel
        Dim result As Boolean = False
        ' Only the first piece is checked, since unoptimized and prepull levels are built with a
        ' single piece. The level must not be empty.
        piece = level.Piece(0)
        If piece.PieceType = PieceRectangleModel.CutPieceType.Unoptimized OrElse _
            piece.PieceType = PieceRectangleModel.CutPieceType.Prepull Then
            result = True
        End If
        Return result
    End Function

    Protected Function piecesInLevelIs_valid(ByVal level As MultiPieceModel) As Boolean
        Dim piece As PieceRectangleModel
        Dim result As Boolean = False

        If level.PieceCount > 0 Then
            piece = level.Piece(0)
            ' CanAddPiece comes from the first pass in ValidMove.
            If level.CanAddPiece Then
                result = True
            End If
        End If

        Return result

    End Function

    Protected Function buildCutPattern_fromOptimizedRecipeResults() As MasterCutPiecePattern
        Dim masterCutPattern As MasterCutPiecePattern = MasterCutPiecePattern.GetInstance
        Dim recipe As RecipeResults
        Dim piece As PieceRectangleModel
        Dim board As MultiPieceModel
        Dim pieceCount As Integer
        Dim dropIsFirstPiece As Boolean
        ' Builds one level per optimized recipe, in collection order. Each piece's Level is the
        ' current LevelCount, which is the index its level receives when it is added.
        For Each recipe In getRecipeResultsCollection()
            If recipe.Optimized Then
                board = MultiPieceModel.GetInstance
                pieceCount = 0
                dropIsFirstPiece = Me.dropIsFirstPieceOnBoard(recipe)
                ' Add board top piece
                For Each cp As RecipeResults.CutPiece In recipe.CutPieces
                    piece = Me.GetPieceTypeStrategy(recipe, pieceCount, dropIsFirstPiece)
                    piece.PieceID = cp.ProdIx
                    ' An Inventory piece appears when the recipe has cut pieces but none
                    ' persisted. It is drawn at the full board length.
                    If piece.PieceType = PieceRectangleModel.CutPieceType.Inventory Then
                        piece.Length = recipe.ProdLen
                    Else
                        piece.Length = cp.Length
                    End If
                    piece.Level = masterCutPattern.LevelCount
                    board.AddPiece(piece)
                    pieceCount += 1
                Next
                ' Remaining board length becomes a waste piece, but only when a persisted pattern
                ' exists.
                If recipe.PersistedCutPieces.Length > 0 Then
                    board = Me.fillBoardOutWithWaste(recipe, board, masterCutPattern.LevelCount)
                End If
                masterCutPattern.AddLevel(board)
            End If
        Next
        Return masterCutPattern
    End Function

    Protected Function addInUnoptimizedRecipeResults(ByVal cutPattern As MasterCutPiecePattern) As MasterCutPiecePattern
        Dim recipeResultsCollection As Collection = getRecipeResultsCollection()
        ' Stays 0, so every unoptimized piece is typed from the recipe's first cut piece.
        Dim offletIndex As Integer = 0
        Dim recipeIndex As Integer = 0

        ' Add any Unoptimized items
        For Each recipeResult As RecipeResults In getRecipeResultsCollection()
            If recipeResult.Optimized = False Then
                ' An empty unoptimized recipe is placed at its own recipe position, not appended,
                ' so it keeps its place among the preceding levels.
                If recipeResult.PersistedCutPieces.Length < 1 Then
                    setInventoryPieces(cutPattern, recipeIndex)
                Else
                    ' Create board and piece models
                    Dim levelModel As MultiPieceModel = MultiPieceModel.GetInstance
                    Dim cutPiece As RecipeResults.CutPiece = recipeResult.CutPieces(0)
                    Dim pieceModel As PieceRectangleModel = GetPieceTypeStrategy(recipeResult, offletIndex, False)
                    pieceModel.PieceID = cutPiece.ProdIx
                    pieceModel.Length = cutPiece.Length
                    pieceModel.Level = cutPattern.LevelCount
                    levelModel.AddPiece(pieceModel)
                    cutPattern.AddLevel(levelModel)
                End If
            End If
            ' Counts every recipe, optimized or not, so it is the 0-based position that
            ' setInventoryPieces reads.
            recipeIndex = recipeIndex + 1
        Next
        Return cutPattern
    End Function

    Protected Function addInPrepull(ByVal cutPattern As MasterCutPiecePattern) As MasterCutPiecePattern
        Dim cutPiecesEnum As IEnumerator
        Dim prePullPiece As PrepulledPieceCollection.PrepulledPiece
        Dim prepulledPieceCollection As PrepulledPieceCollection = getPrepulledPieceCollection()
        If Not prepulledPieceCollection Is Nothing AndAlso prepulledPieceCollection.PrepulledPieceCount > 0 Then
            cutPiecesEnum = prepulledPieceCollection.GetPrepullEnum
            While cutPiecesEnum.MoveNext
                prePullPiece = CType(cutPiecesEnum.Current, PrepulledPieceCollection.PrepulledPiece)
                ' Create board and piece models
                Dim levelModel As MultiPieceModel = MultiPieceModel.GetInstance
                ' Passing Nothing makes GetPieceTypeStrategy return a Prepull rectangle. The
                ' length comes from the prepulled product.
                Dim pieceModel As PieceRectangleModel = GetPieceTypeStrategy(Nothing, 0, False)
                pieceModel.PieceID = prePullPiece.ProdIx
                pieceModel.Level = cutPattern.LevelCount
                pieceModel.Length = prePullPiece.Product.DecimalLength
                levelModel.AddPiece(pieceModel)
                cutPattern.AddLevel(levelModel)
            End While
        End If
        Return cutPattern
    End Function

    Protected Function removeStackedBoards(ByVal cutPattern As MasterCutPiecePattern) As MasterCutPiecePattern
        Dim levelIndex As Integer = 0
        Dim valueChanged As Boolean = False
        Dim lastStackId As Integer = -1
        ' levelIndex follows the level each recipe produced. A recipe whose StackID equals the
        ' previous one and is non-zero has its level removed and adds one to the previous level's
        ' stack. StackIDs [3,3,3] leave one level whose stack has been raised twice. StackID 0
        ' never merges.
        For Each recipeResult As Object In getRecipeResultsCollection
            If CType(recipeResult, RecipeResults).StackID = lastStackId AndAlso CType(recipeResult, RecipeResults).StackID <> 0 Then
                ' the previous board with same stack id has a value. so we are incrementing the counter
                cutPattern.RemoveLevel(levelIndex)
                levelIndex -= 1
                Dim level As MultiPieceModel = CType(cutPattern.Level(levelIndex), MultiPieceModel)
                level.addOneToStack()
                valueChanged = True
                For pieceIx As Integer = 0 To level.PieceCount - 1

                    Dim piece As PieceRectangleModel = level.Piece(pieceIx)
                    ' Pieces on a stacked board are locked so they cannot be dragged.
                    piece.IsMovable = False
                Next
            End If
            levelIndex += 1
            lastStackId = CType(recipeResult, RecipeResults).StackID
        Next

        If valueChanged Then
            ' Removing levels leaves gaps in the pieces' Level numbers, so they are renumbered
            ' from positions.
            cutPattern = adjustPieceLevels(cutPattern)
        End If
        Return cutPattern
    End Function

    Protected Function setInventoryPieces(ByVal cutPattern As MasterCutPiecePattern, ByVal levelCount As Integer) As MasterCutPiecePattern
        ' Create board and piece models
        Dim levelModel As MultiPieceModel = MultiPieceModel.GetInstance()
        ' levelCount is a 0-based recipe position, so the Collection item is levelCount + 1.
        Dim recipeResult As RecipeResults = CType(pInventoryAndRecipeResults.RecipeResultsCollection.Item(levelCount + 1), RecipeResults)
        Dim inventoryPiece As PieceRectangleModel = GetPieceTypeStrategy(recipeResult, 0, False)
        ' This marker ID is what ToolTipInfo uses to recognise an empty board.
        inventoryPiece.PieceID = RecipeResultsManipulationRenderer.INVENTORY_PRODIX
        inventoryPiece.Length = recipeResult.ProdLen
        inventoryPiece.Level = levelCount
        levelModel.AddPiece(inventoryPiece)
        ' Inserting moves later levels along, so every piece's Level is renumbered afterwards.
        cutPattern.InsertLevel(levelCount, levelModel)
        cutPattern = adjustPieceLevels(cutPattern)
        Return cutPattern
    End Function

    Protected Function getNextStackID() As Integer
        ' Starts at 0, so an empty collection gives 1 and the result is never 0, a StackID value
        ' that removeStackedBoards never merges.
        Dim maxStackID As Integer = 0
        Dim recipe As RecipeResults
        For Each recipe In getRecipeResultsCollection()
            If recipe.StackID > maxStackID Then
                maxStackID = recipe.StackID
            End If
        Next
        Return maxStackID + 1
    End Function

    Protected Function adjustPieceLevels(ByVal cutPattern As MasterCutPiecePattern) As MasterCutPiecePattern
        Dim level As MultiPieceModel
        Dim piece As PieceRectangleModel
        For levelIndex As Integer = 0 To cutPattern.LevelCount - 1
            ' Sets each piece's Level to the index of the level that holds it.
            level = CType(cutPattern.Level(levelIndex), MultiPieceModel)
            For pieceIndex As Integer = 0 To level.PieceCount - 1
                piece = CType(level.Piece(pieceIndex), PieceRectangleModel)
                piece.Level = levelIndex
            Next
        Next
        Return cutPattern
    End Function
#End Region

    Protected Function getRecipeResultsCollection() As Collection
        ' An empty Collection is created on demand so callers can enumerate and count without a
        ' null check.
        If pInventoryAndRecipeResults.RecipeResultsCollection Is Nothing Then
            pInventoryAndRecipeResults.RecipeResultsCollection = New Collection
        End If
        Return pInventoryAndRecipeResults.RecipeResultsCollection
    End Function
    Protected Function getpRecipeResultsMaterialLists(ByVal boardIndex As Integer, ByVal pieceIndex As Integer) As RecipeResultsMaterialLists.MaterialList
        ' Builds the lists lazily if an edit has cleared them since the last build.
        If pRecipeResultsMaterialLists Is Nothing Then
            SetUpCartInfo()
        End If
        Return pRecipeResultsMaterialLists.GetMaterialList(boardIndex, pieceIndex)
    End Function

    Protected Function getPrepulledPieceCollection() As PrepulledPieceCollection
        Return pInventoryAndRecipeResults.PrepullCollection
    End Function

#Region "Add Methods"
    ''' <summary>
    ''' On a Elrotix board the drop is the piece with the highest ProdIx. Other boards return
    ''' -1.
    ''' </summary>
    Protected Function getDropPiece_workOrderIndex(ByVal rs As RecipeResults) As Integer
        Dim workOrderIndex As Integer = -1
        Dim prodIXs() As Integer
        If rs.Elrotix Then
            prodIXs = rs.GetProdIx()
            ' Keeps the largest ProdIx. For example, [4,9,7] gives 9.
            For index As Integer = 0 To prodIXs.Length - 1
                If workOrderIndex < prodIXs(index) Then workOrderIndex = prodIXs(index)
            Next
        End If
        Return workOrderIndex
    End Function

    Protected Function fillBoardOutWithWaste(ByVal recipe As RecipeResults, ByVal level As MultiPieceModel, ByVal levelIndex As Integer) As MultiPieceModel
        ' Offcut is the board length minus the sum of the cut lengths. For example, 144 - (60 +
        ' 50) = 34 becomes a waste piece with ID -1. Zero or negative leftovers add nothing.
        Dim offcutLen As Double = recipe.ProdLen - totalRecipeLength(recipe)
        Dim offcutRect As PieceRectangleModel
        If offcutLen > 0 Then
            offcutRect = GetPieceRectangelData(PieceRectangleModel.CutPieceType.Waste)
            offcutRect.PieceID = -1
            offcutRect.Length = offcutLen
            offcutRect.Level = levelIndex
            level.AddPiece(offcutRect)
        End If
        Return level
    End Function

    Protected Function totalRecipeLength(ByVal recipe As RecipeResults) As Double
        Dim totalLen As Double = 0
        For iLen As Integer = 0 To recipe.GetLengths.Length - 1
            totalLen += recipe.GetLengths()(iLen)
        Next
        Return totalLen
    End Function

#End Region

#Region "Recipe Results"

    Protected Function GetPieceTypeStrategy(ByVal recipe As RecipeResults, ByVal cutPieceIndex As Integer, ByVal firstPieceIsDrop As Boolean) As PieceRectangleModel
        Dim workOrderIndex As Integer
        Dim pieceRectangle As PieceRectangleModel
        ' The checks run in a fixed order: no recipe means Prepull, no persisted pieces means
        ' Inventory, and only then is the cut piece at cutPieceIndex looked at. That index must
        ' exist, even for unoptimized recipes.
        If pieceIsPrepull(recipe) Then
            pieceRectangle = GetPieceRectangelData(PieceRectangleModel.CutPieceType.Prepull)
            Return pieceRectangle
        End If

        If pieceIsInventory(recipe) Then
            pieceRectangle = GetPieceRectangelData(PieceRectangleModel.CutPieceType.Inventory)
            Return pieceRectangle
        End If
        workOrderIndex = getDropPiece_workOrderIndex(recipe)
        Dim prodIx As Integer = recipe.CutPieces(cutPieceIndex).ProdIx
        If Me.pieceIsOptimized(recipe) Then
            ' On an optimized board, a blocking panel takes precedence over a drop, and anything
            ' else is a plain cut piece.
            If pieceIsABockingPanel(cutPieceIndex, recipe.BlockingPanelNumber, firstPieceIsDrop) Then
                pieceRectangle = GetPieceRectangelData(PieceRectangleModel.CutPieceType.BlockingPanel)
            ElseIf Me.pieceIsADrop(prodIx, workOrderIndex) Then
                pieceRectangle = GetPieceRectangelData(PieceRectangleModel.CutPieceType.Drops)
            Else
                pieceRectangle = GetPieceRectangelData(PieceRectangleModel.CutPieceType.CutPiece)
            End If
        Else
            pieceRectangle = GetPieceRectangelData(PieceRectangleModel.CutPieceType.Unoptimized)
        End If
        Return pieceRectangle
    End Function

    Protected Sub restorePersistedPattern()
        Dim recipeCollection As Collection = getRecipeResultsCollection()
        Dim rr As RecipeResults
        ' Every recipe goes back to its persisted layout. Edits call this before changing pieces.
        For Each rr In recipeCollection
            rr.RestorePersistedPattern()
        Next
    End Sub

    Protected Sub persistPattern()
        Dim recipeCollection As Collection = getRecipeResultsCollection()
        Dim rr As RecipeResults
        ' Saves the current layout of every recipe as the one later restores return to.
        For Each rr In recipeCollection
            rr.PersistPattern()
        Next
    End Sub

    Protected Overridable Sub decorateRecipeResults()
        ' Overridable hook that runs the collection iterator over all recipes with the product
        ' name after each edit.
        RecipeResultsCollectionIterator.GetInstance.Iterate(getRecipeResultsCollection, Me.ProductName)
    End Sub

    ''' <summary>
    ''' Returns -1 past the last piece and for the Elrotix drop.
    ''' </summary>
    Protected Function findProdIxAtIndex(ByVal index As Integer, ByVal recipe As RecipeResults) As Integer
        Dim prodIx As Integer
        ' For example, with 3 cut pieces, index 3 gives -1.
        If index >= recipe.CutPieces.Length Then
            Return -1
        End If

        Dim cutPiece As RecipeResults.CutPiece
        cutPiece = CType(recipe.CutPieces(index), RecipeResults.CutPiece)
        Dim workOrderIndex = getDropPiece_workOrderIndex(recipe)

        If cutPiece.ProdIx = workOrderIndex Then
            Return -1
        End If

        prodIx = cutPiece.ProdIx
        Return prodIx
    End Function

    Protected Sub addPieceBeforeProdIx(ByVal piece As PieceRectangleModel, ByVal prodIx As Integer, ByVal recipe As RecipeResults)
        Dim boardIndex = 0
        Dim cutPiece As RecipeResults.CutPiece

        ' Finds the position of the first cut piece with prodIx. If none matches, the position
        ' ends at CutPieces.Length, so the piece is appended.
        For Each cutPiece In recipe.CutPieces
            If cutPiece.ProdIx = prodIx Then
                'We have found the piece we are dropping before
                Exit For
            End If
            boardIndex = boardIndex + 1
        Next

        recipe.InsertPiece(piece.PieceID, piece.Length, boardIndex)
    End Sub

    Protected Function getRecipeResult_ByPieceID(ByVal pieceID As Integer) As RecipeResults
        Dim recipe As RecipeResults
        Dim recipeResultsCollection As Collection = getRecipeResultsCollection()

        Dim recipeResultEnum As IEnumerator
        Dim cutPiece As RecipeResults.CutPiece
        Dim recipeResult As RecipeResults

        recipe = Nothing
        ' Returns the first recipe holding a cut piece with this ID, or Nothing if none does.
        recipeResultEnum = recipeResultsCollection.GetEnumerator
        'For each booard index
        While recipeResultEnum.MoveNext
            recipeResult = CType(recipeResultEnum.Current, RecipeResults)
            'For each piece in the board
            For Each cutPiece In recipeResult.CutPieces
                If cutPiece.ProdIx = pieceID Then
                    recipe = recipeResult
                    Exit For
                End If
            Next

            If Not recipe Is Nothing Then Exit While
        End While
        Return recipe
    End Function


    Protected Function getPrePullPiece(ByVal piece As PieceRectangleModel) As PrepulledPieceCollection.PrepulledPiece
        Dim prepulledPieceCollection As PrepulledPieceCollection = getPrepulledPieceCollection()
        Dim prePullEnum As IEnumerator
        Dim tempPrePullPiece, prePullPiece As PrepulledPieceCollection.PrepulledPiece
        prePullPiece = Nothing

        ' Returns the prepulled piece whose ProdIx equals the piece ID, or Nothing when the
        ' collection is missing, empty or has no match.
        If Not prepulledPieceCollection Is Nothing AndAlso prepulledPieceCollection.PrepulledPieceCount > 0 Then
            prePullEnum = prepulledPieceCollection.GetPrepullEnum
            While prePullEnum.MoveNext
                tempPrePullPiece = CType(prePullEnum.Current, PrepulledPieceCollection.PrepulledPiece)
                If tempPrePullPiece.ProdIx = piece.PieceID Then
                    prePullPiece = tempPrePullPiece
                    Exit While
                End If
            End While
        End If
        Return prePullPiece
    End Function
    Protected Sub addToRecipeResultsCollectionNotOptimized(ByRef piece As PieceRectangleModel)
        Dim recipeResult As RecipeResults = RecipeResults.GetInstance()

        ' The new recipe holds just this piece and is appended after every other recipe. It is
        ' persisted at once, so it is typed as Unoptimized rather than Inventory.
        recipeResult.CreateNotOptimizedPiece(piece.PieceID, piece.Length)
        recipeResult.Variance = UnitConversion.GetInstance.Convert(CInt(ConfigValueFacade.GetInstance.GetConfigValue("MathVariance").Value), UOM.millimeter.Description.ToString, RecipeBase.RECIPE_UOM.ToString)
        recipeResult.IsMovable(-1)
        recipeResult.PersistPattern()
        getRecipeResultsCollection.Add(recipeResult)

    End Sub
#End Region

#Region "FindIndex"

    Protected Function findIndexWithStacking(ByVal boardIndex As Integer) As Integer
        Dim recipeResultsCollection As Collection = getRecipeResultsCollection()
        Dim levelThatICareAbout As ArrayList = New ArrayList
        Dim searchIndex As Integer = 0
        Dim prevRRStackId As Integer = -1

        ' Records where each optimized level starts, meaning each new StackID run, counting only
        ' optimized recipes. Unoptimized recipes add no entry.
        For Each rr As RecipeResults In recipeResultsCollection
            If rr.Optimized Then
                If rr.StackID <> prevRRStackId Then levelThatICareAbout.Add(searchIndex)
                searchIndex += 1
                prevRRStackId = rr.StackID
            End If
        Next

        ' Make sure we catch the last board Index, but use slightly different method incase we are in a guard index area
        levelThatICareAbout.Add(searchIndex)
        If boardIndex > levelThatICareAbout.Count - 1 Then
            Return 0
        Else
            Return levelThatICareAbout(boardIndex)
        End If
    End Function

    Protected Function getStackCount(ByVal recipe As RecipeResults) As Integer
        'Use to find the number of boards there is a stack of.
        If recipe Is Nothing Then
            Return 1
        End If
        Dim stackID As Integer = recipe.StackID
        Dim stackCount As Integer = 0
        Dim localRR As RecipeResults
        ' Counts matching StackIDs across the whole collection, not only neighbouring recipes. A
        ' missing recipe counts as a single board.
        For Each localRR In getRecipeResultsCollection()
            If localRR.StackID = stackID Then
                stackCount = stackCount + 1
            End If
        Next
        Return stackCount
    End Function

    Protected Function getboardLength(ByVal piece As PieceRectangleModel) As Double
        If piece.PieceType = PieceRectangleModel.CutPieceType.Prepull Then
            Return piece.Length
        Else
            ' Needs a recipe that holds the piece. Prepulled pieces have none, so they use their
            ' own length.
            Return getRecipeResult_ByPieceID(piece.PieceID).ProdLen
        End If
    End Function
#End Region

#Region "CartData Info "
    Protected Overridable Sub SetUpCartInfo()
        ' The flag keeps a nested call from starting a second build while CalcMaterialLists is
        ' running.
        If Not pCartDataBeingBuilt Then
            pCartDataBeingBuilt = True
            pRecipeResultsMaterialLists = RecipeResultsMaterialLists.GetInstance
            pRecipeResultsMaterialLists.CalcMaterialLists(getRecipeResultsCollection(), getPrepulledPieceCollection(), Me.ProductName)
            pCartDataBeingBuilt = False
        End If
    End Sub

    Protected Function getMaterailListInfoForPrePull(ByVal piece As PieceRectangleModel) As String
        Dim prepulledPiece As PrepulledPieceCollection.PrepulledPiece = getPrePullPiece(piece)
        ' Looks up by product description and piece ID. It relies on SetUpCartInfo having already
        ' built the lists, which ToolTipInfo does first.
        Dim matList As RecipeResultsMaterialLists.MaterialList = pRecipeResultsMaterialLists.GetMaterialList_AtIndex(prepulledPiece.Product.ProductDescription, piece.PieceID)
        Return getMaterialListInfo(matList)
    End Function
    Protected Function getMateralListInfoForCutPiece(ByVal pieceIndex As Integer, ByVal boardNum As Integer) As String
        Dim matList As RecipeResultsMaterialLists.MaterialList = getpRecipeResultsMaterialLists(boardNum, pieceIndex)
        Return getMaterialListInfo(matList)
    End Function

    Protected Function getMaterialListInfo(ByVal MaterialList As RecipeResultsMaterialLists.MaterialList) As String
        Dim sb As New StringBuilder
        ' A missing material list yields an empty string, so the tooltip shows only the piece
        ' info.
        If Not MaterialList Is Nothing Then
            sb.Append(Environment.NewLine)
            sb.Append("PlotLabel: ")
            sb.Append(MaterialList.PlotLabel)
            sb.Append(Environment.NewLine)
            sb.Append("Job: ")
            sb.Append(MaterialList.JobName)
            sb.Append(Environment.NewLine)
            sb.Append("Cart in Job: ")
            sb.Append(MaterialList.OutfeedCartID)
            sb.Append(Environment.NewLine)
            sb.Append("Sort Order: ")
            sb.Append(MaterialList.SortOrder)
        End If
        Return sb.ToString
    End Function

#End Region
#Region "General Info"
    Private Function GetunotimisedBoardInfo(ByVal piece As PieceRectangleModel) As String
        Dim sb As New StringBuilder
        Dim boardLength As Double = getboardLength(piece)
        sb.Append(piece.GetPieceInfo(boardLength))
        Return sb.ToString
    End Function
    Private Function getBoardInfo(ByVal piece As PieceRectangleModel) As String
        Dim sb As New StringBuilder
        sb.Append("Board Length: ")
        ' An inventory board shows only its length, formatted in feet by the blocking panel
        ' utility.
        sb.Append(BlockingPanelOptionUtil.GetActualFeetLength(piece.Length))
        Return sb.ToString
    End Function
#End Region

#Region "InsertionPoint"


    Private Function getInsertionPoint(ByRef rrc As Collection, ByVal absInsertionPoint As Integer) As Integer
        ' For example, with three optimized levels before the first unoptimized one, the limit is
        ' 3. A request for 1 stays 1, while 5 or -1 becomes 3.
        Dim firstUnoptimizedLevelIndex As Integer = findFirstUnoptimizedLevelIndex(rrc)
        If absInsertionPoint = -1 Then
            ' Force a level add before the unoptimized levels
            Return firstUnoptimizedLevelIndex
        ElseIf absInsertionPoint < firstUnoptimizedLevelIndex Then
            ' Okay (fit in between optimized levels)
            Return absInsertionPoint
        Else
            ' Force a level add before the unoptimized levels
            Return firstUnoptimizedLevelIndex
        End If
    End Function

    Private Function findFirstUnoptimizedLevelIndex(ByRef rrc As Collection) As Integer
        Dim levelIndex As Integer = 0
        Dim prevStackId As Integer = -1
        ' Counts levels, not recipes: consecutive optimized recipes sharing a StackID count once.
        ' The loop stops at the first unoptimized recipe. With none, it returns the number of
        ' optimized levels.
        For Each rr As RecipeResults In rrc
            If rr.Optimized = False Then
                Return levelIndex
            Else
                If Not rr.StackID = prevStackId Then levelIndex = levelIndex + 1
                prevStackId = rr.StackID
            End If
        Next
        ' Otherwise there are no unoptimized levels...
        Return levelIndex
    End Function
#End Region
End Class

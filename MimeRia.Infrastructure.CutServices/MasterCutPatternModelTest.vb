' Tests a cut pattern model subclass against production data built by hand. Each test fills the
' shared inventory-and-recipe-results object with recipe results, prepulled pieces and inventory
' products, builds a model over it, and checks the levels and pieces of the pattern the model
' returns. The builder helpers add features to a base collection of six boards: unoptimized
' boards, blocking panels, drops, stack IDs and stacked boards. Each builder returns the
' collection, so the calls nest and the innermost runs first. The insert, remove and inventory
' tests compare the pattern against the recipe results that the model updates in prs.
' TestStructure works out the expected counts from those recipe results and leaves out boards that
' share a stack ID with the board before them.
#Region "Imports"

Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface
Imports NUnit.Framework
Imports System.Xml

Imports Product = MimeRia.Infrastructure.CutServices.Product
Imports PrepulledPiece = MimeRia.Infrastructure.CutServices.PrepulledPieceCollection.PrepulledPiece
Imports PrepulledPieceCollection = MimeRia.Infrastructure.CutServices.PrepulledPieceCollection
Imports RecipeResults = MimeRia.Infrastructure.Library.RecipeResults

#End Region

''' <summary>
''' Every test builds its own model with TestMasterCutPatternModel.GetInstance.Build over prs, so
''' the fields below only carry state between one test's steps and the helpers it calls.
''' </summary>
<TestFixture()> _
Public Class MasterCutPatternModelTest

	#Region "Test infrastructure and test housekeeping"
	''' <summary>
	''' Shared data the model works on: tests fill its RecipeResultsCollection and
	''' PrepullCollection, and the helpers register inventory products in its InvProductCollection.
	''' TestStructure reads its expected counts back from it after the model has changed it.
	''' </summary>
	Dim prs As ProductInventoryAndRecipeResults
	''' <summary>
	''' Pattern most recently returned by the model. TestStructure and the count helpers read this
	''' field, so a test must assign it before calling them.
	''' </summary>
	Dim CutPattern As RenvoRaPiecePattern
	Dim masterCutModel As TestMasterCutPatternModel

	''' <summary>
	''' Runs before every test, so each test starts with an empty inventory product collection and a
	''' MathVariance of .5, whatever the previous test changed.
	''' </summary>
	<SetUp()> Public Sub TestSetUp()
		Dim css As CutServiceSetup = CutServiceSetup.GetInstance

		prs = ProductInventoryAndRecipeResults.GetInstance
		' createRecipeResults registers each board's length through
		' addProductToInventoyCollection, which numbers new products from the collection count.
		' Starting empty makes the first registered board's product index 1 in every test.
		prs.InvProductCollection = New Collection
		' Two tests raise MathVariance to 100 through the config facade. Resetting it here keeps
		' the other tests at .5, and the helpers copy this value into each recipe result's
		' Variance.
		ChangeConfigValue("MathVariance", ".5")
	End Sub
	#End Region

	#Region "Planned and implimented tests"

	''' <summary>
	''' Simply tests that the cutpiecepattern is created
	''' </summary>
	''' <remarks></remarks>
	<Test()> Public Sub TestMasterCutPatternModelCreation()
		' Build is passed Nothing here, and only a non-null model is required; no pattern is
		' requested.
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(Nothing)
		Assert.IsNotNull(masterCutModel)
	End Sub

	''' <summary>
	''' Simply test that the cutpiecepattern is whats returned by the getCutPiecePattern method and
	''' it was the correct one from the Gateway
	''' </summary>
	''' <remarks></remarks>
	<Test()> Public Sub TestGetCutPiecePattern()
		' An empty recipe results collection is enough to get a pattern back. The second type
		' check matters because the structure helpers cast CutPattern to MasterCutPiecePattern.
		prs.RecipeResultsCollection = New Collection
		prs.PrepullCollection = PrepulledPieceCollection.GetInstance
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern
		Assert.IsNotNull(CutPattern)
		Assert.IsInstanceOf(GetType(RenvoRaPiecePattern), CutPattern)
		Assert.IsInstanceOf(GetType(MasterCutPiecePattern), CutPattern)
	End Sub

       ''' <summary>
       ''' Tests that the structure of the cutpiecespattern is correct for cut pieces
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestStructureOfPersitedCutPieces()
		' Passing False gives the six boards stack IDs 1 to 6, so no board counts as under a
		' stack. TestStructure then expects one level per board plus one per prepulled piece.
		prs.RecipeResultsCollection = AddStackIDs(createRecipeResultsCollection, False)
		prs.PrepullCollection = PrepulledPieceCollection.GetInstance
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern
		TestStructure()
	End Sub

       ''' <summary>
       ''' Test that the structure is correct for both cutpieces and drops
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestStructureOfCutPieces_WithDrops()
		' Drops are placed before stack IDs are numbered. TestStructure then expects one drop
		' piece in the pattern for each board flagged Elrotix that has no blocking panels.
		Dim rrc As Collection = AddStackIDs(putDropsInRecipeResults(createRecipeResultsCollection), False)
		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = PrepulledPieceCollection.GetInstance
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern
		TestStructure()
	End Sub

       ''' <summary>
       ''' Test that the structure of cutpieces, drops and blocking panels is correct
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestStructureOfCutPieces_WithBlockingPanels()
		' Blocking panels go in before drops. The panel loop stops only when a board has at most
		' 45 room left, which is under the 200 needed for a drop, so the inner boards get no drop
		' and only the outer ones keep theirs.
		Dim rrc As Collection = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(createRecipeResultsCollection)), False)
		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = PrepulledPieceCollection.GetInstance
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern
		TestStructure()
	End Sub

       ''' <summary>
       ''' Test that the lengths of pieces are set so when you add a piece with a new length it doesnt shorten the piece you add to
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestLengthsRemainSame()
		' Same decorated data as the blocking-panel test, but with no prepulled pieces added by
		' the test.
		Dim rrc As Collection = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(createRecipeResultsCollection)), False)
		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = PrepulledPieceCollection.GetInstance
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Dim rr As RecipeResults
		Dim MPM As MultiPieceModel
		' Levels are 0-based while the VB Collection is 1-based, hence Item(i + 1). With no
		' stacked boards, level i is expected to come from recipe result i + 1 and still have that
		' board's ProdLen after panels and drops were inserted.
		For i As Integer = 0 To CutPattern.LevelCount - 1
			rr = prs.RecipeResultsCollection.Item(i + 1)
			MPM = CutPattern.Level(i)
			Assert.AreEqual(rr.ProdLen, MPM.Length)
		Next
	End Sub

       ''' <summary>
       ''' Test that the structure is correct for drops, cutpieces and blocking panels when there are unoptimized pieces added in the 
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestStructureOfCutPieces_WithUnoptimizedPieces()
		' addUnoptimizedPiece runs first and appends a seventh board. addInBlockingPanles then
		' visits only items 2 to 5, so the unoptimized board at item 7 gets no panels.
		Dim rrc As Collection = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(createRecipeResultsCollection))), False)
		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = PrepulledPieceCollection.GetInstance
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern
		TestStructure()
	End Sub

       ''' <summary>
       ''' Test the structure when there are also prepull pieces
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestStructureOfCutPieces_WithPrepullPieces()
		Dim rrc As Collection = createRecipeResultsCollection()
		' The prepull collection is built from the plain six boards, so its four ProdIx values
		' start just above their cut pieces. The decorators applied afterwards take their ProdIx
		' values from the recipe results only.
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(rrc))), False)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern
		' Seven boards, four prepulled pieces and no shared stack IDs: TestStructure expects 7 + 4
		' - 0 = 11 levels.
		TestStructure()
	End Sub

       ''' <summary>
       ''' Test that we can add the piece to the masterCutPattern and persist it in the recipeResults
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestAddPiece()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		' Passing True inserts two boards sharing one stack ID before item 2, so board 1 stays
		' first and is still level 0.
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(rrc))), True)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		' Board 1 was built with a single cut piece. This count is taken after Build, so it
		' reflects whatever the model has persisted into that board.
		Dim numberOfPersistedPiecesBeforeInsert As Integer = CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length

		' The PieceID comes from getNextProdIx, one above every ProdIx currently on the recipe
		' results, so it differs from every cut piece there.
		Dim newPieceToInsert As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		newPieceToInsert.Length = 200
		newPieceToInsert.PieceID = getNextProdIx(prs.RecipeResultsCollection)

		Dim pieceIDOfPieceAddedIn As Integer = newPieceToInsert.PieceID
		Dim prodIXOfPieceToInsertBefore As Integer
		' CutPieces is a 0-based array, so CutPieces(1) is the second piece on board 1.
		' InsertPiece takes the level index, the ProdIx of the piece to insert before, and the new
		' piece.
		prodIXOfPieceToInsertBefore = DirectCast(prs.RecipeResultsCollection.Item(1), RecipeResults).CutPieces(1).ProdIx
		CutPattern = masterCutModel.InsertPiece(0, prodIXOfPieceToInsertBefore, newPieceToInsert)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		' A level is expected to hold two pieces more than its recipe result's persisted cut
		' pieces, so every insert must grow both counts by one.
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CutPattern.Level(0).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(0).Piece(1).PieceID)


		'Add another
		newPieceToInsert.PieceID = getNextProdIx(prs.RecipeResultsCollection)
		pieceIDOfPieceAddedIn = newPieceToInsert.PieceID

		prodIXOfPieceToInsertBefore = DirectCast(prs.RecipeResultsCollection.Item(1), RecipeResults).CutPieces(2).ProdIx
		numberOfPersistedPiecesBeforeInsert = CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length
		CutPattern = masterCutModel.InsertPiece(0, prodIXOfPieceToInsertBefore, newPieceToInsert)

		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CutPattern.Level(0).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(0).Piece(2).PieceID)
	End Sub

       ''' <summary>
       ''' Test we can add unoptimized pieces
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestAddUnoptpiece()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(rrc))), True)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern
		TestStructure()

		' Taken after Build, so it includes the unoptimized board that addUnoptimizedPiece
		' appended.
		Dim numUnoptimizedPresitedPiecesBeforeInsert As Integer = getNumberOfUnoptimizedPresitedPieces_forRecipeResultsCollection(prs.RecipeResultsCollection)
		Dim newPiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		newPiece.PieceID = getNextProdIx(prs.RecipeResultsCollection)
		newPiece.Length = 300

		Dim pieceIDOfPieceAddedIn As Integer = newPiece.PieceID

		' Level -1 with ProdIx -1 inserts a piece onto no board. The assert expects it to show up
		' in the pattern as one more Unoptimized piece.
		CutPattern = masterCutModel.InsertPiece(-1, -1, newPiece)
		Assert.AreEqual(numUnoptimizedPresitedPiecesBeforeInsert + 1, countPiecesOfType_inMasterCutPiecesPattern(CutPattern, PieceRectangleModel.CutPieceType.Unoptimized))
	End Sub

       ''' <summary>
       ''' test that the structure is correct when stacks are involved with optimized and unoptimized cutpieces
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestAddingWithStacks()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		' Stack IDs run 1 to 7 over the six boards and the unoptimized board, and the two extra
		' boards share ID 8. After the next call the collection holds board 1, the two ID 8
		' boards, board 2, three ID 20 boards, then boards 3 to 6 and the unoptimized board:
		' twelve items.
		rrc = AddStackIDs(putDropsInRecipeResults(addUnoptimizedPiece(rrc)), True)
		rrc = addThreeStackedBoardsInRecipeResults(rrc)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)

		Dim newPieceToInsert As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		newPieceToInsert.PieceID = getNextProdIx(prs.RecipeResultsCollection)
		newPieceToInsert.Length = 300

		Dim pieceIDOfPieceAddedIn As Integer = newPieceToInsert.PieceID
		Dim prodIXOfPieceToInsertBefore As Integer
		' Item 4 is board 2. It is expected on level 2 because the two ID 8 boards share level 1.
		prodIXOfPieceToInsertBefore = DirectCast(prs.RecipeResultsCollection(4), RecipeResults).CutPieces(1).ProdIx
		Dim numberOfPersistedPiecesBeforeInsert As Integer = CType(prs.RecipeResultsCollection(4), RecipeResults).PersistedCutPieces.Length

		CutPattern = masterCutModel.InsertPiece(2, prodIXOfPieceToInsertBefore, newPieceToInsert)

		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection(4), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CutPattern.Level(2).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(2).Piece(1).PieceID)

		' again
		newPieceToInsert.PieceID = getNextProdIx(prs.RecipeResultsCollection)
		pieceIDOfPieceAddedIn = newPieceToInsert.PieceID

		' Item 8 is board 3. The three ID 20 boards share level 3, so board 3 is expected on level
		' 4, and inserting before its CutPieces(3) puts the new piece at position 3.
		numberOfPersistedPiecesBeforeInsert = CType(prs.RecipeResultsCollection(8), RecipeResults).PersistedCutPieces.Length
		prodIXOfPieceToInsertBefore = DirectCast(prs.RecipeResultsCollection(8), RecipeResults).CutPieces(3).ProdIx

           CutPattern = masterCutModel.InsertPiece(4, prodIXOfPieceToInsertBefore, newPieceToInsert)

		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection(8), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CutPattern.Level(4).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(4).Piece(3).PieceID)

		TestStructure()
	End Sub

       ''' <summary>
       '''  Test we can remove opitimized pieces
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestRemovePiece()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(rrc))), False)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Dim numberOfPersistedPiecesBeforeInsert As Integer = CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length

		Dim newPieceToInsert As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		newPieceToInsert.Length = 200
		newPieceToInsert.PieceID = getNextProdIx(prs.RecipeResultsCollection)

		Dim pieceIDOfPieceAddedIn As Integer = newPieceToInsert.PieceID
		Dim prodIXOfPieceToInsertBefore As Integer
		prodIXOfPieceToInsertBefore = DirectCast(prs.RecipeResultsCollection.Item(1), RecipeResults).CutPieces(1).ProdIx
		CutPattern = masterCutModel.InsertPiece(0, prodIXOfPieceToInsertBefore, newPieceToInsert)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CutPattern.Level(0).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(0).Piece(1).PieceID)

		' RemovePiece is given the same object that was inserted. Board 1's persisted pieces must
		' return to the count taken before the insert.
		masterCutModel.RemovePiece(newPieceToInsert)

		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		' One is board 1's single original cut piece, so the removal must leave no trace of the
		' inserted piece.
		Assert.AreEqual(1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
	End Sub

       ''' <summary>
       ''' Test that we can remove unoptmized pieces
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestRemoveUnoptmizedPiece()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(rrc))), False)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Dim numPersistedPiecesBeforeInsert As Integer = CType(prs.RecipeResultsCollection(1), RecipeResults).PersistedCutPieces.Length

		Dim newPieceToInsert As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		newPieceToInsert.Length = 200
		newPieceToInsert.PieceID = getNextProdIx(prs.RecipeResultsCollection)

		Dim pieceIDOfPieceAddedIn As Integer = newPieceToInsert.PieceID
		Dim prodIXOfPieceToInsertBefore As Integer
		prodIXOfPieceToInsertBefore = DirectCast(prs.RecipeResultsCollection.Item(1), RecipeResults).CutPieces(1).ProdIx
		CutPattern = masterCutModel.InsertPiece(0, prodIXOfPieceToInsertBefore, newPieceToInsert)
		Assert.AreEqual(numPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(numPersistedPiecesBeforeInsert + 1, CutPattern.Level(0).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(0).Piece(1).PieceID)

		masterCutModel.RemovePiece(newPieceToInsert)

		Assert.AreEqual(numPersistedPiecesBeforeInsert, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)

		'try to put one in
		Dim numUnoptimizedPresitedPiecesBeforeInsert As Integer = getNumberOfUnoptimizedPresitedPieces_forRecipeResultsCollection(prs.RecipeResultsCollection)
		newPieceToInsert = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		newPieceToInsert.PieceID = getNextProdIx(prs.RecipeResultsCollection)
		newPieceToInsert.Length = 300

		pieceIDOfPieceAddedIn = newPieceToInsert.PieceID

		' Level -1 with ProdIx 0 is expected to behave like -1, -1 in TestAddUnoptpiece and add
		' one Unoptimized piece.
		CutPattern = masterCutModel.InsertPiece(-1, 0, newPieceToInsert)
		Assert.AreEqual(numUnoptimizedPresitedPiecesBeforeInsert + 1, countPiecesOfType_inMasterCutPiecesPattern(CType(CutPattern, MasterCutPiecePattern), PieceRectangleModel.CutPieceType.Unoptimized))

		'remove the piece added
		Dim recipeResultsCount As Integer = prs.RecipeResultsCollection.Count
		' The unoptimized piece is expected to take its whole recipe result with it, so the
		' collection shrinks by exactly one.
		masterCutModel.RemovePiece(newPieceToInsert)

		Assert.AreEqual(recipeResultsCount - 1, prs.RecipeResultsCollection.Count)
	End Sub

       ''' <summary>
       ''' Test that the recipe results is removed when we take out the unoptimized piece on the paanel
       ''' </summary>
       ''' <remarks></remarks>
       <Test()> Public Sub TestRemoveUnoptmizedPieceWithHighVariance()
		' Written before any recipe results are built, so every Variance the helpers read in this
		' test is 100. The steps and expectations below match TestRemoveUnoptmizedPiece.
		ChangeConfigValue("MathVariance", "100")

		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(rrc))), False)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Dim numberOfPersistedPiecesBeforeInsert As Integer = CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length

		Dim newPieceToInsert As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		newPieceToInsert.Length = 200
		newPieceToInsert.PieceID = getNextProdIx(prs.RecipeResultsCollection)

		Dim pieceIDOfPieceAddedIn As Integer = newPieceToInsert.PieceID
		Dim prodIXOfPieceToInsertBefore As Integer
		prodIXOfPieceToInsertBefore = DirectCast(prs.RecipeResultsCollection.Item(1), RecipeResults).CutPieces(1).ProdIx
		CutPattern = masterCutModel.InsertPiece(0, prodIXOfPieceToInsertBefore, newPieceToInsert)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CutPattern.Level(0).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(0).Piece(1).PieceID)

		masterCutModel.RemovePiece(newPieceToInsert)

		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)

		'try to put one in
		Dim numUnoptimizedPresitedPiecesBeforeInsert As Integer = getNumberOfUnoptimizedPresitedPieces_forRecipeResultsCollection(prs.RecipeResultsCollection)
		newPieceToInsert = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		newPieceToInsert.PieceID = getNextProdIx(prs.RecipeResultsCollection)
		newPieceToInsert.Length = 300

		pieceIDOfPieceAddedIn = newPieceToInsert.PieceID

		CutPattern = masterCutModel.InsertPiece(-1, 0, newPieceToInsert)
		Assert.AreEqual(numUnoptimizedPresitedPiecesBeforeInsert + 1, countPiecesOfType_inMasterCutPiecesPattern(CType(CutPattern, MasterCutPiecePattern), PieceRectangleModel.CutPieceType.Unoptimized))

		'remove the piece added
		Dim recipeResultsCount As Integer = prs.RecipeResultsCollection.Count
		masterCutModel.RemovePiece(newPieceToInsert)

		Assert.AreEqual(recipeResultsCount - 1, prs.RecipeResultsCollection.Count)
	End Sub

       ''' <summary>
       ''' Now the big test
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestRemoveAndAdd()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(rrc))), False)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Dim numberOfPersistedPiecesBeforeInsert As Integer
		numberOfPersistedPiecesBeforeInsert = CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length

		Dim middlePiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		middlePiece.Length = 200
		middlePiece.PieceID = getNextProdIx(prs.RecipeResultsCollection)

		Dim pieceIDOfPieceAddedIn As Integer = middlePiece.PieceID
		Dim prodIXOfPieceToInsertBefore As Integer
		prodIXOfPieceToInsertBefore = DirectCast(prs.RecipeResultsCollection.Item(1), RecipeResults).CutPieces(1).ProdIx
		CutPattern = masterCutModel.InsertPiece(0, prodIXOfPieceToInsertBefore, middlePiece)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CutPattern.Level(0).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(0).Piece(1).PieceID)

		masterCutModel.RemovePiece(middlePiece)

		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)

		'try to put one in
		Dim numUnoptimizedPresitedPiecesBeforeInsert As Integer = getNumberOfUnoptimizedPresitedPieces_forRecipeResultsCollection(prs.RecipeResultsCollection)
		middlePiece = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		middlePiece.PieceID = getNextProdIx(prs.RecipeResultsCollection)
		middlePiece.Length = 300
		pieceIDOfPieceAddedIn = middlePiece.PieceID

		CutPattern = masterCutModel.InsertPiece(-1, 0, middlePiece)
		Assert.AreEqual(numUnoptimizedPresitedPiecesBeforeInsert + 1, countPiecesOfType_inMasterCutPiecesPattern(CType(CutPattern, MasterCutPiecePattern), PieceRectangleModel.CutPieceType.Unoptimized))

		' Captured while middlePiece sits unoptimized off board 1, so it names the second piece of
		' board 1 without middlePiece. The later inserts all go before this ProdIx.
		prodIXOfPieceToInsertBefore = DirectCast(prs.RecipeResultsCollection.Item(1), RecipeResults).CutPieces(1).ProdIx

		'remove the piece added
		Dim recipeResultsCount As Integer = prs.RecipeResultsCollection.Count
		masterCutModel.RemovePiece(middlePiece)
		Assert.AreEqual(recipeResultsCount - 1, prs.RecipeResultsCollection.Count)

		' The piece that was unoptimized and then removed goes back onto level 0 and is expected
		' at position 1 again, with the persisted count restored to one more than at the start.
		CutPattern = masterCutModel.InsertPiece(0, prodIXOfPieceToInsertBefore, middlePiece)

		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CutPattern.Level(0).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(0).Piece(1).PieceID)

		'Add another
		numberOfPersistedPiecesBeforeInsert = CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length
		Dim secondMiddlePiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.CutPiece)
		secondMiddlePiece.Length = 200
		secondMiddlePiece.PieceID = getNextProdIx(prs.RecipeResultsCollection)

		pieceIDOfPieceAddedIn = secondMiddlePiece.PieceID
		' Inserted before the same ProdIx, which middlePiece pushed to position 2, so
		' secondMiddlePiece is expected at position 2, between middlePiece and that piece.
		CutPattern = masterCutModel.InsertPiece(0, prodIXOfPieceToInsertBefore, secondMiddlePiece)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CType(prs.RecipeResultsCollection.Item(1), RecipeResults).PersistedCutPieces.Length)
		Assert.AreEqual(numberOfPersistedPiecesBeforeInsert + 1, CutPattern.Level(0).PieceCount - 2)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(0).Piece(2).PieceID)

		' Removing middlePiece and inserting it before the same ProdIx places it directly before
		' that piece, which now follows secondMiddlePiece. The order flips: secondMiddlePiece at 1
		' and middlePiece at 2.
		masterCutModel.RemovePiece(middlePiece)

		CutPattern = masterCutModel.InsertPiece(0, prodIXOfPieceToInsertBefore, middlePiece)
		Assert.AreEqual(pieceIDOfPieceAddedIn, CutPattern.Level(0).Piece(1).PieceID)
		Assert.AreEqual(middlePiece.PieceID, CutPattern.Level(0).Piece(2).PieceID)
	End Sub

       ''' <summary>
       ''' Test that inventory is added to the collection and to the prs
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestAddInventory()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(rrc))), False)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		' Product backing the inventory board. Both InsertInventory calls below reuse the same
		' invPiece and product.
		Dim p As Product = Product.GetInstance
		p.Location = "Drops"
		p.DecimalLength = 5000
		p.ProductID = 100
		p.ProductItemID = 100
		p.ProductQty = 30

		Dim invPiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.Inventory)
		invPiece.PieceID = -99
		invPiece.Length = p.DecimalLength
		invPiece.Product = p

		Dim displayCollectionCount As Integer = prs.InvProductCollection.Count
		Dim rrCount As Integer = prs.RecipeResultsCollection.Count

		' First insert: the inventory products so far all have location Infeed. The test expects
		' InvProductCollection and the recipe results each to grow by one, and level 0 to begin
		' with the inventory piece.
		CutPattern = masterCutModel.InsertInventory(0, invPiece)
		Assert.AreEqual(displayCollectionCount + 1, prs.InvProductCollection.Count)
		Assert.AreEqual(rrCount + 1, prs.RecipeResultsCollection.Count)

		Assert.AreEqual(DirectCast(CutPattern.Level(0).Piece(0), PieceRectangleModel).PieceType, PieceRectangleModel.CutPieceType.Inventory)

		'try another
		displayCollectionCount = prs.InvProductCollection.Count
		rrCount = prs.RecipeResultsCollection.Count

		' Inserting the same product again at level 3 must leave InvProductCollection the same
		' size while still adding a recipe result, so the existing product entry is expected to be
		' reused.
		CutPattern = masterCutModel.InsertInventory(3, invPiece)
		Assert.AreEqual(displayCollectionCount, prs.InvProductCollection.Count)
		Assert.AreEqual(rrCount + 1, prs.RecipeResultsCollection.Count)
		Assert.AreEqual(DirectCast(CutPattern.Level(3).Piece(0), PieceRectangleModel).PieceType, PieceRectangleModel.CutPieceType.Inventory)
	End Sub

       ''' <summary>
       ''' Test that we can add unoptimized pieces to an inventory even if math variance is set WAAAAAAAAAAAAAAAAAAAAAA high
       ''' </summary>
       ''' <remarks></remarks>
       <Test()> Public Sub TestAddUnoptimizedPiecesToInventoryWithHighMathVariance()
		ChangeConfigValue("MathVariance", "100")
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		' No stack IDs, drops or blocking panels are added by the test here. The two unoptimized
		' boards are appended as items 7 and 8.
		rrc = addUnoptimizedPiece(rrc)
		rrc = addUnoptimizedPiece(rrc)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Dim p As Product = Product.GetInstance
		p.Location = "Drops"
		p.DecimalLength = 920
		p.ProductID = 100
		p.ProductItemID = 100
		p.ProductQty = 30

		Dim invPiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.Inventory)
		invPiece.PieceID = -99
		invPiece.Length = p.DecimalLength
		invPiece.Product = p

		Dim displayCollectionCount As Integer = prs.InvProductCollection.Count
		Dim rrCount As Integer = prs.RecipeResultsCollection.Count

		CutPattern = masterCutModel.InsertInventory(0, invPiece)
		Assert.AreEqual(displayCollectionCount + 1, prs.InvProductCollection.Count)
		Assert.AreEqual(rrCount + 1, prs.RecipeResultsCollection.Count)

		Assert.AreEqual(DirectCast(CutPattern.Level(0).Piece(0), PieceRectangleModel).PieceType, PieceRectangleModel.CutPieceType.Inventory)

		' Measured after the inventory insert, so each later step is checked against the
		' collection that already holds the inventory board's recipe result.
		Dim rrcCount As Integer = prs.RecipeResultsCollection.Count
		' The last level is expected to hold an unoptimized board. Its first piece is removed and
		' then inserted onto level 0, where the inventory board now sits.
		Dim invpr As PieceRectangleModel = CType(CutPattern.Level(CutPattern.LevelCount - 1).Piece(0), PieceRectangleModel)
		masterCutModel.RemovePiece(invpr)
		CutPattern = masterCutModel.InsertPiece(0, 0, invpr)
		' Moving the unoptimized piece onto the board is expected to delete its own recipe result,
		' so the count falls by one.
		Assert.AreEqual(rrcCount - 1, prs.RecipeResultsCollection.Count)

		invpr = CType(CutPattern.Level(CutPattern.LevelCount - 1).Piece(0), PieceRectangleModel)
		masterCutModel.RemovePiece(invpr)
		' The second move uses ProdIx -1 instead of 0. After both moves the count must be rrcCount
		' - 2 and no Unoptimized piece may remain in the pattern.
		CutPattern = masterCutModel.InsertPiece(0, -1, invpr)
		Assert.AreEqual(rrcCount - 2, prs.RecipeResultsCollection.Count)
		Assert.AreEqual(0, countPiecesOfType_inMasterCutPiecesPattern(CType(CutPattern, MasterCutPiecePattern), PieceRectangleModel.CutPieceType.Unoptimized))
	End Sub

       ''' <summary>
       ''' Test  that inventory can get added to the structure when there are stacks in the recipeResults
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestAddInventory_WithStackingAndUnOptimizedPieces()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(rrc)), False)
		rrc = addThreeStackedBoardsInRecipeResults(rrc)
		rrc = addUnoptimizedPiece(rrc)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		' The count is 6 boards + 3 stacked + 1 unoptimized + 4 prepulled = 14, minus the two ID
		' 20 boards that follow another ID 20 board, giving 12.
		Assert.AreEqual(12, CutPattern.LevelCount, "There should only be 12 levels because of the stack")

		Dim p As Product = Product.GetInstance
		p.Location = "Drops"
		p.DecimalLength = 5000
		p.ProductID = 100
		p.ProductItemID = 100
		p.ProductQty = 30

		Dim invPiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.Inventory)
		invPiece.PieceID = -99
		invPiece.Length = p.DecimalLength
		invPiece.Product = p

		' The test requests level 9 and expects the inventory board to appear at level 7.
		CutPattern = masterCutModel.InsertInventory(9, invPiece)
		Dim secondToThirdFromLast As PieceRectangleModel = CType(CutPattern.Level(7).Piece(0), PieceRectangleModel)
		Assert.IsTrue(secondToThirdFromLast.PieceType.Equals(PieceRectangleModel.CutPieceType.Inventory), "The inventory board should of been added as the second to the last board")

	End Sub

       ''' <summary>
       ''' Test that the index of the invPiece is persited in it
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub TestGetProduct()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(addUnoptimizedPiece(rrc))), False)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Dim p As Product = Product.GetInstance
		p.Location = "Drops"
		p.DecimalLength = 5000
		p.ProductID = 100
		p.ProductItemID = 100
		p.ProductQty = 30

		Dim invPiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.Inventory)
		invPiece.PieceID = -99
		invPiece.Length = p.DecimalLength
		invPiece.Product = p

		Dim displayCollectionCount As Integer = prs.InvProductCollection.Count
		Dim rrCount As Integer = prs.RecipeResultsCollection.Count

		CutPattern = masterCutModel.InsertInventory(0, invPiece)
		Assert.AreEqual(displayCollectionCount + 1, prs.InvProductCollection.Count)
		Assert.AreEqual(rrCount + 1, prs.RecipeResultsCollection.Count)

		Assert.AreEqual(DirectCast(CutPattern.Level(0).Piece(0), PieceRectangleModel).PieceType, PieceRectangleModel.CutPieceType.Inventory)

		' GetProduct is expected to return the product placed on the inventory piece, compared
		' here only on Location and DecimalLength.
		Dim retrievedProduct As Product = masterCutModel.GetProduct(CType(CutPattern.Level(0).Piece(0), PieceRectangleModel))

		Assert.IsTrue(retrievedProduct.Location.Equals(p.Location))
		Assert.IsTrue(retrievedProduct.DecimalLength.Equals(p.DecimalLength))
	End Sub

       ''' <summary>
       ''' Get the product when there are stacks
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub GetProductWithStacking()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		' Without the unoptimized board this gives 6 + 3 + 4 - 2 = 11 levels before the inventory
		' insert.
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(rrc)), False)
		rrc = addThreeStackedBoardsInRecipeResults(rrc)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Dim p As Product = Product.GetInstance
		p.Location = "Drop"
		p.DecimalLength = 5000
		p.ProductID = 100
		p.ProductItemID = 100
		p.ProductQty = 30

		Dim invPiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.Inventory)
		invPiece.PieceID = -99
		invPiece.Length = p.DecimalLength
		invPiece.Product = p

		Dim displayCollectionCount As Integer = prs.InvProductCollection.Count
		Dim rrCount As Integer = prs.RecipeResultsCollection.Count

		CutPattern = masterCutModel.InsertInventory(7, invPiece)
		Assert.AreEqual(displayCollectionCount + 1, prs.InvProductCollection.Count)
		Assert.AreEqual(rrCount + 1, prs.RecipeResultsCollection.Count)

		Assert.AreEqual(DirectCast(CutPattern.Level(7).Piece(0), PieceRectangleModel).PieceType, PieceRectangleModel.CutPieceType.Inventory)

		' With stacked boards earlier in the collection, the product must still come from the
		' piece on level 7 and not from a board offset by the stack.
		Dim retrievedProduct As Product = masterCutModel.GetProduct(CType(CutPattern.Level(7).Piece(0), PieceRectangleModel))

		Assert.IsTrue(retrievedProduct.Location.Equals(p.Location), "It got the wrong product when stacking")
		Assert.IsTrue(retrievedProduct.DecimalLength.Equals(p.DecimalLength), "It got the wrong product when stacking")
	End Sub

       ''' <summary>
       ''' Test we can add inventory to only a prepull configuration
       ''' </summary>
       ''' <remarks></remarks>
	<Test()> Public Sub AddInventoryToAPatternWithOnlyPrePull()
		' The overload without arguments gives all four prepulled pieces ProdIx 1. With no recipe
		' results, the test expects them on a single level.
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection
		prs.PrepullCollection = prepullCollection
		prs.RecipeResultsCollection = Nothing
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Assert.AreEqual(1, CutPattern.LevelCount, "There should only be 1 level")

		Dim p As Product = Product.GetInstance
		p.Location = "Drops"
		p.DecimalLength = 5000
		p.ProductID = 100
		p.ProductItemID = 100
		p.ProductQty = 30

		Dim invPiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.Inventory)
		invPiece.PieceID = -99
		invPiece.Length = p.DecimalLength
		invPiece.Product = p

		CutPattern = masterCutModel.InsertInventory(0, invPiece)

		Dim invp As PieceRectangleModel = CType(CutPattern.Level(0).Piece(0), PieceRectangleModel)
		Assert.IsTrue(invp.PieceType.Equals(PieceRectangleModel.CutPieceType.Inventory), "The inventory board should of been added as the first board")
		' The inventory insert is expected to add exactly one level, before the prepull level.
		Assert.AreEqual(2, CutPattern.LevelCount, "There should only be 2 levels")

	End Sub

       ''' <summary>
       '''  Test that pre pull and stacking with no cutpieces has the right structure
       ''' </summary>
       ''' <remarks></remarks>
       <Test()> Public Sub PrepullAndStackingOnly()
		Dim rrc As Collection = createRecipeResultsCollection()
		Dim prepullCollection As PrepulledPieceCollection = createPrePullCollection(rrc)
		' Same layout as GetProductWithStacking: 6 boards + 3 stacked + 4 prepulled - 2 under the
		' stack = 11 levels.
		rrc = AddStackIDs(putDropsInRecipeResults(addInBlockingPanles(rrc)), False)
		rrc = addThreeStackedBoardsInRecipeResults(rrc)

		prs.RecipeResultsCollection = rrc
		prs.PrepullCollection = prepullCollection
		masterCutModel = TestMasterCutPatternModel.GetInstance.Build(prs)
		CutPattern = masterCutModel.GetCutPiecePattern

		Dim p As Product = Product.GetInstance
		p.Location = "Drops"
		p.DecimalLength = 5000
		p.ProductID = 100
		p.ProductItemID = 100
		p.ProductQty = 30

		Dim invPiece As PieceRectangleModel = PieceRectangleFactory.GetInstance.BuildPieceRectangle(PieceRectangleModel.CutPieceType.Inventory)
		invPiece.PieceID = -99
		invPiece.Length = p.DecimalLength
		invPiece.Product = p

		CutPattern = masterCutModel.InsertInventory(10, invPiece)

		' Level count 11 plus the inventory board gives 12.
		Assert.AreEqual(12, CutPattern.LevelCount, "the cutpattern should have 12 levels")

	End Sub

	#End Region

	#Region "Helpers for testing structure"
	' To test structure 
	' Assert that LevelCount == recipeResultsCollection.Count + prepullCollection.Count - boards under stacks
	' Assert that number of CutPieces = total cutPiecesInTheRecipeResults
	' Assert that dropCount = dropcount of recipeResults
	' Assert that BlockingPanel Count =  blocking panels in recipe results
	' Assert that Unoptimized = total unoptimized pieces in the recipe results
	Private Sub TestStructure()
           ' Every recipe result and every prepulled piece is counted as a level before boards
           ' under stacks are taken off. For example, 9 recipe results with two boards sharing ID
           ' 8 and 4 prepulled pieces give 9 + 4 - 1 = 12.
           Dim totalLevels As Integer = prs.RecipeResultsCollection.Count + prs.PrepullCollection.PrepulledPieceCount
		totalLevels = totalLevels - numberOfBoardsUnderStacks(prs.RecipeResultsCollection)

		Assert.AreEqual(totalLevels, CutPattern.LevelCount)

		' test count and contents of each level piece type by piece type

		' cutpieces
		Dim numberOfOptimizedCutPiecesInRecipeResults As Integer = getNumberOfOptimizedPresitedPieces_forRecipeResultsCollection(prs.RecipeResultsCollection)
		Dim numberOfCutPiecesInPattern As Integer = countPiecesOfType_inMasterCutPiecesPattern(CType(CutPattern, MasterCutPiecePattern), PieceRectangleModel.CutPieceType.CutPiece)
		' Only the first board of a run of equal stack IDs shows its pieces in the pattern, so the
		' persisted pieces of the following boards are subtracted.
		Assert.AreEqual(numberOfCutPiecesInPattern, numberOfOptimizedCutPiecesInRecipeResults - stackedOptimizedCutPieceCount(prs.RecipeResultsCollection))

		' drops
		Dim dropCount_recipeResults As Integer = getDropCount_forRecipeResults(prs.RecipeResultsCollection)
		Dim numDropsInPattern As Integer = countPiecesOfType_inMasterCutPiecesPattern(CType(CutPattern, MasterCutPiecePattern), PieceRectangleModel.CutPieceType.Drops)
		' Drops on boards that follow another board with the same stack ID are subtracted,
		' matching the boards that show no pieces of their own.
		Assert.AreEqual((dropCount_recipeResults - dropsInStacks(prs.RecipeResultsCollection)), numDropsInPattern)

		' blocking panels
		Dim numBlockingPanels_recipeResults As Integer = getBlockingPanelCount_forRecipeResults(prs.RecipeResultsCollection)
		Dim numBlockingPanelsInPattern As Integer = countPiecesOfType_inMasterCutPiecesPattern(CType(CutPattern, MasterCutPiecePattern), PieceRectangleModel.CutPieceType.BlockingPanel)
		' Blocking panels get no stack discount. The panel loop only touches items 2 to Count - 2,
		' which includes stacked boards inserted there.
		Assert.AreEqual(numBlockingPanels_recipeResults, numBlockingPanelsInPattern)

		'unoptimized
		Dim numberOfUnoptimizedPieces_recipeResults As Integer = getNumberOfUnoptimizedPresitedPieces_forRecipeResultsCollection(prs.RecipeResultsCollection)
		Dim numUnoptimizedpiecesInPattern As Integer = countPiecesOfType_inMasterCutPiecesPattern(CType(CutPattern, MasterCutPiecePattern), PieceRectangleModel.CutPieceType.Unoptimized)
		Assert.AreEqual(numberOfUnoptimizedPieces_recipeResults, numUnoptimizedpiecesInPattern)
       End Sub

	' create a collection of six recipe results, the nth with n cut pieces
	Private Function createRecipeResultsCollection() As Collection
		' Board n gets ProdLen 1000 + n * 200, from 1200 up to 2200. Each length is distinct, so
		' each board registers its own inventory product.
		Dim rrc As New Collection
		For i As Integer = 1 To 6
			rrc.Add(createRecipeResults(i))
		Next
		Return rrc
	End Function

	''' <summary>
	''' The four pieces are 1200 long at Infeed, with ProductID 0 to 3. Their products are not added
	''' to InvProductCollection.
	''' </summary>
	Private Function createPrePullCollection(ByVal rrc As Collection) As PrepulledPieceCollection
		Dim ppc As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance
		For i As Integer = 0 To 3
			Dim pp As New PrepulledPiece
			pp.Product = Product.GetInstance
			pp.Product.DecimalLength = 1200
			pp.Product.Location = "Infeed"
			pp.Product.ProductID = i
			' ProdIx values are consecutive, starting one above the highest cut piece ProdIx in
			' rrc. For example, if that maximum is 6, they get 7, 8, 9 and 10.
			pp.ProdIx = getNextProdIx(rrc) + i
			ppc.AddPrepulledPiece(pp)
		Next
		Return ppc
	End Function

	''' <summary>
	''' Used when there are no recipe results to number from.
	''' </summary>
	Private Function createPrePullCollection() As PrepulledPieceCollection
		Dim ppc As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance
		For i As Integer = 0 To 3
			Dim pp As New PrepulledPiece
			pp.Product = Product.GetInstance
			pp.Product.DecimalLength = 1200
			pp.Product.Location = "Infeed"
			pp.Product.ProductID = i
			' Every piece shares ProdIx 1, which is the only difference from the overload above.
			pp.ProdIx = 1
			ppc.AddPrepulledPiece(pp)
		Next
		Return ppc
	End Function

	Private Function createRecipeResults(ByVal numCutPieces As Integer) As RecipeResults
		Dim rr As RecipeResults = RecipeResults.GetInstance
		' Stays -1 until the board's product is registered at the end of this function.
		rr.InvIx = -1
           ' Three cut pieces give 1000 + 3 * 200 = 1600.
           rr.ProdLen = 1000 + numCutPieces * 200
           For lengthCounter As Integer = 1 To numCutPieces
               rr.AddCutPiece(lengthCounter, lengthCounter * 100)
           Next

		Dim initialOffcut As Double = 0
		Try
			' The offcut is read in millimeters and converted to the recipe unit. Any failure is
			' swallowed and leaves the offcut at 0.
			Dim iOffcode As String = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.InitialOffcut.Description).Value
			initialOffcut = UnitConversion.GetInstance.Convert(CType(iOffcode, Double), UOM.millimeter.Description.ToString, RecipeBase.RECIPE_UOM.ToString)
		Catch ex As Exception

		End Try

		rr.InitialOffcut = initialOffcut


		Dim totalKerf As Double = 0
		' A board with no cut pieces has no kerf; otherwise each gap between pieces takes one
		' kerf.
		If rr.CutPieces.Length > 0 Then
			Try
				Dim sawKerf As String = SawFileConfigs.GetInstance.GetCurrentSawKerf.Value
				totalKerf = UnitConversion.GetInstance.Convert(CType(sawKerf, Double), UOM.millimeter.Description.ToString, RecipeBase.RECIPE_UOM.ToString)
			Catch ex As Exception

			End Try

			' Five pieces need four cuts between them, so TotalKerf is four times the converted
			' saw kerf.
			rr.TotalKerf = totalKerf * (rr.CutPieces.Length - 1)
		Else
			rr.TotalKerf = 0
		End If

		rr.ComboLen = 0
		For Each cp As RecipeResults.CutPiece In rr.CutPieces
			rr.ComboLen += cp.Length
		Next
		' CalcDrop is given the kerf of a single cut, not TotalKerf.
		rr.CalcDrop(totalKerf)
		rr.Optimized = True

		rr.Variance = Convert.ToDouble(ConfigValueFacade.GetInstance.GetConfigValue("MathVariance").Value)
		rr.Score = -1
		' Called after ComboLen, the drop and Variance are set. The persisted cut pieces that the
		' count helpers read come from this and later persist calls.
		rr.PersistPattern()
		' Boards of equal ProdLen share one inventory product and lower its quantity each time it
		' is reused.
		rr.InvIx = addProductToInventoyCollection(rr.ProdLen, "Infeed")

		Return rr
	End Function

       ''' <summary>
       ''' when you do this, CutPiece is calculated
       ''' </summary>
       ''' <param name="rrc"></param>
       ''' <returns>Adds an unoptimized piece to the end of the passed recipe result collection
       ''' </returns>
	Private Function addUnoptimizedPiece(ByVal rrc As Collection) As Collection
		Dim rr As RecipeResults = RecipeResults.GetInstance
		' The ProdIx is one above every cut piece in rrc. The new board gets no StackID here, so
		' when it is appended after AddStackIDs it keeps whatever StackID a new RecipeResults
		' starts with.
		rr.CreateNotOptimizedPiece(getNextProdIx(rrc), 500)
		rr.Variance = Convert.ToDouble(ConfigValueFacade.GetInstance.GetConfigValue("MathVariance").Value)
		' Variance must be set before PersistPattern, matching the order in createRecipeResults.
		rr.PersistPattern()

		rrc.Add(rr)
		Return rrc
	End Function

       ''' <summary>
       ''' Fills the room left on the inner boards with blocking panels
       ''' </summary>
       ''' <param name="rrc"></param>
       ''' <returns></returns>
	Private Function addInBlockingPanles(ByVal rrc As Collection) As Collection
		' Each panel is 45 long. ProdIx values for panels start one above the collection's highest
		' cut piece ProdIx and rise by one per panel across all boards.
		Dim blockingPanleLength As Double = 45
		Dim nextBlockingPanelProdIx As Integer = getNextProdIx(rrc)
		' With six boards this visits items 2 to 4; with seven it visits items 2 to 5. The first
		' board and the last two are never filled.
		For rrIx As Integer = 2 To (rrc.Count - 2)
               Dim rr As RecipeResults = CType(rrc.Item(rrIx), RecipeResults)
               Dim roomLeft As Integer = CInt(rr.ProdLen - rr.ComboLen)
               rr.BlockingPanelNumber = 0
               Dim bpCount As Integer = 0
               ' roomLeft is recomputed after every insert, so the loop ends only when the board
               ' has at most 45 left. For example, if each panel adds 45 to ComboLen, 100 left
               ' becomes 55 and then 10, giving two panels.
               While roomLeft > blockingPanleLength
                   rr.InsertPiece(nextBlockingPanelProdIx, blockingPanleLength, 0)
                   nextBlockingPanelProdIx += 1
                   bpCount += 1
                   'deal with the drops
                   rr.Elrotix = False
                   ' Each inserted panel clears the drop flag, so a filled board is never counted
                   ' as having a drop.
                   rr.Variance = Convert.ToDouble(ConfigValueFacade.GetInstance.GetConfigValue("MathVariance").Value)
                   roomLeft = CInt(rr.ProdLen - rr.ComboLen)
               End While
               ' BlockingPanelNumber is 0 during the loop and holds the final count afterwards.
               ' getBlockingPanelCount_forRecipeResults sums this value.
               rr.BlockingPanelNumber = bpCount
           Next
		Return rrc
	End Function

	' puts a drop on each board of the recipe results that has more than 200 left
	Private Function putDropsInRecipeResults(ByVal rrc As Collection) As Collection
		' One counter serves the whole collection, so each drop gets a distinct ProdIx above every
		' existing cut piece.
		Dim nextProdix As Integer = getNextProdIx(rrc)
		Dim holder As New Collection
		For Each rr As RecipeResults In rrc
			If (rr.ProdLen - rr.ComboLen) > 200 Then
                   ' The board's offcut and kerf are replaced with 0.2 so that CalcDrop produces
                   ' the DropLen inserted next.
                   rr.InitialOffcut = 0.2
                   rr.TotalKerf = 0.2 * rr.CutPieces.Length
                   rr.CalcDrop(0.2)
                   rr.InsertPiece(nextProdix, rr.DropLen, 0)
                   rr.Variance = Convert.ToDouble(ConfigValueFacade.GetInstance.GetConfigValue("MathVariance").Value)
                   nextProdix += 1
                   rr.Elrotix = True
               End If
			' Every board, with or without a drop, goes into the new collection in its original
			' order. The collection holds the same RecipeResults objects.
			holder.Add(rr)
		Next
		Return holder
	End Function


       ''' <summary>
       ''' Gives each recipe result in the collection its own stack ID. Optionally inserts two stacked boards before the second one.
       ''' </summary>
       ''' <param name="rrc">collection of production</param>
       ''' <returns>returns a collection with stacks added</returns>
       ''' <remarks></remarks>
	Private Function AddStackIDs(ByVal rrc As Collection, Optional ByVal addStackedBoards As Boolean = False) As Collection
           ' IDs follow collection order, starting at 1, so no two existing boards share one.
           Dim stackID As Integer = 1

           For Each rr As RecipeResults In rrc
               rr.StackID = stackID
               stackID += 1
           Next

           ' Both new boards take the next unused ID. Each is inserted before item 2, so the
           ' second one created ends up at item 2 and the first at item 3, followed by the old
           ' item 2.
           If addStackedBoards Then
               Dim stack As RecipeResults = createRecipeResults(5)
               Dim stack2 As RecipeResults = createRecipeResults(5)
               stack.StackID = stackID
               stack2.StackID = stackID
               rrc.Add(stack, , 2)
               rrc.Add(stack2, , 2)
           End If

           Return rrc
	End Function

	''' <summary>
	''' Only boards marked Optimized are summed, so unoptimized boards are left out.
	''' </summary>
	Private Function getNumberOfOptimizedPresitedPieces_forRecipeResultsCollection(ByVal rrc As Collection) As Integer
		Dim pieceCount As Integer = 0
		For Each rr As RecipeResults In rrc
			If rr.Optimized Then pieceCount += rr.PersistedCutPieces.Length
		Next
		Return pieceCount
	End Function

	''' <summary>
	''' Only cut pieces on recipe results are scanned, not prepulled pieces. An empty collection
	''' returns 1.
	''' </summary>
	Private Function getNextProdIx(ByVal rrc As Collection) As Integer
		Dim maxProdix As Integer = 0
		For Each rr As RecipeResults In rrc
			For Each cp As RecipeResults.CutPiece In rr.CutPieces
				If cp.ProdIx > maxProdix Then maxProdix = cp.ProdIx()
			Next
		Next
		Return maxProdix + 1
	End Function

	' Get the drop count from the recipeResults not the control
	' A board under a stack has a drop count of 0 so we have to take care of that situation
	Private Function getDropCount_forRecipeResults(ByVal rrc As Collection) As Integer
		' Boards under a stack are still counted here; TestStructure subtracts them through
		' dropsInStacks.
		Dim dropCount As Integer = 0
		For Each rr As RecipeResults In rrc
			' Counts one drop per board that has elrotix and no blocking panels.
			If rr.Elrotix AndAlso rr.BlockingPanelNumber = 0 Then dropCount += 1
		Next
		Return dropCount
	End Function

	''' <summary>
	''' Sums the panel counts stored by addInBlockingPanles; a board without panels adds 0.
	''' </summary>
	Private Function getBlockingPanelCount_forRecipeResults(ByVal rrc As Collection) As Integer
		Dim bpCount As Integer = 0
		For Each rr As RecipeResults In rrc
			bpCount += rr.BlockingPanelNumber
		Next
		Return bpCount
	End Function

	''' <summary>
	''' Walks every piece of every level. A piece that is not a PieceRectangleModel makes the cast
	''' throw.
	''' </summary>
	Private Function countPiecesOfType_inMasterCutPiecesPattern(ByVal mcpp As MasterCutPiecePattern, ByVal Type As PieceRectangleModel.CutPieceType) As Integer
		Dim count As Integer = 0
		For levelIX As Integer = 0 To mcpp.LevelCount - 1
			Dim mpm As MultiPieceBase = CType(mcpp.Level(levelIX), MultiPieceBase)
			For pieceIX As Integer = 0 To mpm.PieceCount - 1
				Dim prm As PieceRectangleModel = CType(mpm.Piece(pieceIX), PieceRectangleModel)
				If prm.PieceType = Type Then count += 1
			Next
		Next
		Return count
       End Function

       ''' <summary>
       ''' Counts the number of unoptimized pieces persisted in recipe results collection
       ''' </summary>
       ''' <param name="rrc">collection of recipe results to be counted</param>
       ''' <returns>number of unoptimized piece persisted</returns>
       ''' <remarks></remarks>
       Private Function getNumberOfUnoptimizedPresitedPieces_forRecipeResultsCollection(ByVal rrc As Collection) As Integer
           ' Counterpart of getNumberOfOptimizedPresitedPieces_forRecipeResultsCollection: only
           ' boards not marked Optimized are summed.
           Dim pieceCount As Integer = 0
           For Each rr As RecipeResults In rrc
               If Not rr.Optimized Then pieceCount += rr.PersistedCutPieces.Length
           Next
           Return pieceCount
       End Function

       ''' <summary>
       ''' Counts the number of boards under stacks in the passed recipe results collection
       ''' </summary>
       ''' <param name="rrc">Collection of recipe results</param>
       ''' <returns>The number of boards under stacks within the passed recipe results collection.</returns>
       ''' <remarks></remarks>
       Private Function numberOfBoardsUnderStacks(ByVal rrc As Collection) As Integer
           ' Starting at -1 means the first board is only counted if its StackID is -1. Any board
           ' whose StackID equals the previous board's is counted, so a run of k equal IDs adds k
           ' - 1. For example, IDs 1, 8, 8, 2, 20, 20, 20 give 3.
           Dim currentStackID As Integer = -1
           Dim count As Integer = 0

           For Each rr As RecipeResults In rrc
               ' Only adjacent boards are compared, so equal IDs separated by another ID are not
               ' treated as one stack.
               If currentStackID = rr.StackID Then
                   count += 1
               End If
               currentStackID = rr.StackID
           Next

           Return count
       End Function

       ''' <summary>
       ''' Returns pieces that are optimized and belong to a stack. Pieces need to be sorted by stack
       ''' </summary>
       ''' <param name="rrc">Collection of recipe results</param>
       ''' <returns>Returns the number of pieces that are optimized and belong to a stack</returns>
       ''' <remarks></remarks>
       Private Function stackedOptimizedCutPieceCount(ByVal rrc As Collection) As Integer
           ' Same run rule as numberOfBoardsUnderStacks, but it sums the persisted pieces of each
           ' following board in the run, whether or not that board is marked Optimized.
           Dim count As Integer = 0
           Dim stack As Integer = -1
           For Each rr As RecipeResults In rrc
               If rr.StackID = stack Then
                   count += rr.PersistedCutPieces.Length
               End If
               stack = rr.StackID
           Next
           Return count
       End Function

       ''' <summary>
       ''' Returns the number of drops (on the far right) that belong to a stack. The recipe results should be sorted by stack
       ''' </summary>
       ''' <param name="rrc">Collection of recipe results</param>
       ''' <returns>Returns number of drops associated with stacks</returns>
       ''' <remarks></remarks>
       Private Function dropsInStacks(ByVal rrc As Collection) As Integer
           ' For example, Elrotix boards with IDs 8, 8 and a board without a drop between them
           ' give 1.
           Dim count As Integer = 0
           Dim stack As Integer = -1
           For Each rr As RecipeResults In rrc
               ' Only boards with elrotix move the tracked ID, so a board without a drop between
               ' two stack members does not break the run.
               If rr.Elrotix Then
                   If rr.StackID = stack Then count += 1
                   stack = rr.StackID
               End If
           Next
           Return count
       End Function

       ''' <summary>
       ''' Adds three stacked boards to the collection.
       ''' </summary>
       ''' <param name="rrc">Collection of recipe results to add to</param>
       ''' <returns>Return the collection with stack boards added</returns>
       ''' <remarks></remarks>
       Private Function addThreeStackedBoardsInRecipeResults(ByVal rrc As Collection) As Collection
           Dim rr1, rr2, rr3 As RecipeResults
           ' Four cut pieces give each board ProdLen 1800, the same as board 4, so they reuse that
           ' inventory product and lower its quantity.
           rr1 = createRecipeResults(4)
           rr2 = createRecipeResults(4)
           rr3 = createRecipeResults(4)

           rr1.StackID = 20
           rr2.StackID = 20
           rr3.StackID = 20

           ' Each board is inserted before item 5, so they end up at items 5 to 7 in reverse
           ' order, and the old item 5 moves to item 8.
           rrc.Add(rr1, , 5)
           rrc.Add(rr2, , 5)
           rrc.Add(rr3, , 5)
           Return rrc
       End Function

       ''' <summary>
       ''' Adds a product to the inventory, or uses an existing one
       ''' </summary>
       ''' <param name="length"></param>
       ''' <param name="location"></param>
       ''' <returns></returns>
	Protected Function addProductToInventoyCollection(ByVal length As Double, ByVal location As String) As Integer
		' Only DecimalLength and Location are set before the loop, and an existing product is
		' matched on those two values.
		Dim newInvProduct As Product = Product.GetInstance
		' Quantity, ProductID and ProductItemID are only filled in when no existing product
		' matches.
		newInvProduct.DecimalLength = length
		newInvProduct.Location = location

		Dim invPC As Collection = prs.InvProductCollection
		' The inventory Collection is 1-based, so the returned index is a 1-based position.
		For invIX As Integer = 1 To invPC.Count
			Dim invProd As Product = CType(invPC(invIX), Product)
               If invProd.DecimalLength.Equals(newInvProduct.DecimalLength) And invProd.Location.Equals(newInvProduct.Location) Then
                   ' Reusing a product lowers its quantity by one and returns its existing index.
                   ' For example, a second 1800 Infeed board returns the first one's index and
                   ' leaves the quantity at 29.
                   invProd.ProductQty -= 1
                   Return invIX
               End If
           Next
           ' The new product gets ID and item ID equal to its future position: with three products
           ' already present, both are 4 and the function returns 4.
           newInvProduct.ProductID = invPC.Count + 1
           newInvProduct.ProductItemID = invPC.Count + 1
           newInvProduct.ProductQty = 30
           invPC.Add(newInvProduct)

           Return invPC.Count
       End Function


       ''' <summary>
       ''' Configures the config file for testing
       ''' </summary>
       ''' <param name="searchText"></param>
       ''' <param name="newValue"></param>
       ''' <remarks></remarks>
       Private Sub ChangeConfigValue(ByVal searchText As String, ByVal newValue As String)
           ' Changes the facade's in-memory document, so the new value lasts across tests until
           ' something sets it again, as TestSetUp does for MathVariance.
           Dim dataDoc As XmlDataDocument = ConfigValueFacade.GetInstance.DataDocument
           ' XmlDataDocument rejects edits made through the XML API while its DataSet enforces
           ' constraints, so this must come before the InnerText assignment.
           dataDoc.DataSet.EnforceConstraints = False

           Dim lNodeValue As XmlNode = FindNode(dataDoc, searchText)
           ' A key that is not in the document leaves lNodeValue as Nothing, and this line then
           ' throws a NullReferenceException.
           lNodeValue.InnerText = newValue

           ' Runs only after the node text has changed, so the value the facade synchronizes
           ' includes the new setting.
           ConfigValueFacade.GetInstance.SynchronizeXMLDataDocumentWithNewRootConfigValue()
       End Sub

       Private Function FindNode(ByVal dataDoc As XmlDataDocument, ByVal keyValue As String) As XmlNode
           Dim node As XmlNode = Nothing
           ' Selects the Value child of the ConfigValue element whose Key child equals keyValue,
           ' or Nothing if there is none. The key is placed inside single quotes, so a key
           ' containing an apostrophe would break the expression.
           node = dataDoc.SelectSingleNode("/ConfigValues/ConfigValue[Key='" + keyValue + "']/Value")
           Return node
       End Function

#End Region

       ''' <summary>
       ''' Test class to test the basic functionality of masterCutPatternModel
       ''' </summary>
       ''' <remarks></remarks>
	Private Class TestMasterCutPatternModel
		Inherits MasterCutPatternModel

		''' <summary>
		''' The protected constructor means instances are only made through GetInstance.
		''' </summary>
		Protected Sub New()
			MyBase.New()
		End Sub

		''' <summary>
		''' Returns a new model on every call, so models are never shared between tests; only prs
		''' is.
		''' </summary>
		Public Shared Function GetInstance() As TestMasterCutPatternModel
			Return New TestMasterCutPatternModel
		End Function
		' I made this because I need to simulate drops for some of my tests.
		Protected Overrides Sub decorateRecipeResults()
			' Whenever the base model calls this hook, the recipe results in its data object are
			' replaced with a drop-decorated collection holding the same boards in the same order.
			MyBase.pInventoryAndRecipeResults.RecipeResultsCollection = putDropsInRecipeResults(MyBase.getRecipeResultsCollection)
		End Sub

           ''' <summary>
           ''' A nested class has no reference to the fixture instance, so it carries its own copies
           ''' of the drop and ProdIx helpers. Unlike the fixture's version, this one leaves each
           ''' board's Variance unchanged.
           ''' </summary>
           Private Function putDropsInRecipeResults(ByVal rrc As Collection) As Collection
               Dim nextProdix As Integer = getNextProdIx(rrc)
               Dim holder As New Collection
               For Each rr As RecipeResults In rrc
                   If (rr.ProdLen - rr.ComboLen) > 200 Then
                       rr.InitialOffcut = 0.2
                       rr.TotalKerf = 0.2 * rr.CutPieces.Length
                       rr.CalcDrop(0.2)
                       rr.InsertPiece(nextProdix, rr.DropLen, 0)
                       nextProdix += 1
                       rr.Elrotix = True
                   End If
                   holder.Add(rr)
               Next
               Return holder
           End Function

           ''' <summary>
           ''' Returns one above the highest cut piece ProdIx in the collection, or 1 when it is
           ''' empty.
           ''' </summary>
           Private Function getNextProdIx(ByVal rrc As Collection) As Integer
               Dim maxProdix As Integer = 0
               For Each rr As RecipeResults In rrc
                   For Each cp As RecipeResults.CutPiece In rr.CutPieces
                       If cp.ProdIx > maxProdix Then maxProdix = cp.ProdIx()
                   Next
               Next
               Return maxProdix + 1
           End Function
	End Class

   End Class

' Tests RecipeResultsAddCutPieceCalculator by building boards with createRecipeResults and putting
' them in a 1-based VB Collection. Most tests also build a 0-based ArrayList of boards, each
' holding one MaterialList entry per cut piece, and hand it to
' RecipeResultsMaterialLists.setMaterialLists. Each test then calls canAdd or
' SetCollectionCanAddCutPiece and asserts either the CanAddCutPiece flag on each board or the
' Closest neighbour values left on the calculator. Init and Dispose wrap every test by overriding
' GuaranteedMinimumLengthInches in the loaded configuration and then writing the earlier value
' back. SaveConfigValue edits the configuration's XmlDataDocument in place: FindNode finds the Key
' element, leaves its sibling Value element in the shared returnNode field, and SaveConfigValue
' overwrites that node's text before asking ConfigValueFacade to resynchronize.
Imports System.Xml

Imports NUnit.Framework

Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.Interface

''' <summary>
''' NUnit runs Init before and Dispose after each test on this fixture object, so the config
''' override and the calculator field are set up again for every test. Any state held inside the
''' objects returned by the various GetInstance calls is not reset by this class.
''' </summary>
<TestFixture()> Public Class RecipeResultsAddCutPieceCalculatorTest

    ''' <summary>
    ''' Set by Init and used directly only by the first two tests. Later tests call GetInstance
    ''' again into a local of the same name. SortOrderTestAcrossCollectionLowHighIxs reads the
    ''' Closest properties, which hold whatever the last SetCollectionCanAddCutPiece call left on
    ''' that object.
    ''' </summary>
    Private _recipeResultsAddCutPieceCalculator As RecipeResultsAddCutPieceCalculator

    ''' <summary>
    ''' TearDown writes this value back to GuaranteedMinimumLengthInches. Init reads it from the
    ''' config before overwriting the key, so the key gets back whatever it held before the test ran.
    ''' </summary>
    Private _PreserveGuaranteedMinimumLengthInches As Double = 48
    ''' <summary>
    ''' Written into GuaranteedMinimumLengthInches for every test through its ToString text, so the
    ''' XML holds this Double formatted in the current culture, not the value the configuration held
    ''' before.
    ''' </summary>
    Private Const TestGuaranteedMinimumLengthInches As Double = 19.68503937007874

    ''' <summary>
    ''' Result slot shared by FindNode and SaveConfigValue. FindNode is a recursive Sub, so it
    ''' writes the Value element here, and SaveConfigValue reads it right after the search. Nothing
    ''' clears it between calls, so a search with no matching Key leaves the node from an earlier
    ''' search, or Nothing if no search has matched yet.
    ''' </summary>
    Private returnNode As XmlNode

    ''' <summary>
    ''' The steps run in a fixed order: the calculator instance is fetched, CutServiceSetup is
    ''' touched for its side effect, and LoadConfig runs before the read and the write that follow.
    ''' Moving the read below SaveConfigValue would capture the test constant instead of the prior
    ''' value.
    ''' </summary>
    <SetUp()> _
    Public Sub Init()
        _recipeResultsAddCutPieceCalculator = RecipeResultsAddCutPieceCalculator.GetInstance
        CutServiceSetup.GetInstance()    'to load PhysicalProperties which is needed in RecipeBase
        ConfigValueFacade.GetInstance.LoadConfig()
        With Me
            ' Overrides the minimum length for the length of one test; Dispose writes the saved value back.
            _PreserveGuaranteedMinimumLengthInches = Double.Parse(ConfigValueFacade.GetInstance.GetConfigValue("GuaranteedMinimumLengthInches").Value)
            ' Inside With Me this is Me.SaveConfigValue. It changes the loaded XML node in place,
            ' so every config read during the test sees the constant.
            .SaveConfigValue("GuaranteedMinimumLengthInches", TestGuaranteedMinimumLengthInches.ToString())
        End With

    End Sub

    ''' <summary>
    ''' Checks canAdd on a single two-piece board, whose pieces createRecipeResults adds as (1, 100)
    ''' and (2, 200). The board passed in is RecipeResultsCollection(1), the first item, because a
    ''' VB Collection is 1-based.
    ''' </summary>
    <Test()> _
    Public Sub AddCutPiece()

        Dim RecipeResultsCollection As New Collection

        RecipeResultsCollection.Add(createRecipeResults(2))

        ' With third argument 0, the board is expected to accept when the fourth argument is 100,
        ' and to refuse when it is 800 or 400. The three asserts use the same board and
        ' collection, and canAdd takes no material-list argument.
        Assert.IsTrue(_recipeResultsAddCutPieceCalculator.canAdd(RecipeResultsCollection(1), RecipeResultsCollection, 0, 100))
        Assert.IsFalse(_recipeResultsAddCutPieceCalculator.canAdd(RecipeResultsCollection(1), RecipeResultsCollection, 0, 800))
        Assert.IsFalse(_recipeResultsAddCutPieceCalculator.canAdd(RecipeResultsCollection(1), RecipeResultsCollection, 0, 400))

    End Sub

    ''' <summary>
    ''' Checks the same board through SetCollectionCanAddCutPiece. That call's result is read only
    ''' through the CanAddCutPiece flag it leaves on each RecipeResults in the collection.
    ''' </summary>
    <Test()> _
    Public Sub AddCutPieceTestAcrossCollection()

        Dim RecipeResultsCollection As New Collection

        RecipeResultsCollection.Add(createRecipeResults(2))

        Dim PrepulledPieceCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance()

        ' Nothing is passed for the material lists, so only the third and fourth numeric arguments
        ' change between the four calls below.
        _recipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 0, 100, Nothing)

        Assert.IsTrue(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)


        ' The flag is never reset between these calls. A True after earlier False results
        ' therefore shows that the call writes the flag in both directions, not only clearing it.
        _recipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 0, 800, Nothing)

        Assert.IsFalse(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)

        _recipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 0, 400, Nothing)
        Assert.IsFalse(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)

        ' Changing the third argument from 0 to 1 turns the 800 case from False to True on the
        ' same board, while the first three calls match the canAdd results of the previous test.
        _recipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 1, 800, Nothing)
        Assert.IsTrue(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)

    End Sub

    ''' <summary>
    ''' Five boards, each with two pieces that share one SortOrder: material-list board b (0-based)
    ''' gets SortOrder b for both pieces, all in job 1 and cart 1. The material-list boards are
    ''' built in the same order and with the same piece counts as the RecipeResults, so
    ''' arrayListOfBoardArrays(b) lines up with RecipeResultsCollection(b + 1).
    ''' </summary>
    <Test()> _
    Public Sub SortOrderTestAcrossCollectionDupSorts()

        Dim RecipeResultsCollection As New Collection
        Dim RecipeResults As RecipeResults

        RecipeResults = createRecipeResults(2)
        ' ProdIx runs from 0 to 9 across the ten pieces, one per piece, so here it does not equal
        ' the SortOrder given to the matching MaterialList below.
        RecipeResults.CutPieces(0).ProdIx = 0
        RecipeResults.CutPieces(1).ProdIx = 1
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 2
        RecipeResults.CutPieces(1).ProdIx = 3
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 4
        RecipeResults.CutPieces(1).ProdIx = 5
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 6
        RecipeResults.CutPieces(1).ProdIx = 7
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 8
        RecipeResults.CutPieces(1).ProdIx = 9
        RecipeResultsCollection.Add(RecipeResults)

        ' setMaterialLists fills the instance with an ArrayList of boards, each an ArrayList of
        ' MaterialList entries, one entry per cut piece in piece order.
        Dim RecipeResultsMaterialLists As RecipeResultsMaterialLists = RecipeResultsMaterialLists.GetInstance
        Dim arrayListOfBoardArrays As New ArrayList
        Dim arrayListOfCutPieces As ArrayList
        Dim MaterialList As RecipeResultsMaterialLists.MaterialList


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        ' Called once, after every board's list is complete. The calculator call below receives
        ' this same RecipeResultsMaterialLists instance.
        RecipeResultsMaterialLists.setMaterialLists(arrayListOfBoardArrays)

        Dim PrepulledPieceCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance()


        Dim RecipeResultsAddCutPieceCalculator As RecipeResultsAddCutPieceCalculator = RecipeResultsAddCutPieceCalculator.GetInstance
        ' With third argument 4 and fourth 1, the expected flags by board SortOrder are False for
        ' 0, True for 1, 2 and 3, and False for 4.
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 4, 1, RecipeResultsMaterialLists)

        Assert.IsFalse(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(2), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(3), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(4), RecipeResults).CanAddCutPiece)

        Assert.IsFalse(CType(RecipeResultsCollection(5), RecipeResults).CanAddCutPiece)
        Assert.IsTrue(True)


    End Sub

    ''' <summary>
    ''' Seven boards with SortOrders 0, 1, 2, 2, 2, 3 and 4, each board on its own OutfeedCartID
    ''' from 1 to 7, all in job 1. Three boards share SortOrder 2 but sit on different carts.
    ''' </summary>
    <Test()> _
        Public Sub SortOrderTestAcrossCollectionDupSortsAcrossDifferentCarts()

        Dim RecipeResultsCollection As New Collection
        Dim RecipeResults As RecipeResults

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 0
        RecipeResults.CutPieces(1).ProdIx = 1
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 2
        RecipeResults.CutPieces(1).ProdIx = 3
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 4
        RecipeResults.CutPieces(1).ProdIx = 5
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 6
        RecipeResults.CutPieces(1).ProdIx = 7
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 8
        RecipeResults.CutPieces(1).ProdIx = 9
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 10
        RecipeResults.CutPieces(1).ProdIx = 11
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 12
        RecipeResults.CutPieces(1).ProdIx = 13
        RecipeResultsCollection.Add(RecipeResults)

        Dim RecipeResultsMaterialLists As RecipeResultsMaterialLists = RecipeResultsMaterialLists.GetInstance
        Dim arrayListOfBoardArrays As New ArrayList
        Dim arrayListOfCutPieces As ArrayList
        Dim MaterialList As RecipeResultsMaterialLists.MaterialList


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 3
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 3
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 4
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 4
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 5
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 5
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 6
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 6
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 7
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 7
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        RecipeResultsMaterialLists.setMaterialLists(arrayListOfBoardArrays)

        Dim PrepulledPieceCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance()


        Dim RecipeResultsAddCutPieceCalculator As RecipeResultsAddCutPieceCalculator = RecipeResultsAddCutPieceCalculator.GetInstance
        ' With third argument 6, all seven boards are expected to accept. The next test keeps the
        ' same SortOrders on shared carts, and there the first and last boards are expected False.
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 6, 1, RecipeResultsMaterialLists)

        Assert.IsTrue(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(2), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(3), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(4), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(5), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(6), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(7), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(True)


    End Sub

    ''' <summary>
    ''' Same seven boards and SortOrders as the previous test. Only the OutfeedCartID values change,
    ''' to 1, 2, 2, 2, 2, 2 and 3, so boards two to six share cart 2 while the first and last each
    ''' sit alone on a cart.
    ''' </summary>
    <Test()> _
Public Sub SortOrderTestAcrossCollectionDupSortsAcrossSameCarts()

        Dim RecipeResultsCollection As New Collection
        Dim RecipeResults As RecipeResults

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 0
        RecipeResults.CutPieces(1).ProdIx = 1
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 2
        RecipeResults.CutPieces(1).ProdIx = 3
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 4
        RecipeResults.CutPieces(1).ProdIx = 5
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 6
        RecipeResults.CutPieces(1).ProdIx = 7
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 8
        RecipeResults.CutPieces(1).ProdIx = 9
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 10
        RecipeResults.CutPieces(1).ProdIx = 11
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 12
        RecipeResults.CutPieces(1).ProdIx = 13
        RecipeResultsCollection.Add(RecipeResults)

        Dim RecipeResultsMaterialLists As RecipeResultsMaterialLists = RecipeResultsMaterialLists.GetInstance
        Dim arrayListOfBoardArrays As New ArrayList
        Dim arrayListOfCutPieces As ArrayList
        Dim MaterialList As RecipeResultsMaterialLists.MaterialList


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 2
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 3
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 3
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        RecipeResultsMaterialLists.setMaterialLists(arrayListOfBoardArrays)

        Dim PrepulledPieceCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance()


        Dim RecipeResultsAddCutPieceCalculator As RecipeResultsAddCutPieceCalculator = RecipeResultsAddCutPieceCalculator.GetInstance
        ' Same arguments as the previous test. The first board (SortOrder 0, cart 1) and the last
        ' board (SortOrder 4, cart 3) are expected False, and the five boards on cart 2 True.
        ' Because the two tests differ only in cart values, these two flips come from the carts.
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 6, 1, RecipeResultsMaterialLists)

        Assert.IsFalse(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(2), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(3), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(4), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(5), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(6), RecipeResults).CanAddCutPiece)

        Assert.IsFalse(CType(RecipeResultsCollection(7), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(True)


    End Sub

    ''' <summary>
    ''' Three boards with unique SortOrders in board order (0 and 1, 2 and 3, 4 and 5), all in job 1
    ''' and cart 1, used to compare two runs with different third arguments.
    ''' </summary>
    <Test()> _
    Public Sub SortOrderTestAcrossCollectionUniqueSorts()

        Dim RecipeResultsCollection As New Collection
        Dim RecipeResults As RecipeResults

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 0
        RecipeResults.CutPieces(1).ProdIx = 1
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 2
        RecipeResults.CutPieces(1).ProdIx = 3
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 4
        RecipeResults.CutPieces(1).ProdIx = 5
        RecipeResultsCollection.Add(RecipeResults)

        Dim RecipeResultsMaterialLists As RecipeResultsMaterialLists = RecipeResultsMaterialLists.GetInstance
        Dim arrayListOfCutPieces As ArrayList
        Dim arrayListOfBoards As New ArrayList
        Dim arrayListOfBoardArrays As New ArrayList
        Dim MaterialList As RecipeResultsMaterialLists.MaterialList

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 5
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        RecipeResultsMaterialLists.setMaterialLists(arrayListOfBoardArrays)

        Dim PrepulledPieceCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance()


        Dim RecipeResultsAddCutPieceCalculator As RecipeResultsAddCutPieceCalculator = RecipeResultsAddCutPieceCalculator.GetInstance
        ' With third argument 2, the boards holding 0–1 and 2–3 are expected True and the board
        ' holding 4–5 False.
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 2, 1, RecipeResultsMaterialLists)

        Assert.IsTrue(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)
        Assert.IsTrue(CType(RecipeResultsCollection(2), RecipeResults).CanAddCutPiece)
        Assert.IsFalse(CType(RecipeResultsCollection(3), RecipeResults).CanAddCutPiece)

        ' Rerun on the same objects with 3 and no reset of the flags. The first board must now
        ' read False and the third True, so the call must both clear and set flags left by the
        ' previous run.
        RecipeResultsAddCutPieceCalculator.GetInstance.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 3, 1, RecipeResultsMaterialLists)
        Assert.IsFalse(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)
        Assert.IsTrue(CType(RecipeResultsCollection(2), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(CType(RecipeResultsCollection(3), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(True)


    End Sub

    ''' <summary>
    ''' Six boards whose pieces carry SortOrders 0–1, 2–3, a single 4, 6–7 and 8–9, then a one-piece
    ''' board holding SortOrder 5, all in job 1 and cart 1. SortOrder 5 is the gap the earlier
    ''' boards skip.
    ''' </summary>
    <Test()> _
    Public Sub SortOrderTestAcrossCollectionNopOpt()

        Dim RecipeResultsCollection As New Collection
        Dim RecipeResults As RecipeResults

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 0
        RecipeResults.CutPieces(1).ProdIx = 1
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 2
        RecipeResults.CutPieces(1).ProdIx = 3
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(1)
        RecipeResults.CutPieces(0).ProdIx = 4
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 6
        RecipeResults.CutPieces(1).ProdIx = 7
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 8
        RecipeResults.CutPieces(1).ProdIx = 9
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(1)
        RecipeResults.CutPieces(0).ProdIx = 5
        ' Overrides the True that createRecipeResults sets, making this the only board in the test
        ' that is not optimized.
        RecipeResults.Optimized = False
        RecipeResultsCollection.Add(RecipeResults)


        Dim RecipeResultsMaterialLists As RecipeResultsMaterialLists = RecipeResultsMaterialLists.GetInstance
        Dim arrayListOfBoardArrays As New ArrayList
        Dim arrayListOfCutPieces As ArrayList
        Dim MaterialList As RecipeResultsMaterialLists.MaterialList


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 6
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 7
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 8
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 9
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 5
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        RecipeResultsMaterialLists.setMaterialLists(arrayListOfBoardArrays)

        Dim PrepulledPieceCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance()


        Dim RecipeResultsAddCutPieceCalculator As RecipeResultsAddCutPieceCalculator = RecipeResultsAddCutPieceCalculator.GetInstance
        ' With third argument 5, only the third board (SortOrder 4) and the fourth board (6–7) are
        ' expected True. The others are False, including the unoptimized board that holds 5
        ' itself.
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 5, 1, RecipeResultsMaterialLists)

        Assert.IsFalse(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)
        Assert.IsFalse(CType(RecipeResultsCollection(2), RecipeResults).CanAddCutPiece)
        Assert.IsTrue(CType(RecipeResultsCollection(3), RecipeResults).CanAddCutPiece)
        Assert.IsTrue(CType(RecipeResultsCollection(4), RecipeResults).CanAddCutPiece)
        Assert.IsFalse(CType(RecipeResultsCollection(5), RecipeResults).CanAddCutPiece)
        Assert.IsFalse(CType(RecipeResultsCollection(6), RecipeResults).CanAddCutPiece)

        Assert.IsTrue(True)

    End Sub

    ''' <summary>
    ''' Five boards where each board's two pieces share SortOrder b (for 0-based board b) but carry
    ''' different JobIDs, 1 and 2, all on cart 1.
    ''' </summary>
    <Test()> _
    Public Sub SortOrderTestAcrossCollectionMultiJobs()

        Dim RecipeResultsCollection As New Collection
        Dim RecipeResults As RecipeResults

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 0
        RecipeResults.CutPieces(1).ProdIx = 1
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 2
        RecipeResults.CutPieces(1).ProdIx = 3
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 4
        RecipeResults.CutPieces(1).ProdIx = 5
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 6
        RecipeResults.CutPieces(1).ProdIx = 7
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 8
        RecipeResults.CutPieces(1).ProdIx = 9
        RecipeResultsCollection.Add(RecipeResults)

        Dim RecipeResultsMaterialLists As RecipeResultsMaterialLists = RecipeResultsMaterialLists.GetInstance
        Dim arrayListOfBoardArrays As New ArrayList
        Dim arrayListOfCutPieces As ArrayList
        Dim MaterialList As RecipeResultsMaterialLists.MaterialList


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 2
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 2
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 2
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 2
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 2
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 4
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        RecipeResultsMaterialLists.setMaterialLists(arrayListOfBoardArrays)

        Dim PrepulledPieceCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance()


        Dim RecipeResultsAddCutPieceCalculator As RecipeResultsAddCutPieceCalculator = RecipeResultsAddCutPieceCalculator.GetInstance
        ' The expected flags match SortOrderTestAcrossCollectionDupSorts for the same third
        ' argument 4: False, True, True, True, False. Splitting each board's pieces across two
        ' jobs is expected to change nothing here.
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 4, 1, RecipeResultsMaterialLists)

        Assert.IsFalse(CType(RecipeResultsCollection(1), RecipeResults).CanAddCutPiece)
        Assert.IsTrue(CType(RecipeResultsCollection(2), RecipeResults).CanAddCutPiece)
        Assert.IsTrue(CType(RecipeResultsCollection(3), RecipeResults).CanAddCutPiece)
        Assert.IsTrue(CType(RecipeResultsCollection(4), RecipeResults).CanAddCutPiece)
        Assert.IsFalse(CType(RecipeResultsCollection(5), RecipeResults).CanAddCutPiece)


        Assert.IsTrue(True)

    End Sub

    ''' <summary>
    ''' Checks the neighbour values the calculator keeps after SetCollectionCanAddCutPiece. Three
    ''' three-piece boards hold the odd SortOrders 1 to 17, and a fourth, unoptimized one-piece
    ''' board holds a piece whose SortOrder the test moves between runs. ProdIx equals SortOrder on
    ''' every piece here.
    ''' </summary>
    <Test()> _
    Public Sub SortOrderTestAcrossCollectionLowHighIxs()

        Dim RecipeResultsCollection As New Collection
        Dim RecipeResults As RecipeResults

        RecipeResults = createRecipeResults(3)
        RecipeResults.CutPieces(0).ProdIx = 1
        RecipeResults.CutPieces(1).ProdIx = 3
        RecipeResults.CutPieces(2).ProdIx = 5
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(3)
        RecipeResults.CutPieces(0).ProdIx = 7
        RecipeResults.CutPieces(1).ProdIx = 9
        RecipeResults.CutPieces(2).ProdIx = 11
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(3)
        RecipeResults.CutPieces(0).ProdIx = 13
        RecipeResults.CutPieces(1).ProdIx = 15
        RecipeResults.CutPieces(2).ProdIx = 17
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(1)
        RecipeResults.CutPieces(0).ProdIx = 0
        RecipeResults.Optimized = False
        RecipeResultsCollection.Add(RecipeResults)

        Dim RecipeResultsMaterialLists As RecipeResultsMaterialLists = RecipeResultsMaterialLists.GetInstance
        Dim arrayListOfBoardArrays As New ArrayList
        Dim arrayListOfCutPieces As ArrayList
        Dim MaterialList As RecipeResultsMaterialLists.MaterialList


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 3
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 5
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 7
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 9
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 11
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 13
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 15
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 17
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        RecipeResultsMaterialLists.setMaterialLists(arrayListOfBoardArrays)

        Dim RecipeResultsAddCutPieceCalculator As RecipeResultsAddCutPieceCalculator = RecipeResultsAddCutPieceCalculator.GetInstance
        Dim PrepulledPieceCollection As PrepulledPieceCollection = PrepulledPieceCollection.GetInstance()
        ' First run, with the lone piece at SortOrder 0. No SortOrder lies below it, so all three
        ' low values are expected to be Integer.MinValue, and the closest above is 1 at board 0,
        ' piece 0. BoardIx and CutPieceIx are 0-based positions in arrayListOfBoardArrays, not
        ' 1-based Collection keys.
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 0, 1, RecipeResultsMaterialLists)

        Assert.AreEqual(Integer.MinValue, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderNeighbor)
        Assert.AreEqual(Integer.MinValue, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderBoardIx)
        Assert.AreEqual(Integer.MinValue, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderCutPieceIx)

        Assert.AreEqual(1, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderNeighbor)
        Assert.AreEqual(0, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderBoardIx)
        Assert.AreEqual(0, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderCutPieceIx)

        ' Every flag is set back to True before each rerun, so each run starts from the same flag
        ' values whatever the previous run wrote.
        For Each r As RecipeResults In RecipeResultsCollection
            r.CanAddCutPiece = True
        Next

        ' The MaterialList edited here is the object stored in the ArrayList given to
        ' setMaterialLists, and setMaterialLists is not called again. The asserts that follow
        ' expect the calculator to see the new SortOrder. For this assignment through CType to
        ' compile, MaterialList has to be a class rather than a structure.
        CType(CType(arrayListOfBoardArrays(3), ArrayList)(0), RecipeResultsMaterialLists.MaterialList).SortOrder = 18
        ' The third argument stays 0 in every run. Only the lone piece's SortOrder changes, and
        ' the expected neighbours follow it.
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 0, 1, RecipeResultsMaterialLists)

        ' At 18 the lone piece is above every other SortOrder. The closest below is 17, piece 2 of
        ' board 2, and with nothing above, all three high values are expected to be
        ' Integer.MaxValue.
        Assert.AreEqual(17, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderNeighbor)
        Assert.AreEqual(2, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderBoardIx)
        Assert.AreEqual(2, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderCutPieceIx)

        Assert.AreEqual(Integer.MaxValue, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderNeighbor)
        Assert.AreEqual(Integer.MaxValue, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderBoardIx)
        Assert.AreEqual(Integer.MaxValue, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderCutPieceIx)


        For Each r As RecipeResults In RecipeResultsCollection
            r.CanAddCutPiece = True
        Next

        ' At 6 the neighbours sit on two different boards: 5 is piece 2 of board 0 and 7 is piece
        ' 0 of board 1, so the search crosses board boundaries.
        CType(CType(arrayListOfBoardArrays(3), ArrayList)(0), RecipeResultsMaterialLists.MaterialList).SortOrder = 6
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 0, 1, RecipeResultsMaterialLists)

        Assert.AreEqual(5, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderNeighbor)
        Assert.AreEqual(0, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderBoardIx)
        Assert.AreEqual(2, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderCutPieceIx)

        Assert.AreEqual(7, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderNeighbor)
        Assert.AreEqual(1, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderBoardIx)
        Assert.AreEqual(0, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderCutPieceIx)

        For Each r As RecipeResults In RecipeResultsCollection
            r.CanAddCutPiece = True
        Next

        ' At 8 both neighbours are on board 1: 7 at piece 0 below and 9 at piece 1 above.
        CType(CType(arrayListOfBoardArrays(3), ArrayList)(0), RecipeResultsMaterialLists.MaterialList).SortOrder = 8
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 0, 1, RecipeResultsMaterialLists)

        Assert.AreEqual(7, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderNeighbor)
        Assert.AreEqual(1, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderBoardIx)
        Assert.AreEqual(0, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderCutPieceIx)

        Assert.AreEqual(9, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderNeighbor)
        Assert.AreEqual(1, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderBoardIx)
        Assert.AreEqual(1, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderCutPieceIx)

        For Each r As RecipeResults In RecipeResultsCollection
            r.CanAddCutPiece = True
        Next

        ' At 10 both neighbours are again on board 1: 9 at piece 1 below and 11 at piece 2 above.
        CType(CType(arrayListOfBoardArrays(3), ArrayList)(0), RecipeResultsMaterialLists.MaterialList).SortOrder = 10
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 0, 1, RecipeResultsMaterialLists)

        Assert.AreEqual(9, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderNeighbor)
        Assert.AreEqual(1, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderBoardIx)
        Assert.AreEqual(1, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderCutPieceIx)

        Assert.AreEqual(11, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderNeighbor)
        Assert.AreEqual(1, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderBoardIx)
        Assert.AreEqual(2, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderCutPieceIx)

        For Each r As RecipeResults In RecipeResultsCollection
            r.CanAddCutPiece = True
        Next

        ' At 12 the pair spans boards 1 and 2: 11 is board 1's last piece and 13 is board 2's
        ' first piece.
        CType(CType(arrayListOfBoardArrays(3), ArrayList)(0), RecipeResultsMaterialLists.MaterialList).SortOrder = 12
        RecipeResultsAddCutPieceCalculator.SetCollectionCanAddCutPiece(RecipeResultsCollection, PrepulledPieceCollection, 0, 1, RecipeResultsMaterialLists)

        Assert.AreEqual(11, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderNeighbor)
        Assert.AreEqual(1, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderBoardIx)
        Assert.AreEqual(2, RecipeResultsAddCutPieceCalculator.ClosestLowSortOrderCutPieceIx)

        Assert.AreEqual(13, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderNeighbor)
        Assert.AreEqual(2, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderBoardIx)
        Assert.AreEqual(0, RecipeResultsAddCutPieceCalculator.ClosestHighSortOrderCutPieceIx)

        Assert.IsTrue(True)

    End Sub

    ''' <summary>
    ''' Checks only what setMaterialLists builds. There are three boards, each with a job-1 piece
    ''' and a job-2 piece, and every piece has OutfeedCartID 1 and the board's SortOrder.
    ''' </summary>
    <Test()> _
    Public Sub Carts()

        Dim RecipeResultsCollection As New Collection
        Dim RecipeResults As RecipeResults

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 0
        RecipeResults.CutPieces(1).ProdIx = 1
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 2
        RecipeResults.CutPieces(1).ProdIx = 3
        RecipeResultsCollection.Add(RecipeResults)

        RecipeResults = createRecipeResults(2)
        RecipeResults.CutPieces(0).ProdIx = 4
        RecipeResults.CutPieces(1).ProdIx = 5
        RecipeResultsCollection.Add(RecipeResults)


        Dim RecipeResultsMaterialLists As RecipeResultsMaterialLists = RecipeResultsMaterialLists.GetInstance
        Dim arrayListOfBoardArrays As New ArrayList
        Dim arrayListOfCutPieces As ArrayList
        Dim MaterialList As RecipeResultsMaterialLists.MaterialList


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 2
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 0
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)

        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 2
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 1
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        arrayListOfCutPieces = New ArrayList
        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 1
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)


        MaterialList = New RecipeResultsMaterialLists.MaterialList
        MaterialList.JobID = 2
        MaterialList.OutfeedCartID = 1
        MaterialList.SortOrder = 2
        arrayListOfCutPieces.Add(MaterialList)

        arrayListOfBoardArrays.Add(arrayListOfCutPieces)


        RecipeResultsMaterialLists.setMaterialLists(arrayListOfBoardArrays)

        ' Two Cart entries are expected even though every piece has OutfeedCartID 1, so here the
        ' count follows the two JobIDs. CompletionSequence is expected to be 1 for the first cart
        ' and 2 for the second.
        Assert.AreEqual(2, RecipeResultsMaterialLists.Carts.Count)
        Assert.AreEqual(1, CType(RecipeResultsMaterialLists.Carts(0), RecipeResultsMaterialLists.Cart).CompletionSequence)
        Assert.AreEqual(2, CType(RecipeResultsMaterialLists.Carts(1), RecipeResultsMaterialLists.Cart).CompletionSequence)
        ' setMaterialLists is expected to fill CartsIx on each MaterialList object passed in.
        ' JobID 1 gives CartsIx 0 and JobID 2 gives CartsIx 1, for all six entries.
        For Each boardArrayList As ArrayList In arrayListOfBoardArrays
            For Each boardMaterialList As RecipeResultsMaterialLists.MaterialList In boardArrayList
                Assert.AreEqual(boardMaterialList.CartsIx, boardMaterialList.JobID - 1)

            Next
        Next

        Assert.IsTrue(True)

    End Sub

    ''' <summary>
    ''' Builds one board for the tests. Each test adds every returned object to its collection and
    ''' sets ProdIx on it separately, so the tests rely on each RecipeResults.GetInstance call
    ''' returning its own object. Pieces are added as AddCutPiece(i, i * 100): two pieces give (1,
    ''' 100) and (2, 200), and a third adds (3, 300).
    ''' </summary>
    Private Function createRecipeResults(ByVal numCutPieces As Integer) As RecipeResults

        Dim r As RecipeResults
        r = RecipeResults.GetInstance
        ' Fixed values shared by every board: InvIx -1 and ProdLen 1000. Score -1 and Optimized
        ' True are set near the end.
        r.InvIx = -1
        r.ProdLen = 1000

        For i = 1 To numCutPieces
            r.AddCutPiece(i, i * 100)
        Next

        ' InitialOffcut defaults to 0. If reading the config value or converting it throws, the
        ' empty Catch keeps the 0 and the board is still built.
        Dim initialOffcut As Double = 0
        Dim val As String
        Try

            val = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.InitialOffcut.Name).Value
            ' The configured text is converted from the millimetre unit to RecipeBase.RECIPE_UOM
            ' before it is stored.
            initialOffcut = UnitConversion.GetInstance.Convert(val, UOM.millimeter.Description.ToString(), RecipeBase.RECIPE_UOM.ToString)

        Catch ex As Exception

        End Try
        r.InitialOffcut = initialOffcut

        Dim kerfAmount As Double = 0
        ' With no pieces the kerf is never read, and both TotalKerf and the value handed to
        ' CalcDrop stay 0.
        If r.CutPieces.Length > 0 Then
            Try

                ' Same fallback as the offcut: a failed kerf read or conversion leaves kerfAmount
                ' at 0, so TotalKerf and CalcDrop both get 0.
                val = SawFileConfigs.GetInstance.GetCurrentSawKerf.Value
                kerfAmount = UnitConversion.GetInstance.Convert(val, UOM.millimeter.Description.ToString(), RecipeBase.RECIPE_UOM.ToString)

            Catch ex As Exception

            End Try

            ' One kerf between each pair of neighbouring pieces. With kerf k, one piece gives 0,
            ' two pieces give k, and three give 2k.
            r.TotalKerf = kerfAmount * (r.CutPieces.Length - 1)
        Else
            r.TotalKerf = 0
        End If

        ' ComboLen is rebuilt from 0 as the sum of the Length of each piece AddCutPiece created.
        ' It leaves out kerf and offcut, which are stored separately.
        r.ComboLen = 0
        For Each c As RecipeResults.CutPiece In r.CutPieces
            r.ComboLen += c.Length
        Next

        ' CalcDrop runs only after InitialOffcut, TotalKerf and ComboLen are assigned, and it gets
        ' the same kerfAmount used for TotalKerf. PersistPattern comes last, after Optimized and
        ' Score are set.
        r.CalcDrop(kerfAmount)
        r.Optimized = True
        r.Score = -1
        r.PersistPattern()

        Return r
    End Function

    ''' <summary>
    ''' Runs after each test through the same SaveConfigValue path Init used. If Init stopped before
    ''' reading the key, the field keeps its earlier value, 48 on a fresh fixture, and that value is
    ''' written.
    ''' </summary>
    <TearDown()> _
    Public Sub Dispose()
        ' Writes back the value captured before Init changed the key.
        Me.SaveConfigValue("GuaranteedMinimumLengthInches", _PreserveGuaranteedMinimumLengthInches.ToString())

    End Sub

    ''' <summary>
    ''' Returns the first direct child of parent whose Name equals nodeName, or Nothing when none
    ''' matches. For Each over an XmlNode visits only its child nodes, not deeper levels.
    ''' </summary>
    Private Function GetNode(ByVal parent As XmlNode, ByVal nodeName As String) As XmlNode

        For Each node As XmlNode In parent
            If node.Name = nodeName Then
                Return node
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Depth-first search of parentNode's subtree for an element named Key whose text equals
    ''' keyValue. The loop does not stop at a match, so a later matching Key in document order
    ''' replaces returnNode, and a matched Key's own children are not searched.
    ''' </summary>
    Private Sub FindNode(ByVal parentNode As XmlNode, ByVal keyValue As String)
        For Each node As XmlNode In parentNode.ChildNodes
            If node.Name = "Key" And keyValue = node.InnerText Then
                ' node.ParentNode is the element that holds this Key, so the Value looked up is a
                ' sibling of the Key, not a child of it.
                returnNode = Me.GetNode(node.ParentNode, "Value")
            ElseIf node.ChildNodes.Count > 0 Then
                ' Descends only into nodes that have children, so text nodes and empty elements
                ' end that branch.
                FindNode(node, keyValue)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Public so that Init and Dispose can call it. It changes the facade's in-memory DataDocument
    ''' and depends on FindNode to set returnNode for the given key.
    ''' </summary>
    Public Sub SaveConfigValue(ByVal key As String, ByVal value As String)

        Dim d As XmlDataDocument = Library.ConfigValueFacade.GetInstance.DataDocument

        ' Constraint checking on the DataSet behind the XmlDataDocument is switched off before the
        ' XML text is changed in place. It is not switched back on here, so the setting persists
        ' on the facade's document.
        d.DataSet.EnforceConstraints = False

        ' The key must exist in the loaded config. With no match, returnNode keeps its value from
        ' the previous search, or stays Nothing before any match, and the next line writes to that
        ' node.
        Me.FindNode(d.DocumentElement, key)
        returnNode.InnerText = value
        ' The facade is asked to resynchronize only after the node text has changed, so it works
        ' from the new value.
        ConfigValueFacade.GetInstance.SynchronizeXMLDataDocumentWithNewRootConfigValue()

    End Sub

End Class

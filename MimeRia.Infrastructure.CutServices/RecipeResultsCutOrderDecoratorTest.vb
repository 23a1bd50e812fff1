' Tests the cut-order decorator, which arranges the cut pieces of a RecipeResults against a
' minimum last length. SetUp fills a shared collection with one RecipeResults of 25, 15 and 5 foot
' pieces in recipe units, and TearDown swaps in an empty collection. The sync tests build their
' own RecipeResults, persist the pattern, insert a piece at the front and decorate. They then
' check that this piece stays first and the rest follow the persisted order.
Imports NUnit.Framework
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface.Constants

<TestFixture()> Public Class RecipeResultsCutOrderDecoratorTest

    ''' <summary>
    ''' Resetting it after each test keeps SetUp from adding to an earlier test's entry.
    ''' </summary>
    Private RecipeResultsCollection As New Collection

    Public Sub New()
        MyBase.New()
    End Sub

    'When Cut Piece is less than Min Last length a Trim Piece is needed
    <SetUp()> Public Sub Init()

        'create instance
        Dim objRecipeResults As RecipeResults = RecipeResults.GetInstance
        'add cut piece lengths in feet with their prod ix
        objRecipeResults.AddCutPiece(0, UnitConversion.GetInstance.Convert(25, UOM.feet.Description.ToString, RecipeBase.RECIPE_UOM))
        objRecipeResults.AddCutPiece(1, UnitConversion.GetInstance.Convert(15, UOM.feet.Description.ToString, RecipeBase.RECIPE_UOM))
        objRecipeResults.AddCutPiece(2, UnitConversion.GetInstance.Convert(5, UOM.feet.Description.ToString, RecipeBase.RECIPE_UOM))

        ' Pieces enter as ProdIx 0, 1, 2 with 25, 15 and 5 feet, so the 5 foot piece starts last.
        RecipeResultsCollection.Add(objRecipeResults)


    End Sub

    'tear down
    <TearDown()> Public Sub Dispose()
        RecipeResultsCollection = New Collection
    End Sub

    <Test()> Public Sub TestCutOrder()

        Dim objRecipeResultsCutOrderDecorator As RecipeResultsCutOrderDecorator = RecipeResultsCutOrderDecorator.GetInstance
        ' With a 10 foot minimum the 5 foot last piece is too short, so the result must end on a
        ' longer piece.
        objRecipeResultsCutOrderDecorator.MinLastLength = UnitConversion.GetInstance.Convert(10, UOM.feet.Description.ToString, RecipeBase.RECIPE_UOM)
        Dim objRecipeResultsCol As Collection = objRecipeResultsCutOrderDecorator.Decorate(RecipeResultsCollection)
        ' VB Collection indexes start at 1, so Item(1) is the RecipeResults added in SetUp.
        Dim objRecipeResults As RecipeResults = CType(objRecipeResultsCol.Item(1), RecipeResults)
        Dim arrCutLengths() As Double = objRecipeResults.GetLengths
        Dim arrProdIx() As Integer = objRecipeResults.GetProdIx

        'check last cut length is greater than the min last length
        Assert.IsTrue(arrCutLengths(2) > objRecipeResultsCutOrderDecorator.MinLastLength)

        'check the 15 feet piece is last and the 5 feet piece comes before it
        Assert.IsTrue(arrCutLengths(2).Equals(UnitConversion.GetInstance.Convert(15, UOM.feet.Description.ToString, RecipeBase.RECIPE_UOM)))
        Assert.IsTrue(arrProdIx(2).Equals(1))

        Assert.IsTrue(arrCutLengths(1).Equals(UnitConversion.GetInstance.Convert(5, UOM.feet.Description.ToString, RecipeBase.RECIPE_UOM)))
        Assert.IsTrue(arrProdIx(1).Equals(2))

    End Sub

    <Test()> Public Sub SyncChangedCutPiecesTest()
        Dim lRecipeResults As RecipeResults = RecipeResults.GetInstance
        'Set up pattern
        lRecipeResults.AddCutPiece(1, 100)
        lRecipeResults.AddCutPiece(2, 200)
        lRecipeResults.AddCutPiece(3, 300)
        lRecipeResults.AddCutPiece(4, 400)
        lRecipeResults.AddCutPiece(5, 40)
        ' Run cut order Decorator, lets say that a drop was wiped off the end
        Dim lRecipeResultCutOrder As RecipeResultsCutOrderDecorator = RecipeResultsCutOrderDecorator.GetInstance
        ' The 40 piece added last is under this minimum, so the decorator has a short last piece
        ' to handle. The 50 is passed unconverted, like the lengths above.
        lRecipeResultCutOrder.MinLastLength = 50
        ' Persisting happens before the 1500 piece with ProdIx 15 goes in at position 0. The loop
        ' below starts at index 1 because only the pieces after that one are expected to match the
        ' persisted list.
        lRecipeResults.PersistPattern()
        lRecipeResults.InsertPiece(15, 1500, 0)
        ' Called on a single RecipeResults here, not on a Collection.
        lRecipeResultCutOrder.Decorate(lRecipeResults)
        Assert.AreEqual(15, lRecipeResults.CutPieces(0).ProdIx, "The drop got moved and should not of")


        Dim lIx As Integer = 1
        For Each lCutPiece As RecipeResults.CutPiece In lRecipeResults.PersistedCutPieces
            Assert.AreEqual(lCutPiece.ProdIx, lRecipeResults.CutPieces(lIx).ProdIx, "The persisted cut pieces are not in the same order as they are in the Cut Pieces array")
            lIx += 1
        Next

    End Sub

    ''' <summary>
    ''' Same steps as SyncChangedCutPiecesTest, but every piece is at least 100, above the minimum
    ''' of 50, so no short last piece exists for the decorator to move.
    ''' </summary>
    <Test()> Public Sub SyncUnchangedCutPiecesTest()
        Dim lRecipeResults As RecipeResults = RecipeResults.GetInstance
        'Set up pattern
        lRecipeResults.AddCutPiece(1, 100)
        lRecipeResults.AddCutPiece(2, 200)
        lRecipeResults.AddCutPiece(3, 300)
        lRecipeResults.AddCutPiece(4, 400)

        ' Run cut order Decorator, lets say that a drop was wiped off the end
        Dim lRecipeResultCutOrder As RecipeResultsCutOrderDecorator = RecipeResultsCutOrderDecorator.GetInstance
        lRecipeResultCutOrder.MinLastLength = 50
        lRecipeResults.PersistPattern()
        lRecipeResults.InsertPiece(15, 1500, 0)
        lRecipeResultCutOrder.Decorate(lRecipeResults)
        Assert.AreEqual(15, lRecipeResults.CutPieces(0).ProdIx, "The drop got moved and should not of")


        Dim lIx As Integer = 1
        For Each lCutPiece As RecipeResults.CutPiece In lRecipeResults.PersistedCutPieces
            Assert.AreEqual(lCutPiece.ProdIx, lRecipeResults.CutPieces(lIx).ProdIx, "The persisted cut pieces are not in the same order as they are in the Cut Pieces array")
            lIx += 1
        Next

    End Sub
End Class

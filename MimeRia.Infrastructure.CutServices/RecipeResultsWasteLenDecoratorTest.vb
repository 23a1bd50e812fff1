Imports NUnit.Framework
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface.Constants

<TestFixture()> Public Class RecipeResultsWasteLenDecoratorTest

    ''' <summary>
    ''' Init adds one RecipeResults, so the test reads it as item 1 of this 1-based Collection.
    ''' </summary>
    Private RecipeResultsCollection As New Collection

    Public Sub New()
        MyBase.New()
    End Sub

    <SetUp()> Public Sub Init()

        'create instance
        Dim objRecipeResults As RecipeResults = RecipeResults.GetInstance
        'add cut piece lengths in feet with their prod ix
        objRecipeResults.AddCutPiece(0, UnitConversion.GetInstance.Convert(25, UOM.feet.Description.ToString, RecipeBase.RECIPE_UOM))
        objRecipeResults.AddCutPiece(1, UnitConversion.GetInstance.Convert(15, UOM.feet.Description.ToString, RecipeBase.RECIPE_UOM))
        ' Cut pieces are 25, 15 and 5 ft, with prod ix 0, 1 and 2.
        objRecipeResults.AddCutPiece(2, UnitConversion.GetInstance.Convert(5, UOM.feet.Description.ToString, RecipeBase.RECIPE_UOM))

        RecipeResultsCollection.Add(objRecipeResults)

    End Sub

    'The fake data provider should account for any behavior when dealing with cuts trimmed from stock
    'the issue encountered in the wood shop is the defect cut end trimmed different from the stock
    'however it only occurs with the first or second pieces cut from the stock. We need to know what kind
    'of behavior is expected in the first cut 

    'tear down
    <TearDown()> Public Sub Dispose()
        RecipeResultsCollection = Nothing
    End Sub

    <Test()> Public Sub TestWasteLen()
        Dim objRecipeResultsWasteLenDecorator As RecipeResultsWasteLenDecorator = RecipeResultsWasteLenDecorator.GetInstance

        'for the first item, data is passed manually where Waste is unknown and known
        CType(RecipeResultsCollection(1), RecipeResults).WasteLen = 0
        ' DropLen is half the configured WasteLength. For example, a WasteLength of 24 gives a
        ' DropLen of 12.
        CType(RecipeResultsCollection(1), RecipeResults).DropLen = CType(ConfigValueFacade.GetInstance.GetConfigValue(Configs.WasteLength.Description).Value, Double) / 2
        ' WasteLen starts at 0, so any nonzero value after Decorate comes from the decorator.
        Dim objRecipeResultsCol As Collection = objRecipeResultsWasteLenDecorator.Decorate(RecipeResultsCollection)

        ' Asserts on the entry in the original collection, so the decorator must change that
        ' RecipeResults itself, not only the returned collection.
        Assert.AreEqual(CType(ConfigValueFacade.GetInstance.GetConfigValue(Configs.WasteLength.Description).Value, Double) / 2, CType(RecipeResultsCollection(1), RecipeResults).WasteLen)

    End Sub
End Class

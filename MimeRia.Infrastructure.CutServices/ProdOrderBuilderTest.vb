' Runs the selectors, the stock lookup and ProdOrderBuilderReal against the work orders in
' NUnitTestWorkOrder.xml. Before each test, Init loads that file through WorkOrderFacade, takes a
' work order iterator and the material list iterator derived from it, and hands both, plus the
' RatingsDictionary, to the builder. Selector tests fill the ratings dictionary with sponsor type,
' cuttability, saw type and similar entries, call GetResource, print each resource's runtime type
' and assert on the count or on the first resource's full type name. Non-cuttable variants first
' advance the work order iterator four places.
Imports System.Xml.XPath

Imports NUnit.Framework

<TestFixture()> Public Class ProdOrderBuilderTest

    ''' <summary>
    ''' Facade over the loaded work order data; it supplies the iterators and answers the
    ''' cuttability and product description queries.
    ''' </summary>
    Dim _workOrderFacade As WorkOrderFacade
    Dim _WOIter As XPathNodeIterator    ' A work order iterator
    ''' <summary>
    ''' Taken once in Init from the work order _WOIter is on, so a test that moves to another work
    ''' order asks the facade for a fresh material list iterator.
    ''' </summary>
    Dim _MLIter As XPathNodeIterator    ' A material list iterator
    ''' <summary>
    ''' Builder under test; Init gives it both iterators and the ratings dictionary before any test
    ''' calls GetWOProductCollection or Build.
    ''' </summary>
    Dim _prodOrderBuilder As ProdOrderBuilderReal

    <SetUp()> Public Sub Init()

        ' The data set goes in first, the work order iterator is read from the facade after it,
        ' and the material list iterator is derived from that work order iterator.
        _workOrderFacade = WorkOrderFacade.GetInstance
        _workOrderFacade.XMLDataSet(New XMLDataSet("workOrderDefaultView.xsd", "NUnitTestWorkOrder.xml"))
        _WOIter = _workOrderFacade.GetWOIterator
        _MLIter = _workOrderFacade.GetMaterialListDetailIterator(_WOIter)

        _prodOrderBuilder = ProdOrderBuilderReal.GetInstance
        _prodOrderBuilder.WOIter = _WOIter
        _prodOrderBuilder.MLIter = _MLIter
        _prodOrderBuilder.RatingsDictionary = RatingsDictionary.GetInstance

    End Sub

    ''' <summary>
    ''' Init assigns these fields again before every test, so clearing them here leaves no iterator
    ''' position from one test visible through them in the next.
    ''' </summary>
    <TearDown()> Public Sub Dispose()
        _prodOrderBuilder = Nothing
        _workOrderFacade = Nothing
        _WOIter = Nothing
        _MLIter = Nothing
    End Sub

    <Test()> Public _
    Sub TestGetStockResource()
        Dim stockSelector As StockSelector = StockSelector.GetInstance
        Dim ratingsDictionary As RatingsDictionary = RatingsDictionary.GetInstance

        ' UnlimitedProxy as the source inventory and IStock as the sponsor type are the two
        ' entries this stock lookup sets, both stored as enum name strings.
        ratingsDictionary(RatingParameter.SourceInventory.ToString) = _
        StockType.UnlimitedProxy.ToString

        ratingsDictionary(RatingParameter.SponsorType.ToString) = _
                        SponsorType.IStock.ToString

        Dim stockResourceCol As ResourceCollection = _
            stockSelector.GetResource(ratingsDictionary)

        Dim resource As Object
        Console.WriteLine("*** TestGetStockResource")
        ' Runtime type names go to the test output for inspection; only the count is checked, so
        ' the test fails when the collection comes back empty.
        For Each resource In stockResourceCol
            Console.WriteLine("Stock Resource=" + resource.GetType.ToString)
        Next
        Console.WriteLine("")

        Assert.IsTrue(stockResourceCol.Count > 0)

    End Sub

    <Test()> Public _
    Sub TestGetRecipeResourceCuttable()
        Dim recipeCuttable As Boolean
        Dim recipeSelector As RecipeSelector = RecipeSelector.GetInstance
        Dim ratingsDictionary As RatingsDictionary = RatingsDictionary.GetInstance
        ' Cuttability of the work order that _WOIter points at after Init.
        recipeCuttable = _workOrderFacade.WOIsCuttable(_WOIter)
        Console.WriteLine("*** TestGetRecipeResourceCuttable")
        Console.WriteLine("isCuttable=" & recipeCuttable)
        Console.WriteLine("")
        ' isCuttable and UseOptimizer are stored as Boolean values, while the sponsor type below
        ' is stored as its enum name string.
        ratingsDictionary.Add(RatingParameter.isCuttable.ToString, recipeCuttable)
        ratingsDictionary.Add(RatingParameter.UseOptimizer.ToString, True)
        ratingsDictionary(RatingParameter.SponsorType.ToString) = _
            SponsorType.IRecipe.ToString

        Dim recipeResourceCol As ResourceCollection = _
            recipeSelector.GetResource(ratingsDictionary)

        Dim resource As Object

        For Each resource In recipeResourceCol
            Console.WriteLine("  Stock Resource=" + resource.GetType.ToString)
        Next
        Console.WriteLine("")
        ' The assertion compares the full runtime type name of the entry at index 0, so renaming
        ' or moving the PeachCobbler class breaks it even if selection is unchanged.
        resource = recipeResourceCol(0)
        Assert.AreEqual("MimeRia.Infrastructure.CutServices.PeachCobbler", resource.GetType.ToString)
    End Sub

    <Test()> Public _
    Sub TestGetProdOrderResourceCuttable()
        Dim productionOrderCuttable As Boolean
        Dim prodOrderSelector As ProdOrderSelector = ProdOrderSelector.GetInstance
        Dim ratingsDictionary As RatingsDictionary = RatingsDictionary.GetInstance

        productionOrderCuttable = _workOrderFacade.WOIsCuttable(_WOIter)
        Console.WriteLine("*** TestGetProdOrderResourceCuttable")
        Console.WriteLine("isCuttable=" & productionOrderCuttable)
        ' The saw line is a fixed string; the saw type itself reaches the selector through the
        ' SawType entry below.
        Console.WriteLine("HundeggerSaw=True")

        ratingsDictionary.Add(RatingParameter.isCuttable.ToString, _
                              productionOrderCuttable)
        ratingsDictionary.Add(RatingParameter.SawType.ToString, _
                              SawTypes.Hundegger.ToString)
        ' With isCuttable True, these entries match the ones for which ProdOrderSponsorTest
        ' expects HundeggerBVXSponsor to rate 5.
        ratingsDictionary.Add(RatingParameter.CreateHundeggerOpt.ToString(), _
                              True)
        ratingsDictionary.Item(RatingParameter.SponsorType.ToString) = SponsorType.IProdOrder.ToString

        Dim prodOrderResourceCol As ResourceCollection = prodOrderSelector.GetResource(ratingsDictionary)

        Dim resource As Object

        For Each resource In prodOrderResourceCol
            Console.WriteLine(resource.GetType.ToString)
        Next

        Console.WriteLine("")
        Assert.IsTrue(prodOrderResourceCol.Count > 0)
    End Sub

    <Test()> Public _
    Sub TestGetRecipeResourceNonCuttable()
        Dim recipeCuttable As Boolean
        Dim recipeSelector As RecipeSelector = RecipeSelector.GetInstance
        Dim ratingsDictionary As RatingsDictionary = RatingsDictionary.GetInstance
        Dim resource As Object
        Dim recipeResourceCol As ResourceCollection
        ' temp refers to the same XPathNodeIterator object as _WOIter, so the moves below also
        ' move _WOIter until Init assigns it again for the next test.
        Dim temp As XPathNodeIterator = _WOIter
        Dim i As Integer

        'Shift the iterator by 4 to a non cuttable WO
        For i = 1 To 4
            ' If GetWOIterator leaves the iterator on the first work order, as the loop in
            ' ProdOrderIteratorTest assumes, four moves reach the fifth of the eleven work orders.
            temp.MoveNext()
        Next

        recipeCuttable = _workOrderFacade.WOIsCuttable(temp)
        Console.WriteLine("*** TestGetRecipeResourceNonCuttable")
        Console.WriteLine("isCuttable=" & recipeCuttable)
        Console.WriteLine("HundeggerSaw=True")
        Console.WriteLine("")
        ' Unlike the cuttable recipe test, no UseOptimizer entry is added; SawType Hundegger is
        ' set instead, and the first resource must be CheeseCake.
        ratingsDictionary.Add(RatingParameter.isCuttable.ToString, recipeCuttable)
        ratingsDictionary.Add(RatingParameter.SawType.ToString, _
                              SawTypes.Hundegger.ToString)
        ratingsDictionary(RatingParameter.SponsorType.ToString) = _
            SponsorType.IRecipe.ToString

        recipeResourceCol = _
            recipeSelector.GetResource(ratingsDictionary)

        resource = recipeResourceCol(0)
        Assert.AreEqual("MimeRia.Infrastructure.CutServices.CheeseCake", resource.GetType.ToString)

    End Sub

    <Test()> Public _
    Sub TestGetProdOrderResourceNonCuttable()
        Dim nonCuttable As Boolean
        Dim prodOrderSelector As ProdOrderSelector = ProdOrderSelector.GetInstance
        Dim ratingsDictionary As RatingsDictionary = RatingsDictionary.GetInstance
        Dim resourceCol As ResourceCollection
        Dim resource As Object
        Dim temp As XPathNodeIterator = _WOIter
        Dim i As Integer

        'Shift the iterator by 4 to a non cuttable WO
        For i = 1 To 4
            temp.MoveNext()
        Next

        ' nonCuttable receives WOIsCuttable's result for the fifth work order as it is, without
        ' negation.
        nonCuttable = _workOrderFacade.WOIsCuttable(temp)

        Console.WriteLine("*** TestGetProdOrderResourceNonCuttable")
        Console.WriteLine("isCuttable=" & nonCuttable)
        Console.WriteLine("HundeggerSaw=True")
        ratingsDictionary.Add(RatingParameter.isCuttable.ToString, nonCuttable)
        ratingsDictionary.Add(RatingParameter.SawType.ToString, _
                              SawTypes.Hundegger.ToString)
        ratingsDictionary.Item(RatingParameter.SponsorType.ToString) = SponsorType.IRecipe.ToString
        resourceCol = prodOrderSelector.GetResource(ratingsDictionary)

        resource = resourceCol(0)
        Console.WriteLine(resource.GetType.ToString)
        Console.WriteLine("")
        ' The first resource must be the NonCuttable type, compared by full runtime type name.
        Assert.AreEqual("MimeRia.Infrastructure.CutServices.NonCuttable", resource.GetType.ToString)
    End Sub

    <Test()> Public _
    Sub TestGetInvProductCollectionCuttable()
        Dim stockProducts As Collection
        Dim sampleInvProduct As Product
        Dim stockSelector As StockSelector = StockSelector.GetInstance
        Dim ratingsDictionary As RatingsDictionary = RatingsDictionary.GetInstance
        Dim resourceCol As ResourceCollection
        Dim productDescription As String
        Dim stockCollection As StockCollection

        ratingsDictionary.Item(RatingParameter.SponsorType.ToString) = SponsorType.IStock.ToString
        ratingsDictionary.Item(RatingParameter.SourceInventory.ToString) = StockType.UnlimitedProxy.ToString
        resourceCol = stockSelector.GetResource(ratingsDictionary)
        ' Material list description read through _MLIter, which Init derived from the work order
        ' _WOIter was on.
        productDescription = _workOrderFacade.GetMLProductDescription(_MLIter)
        stockCollection = StockCollection.GetInstance
        stockProducts = stockCollection.GetProducts("", productDescription, resourceCol)

        Console.WriteLine("*** TestGetInvProductCollectionCuttable")
        ' For Each converts each element to Product as it is assigned, so a non-Product entry in
        ' the collection throws InvalidCastException.
        For Each sampleInvProduct In stockProducts
            Console.WriteLine(sampleInvProduct.ProductDescription & "|" & _
                              sampleInvProduct.LengthUOM & "|" & sampleInvProduct.DecimalLength & _
                              "|" & sampleInvProduct.ProductQty)
        Next
        Console.WriteLine("")
        ' The VB Collection is 1-based, so Item(2) is the second product; with fewer than two
        ' products this line throws before the assertion runs.
        sampleInvProduct = CType(stockProducts.Item(2), Product)
        Assert.AreEqual(productDescription, sampleInvProduct.ProductDescription)
    End Sub

    <Test()> Public _
    Sub TestGetInvProductCollectionNonCuttable()
        Dim stockProducts As Collection
        Dim sampleInvProduct As Product
        Dim stockSelector As StockSelector = StockSelector.GetInstance
        Dim ratingsDictionary As RatingsDictionary = RatingsDictionary.GetInstance
        Dim resourceCol As ResourceCollection
        Dim productDescription As String
        Dim mlIter As XPathNodeIterator
        Dim temp As XPathNodeIterator = _WOIter
        Dim i As Integer
        Dim stockCollection As StockCollection

        'Shift the iterator by 4 to a non cuttable WO
        For i = 1 To 4
            temp.MoveNext()
        Next

        ratingsDictionary.Item(RatingParameter.SponsorType.ToString) = _
            SponsorType.IStock.ToString

        ratingsDictionary.Item(RatingParameter.SourceInventory.ToString) = _
            StockType.UnlimitedProxy.ToString

        resourceCol = stockSelector.GetResource(ratingsDictionary)

        ' _MLIter still belongs to the work order from Init, so a material list iterator is taken
        ' again from the moved temp iterator.
        mlIter = _workOrderFacade.GetMaterialListDetailIterator(temp)
        productDescription = _workOrderFacade.GetMLProductDescription(mlIter)

        stockCollection = StockCollection.GetInstance

        stockProducts = stockCollection.GetProducts("", productDescription, resourceCol)

        Console.WriteLine("*** TestGetInvProductCollectionNonCuttable")

        For Each sampleInvProduct In stockProducts
            Console.WriteLine(sampleInvProduct.ProductDescription & "|" & _
                              sampleInvProduct.LengthUOM & "|" & sampleInvProduct.DecimalLength & _
                              "|" & sampleInvProduct.ProductQty)
        Next
        Console.WriteLine("")

        ' Item(1) is the first product of the 1-based Collection, so at least one matching product
        ' must be found.
        sampleInvProduct = CType(stockProducts.Item(1), Product)

        Assert.AreEqual(productDescription, sampleInvProduct.ProductDescription)

    End Sub

    <Test()> Public _
    Sub TestGetWOProductCollectionCuttable()

        ' WOProductCollection is read only after this call, on the builder that Init wired to both
        ' iterators.
        _prodOrderBuilder.GetWOProductCollection()

        Dim woProducts As Collection = _prodOrderBuilder.WOProductCollection

        Console.WriteLine("*** TestGetWOProductCollectionCuttable")

        Dim productMD As ProductMetadata

        ' Each entry is a ProductMetadata whose Product property carries the description, unit,
        ' length and quantity printed here.
        For Each productMD In woProducts

            Console.WriteLine(productMD.Product.ProductDescription & "|" & _
                              productMD.Product.LengthUOM & "|" & productMD.Product.DecimalLength & _
                              "|" & productMD.Product.ProductQty)

        Next
        Console.WriteLine("")

        ' Exactly 47 entries are expected for the fixture data; changing NUnitTestWorkOrder.xml or
        ' how the builder collects products changes this count.
        Assert.IsTrue(woProducts.Count = 47)

    End Sub

    <Ignore("Disabled Until Refactoring Completed")> Public _
    Sub TestGetWOProductCollectionNonCuttable()

        ' Build stands in for GetWOProductCollection here; WOProductCollection is read afterwards
        ' in the same way.
        _prodOrderBuilder.Build("CutStation", "73183")

        Dim woProducts As Collection = _prodOrderBuilder.WOProductCollection

        Console.WriteLine("*** TestGetWOProductCollectionNonCuttable")

        Dim productMD As ProductMetadata

        For Each productMD In woProducts

            Console.WriteLine(productMD.Product.ProductDescription & "|" & _
                              productMD.Product.LengthUOM & "|" & productMD.Product.DecimalLength & _
                              "|" & productMD.Product.ProductQty)

        Next
        Console.WriteLine("")

        ' woProducts(1) is the first entry of the 1-based Collection; its product must have a
        ' DecimalLength of 0.
        Assert.AreEqual(0, CType(woProducts(1), ProductMetadata).Product.DecimalLength)

    End Sub

End Class

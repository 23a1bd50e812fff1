' NUnit tests for stock selection and for the process objects. In the selector tests, a ratings
' dictionary keyed by "SourceInventory" and "SponsorType" goes to StockSelector. The resources it
' returns are checked directly and then asked for products matching a description, on their own or
' through StockCollection. Other fixtures check that CheeseCake returns recipe results for an
' inventory, that UnlimitedProxySponsor gives different ratings for two sponsor types, and that
' WorkProcess and WorkStation keep names, ratings and an assigned process across Clone. Each test
' builds its own ratings and collections, so only the instance fetched in SetUp carries over
' between the lines of a fixture's tests.
Imports NUnit.Framework


Public Class SponsorRatingTest

End Class

Public Class SponsorTypeTest


End Class

<TestFixture()> Public Class IStockSelectorTest
    ''' <summary>
    ''' Fetched again by Init before every test in this fixture through GetInstance.
    ''' </summary>
    Private _testSelector As StockSelector
    <SetUp()> Public Sub Init()

        _testSelector = StockSelector.GetInstance()

    End Sub
    <Test()> Public Sub GetResources()
        Dim TestRatings As RatingsDictionary = RatingsDictionary.GetInstance()
        ' This pair of rating keys is what the selector is given. The test expects it to yield
        ' exactly one resource.
        TestRatings.Item("SourceInventory") = "UnlimitedProxy"
        TestRatings.Item("SponsorType") = "IStock"
        ' The collection created here is replaced by GetResource's result on the next line, so
        ' only the returned collection is checked.
        Dim Resources As ResourceCollection = ResourceCollection.GetInstance()
        Resources = _testSelector.GetResource(TestRatings)
        Assert.AreEqual(1, Resources.Count)
    End Sub

    <Test()> Public Sub CheckResources()
        Dim TestRatings As RatingsDictionary = RatingsDictionary.GetInstance()
        TestRatings.Item("SourceInventory") = "UnlimitedProxy"
        TestRatings.Item("SponsorType") = "IStock"
        Dim Resources As ResourceCollection = ResourceCollection.GetInstance()
        Resources = _testSelector.GetResource(TestRatings)
        ' CType throws InvalidCastException if the first resource is not an UnlimitedProxy, so the
        ' cast itself checks the resource type before IsNotNull runs.
        Dim testInventory As UnlimitedProxy = CType(Resources.Item(0), UnlimitedProxy)
        Assert.IsNotNull(testInventory)

        ' The test expects exactly one product for this description when the first argument is
        ' empty and the third is Nothing.
        Dim testCollection As Collection = testInventory.GetProducts("", "Parallam 2.5", Nothing)
        Assert.AreEqual(1, testCollection.Count)

        ' Microsoft.VisualBasic.Collection is 1-based, so Item(1) is its first element, while the
        ' resource list above is read with Item(0).
        Dim testProduct As Product = CType(testCollection.Item(1), Product)
        Assert.AreEqual("Parallam 2.5", testProduct.ProductDescription)

    End Sub

    <Test()> Public Sub TestEndtoEnd()
        Dim TestRatings As RatingsDictionary = RatingsDictionary.GetInstance()
        TestRatings.Item("SourceInventory") = "UnlimitedProxy"
        TestRatings.Item("SponsorType") = "IStock"
        Dim testStock As StockCollection = StockCollection.GetInstance()
        ' The selector's resources are passed straight into StockCollection.GetProducts, covering
        ' the selector-to-stock path and expecting the same single product as CheckResources.
        Dim testCollection As Collection = testStock.GetProducts("", "Parallam 2.5", _testSelector.GetResource(TestRatings), Nothing)
        Assert.AreEqual(1, testCollection.Count)

        Dim testProduct As Product = CType(testCollection.Item(1), Product)
        Assert.AreEqual("Parallam 2.5", testProduct.ProductDescription)

    End Sub

    ''' <summary>
    ''' A SKU fetched from every stock, then from a resource list that holds no stock, then from
    ''' every stock again gives the full set the second time too, also after a Clear.
    ''' </summary>
    <Test()> Public Sub RepeatSkuAfterResourceFetchGetsEveryStock()
        Dim testStock As StockCollection = StockCollection.GetInstance()
        ' The two-argument overload's count is the baseline that the later calls must match, and
        ' it must be at least one.
        Dim allStocks As Integer = testStock.GetProducts("", "Parallam 2.5").Count
        Assert.Greater(allStocks, 0)
        ' An empty ResourceCollection must yield no products. It sits between two full fetches to
        ' show that it leaves no lasting filter behind.
        Assert.AreEqual(0, testStock.GetProducts("", "Parallam 2.5", ResourceCollection.GetInstance(), Nothing).Count)

        Assert.AreEqual(allStocks, testStock.GetProducts("", "Parallam 2.5").Count)
        ' The full count must also come back after Clear.
        testStock.Clear()
        Assert.AreEqual(allStocks, testStock.GetProducts("", "Parallam 2.5").Count)
    End Sub

End Class

<TestFixture()> Public Class CheeseCakeTest

    <SetUp()> Public Sub Init()

    End Sub
    <TearDown()> Public Sub Dispose()
    End Sub

    <Test()> Public Sub TestCheeseCakeGetInstance()
        Assert.IsNotNull(CheeseCake.GetInstance())
    End Sub

    <Test()> Public Sub TestGetRecipeResultsCollection_UnlimitedInventory()
        'create an ingredients collection
        Dim metadata As ProductMetadata = ProductMetadata.GetInstance()
        ' The requirement asks for 400 units of "Lifting Block", matched against the inventory
        ' product of the same description.
        With metadata.Product
            .ProductDescription = "Lifting Block"
            .ProductQty = 400
        End With

        Dim requirements As New Collection
        requirements.Add(metadata)

        'create a products collection
        Dim block As Product = Product.GetInstance()
        With block
            .ProductDescription = "Lifting Block"
            ' The stocked quantity of Integer.MaxValue far exceeds the 400 required. Only a
            ' non-empty result is asserted, not its contents.
            .ProductQty = Integer.MaxValue
        End With

        Dim inventory As New Collection
        inventory.Add(block)

        'act
        Dim results As Collection = CheeseCake.GetInstance().GetRecipeResultsCollection(inventory, requirements, Nothing)

        'assert
        Assert.IsTrue(results.Count > 0)
    End Sub
End Class

<TestFixture()> Public Class UnlimitedProxySponsorTest

    Private _testSponsor As UnlimitedProxySponsor

    <SetUp()> Public Sub Init()

        _testSponsor = UnlimitedProxySponsor.GetInstance()

    End Sub

    <Test()> Public Sub TestIStockGetRating()
        Dim RatingsKey As String
        ' The starting value of 1 is overwritten by GetRating before the assert.
        Dim RatingsValue As Integer = 1
        RatingsKey = "isCuttable"

        Dim requestRatings As RatingsDictionary = RatingsDictionary.GetInstance()
        requestRatings.Item(RatingsKey) = True
        requestRatings.Item("SponsorType") = "IStock"
        requestRatings.Item("SourceInventory") = "UnlimitedProxy"
        ' With SponsorType "IStock" and SourceInventory "UnlimitedProxy" the rating must be 5. The
        ' IRecipe test below, which has no SourceInventory, expects 1.
        RatingsValue = _testSponsor.GetRating(requestRatings)

        Assert.AreEqual(5, RatingsValue)

    End Sub
    <Test()> Public Sub TestIRecipeGetRating()
        Dim RatingsKey As String
        Dim RatingsValue As Integer = 1
        RatingsKey = "isCuttable"

        Dim requestRatings As RatingsDictionary = RatingsDictionary.GetInstance()
        requestRatings.Item(RatingsKey) = True
        requestRatings.Item("SponsorType") = "IRecipe"
        RatingsValue = _testSponsor.GetRating(requestRatings)

        Assert.AreEqual(1, RatingsValue)

    End Sub

    <Test()> Public Sub TestGetResource()
        Dim collection As ResourceCollection = ResourceCollection.GetInstance()
        ' GetResource is called with no ratings here and must return one resource.
        collection = _testSponsor.GetResource()
        Assert.AreEqual(1, collection.Count)
    End Sub

End Class

<TestFixture()> Public Class ProcessTest

    <Test()> Public Sub GetAProcessObject()
        Dim myProcess As WorkProcess = WorkProcess.GetInstance
        ' Passes as long as GetInstance returns without throwing.
        Assert.IsTrue(True)
    End Sub

    <Test()> Public Sub TestProcessName()
        Dim myProcess As WorkProcess = WorkProcess.GetInstance
        myProcess.Name = "TestProcess"
        Assert.AreEqual("TestProcess", myProcess.Name)
    End Sub

    <Test()> Public Sub AddSchedRatingParm()
        Dim myProcess As WorkProcess = WorkProcess.GetInstance
        ' The check below reads the value back with RatingParameter.SourceInventory.ToString, so
        ' the dictionary key is the enum member's name.
        myProcess.AddSchedRating(RatingParameter.SourceInventory, "UnlimitedProxy")
        Dim Test As RatingsDictionary = myProcess.SchedInvRatings()
        Assert.AreEqual(1, Test.Count)
        Assert.AreEqual("UnlimitedProxy", Test.Item(RatingParameter.SourceInventory.ToString))
    End Sub

    <Test()> Public Sub AddProductionRatingParm()
        Dim myProcess As WorkProcess = WorkProcess.GetInstance
        ' Production ratings are read through ProduceInvRatings, apart from the SchedInvRatings
        ' used in the previous test.
        myProcess.AddProductionRating(RatingParameter.SourceInventory, "UnlimitedProxy")
        Dim Test As RatingsDictionary = myProcess.ProduceInvRatings()
        Assert.AreEqual(1, Test.Count)
        Assert.AreEqual("UnlimitedProxy", Test.Item(RatingParameter.SourceInventory.ToString))
    End Sub

    <Test()> Public Sub TestClone()
        Dim proto As WorkProcess
        proto = WorkProcess.GetInstance()
        proto.AddProductionRating(RatingParameter.SourceInventory, "UnlimitedProxy")
        ' The clone must carry the production rating added to the prototype before cloning.
        Dim myProcess As WorkProcess = CType(proto.Clone, WorkProcess)
        Dim Test As RatingsDictionary = myProcess.ProduceInvRatings()
        Assert.AreEqual(1, Test.Count)
        Assert.AreEqual("UnlimitedProxy", Test.Item(RatingParameter.SourceInventory.ToString))
    End Sub
End Class

<TestFixture()> Public Class WorkStationProcessFactoryTest

    <SetUp()> Public Sub Init()
        ' Each test starts with ProtoManager marked uninitialized, whatever earlier tests left
        ' behind.
        ProtoManager.GetInstance.IsInitialized = False
    End Sub

    <Test()> Public Sub GetAFactoryObject()
        Dim myFactory As WorkStationProcessFactory = WorkStationProcessFactory.GetInstance
        Assert.IsTrue(True)
    End Sub

End Class

<TestFixture()> Public Class WorkStationTest
    <Test()> Public Sub GetAWorkStationObject()
        Dim myWorkStation As WorkStation = WorkStation.GetInstance()
        Assert.IsTrue(True)
    End Sub

    <Test()> Public Sub TestWorkstationName()
        Dim myWorkStation As WorkStation = WorkStation.GetInstance()
        myWorkStation.Name = "TestWorkstation"
        Assert.AreEqual("TestWorkstation", myWorkStation.Name)
    End Sub

    <Test()> Public Sub TestSetIProcess()
        Dim myWorkStation As WorkStation = WorkStation.GetInstance()
        myWorkStation.Name = "TestWorkstation"
        Dim myProcess As WorkProcess = WorkProcess.GetInstance()
        myProcess.Name = "TestProcess"
        myWorkStation.SetProcess(myProcess)
        Assert.AreEqual("TestProcess", myWorkStation.GetProcess.Name)
    End Sub

    <Test()> Public Sub TestClone()
        Dim myWorkStation As WorkStation = WorkStation.GetInstance()
        myWorkStation.Name = "TestWorkstation"
        Dim myProcess As WorkProcess = WorkProcess.GetInstance()
        myProcess.Name = "TestProcess"
        myWorkStation.SetProcess(myProcess)
        ' The clone must keep the process assigned through SetProcess, checked by its name.
        Dim newWorkStation As WorkStation = CType(myWorkStation.Clone, WorkStation)
        Assert.AreEqual("TestProcess", newWorkStation.GetProcess.Name)
    End Sub

End Class

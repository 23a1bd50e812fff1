' Checks HundeggerBVXSponsor. With SawType Hundegger, isCuttable True, SponsorType IProdOrder and
' CreateHundeggerOpt True, GetRating must return 5, and GetResource must return exactly one
' resource.
Imports NUnit.Framework

<TestFixture()> Public Class ProdOrderSponsorTest

    Dim _testSponsor As HundeggerBVXSponsor

    <SetUp()> Public Sub Init()
        _testSponsor = HundeggerBVXSponsor.GetInstance

    End Sub

    <Test()> Public Sub TestProdOrderGetRating()
        Dim rating As Integer = 1
        Dim ratingsDictionary As RatingsDictionary = RatingsDictionary.GetInstance
        ratingsDictionary.Item(RatingParameter.SawType.ToString) = SawTypes.Hundegger.ToString
        ratingsDictionary.Item(RatingParameter.isCuttable.ToString) = True
        ratingsDictionary.Item(RatingParameter.SponsorType.ToString) = SponsorType.IProdOrder.ToString
        ratingsDictionary.Item(RatingParameter.CreateHundeggerOpt.ToString()) = True
        rating = _testSponsor.GetRating(ratingsDictionary)

        Assert.AreEqual(5, rating)
    End Sub

    <Test()> Public Sub TestGetResource()
        Dim resource As ResourceCollection = ResourceCollection.GetInstance
        ' The collection from GetInstance is replaced straight away; only the one GetResource
        ' returns is counted.
        resource = _testSponsor.GetResource

        Assert.AreEqual(1, resource.Count)
    End Sub

    <TearDown()> Public Sub dispose()
        _testSponsor = Nothing
    End Sub
End Class

' Checks HundeggerBVNSponsor's rating for a Hundegger production-order request and its resource
' list. SetUp makes a new sponsor for each test, and TearDown drops it.
Imports System.Security.Principal
Imports NUnit.Framework

<NUnit.Framework.TestFixture()> Public Class HundeggerBVNSponsorTest
	Private _testSponsor As HundeggerBVNSponsor

	<NUnit.Framework.SetUp()> Public Sub Init()
		_testSponsor = HundeggerBVNSponsor.GetInstance()
	End Sub

	<NUnit.Framework.Test()> Public Sub TestProdOrderGetRating()
		Dim iRating As Integer = 1
		Dim ratingsDictionary As RatingsDictionary = RatingsDictionary.GetInstance
		ratingsDictionary(RatingParameter.SawType.ToString) = SawTypes.Hundegger.ToString
		ratingsDictionary(RatingParameter.isCuttable.ToString) = True
		ratingsDictionary(RatingParameter.SponsorType.ToString) = SponsorType.IProdOrder.ToString
		ratingsDictionary(RatingParameter.CreateHundeggerNonOpt.ToString) = True
		' With saw type Hundegger, cuttable, sponsor type IProdOrder and CreateHundeggerNonOpt all
		' set, the sponsor is expected to rate 5; the starting value of 1 is overwritten.
		iRating = _testSponsor.GetRating(ratingsDictionary)
		Assert.AreEqual(5, iRating)
	End Sub

	<NUnit.Framework.Test()> Public Sub TestGetResource()
		Dim resColl As ResourceCollection = ResourceCollection.GetInstance
		resColl = _testSponsor.GetResource
		' GetResource is expected to return a collection holding exactly one resource.
		Assert.AreEqual(1, resColl.Count)
	End Sub

	<NUnit.Framework.TearDown()> Public Sub dispose()
		_testSponsor = Nothing
	End Sub
End Class

' Holds a StockSelector obtained before each test and one ignored method that expects exactly
' three sponsors with a given first entry. The method carries Ignore but no Test attribute.
Option Strict On

Imports NUnit.Framework

<TestFixture()> Public Class SelectorBaseTest

    Private _testSelector As StockSelector

    <SetUp()> Public Sub Init()
        _testSelector = StockSelector.GetInstance

    End Sub

    <Ignore("Bad Test, Can't Check for a Specific Sponsor Since Reflection Doesn't Guarantee Order")> Public Sub GetIResourceList()
        Dim larrResources As New ArrayList

        larrResources = _testSelector.GetSponsorList
        Assert.AreEqual(3, larrResources.Count)
        Assert.AreEqual("ProductionOrder.UnlimitedProxySponsor", larrResources.Item(0).ToString)


    End Sub

End Class

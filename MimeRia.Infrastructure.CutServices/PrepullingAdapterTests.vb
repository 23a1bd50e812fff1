' Pins the tolerance of PrepullingAdapterTester.TestPrepullMatch using three length pairs: equal
' lengths match, and lengths about 0.1 apart still match.
Imports NUnit.Framework

<TestFixture()> Public Class PrepullingAdapterTests

    <Test()> Public Sub TestMatchingLengths()
        Dim prepullingAdapterTesterInstance As PrepullingAdapterTester = PrepullingAdapterTester.GetInstance

        Assert.IsTrue(prepullingAdapterTesterInstance.TestPrepullMatch(3048.0, 3048.0))
    End Sub

    <Test()> Public Sub TestNonMatchingLengths()
        Dim prepullingAdapterTesterInstance As PrepullingAdapterTester = PrepullingAdapterTester.GetInstance

        ' A gap of about 0.1001 must fail, so the accepted gap lies between roughly 0.1 and
        ' 0.1001.
        Assert.IsFalse(prepullingAdapterTesterInstance.TestPrepullMatch(3048.0, 3048.1001))
    End Sub

    <Test()> Public Sub TestNearMatchingLengths()
        Dim prepullingAdapterTesterInstance As PrepullingAdapterTester = PrepullingAdapterTester.GetInstance

        Assert.IsTrue(prepullingAdapterTesterInstance.TestPrepullMatch(423.86, 423.96))
    End Sub

End Class

' Checks ProdOrderType's members: a value's ToString gives its name, MatchKey and MatchStr map a
' key or a name back to that value, and FirstItem and LastItem are HundeggerBVN and NonCuttable.
Imports NUnit.Framework

<TestFixture()> Public Class ProdOrderTypeTest

    <SetUp()> Public Sub Init()

    End Sub

    <Test()> Public Sub TestToString()

        Assert.IsTrue( _
        ProdOrderType.HundeggerBVX.ToString.Equals("HundeggerBVX"))

    End Sub

    <Test()> Public Sub TestMatchKey()

        ' Round trip: HundeggerBVX's Key goes through MatchKey and must come back as HundeggerBVX.
        Assert.IsTrue( _
        ProdOrderType.MatchKey( _
        ProdOrderType.HundeggerBVX.Key).ToString.Equals("HundeggerBVX"))

    End Sub

    <Test()> Public Sub TestMatchStr()

        Assert.IsTrue( _
        ProdOrderType.MatchStr( _
        ProdOrderType.HundeggerBVX.ToString).ToString.Equals("HundeggerBVX"))

    End Sub

    <Test()> Public Sub TestFirstItem()

        Assert.IsTrue( _
        ProdOrderType.FirstItem.ToString.Equals("HundeggerBVN"))

    End Sub

    <Test()> Public Sub TestLastItem()

        Assert.IsTrue( _
        ProdOrderType.LastItem.ToString.Equals("NonCuttable"))

    End Sub

    <TearDown()> Public Sub Dispose()

    End Sub

End Class

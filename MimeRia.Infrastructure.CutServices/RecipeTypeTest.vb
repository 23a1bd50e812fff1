Imports NUnit.Framework

<TestFixture()> Public Class RecipeTypeTest

    Public Sub New()
        MyBase.New()
    End Sub

    <SetUp()> Public Sub Init()
    End Sub

    <Test()> Public Sub TestToString()
        ' ToString is expected to return the element name exactly.
        Assert.IsTrue(RecipeType.RecipeTypeCandyCane.ToString().Equals("RecipeTypeCandyCane"))
    End Sub

    <Test()> Public Sub TestMatchKey()
        ' Round trip: Key, then MatchKey, must give back the same element.
        Assert.IsTrue(RecipeType.MatchKey(RecipeType.RecipeTypeCandyCane.Key()).ToString().Equals("RecipeTypeCandyCane"))
    End Sub

    <Test()> Public Sub TestMatchStr()
        Assert.IsTrue(RecipeType.MatchStr(RecipeType.RecipeTypeCandyCane.ToString()).ToString().Equals("RecipeTypeCandyCane"))
    End Sub

    <Test()> Public Sub TestFirstItem()
        ' FirstItem and LastItem fix the ends of the list, so adding an element before CandyCane
        ' or after CheeseCake breaks these tests.
        Assert.IsTrue(RecipeType.FirstItem().ToString().Equals("RecipeTypeCandyCane"))
    End Sub

    <Test()> Public Sub TestLastItem()
        Assert.IsTrue(RecipeType.LastItem().ToString().Equals("RecipeTypeCheeseCake"))
    End Sub

    <Test()> Public Sub TestEnumName()
        Dim lElement As String
        Dim lEnumerator As System.Collections.IEnumerator = RecipeType.Elements()
        Do While lEnumerator.MoveNext
            lElement = CType(lEnumerator.Current, RecipeType).ToString()
            ' Every element name must map back through EnumName to an element with the same name.
            Assert.IsTrue(lElement.Equals(RecipeType.EnumName(lElement).ToString()))
        Loop
    End Sub

    'This is just a sanity check - suppose someone adds or removes an enum, we want to be certain that the
    'enumeration returns the same string as the enumeration (hashable) names
    <Test()> Public Sub TestEnumeratorAgainstEnumNames()
        Dim lElementNames As Collections.ArrayList
        Dim lEnumerator As System.Collections.IEnumerator
        Dim lElement, lElementName As String
        Dim lElementCounter As Integer
        'We expect the lElements collection to build a list with the same number of elements
        'and in the same order as the Names enumeration

        Dim lElements As New Collections.ArrayList
        lEnumerator = RecipeType.Elements()
        Do While lEnumerator.MoveNext
            lElements.Add(CType(lEnumerator.Current, RecipeType).ToString())
        Loop

        lElementNames = New Collections.ArrayList
        ' Enum.GetNames returns names sorted by their underlying values, so Elements must list
        ' items in that order.
        For Each lElementName In System.Enum.GetNames(GetType(RecipeType.Names))
            lElementNames.Add(lElementName)
        Next

        'Check counters
        Assert.IsTrue(lElements.Count > 0)
        ' Counts must match before the names are compared by position.
        Assert.AreEqual(lElements.Count, lElementNames.Count)

        lElementCounter = 0
        For Each lElement In lElements
            Assert.IsTrue(lElement.Equals(CStr(lElementNames(lElementCounter))))
            lElementCounter += 1
        Next
    End Sub

    <TearDown()> Public Sub Dispose()
    End Sub
End Class

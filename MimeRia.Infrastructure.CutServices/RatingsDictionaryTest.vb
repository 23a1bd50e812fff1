' Checks RatingsDictionary. A value added under a RatingParameter name must be read back by key
' and found by Contains. The key BadEnumType must be rejected with ArgumentException, and Clear
' must leave the count at zero.
Imports NUnit.Framework


<TestFixture()> Public Class RatingsDictionaryTest

    Dim _testDictionary As RatingsDictionary

    <SetUp()> Public Sub Init()

        _testDictionary = RatingsDictionary.GetInstance

    End Sub

    <Test()> Public _
    Sub TestAddNewEntryByKey()

        _testDictionary.Add(RatingParameter.SponsorType.ToString, _
                            SponsorType.IStock.ToString)

        Assert.AreEqual(SponsorType.IStock.ToString, _
                        _testDictionary(RatingParameter.SponsorType.ToString))
    End Sub

    <Test()> Public _
    Sub TestForEntryByKey()

        _testDictionary.Add("SponsorType", "IStock")

        Assert.AreEqual(True, _
                        _testDictionary.Contains("SponsorType"))

    End Sub

    <Test()> Public _
    Sub TestAddBadEntry()
        Dim badKey As New Object
        Assert.Throws(Of ArgumentException)(Sub() _testDictionary.Add("BadEnumType", "IStock"))
    End Sub

    <Test()> Public _
    Sub TestClearDictionary()

        ' Keys here are plain strings matching RatingParameter names, and the values are Boolean
        ' strings rather than Boolean values.
        _testDictionary.Add("isCuttable", Boolean.TrueString)
        _testDictionary.Add("isBlocking", Boolean.FalseString)
        _testDictionary.Clear()

        Assert.AreEqual(0, _testDictionary.Count)
    End Sub
End Class

' Tests that LabelSubstituter returns a label whose text is truncated or replaced, with its length
' recomputed from the new text and its position kept. The expected lengths work out to 25 units
' per character in the Large font.
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class LabelSubstituterTest

    ' Setup
    <SetUp()> Sub Init()

        CutServiceSetup.GetInstance()
        ConfigValueFacade.GetInstance.LoadConfig()

    End Sub

    <Test()> Public Sub TestTruncation()

        Dim bt As BoardText = BoardText.GetInstance
        Dim lblsb As LabelSubstituter = LabelSubstituter.GetInstance
        bt.Build("Test Label", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        bt = lblsb.Truncate(bt, 6)

        Assert.AreEqual("Test", bt.LabelValue)
        ' The length follows the new text: 4 characters × 25 = 100.
        Assert.AreEqual(100, bt.LabelLength)

    End Sub

    <Test()> Public Sub TestSubstitution()

        Dim bt As BoardText = BoardText.GetInstance
        Dim lblsb As LabelSubstituter = LabelSubstituter.GetInstance
        bt.Build("Test Label", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        bt = lblsb.Substitute(bt, "New Text")

        Assert.AreEqual("New Text", bt.LabelValue)
        ' 8 characters, the space included, × 25 = 200.
        Assert.AreEqual(200, bt.LabelLength)

    End Sub

    <Test()> Public Sub TestNullLabel()

        Dim bt As BoardText = BoardText.GetInstance
        Dim lblsb As LabelSubstituter = LabelSubstituter.GetInstance
        bt.Build("Test Label", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        bt = lblsb.Substitute(bt, "")

        Assert.AreEqual("", bt.LabelValue)
        ' Empty text gives zero length rather than any fixed minimum.
        Assert.AreEqual(0, bt.LabelLength)

    End Sub

    <Test()> Public Sub TestSameLocation()

        Dim bt, newbt As BoardText
        bt = BoardText.GetInstance()
        newbt = BoardText.GetInstance
        Dim lblsb As LabelSubstituter = LabelSubstituter.GetInstance
        bt.Build("Test Label", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        bt.LabelRefX = 50
        bt.LabelRefY = 50
        newbt = lblsb.Substitute(bt, "New Text")

        ' Substitution carries the original X and Y over to the returned label, here both 50.
        Assert.AreEqual(bt.LabelRefX, newbt.LabelRefX)
        Assert.AreEqual(bt.LabelRefY, newbt.LabelRefY)

    End Sub

End Class

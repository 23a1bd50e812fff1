' Checks the length each label kind reports after Build: text scales with its characters, a mark
' has a fixed length, and a spacer takes the length passed in.
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class LabelTests

    ' Setup
    <SetUp()> Sub Init()

        CutServiceSetup.GetInstance()
        ConfigValueFacade.GetInstance.LoadConfig()

    End Sub

    <Test()> Public Sub CreateTextLabel()

        Dim lbl As ILabel = BoardText.GetInstance()
        lbl.Build("Test Label", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)

        ' 10 characters × 25 = 250 for the Large font.
        Assert.AreEqual(250, lbl.LabelLength)
        Assert.AreEqual("Large", lbl.LabelFontOutputName)

    End Sub

    <Test()> Public Sub CreateMarkLabel()

        Dim lbl As ILabel = BoardMark.GetInstance()
        lbl.Build("Test Label", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)

        ' The mark is 20 long despite its 10-character text.
        Assert.AreEqual(20, lbl.LabelLength)

    End Sub

    <Test()> Public Sub CreateSpacingLabel()

        Dim lbl As BoardSpacer = BoardSpacer.GetInstance()
        lbl.Build("Test Label", 10, 15, LabelTypes.PlotLabel)

        ' The length comes from Build's third argument, not from the text.
        Assert.AreEqual(15, lbl.LabelLength)

    End Sub

End Class

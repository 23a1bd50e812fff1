' Checks that LabelMover shifts a built label along X by a signed offset, counted from wherever
' the label already sits.
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class LabelMoverTest

    ' Setup
    <SetUp()> Sub Init()

        CutServiceSetup.GetInstance()
        ConfigValueFacade.GetInstance.LoadConfig()

    End Sub

    <Test()> Public Sub MoveLabelLeft()

        Dim lbl As BoardText = BoardText.GetInstance()
        Dim lm As LabelMover = LabelMover.GetInstance()
        lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lm.Move(lbl, -10)
        ' A freshly built label is expected at X 0, so the offset becomes its position: 0 + -10 =
        ' -10.
        Assert.AreEqual(-10, lbl.LabelRefX)

    End Sub

    <Test()> Public Sub MoveLabelRight()

        Dim lbl As BoardText = BoardText.GetInstance()
        Dim lm As LabelMover = LabelMover.GetInstance()
        lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lm.Move(lbl, 5.5)
        Assert.AreEqual(5.5, lbl.LabelRefX)

    End Sub

    <Test()> Public Sub MoveLabelRightAlreadyPlaced()

        Dim lbl As BoardText = BoardText.GetInstance()
        Dim lm As LabelMover = LabelMover.GetInstance()
        lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lbl.LabelRefX = 10
        lm.Move(lbl, 5.5)
        ' Move adds to the current position rather than setting it: a label at 10 ends at 10 + 5.5
        ' = 15.5.
        Assert.AreEqual(15.5, lbl.LabelRefX)

    End Sub

End Class

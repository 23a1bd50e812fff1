' Tests when LabelRegion.AddLabel accepts a label: it must lie wholly inside the region's length,
' clear of the configured end guard bands, and not overlap a label already added. The expected
' results imply that a Large "TestLabel" spans 225 units, 25 per character, and the cases below
' use that as their measure.
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class LabelRegionTest

    ' Setup
    <SetUp()> Sub Init()

        CutServiceSetup.GetInstance()
        ConfigValueFacade.GetInstance.LoadConfig()

    End Sub

    <Test()> Public Sub AddLabel()

        Dim lbl As BoardText = BoardText.GetInstance
        Dim lblr As LabelRegion = LabelRegion.GetInstance
        lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lbl.LabelRefX = 50
        lblr.Length = 300

        ' The label spans 50 to 275, inside 300, so it is accepted.
        Assert.IsTrue(lblr.AddLabel(lbl))

    End Sub

    ''' <summary>
    ''' With guard bands of 30 at both ends, a region of 300 keeps labels out of 0 to 30 and 270 to
    ''' 300, also when its length is set twice, as a part with an angled end does.
    ''' </summary>
    <Test()> Public Sub GuardBandsKeepLabelsOffBothEnds()

        ' The config objects are changed in place and restored in Finally, so the 30-unit bands do
        ' not carry over to later tests.
        Dim front = ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.PartFrontGuardband.Name)
        Dim rear = ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.PartRearGuardband.Name)
        Dim loaded As String() = {front.Value, rear.Value}
        front.Value = "30"
        rear.Value = "30"
        Try
            Dim lblr As LabelRegion = LabelRegion.GetInstance
            lblr.Length = 260
            lblr.Length = 300
            Dim labelAt = Function(x As Double)
                              Dim lbl As BoardText = BoardText.GetInstance
                              lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
                              lbl.LabelRefX = x
                              Return lbl
                          End Function

            Assert.IsFalse(lblr.AddLabel(labelAt(20)))
            ' labelAt(0).LabelLength is 225, so this label starts at 65 and ends at 290, inside
            ' the rear band.
            Assert.IsFalse(lblr.AddLabel(labelAt(290 - labelAt(0).LabelLength)))
            ' This label starts at 40 and ends at 265, clear of both bands, so it fits.
            Assert.IsTrue(lblr.AddLabel(labelAt(265 - labelAt(0).LabelLength)))
        Finally
            front.Value = loaded(0)
            rear.Value = loaded(1)
        End Try

    End Sub

    <Test()> Public Sub AddCollidingLabel()

        Dim lbl As BoardText = BoardText.GetInstance
        Dim lbl2 As BoardText = BoardText.GetInstance
        Dim lblr As LabelRegion = LabelRegion.GetInstance
        lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lbl.LabelRefX = 50
        lbl2.Build("AnotherTestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lbl2.LabelRefX = 70
        lblr.Length = 300

        Assert.IsTrue(lblr.AddLabel(lbl))
        ' The first label holds 50 to 275, and this one starts at 70, inside that span, so it is
        ' refused.
        Assert.IsFalse(lblr.AddLabel(lbl2))

    End Sub

    <Test()> Public Sub AddLabelOffFrontRegion()

        Dim lbl As BoardText = BoardText.GetInstance
        Dim lblr As LabelRegion = LabelRegion.GetInstance
        lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lbl.LabelRefX = -20
        lblr.RegionRefX = 50
        lblr.Length = 300

        ' The label starts at -20, before the region's start at 50.
        Assert.IsFalse(lblr.AddLabel(lbl))

    End Sub

    <Test()> Public Sub AddLabelOffBackRegion()

        Dim lbl As BoardText = BoardText.GetInstance
        Dim lblr As LabelRegion = LabelRegion.GetInstance
        lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lbl.LabelRefX = 290
        lblr.Length = 300

        ' 290 + 225 = 515 runs past the region's end at 300.
        Assert.IsFalse(lblr.AddLabel(lbl))

    End Sub

    <Test()> Public Sub AddLabelBiggerThanRegion()

        Dim lbl As BoardText = BoardText.GetInstance
        Dim lblr As LabelRegion = LabelRegion.GetInstance
        lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lblr.Length = 100

        ' A 225-unit label cannot fit in 100.
        Assert.IsFalse(lblr.AddLabel(lbl))

    End Sub

    <Test()> Public Sub AddLabelSameSizeAsRegion()

        Dim lbl As BoardText = BoardText.GetInstance
        Dim lblr As LabelRegion = LabelRegion.GetInstance
        lbl.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        lblr.Length = 225

        ' A label exactly as long as the region, left at its built X, is expected to fit, so equal
        ' length counts as inside.
        Assert.IsTrue(lblr.AddLabel(lbl))

    End Sub

End Class

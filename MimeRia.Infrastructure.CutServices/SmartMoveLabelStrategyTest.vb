' Tests for SmartMoveLabelStrategy, which places BoardText labels into a LabelRegion. The expected
' results show it shifting a label within its flex when the label clashes with one already placed,
' and dropping it when there is no room. Each test links the strategy to a NullLabelStrategy
' through NextReconciler and builds labels with Build. It then sets reference positions, flex and
' region length, and calls Reconcile once per label in order. Reconcile must return True even for
' a label that is not kept, so the outcome is read from the count of labelRegion.Labels and the
' final LabelRefX of entries.
Imports NUnit.Framework
Imports OptiFAB.CutService.Test
Imports MimeRia.Mfg.Library
Imports MimeRia.Infrastructure.Library



<TestFixture()> Public Class SmartMoveLabelStrategyTest
    <SetUp()> Public Sub Init()
        ' Runs before every test so that CutServiceSetup and the configuration values are loaded
        ' before any label is built or reconciled.
        CutServiceSetup.GetInstance()
        MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance().LoadConfig()

    End Sub

    <Test()> Public Sub PlaceSingleLabel()
        Dim label As BoardText = BoardText.GetInstance()
        Dim labelRegion As LabelRegion = LabelRegion.GetInstance()
        Dim placer As SmartMoveLabelStrategy = SmartMoveLabelStrategy.GetInstance()
        Dim finalReconciler As NullLabelStrategy = NullLabelStrategy.GetInstance()

        placer.NextReconciler = finalReconciler

        label.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label.LabelRefX = 50
        labelRegion.Length = 300
        ' A single label at LabelRefX 50 in a region 300 long must be accepted.
        Assert.IsTrue(placer.Reconcile(labelRegion, label))
    End Sub

    <Test()> Public Sub PlaceOverlappingLabels()
        Dim label1 As BoardText = BoardText.GetInstance()
        Dim label2 As BoardText = BoardText.GetInstance()
        Dim labelRegion As LabelRegion = LabelRegion.GetInstance()

        Dim placer As SmartMoveLabelStrategy = SmartMoveLabelStrategy.GetInstance()
        Dim finalReconciler As NullLabelStrategy = NullLabelStrategy.GetInstance()

        placer.NextReconciler = finalReconciler

        label1.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label1.LabelRefX = 50

        label2.Build("AnotherTestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label2.LabelRefX = 50
        ' The second label asks for the same LabelRefX 50 as the first but has LabelFlex 600. In a
        ' region 800 long both must end up in Labels.
        label2.LabelFlex = 600

        labelRegion.Length = 800

        Assert.IsTrue(placer.Reconcile(labelRegion, label1))
        Assert.IsTrue(placer.Reconcile(labelRegion, label2))
        Assert.AreEqual(2, labelRegion.Labels.Count)
    End Sub

    <Test()> Public Sub PlaceOverlappingLabelsNotQuiteFit()
        Dim label1 As BoardText = BoardText.GetInstance()
        Dim label2 As BoardText = BoardText.GetInstance()
        Dim labelRegion As LabelRegion = LabelRegion.GetInstance()

        Dim placer As SmartMoveLabelStrategy = SmartMoveLabelStrategy.GetInstance()
        Dim finalReconciler As NullLabelStrategy = NullLabelStrategy.GetInstance()

        placer.NextReconciler = finalReconciler

        label1.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label1.LabelRefX = 50

        label2.Build("AnotherTestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label2.LabelRefX = 50
        label2.LabelFlex = 600

        ' These are the same two labels as the previous test, but the region is 590 long instead
        ' of 800. Only one label is kept, and Reconcile still returns True for the second.
        labelRegion.Length = 590
        Assert.IsTrue(placer.Reconcile(labelRegion, label1))
        Assert.IsTrue(placer.Reconcile(labelRegion, label2))

        Assert.AreEqual(1, labelRegion.Labels.Count)

    End Sub

    <Test()> Public Sub PlaceNonPlaceableLabel()
        Dim label1 As BoardText = BoardText.GetInstance()
        Dim label2 As BoardText = BoardText.GetInstance()
        Dim labelRegion As LabelRegion = LabelRegion.GetInstance()

        Dim placer As SmartMoveLabelStrategy = SmartMoveLabelStrategy.GetInstance()
        Dim finalReconciler As NullLabelStrategy = NullLabelStrategy.GetInstance()

        placer.NextReconciler = finalReconciler

        label1.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label1.LabelRefX = 50

        label2.Build("AnotherTestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        ' The second label sits 40 to the right of the first and has no flex set. In the 300-long
        ' region only one label ends up in Labels.
        label2.LabelRefX = 90


        labelRegion.Length = 300
        Assert.IsTrue(placer.Reconcile(labelRegion, label1))
        Assert.IsTrue(placer.Reconcile(labelRegion, label2))

        Assert.AreEqual(1, labelRegion.Labels.Count)


    End Sub

    <Test()> Public Sub PlaceOverlappingLabelsMoveLeft()
        Dim label1 As BoardText = BoardText.GetInstance()
        Dim label2 As BoardText = BoardText.GetInstance()
        Dim labelRegion As LabelRegion = LabelRegion.GetInstance()

        Dim placer As SmartMoveLabelStrategy = SmartMoveLabelStrategy.GetInstance()
        Dim finalReconciler As NullLabelStrategy = NullLabelStrategy.GetInstance()

        placer.NextReconciler = finalReconciler

        label1.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label1.LabelRefX = 500

        label2.Build("AnotherTestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label2.LabelRefX = 400
        ' The first label is at 500. The second asks for 400 with LabelFlex 600 in an 800-long
        ' region, and both must be kept.
        label2.LabelFlex = 600

        labelRegion.Length = 800

        Assert.IsTrue(placer.Reconcile(labelRegion, label1))
        Assert.IsTrue(placer.Reconcile(labelRegion, label2))
        Assert.AreEqual(2, labelRegion.Labels.Count)

        ' The entry at Labels.Item(1) must end at LabelRefX 75, below both requested positions of
        ' 400 and 500, so a label was moved left.
        Assert.AreEqual(75, labelRegion.Labels.Item(1).LabelRefX)

    End Sub

    <Test()> Public Sub LabelFitsButNotWithPadding()
        Dim label1 As BoardText = BoardText.GetInstance()
        Dim label2 As BoardText = BoardText.GetInstance()
        Dim label3 As BoardText = BoardText.GetInstance()
        Dim labelRegion As LabelRegion = LabelRegion.GetInstance()

        Dim placer As SmartMoveLabelStrategy = SmartMoveLabelStrategy.GetInstance()
        Dim finalReconciler As NullLabelStrategy = NullLabelStrategy.GetInstance()

        placer.NextReconciler = finalReconciler

        label1.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label1.LabelRefX = 100

        label2.Build("AnotherTestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label2.LabelRefX = 430

        label3.Build("Squeeze", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        ' The third label asks for 450, 20 past the label at 430, and has no flex. It must be left
        ' out, leaving two labels.
        label3.LabelRefX = 450

        labelRegion.Length = 800

        Assert.IsTrue(placer.Reconcile(labelRegion, label1))
        Assert.IsTrue(placer.Reconcile(labelRegion, label2))
        Assert.IsTrue(placer.Reconcile(labelRegion, label3))
        Assert.AreEqual(2, labelRegion.Labels.Count)

    End Sub

    <Test()> Public Sub PlaceLabelExactFit()
        Dim label1 As BoardText = BoardText.GetInstance()
        Dim label2 As BoardText = BoardText.GetInstance()
        Dim label3 As BoardText = BoardText.GetInstance()
        Dim labelRegion As LabelRegion = LabelRegion.GetInstance()
        Dim placer As SmartMoveLabelStrategy = SmartMoveLabelStrategy.GetInstance()
        Dim finalReconciler As NullLabelStrategy = NullLabelStrategy.GetInstance()

        placer.NextReconciler = finalReconciler

        label1.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label1.LabelRefX = 100

        label2.Build("AnotherTestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label2.LabelRefX = 470

        label3.Build("Sze", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        label3.LabelRefX = 450
        ' The short third label asks for 450, between labels at 100 and 470, with LabelFlex 400.
        ' In a region 900 long all three must be kept.
        label3.LabelFlex = 400

        labelRegion.Length = 900

        Assert.IsTrue(placer.Reconcile(labelRegion, label1))
        Assert.IsTrue(placer.Reconcile(labelRegion, label2))
        Assert.IsTrue(placer.Reconcile(labelRegion, label3))
        Assert.AreEqual(3, labelRegion.Labels.Count)

        ' The entry at Labels.Item(2) must end at LabelRefX 370.
        Assert.AreEqual(370, labelRegion.Labels.Item(2).LabelRefX)

    End Sub

End Class

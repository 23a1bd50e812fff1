Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class LabelerTests

    ' Setup
    <SetUp()> Sub Init()

        ' Same setup as the other label fixtures, run before each test.
        CutServiceSetup.GetInstance()
        ConfigValueFacade.GetInstance.LoadConfig()

    End Sub

    ''' <summary>
    ''' A double mark from 100 to 400 whose right mark collides with a text label at 380 is placed
    ''' whole, and leaves no single mark of its own beside it.
    ''' </summary>
    <Test()> Public Sub DoubleMarkWhoseRightMarkCollidesLeavesNoSingleMark()

        Dim text As BoardText = BoardText.GetInstance
        text.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
        text.LabelRefX = 380
        Dim region As LabelRegion = LabelRegion.GetInstance
        region.Length = 1000
        Assert.IsTrue(region.AddLabel(text))

        Dim doubleMark As ILabel = BoardMark.GetInstance
        doubleMark.LabelRefX = 100
        doubleMark.LabelSecondaryRefX = 400
        doubleMark.Build("DoubleMark", SawFontTypes.Large, TextDirections.Normal, LabelTypes.DoubleMark)
        doubleMark.LabelLength = 300 + doubleMark.LabelLength
        Dim marker As MarkingStrategy = MarkingStrategy.GetInstance
        marker.NextReconciler = NullLabelStrategy.GetInstance

        Assert.IsTrue(marker.Reconcile(region, doubleMark))
        Assert.IsTrue(region.Labels.Contains(doubleMark))
        Assert.AreEqual(0, region.Labels.Cast(Of ILabel)().Count(Function(l) l.LabelType Is LabelTypes.SingleMark))

    End Sub

End Class

' Checks AlternateLabelStrategy.Reconcile against a LabelRegion in three cases: a lone label, two
' labels where one is expected to take the alternate text given to Init, and a hole label that is
' not added. Each test builds BoardText objects, sets their LabelRefX positions and the region
' Length in inches, then passes them to Reconcile one at a time. SetUp runs CutServiceSetup and
' loads configuration before every test.
Imports MimeRia.Infrastructure.Library
Imports NUnit.Framework
<NUnit.Framework.TestFixture()> Public Class AlternateLabelStrategyTest
	<NUnit.Framework.SetUp()> Public Sub Init()
		CutServiceSetup.GetInstance()
		ConfigValueFacade.GetInstance.LoadConfig()
	End Sub

	<NUnit.Framework.Test()> Public Sub PlaceSingleLabel()
		Dim boardText As BoardText = BoardText.GetInstance

		Dim labelsRegion As LabelRegion = LabelRegion.GetInstance
		Dim labelStrategy As AlternateLabelStrategy = AlternateLabelStrategy.GetInstance
		' Only Init is called here; unlike the other two tests, no NextReconciler is assigned.
		labelStrategy.Init("Alt")
		boardText.Build("Test", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
		' since we always look ahead 50 inches and, hence, ignore the first 50, set it there
		boardText.LabelRefX = 50D
		labelsRegion.Length = 300D
		Assert.IsTrue(labelStrategy.Reconcile(labelsRegion, boardText))
	End Sub

	<NUnit.Framework.Test()> Public Sub PlaceOverlappingLabels()
		Dim boardText As BoardText = BoardText.GetInstance
		Dim boardText2 As BoardText = BoardText.GetInstance

		Dim labelsRegion As LabelRegion = LabelRegion.GetInstance
		Dim labelStrategy As AlternateLabelStrategy = AlternateLabelStrategy.GetInstance
		Dim nullStrategy As NullLabelStrategy = NullLabelStrategy.GetInstance()
		' NullLabelStrategy is chained as NextReconciler before Init is called.
		labelStrategy.NextReconciler = nullStrategy
		labelStrategy.Init("Short")
		boardText.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
		boardText.LabelRefX = 10D

		boardText2.Build("AnotherTestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
		boardText2.LabelRefX = 300D

		labelsRegion.Length = 450D
		Assert.IsTrue(labelStrategy.Reconcile(labelsRegion, boardText))
		Assert.IsTrue(labelStrategy.Reconcile(labelsRegion, boardText2))
		Assert.AreEqual(2, labelsRegion.Labels.Count)
		' The stored label at index 1 is expected to carry the Init text "Short" rather than
		' either label's own text.
		Assert.AreEqual("Short", labelsRegion.Labels(1).LabelValue)
	End Sub

	<NUnit.Framework.Test()> Public Sub PlaceNonPlaceableLabel()
		Dim boardText As BoardText = BoardText.GetInstance
		Dim boardText2 As BoardText = BoardText.GetInstance

		Dim labelsRegion As LabelRegion = LabelRegion.GetInstance
		Dim labelStrategy As AlternateLabelStrategy = AlternateLabelStrategy.GetInstance
		Dim nullStrategy As NullLabelStrategy = NullLabelStrategy.GetInstance()
		labelStrategy.NextReconciler = nullStrategy
		labelStrategy.Init("Short")
		boardText.Build("TestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.HoleLabel)
		boardText2.Build("AnotherTestLabel", SawFontTypes.Large, TextDirections.Normal, LabelTypes.PlotLabel)
		boardText2.LabelRefX = 180D

		labelsRegion.Length = 200D

		' Both calls are expected to return True even though the region ends with only one label,
		' so a True result does not by itself mean a label was stored.
		Assert.IsTrue(labelStrategy.Reconcile(labelsRegion, boardText))
		Assert.IsTrue(labelStrategy.Reconcile(labelsRegion, boardText2))
		Assert.AreEqual(1, labelsRegion.Labels.Count)
	End Sub
End Class

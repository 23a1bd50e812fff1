' Checks that BoardLabelerFactory expands a comma-separated list of labeler names into labeler
' objects, in a fixed order.
Imports MimeRia.Infrastructure.Library
Imports NUnit.Framework
<NUnit.Framework.TestFixture()> Public Class BoardLabelerFactoryTest
	<NUnit.Framework.SetUp()> Public Sub Init()
		CutServiceSetup.GetInstance()
		ConfigValueFacade.GetInstance.LoadConfig()
	End Sub

	<NUnit.Framework.Test()> Public Sub GetLabelers()
		Dim strLabelersToDate As String = "Accessory,Hole"
		Dim labelers As ArrayList
		Dim factory As BoardLabelerFactory = BoardLabelerFactory.GetInstance
		labelers = factory.GetLabelers(strLabelersToDate)
		' The two names "Accessory,Hole" yield four labelers: the first is a SingleMarkingLabeler
		' and the one at index 3 is a HoleLabeler. LabelerType is read late-bound because
		' ArrayList items are typed Object.
		Assert.AreEqual(4, labelers.Count)
		Assert.AreEqual("SingleMarkingLabeler", labelers.Item(0).LabelerType.ToString)
		Assert.AreEqual("HoleLabeler", labelers.Item(3).LabelerType.ToString)
	End Sub
End Class

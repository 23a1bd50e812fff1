Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports NUnit.Framework
<NUnit.Framework.TestFixture()> Public Class BVXDataSetSimplifierAdapterTest

	<NUnit.Framework.SetUp()> Public Overridable Sub Init()
		' The returned object is discarded; building it sets the current thread's principal and
		' the database connection string before the config is loaded.
		CutServiceSetup.GetInstance()
		ConfigValueFacade.GetInstance.LoadConfig()
	End Sub

	<NUnit.Framework.Test()> Public Sub TestAdapter()
		Dim sourceTestFile As String = "BVXDataSetSimplifierAdapterTest.BVX.xml"
		Dim dataSet As New XMLDataSet(sourceTestFile)
		' The source file holds 294 Part nodes before adapting.
		Assert.AreEqual(294, dataSet.XmlDataDoc.SelectNodes("//Part").Count)
		Dim adapter As BVXDataSetSimplifierAdapter = BVXDataSetSimplifierAdapter.GetInstance
		With dataSet
			' Adapt gets the dataset's own XmlDataDoc rather than a copy, so the count below sees
			' the adapted nodes.
			adapter.Adapt(.XmlDataDoc)
		End With

		' Adapt changes the document in place, leaving 77 Part nodes.
		Assert.AreEqual(77, dataSet.XmlDataDoc.SelectNodes("//Part").Count)
	End Sub

	''' <summary>
	''' Nothing to release; SetUp rebuilds its state before each test.
	''' </summary>
	<NUnit.Framework.TearDown()> Public Overridable Sub Dispose()
	End Sub

End Class

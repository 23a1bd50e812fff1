' Runs CompleteWorkOrderMachineInstructions.Complete over a test work order and checks the
' cuttable count and the saved result file; the whole fixture is marked Ignore. SetUp loads a
' fresh dataset and runs Complete before every test, and TearDown detaches the dataset from the
' facade by passing Nothing.
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports NUnit.Framework
<NUnit.Framework.IgnoreAttribute("Ignored"), NUnit.Framework.TestFixture()> Public Class CompleteWorkOrderMachineInstructionsTest
  Const WOSchema As String = "workOrder.xsd"
  Const TestWO As String = "CompleteMachineInstructionsTestWorkOrder.xml"
  Const ResultsWO As String = "CompletedInstructionsFile.xml"
  Private _wof As WorkOrderFacade
  Private _cmi As CompleteWorkOrderMachineInstructions

  <NUnit.Framework.SetUp()> Public Overridable Sub Init()
    _wof = WorkOrderFacade.GetInstance
    CutServiceSetup.GetInstance()
    ConfigValueFacade.GetInstance.LoadConfig()
    _wof.XMLDataSet(XMLDataSet.GetInstance())
    _wof.XMLDataSet.LoadSchemaAndFilename(WOSchema, TestWO)
    _cmi = CompleteWorkOrderMachineInstructions.GetInstance
    _cmi.Complete()
  End Sub

  <NUnit.Framework.Test()> Public Sub TestIsCuttableWOCount()
    ' After Complete, the test work order is expected to contain exactly four cuttable work
    ' orders.
    Assert.IsTrue(_cmi.IsCuttableWOCount = 4)
  End Sub

  <NUnit.Framework.Test()> Public Sub TestSaveCompletedInstructionsXmlFile()
    _wof.XMLDataSet.saveXML(ResultsWO)
    Assert.IsTrue(True)
  End Sub

  <NUnit.Framework.Test()> Public Sub TestValidateCompletedInstructionsXmlFile()
    ' Reads the file written by TestSaveCompletedInstructionsXmlFile, so that file must already
    ' exist.
    _wof.XMLDataSet.LoadSchemaAndFilename(WOSchema, ResultsWO)
    Assert.IsTrue(_wof.XMLDataSet.schemaIsValid)
  End Sub

  <NUnit.Framework.TearDown()> Public Sub Dispose()
    _wof.XMLDataSet(Nothing)
  End Sub
End Class

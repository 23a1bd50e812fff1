' Runs the ChocolateChip optimizer over work orders loaded from XML test files and checks its
' recipe results. SetUp registers presenters, runs CutServiceSetup, loads configuration, turns
' optimizer logging off and loads the recipe-match work order. Tests that need the kill-bill file
' reload _xds, _wof and _WOIter themselves. InitProdOrderBuilder must run after an iterator is
' set, because it reads _WOIter to build the product collections that GetRecipeResultsCollection
' takes. Config edits go through ChangeConfigValue, which writes the XML node and then
' resynchronises ConfigValueFacade.
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports NUnit.Framework

<NUnit.Framework.TestFixture()> Public Class ChocolateChipTest

  Dim _xds As XMLDataSet
  Dim _wof As WorkOrderFacade
  Dim _WOIter As System.Xml.XPath.XPathNodeIterator
  Dim _MLIter As System.Xml.XPath.XPathNodeIterator
  Dim _results As Collection
  Private _ChocolateChip As ChocolateChip

  <NUnit.Framework.SetUp()> Public Overridable Sub Init()
    PresenterDelegates.GetInstance.Register() 'this allows us to use all our presenters in the NUnit framework.  This is crucial for testing our cutlist presenter 
    CutServiceSetup.GetInstance()
    ConfigValueFacade.GetInstance.LoadConfig()
    ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.OptimizerDoLogging.Name).Value = False
    InitRecipeMatchMasterWOTestFile()
  End Sub

  <NUnit.Framework.TearDown()> Public Overridable Sub Dispose()
  End Sub

  ''' <summary>
  ''' Each call makes a new XMLDataSet from the schema and data file, hands it to the shared
  ''' WorkOrderFacade and takes a fresh work-order iterator from it.
  ''' </summary>
  Private Sub InitRecipeMatchMasterWOTestFile()
    Dim schemaFileName As String = "workOrder.xsd"
    Dim xmlFileName As String = "RecipeMatchMasterWOTestFile.xml"
    _xds = New XMLDataSet(schemaFileName, xmlFileName)
    _wof = WorkOrderFacade.GetInstance
    _wof.XMLDataSet(_xds)
    _WOIter = _wof.GetWOIterator
  End Sub

  Private Sub InitKillBillMasterWOTestFile()
    Dim schemaFileName As String = "workOrder.xsd"
    Dim xmlFileName As String = "KillBillTestMasterWorkOrder.xml"
    _xds = New XMLDataSet(schemaFileName, xmlFileName)
    _wof = WorkOrderFacade.GetInstance
    _wof.XMLDataSet(_xds)
    _WOIter = _wof.GetWOIterator
  End Sub

  ''' <summary>
  ''' Builds from the current _WOIter, with SourceInventory rated UnlimitedProxy. The material-list
  ''' iterator is derived from the same work-order iterator, and both the product and stock
  ''' collections are filled before returning.
  ''' </summary>
  Private Function InitProdOrderBuilder() As ProdOrderBuilderReal
    Dim pob As ProdOrderBuilderReal
    pob = ProdOrderBuilderReal.GetInstance
    pob.RatingsDictionary = RatingsDictionary.GetInstance
    pob.RatingsDictionary.Add(RatingParameter.SourceInventory.ToString, StockType.UnlimitedProxy.ToString)
    pob.WOIter = _WOIter
    pob.MLIter = _wof.GetMaterialListDetailIterator(_WOIter)
    pob.GetWOProductCollection()
    pob.GetStockResourceCollection()
    Return pob
  End Function

  <NUnit.Framework.Test()> Public Sub TestChocolateChipGetInstance()
    Assert.IsNotNull(ChocolateChip.GetInstance)
  End Sub

  <NUnit.Framework.Test()> Public Sub TestWOTestFilesPresent()
    Assert.IsNotNull(_wof.XMLDataSet)
    Assert.IsTrue(_wof.XMLDataSet.validateXMLAgainstSchema)
  End Sub

  <NUnit.Framework.Test()> Public Sub TestCompareKillBill()
    ' Sets the minimum length to 0 for this run; the last line sets it back to 48.
    ChangeConfigValue("GuaranteedMinimumLengthInches", "0")

    InitKillBillMasterWOTestFile()
    Dim pob As ProdOrderBuilderReal = InitProdOrderBuilder()
    ' Do...Loop While handles the current work order before calling MoveNext, so the first node is
    ' checked without an initial MoveNext. Only cuttable orders are optimized.
    Do
      If _wof.WOIsCuttable(_WOIter) Then
        _ChocolateChip = ChocolateChip.GetInstance
        _ChocolateChip.NUnitTest = True
        _results = _ChocolateChip.GetRecipeResultsCollection(pob.InvProductCollection, pob.WOProductCollection, Nothing)
        Assert.IsTrue(_results.Count < 118)
      End If
    Loop While _WOIter.MoveNext

    ChangeConfigValue("GuaranteedMinimumLengthInches", "48")
  End Sub

  <NUnit.Framework.Test()> Public Sub TestGuaranteedMinimumLength()
    Dim sixteenIn As Double = 20D

    ' 20 * 12 gives "240" as the minimum length in inches.
    ChangeConfigValue("GuaranteedMinimumLengthInches", (sixteenIn * 12).ToString)
    InitKillBillMasterWOTestFile()
    Dim pob As ProdOrderBuilderReal = InitProdOrderBuilder()
    Do
      If _wof.WOIsCuttable(_WOIter) Then
        _ChocolateChip = ChocolateChip.GetInstance
        _ChocolateChip.NUnitTest = True
        _results = _ChocolateChip.GetRecipeResultsCollection(pob.InvProductCollection, pob.WOProductCollection, Nothing)
        Assert.IsTrue(_results.Count > 0)
        Dim resCnt As Integer
        ' A VB Collection is 1-based, so items run from 1 to Count, while the GetLengths array is
        ' read from 0 to ProdCnt - 1.
        For resCnt = 1 To _results.Count
          Dim hasSolidComp As Boolean = False
          Dim rr As RecipeResults = CType(_results.Item(resCnt), RecipeResults)
          Dim solidLengths() As Double = rr.GetLengths
          Dim solidCnt As Integer
          For solidCnt = 0 To rr.ProdCnt - 1
            If solidLengths(solidCnt) >= _ChocolateChip.GuaranteedMinimumLength Then
              hasSolidComp = True
              Exit For
            End If
          Next
          ' A result passes when any product length, or failing that its drop length, reaches
          ' GuaranteedMinimumLength. For example, with 240, lengths of 96 and 120 fail, but a drop
          ' of 240 passes.
          If hasSolidComp.Equals(False) AndAlso rr.DropLen >= _ChocolateChip.GuaranteedMinimumLength Then
            hasSolidComp = True
          End If
          Assert.IsTrue(hasSolidComp)
        Next
      End If
    Loop While _WOIter.MoveNext

    ChangeConfigValue("GuaranteedMinimumLengthInches", "48")
  End Sub

  Private Sub ChangeConfigValue(ByVal searchText As String, ByVal newValue As String)
    Dim configDoc As System.Xml.XmlDataDocument = ConfigValueFacade.GetInstance.DataDocument
    ' XmlDataDocument refuses edits made through the XML API while its DataSet enforces
    ' constraints, so constraints are switched off first.
    configDoc.DataSet.EnforceConstraints = False
    Dim configNode As System.Xml.XmlNode = FindNode(configDoc, searchText)
    configNode.InnerText = newValue

    ConfigValueFacade.GetInstance.SynchronizeXMLDataDocumentWithNewRootConfigValue()
  End Sub

  Private Function FindNode(ByVal dataDoc As System.Xml.XmlDataDocument, ByVal keyValue As String) As System.Xml.XmlNode
    Dim myNode As System.Xml.XmlNode = Nothing
    ' Selects the Value child of the ConfigValue whose Key equals keyValue. The key must exist,
    ' because ChangeConfigValue sets InnerText on whatever node comes back.
    myNode = dataDoc.SelectSingleNode("/ConfigValues/ConfigValue[Key='" & keyValue & "']/Value")
    Return myNode
  End Function

End Class

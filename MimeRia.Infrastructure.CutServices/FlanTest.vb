' Runs the Flan optimizer over work orders from XML test files and checks result counts, the
' guaranteed minimum length rule, and SOAP round-tripping of a results collection. SetUp registers
' presenters, runs CutServiceSetup, loads configuration, turns optimizer logging off and loads the
' recipe-match work order. Other tests swap in the kill-bill or perfect-fit file first.
' InitProdOrderBuilder reads the current _WOIter, so a work-order file must be loaded before it
' runs. The two serialization tests share a file name prefix, and the deserialize test reads what
' the serialize test wrote.
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports NUnit.Framework

<NUnit.Framework.TestFixture()> Public Class FlanTest

  Dim _xds As XMLDataSet
  Dim _wof As WorkOrderFacade
  Dim _WOIter As System.Xml.XPath.XPathNodeIterator
  Dim _MLIter As System.Xml.XPath.XPathNodeIterator
  Dim _results As Collection
  Private _flan As Flan

  <NUnit.Framework.SetUp()> Public Overridable Sub Init()
    PresenterDelegates.GetInstance.Register() 'this allows us to use all our presenters in the NUnit framework.  This is crucial for testing our cutlist presenter 
    CutServiceSetup.GetInstance()
    ConfigValueFacade.GetInstance.LoadConfig()
    ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.OptimizerDoLogging.Description).Value = False
    InitRecipeMatchMasterWOTestFile()
  End Sub

  <NUnit.Framework.TearDown()> Public Overridable Sub Dispose()
  End Sub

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
  ''' Same steps as the other loaders, using the perfect-fit data file; every call replaces the
  ''' facade's dataset and the iterator.
  ''' </summary>
  Private Sub InitPerfectFitWOTestFile()
    Dim schemaFileName As String = "workOrder.xsd"
    Dim xmlFileName As String = "NUnitPerfectFitTestWorkOrder.xml"
    _xds = New XMLDataSet(schemaFileName, xmlFileName)
    _wof = WorkOrderFacade.GetInstance
    _wof.XMLDataSet(_xds)
    _WOIter = _wof.GetWOIterator
  End Sub

  ''' <summary>
  ''' Fills the builder's inventory and work-order product collections from _WOIter, with
  ''' SourceInventory rated UnlimitedProxy. The material-list iterator is taken from the same
  ''' work-order iterator.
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

  <NUnit.Framework.Test()> Public Sub TestFlanGetInstance()
    Assert.IsNotNull(Flan.GetInstance)
  End Sub

  <NUnit.Framework.Test()> Public Sub TestWOTestFilesPresent()
    Assert.IsNotNull(_wof.XMLDataSet)
    Assert.IsTrue(_wof.XMLDataSet.validateXMLAgainstSchema)
  End Sub


  <NUnit.Framework.IgnoreAttribute("current settings cause test to fail"), NUnit.Framework.Test()> Public Sub TestCompareOptimizationStrategies()
    Do
      ' A new builder is made on every pass, before the cuttable check.
      Dim pob As ProdOrderBuilderReal = InitProdOrderBuilder()

      If _wof.WOIsCuttable(_WOIter) Then
        _flan = Flan.GetInstance
        _flan.NUnitTest = True
        _results = _flan.GetRecipeResultsCollection(pob.InvProductCollection, pob.WOProductCollection, Nothing)

        ' Only a non-null result has its count checked. The collection is still serialized under
        ' the work-order name, with special characters replaced.
        If Not _results Is Nothing Then
          Assert.IsTrue(_results.Count > 0)
        End If

        Dim srrc As SerializableRecipeResultsCollection = SerializableRecipeResultsCollection.GetInstance
        srrc.RecipeResultsCollection = _results
        srrc.Serialize(OutputDirectory.GetInstance.ReplaceSpecialChars(_wof.GetWOName(_WOIter)))

      End If
    Loop While _WOIter.MoveNext
  End Sub

  <NUnit.Framework.Test()> Public Sub TestCompareKillBill()
    InitKillBillMasterWOTestFile()
    Dim pob As ProdOrderBuilderReal = InitProdOrderBuilder()
    Do
      If _wof.WOIsCuttable(_WOIter) Then
        _flan = Flan.GetInstance
        _flan.NUnitTest = True
        _results = _flan.GetRecipeResultsCollection(pob.InvProductCollection, pob.WOProductCollection, Nothing)
        ' Above 102 results, the Flan results text is shown in a modal dialog before the assertion
        ' runs, so the test waits until the form is closed.
        If _results.Count > 102 Then
          Dim flat As New frmFlanTestResults
          flat.TextBox1.Text = _flan.Results
          flat.ShowDialog()
        End If
        Assert.IsTrue(_results.Count <= 102)
      End If
    Loop While _WOIter.MoveNext
  End Sub

  <NUnit.Framework.Test()> Public Sub TestPerfectFitOptimization()
    InitPerfectFitWOTestFile()
    Dim pob As ProdOrderBuilderReal = InitProdOrderBuilder()
    Do
      If _wof.WOIsCuttable(_WOIter) Then
        _flan = Flan.GetInstance
        _flan.NUnitTest = True
        _results = _flan.GetRecipeResultsCollection(pob.InvProductCollection, pob.WOProductCollection, Nothing)
        ' The perfect-fit data is expected to yield exactly 43 results for each cuttable work
        ' order.
        Assert.AreEqual(43, _results.Count)
      End If

    Loop While _WOIter.MoveNext
  End Sub

  <NUnit.Framework.Test()> Public Sub TestCompareMultInvLens()
    InitKillBillMasterWOTestFile()
    Dim pob As ProdOrderBuilderReal = InitProdOrderBuilder()
    Dim prod As Product
    ' One 532-inch joist goes in first, then the loop adds lengths of 120, 124, ... 240 inches,
    ' one piece each. That is 31 lengths, or 32 extra products in all.
    prod = UserDefinedInvItemTypeJoist.GetInstance
    prod.DecimalLength = 532D
    pob.InvProductCollection.Add(prod)
    Dim currentLen As Double = 120D
    Do
      prod = UserDefinedInvItemTypeJoist.GetInstance
      prod.DecimalLength = currentLen
      prod.ProductQty = 1
      pob.InvProductCollection.Add(prod)
      ' The loop condition is checked after the increment, so 240 is included. After adding 236
      ' the value becomes 240, which passes <= 240 and is added; the next value, 244, stops the
      ' loop.
      currentLen = currentLen + 4.0D
    Loop While currentLen <= 240D

    Do
      If _wof.WOIsCuttable(_WOIter) Then
        _flan = Flan.GetInstance
        _flan.NUnitTest = True
        _results = _flan.GetRecipeResultsCollection(pob.InvProductCollection, pob.WOProductCollection, Nothing)
        Assert.IsTrue(_results.Count > 0)
      End If
    Loop While _WOIter.MoveNext
  End Sub


  <NUnit.Framework.Test()> Public Sub TestGuaranteedMinimumLength()
    Dim sixteenIn As Double = 20D

    ' 20 * 12 writes "240" as the minimum length in inches; the last line restores 48.
    ChangeConfigValue("GuaranteedMinimumLengthInches", (sixteenIn * 12).ToString)
    InitKillBillMasterWOTestFile()
    Dim pob As ProdOrderBuilderReal = InitProdOrderBuilder()
    Do
      If _wof.WOIsCuttable(_WOIter) Then
        _flan = Flan.GetInstance
        _flan.NUnitTest = True
        _results = _flan.GetRecipeResultsCollection(pob.InvProductCollection, pob.WOProductCollection, Nothing)
        Assert.IsTrue(_results.Count > 0)
        Dim resCnt As Integer
        ' Collection items are 1-based; GetLengths is read from index 0 to ProdCnt - 1.
        For resCnt = 1 To _results.Count
          Dim hasSolidComp As Boolean = False
          Dim rr As RecipeResults = CType(_results.Item(resCnt), RecipeResults)
          Dim solidLengths() As Double = rr.GetLengths
          Dim solidCnt As Integer
          For solidCnt = 0 To rr.ProdCnt - 1
            If solidLengths(solidCnt) >= _flan.GuaranteedMinimumLength Then
              hasSolidComp = True
              Exit For
            End If
          Next
          ' The drop length counts only when no product length reached the minimum. For example,
          ' with 240, products of 96 and 120 plus a drop of 240 still pass.
          If hasSolidComp.Equals(False) AndAlso rr.DropLen >= _flan.GuaranteedMinimumLength Then
            hasSolidComp = True
          End If
          Assert.IsTrue(hasSolidComp)
        Next
      End If
    Loop While _WOIter.MoveNext

    ChangeConfigValue("GuaranteedMinimumLengthInches", "48")
  End Sub

#Region " Test Serialization of Recipe Results collection "
  ''' <summary>
  ''' File name prefix shared by the serialize and deserialize tests.
  ''' </summary>
  Private _prepend As String = "_test_"
  ''' <summary>
  ''' Score stored by the serialize test and compared after deserializing.
  ''' </summary>
  Private _testScore As Double = 12.345

  <NUnit.Framework.Test()> Public Sub TestSerializableResultsCollection()
    Dim acs As SerializableRecipeResultsCollection = SerializableRecipeResultsCollection.GetInstance
    ' An existing _results collection is kept; otherwise a new one starts. Either way, the test
    ' score is appended at the end.
    If _results Is Nothing Then
      _results = New Collection
    End If
    Dim rr As RecipeResults = RecipeResults.GetInstance
    rr.Score = _testScore
    _results.Add(rr)
    acs.RecipeResultsCollection = _results
    ' needed for consistent results on multiple runs
    System.IO.File.Delete(_prepend & "_RecipeResultsCollection.soap.xml")
    ' Serialize returns the path it wrote, and that file must exist afterwards.
    Dim file As String = acs.Serialize(_prepend)
    Assert.IsTrue(System.IO.File.Exists(file))
  End Sub

  <NUnit.Framework.Test()> Public Sub TestXDeserializableResultsCollection()
    Dim arc As SerializableRecipeResultsCollection = SerializableRecipeResultsCollection.GetInstance
    _results = arc.Deserialize(_prepend)
    Assert.IsNotNull(_results)
    ' The last item, at index Count in the 1-based Collection, must carry 12.345, matching what
    ' the serialize test appended at the end.
    Assert.IsTrue(CType(_results(_results.Count), RecipeResults).Score = _testScore)

  End Sub
#End Region

  Private Sub ChangeConfigValue(ByVal searchText As String, ByVal newValue As String)
    Dim configDoc As System.Xml.XmlDataDocument = ConfigValueFacade.GetInstance.DataDocument
    ' Constraints are turned off because XmlDataDocument rejects edits made through the XML API
    ' while its DataSet enforces them.
    configDoc.DataSet.EnforceConstraints = False
    Dim configNode As System.Xml.XmlNode = FindNode(configDoc, searchText)
    configNode.InnerText = newValue

    ' Runs after the node edit so the facade is resynchronised with the changed document.
    ConfigValueFacade.GetInstance.SynchronizeXMLDataDocumentWithNewRootConfigValue()
  End Sub

  Private Function FindNode(ByVal dataDoc As System.Xml.XmlDataDocument, ByVal keyValue As String) As System.Xml.XmlNode
    Dim myNode As System.Xml.XmlNode = Nothing
    ' Matches the ConfigValue whose Key equals keyValue and returns its Value node. The key must
    ' exist, because ChangeConfigValue sets InnerText on the result.
    myNode = dataDoc.SelectSingleNode("/ConfigValues/ConfigValue[Key='" & keyValue & "']/Value")
    Return myNode
  End Function

End Class

Imports System.Data.SqlTypes
Imports System.Xml
Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.bribeLioSharedServices.Resource
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.JalriTo
Imports OrmLib
Imports Sharp3D.Math.Core
Imports System.IO

Public Class CutServicesFacade
	Implements RenvoRaServicesFacade, Observer.IObserver


	Private Sub New()
		_PresenterProxy = PresenterProxy.GetInstance
		PresenterDelegates.GetInstance.Register()
	End Sub

	''' <summary>
	''' Returns a new facade on every call, not a shared one. CommitBatch reads thisProdRun and
	''' _jobIdsInBatch, and only OptimizeBatch and MainWorkSchedule on this same instance set
	''' them.
	''' </summary>
	Public Shared Function GetInstance() As CutServicesFacade
		Return New CutServicesFacade
       End Function

#Region "Data Fields"
       Public m_toScheduleWorkOrders As ToScheduleWorkOrders = ToScheduleWorkOrders.GetInstance
       Private MLdataSet As XMLDataSet
       Private nodelist As Xml.XmlNodeList
       Private _PresenterProxy As PresenterProxy
       Private _scheduleDateTime As String
       Private _dtpDateTime As Date
       Private thisProdRun As Integer
       Private _scheduleName As String
       Private _batchScheduleDate As Date
       ''' <summary>
       ''' Placeholder production run ID. Locks are tagged with it when the batch is set up and
       ''' retagged with the real ID once the dry run in MainWorkSchedule has produced one.
       ''' </summary>
       Private _dummyBatchID As Integer = -999
       Private _jobIdsInBatch As ArrayList
#End Region

#Region "Constants"

       Public Const WorkStation As String = "CutStation"
       Private Const LoggingDirectory As String = "Optimizer Logging"
       Private Const BLIPLogging As String = "BlipLogging"
#End Region

       Delegate Sub DELEGATE_CreateNewScenarioViaMCP(ByVal prodInvRs As ProductInventoryAndRecipeResults, ByVal productId As String)

       Public Del_CreateNewScenarioViaMCP As DELEGATE_CreateNewScenarioViaMCP = AddressOf CreateNewScenarioViaManualCutPattern

       ''' <summary>
       ''' Use the bridge method to schedule the work orders.
       ''' First fill a toScheduleDataSet with the work orders, the use the toSchedule method to schedule the work orders. The toSchedule method internaly calls all the other methods. It was not possible to have a return type of DataSet because threading and marshalling do not work with generic types.
       ''' </summary>
       ''' <param name="BatchSchduleDate">Date of the batch.</param>
       ''' <param name="BatchName">Select Name for the batch.</param>
       ''' <param name="BatchCreationDate">Creation date of the batch</param>
       ''' <param name="JobIDProductEntity">Dictionary with key=JobID and value= list of products</param>
       ''' <remarks></remarks>

       Public Sub OptimizeBatch(BatchSchduleDate As Date,
                                BatchName As String,
                                BatchCreationDate As Date,
                                JobIDProductEntity As Dictionary(Of String, Generic.List(Of ProductEntity))) _
                                Implements RenvoRaServicesFacade.OptimizeBatch


           ' MainWorkSchedule reads these fields later on another thread, so they must be set
           ' before CreateForm registers this instance with the progress bar.
           _dtpDateTime = BatchCreationDate
           _scheduleName = BatchName
           _batchScheduleDate = BatchSchduleDate
           ' Job IDs are kept as strings; they later filter project groupings on commit and go to
           ' CommitProdRun.
           _jobIdsInBatch = makeJobIdCollection(JobIDProductEntity.Keys)

           ' Work orders are queued in m_toScheduleWorkOrders here. CreateMasterWorkOrder merges
           ' them later, so this must run first.
           CreateInitialWorkOrders(JobIDProductEntity)
           ' No production run exists yet, so the user's locks get the -999 placeholder for now.
           AssociateLocksWithBatch()
           ' The form registers this instance as observer. Scheduling itself is started through
           ' Update(String), not from here.
           CreateForm()

       End Sub

       Public Sub MainWorkSchedule()
           Dim configFacade As ConfigValueFacade = ConfigValueFacade.GetInstance

           _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, 1 / 7, "Adding Jobs to Batch...")

           ' append the unique file number for this schedule run to all the product descriptions 
           m_toScheduleWorkOrders.AppendFileNumber()

           ' Uses the creation date, not the schedule date, with the time fixed at midnight,
           ' giving text of the form yyyy-MM-ddT00:00:00.
           _scheduleDateTime = Format(_dtpDateTime, "yyyy-MM-dd") & "T00:00:00"
           m_toScheduleWorkOrders.SetProductionDateTime(_scheduleDateTime) ' Needed for the ToScheduleWorkOrders to convert parent and child prodId strings into actual ids
           'set the output dir
           OutputDirectory.GetInstance.OutputFolderName = _scheduleName

           ' CBool on the config text throws InvalidCastException if the value is not a boolean
           ' string. When the flag is true the logging folder is left as it is; only a false flag
           ' reads the explicit directory.
           If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.OptimizerUseOutputDirectory.Name).Value) Then
               OptimizerLoggingDirectory.GetInstance.OutputFolder = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.OptimizerLoggingDirectory.Name).Value
           End If

           If Not CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.BLIPUseOutputDirectory.Name).Value) Then
               BLIPLoggingDirectory.GetInstance.OutputFolder = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.BLIPLoggingDirectory.Name).Value
           End If
           _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, 2 / 7, "Creating Master Work Order...")
           ' Runs after AppendFileNumber and SetProductionDateTime have altered the queued work
           ' orders, since it copies them into the master data set.
           CreateMasterWorkOrder()

           Dim wod As WorkOrderDataModel = WorkOrderDataModel.GetInstance
           Dim workOrderDataSet As XMLDataSet = wod.XmlDataSet


           ' Check if there are pre-pulled pieces that need to be handled.  This check will also update the RequiredQuatity field
           ' in the conversionTable with the number of needed pieces for optimization.
           _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, 3 / 7, "Checking For Pre-Pulls...")
           ' BlockingPanelConfiguration needs to be empty before you build it otherwise items will keep getting added everytime
           BlockingPanelConfiguration.GetInstance.Clear()

           ' Check for work orders with missing machine instructions and attempt to complete them. 
           _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, 4 / 7, "Updating Missing Machine Instructions...")
           ' Same WorkStation name as the dry run and the scenario builder use.
           Dim machineInstructions As CompleteWorkOrderMachineInstructions = CompleteWorkOrderMachineInstructions.GetInstance()
           machineInstructions.Build(CutServicesFacade.WorkStation)
           machineInstructions.Complete()

           ' Create the list of Panels that can block panels off
           _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, 5 / 7, "Getting Blocking Panel Settings...")
           GetBlockingPanelOptions()

           ' Clear the OptimizerOutputManager data before creating the productionrun.
           OptimizerOutputManager.GetInstance.Clear()
           _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, 6 / 7, "Initializing Production Run...")
           ' Later scenario queries walk every key in OptiCache. Clearing it above keeps results
           ' from an earlier batch out of this run.
           Dim prodRun As IProdRun = ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name)
           prodRun.DryRun(WorkStation, "")
           ' CommitBatch passes this through CShort, so an ID above 32767 raises
           ' OverflowException there.
           thisProdRun = prodRun.ProdRunID

           'We will want to close locked jobs but we only associate the prodRunId
           'to the locks for a dryRun.  Therefore we must reassociate the prodRunId
           'with real value (it is currently set to '-999').
           AssociateLocksWithBatch(thisProdRun)

           ' put the work order data into the database
           DBPortal.GetInstance().Remove("work_order")
           ' workOrderDataSet is the master data set filled by CreateMasterWorkOrder.
           Dim toDb As New WorkOrderToDB(workOrderDataSet.XmlDataDoc)
           'Added for Optifab Load issue resolution...
           DBPortal.GetInstance.AddDbMgr("work_order", BlockingPanelOptionUtil.GetConnectionString)

           toDb.ProductionRunName = _scheduleName
           toDb.BatchScheduleDate = _batchScheduleDate
           ' Same key as the db manager registered just above under "work_order".
           toDb.Uid = "work_order"

           toDb.ProductionRunID = prodRun.ProdRunID

           ' Depends on OutputFolderName having been set to the batch name earlier in this
           ' method.
           toDb.ProductionFilePath = OutputDirectory.GetInstance.FinalDirectory

           toDb.Save()

           'Close form after saving production run
           closeForm()

       End Sub


       Private Sub AssociateLocksWithBatch()
           AssociateLocksWithBatch(_dummyBatchID)
       End Sub

       ''' <summary>
       ''' Retags every lock owned by the current user and session, whatever batch it was tagged
       ''' with before. If none match, CommitAll has nothing to write.
       ''' </summary>
       Private Sub AssociateLocksWithBatch(batchID As Integer)

           ' Starts empty; the query below uses whatever value sessionId holds after GetUserId
           ' returns.
           Dim sessionId As String = String.Empty
           Dim userId As String = Util.GetUserId(sessionId)

           'Create a DataManager
           Dim manager As DataManager = New DataManager(Config.Dsn)

           'Specify filter for locks with a matching userid and sessionid:
           manager.QueryCriteria.Clear()

           manager.QueryCriteria.And(JoinPath.Lock.Columns.UserID, userId)
           manager.QueryCriteria.And(JoinPath.Lock.Columns.SessionID, sessionId)

           'Get a collection of locks that satisfy the criteria
           Dim locks As LockCollection = manager.GetLockCollection()

           For Each batchLock As JalriTo.Lock In locks

               batchLock.ProductionRunID = batchID
           Next batchLock

           manager.CommitAll()

       End Sub

       ''' <summary>
       ''' Starts the whole schedule on a new thread and returns at once without waiting for it.
       ''' </summary>
       Public Function Update(state As String) As Boolean Implements Observer.IObserver.Update
           Dim t As New Threading.Thread(AddressOf MainWorkSchedule)
           t.Start()
       End Function

       ''' <summary>
       ''' This overload ignores both arguments and does nothing.
       ''' </summary>
       Public Function Update(state As String, ByRef dataObject As Object) As Boolean Implements Observer.IObserver.Update
           Return False
       End Function

       ''' <summary>
       ''' Each key must be a numeric job ID, since CInt throws on anything else. An empty
       ''' dictionary queues no work orders.
       ''' </summary>
       Private Sub CreateInitialWorkOrders(JobIDProductEntity As Dictionary(Of String, Generic.List(Of ProductEntity)))

           Dim idenum As IDictionaryEnumerator = CType(JobIDProductEntity.GetEnumerator, IDictionaryEnumerator)

           Dim matlist As Xml.XmlDataDocument

           Dim rawcatdt As DataTable = Nothing


           While idenum.MoveNext
               matlist = New Xml.XmlDataDocument
               matlist = GetMaterialListForJob(CInt(idenum.Key))
               ' GetMaterialListForJob already rebuilt MLdataSet; this swaps in the separately
               ' parsed document it returned, which the ID conversion and XPath queries below
               ' work on.
               MLdataSet.XmlDataDoc = matlist
               For Each prodEnt As ProductEntity In CType(idenum.Value, IEnumerable)
                   ' Runs once per product on the same job document, with a null table.
                   ConvertProductIDs.GetInstance.ConvertIDs(MLdataSet.XmlDataDoc, rawcatdt)
                   Dim nodelist As Xml.XmlNodeList
                   ' The result is the shared nodelist field, which the next product overwrites;
                   ' the local variable only shadows that field.
                   nodelist = CreateNodelListForProduct(prodEnt)
                   ' Save jobID
                   m_toScheduleWorkOrders.Add(prodEnt.IsCuttable, prodEnt.ProductId, GetProductDescription(MLdataSet.XmlDataDoc, prodEnt.ProductId), nodelist)
               Next
           End While
       End Sub

       ''' <summary>
       ''' Returns the material list of a job.
       ''' </summary>
       ''' <param name="JobId">unique id</param>
       ''' <returns>Xml document.</returns>
       ''' <remarks>Also sets the MLdataSet from the material list.
       ''' </remarks>
       Private Function GetMaterialListForJob(JobId As Integer) As Xml.XmlDataDocument

           Dim moaek As New JalriTo.MaterialImportConvertor
           Dim matlist As MaterialListImport = moaek.GetDataset(JobId)
           ' MLdataSet and the returned document are two separate parses of the same XML; edits
           ' to one are not seen in the other.
           MLdataSet = New XMLDataSet(New MemoryStream(System.Text.Encoding.UTF8.GetBytes(matlist.GetXml)))
           Dim matXmlDataDoc As Xml.XmlDataDocument = New Xml.XmlDataDocument
           matXmlDataDoc.LoadXml(matlist.GetXml)

           Return matXmlDataDoc

       End Function

       Private Function CreateNodelListForProduct(ByVal product As ProductEntity) As XmlNodeList

           ' CType of a Boolean to String yields "True" or "False"; ToLower makes it match the
           ' lowercase XML text, e.g. isCuttable='true'. A detail matches only if its header also
           ' carries the product's plan level.
           Dim xpath As String =
               "//materialListDetail" &
               "[../materialListHeader/planLevel='" & product.Level & "'" &
               " and productDetail/isCuttable='" & CType(product.IsCuttable, String).ToLower & "'" &
               " and productDetail/productID='" & product.ProductId & "']"

           nodelist = MLdataSet.XmlDataDoc.SelectNodes(xpath)

           Dim productNode As XmlNode

           Dim newNode As XmlNode
           ' Each PrependChild puts the new node first, so the final child order is the reverse
           ' of the injection order: jobID (if added), jobName, siteName, projectGroup,
           ' outfeedOptimization, pieceFunction, sortOrder, outfeedCartID, bundleID, panelID,
           ' then the original children.
           For Each newNode In nodelist

               'Inject panelID into xml
               If newNode.SelectSingleNode("./panelID") Is Nothing Then
                   ' Empty placeholder, added only if the detail lacks one, so existing values
                   ' survive.
                   productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "panelID", Nothing)
                   newNode.PrependChild(productNode)
               End If
           Next

           'inject bundle ID
           For Each newNode In nodelist

               'Inject bundleID into xml
               If newNode.SelectSingleNode("./bundleID") Is Nothing Then
                   productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "bundleID", Nothing)
                   newNode.PrependChild(productNode)
               End If
           Next

           'inject Outeed Cart ID
           For Each newNode In nodelist

               'Inject outfeedCartID into xml
               If newNode.SelectSingleNode("./outfeedCartID") Is Nothing Then
                   productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "outfeedCartID", Nothing)
                   newNode.PrependChild(productNode)
               End If
           Next

           'indroduce sort order to the wordorder
           For Each newNode In nodelist

               'Inject sortOrder into xml
               If newNode.SelectSingleNode("./sortOrder") Is Nothing Then
                   productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "sortOrder", Nothing)
                   newNode.PrependChild(productNode)
               End If
           Next

           'Inject Piece Function into xml
           For Each newNode In nodelist
               ' Added without a presence check, unlike the placeholders above; a node passed
               ' through here twice gets a second copy of this and each following field up to
               ' jobName.
               productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "pieceFunction", Nothing)
               productNode.InnerText = PieceFunctionTypes.Job.Description
               newNode.PrependChild(productNode)
           Next

           'Inject outfeedOptimization into xml
           For Each newNode In nodelist
               productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "outfeedOptimization", Nothing)
               productNode.InnerText = product.OutfeedOptimization
               newNode.PrependChild(productNode)
           Next

           'Inject projectGroup into xml
           For Each newNode In nodelist
               productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "projectGroup", Nothing)
               productNode.InnerText = product.ProjectGroup
               newNode.PrependChild(productNode)
           Next

           'Inject siteName into xml
           For Each newNode In nodelist
               productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "siteName", Nothing)
               productNode.InnerText = product.SiteName
               newNode.PrependChild(productNode)
           Next

           ' Inject Job Name in to XML
           For Each newNode In nodelist
               productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "jobName", Nothing)
               productNode.InnerText = product.Job
               newNode.PrependChild(productNode)
           Next

           'Inject JobID into XML
           For Each newNode In nodelist

               'Inject JobID into XML
               If newNode.SelectSingleNode("./jobID") Is Nothing Then
                   ' An existing jobID is kept and stays in its original position rather than
                   ' first.
                   productNode = MLdataSet.XmlDataDoc.CreateNode(XmlNodeType.Element, "jobID", Nothing)
                   productNode.InnerText = product.JobID
                   newNode.PrependChild(productNode)
               End If
           Next

           ' Optimizer Requires jobID as a child of the workorder.  Is using JobID instead of jobID,
           ' The incorrectly named JobID node is added to the matSchedRegion node instead
           ' of the materialListDetail node and needs to be removed to avoid having two JobID fields.
           For Each newNode In nodelist

               'Remove JobID
               If Not newNode.SelectSingleNode("./JobID") Is Nothing Then
                   ' XPath names are case-sensitive, so this removes only JobID and leaves the
                   ' jobID added above.
                   newNode.RemoveChild(newNode.SelectSingleNode("./JobID"))
               End If
           Next

           ' These are the nodes of MLdataSet's document, so the injected children live in that
           ' document too.
           Return nodelist
       End Function

       ''' <summary>
       ''' Get ProductDescription text for units without titleblock otherwise there is no description
       ''' </summary>
       ''' <param name="oXMLDataDocument">MaterialList xml file</param>
       ''' <param name="productID">ProductID</param>
       ''' <returns>Product Description for child units only.</returns>
       ''' <remarks></remarks>
       Private Function GetProductDescription(ByRef oXMLDataDocument As Xml.XmlDataDocument, ByVal productID As String) As String

           Dim productDescription As String = ""

           ' Only the first matching detail supplies the description.
           Dim xPath As String = "//materialListDetail[productDetail/productID='" + productID + "']/productDetail/productDescription"

           Dim nodelist As Xml.XmlNode = oXMLDataDocument.SelectSingleNode(xPath)

           If nodelist IsNot Nothing Then
               ' The leading space and brackets are part of the returned text, e.g. a description
               ' Wall A becomes " (Wall A)". No match yields an empty string.
               productDescription = " (" & nodelist.InnerText & ")"
           End If

           Return productDescription

       End Function

       Private Sub CreateForm()
           _PresenterProxy.Dispatch(PresenterType.BuildColorProgressBar, "Setting Up Batches")
           _PresenterProxy.Dispatch(PresenterType.ObserveColorProgressBar, Me)
           _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, 0.1, "Preparing CutWhatIf Scenario Builder...")
           _PresenterProxy.Dispatch(PresenterType.ShowColorProgressBar, Nothing)
       End Sub

       Private Sub CreateMasterWorkOrder()
           ' Will Produce a MasterWorkorder using the work orders in the 
           ' todataset and concatenating these table in the XMLDataSet 
           ' It will also renumber the workOrderSequence to ensure proper 
           ' sequence of Workorder 
           '
           Dim workOrderID As Integer
           Dim workOrderNode As Xml.XmlNode
           Dim mldNode As Xml.XmlNode
           Dim nodeList As Xml.XmlNodeList
           Dim nodeName As String
           Dim wodmSchema As New WorkOrderDataModelHardCodedTemplate(AppConfig.GetInstance.XmlFilenames)

           ' The template is built into the data set before any work order is appended to its
           ' root.
           wodmSchema.Build(WorkOrderDataModel.GetInstance.XmlDataSet)
           With WorkOrderDataModel.GetInstance.XmlDataSet

               ' loop through tabels to be concateneted 
               Dim enclosingNode As Xml.XmlNode = .XmlDataDoc

               ' With no queued work orders, only the template remains.
               For workOrderID = 0 To m_toScheduleWorkOrders.Count - 1
                   nodeName = "//workOrder"

                   ' loop through children and append to the master work order 
                   nodeList = m_toScheduleWorkOrders.WorkOrderDataSet(workOrderID).XmlDataDoc.SelectNodes(nodeName)
                   For Each mldNode In nodeList
                       ' Nodes are recreated in the master document because a node owned by
                       ' another XmlDocument cannot be appended here directly.
                       workOrderNode = .XmlDataDoc.CreateNode(Xml.XmlNodeType.Element, mldNode.Name, Nothing)

                       'Append the workOrder node.

                       enclosingNode.LastChild.AppendChild(workOrderNode)
                       ' enclosingNode.LastChild is the root element, and its last child is now
                       ' the workOrder just appended. AddWorkOrderNodes writes into
                       ' parentNode.LastChild, so this sequence must not change.
                       AddWorkOrderNodes(enclosingNode.LastChild, mldNode, .XmlDataDoc)
                   Next
               Next

           End With
       End Sub

       Private Sub GetBlockingPanelOptions()
           ' Get a list of products that are unique and iterate though adding them to the BlockingPanelConfiguration
           Dim uniqueProducts As XmlNodeList = WorkOrderFacade.GetInstance.GetXmlNodeListProductIDs
           For Each productNode As XmlNode In uniqueProducts
               BlockingPanelConfiguration.GetInstance.add(productNode.InnerText)
           Next
       End Sub

       Private Sub closeForm()
           _PresenterProxy.Dispatch(PresenterType.CloseColorProgressBar, Me)
       End Sub

       Private Sub AddWorkOrderNodes(ByRef parentNode As Xml.XmlNode, ByRef mldNode As Xml.XmlNode, ByRef newXMLDataDocument As Xml.XmlDataDocument)
           Dim nodeCounter As Integer
           ' Only ChildNodes are walked, so attributes of the source nodes are not copied.
           For nodeCounter = 0 To mldNode.ChildNodes.Count - 1
               Dim sourceMldNode As Xml.XmlNode = mldNode.ChildNodes(nodeCounter)
               Dim newNode As Xml.XmlNode

               If sourceMldNode.NodeType = Xml.XmlNodeType.Element Then
                   ' The element's text is not copied here; it arrives through the recursive call
                   ' as a text child.
                   newNode = newXMLDataDocument.CreateNode(Xml.XmlNodeType.Element, sourceMldNode.Name, Nothing)
                   If (sourceMldNode.InnerText = Nothing) Then ' Fix for Producing issue in INC #474990
                       newNode.InnerText = Nothing
                   End If
               Else
                   ' Every non-element child, including comments and CDATA, becomes a plain text
                   ' node holding its InnerText.
                   newNode = newXMLDataDocument.CreateNode(Xml.XmlNodeType.Text, sourceMldNode.Name, Nothing)
                   newNode.InnerText = sourceMldNode.InnerText
               End If

               ' parentNode is one level above the copy target: children always go into
               ' parentNode.LastChild, which must be the node appended by the caller.
               parentNode.LastChild.AppendChild(newNode)
               If sourceMldNode.ChildNodes.Count > 0 Then

                   AddWorkOrderNodes(parentNode.LastChild, sourceMldNode, newXMLDataDocument)

               End If
           Next

       End Sub

       ''' <summary>
       ''' Step thru the cache and make a summary statistics dictionary.
       ''' </summary>
       ''' <returns>
       ''' Dictionary where:
       ''' key = OptimizerOutputKey (Contains product ID and scenario ID.)
       ''' value = ScenarioSummaryData (Contains all the summary statistics.)
       ''' All the summary statistics for the given scenario (we have more than one) are given with the key of the given scenario.
       ''' </returns>
       ''' <remarks></remarks>
       Public Function GetScenarioSummaryStatisticsForAllDefaultScenarios() As Dictionary(Of OptimizerOutputManager.OptimizerOutputKey, ScenarioSummaryData) Implements RenvoRaServicesFacade.GetScenarioSummaryStatisticsForAllDefaultScenarios
           Dim rtnDictionary As New Dictionary(Of OptimizerOutputManager.OptimizerOutputKey, ScenarioSummaryData)
           Dim prodInvRecipeResults As ProductInventoryAndRecipeResults = Nothing
           Dim summaryData As ScenarioSummaryData = Nothing
           ' Non-cuttable scenarios are left out, so an empty cache or one with no cuttable
           ' product gives an empty dictionary. DirectCast throws if a cached object is of
           ' another type.
           For Each key As OptimizerOutputManager.OptimizerOutputKey In OptimizerOutputManager.GetInstance.OptiCache.Keys
               'Only scenarios where product is cuttable have data in the grid
               'therefore only relevant data should be considered for statistics.
               prodInvRecipeResults = DirectCast(OptimizerOutputManager.GetInstance.GetObject(key), ProductInventoryAndRecipeResults)
               If (IsProductCuttable(prodInvRecipeResults)) Then
                   summaryData = UtilityCalculateScenarioSummaryStatistics.GetInstance.GetScenarioSummary(prodInvRecipeResults)
                   rtnDictionary.Add(key, summaryData)

               End If

           Next

           Return rtnDictionary

       End Function


       ''' <summary>
       ''' Returns summary statistics for selected scenario.
       ''' </summary>
       ''' <param name="scenarioKey">OptimizerOutputManager.OptimizerOutputKey which consists of productID and cuttingScenarioID</param>
       ''' <returns> ScenarioSummaryData object</returns>
       ''' <remarks></remarks>
       Public Function GetScenarioSummaryStatisticsForIndividualScenario(ByVal scenarioKey As OptimizerOutputManager.OptimizerOutputKey) As ScenarioSummaryData Implements RenvoRaServicesFacade.GetScenarioSummaryStatisticsForIndividualScenario
           ' Unlike the method above, this does not filter out non-cuttable products.
           Dim prodInvRecipeResults As ProductInventoryAndRecipeResults = _
               DirectCast(OptimizerOutputManager.GetInstance.GetObject(scenarioKey), ProductInventoryAndRecipeResults)
           Return UtilityCalculateScenarioSummaryStatistics.GetInstance.GetScenarioSummary(prodInvRecipeResults)
       End Function

       Public Function IsScenarioValid(ByVal key As OptimizerOutputManager.OptimizerOutputKey) As Boolean Implements RenvoRaServicesFacade.IsScenarioValid
           Dim productInventoryAndRecipeResults As ProductInventoryAndRecipeResults = _
               DirectCast(OptimizerOutputManager.GetInstance.GetObject(key), ProductInventoryAndRecipeResults)
           Return productInventoryAndRecipeResults.Optimized
       End Function


       ''' <summary>
       ''' It is not cuttable if the optimizer returns no recipe results (e.g. we used pre-pulled pieces etc.)
       ''' </summary>
       ''' <returns>True if cuttable, false if not.</returns>
       Private Function IsProductCuttable(ByVal prodInvAndRecipeResults As ProductInventoryAndRecipeResults) As Boolean
           'We should include two more criteria for determining whether a product is cuttable or not
           ''ieProdInvAndRecipeResults.recipeCollection.contains(RecipeResults), ieProdInvAndRecipeResults.prepullCollection.prepulledPieceCount>0'

           If prodInvAndRecipeResults.RecipeResultsCollection Is Nothing Then
               'Scenario not optimized yet
               If prodInvAndRecipeResults.PrepullCollection.PrepulledPieceCount > 0 Then
                   ' With no recipe results yet, pre-pulled pieces alone make the product count
                   ' as cuttable.
                   Return True
               End If
           Else
               ' Only the item at index 1 is type-checked.
               If prodInvAndRecipeResults.RecipeResultsCollection.Count > 0 AndAlso _
                           TypeOf (prodInvAndRecipeResults.RecipeResultsCollection.Item(1)) Is RecipeResults Then
                   Return True
               End If
           End If

           ' Also reached when recipe results are absent and nothing was pre-pulled.
           Return False

       End Function

       ''' <summary>
       ''' Commits the batch scheduled from Short Term Menu
       ''' </summary>
       ''' <param name="selectedScenarios">Collection of Selected Scenario</param>
       ''' <remarks></remarks>
       Public Sub CommitBatch(ByVal selectedScenarios As Microsoft.VisualBasic.Collection) Implements RenvoRaServicesFacade.CommitBatch

           ' Selection flags are set before the production run is committed.
           SelectScenarios(selectedScenarios)

           ' thisProdRun is set only once MainWorkSchedule has run on this instance; before that
           ' it is 0.
           UtilityCommitBatch.GetInstance.CommitProdRun(CShort(thisProdRun), _jobIdsInBatch)

           ' Versions go up once per commit, after the commit call has returned.
           UpdateJobVersion(_jobIdsInBatch)


       End Sub

       Private Sub UpdateJobVersion(jobIDs As ArrayList)
           'Code was added to update the Job Version

           'Create a DataManager
           Dim manager As DataManager = New DataManager(Config.Dsn)

           'Specify filter for the project groupings of the given jobs:
           manager.QueryCriteria.Clear()

           manager.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, jobIDs, MatchType.InList)
           ' Only groupings with image index 4 are versioned, each by exactly one.
           manager.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, 4)


           'Get a collection of project groupings that satisfy the criteria
           Dim groupings As ProjectGroupingCollection = manager.GetProjectGroupingCollection()

           For Each grouping As ProjectGrouping In groupings
               grouping.Version += 1
           Next grouping

           manager.CommitAll()

       End Sub

       Private Sub SelectScenarios(ByVal selectedScenarios As Microsoft.VisualBasic.Collection)

           ' Every cached scenario is cleared first, so one not in selectedScenarios ends up
           ' unselected, and an empty selection clears them all. Each item in selectedScenarios
           ' must be an OptimizerOutputKey or the loop conversion throws.
           For Each key As OptimizerOutputManager.OptimizerOutputKey In OptimizerOutputManager.GetInstance.OptiCache.Keys
               Dim prodInvsAndRecipeResults As ProductInventoryAndRecipeResults = _
                    DirectCast(OptimizerOutputManager.GetInstance.GetObject(key), ProductInventoryAndRecipeResults)
               'first we mark all our results as unselected

               prodInvsAndRecipeResults.IsSelected = False
               'now we add back all the selected scenarios
               For Each selectedKey As OptimizerOutputManager.OptimizerOutputKey In selectedScenarios
                   ' A match needs both product ID and scenario ID; the first match ends the
                   ' inner loop.
                   If key.CuttingScenario = selectedKey.CuttingScenario AndAlso key.ProductID = selectedKey.ProductID Then
                       prodInvsAndRecipeResults.IsSelected = True
                       Exit For
                   End If
               Next

           Next

       End Sub

       Private Function makeJobIdCollection(keys As ICollection) As ArrayList
           Dim retval As New ArrayList
           Dim member As String
           ' Keys must be strings; each is added unchanged.
           For Each member In keys
               retval.Add(member)
           Next
           Return retval
       End Function

       Public Event ScenarioCreatedViaMCP As EventHandler

       Public Function CreatNewScenarioViaScenariosScreen(productID As String, boardPreferenceSetting As Double, products As Microsoft.VisualBasic.Collection) As OptimizerOutputManager.OptimizerOutputKey Implements RenvoRaServicesFacade.CreatNewScenarioViaScenariosScreen

           'This function is used to create a scenario via the scenarios pane. The difference when
           'compared to CreateNewScenario is that this function is going to set OptimizerBacklash, NeedsOptimization and InvProductCollection
           'where as CreateNewScenario is big enough to have a layer of 'non-necessary' code. 

           '1 - The inventory(choice row) that the user has picked
           '2 - The upstream/downstream setting that is passed in to the optimizer
           Dim prodInvRecipeResults As ProductInventoryAndRecipeResults = ProductInventoryAndRecipeResults.GetInstance
           ' Makes CreateNewScenario build a fresh optimizer order instead of checking the stored
           ' recipe results.
           prodInvRecipeResults.NeedsOptimization = True
           prodInvRecipeResults.InvProductCollection = products
           prodInvRecipeResults.OptimizerBacklash = boardPreferenceSetting
           prodInvRecipeResults.IsDirty = True

           Return CreateNewScenario(prodInvRecipeResults, productID)
       End Function

       Private Sub CreateNewScenarioViaManualCutPattern(prodInvRs As ProductInventoryAndRecipeResults, productId As String)
           Dim keyArgs As ScenarioKeyEventArgs
           Try
               Dim key As OptimizerOutputManager.OptimizerOutputKey = CreateNewScenario(prodInvRs, productId)
               keyArgs = New ScenarioKeyEventArgs(key)
           Catch ex As Exception
               keyArgs = New ScenarioKeyEventArgs(Nothing)
           End Try
           ' The event is raised even when creation failed: the exception is swallowed and the
           ' key is Nothing, so handlers must allow for a Nothing key. The sender is always
           ' Nothing.
           RaiseEvent ScenarioCreatedViaMCP(Nothing, keyArgs)
       End Sub

       ''' <summary>
       ''' Creates a new scenario from a given ProductInventoryAndRecipeResults object for a given product ID.
       ''' </summary>
       ''' <param name="prodInvRs"></param>
       ''' <param name="productID"></param>
       ''' <returns>The OptimizerOutputKey object for the key indexing the new ProductInventoryAndRecipeResults object created based on prodInvRs.</returns>
       ''' <remarks></remarks>
       Private Function CreateNewScenario(prodInvRs As ProductInventoryAndRecipeResults, productID As String) As OptimizerOutputManager.OptimizerOutputKey
           ' Always one above the highest existing scenario number for this product.
           Dim cuttingScenarioID As String = GetNewScenarioId(productID)

           Dim key As OptimizerOutputManager.OptimizerOutputKey = OptimizerOutputManager.OptimizerOutputKey.GetInstance(productID, cuttingScenarioID)

           Dim prodOrderBuilder As IProdOrderBuilder = ProdOrderBuilderFactory.GetInstance().GetProdOrderBuilder(ProdOrderBuilderTypes.ProdOrderBuilderVirtual.Name)
           ' The builder gets the inventory collection before Build is called below.
           prodOrderBuilder.InvProductCollection = prodInvRs.InvProductCollection

           ' The entry is cached before Build runs, so it stays in OptiCache even if the build
           ' then throws.
           If Not OptimizerOutputManager.GetInstance.Contains(key) Then
               OptimizerOutputManager.GetInstance.Add(key, prodInvRs)
           Else
               'We only end up here if EDIT_*_Scenario returns YES or we get a scenario with 0 recipes (empty scenario)
               OptimizerOutputManager.GetInstance.OptiCache(key) = prodInvRs
           End If
           If prodInvRs.NeedsOptimization Then
               prodOrderBuilder.Build(CutServicesFacade.WorkStation, productID)
           Else
               ' Without optimization, the stored recipes decide the Optimized flag that
               ' IsScenarioValid returns.
               prodInvRs.Optimized = prodOrderBuilder.CheckOptimized(prodInvRs.RecipeResultsCollection)
           End If

           Return key
       End Function

       Private Function GetNewScenarioId(productId As String) As String
           ' The seed "#0" makes the first scenario of a product "#1". Example: with "#1", "#3"
           ' and "#10" cached it returns "#11".
           Dim maxKey As OptimizerOutputManager.OptimizerOutputKey = OptimizerOutputManager.OptimizerOutputKey.GetInstance(productId, "#0")
           ' Only keys of this product count, and the comparison is numeric, so "#10" ranks above
           ' "#9".
           For Each optiOutputKey As OptimizerOutputManager.OptimizerOutputKey In OptimizerOutputManager.GetInstance.OptiCache.Keys
               If optiOutputKey.ProductID = maxKey.ProductID AndAlso _
                   CompareScenarioIds(optiOutputKey.CuttingScenario, maxKey.CuttingScenario) > 0 Then
                   maxKey = optiOutputKey
               End If
           Next

           Return GetNextScenarioId(maxKey.CuttingScenario)

       End Function

       Private Function CompareScenarioIds(scenarioId1 As String, scenarioId2 As String) As Integer
           Dim returnValue As Integer = 0
           ' The first character is dropped and the rest must parse as an Integer, else
           ' FormatException; the "#" itself is not checked.
           scenarioId1 = scenarioId1.Substring(1)
           scenarioId2 = scenarioId2.Substring(1)
           If (Integer.Parse(scenarioId1) > Integer.Parse(scenarioId2)) Then
               returnValue = 1
           ElseIf (Integer.Parse(scenarioId1) < Integer.Parse(scenarioId2)) Then
               returnValue = -1
           End If
           Return returnValue
       End Function

       Private Function GetNextScenarioId(scenarioId As String) As String
           ' "#7" becomes "#8"; the prefix is always rewritten as "#".
           scenarioId = scenarioId.Substring(1)
           Dim value As Integer = Integer.Parse(scenarioId)
           value += 1
           scenarioId = "#" & value.ToString
           Return scenarioId
       End Function

       ''' <summary>
       ''' Returns the inventory that are usable for the given productId.
       ''' Make two list ups for the dropdown box.
       '''     1. prodInvRecipeResults.ConsiderationCollection. This list will be populated with the possible SDs for the given product based on
       '''     2. Inventory.GetInstance.GetProducts. This list will be populated with the possible SDs for the given product based on 'Use Remnants?'
       '''     3. Combine these lists with 1. Use instance of class RemoveDuplicateProductInventory to make the union of the two lists, with duplicates removed. Assign to prodInvRecipeResults.ConsiderationCollection
       '''  As far as I remember, the list made by ConsiderationCollection was designed for cutting on board x for dGas sheet metal.
       '''  Therefore, consideration list will populated with different inventory for different lists of recipes that the scenario containing.
       '''  Ex. for a given scenario, the recipe list contains recipes which cause product on board1-3, 5-15, 25-27, 31-33(as in control, not as board ids
       '''  ) cut. When user sets the consideration list to the board1-3, 5-15, 25-27, 31-33. Board 16-22, 24, 28-30 and 37 will be added to the consideration list
       '''  automatically. If user changes the recipe list to contain 1-15 board, then 23-29 and 34-37 board will be automatically added. This is the algorithm
       '''  that design originally. However, the user are confused about the association between the consideration list and the automatic board added to the list based
       '''  on the new recipe list, and consider the automatic added inventories are unwanted changes to the consideration list. This bug was opened as issue 1498
       '''  and closed by QA as (by design).
       '''  I forget this case and just do a not-so-fast code change to this method to give a union between the inventory list made from 
       '''  the consideration list and the 'Use Remnants?' list for the suggestion of users. If the 'Use Remnants?' list contain leftovers from other 
       '''  products, it will be on the list even though the given product will not cut it. This is a more 'natural' feature for user. If user just want
       '''  to check the leftover for product A that cut on A and other products, it will be easier rather than consider the feature as deform the
       '''  consideration list for the given product A. This code change leave the task of not-so-real clean code for cleaning up to the next 'major' overhaul. 
       ''' </summary>
       ''' <returns>Inventory(SD) List</returns>
       ''' <remarks></remarks>
       Public Function GetAvailableInventoryForProduct(productId As String) As Microsoft.VisualBasic.Collection Implements RenvoRaServicesFacade.GetAvailableInventoryForProduct
           ' Only Inventory.GetProducts is consulted, with an empty second argument and Nothing
           ' as the third.
           Return Inventory.GetInstance.GetProducts(productId, "", Nothing)
       End Function

       Public Function GetConsiderListForScenario(scenarioKey As OptimizerOutputManager.OptimizerOutputKey) As Microsoft.VisualBasic.Collection Implements RenvoRaServicesFacade.GetConsiderListForScenario

           Return DirectCast(OptimizerOutputManager.GetInstance.OptiCache(scenarioKey), ProductInventoryAndRecipeResults).InvProductCollection
       End Function

       Public Sub LaunchManualCutPatternWindow(scenarioKey As OptimizerOutputManager.OptimizerOutputKey, productName As String) Implements RenvoRaServicesFacade.LaunchManualCutPatternWindow
           'Steps for manual cut pattern
           'STEP1: By default, a current scenario is selected at runtime. All consider list arn't changed here. Everything will be based on the information in prodInvRecipeResults 
           'STEP2: We will alter the list of avail. SD based on the algorithm in the instance method GetProducts(...) 
           '   2.a) If user check the 'Use Remnants' check box, a new SD entry will be added to avail SD list. (ManualCutPatternFrom.BuildAvailSDList(...) and ManualCutPatternState.AddInventoryHitAvailSD(....) will handle the actual addition)
           '   2.b) If user change the consider SD (by selecting the radioButtons in manuaCutPatternForm, a new list will be created and the userSelectedSD will be added last before all the avail SD). The ordered avail SD list will be generated automatically.(ManualCutPatternFrom.inventoryGridGotFocus and ManualCutPatternState.MakeListFromOrderedAvailSD(...) will handle the actual addition)

           '   2.c) Some avail. SDs in the avail SD list will be disabled (ManualCutPatternForm.SetLastFocusRow(....) and ManualCutPatternState.RemoveUnavailSD(....) will handle the actual change of abledness). If the recipe has zero pieces per units, the SD will be available.  Else, if the SD using to cut the workOrder, the SD will be disabled. If SD not using to cut the workOrder, the SD will be benabled. If their is no SD can used to cut the recipe, all SDs of the productID will be disabled.
           '   2.d) When user change the consider list, the change must be take into the effect of the whole scenario (update the bars on the left show the total usage percentage of the SD). ManualCutPatternForm.ReCalculate(...) will help to handle that.
           'STEP3: Algorithm of generation of default boards to use are embedded in MCP data object model. It is determined at runtime. ManualPattern.GetBoardstoUse(....) will do the work.
           Dim displayYieldScenarioFactory As New DisplayScenarioFactory
           ' The private CreateNewScenarioViaManualCutPattern is reached through this delegate; a
           ' scenario saved in the window ends in the ScenarioCreatedViaMCP event.
           displayYieldScenarioFactory.RegisterSaveScenarioDelegate(DirectCast(Del_CreateNewScenarioViaMCP, [Delegate]))
           displayYieldScenarioFactory.Build(scenarioKey.ProductID, productName, scenarioKey.CuttingScenario)
           displayYieldScenarioFactory.Display()
       End Sub

       Public Sub ProduceBatch(batchID As Integer) Implements RenvoRaServicesFacade.ProduceBatch

           ' The file-side produce runs before the database records the production and takes the
           ' drops snapshot.
           Producer.Produce(batchID.ToString)

           Dim prodRunMgr As New ProductionRunMgr(Config.Dsn)
           prodRunMgr.Produce(batchID)
           prodRunMgr.SaveDropsSnapshot(batchID)

       End Sub

       Public Sub UndoBatch(batchID As Integer) Implements RenvoRaServicesFacade.UndoBatch

           ' The schedule run is undone before the database side is unproduced.
           ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).Undo(CStr(batchID))
           Dim prodrunMgr As New ProductionRunMgr(Config.Dsn)

           Dim jobIDstatuses As Hashtable
           ' Equals is case-sensitive, so only the exact text AfterBatchOptimized reopens jobs.
           Dim closeJobsAt As String = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AutomaticallyCloseJobs.Name).Value
           If closeJobsAt.Equals("AfterBatchOptimized") Then
               ' Read before UnproduceProductionRun. Under any other setting jobIDstatuses stays
               ' Nothing and no job status changes.
               jobIDstatuses = prodrunMgr.GetAllJobIdsAndProductIds(batchID)
           End If
           Dim dbPath As String = prodrunMgr.UnproduceProductionRun(batchID)

           ' Deletes the folder path that the unproduce call returned.
           UndoDeleteBatchFoldersAndFiles(dbPath)
           If closeJobsAt.Equals("AfterBatchOptimized") AndAlso jobIDstatuses IsNot Nothing Then
               UpdateJobStatus(New ArrayList(jobIDstatuses.Keys))
           End If

       End Sub

       Private Sub UpdateJobStatus(jobIDs As ArrayList)
           'Set the job status to open when the batch is unproduced

           'Create a DataManager
           Dim manager As DataManager = New DataManager(Config.Dsn)

           'Specify filter for the material lists of the given jobs:
           manager.QueryCriteria.Clear()

           ' The hashtable keys are matched against material list IDs.
           manager.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobIDs, MatchType.InList)

           'Get a collection of Material lists that satisfy the criteria
           Dim materialLists As MaterialListCollection = manager.GetMaterialListCollection()

           For Each jobMaterialList As MaterialList In materialLists
               ' Every matched material list goes back to Open, whatever its status was.
               jobMaterialList.Status = Helper.bribeLioUtility.GetEnumDescription([Enum].Parse(GetType(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status), "Open"))
           Next

           manager.CommitAll()
       End Sub

       Public Sub UndoDeleteBatchFoldersAndFiles(batchPath As String)

           ' A missing folder is skipped; an existing one is removed with all its contents.
           If Microsoft.VisualBasic.FileIO.FileSystem.DirectoryExists(batchPath) Then

               Microsoft.VisualBasic.FileIO.FileSystem.DeleteDirectory(batchPath, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)

           End If
       End Sub

       ''' <summary>
       ''' Retrieves the Product Name for a given productID from the first scenario
       ''' in the Optimizer Output Manager Cache.
       ''' </summary>
       ''' <param name="productId">Product ID used for lookup</param>
       ''' <returns>Product Name</returns>
       ''' <remarks></remarks>
       Public Function GetProductNameFromProductId(productId As String) As String

           Dim foundProduct As New Product
           ' Takes the first cached scenario of this product. With none, the empty Product
           ' created above supplies the description.
           For Each key As OptimizerOutputManager.OptimizerOutputKey In OptimizerOutputManager.GetInstance.OptiCache.Keys
               If key.ProductID = productId Then
                   Dim prodInvRecipeResults As ProductInventoryAndRecipeResults = _
                       DirectCast(OptimizerOutputManager.GetInstance.GetObject(key), ProductInventoryAndRecipeResults)
                   foundProduct = DirectCast(prodInvRecipeResults.WOProductCollection.Item(1), ProductMetadata).Product
                   Exit For
               End If
           Next

           ' The value returned is ProductDescription.
           Return foundProduct.ProductDescription

       End Function

       Public Function GetProductUnitSize(productID As Integer) As Integer Implements RenvoRaServicesFacade.GetProductUnitSize
           ' The numeric ID is passed on in its string form.
           Return Inventory.GetInstance.GetProductUnitSize(CStr(productID))
       End Function

   End Class

' Prepares cuttable work-order XML for the cutting machine. For each material-list member it fills
' in product width and depth, default end cuts, outfeed cart and sort data, and label marking
' operations, then prunes the operations that configuration turns off. Complete runs these steps
' in a fixed order over the facade's XML document. Outfeed processing splits multi-quantity
' members into single pieces, collects them into a shared list, and hands each optimization kind's
' sorted subset to a strategy delegate that numbers bundles and sort positions. The current work
' order and member live in the fields _WOnode and _MLnode, which the per-member helpers read
' instead of taking parameters.
Imports System.Xml
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices

Public Class CompleteWorkOrderMachineInstructions

#Region "Instantiate Objects"
 Private configFacade As ConfigValueFacade
 ''' <summary>
 ''' Default end-cut settings that ProcessEndCut writes into every leftEndCut and rightEndCut.
 ''' RemoveOperations also uses the two angles when special end cuts are disabled.
 ''' </summary>
 Private Const DISTANCE_FROM_FENCE As String = "0"
 Private Const DISTANCE_FROM_TABLE_SURFACE As String = "0"
 Private Const CUT_ANGLE As String = "90"
 Private Const BEVEL_ANGLE As String = "90"


#End Region

#Region "Member Variables"
 ''' <summary>
 ''' Singleton services obtained once in the constructor. _WOF supplies the work-order XML document
 ''' and every node-list lookup used below.
 ''' </summary>
 Private _WOF As WorkOrderFacade
 Private _XmlNodeServices As XmlNodeServices
 Private _cvf As ConfigValueFacade
 ''' <summary>
 ''' Cursor fields shared across methods. The loops set _WOnode and _MLnode, and helpers such as
 ''' ProcessCuttingOperations, ProcessMarkingOperations and SetLabelingData read them. A helper
 ''' called outside those loops works on whatever member was set last.
 ''' </summary>
 Private _WOnode As XmlNode
 Private _MLnode As XmlNode
 Private _MOnode As XmlNode
 Private _WOnodelist As XmlNodeList
 Private _MLnodelist As XmlNodeList
 ''' <summary>
 ''' Filled only by GetInv and then reused. GetUnitSize passes it to the stock lookup, so Build is
 ''' expected to run before Complete.
 ''' </summary>
 Private _stockResourceCollection As ResourceCollection
 Private _invProductCollection As Collection
 Private _unitSize As Integer
 ''' <summary>
 ''' Holds one OutfeedOptimizationXmlNode per member that has an outfeed optimization. It is emptied
 ''' at the start of each Complete and read by every optimization template pass.
 ''' </summary>
 Private _outfeedOptimizationXmlNodeArray As ArrayList
 Private _bundlePanelMappingUtil As BundlePanelMappingUtil
#End Region

#Region "Member Variables"
 ' Label format components
 Private _WOName As String = String.Empty
 ''' <summary>
 ''' Per-member label values that SetLabelingData writes and BuildLabel concatenates. They are reset
 ''' to empty for each member, so a missing element never carries over the previous member's value.
 ''' </summary>
 Private _cart As String = String.Empty
 Private _physicalCart As String = String.Empty
 Private _panelID As String = String.Empty
 Private _projectName As String = String.Empty
 Private _siteName As String = String.Empty
 Private _jobName As String = String.Empty
 Private _memberLength As String = String.Empty
#End Region

#Region "Send To Machine Modifications"
 ''' <summary>
 ''' Each outfeed optimization kind is bound to its strategy through these delegates, so
 ''' CompleteOutfeedOptimizationTemplate can run the same filter, sort and invoke steps for all of
 ''' them.
 ''' </summary>
 Private Del_AddPyramidByUnitSizeNodesStrategy As _
     New DelegateSubArrayList(AddressOf AddPyramidByUnitSizeNodesStrategy)
 Private Del_AddPanelsInBundleNodesStrategy As _
     New DelegateSubArrayList(AddressOf AddPanelsInBundleNodesStrategy)
 Private Del_AddExternalSortByBundleNodesStrategy As _
     New DelegateSubArrayList(AddressOf AddExternalSortByBundleNodesStrategy)
 Private Del_AddExternalSortByUnitsizeNodesStrategy As _
     New DelegateSubArrayList(AddressOf AddExternalSortByUnitsizeNodesStrategy)
 Private Del_AddDeferredPyramidStrategy As _
     New DelegateSubArrayList(AddressOf AddDeferredPyramidNodesStrategy)

 ''' <summary>
 ''' Complete sets this to the number of cuttable work orders. NodesAddedCount grows with each
 ''' AddNode call and is never reset by this class.
 ''' </summary>
 Public IsCuttableWOCount As Integer = 0
 Public NodesAddedCount As Integer = 0

#End Region

#Region "Constructors"

 ''' <summary>
 ''' Private, so callers go through GetInstance. The shared services are looked up here once per
 ''' instance.
 ''' </summary>
 Private Sub New()
   _WOF = WorkOrderFacade.GetInstance
   _XmlNodeServices = XmlNodeServices.GetInstance
   _cvf = ConfigValueFacade.GetInstance
   _bundlePanelMappingUtil = BundlePanelMappingUtil.GetInstance
   _outfeedOptimizationXmlNodeArray = New ArrayList
 End Sub

 ''' <summary>
 ''' Creates a new instance on every call rather than returning a shared one. Per-run state such as
 ''' the outfeed list and the cached stock is therefore not shared between callers.
 ''' </summary>
 Public Shared Function GetInstance() As CompleteWorkOrderMachineInstructions
   Return New CompleteWorkOrderMachineInstructions
 End Function

#End Region

#Region "Creation"

#Region "Public Complete Subroutine"

 ''' <summary>
 ''' The steps run in dependency order. Product, cutting and cloning come first because cloning and
 ''' collection build the outfeed list. Outfeed optimization comes next because it writes the cart
 ''' and bundle elements. Marking comes last because SetLabelingData reads those cart IDs. Dataset
 ''' changes are accepted before and after RemoveOperations deletes disabled nodes. Returns True
 ''' whenever it finishes; exceptions from unguarded lookups reach the caller.
 ''' </summary>
 Public Function Complete() As Boolean

   IsCuttableWOCount = _WOF.GetXmlNodeListIsCuttableWorkOrder.Count

   CompleteProductandCuttingOperations()

   CompleteOutfeedOptimizations()

   CompleteMarkingOperations()

   _WOF.XMLDataSet().dataSet.AcceptChanges()

   RemoveOperations()

   _WOF.XMLDataSet().dataSet.AcceptChanges()

   Return True

 End Function

#End Region

#Region "Public CompleteMarkings Subroutine"

 ''' <summary>
 ''' Adds user and alternate user labels for a single work order, outside Complete. The argument
 ''' replaces the shared _WOnode cursor.
 ''' </summary>
 Public Function CompleteMarkings(ByRef WOnode As XmlNode) As Boolean

   CompleteUserMemberLabels(WOnode)

 End Function

#End Region

#Region "Public Build Subroutine"

 ''' <summary>
 ''' Succeeds when the stock lookup for the workstation yields at least one resource.
 ''' </summary>
 Public Function Build(ByVal Workstation As String) As Boolean
   Return GetInv(Workstation)
 End Function

#End Region

#Region "Private Complete Product and cutting operations Subroutine"

 ''' <summary>
 ''' Makes two passes per work order. The first fills product and cutting data and splits
 ''' multi-quantity outfeed members into single pieces. The second collects every outfeed member,
 ''' including the inserted copies, into the shared list.
 ''' </summary>
 Private Function CompleteProductandCuttingOperations() As Boolean

   _outfeedOptimizationXmlNodeArray.Clear()

   _WOnodelist = _WOF.GetXmlNodeListIsCuttableWorkOrder

   ' _WOnode and _MLnode are the loop variables themselves, so each iteration moves the shared
   ' cursor that the Process methods read.
   For Each _WOnode In _WOnodelist
     ' get the materiallistdetail xml node list
     _MLnodelist = _WOF.GetXmlNodeListMaterialListDetail(_WOnode)

     ' work though each member in the working membertype
     For Each _MLnode In _MLnodelist

       ' Add product attributes if product node
       ProcessProductDetailOperations()

       ' Add cutting parameters
       ProcessCuttingOperations()

       ' Runs after product and cutting data are added, so each copy inherits the member's
       ' completed product and cutting children.
       CloneForOutfeedOptimization(_MLnode)

     Next

     ' Fetched again because CloneForOutfeedOptimization inserted sibling copies after the first
     ' list was obtained.
     _MLnodelist = _WOF.GetXmlNodeListMaterialListDetail(_WOnode)

     ' work though each member in the working membertype
     For Each _MLnode In _MLnodelist

       AddToOutfeedOptimizationXmlNodeArray(_MLnode)

     Next

   Next

   Return True

 End Function

#End Region

#Region "Private Complete Marking operations Subroutine"

 ''' <summary>
 ''' Runs after the outfeed strategies, so each member's outfeedCartID and physicalCartID already
 ''' exist when its labels are assembled.
 ''' </summary>
 Private Function CompleteMarkingOperations() As Boolean

   _WOnodelist = _WOF.GetXmlNodeListIsCuttableWorkOrder

   For Each _WOnode In _WOnodelist

     ' get the materiallistdetail xml node list
     _MLnodelist = _WOF.GetXmlNodeListMaterialListDetail(_WOnode)

     ' work though each member in the working membertype
     For Each _MLnode In _MLnodelist
       ' Complete marking operations
       ProcessMarkingOperations()
     Next

   Next

   Return True

 End Function

#End Region

#Region "Private Complete User labels operations Subroutine"

 Private Function CompleteUserMemberLabels(ByRef WOnode As XmlNode) As Boolean

   _WOnode = WOnode

   ' A Nothing work order leaves the document untouched.
   If Not _WOnode Is Nothing Then

     ' get the materiallistdetail xml node list
     _MLnodelist = _WOF.GetXmlNodeListMaterialListDetail(_WOnode)

     ' work though each member in the working membertype
     For Each _MLnode In _MLnodelist
       ' Only members whose first pieceFunction text equals the Job piece function's description,
       ' or that have no pieceFunction at all, receive user labels. A member with any other piece
       ' function is skipped.
       Dim pieceFunction As XmlNode = _WOF.GetXmlNodeListPieceFunction(_MLnode).Item(0)
       If Not pieceFunction Is Nothing Then
         If pieceFunction.InnerText.Equals(PieceFunctionTypes.Job.Description) Then
           ProcessUserMemberLabels()
         End If
       Else
         ProcessUserMemberLabels()
       End If
     Next

   End If

 End Function

#End Region

#Region "Private Get iStock of gross materials Subroutine"

 Private Function GetInv(ByVal Workstation As String) As Boolean

   ' Build the inventory stock collection
   If _stockResourceCollection Is Nothing Then
     ' Takes the scheduling inventory ratings of the workstation's process and narrows them to
     ' iStock sponsors before selecting stock. This happens once per instance, so later calls
     ' ignore a different workstation.
     Dim ratingsDictionary As RatingsDictionary = CType(ProtoManager.GetInstance.GetPrototype _
     (ProtoTypes.WorkStation.ToString, Workstation), IWorkStation).GetProcess().SchedInvRatings()
     ratingsDictionary(RatingParameter.SponsorType.ToString) = SponsorType.IStock.ToString
     _stockResourceCollection = StockSelector.GetInstance.GetResource(ratingsDictionary)
   End If

   ' True when at least one stock resource was found. GetUnitSize relies on this collection.
   If _stockResourceCollection.Count > 0 Then
     Return True
   Else
     Return False
   End If

 End Function

#End Region

#Region "Private Get unit size of product Subroutine"

 ''' <summary>
 ''' Returns the UnitSize of the first product the stock lookup finds for the product ID, or 0 when
 ''' nothing matches. Collection indexing starts at 1. The value is also left in _unitSize.
 ''' </summary>
 Private Function GetUnitSize(ByVal prodID As String) As Integer
   _unitSize = 0

   _invProductCollection = StockCollection.GetInstance().GetProducts(prodID, "", _stockResourceCollection, Nothing)
   ' get Unit Size for the SIZE and ID
   If Not _invProductCollection Is Nothing Then
     If _invProductCollection.Count > 0 Then
       _unitSize = CType(_invProductCollection(1), Product).UnitSize
     End If
   End If

   Return _unitSize

 End Function

#End Region

#Region "Private Write outfeed optimization node values"

 Private Function DisplayOutfeedOptimizationNodeValues() As Boolean
   _WOnodelist = _WOF.GetXmlNodeListIsCuttableWorkOrder
   For Each _WOnode In _WOnodelist
     ' get the materiallistdetail xml node list
     _MLnodelist = _WOF.GetXmlNodeListMaterialListDetail(_WOnode)

     ' work though each member in the working membertype
     For Each _MLnode In _MLnodelist
       If _WOF.XmlNodeHasOutfeedOptimization(_MLnode) Then
         Try 'Display
         Catch exp As Exception
         End Try
         Try 'Display
         Catch exp As Exception
         End Try
         Try 'Display
         Catch exp As Exception
         End Try
         Try 'Display
         Catch exp As Exception
         End Try
         Try 'Display
         Catch exp As Exception
         End Try
         Try 'Display
         Catch exp As Exception
         End Try
         Try 'Display
         Catch exp As Exception
         End Try
         Try 'Display
         Catch exp As Exception
         End Try
       End If
     Next
   Next
 End Function

#End Region

#Region "Private Clone Mark for Outfeed Optimization"

 ''' <summary>
 ''' Acts only on members with an outfeed optimization and a readable quantity. A non-numeric
 ''' quantity throws in the conversion and is swallowed, leaving the member unchanged.
 ''' </summary>
 Private Function CloneForOutfeedOptimization(ByVal _mlnode As XmlNode) As Boolean

   Dim XMLMarkNode As XmlNode
   Dim lPQtyNode As XmlNode
   Dim intProductQty As Integer
   Dim intcount As Integer

   If _WOF.XmlNodeHasOutfeedOptimization(_mlnode) Then

     lPQtyNode = _WOF.GetXmlNodeListProductQuantity(_mlnode).Item(0)
     If Not lPQtyNode Is Nothing Then
       Try
         intProductQty = CType(lPQtyNode.InnerText, Integer)

         If intProductQty > 1 Then

           ' For a quantity of 3, the original is set to 1 and the loop runs for 2 and 3,
           ' inserting two copies directly after it. Each copy is cloned after this change, so it
           ' also carries quantity 1.
           lPQtyNode.InnerText = "1" ' Update original product qty

           ' Iterate through and clone single piece nodes
           For intcount = 2 To intProductQty
             XMLMarkNode = MimeRia.Infrastructure.JalriTo.Util.CloneXmlNode(_mlnode)
             ' ImportNode makes the copy belong to the dataset's document, so InsertAfter accepts
             ' it under the original's parent.
             XMLMarkNode = _WOF.XMLDataSet().XmlDataDoc().ImportNode(XMLMarkNode, True)
             _mlnode.ParentNode.InsertAfter(XMLMarkNode, _mlnode)
           Next

         End If

       Catch exp As Exception

       End Try
     End If

   End If

 End Function

#End Region

#Region "Private Add to Outfeed Optimization XmlNode Array"

 ''' <summary>
 ''' Snapshots the values the comparers and strategies group and number on. Each lookup takes
 ''' Item(0) without a check, so a member lacking any of these elements gets Nothing, and the
 ''' InnerText read throws; that exception is not caught here.
 ''' </summary>
 Private Function AddToOutfeedOptimizationXmlNodeArray(ByVal _mlnode As XmlNode) As Boolean

   If _WOF.XmlNodeHasOutfeedOptimization(_mlnode) Then

     Dim nodeVals As OutfeedOptimizationXmlNode = OutfeedOptimizationXmlNode.GetInstance

     nodeVals.node = _mlnode
     nodeVals.jobID = _WOF.GetXmlNodeListJobID(_mlnode).Item(0).InnerText
     nodeVals.productID = _
     _WOF.GetXmlNodeListProductID(_WOF.GetXmlNodeListProductDetail(_mlnode).Item(0)).Item(0).InnerText

     nodeVals.optimization = _WOF.GetXmlNodeListOutfeedOptimization(_mlnode).Item(0).InnerText
     nodeVals.decimalLength = _
     CType(_WOF.GetXmlNodeListDecimalLength(_WOF.GetXmlNodeListLengthDetail(_mlnode).Item(0)).Item(0).InnerText, Double)
     nodeVals.panelID = _WOF.GetXmlNodeListPanelID(_mlnode).Item(0).InnerText
     nodeVals.sortOrder = _WOF.GetXmlNodeListSortOrder(_mlnode).Item(0).InnerText
     ' A product that is not stocked gets 0. With 0, the pyramid strategy starts a new bundle for
     ' every later piece of that job-product.
     nodeVals.unitSize = GetUnitSize(nodeVals.productID)

     _outfeedOptimizationXmlNodeArray.Add(nodeVals)

   End If

 End Function

#End Region

#Region "Private Complete Outfeed Optimizations"

 ''' <summary>
 ''' Each kind is processed independently over its own matching subset. The comparer fixes the piece
 ''' order that the numbering strategies then rely on.
 ''' </summary>
 Private Function CompleteOutfeedOptimizations() As Boolean
   CompleteOutfeedOptimizationTemplate(OutfeedOptimization.PyramidByUnitsize, _
   JobProductLengthXmlNodeComparer.GetInstance, _
   Del_AddPyramidByUnitSizeNodesStrategy)

   CompleteOutfeedOptimizationTemplate(OutfeedOptimization.PanelsInBundle, _
   LengthXmlNodeComparer.GetInstance, _
   Del_AddPanelsInBundleNodesStrategy)

   CompleteOutfeedOptimizationTemplate(OutfeedOptimization.ExternalSortByBundle, _
   LengthXmlNodeComparer.GetInstance, _
   Del_AddExternalSortByBundleNodesStrategy)

   CompleteOutfeedOptimizationTemplate(OutfeedOptimization.ExternalSortByUnitsize, _
   JobProductPanelSortLengthXmlNodeComparer.GetInstance, _
   Del_AddExternalSortByUnitsizeNodesStrategy)

   CompleteOutfeedOptimizationTemplate(OutfeedOptimization.DeferredPyramid, _
   JobProductPanelSortLengthXmlNodeComparer.GetInstance, _
   Del_AddDeferredPyramidStrategy)
   DisplayOutfeedOptimizationNodeValues()
 End Function

#End Region

#Region "Private Outfeed Optimization Template Builds Working ArrayList"

 ''' <summary>
 ''' Keeps the nodes whose optimization text equals the kind's Description, sorts them, and invokes
 ''' the strategy only when at least one matched. Strategies can therefore read element 0 without
 ''' checking. A Nothing comparer keeps collection order.
 ''' </summary>
 Private Function CompleteOutfeedOptimizationTemplate(ByVal outfeedOptimization As OutfeedOptimization, _
 ByRef comparer As IComparer, ByRef addNodesStrategy As [Delegate]) As Boolean

   Dim workingOutfeedOptimizationNodes As New ArrayList

   ' Build the working outfeed optimization arraylist with nodes of interest.
   For Each node As OutfeedOptimizationXmlNode In _outfeedOptimizationXmlNodeArray
     If node.optimization.Equals(outfeedOptimization.Description) Then
       workingOutfeedOptimizationNodes.Add(node)
     End If
   Next

   ' If the working arraylist has some member nodes, sort on the outfeed sequence
   ' and pass the arraylist for processing.
   If workingOutfeedOptimizationNodes.Count > 0 Then
     If Not (comparer Is Nothing) Then
       workingOutfeedOptimizationNodes.Sort(comparer)
     End If

     ' Exectute the strategy
     addNodesStrategy.DynamicInvoke(New Object() {workingOutfeedOptimizationNodes})

   End If

   Return True

 End Function

#End Region

#Region "Private Logic for Pyramid By Unit Size and Deferred Pyramid"

 ''' <summary>
 ''' Both pyramid variants share addPyramidNodesStrategy and differ only in the configured cart
 ''' prefix.
 ''' </summary>
 Private Sub AddPyramidByUnitSizeNodesStrategy( _
   ByRef outfeedOptimizationNodes As ArrayList)

   addPyramidNodesStrategy(outfeedOptimizationNodes, _
   _cvf.GetConfigValue(Constants.Configs.OutfeedOptmizationAbbrevPyramidByUnitsize.Name).Value)

 End Sub

 Private Sub AddDeferredPyramidNodesStrategy(ByRef outfeedOptimizationNodes As ArrayList)

   addPyramidNodesStrategy(outfeedOptimizationNodes, _
   _cvf.GetConfigValue(Constants.Configs.OutfeedOptmizationAbbrevDeferredPyramid.Name).Value)

 End Sub

 ''' <summary>
 ''' Numbers bundles and sort positions within each job-product run. Trace with unit size 2, smart
 ''' pyramid off, and three pieces of one job-product. The first piece gets bundle 1, sort 1. The
 ''' second raises the piece count to 2 and sort to 2 and stays in bundle 1. The third raises the
 ''' count to 3, which exceeds 2, so the bundle becomes 2 and sort and count restart at 1.
 ''' </summary>
 Private Sub addPyramidNodesStrategy(ByRef outfeedOptimizationNodes As ArrayList, ByVal cartPrefix As String)

   'unit iteration variables
   Dim bundleID As Integer = 1
   Dim sortOrder As Integer = 1
   Dim pieceInUnitCount As Integer = 1

   ' initialize important unit variables
   Dim lastDecimalLength As Double
   ' With smart ordering on, a piece whose length equals the previous one keeps the same sort
   ' number. If that piece also starts a new bundle, the sort number is not reset. With unit size
   ' 2 and lengths 100, 100, 100, every piece gets sort 1 and the third moves to bundle 2.
   Dim smartPyramidIsOn As Boolean = _cvf.GetConfigValue(Constants.Configs.SmartPyramidOrdering.Name).Value
   ' Element 0 is safe because the template only calls strategies with a non-empty list. The first
   ' piece is written outside the loop with bundle 1, sort 1.
   Dim lastNode As OutfeedOptimizationXmlNode = outfeedOptimizationNodes(0)

   lastDecimalLength = lastNode.decimalLength

   ' add the outfeed optimization nodes to the xmlNode and set the decimal length.
   AddOutfeedOptimizationNodes(lastNode.node, sortOrder, bundleID, cartPrefix)

   ' Reset to False before each helper pair, so only a length match on the current piece can keep
   ' the sort number across a bundle change.
   Dim keepSortOrderAcrossCarts As Boolean

   ' process the rest of the outfeedOptimizationNodes, starting with the second node
   For Each currentNode As OutfeedOptimizationXmlNode In _
           outfeedOptimizationNodes.GetRange(1, (outfeedOptimizationNodes.Count - 1))

     ' same jobProduct?
     If lastNode.JobProductKey.Equals(currentNode.JobProductKey) Then
       ' yes
       ' Don't process second node of cloned pieces. sort order is not incremented for clones. 
       If CType(currentNode.node.SelectSingleNode("productQuantity").InnerText, Double) > 0 Then
         ' Pieces of the same job-product with quantity zero or below skip the counters and are
         ' written with the previous piece's bundle and sort values.
         keepSortOrderAcrossCarts = False
         pieceInUnitCount += 1

         addSortOrderForAddPyramid(sortOrder, lastDecimalLength, smartPyramidIsOn, currentNode, keepSortOrderAcrossCarts)
         incrBundleRestartSortPieceForPyramid(bundleID, sortOrder, pieceInUnitCount, currentNode, keepSortOrderAcrossCarts)
       End If
     Else
       ' no, reset unique counters
       bundleID = 1
       ' A new job-product starts its own numbering at bundle 1, sort 1, piece 1, and the piece is
       ' then written with those values.
       sortOrder = 1
       pieceInUnitCount = 1
     End If

     lastNode = currentNode
     lastDecimalLength = currentNode.decimalLength

     ' outfeedCartID becomes the prefix followed by the bundle number, for example the prefix then
     ' 2 for the second bundle. The integers are converted to text for the String parameters.
     AddOutfeedOptimizationNodes(lastNode.node, sortOrder, bundleID, cartPrefix)

   Next

 End Sub

 Private Sub AddPyramidNodesStrategyDiagnostic(ByVal bundleID As Integer, ByVal sortOrder As Integer, _
   ByVal pieceInUnitCount As Integer, ByVal lastDecimalLength As Double)
 End Sub

#Region "Pyramid algorithm helper functions"
 ''' <summary>
 ''' Raises sortOrder by one for each new piece. The exception is smart pyramid with a length equal
 ''' to the previous piece's; then the caller's flag is set instead.
 ''' </summary>
 Private Sub addSortOrderForAddPyramid(ByRef sortOrder As Integer, ByRef lastDecimalLength As Double, ByVal smartPyramidIsOn As Boolean, ByVal node As OutfeedOptimizationXmlNode, ByRef keepSortOrderAcrossCarts As Boolean)
   If smartPyramidIsOn Then
     If node.decimalLength.Equals(lastDecimalLength) Then
       keepSortOrderAcrossCarts = True
     Else
       sortOrder += 1
     End If
   Else
     sortOrder += 1
   End If
 End Sub

 ''' <summary>
 ''' Starts a new bundle once the piece count passes the unit size. The piece count restarts at 1,
 ''' and the sort number also restarts unless the flag is set.
 ''' </summary>
 Private Sub incrBundleRestartSortPieceForPyramid(ByRef bundleID As Integer, ByRef sortOrder As Integer, ByRef pieceInUnitCount As Integer, ByVal node As OutfeedOptimizationXmlNode, ByVal keepSortOrderAcrossCarts As Boolean)
   If pieceInUnitCount > node.unitSize Then
     bundleID += 1
     If Not keepSortOrderAcrossCarts Then
       sortOrder = 1
     End If
     pieceInUnitCount = 1
   End If

 End Sub

#End Region

#End Region

#Region "Private Logic for Panel In Bundle"

 ''' <summary>
 ''' Bundle and sort come from the panel mapping: the BorK ID of the member's panel and the panel's
 ''' PorC order within it. A member is left without outfeed nodes when its BorK ID is missing or
 ''' empty, or when its order is not a non-negative integer.
 ''' </summary>
 Private Sub AddPanelsInBundleNodesStrategy(ByRef outfeedOptimizationNodes As ArrayList)

   Dim bundleID As String
   Dim sortOrder As String

   ' For each xmlnode in the working outfeed optimization array
   For Each OutfeedOptimizationXmlNode As OutfeedOptimizationXmlNode In outfeedOptimizationNodes

     ' determine the BorK for the current memberPanel
     bundleID = _bundlePanelMappingUtil.GetBorKID(OutfeedOptimizationXmlNode.panelID)

     If Not bundleID Is Nothing Then
       If bundleID.Length > 0 Then
         ' Use the BandK as the bundleID
         ' Build the comparable sortOrder using PorCOrder in BandK
         sortOrder = _bundlePanelMappingUtil.GetPorCOrderInBorK(OutfeedOptimizationXmlNode.panelID)

         ' Validate that PorC order is a number
         Dim numericValue As Integer = -1
         Try
           ' Int32.Parse throws on non-numeric text, and the catch turns that into a skip for this
           ' member.
           numericValue = Int32.Parse(sortOrder)
           If numericValue > -1 Then
             ' If PorCOrder and BandK are found then
             '   add the nodes for asthetic sorting
             AddOutfeedOptimizationNodes(OutfeedOptimizationXmlNode.Node, sortOrder, bundleID, _
             _cvf.GetConfigValue(Constants.Configs.OutfeedOptmizationAbbrevPanelsInBundle.Name).Value)
           End If
         Catch e As Exception

         End Try


       End If
     End If

   Next

 End Sub

#End Region

#Region "Private Logic for External Sort by Bundle"

 ''' <summary>
 ''' Reuses each member's existing bundleID text as its cart number and keeps the member's original
 ''' sortOrder. When no bundleID can be read, Item(0) yields Nothing and the inner catch leaves the
 ''' cart number empty, so the cart ID becomes the prefix alone.
 ''' </summary>
 Private Sub AddExternalSortByBundleNodesStrategy(ByRef outfeedOptimizationNodes As ArrayList)
   Dim outfeedCartID As String = Nothing

   For Each OutfeedOptimizationXmlNode As OutfeedOptimizationXmlNode In outfeedOptimizationNodes
     outfeedCartID = String.Empty
     Try
       Try
         outfeedCartID = _WOF.GetXmlNodeListBundleID(OutfeedOptimizationXmlNode.node).Item(0).InnerText
       Catch e As Exception
         'CreateNodesForMachineInstructions should have create a blank bundleID tag if BundleID is undefined.
       End Try

       AddOutfeedOptimizationNodes(OutfeedOptimizationXmlNode.node, OutfeedOptimizationXmlNode.sortOrder, outfeedCartID, _
           _cvf.GetConfigValue(Constants.Configs.OutfeedOptmizationAbbrevExternalSortByBundle.Name).Value)
     Catch e As Exception

     End Try
   Next
 End Sub

#End Region

#Region "Private Logic for External Sort by Pieces in Unit Size"

 ''' <summary>
 ''' Groups consecutive pieces of one job-product into carts of unitSize pieces. The local bundleID
 ''' counts pieces and sortOrder counts carts. It is sortOrder that is passed as the cart number,
 ''' while the member's own sortOrder text is kept. With unit size 3 and five pieces, the carts are
 ''' 1, 1, 1, 2, 2; a new job-product restarts at cart 1.
 ''' </summary>
 Private Sub AddExternalSortByUnitsizeNodesStrategy(ByRef outfeedOptimizationNodes As ArrayList)

   Dim bundleID As Integer = 1
   Dim sortOrder As Integer = 1

   ' initialize important bundleID Variables
   Dim lastNode As OutfeedOptimizationXmlNode

   ' Set initialization values for the first node
   lastNode = outfeedOptimizationNodes(0)
   AddOutfeedOptimizationNodes(lastNode.node, lastNode.sortOrder, sortOrder, _
       _cvf.GetConfigValue(Constants.Configs.OutfeedOptmizationAbbrevExternalSortByUnitsize.Name).Value)

   ' process the rest of the outfeedOptimizationNodes, starting with the second node
   For Each currentNode As OutfeedOptimizationXmlNode In _
           outfeedOptimizationNodes.GetRange(1, (outfeedOptimizationNodes.Count - 1))

     ' same jobProduct?
     If lastNode.JobProductKey.Equals(currentNode.JobProductKey) Then
       ' yes

       bundleID += 1
       ' A unit size of 0 makes this true for every same-key piece, so each one moves to the next
       ' cart.
       If bundleID > currentNode.unitSize Then
         ' restart bundle id
         bundleID = 1
         ' increment the sort order
         sortOrder += 1
       End If

     Else

       bundleID = 1
       sortOrder = 1

     End If

     lastNode = currentNode

     AddOutfeedOptimizationNodes(lastNode.node, lastNode.sortOrder, sortOrder, _
         _cvf.GetConfigValue(Constants.Configs.OutfeedOptmizationAbbrevExternalSortByUnitsize.Name).Value)

   Next

 End Sub

#End Region

#End Region

#Region "Add Outfeed Optimization Nodes to XmlDataSet"

 ''' <summary>
 ''' Ensures the member has sortOrder, outfeedCartID, physicalCartID, bundleID and bundleOrder
 ''' children. It sets sortOrder to the sort value, outfeedCartID to prefix plus bundle, and
 ''' bundleID to the bundle. physicalCartID and bundleOrder are only created when missing and get no
 ''' text here. Existing elements are reused, so repeated calls overwrite rather than duplicate.
 ''' </summary>
 Private Function AddOutfeedOptimizationNodes(ByVal node As XmlNode, ByVal sortOrder As String, ByVal _
                                               bundleID As String, ByVal cartPrefix As String) As Boolean


   Dim productDetailNode As XmlNode = Nothing

   Dim sortOrderNode As XmlNode = Nothing
   Dim outfeedCartIDNode As XmlNode = Nothing
   Dim physicalCartIDNode As XmlNode = Nothing
   Dim bundleIDNode As XmlNode = Nothing
   Dim bundleOrderNode As XmlNode = Nothing

   Try
     sortOrderNode = _WOF.GetXmlNodeListSortOrder(node).Item(0)
   Catch e As Exception

   End Try

   ' see if the node is there
   If sortOrderNode Is Nothing Then

     ' A new sortOrder is placed before the first existing element among outfeedSequence,
     ' IsElroTix, comment, cuttingOperations and markingOperations, checked in that order.
     Try
       productDetailNode = _WOF.GetXmlNodeListOutfeedSequence(node).Item(0)
       If productDetailNode Is Nothing Then
         productDetailNode = _WOF.GetXmlNodeListIsElroTix(node).Item(0)
       End If
       If productDetailNode Is Nothing Then
         productDetailNode = _WOF.GetXmlNodeListComment(node).Item(0)
       End If
       If productDetailNode Is Nothing Then
         productDetailNode = _WOF.GetXmlNodeListCuttingOperations(node).Item(0)
       End If
       If productDetailNode Is Nothing Then
         productDetailNode = _WOF.GetXmlNodeListMarkingOperations(node).Item(0)
       End If
     Catch e As Exception

     End Try

     ' add it
     sortOrderNode = AddNode(node, "sortOrder", productDetailNode)
   End If

   ' set the sort order cell value
   sortOrderNode.InnerText = sortOrder

   Try
     outfeedCartIDNode = _WOF.GetXmlNodeListOutfeedCartID(node).Item(0)
   Catch e As Exception

   End Try

   If outfeedCartIDNode Is Nothing Then
     ' outfeedCartID and physicalCartID are inserted before sortOrder, so they precede it within
     ' the member.
     outfeedCartIDNode = AddNode(node, "outfeedCartID", sortOrderNode)
   End If
   ' set the machine node BandK
   outfeedCartIDNode.InnerText = cartPrefix + bundleID

   Try
     physicalCartIDNode = _WOF.GetXmlNodeListPhysicalCartID(node).Item(0)
   Catch e As Exception

   End Try
   If physicalCartIDNode Is Nothing Then
     physicalCartIDNode = AddNode(node, "physicalCartID", sortOrderNode)
   End If

   Try
     bundleIDNode = _WOF.GetXmlNodeListBundleID(node).Item(0)
   Catch e As Exception

   End Try

   ' insert the bundleID cell
   If bundleIDNode Is Nothing Then
     ' bundleID and bundleOrder are inserted before productDetail.
     productDetailNode = _WOF.GetXmlNodeListProductDetail(node).Item(0)
     bundleIDNode = AddNode(node, "bundleID", productDetailNode)
   End If
   ' set the bundleID cell value
   bundleIDNode.InnerText = bundleID

   Try
     bundleOrderNode = _WOF.GetXmlNodeListBundleOrder(node).Item(0)
   Catch e As Exception

   End Try

   If bundleOrderNode Is Nothing Then

     productDetailNode = _WOF.GetXmlNodeListProductDetail(node).Item(0)
     bundleOrderNode = AddNode(node, "bundleOrder", productDetailNode)
   End If

   Return True

 End Function

#End Region

#Region "Process Member Operations Node Lists"

#Region "Private Cutting operations"

 ''' <summary>
 ''' Operates on _MLnode and gets or creates cuttingOperations ahead of markingOperations.
 ''' rightEndCut is placed before the first rectangular, round or oval cut found, checked in that
 ''' order. leftEndCut goes before rightEndCut, giving leftEndCut, rightEndCut, then the hole cuts.
 ''' </summary>
 Private Function ProcessCuttingOperations() As Boolean

   Dim _nextNode As XmlNode = Nothing

   Dim _endCutNodeList As XmlNodeList
   Dim _XMLCutNode As XmlNode

   Try
     _nextNode = _WOF.GetXmlNodeListMarkingOperations(_MLnode).Item(0) ' nodeName should now be "markingOperations"
   Catch exp As Exception

   End Try

   _XMLCutNode = _
   _XmlNodeServices.GetAddNode(_WOF.GetXmlNodeListCuttingOperations(_MLnode), _MLnode, "cuttingOperations", _nextNode)
   ' Cleared so that, with no hole cuts, the end cut is added with no anchor node.
   _nextNode = Nothing

   _endCutNodeList = _WOF.GetXmlNodeListRectangularCut(_XMLCutNode)
   If _endCutNodeList.Count > 0 Then
     _nextNode = _endCutNodeList.Item(0)
   Else
     _endCutNodeList = _WOF.GetXmlNodeListRoundCut(_XMLCutNode)
     If _endCutNodeList.Count > 0 Then
       _nextNode = _endCutNodeList.Item(0)
     Else
       _endCutNodeList = _WOF.GetXmlNodeListOvalCut(_XMLCutNode)
       If _endCutNodeList.Count > 0 Then
         _nextNode = _endCutNodeList.Item(0)
       End If
     End If
   End If

   Dim rightEndCutNode As XmlNode = _
   _XmlNodeServices.GetAddNode(_WOF.GetXmlNodeListRightEndCut(_XMLCutNode), _XMLCutNode, "rightEndCut", _nextNode)
   ProcessEndCut(rightEndCutNode)

   Dim leftEndCutNode As XmlNode = _
   _XmlNodeServices.GetAddNode(_WOF.GetXmlNodeListLeftEndCut(_XMLCutNode), _XMLCutNode, "leftEndCut", rightEndCutNode)
   ProcessEndCut(leftEndCutNode)

 End Function

 ''' <summary>
 ''' Gives the end cut its fence distance, table-surface distance, cut angle and bevel angle from
 ''' the class constants, asking for each child with its current list so a missing one can be
 ''' created.
 ''' </summary>
 Private Function ProcessEndCut(ByVal endCutNode As XmlNode) As Boolean

   _XmlNodeServices.AddInnerText(
     _XmlNodeServices.GetAddNode(_WOF.GetXmlNodeListDistanceFromFence(endCutNode), _
     endCutNode, "distanceFromFence", Nothing), DISTANCE_FROM_FENCE)

   _XmlNodeServices.AddInnerText(
     _XmlNodeServices.GetAddNode(_WOF.GetXmlNodeListDistanceFromTableSurface(endCutNode), _
     endCutNode, "distanceFromTableSurface", Nothing), DISTANCE_FROM_TABLE_SURFACE)

   _XmlNodeServices.AddInnerText(
     _XmlNodeServices.GetAddNode(_WOF.GetXmlNodeListCutAngle(endCutNode), _
     endCutNode, "cutAngle", Nothing), CUT_ANGLE)

   _XmlNodeServices.AddInnerText(
     _XmlNodeServices.GetAddNode(_WOF.GetXmlNodeListBevelAngle(endCutNode), _
     endCutNode, "bevelAngle", Nothing), BEVEL_ANGLE)

 End Function

#End Region

#Region "Private Product Detail operations"

 ''' <summary>
 ''' Returns at once when both productWidth and productDepth already exist; otherwise it queries the
 ''' product's dimensions and writes both, creating whichever node is missing. Values are stored in
 ''' millimetres: when the configured unit is inch, each is multiplied by 25.4, so 3.5 becomes 88.9.
 ''' A value that does not convert stays -1 and is written as -1. Nothing is written when the
 ''' product ID is missing or the query fails.
 ''' </summary>
 Private Function ProcessProductDetailOperations() As Boolean

   Dim productWidth As Double = -1
   Dim productDepth As Double = -1
   Dim productWidthNode As XmlNode
   Dim productDepthNode As XmlNode

   Dim productDetailNode As XmlNode = _WOF.GetXmlNodeListProductDetail(_MLnode).Item(0)
   Dim productIDNode As XmlNode = _WOF.GetXmlNodeListProductID(productDetailNode).Item(0)

   productWidthNode = _WOF.GetXmlNodeListProductWidth(productDetailNode).Item(0)
   productDepthNode = _WOF.GetXmlNodeListProductDepth(productDetailNode).Item(0)
   If productWidthNode Is Nothing = False And productDepthNode Is Nothing = False Then
     Return True
   End If

   If productIDNode Is Nothing Then
   Else
     If GetProductDepthWidth.GetInstance.Query(productIDNode.InnerText) Then

       Dim productWidthString As String = GetProductDepthWidth.GetInstance.Width

       Try
         productWidth = CType(productWidthString, Double)
         If CStr(AppConfig.GetInstance.GetProductDepthWidth("unitOfMeasurement")).Equals("inch") Then
           productWidth = productWidth * 25.4
         End If
       Catch ex As Exception

       End Try
       ' Set or change width node value
       If productWidthNode Is Nothing Then
         productWidthNode = AddNode(productDetailNode, "productWidth", Nothing)
       End If
       productWidthNode.InnerText = CStr(productWidth)

       Dim productDepthString As String = GetProductDepthWidth.GetInstance.Depth
       Try
         productDepth = CType(productDepthString, Double)
         If CStr(AppConfig.GetInstance.GetProductDepthWidth("unitOfMeasurement")).Equals("inch") Then
           productDepth = productDepth * 25.4
         End If
       Catch ex As Exception

       End Try
       If productDepthNode Is Nothing Then
         productDepthNode = AddNode(productDetailNode, "productDepth", Nothing)
       End If
       productDepthNode.InnerText = CStr(productDepth)
     End If
   End If

 End Function

#End Region

#Region "Private Marking operations"

 ''' <summary>
 ''' Operates on _MLnode: gets or creates markingOperations and appends a plotMemberLabel. The label
 ''' holds the plotLabel text (empty if none), the configured plot label location as the length to
 ''' mark, and left justification. A failure is reported through the exception service, and the
 ''' caller moves on to the next member.
 ''' </summary>
 Private Function ProcessMarkingOperations() As Boolean

   Try
     Dim plotLabelText As String = String.Empty
     Dim _MOnodeList As XmlNodeList = _WOF.GetXmlNodeListMarkingOperations(_MLnode)

     _MOnode = _XmlNodeServices.GetAddNode(_MOnodeList, _MLnode, "markingOperations", Nothing)
     SetLabelingData()

     ' Plot Label
     Dim plotMemberLabelNode As XmlNode = AddNode(_MOnode, "plotMemberLabel", Nothing)
     Dim plotOutputNodelist As XmlNodeList = _WOF.GetXmlNodeListPlotLabel(_MLnode)
     If plotOutputNodelist.Count > 0 Then
       plotLabelText = plotOutputNodelist.Item(0).InnerText
     End If
     AddJustifiedLabel( _
                         plotMemberLabelNode, _
                         plotLabelText, _
                         CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PlotLabelLocationMM.Name).Value, Double), _
                         "left")

   Catch e As Exception
     SYREVAN.ExceptionService.Notify(e, "Could not complete marking operation.")
   End Try
 End Function

 ''' <summary>
 ''' Builds the user and alternate user label formats and appends a label node for each format still
 ''' non-empty after disabled fields are removed. Both labels use the user label location as the
 ''' length to mark.
 ''' </summary>
 Private Sub ProcessUserMemberLabels()

   Try
     Dim userLabels As String = String.Empty
     Dim userLabelText As String
     Dim userLabelTextAltLabel As String
     Dim _MOnodeList As XmlNodeList = _WOF.GetXmlNodeListMarkingOperations(_MLnode)

     userLabelText = String.Empty
     userLabelTextAltLabel = String.Empty

     ' Member Markings
     _MOnode = _XmlNodeServices.GetAddNode(_MOnodeList, _MLnode, "markingOperations", Nothing)
     SetLabelingData()

     ' User member label
     userLabelText = GetUserLabelFormat(Constants.Configs.LabelingOrder)

     'alt user label
     userLabelTextAltLabel = GetAltUserLabelFormat(Constants.Configs.UserLabelAltLabel)

     ' User member label
     If userLabelText.Length > 0 Then
       ' node 0
       Dim userMemberLabelNode As XmlNode = AddNode(_MOnode, "userMemberLabel", Nothing)

       AddJustifiedLabel( _
                           userMemberLabelNode, BuildLabel(userLabelText), _
                           CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.UserLabelLocationMM.Name).Value, Double), "left")
     End If

     'alt user member label
     If userLabelTextAltLabel.Length > 0 Then
       ' node 0
       Dim altUserMemberLabelNode As XmlNode = AddNode(_MOnode, "altUserMemberLabel", Nothing)

       AddJustifiedLabel( _
                           altUserMemberLabelNode, BuildLabel(userLabelTextAltLabel), _
                           CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.UserLabelLocationMM.Name).Value, Double), "left")
     End If
   Catch e As Exception
     SYREVAN.ExceptionService.Notify(e, "Could not complete marking operation.")
   End Try
 End Sub

 ''' <summary>
 ''' InsertBefore with a Nothing reference node appends, so each label gets textForLabel,
 ''' lengthToMark and justification children in that order.
 ''' </summary>
 Private Function AddJustifiedLabel(ByVal node As XmlNode, _
                                     ByVal text As String, _
                                     ByVal length As Double, _
                                     ByVal justification As String) As Boolean

   'text:
   node.InsertBefore( _
           _WOF.XMLDataSet().XmlDataDoc().CreateNode(XmlNodeType.Element, "textForLabel", Nothing), Nothing).InnerText = text

   'fixed length:
   node.InsertBefore( _
           _WOF.XMLDataSet().XmlDataDoc().CreateNode(XmlNodeType.Element, "lengthToMark", Nothing), Nothing).InnerText = CStr(length)


   'justification:
   node.InsertBefore( _
           _WOF.XMLDataSet().XmlDataDoc().CreateNode(XmlNodeType.Element, "justification", Nothing), Nothing).InnerText = justification

 End Function

#End Region

#Region "Private Remove Marks"

 ''' <summary>
 ''' Each print or cut flag that is off removes every node of its kind across the whole document,
 ''' not just one work order. When special end cuts are off, bevel and cut angles are rewritten
 ''' rather than removed.
 ''' </summary>
 Private Function RemoveOperations() As Boolean

   Dim maxLabelLength As Integer = CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelMaxLength.Name).Value, Integer)
   'If the PoC marking is disabled, remove all PoC marking operations
   If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintSingleMarks.Name).Value, Boolean) Then
     RemoveNodeList(_WOF.GetXmlNodeListSingleMark)
   End If

   ' If the FoP marking is disabled, remove all FoP marking operations
   If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintDoubleMarks.Name).Value, Boolean) Then
     RemoveNodeList(_WOF.GetXmlNodeListDoubleMark)
   End If

   ' If the accessory marking is disabled, remove all accessory marking operations
   If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintAccessoryLabels.Name).Value, Boolean) Then
     RemoveNodeList(_WOF.GetXmlNodeListAccessoryLabel)
   End If

   ' If the hole marking is disabled, remove all hole marking operations
   If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintHoleLabels.Name).Value, Boolean) Then
     RemoveNodeList(_WOF.GetXmlNodeListHoleLabel)
   End If

   ' If the intersection marking is disabled, remove all intersection marking operations
   If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintIntersectionLabels.Name).Value, Boolean) Then
     RemoveNodeList(_WOF.GetXmlNodeListIntersectLabel)
   End If


   If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.CutHoles.Name).Value, Boolean) Then
     ' Hole cuts of all three shapes are governed by the one CutHoles flag.
     RemoveNodeList(_WOF.GetXmlNodeListRectangularCut)
     RemoveNodeList(_WOF.GetXmlNodeListRoundCut)
     RemoveNodeList(_WOF.GetXmlNodeListOvalCut)
   End If

   If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.CutSpecialEndCuts.Name).Value, Boolean) Then
     UpdateNodeList(_WOF.GetXmlNodeListBevelAngle, BEVEL_ANGLE)
     UpdateNodeList(_WOF.GetXmlNodeListCutAngle, CUT_ANGLE)
   End If

   Return True

 End Function

 ''' <summary>
 ''' Detaches each listed node from its own parent, so nodes under different members are handled in
 ''' one call. An empty list changes nothing.
 ''' </summary>
 Private Function RemoveNodeList(ByVal nodelist As XmlNodeList) As Boolean

   If nodelist.Count > 0 Then
     For ind As Integer = 0 To nodelist.Count - 1
       Dim node As XmlNode = nodelist.Item(ind).ParentNode.RemoveChild(nodelist.Item(ind))
     Next
   End If

   Return True

 End Function

 ''' <summary>
 ''' Overwrites the inner text of each listed node. An empty list changes nothing.
 ''' </summary>
 Private Function UpdateNodeList(ByVal nodelist As XmlNodeList, ByVal text As String) As Boolean

   If nodelist.Count > 0 Then
     For ind As Integer = 0 To nodelist.Count - 1
       nodelist.Item(ind).InnerText = BEVEL_ANGLE
     Next
   End If

   Return True

 End Function

#End Region

#Region "Private AddNode"

 ''' <summary>
 ''' Element creation counted in NodesAddedCount goes through here; the count is a running total for
 ''' the instance.
 ''' </summary>
 Private Function AddNode(ByVal parentNode As XmlNode, ByVal nodeName As String, ByVal insertBeforeNode As XmlNode) As XmlNode
   NodesAddedCount = NodesAddedCount + 1
   Return _XmlNodeServices.AddNode(parentNode, nodeName, insertBeforeNode)
 End Function

#End Region
   
#Region "Set Member Label Data"

 ''' <summary>
 ''' Loads the label values for _WOnode and _MLnode. Every field is cleared first, and each is set
 ''' only when its element exists.
 ''' </summary>
 Private Sub SetLabelingData()

   _WOName = String.Empty
   _panelID = String.Empty
   _cart = String.Empty
   _physicalCart = String.Empty
   _projectName = String.Empty
   _siteName = String.Empty
   _jobName = String.Empty
   _memberLength = String.Empty

   ' Set order values for those layouts not yet sorted
   Dim nodeList As XmlNodeList = _WOF.GetXmlNodeListName(_WOnode)
   If nodeList.Count > 0 Then
     _WOName = nodeList.Item(0).InnerText
   End If

   nodeList = _WOF.GetXmlNodeListPanelID(_MLnode)
   If nodeList.Count > 0 Then
     _panelID = nodeList.Item(0).InnerText
   End If

   nodeList = _WOF.GetXmlNodeListOutfeedCartID(_MLnode)
   If nodeList.Count > 0 Then
     _cart = nodeList.Item(0).InnerText
   End If

   nodeList = _WOF.GetXmlNodeListPhysicalCartID(_MLnode)
   If nodeList.Count > 0 Then
     _physicalCart = nodeList.Item(0).InnerText
   End If

   nodeList = _WOF.GetXmlNodeListProjectGroup(_MLnode)
   If nodeList.Count > 0 Then
     ' The project group text is treated as a backslash-separated path, and only its last segment
     ' is kept. A\B\C gives C, and text without a backslash is kept whole.
     Dim s As String() = nodeList.Item(0).InnerText.Split("\"c)
     _projectName = s(s.Length - 1) ' Get Last name off of QPM location
   End If

   nodeList = _WOF.GetXmlNodeListSiteName(_MLnode)
   If nodeList.Count > 0 Then
     _siteName = nodeList.Item(0).InnerText
   End If

   nodeList = _WOF.GetXmlNodeListJobName(_MLnode)
   If nodeList.Count > 0 Then
     _jobName = nodeList.Item(0).InnerText
   End If

   nodeList = _WOF.GetXmlNodeListLengthDetail(_MLnode)
   If nodeList.Count > 0 Then
     ' decimalLength is read as millimetres and formatted in the configured print unit: 2500 gives
     ' 2.5 m, 250 cm or 2500 mm. The decimal-feet option converts to feet with at most three
     ' decimals, so 2500 gives 8.202 followed by a foot mark. An unmatched unit leaves the length
     ' empty.
     Dim memberLengthInMM As Double = _
     CType(_WOF.GetXmlNodeListDecimalLength(_WOF.GetXmlNodeListLengthDetail(_MLnode).Item(0)).Item(0).InnerText, Double)

     Select Case LabelPrintLengthUnits.EnumName( _
       ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintLengthUnits.Name).Value)
       Case LabelPrintLengthUnits.Names.ImperialWithFractionalInches
         _memberLength = UOM.StringDimenConvert.GetInstance.FormatInchesToFootInchSixteenths( _
           UOM.UnitConversion.GetInstance.Convert(memberLengthInMM, UOM.UOM.millimeter.Name.ToString, UOM.UOM.inch.Name.ToString).ToString).Trim
       Case LabelPrintLengthUnits.Names.ImperialWithDecimalInches
         _memberLength = UOM.UnitConversion.GetInstance.Convert(memberLengthInMM, UOM.UOM.millimeter.Name.ToString, UOM.UOM.feet.Name.ToString).ToString("#.###") + "' "
       Case LabelPrintLengthUnits.Names.MetricMeters
         _memberLength = (memberLengthInMM / 1000).ToString + " m"
       Case LabelPrintLengthUnits.Names.MetricCentimeters
         _memberLength = (memberLengthInMM / 10).ToString + " cm"
       Case LabelPrintLengthUnits.Names.MetricMillimeters
         _memberLength = memberLengthInMM.ToString + " mm"
     End Select

   End If

 End Sub

#End Region

#Region "Get the User Label Format from config and User Selection"

 ''' <summary>
 ''' The configured format is a string of field letters: W, P, B, C, X, S, J and L. Each field whose
 ''' print flag is off has its first occurrence removed, so WPL with panel printing off becomes WL.
 ''' A letter missing from the format makes RemoveFromString throw; the catch absorbs it and the
 ''' format stays as it was.
 ''' </summary>
 Private Function GetUserLabelFormat(ByVal config As SYREVAN.SYREVANPrototype) As String
   Dim labelFormat As String = String.Empty
   Try
     labelFormat = ConfigValueFacade.GetInstance.GetConfigValue(config.Name).Value
   Catch ex As Exception

   End Try

   ' Work Order
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintWO.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "W"c)
     End If
   Catch ex As Exception

   End Try

   ' Panel ID
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintPanelID.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "P"c)
     End If
   Catch ex As Exception

   End Try

   ' Bundle
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintBundle.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "B"c)
     End If
   Catch ex As Exception

   End Try

   ' Cart Number
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintCartNumber.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "C"c)
     End If
   Catch ex As Exception

   End Try

   ' Project
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintProject.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "X"c)
     End If
   Catch ex As Exception

   End Try

   ' Site
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintSite.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "S"c)
     End If
   Catch ex As Exception

   End Try

   ' Job
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintJob.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "J"c)
     End If
   Catch ex As Exception

   End Try

   ' Length
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintLength.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "L"c)
     End If
   Catch ex As Exception

   End Try

   Return labelFormat
 End Function

#End Region

#Region " Get the ALT User Label format from config and User Selection "

 ''' <summary>
 ''' Follows the same steps as GetUserLabelFormat, driven by the alternate-label flags.
 ''' </summary>
 Private Function GetAltUserLabelFormat(ByVal config As SYREVAN.SYREVANPrototype) As String
   Dim labelFormat As String = String.Empty
   Try
     labelFormat = ConfigValueFacade.GetInstance.GetConfigValue(config.Name).Value
   Catch ex As Exception

   End Try

   ' Work Order
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AltLabelPrintWO.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "W"c)
     End If
   Catch ex As Exception

   End Try

   ' Panel ID
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AltLabelPrintPanelID.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "P"c)
     End If
   Catch ex As Exception

   End Try

   ' Bundle
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AltLabelPrintBundle.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "B"c)
     End If
   Catch ex As Exception

   End Try

   ' Cart Number
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AltLabelPrintCartNumber.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "C"c)
     End If
   Catch ex As Exception

   End Try

   ' Project
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AltLabelPrintProject.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "X"c)
     End If
   Catch ex As Exception

   End Try

   ' Site
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AltLabelPrintSite.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "S"c)
     End If
   Catch ex As Exception

   End Try

   ' Job
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AltLabelPrintJob.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "J"c)
     End If
   Catch ex As Exception

   End Try

   ' Length
   Try
     If Not CType(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AltLabelPrintLength.Name).Value, Boolean) Then
       labelFormat = RemoveFromString(labelFormat, "L"c)
     End If
   Catch ex As Exception

   End Try
   Return labelFormat

 End Function

#End Region

#Region "Remove a character from the string"

 ''' <summary>
 ''' Removes only the first occurrence. When the character is absent, IndexOf returns -1 and Remove
 ''' throws, which is why callers wrap it in Try.
 ''' </summary>
 Private Function RemoveFromString(ByVal targetString As String, ByVal removeChar As Char) As String

   Return targetString.Remove(targetString.IndexOf(removeChar), 1)

 End Function

#End Region

#Region "Build Label"

 ''' <summary>
 ''' Walks the format one character at a time, case-insensitively, appending the configured prefix
 ''' plus the field value for each known letter. Other characters add nothing, and a repeated letter
 ''' repeats its field. WL gives the work-order prefix, work-order name, length prefix and formatted
 ''' length. B prints the outfeed cart ID and C the physical cart ID.
 ''' </summary>
 Private Function BuildLabel(ByVal labelOrder As String) As String
   Dim buildString As String = String.Empty

   For i As Integer = 0 To labelOrder.Length - 1

     ' W - Work Order Name
     If labelOrder.Substring(i, 1).ToUpper.Equals("W") Then
       buildString += ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelWOPrefix.Name).Value + _WOName
     End If

     ' P - Panel ID
     If labelOrder.Substring(i, 1).ToUpper.Equals("P") Then
       buildString += ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPanelPrefix.Name).Value + _panelID
     End If

     ' B - Bundle Value
     If labelOrder.Substring(i, 1).ToUpper.Equals("B") Then
       buildString += ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelBundlePrefix.Name).Value + _cart
     End If

     ' C - Cart ID
     If labelOrder.Substring(i, 1).ToUpper.Equals("C") Then
       buildString += ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelCartPrefix.Name).Value + _physicalCart
     End If

     ' X - Project Name
     If labelOrder.Substring(i, 1).ToUpper.Equals("X") Then
       buildString += ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelProjectPrefix.Name).Value + _projectName
     End If

     ' J - Job Name
     If labelOrder.Substring(i, 1).ToUpper.Equals("J") Then
       buildString += ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelJobPrefix.Name).Value + _jobName
     End If

     ' S - Site Name
     If labelOrder.Substring(i, 1).ToUpper.Equals("S") Then
       buildString += ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelSitePrefix.Name).Value + _siteName
     End If

     ' L - Member Length
     If labelOrder.Substring(i, 1).ToUpper.Equals("L") Then
       buildString += ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelLengthPrefix.Name).Value + _memberLength
     End If

   Next

   Return buildString

 End Function

#End Region


#Region "Delgates"

 ''' <summary>
 ''' Signature shared by all five outfeed strategies. The template calls it through DynamicInvoke,
 ''' passing the working list as the single argument.
 ''' </summary>
 Public Delegate Sub DelegateSubArrayList(ByRef outfeedOptimizationNodes As ArrayList)

#End Region

#End Region

End Class
